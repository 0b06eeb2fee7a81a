<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateChat
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.webb = New exBrowser()
        Me.lbltyping = New System.Windows.Forms.Label
        Me.qlist = New System.Windows.Forms.ListBox
        Me.temp_rtb = New System.Windows.Forms.TextBox
        Me.cvname = New System.Windows.Forms.TextBox
        Me.cvip = New System.Windows.Forms.TextBox
        Me.cvemail = New System.Windows.Forms.TextBox
        Me.cvhost = New System.Windows.Forms.TextBox
        Me.sidbox = New System.Windows.Forms.TextBox
        Me.sidbox_temp = New System.Windows.Forms.TextBox
        Me.invitereq = New System.Windows.Forms.TextBox
        Me.transreq = New System.Windows.Forms.TextBox
        Me.refid = New System.Windows.Forms.TextBox
        Me.lastmessage = New System.Windows.Forms.TextBox
        Me.display_question = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chatBg = New System.ComponentModel.BackgroundWorker
        Me.SuspendLayout()
        '
        'webb
        '
        Me.webb.AllowWebBrowserDrop = False
        Me.webb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webb.IsWebBrowserContextMenuEnabled = False
        Me.webb.Location = New System.Drawing.Point(0, 0)
        Me.webb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webb.Name = "webb"
        Me.webb.Size = New System.Drawing.Size(500, 282)
        Me.webb.TabIndex = 0
        '
        'lbltyping
        '
        Me.lbltyping.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbltyping.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic)
        Me.lbltyping.ForeColor = System.Drawing.Color.Gray
        Me.lbltyping.Location = New System.Drawing.Point(0, 282)
        Me.lbltyping.Name = "lbltyping"
        Me.lbltyping.Size = New System.Drawing.Size(500, 18)
        Me.lbltyping.Text = "Visitor is typing..."
        Me.lbltyping.Visible = False
        '
        'hidden holders
        '
        Me.qlist.Name = "qlist"
        Me.qlist.Visible = False
        Me.temp_rtb.Name = "temp_rtb"
        Me.temp_rtb.Visible = False
        Me.cvname.Name = "cvname"
        Me.cvname.Visible = False
        Me.cvip.Name = "cvip"
        Me.cvip.Visible = False
        Me.cvemail.Name = "cvemail"
        Me.cvemail.Visible = False
        Me.cvhost.Name = "cvhost"
        Me.cvhost.Visible = False
        Me.sidbox.Name = "sidbox"
        Me.sidbox.Visible = False
        Me.sidbox_temp.Name = "sidbox_temp"
        Me.sidbox_temp.Visible = False
        Me.invitereq.Name = "invitereq"
        Me.invitereq.Visible = False
        Me.transreq.Name = "transreq"
        Me.transreq.Visible = False
        Me.refid.Name = "refid"
        Me.refid.Visible = False
        Me.lastmessage.Name = "lastmessage"
        Me.lastmessage.Visible = False
        Me.display_question.Name = "display_question"
        Me.display_question.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'CreateChat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.webb)
        Me.Controls.Add(Me.lbltyping)
        Me.Controls.Add(Me.qlist)
        Me.Controls.Add(Me.temp_rtb)
        Me.Controls.Add(Me.cvname)
        Me.Controls.Add(Me.cvip)
        Me.Controls.Add(Me.cvemail)
        Me.Controls.Add(Me.cvhost)
        Me.Controls.Add(Me.sidbox)
        Me.Controls.Add(Me.sidbox_temp)
        Me.Controls.Add(Me.invitereq)
        Me.Controls.Add(Me.transreq)
        Me.Controls.Add(Me.refid)
        Me.Controls.Add(Me.lastmessage)
        Me.Controls.Add(Me.display_question)
        Me.Name = "CreateChat"
        Me.Size = New System.Drawing.Size(500, 300)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents webb As exBrowser
    Friend WithEvents lbltyping As System.Windows.Forms.Label
    Friend WithEvents qlist As System.Windows.Forms.ListBox
    Friend WithEvents temp_rtb As System.Windows.Forms.TextBox
    Friend WithEvents cvname As System.Windows.Forms.TextBox
    Friend WithEvents cvip As System.Windows.Forms.TextBox
    Friend WithEvents cvemail As System.Windows.Forms.TextBox
    Friend WithEvents cvhost As System.Windows.Forms.TextBox
    Friend WithEvents sidbox As System.Windows.Forms.TextBox
    Friend WithEvents sidbox_temp As System.Windows.Forms.TextBox
    Friend WithEvents invitereq As System.Windows.Forms.TextBox
    Friend WithEvents transreq As System.Windows.Forms.TextBox
    Friend WithEvents refid As System.Windows.Forms.TextBox
    Friend WithEvents lastmessage As System.Windows.Forms.TextBox
    Friend WithEvents display_question As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chatBg As System.ComponentModel.BackgroundWorker

End Class
