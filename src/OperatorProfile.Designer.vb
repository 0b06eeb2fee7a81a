<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OperatorProfile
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDepartments = New System.Windows.Forms.Label()
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.btnChangeImage = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOldPass = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNewPass = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtConfirmPass = New System.Windows.Forms.TextBox()
        Me.btnChangePass = New System.Windows.Forms.Button()
        Me.grpPassword = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.profileBG = New System.ComponentModel.BackgroundWorker()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPassword.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.Text = "Login"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'lblLogin
        '
        Me.lblLogin.Location = New System.Drawing.Point(120, 15)
        Me.lblLogin.Size = New System.Drawing.Size(190, 13)
        Me.lblLogin.Text = ""
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.Text = "Name"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(120, 38)
        Me.txtName.Size = New System.Drawing.Size(190, 20)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.Text = "E-mail"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(120, 64)
        Me.txtEmail.Size = New System.Drawing.Size(190, 20)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.Text = "Departments"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'lblDepartments
        '
        Me.lblDepartments.Location = New System.Drawing.Point(120, 93)
        Me.lblDepartments.Size = New System.Drawing.Size(190, 30)
        Me.lblDepartments.Text = ""
        Me.lblDepartments.Name = "lblDepartments"
        Me.lblDepartments.TabIndex = 7
        '
        'picImage
        '
        Me.picImage.Location = New System.Drawing.Point(320, 12)
        Me.picImage.Size = New System.Drawing.Size(88, 88)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picImage.TabStop = False
        Me.picImage.Name = "picImage"
        Me.picImage.TabIndex = 8
        '
        'btnChangeImage
        '
        Me.btnChangeImage.Location = New System.Drawing.Point(320, 106)
        Me.btnChangeImage.Size = New System.Drawing.Size(88, 23)
        Me.btnChangeImage.Text = "Change Image"
        Me.btnChangeImage.Name = "btnChangeImage"
        Me.btnChangeImage.TabIndex = 9
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(120, 128)
        Me.btnUpdate.Size = New System.Drawing.Size(100, 23)
        Me.btnUpdate.Text = "Update Profile"
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 23)
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.Text = "Current password"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 11
        '
        'txtOldPass
        '
        Me.txtOldPass.Location = New System.Drawing.Point(120, 20)
        Me.txtOldPass.Size = New System.Drawing.Size(190, 20)
        Me.txtOldPass.UseSystemPasswordChar = True
        Me.txtOldPass.Name = "txtOldPass"
        Me.txtOldPass.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 49)
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.Text = "New password"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 13
        '
        'txtNewPass
        '
        Me.txtNewPass.Location = New System.Drawing.Point(120, 46)
        Me.txtNewPass.Size = New System.Drawing.Size(190, 20)
        Me.txtNewPass.UseSystemPasswordChar = True
        Me.txtNewPass.Name = "txtNewPass"
        Me.txtNewPass.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 75)
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.Text = "Confirm password"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 15
        '
        'txtConfirmPass
        '
        Me.txtConfirmPass.Location = New System.Drawing.Point(120, 72)
        Me.txtConfirmPass.Size = New System.Drawing.Size(190, 20)
        Me.txtConfirmPass.UseSystemPasswordChar = True
        Me.txtConfirmPass.Name = "txtConfirmPass"
        Me.txtConfirmPass.TabIndex = 16
        '
        'btnChangePass
        '
        Me.btnChangePass.Location = New System.Drawing.Point(120, 98)
        Me.btnChangePass.Size = New System.Drawing.Size(110, 23)
        Me.btnChangePass.Text = "Change Password"
        Me.btnChangePass.Name = "btnChangePass"
        Me.btnChangePass.TabIndex = 17
        '
        'grpPassword
        '
        Me.grpPassword.Controls.Add(Me.Label5)
        Me.grpPassword.Controls.Add(Me.txtOldPass)
        Me.grpPassword.Controls.Add(Me.Label6)
        Me.grpPassword.Controls.Add(Me.txtNewPass)
        Me.grpPassword.Controls.Add(Me.Label7)
        Me.grpPassword.Controls.Add(Me.txtConfirmPass)
        Me.grpPassword.Controls.Add(Me.btnChangePass)
        Me.grpPassword.Location = New System.Drawing.Point(2, 162)
        Me.grpPassword.Size = New System.Drawing.Size(406, 130)
        Me.grpPassword.Text = "Change Password"
        Me.grpPassword.Name = "grpPassword"
        Me.grpPassword.TabIndex = 18
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.progress
        Me.PictureBox1.Location = New System.Drawing.Point(272, 302)
        Me.PictureBox1.Size = New System.Drawing.Size(24, 20)
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabIndex = 19
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(308, 300)
        Me.btnClose.Size = New System.Drawing.Size(100, 23)
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 20
        '
        'OperatorProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(420, 333)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLogin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblDepartments)
        Me.Controls.Add(Me.picImage)
        Me.Controls.Add(Me.btnChangeImage)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.grpPassword)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OperatorProfile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Operator Profile"
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPassword.ResumeLayout(False)
        Me.grpPassword.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDepartments As System.Windows.Forms.Label
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents btnChangeImage As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOldPass As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNewPass As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtConfirmPass As System.Windows.Forms.TextBox
    Friend WithEvents btnChangePass As System.Windows.Forms.Button
    Friend WithEvents grpPassword As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents profileBG As System.ComponentModel.BackgroundWorker
End Class
