<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Login))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lnkSignUp = New System.Windows.Forms.LinkLabel()
        Me.txtoppass = New DevExpress.XtraEditors.TextEdit()
        Me.txtoplogin = New DevExpress.XtraEditors.TextEdit()
        Me.txtusername = New DevExpress.XtraEditors.TextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnLogin = New DevExpress.XtraEditors.SimpleButton()
        Me.lnkWhySignup = New System.Windows.Forms.LinkLabel()
        Me.lnkForgetPass = New System.Windows.Forms.LinkLabel()
        Me.chkremember = New Janus.Windows.EditControls.UICheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.loginbg = New System.ComponentModel.BackgroundWorker()
        Me.cannedbg = New System.ComponentModel.BackgroundWorker()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtoppass.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtoplogin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtusername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lnkSignUp)
        Me.Panel1.Controls.Add(Me.txtoppass)
        Me.Panel1.Controls.Add(Me.txtoplogin)
        Me.Panel1.Controls.Add(Me.txtusername)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnLogin)
        Me.Panel1.Controls.Add(Me.lnkWhySignup)
        Me.Panel1.Controls.Add(Me.lnkForgetPass)
        Me.Panel1.Controls.Add(Me.chkremember)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(562, 254)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 254)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.ProgressBar1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(-287, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(297, 254)
        Me.Panel3.TabIndex = 41
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(297, 118)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Connecting"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(57, 129)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(182, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 0
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = Global.mivaRix.My.Resources.Resources.login
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox3.Location = New System.Drawing.Point(89, 60)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(74, 74)
        Me.PictureBox3.TabIndex = 40
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = Global.mivaRix.My.Resources.Resources.logo
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox4.Location = New System.Drawing.Point(21, 134)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(206, 45)
        Me.PictureBox4.TabIndex = 39
        Me.PictureBox4.TabStop = False
        '
        'lnkSignUp
        '
        Me.lnkSignUp.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.lnkSignUp.AutoSize = True
        Me.lnkSignUp.BackColor = System.Drawing.Color.Transparent
        Me.lnkSignUp.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.lnkSignUp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSignUp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.lnkSignUp.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkSignUp.LinkColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.lnkSignUp.Location = New System.Drawing.Point(86, 204)
        Me.lnkSignUp.Name = "lnkSignUp"
        Me.lnkSignUp.Size = New System.Drawing.Size(79, 15)
        Me.lnkSignUp.TabIndex = 7
        Me.lnkSignUp.TabStop = True
        Me.lnkSignUp.Text = "Sign-Up Now"
        Me.lnkSignUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lnkSignUp.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(120, Byte), Integer))
        '
        'txtoppass
        '
        Me.txtoppass.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtoppass.EditValue = ""
        Me.txtoppass.Location = New System.Drawing.Point(265, 149)
        Me.txtoppass.Name = "txtoppass"
        Me.txtoppass.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtoppass.Properties.Appearance.Options.UseFont = True
        Me.txtoppass.Properties.AutoHeight = False
        Me.txtoppass.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtoppass.Size = New System.Drawing.Size(281, 28)
        Me.txtoppass.TabIndex = 3
        '
        'txtoplogin
        '
        Me.txtoplogin.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtoplogin.EditValue = ""
        Me.txtoplogin.Location = New System.Drawing.Point(265, 90)
        Me.txtoplogin.Name = "txtoplogin"
        Me.txtoplogin.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtoplogin.Properties.Appearance.Options.UseFont = True
        Me.txtoplogin.Properties.AutoHeight = False
        Me.txtoplogin.Size = New System.Drawing.Size(281, 28)
        Me.txtoplogin.TabIndex = 2
        '
        'txtusername
        '
        Me.txtusername.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtusername.EditValue = ""
        Me.txtusername.Location = New System.Drawing.Point(265, 31)
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtusername.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtusername.Properties.Appearance.Options.UseFont = True
        Me.txtusername.Properties.Appearance.Options.UseForeColor = True
        Me.txtusername.Properties.AutoHeight = False
        Me.txtusername.Size = New System.Drawing.Size(281, 28)
        Me.txtusername.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(20, 186)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Don't have dallaVio Pro account?"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(262, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Operator Password"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(262, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Operator Login"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(262, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(252, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Your dallaVio Pro Account / User Name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(36, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Live chat software for website"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLogin
        '
        Me.btnLogin.Image = Global.mivaRix.My.Resources.Resources.loginsmall
        Me.btnLogin.Location = New System.Drawing.Point(265, 214)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(70, 28)
        Me.btnLogin.TabIndex = 5
        Me.btnLogin.Text = "Login"
        '
        'lnkWhySignup
        '
        Me.lnkWhySignup.ActiveLinkColor = System.Drawing.Color.Gray
        Me.lnkWhySignup.AutoSize = True
        Me.lnkWhySignup.BackColor = System.Drawing.Color.Transparent
        Me.lnkWhySignup.DisabledLinkColor = System.Drawing.Color.Gray
        Me.lnkWhySignup.ForeColor = System.Drawing.Color.Silver
        Me.lnkWhySignup.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkWhySignup.LinkColor = System.Drawing.Color.Gray
        Me.lnkWhySignup.Location = New System.Drawing.Point(87, 229)
        Me.lnkWhySignup.Name = "lnkWhySignup"
        Me.lnkWhySignup.Size = New System.Drawing.Size(77, 13)
        Me.lnkWhySignup.TabIndex = 8
        Me.lnkWhySignup.TabStop = True
        Me.lnkWhySignup.Text = "Why Sign-Up ?"
        Me.lnkWhySignup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lnkWhySignup.VisitedLinkColor = System.Drawing.Color.Gray
        '
        'lnkForgetPass
        '
        Me.lnkForgetPass.ActiveLinkColor = System.Drawing.Color.DarkGreen
        Me.lnkForgetPass.AutoSize = True
        Me.lnkForgetPass.BackColor = System.Drawing.Color.Transparent
        Me.lnkForgetPass.DisabledLinkColor = System.Drawing.Color.DarkGreen
        Me.lnkForgetPass.ForeColor = System.Drawing.Color.DarkGreen
        Me.lnkForgetPass.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkForgetPass.LinkColor = System.Drawing.Color.DarkGreen
        Me.lnkForgetPass.Location = New System.Drawing.Point(341, 221)
        Me.lnkForgetPass.Name = "lnkForgetPass"
        Me.lnkForgetPass.Size = New System.Drawing.Size(118, 13)
        Me.lnkForgetPass.TabIndex = 6
        Me.lnkForgetPass.TabStop = True
        Me.lnkForgetPass.Text = "Forgot your password?"
        Me.lnkForgetPass.VisitedLinkColor = System.Drawing.Color.DarkGreen
        '
        'chkremember
        '
        Me.chkremember.BackColor = System.Drawing.Color.Transparent
        Me.chkremember.Location = New System.Drawing.Point(265, 183)
        Me.chkremember.Name = "chkremember"
        Me.chkremember.Size = New System.Drawing.Size(268, 23)
        Me.chkremember.TabIndex = 4
        Me.chkremember.Text = "Remember my Login Details on this computer"
        Me.chkremember.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = Global.mivaRix.My.Resources.Resources.login
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Location = New System.Drawing.Point(90, 30)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(74, 74)
        Me.PictureBox2.TabIndex = 38
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.mivaRix.My.Resources.Resources.logo
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(21, 104)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(206, 45)
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = CType(1, Janus.Windows.Ribbon.VisualStyle)
        '
        'loginbg
        '
        Me.loginbg.WorkerReportsProgress = True
        Me.loginbg.WorkerSupportsCancellation = True
        '
        'cannedbg
        '
        Me.cannedbg.WorkerSupportsCancellation = True
        '
        'Login
        '
        Me.AcceptButton = Me.btnLogin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(562, 254)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login to Operator Console"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtoppass.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtoplogin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtusername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkForgetPass As System.Windows.Forms.LinkLabel
    Friend WithEvents chkremember As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnLogin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtusername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtoplogin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtoppass As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lnkSignUp As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkWhySignup As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents loginbg As System.ComponentModel.BackgroundWorker
    Friend WithEvents cannedbg As System.ComponentModel.BackgroundWorker
End Class
