<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SendOperatorMessage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SendOperatorMessage))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.noname = New System.Windows.Forms.Label()
        Me.sendMailOP = New System.ComponentModel.BackgroundWorker()
        Me.UiGroupBox11 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnSend = New DevExpress.XtraEditors.SimpleButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtMsg = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtsubject = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox11.SuspendLayout()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.progress
        Me.PictureBox1.Location = New System.Drawing.Point(159, 181)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 20)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(3, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Message"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(3, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Subject"
        '
        'noname
        '
        Me.noname.AutoSize = True
        Me.noname.BackColor = System.Drawing.Color.Transparent
        Me.noname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.noname.ForeColor = System.Drawing.Color.Black
        Me.noname.Location = New System.Drawing.Point(77, 9)
        Me.noname.Name = "noname"
        Me.noname.Size = New System.Drawing.Size(51, 13)
        Me.noname.TabIndex = 0
        Me.noname.Text = "opname"
        '
        'sendMailOP
        '
        Me.sendMailOP.WorkerSupportsCancellation = True
        '
        'UiGroupBox11
        '
        Me.UiGroupBox11.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox11.Controls.Add(Me.btnSend)
        Me.UiGroupBox11.Controls.Add(Me.TextBox1)
        Me.UiGroupBox11.Controls.Add(Me.txtMsg)
        Me.UiGroupBox11.Controls.Add(Me.txtsubject)
        Me.UiGroupBox11.Controls.Add(Me.Label1)
        Me.UiGroupBox11.Controls.Add(Me.noname)
        Me.UiGroupBox11.Controls.Add(Me.PictureBox1)
        Me.UiGroupBox11.Controls.Add(Me.Label3)
        Me.UiGroupBox11.Controls.Add(Me.Label2)
        Me.UiGroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox11.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox11.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox11.Name = "UiGroupBox11"
        Me.UiGroupBox11.Size = New System.Drawing.Size(370, 211)
        Me.UiGroupBox11.TabIndex = 0
        Me.UiGroupBox11.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(80, 179)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 2
        Me.btnSend.Text = "Send"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(353, 6)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(10, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Visible = False
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(80, 58)
        Me.txtMsg.MaxLength = 250
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(283, 115)
        Me.txtMsg.TabIndex = 1
        Me.txtMsg.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtsubject
        '
        Me.txtsubject.Location = New System.Drawing.Point(80, 32)
        Me.txtsubject.MaxLength = 100
        Me.txtsubject.Name = "txtsubject"
        Me.txtsubject.Size = New System.Drawing.Size(283, 20)
        Me.txtsubject.TabIndex = 3
        Me.txtsubject.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Send to"
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'SendOperatorMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 211)
        Me.Controls.Add(Me.UiGroupBox11)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SendOperatorMessage"
        Me.Text = "Send Offline Message to Operator"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox11.ResumeLayout(False)
        Me.UiGroupBox11.PerformLayout()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents noname As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents sendMailOP As System.ComponentModel.BackgroundWorker
    Friend WithEvents UiGroupBox11 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents txtMsg As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtsubject As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As DevExpress.XtraEditors.SimpleButton
End Class
