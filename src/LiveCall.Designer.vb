<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiveCall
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
        Me.lblCall = New System.Windows.Forms.Label()
        Me.btnEndCall = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCall
        '
        Me.lblCall.Location = New System.Drawing.Point(12, 12)
        Me.lblCall.Name = "lblCall"
        Me.lblCall.Size = New System.Drawing.Size(296, 48)
        Me.lblCall.TabIndex = 0
        '
        'btnEndCall
        '
        Me.btnEndCall.Location = New System.Drawing.Point(233, 68)
        Me.btnEndCall.Name = "btnEndCall"
        Me.btnEndCall.Size = New System.Drawing.Size(75, 23)
        Me.btnEndCall.TabIndex = 1
        Me.btnEndCall.Text = "End Call"
        '
        'LiveCall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 101)
        Me.Controls.Add(Me.lblCall)
        Me.Controls.Add(Me.btnEndCall)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "LiveCall"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Live Call"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCall As System.Windows.Forms.Label
    Friend WithEvents btnEndCall As System.Windows.Forms.Button
End Class
