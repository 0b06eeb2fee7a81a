<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class notificationAlert
    Inherits popupAlert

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.lblText = New System.Windows.Forms.Label()
        Me.btnView = New System.Windows.Forms.Button()
        Me.lifeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Chat Transferred"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(6, 28)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(238, 16)
        Me.lblName.TabIndex = 1
        Me.lblName.UseMnemonic = False
        '
        'lblQuestion
        '
        Me.lblQuestion.Location = New System.Drawing.Point(6, 46)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(238, 16)
        Me.lblQuestion.TabIndex = 2
        Me.lblQuestion.UseMnemonic = False
        '
        'lblText
        '
        Me.lblText.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblText.Location = New System.Drawing.Point(6, 64)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(238, 30)
        Me.lblText.TabIndex = 3
        Me.lblText.UseMnemonic = False
        '
        'btnView
        '
        Me.btnView.Location = New System.Drawing.Point(85, 98)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(80, 24)
        Me.btnView.TabIndex = 4
        Me.btnView.Text = "View"
        '
        'lifeTimer
        '
        Me.lifeTimer.Interval = 5000
        '
        'notificationAlert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(250, 128)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lblQuestion)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "notificationAlert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Chat Transferred"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents btnView As System.Windows.Forms.Button
    Private WithEvents lifeTimer As System.Windows.Forms.Timer
End Class
