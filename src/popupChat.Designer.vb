<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class popupChat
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
        Me.lblCount = New System.Windows.Forms.Label()
        Me.btnShowConsole = New System.Windows.Forms.Button()
        Me.countTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblCount
        '
        Me.lblCount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(6, 8)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(188, 18)
        Me.lblCount.TabIndex = 0
        Me.lblCount.Text = "Total 0 Visitor(s)"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnShowConsole
        '
        Me.btnShowConsole.Location = New System.Drawing.Point(50, 30)
        Me.btnShowConsole.Name = "btnShowConsole"
        Me.btnShowConsole.Size = New System.Drawing.Size(100, 24)
        Me.btnShowConsole.TabIndex = 1
        Me.btnShowConsole.Text = "Show Console"
        '
        'countTimer
        '
        Me.countTimer.Interval = 1000
        '
        'popupChat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(200, 62)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.btnShowConsole)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "popupChat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Operator Console"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnShowConsole As System.Windows.Forms.Button
    Friend WithEvents countTimer As System.Windows.Forms.Timer
End Class
