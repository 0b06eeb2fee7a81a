<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Checklist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Checklist))
        Me.newmessagealertchecklist = New System.Windows.Forms.ListBox()
        Me.newtranslist = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'newmessagealertchecklist
        '
        Me.newmessagealertchecklist.FormattingEnabled = True
        Me.newmessagealertchecklist.Location = New System.Drawing.Point(2, 1)
        Me.newmessagealertchecklist.Name = "newmessagealertchecklist"
        Me.newmessagealertchecklist.Size = New System.Drawing.Size(49, 108)
        Me.newmessagealertchecklist.TabIndex = 2
        '
        'newtranslist
        '
        Me.newtranslist.FormattingEnabled = True
        Me.newtranslist.Location = New System.Drawing.Point(57, 1)
        Me.newtranslist.Name = "newtranslist"
        Me.newtranslist.Size = New System.Drawing.Size(49, 108)
        Me.newtranslist.TabIndex = 2
        '
        'Checklist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(110, 113)
        Me.Controls.Add(Me.newmessagealertchecklist)
        Me.Controls.Add(Me.newtranslist)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Checklist"
        Me.Text = "checklist"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents newmessagealertchecklist As System.Windows.Forms.ListBox
    Friend WithEvents newtranslist As System.Windows.Forms.ListBox
End Class
