Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.UI.Dock
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports Janus.Windows.EditControls

Partial Class Options
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Options))
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem23 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem24 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem25 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem26 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem27 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem28 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem29 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem30 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem31 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem32 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem33 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem34 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem35 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem36 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem37 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem38 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem39 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem40 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem41 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem42 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem43 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem44 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem45 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem46 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem47 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem48 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem49 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem50 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem51 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem52 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem53 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem54 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem55 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem56 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem57 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem58 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox()
        Me.hideConsoleTrayClose = New Janus.Windows.EditControls.UICheckBox()
        Me.hideConsoleTrayMin = New Janus.Windows.EditControls.UICheckBox()
        Me.showVisitorCount = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.automaticLogin = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.launchConsole = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox10 = New Janus.Windows.EditControls.UIGroupBox()
        Me.logs = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox16 = New Janus.Windows.EditControls.UIGroupBox()
        Me.showNtf5 = New Janus.Windows.EditControls.UICheckBox()
        Me.showNtf3 = New Janus.Windows.EditControls.UICheckBox()
        Me.showNtf6 = New Janus.Windows.EditControls.UICheckBox()
        Me.showNtf2 = New Janus.Windows.EditControls.UICheckBox()
        Me.showNtf4 = New Janus.Windows.EditControls.UICheckBox()
        Me.showNtf1 = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox20 = New Janus.Windows.EditControls.UIGroupBox()
        Me.saveArchive = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox11 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnApply = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.UiGroupBox9 = New Janus.Windows.EditControls.UIGroupBox()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.UiGroupBox12 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.logs_1 = New Janus.Windows.EditControls.UICheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.logs_4 = New Janus.Windows.EditControls.UICheckBox()
        Me.logs_3 = New Janus.Windows.EditControls.UICheckBox()
        Me.logs_2 = New Janus.Windows.EditControls.UICheckBox()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.UiGroupBox22 = New Janus.Windows.EditControls.UIGroupBox()
        Me.playSoundFrq = New Janus.Windows.EditControls.UIComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.UiGroupBox21 = New Janus.Windows.EditControls.UIGroupBox()
        Me.playSoundOutOps = New Janus.Windows.EditControls.UICheckBox()
        Me.playSoundInOps = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox17 = New Janus.Windows.EditControls.UIGroupBox()
        Me.playSoundOut = New Janus.Windows.EditControls.UICheckBox()
        Me.playSoundIn = New Janus.Windows.EditControls.UICheckBox()
        Me.playSoundNtf1 = New Janus.Windows.EditControls.UICheckBox()
        Me.playSoundNtf4 = New Janus.Windows.EditControls.UICheckBox()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.UiGroupBox19 = New Janus.Windows.EditControls.UIGroupBox()
        Me.welcome_message_send = New Janus.Windows.EditControls.UICheckBox()
        Me.welcome_message = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.UiGroupBox6 = New Janus.Windows.EditControls.UIGroupBox()
        Me.hlocation4 = New Janus.Windows.EditControls.UIRadioButton()
        Me.hlocation2 = New Janus.Windows.EditControls.UIRadioButton()
        Me.hlocation3 = New Janus.Windows.EditControls.UIRadioButton()
        Me.hlocation1 = New Janus.Windows.EditControls.UIRadioButton()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.UiGroupBox7 = New Janus.Windows.EditControls.UIGroupBox()
        Me.minutes = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.showAway = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox()
        Me.showAwayLogin = New Janus.Windows.EditControls.UICheckBox()
        Me.XtraTabPage7 = New DevExpress.XtraTab.XtraTabPage()
        Me.UiGroupBox13 = New Janus.Windows.EditControls.UIGroupBox()
        Me.timesamplelist = New Janus.Windows.EditControls.UIComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.timesamplestring = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UiGroupBox8 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fontcolor = New Janus.Windows.EditControls.UIColorButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fontfamilylist = New Janus.Windows.EditControls.UIFontPicker()
        Me.fontsizelist = New Janus.Windows.EditControls.UIComboBox()
        Me.XtraTabPage8 = New DevExpress.XtraTab.XtraTabPage()
        Me.vtinfo = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.XtraTabPage10 = New DevExpress.XtraTab.XtraTabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.UiGroupBox18 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.default_dictionary = New Janus.Windows.EditControls.UIComboBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.UiGroupBox14 = New Janus.Windows.EditControls.UIGroupBox()
        Me.spellcheck = New Janus.Windows.EditControls.UICheckBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.UiGroupBox15 = New Janus.Windows.EditControls.UIGroupBox()
        Me.isrtl = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox10.SuspendLayout()
        CType(Me.UiGroupBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox16.SuspendLayout()
        CType(Me.UiGroupBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox20.SuspendLayout()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox11.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox9.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.UiGroupBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox12.SuspendLayout()
        Me.XtraTabPage3.SuspendLayout()
        Me.XtraTabPage5.SuspendLayout()
        CType(Me.UiGroupBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox22.SuspendLayout()
        CType(Me.UiGroupBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox21.SuspendLayout()
        CType(Me.UiGroupBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox17.SuspendLayout()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.UiGroupBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox19.SuspendLayout()
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox6.SuspendLayout()
        Me.XtraTabPage6.SuspendLayout()
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox7.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        Me.XtraTabPage7.SuspendLayout()
        CType(Me.UiGroupBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox13.SuspendLayout()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox8.SuspendLayout()
        Me.XtraTabPage8.SuspendLayout()
        CType(Me.vtinfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vtinfo.SuspendLayout()
        Me.XtraTabPage10.SuspendLayout()
        CType(Me.UiGroupBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox18.SuspendLayout()
        CType(Me.UiGroupBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox14.SuspendLayout()
        CType(Me.UiGroupBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox15.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.BackColor = System.Drawing.Color.White
        Me.UiGroupBox5.Controls.Add(Me.hideConsoleTrayClose)
        Me.UiGroupBox5.Controls.Add(Me.hideConsoleTrayMin)
        Me.UiGroupBox5.Location = New System.Drawing.Point(13, 126)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(338, 71)
        Me.UiGroupBox5.TabIndex = 0
        Me.UiGroupBox5.Text = "System Tray"
        Me.UiGroupBox5.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'hideConsoleTrayClose
        '
        Me.hideConsoleTrayClose.BackColor = System.Drawing.Color.Transparent
        Me.hideConsoleTrayClose.Location = New System.Drawing.Point(9, 41)
        Me.hideConsoleTrayClose.Name = "hideConsoleTrayClose"
        Me.hideConsoleTrayClose.ShowFocusRectangle = False
        Me.hideConsoleTrayClose.Size = New System.Drawing.Size(323, 23)
        Me.hideConsoleTrayClose.TabIndex = 0
        Me.hideConsoleTrayClose.Text = "Hide operator console to system tray when I try to close it"
        Me.hideConsoleTrayClose.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'hideConsoleTrayMin
        '
        Me.hideConsoleTrayMin.BackColor = System.Drawing.Color.Transparent
        Me.hideConsoleTrayMin.Location = New System.Drawing.Point(9, 20)
        Me.hideConsoleTrayMin.Name = "hideConsoleTrayMin"
        Me.hideConsoleTrayMin.ShowFocusRectangle = False
        Me.hideConsoleTrayMin.Size = New System.Drawing.Size(323, 23)
        Me.hideConsoleTrayMin.TabIndex = 0
        Me.hideConsoleTrayMin.Text = "Hide operator console to system tray when I minimize it"
        Me.hideConsoleTrayMin.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'showVisitorCount
        '
        Me.showVisitorCount.BackColor = System.Drawing.Color.Transparent
        Me.showVisitorCount.Location = New System.Drawing.Point(9, 20)
        Me.showVisitorCount.Name = "showVisitorCount"
        Me.showVisitorCount.ShowFocusRectangle = False
        Me.showVisitorCount.Size = New System.Drawing.Size(323, 23)
        Me.showVisitorCount.TabIndex = 0
        Me.showVisitorCount.Text = "Show popup window when operator console is hidden"
        Me.showVisitorCount.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.BackColor = System.Drawing.Color.White
        Me.UiGroupBox3.Controls.Add(Me.automaticLogin)
        Me.UiGroupBox3.Location = New System.Drawing.Point(13, 69)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(338, 51)
        Me.UiGroupBox3.TabIndex = 0
        Me.UiGroupBox3.Text = "Startup"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'automaticLogin
        '
        Me.automaticLogin.BackColor = System.Drawing.Color.Transparent
        Me.automaticLogin.Location = New System.Drawing.Point(9, 20)
        Me.automaticLogin.Name = "automaticLogin"
        Me.automaticLogin.ShowFocusRectangle = False
        Me.automaticLogin.Size = New System.Drawing.Size(323, 23)
        Me.automaticLogin.TabIndex = 0
        Me.automaticLogin.Text = "Automatically login at startup"
        Me.automaticLogin.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.White
        Me.UiGroupBox2.Controls.Add(Me.launchConsole)
        Me.UiGroupBox2.Location = New System.Drawing.Point(13, 12)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(338, 51)
        Me.UiGroupBox2.TabIndex = 0
        Me.UiGroupBox2.Text = "Common Settings"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'launchConsole
        '
        Me.launchConsole.BackColor = System.Drawing.Color.Transparent
        Me.launchConsole.Location = New System.Drawing.Point(9, 20)
        Me.launchConsole.Name = "launchConsole"
        Me.launchConsole.ShowFocusRectangle = False
        Me.launchConsole.Size = New System.Drawing.Size(323, 23)
        Me.launchConsole.TabIndex = 0
        Me.launchConsole.Text = "Launch operator console when 'Windows' starts"
        Me.launchConsole.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox10
        '
        Me.UiGroupBox10.BackColor = System.Drawing.Color.White
        Me.UiGroupBox10.Controls.Add(Me.logs)
        Me.UiGroupBox10.Location = New System.Drawing.Point(13, 12)
        Me.UiGroupBox10.Name = "UiGroupBox10"
        Me.UiGroupBox10.Size = New System.Drawing.Size(338, 54)
        Me.UiGroupBox10.TabIndex = 0
        Me.UiGroupBox10.Text = "Logs"
        Me.UiGroupBox10.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'logs
        '
        Me.logs.BackColor = System.Drawing.Color.Transparent
        Me.logs.Location = New System.Drawing.Point(9, 20)
        Me.logs.Name = "logs"
        Me.logs.ShowFocusRectangle = False
        Me.logs.Size = New System.Drawing.Size(323, 23)
        Me.logs.TabIndex = 0
        Me.logs.Text = "Enable/Disable"
        Me.logs.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox16
        '
        Me.UiGroupBox16.BackColor = System.Drawing.Color.White
        Me.UiGroupBox16.Controls.Add(Me.showNtf5)
        Me.UiGroupBox16.Controls.Add(Me.showNtf3)
        Me.UiGroupBox16.Controls.Add(Me.showNtf6)
        Me.UiGroupBox16.Controls.Add(Me.showNtf2)
        Me.UiGroupBox16.Controls.Add(Me.showNtf4)
        Me.UiGroupBox16.Controls.Add(Me.showNtf1)
        Me.UiGroupBox16.Location = New System.Drawing.Point(13, 12)
        Me.UiGroupBox16.Name = "UiGroupBox16"
        Me.UiGroupBox16.Size = New System.Drawing.Size(338, 158)
        Me.UiGroupBox16.TabIndex = 0
        Me.UiGroupBox16.Text = "Notification"
        Me.UiGroupBox16.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'showNtf5
        '
        Me.showNtf5.AutoSize = True
        Me.showNtf5.BackColor = System.Drawing.Color.Transparent
        Me.showNtf5.Location = New System.Drawing.Point(9, 110)
        Me.showNtf5.Name = "showNtf5"
        Me.showNtf5.ShowFocusRectangle = False
        Me.showNtf5.Size = New System.Drawing.Size(269, 18)
        Me.showNtf5.TabIndex = 0
        Me.showNtf5.Text = "Show notifications when offline message is received"
        Me.showNtf5.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'showNtf3
        '
        Me.showNtf3.AutoSize = True
        Me.showNtf3.BackColor = System.Drawing.Color.Transparent
        Me.showNtf3.Location = New System.Drawing.Point(9, 87)
        Me.showNtf3.Name = "showNtf3"
        Me.showNtf3.ShowFocusRectangle = False
        Me.showNtf3.Size = New System.Drawing.Size(277, 18)
        Me.showNtf3.TabIndex = 0
        Me.showNtf3.Text = "Show notification when a transferred chat is received"
        Me.showNtf3.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'showNtf6
        '
        Me.showNtf6.AutoSize = True
        Me.showNtf6.BackColor = System.Drawing.Color.Transparent
        Me.showNtf6.Location = New System.Drawing.Point(9, 42)
        Me.showNtf6.Name = "showNtf6"
        Me.showNtf6.ShowFocusRectangle = False
        Me.showNtf6.Size = New System.Drawing.Size(233, 18)
        Me.showNtf6.TabIndex = 0
        Me.showNtf6.Text = "Show console when visitor requests for chat"
        Me.showNtf6.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'showNtf2
        '
        Me.showNtf2.AutoSize = True
        Me.showNtf2.BackColor = System.Drawing.Color.Transparent
        Me.showNtf2.Location = New System.Drawing.Point(9, 64)
        Me.showNtf2.Name = "showNtf2"
        Me.showNtf2.ShowFocusRectangle = False
        Me.showNtf2.Size = New System.Drawing.Size(263, 18)
        Me.showNtf2.TabIndex = 0
        Me.showNtf2.Text = "Show notification when visitor message is received"
        Me.showNtf2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'showNtf4
        '
        Me.showNtf4.AutoSize = True
        Me.showNtf4.BackColor = System.Drawing.Color.Transparent
        Me.showNtf4.Location = New System.Drawing.Point(9, 133)
        Me.showNtf4.Name = "showNtf4"
        Me.showNtf4.ShowFocusRectangle = False
        Me.showNtf4.Size = New System.Drawing.Size(218, 18)
        Me.showNtf4.TabIndex = 0
        Me.showNtf4.Text = "Show notification when new visitor in site"
        Me.showNtf4.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'showNtf1
        '
        Me.showNtf1.AutoSize = True
        Me.showNtf1.BackColor = System.Drawing.Color.Transparent
        Me.showNtf1.Location = New System.Drawing.Point(9, 20)
        Me.showNtf1.Name = "showNtf1"
        Me.showNtf1.ShowFocusRectangle = False
        Me.showNtf1.Size = New System.Drawing.Size(250, 18)
        Me.showNtf1.TabIndex = 0
        Me.showNtf1.Text = "Show notification when visitor requests for chat"
        Me.showNtf1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiGroupBox20
        '
        Me.UiGroupBox20.BackColor = System.Drawing.Color.White
        Me.UiGroupBox20.Controls.Add(Me.saveArchive)
        Me.UiGroupBox20.Location = New System.Drawing.Point(13, 12)
        Me.UiGroupBox20.Name = "UiGroupBox20"
        Me.UiGroupBox20.Size = New System.Drawing.Size(338, 54)
        Me.UiGroupBox20.TabIndex = 0
        Me.UiGroupBox20.Text = "Archive"
        Me.UiGroupBox20.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'saveArchive
        '
        Me.saveArchive.BackColor = System.Drawing.Color.Transparent
        Me.saveArchive.Location = New System.Drawing.Point(9, 20)
        Me.saveArchive.Name = "saveArchive"
        Me.saveArchive.ShowFocusRectangle = False
        Me.saveArchive.Size = New System.Drawing.Size(323, 23)
        Me.saveArchive.TabIndex = 0
        Me.saveArchive.Text = "Save archive when chat ends"
        Me.saveArchive.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox11
        '
        Me.UiGroupBox11.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Borderless
        Me.UiGroupBox11.Controls.Add(Me.btnCancel)
        Me.UiGroupBox11.Controls.Add(Me.btnApply)
        Me.UiGroupBox11.Controls.Add(Me.btnOk)
        Me.UiGroupBox11.Controls.Add(Me.TextBox1)
        Me.UiGroupBox11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UiGroupBox11.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox11.Location = New System.Drawing.Point(0, 298)
        Me.UiGroupBox11.Name = "UiGroupBox11"
        Me.UiGroupBox11.Size = New System.Drawing.Size(480, 36)
        Me.UiGroupBox11.TabIndex = 0
        Me.UiGroupBox11.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(402, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(321, 6)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 0
        Me.btnApply.Text = "Apply"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(240, 6)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(113, 6)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(24, 21)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "1"
        Me.TextBox1.Visible = False
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.XtraTabControl1.Appearance.Options.UseBackColor = True
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.XtraTabControl1.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(480, 298)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage5, Me.XtraTabPage4, Me.XtraTabPage6, Me.XtraTabPage7, Me.XtraTabPage8, Me.XtraTabPage10})
        Me.XtraTabControl1.TabPageWidth = 100
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Appearance.PageClient.BackColor = System.Drawing.Color.Tomato
        Me.XtraTabPage1.Appearance.PageClient.Options.UseBackColor = True
        Me.XtraTabPage1.Controls.Add(Me.UiGroupBox2)
        Me.XtraTabPage1.Controls.Add(Me.UiGroupBox9)
        Me.XtraTabPage1.Controls.Add(Me.UiGroupBox5)
        Me.XtraTabPage1.Controls.Add(Me.UiGroupBox3)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(360, 292)
        Me.XtraTabPage1.Text = "General"
        '
        'UiGroupBox9
        '
        Me.UiGroupBox9.BackColor = System.Drawing.Color.White
        Me.UiGroupBox9.Controls.Add(Me.showVisitorCount)
        Me.UiGroupBox9.Location = New System.Drawing.Point(13, 203)
        Me.UiGroupBox9.Name = "UiGroupBox9"
        Me.UiGroupBox9.Size = New System.Drawing.Size(338, 51)
        Me.UiGroupBox9.TabIndex = 0
        Me.UiGroupBox9.Text = "PopOut Window"
        Me.UiGroupBox9.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.UiGroupBox12)
        Me.XtraTabPage2.Controls.Add(Me.UiGroupBox10)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(360, 292)
        Me.XtraTabPage2.Text = "Console Logs"
        '
        'UiGroupBox12
        '
        Me.UiGroupBox12.BackColor = System.Drawing.Color.White
        Me.UiGroupBox12.Controls.Add(Me.Label8)
        Me.UiGroupBox12.Controls.Add(Me.Label7)
        Me.UiGroupBox12.Controls.Add(Me.Label6)
        Me.UiGroupBox12.Controls.Add(Me.logs_1)
        Me.UiGroupBox12.Controls.Add(Me.Label5)
        Me.UiGroupBox12.Controls.Add(Me.logs_4)
        Me.UiGroupBox12.Controls.Add(Me.logs_3)
        Me.UiGroupBox12.Controls.Add(Me.logs_2)
        Me.UiGroupBox12.Location = New System.Drawing.Point(13, 72)
        Me.UiGroupBox12.Name = "UiGroupBox12"
        Me.UiGroupBox12.Size = New System.Drawing.Size(338, 204)
        Me.UiGroupBox12.TabIndex = 0
        Me.UiGroupBox12.Text = "Enable Logs for"
        Me.UiGroupBox12.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(6, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(288, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Logs while startup, login, logout or change/modify settings"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(6, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(267, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Logs when visitor archive is created, deleted or mailed"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(6, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(247, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Logs when offline message is received from visitor"
        '
        'logs_1
        '
        Me.logs_1.BackColor = System.Drawing.Color.Transparent
        Me.logs_1.Location = New System.Drawing.Point(9, 20)
        Me.logs_1.Name = "logs_1"
        Me.logs_1.ShowFocusRectangle = False
        Me.logs_1.Size = New System.Drawing.Size(168, 23)
        Me.logs_1.TabIndex = 0
        Me.logs_1.Text = "Operator Console"
        Me.logs_1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(6, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(327, 31)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Logs when visitor request, accept, decline, close chat and when chat is transferr" & _
            "ed"
        '
        'logs_4
        '
        Me.logs_4.BackColor = System.Drawing.Color.Transparent
        Me.logs_4.Location = New System.Drawing.Point(9, 156)
        Me.logs_4.Name = "logs_4"
        Me.logs_4.ShowFocusRectangle = False
        Me.logs_4.Size = New System.Drawing.Size(168, 23)
        Me.logs_4.TabIndex = 0
        Me.logs_4.Text = "Visitor Archive"
        Me.logs_4.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'logs_3
        '
        Me.logs_3.BackColor = System.Drawing.Color.Transparent
        Me.logs_3.Location = New System.Drawing.Point(9, 115)
        Me.logs_3.Name = "logs_3"
        Me.logs_3.ShowFocusRectangle = False
        Me.logs_3.Size = New System.Drawing.Size(168, 23)
        Me.logs_3.TabIndex = 0
        Me.logs_3.Text = "Offline Message"
        Me.logs_3.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'logs_2
        '
        Me.logs_2.BackColor = System.Drawing.Color.Transparent
        Me.logs_2.Location = New System.Drawing.Point(9, 61)
        Me.logs_2.Name = "logs_2"
        Me.logs_2.ShowFocusRectangle = False
        Me.logs_2.Size = New System.Drawing.Size(168, 23)
        Me.logs_2.TabIndex = 0
        Me.logs_2.Text = "Visitor Logs"
        Me.logs_2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.UiGroupBox16)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(360, 292)
        Me.XtraTabPage3.Text = "Notification"
        '
        'XtraTabPage5
        '
        Me.XtraTabPage5.Controls.Add(Me.UiGroupBox22)
        Me.XtraTabPage5.Controls.Add(Me.UiGroupBox21)
        Me.XtraTabPage5.Controls.Add(Me.UiGroupBox17)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Size = New System.Drawing.Size(360, 292)
        Me.XtraTabPage5.Text = "Sound"
        '
        'UiGroupBox22
        '
        Me.UiGroupBox22.BackColor = System.Drawing.Color.White
        Me.UiGroupBox22.Controls.Add(Me.playSoundFrq)
        Me.UiGroupBox22.Controls.Add(Me.Label16)
        Me.UiGroupBox22.Location = New System.Drawing.Point(13, 212)
        Me.UiGroupBox22.Name = "UiGroupBox22"
        Me.UiGroupBox22.Size = New System.Drawing.Size(338, 58)
        Me.UiGroupBox22.TabIndex = 5
        Me.UiGroupBox22.Text = "Ring Frequency"
        Me.UiGroupBox22.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'playSoundFrq
        '
        Me.playSoundFrq.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UIComboBoxItem1.FormatStyle.Alpha = 0
        UIComboBoxItem1.IsSeparator = False
        UIComboBoxItem1.Text = "Ring Once"
        UIComboBoxItem1.Value = "Ring Once"
        UIComboBoxItem2.FormatStyle.Alpha = 0
        UIComboBoxItem2.IsSeparator = False
        UIComboBoxItem2.Text = "Ring Continuously"
        UIComboBoxItem2.Value = "Ring Continuously"
        Me.playSoundFrq.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem1, UIComboBoxItem2})
        Me.playSoundFrq.Location = New System.Drawing.Point(144, 21)
        Me.playSoundFrq.Name = "playSoundFrq"
        Me.playSoundFrq.Size = New System.Drawing.Size(177, 21)
        Me.playSoundFrq.TabIndex = 3
        Me.playSoundFrq.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(6, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(132, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Ring Type (Chat Request)"
        '
        'UiGroupBox21
        '
        Me.UiGroupBox21.BackColor = System.Drawing.Color.White
        Me.UiGroupBox21.Controls.Add(Me.playSoundOutOps)
        Me.UiGroupBox21.Controls.Add(Me.playSoundInOps)
        Me.UiGroupBox21.Location = New System.Drawing.Point(13, 133)
        Me.UiGroupBox21.Name = "UiGroupBox21"
        Me.UiGroupBox21.Size = New System.Drawing.Size(338, 73)
        Me.UiGroupBox21.TabIndex = 2
        Me.UiGroupBox21.Text = "Sound (Operator)"
        Me.UiGroupBox21.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'playSoundOutOps
        '
        Me.playSoundOutOps.AutoSize = True
        Me.playSoundOutOps.BackColor = System.Drawing.Color.Transparent
        Me.playSoundOutOps.Location = New System.Drawing.Point(6, 42)
        Me.playSoundOutOps.Name = "playSoundOutOps"
        Me.playSoundOutOps.ShowFocusRectangle = False
        Me.playSoundOutOps.Size = New System.Drawing.Size(205, 18)
        Me.playSoundOutOps.TabIndex = 0
        Me.playSoundOutOps.Text = "Play sound when chat message is sent"
        Me.playSoundOutOps.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'playSoundInOps
        '
        Me.playSoundInOps.AutoSize = True
        Me.playSoundInOps.BackColor = System.Drawing.Color.Transparent
        Me.playSoundInOps.Location = New System.Drawing.Point(6, 20)
        Me.playSoundInOps.Name = "playSoundInOps"
        Me.playSoundInOps.ShowFocusRectangle = False
        Me.playSoundInOps.Size = New System.Drawing.Size(225, 18)
        Me.playSoundInOps.TabIndex = 0
        Me.playSoundInOps.Text = "Play sound when chat message is received"
        Me.playSoundInOps.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox17
        '
        Me.UiGroupBox17.BackColor = System.Drawing.Color.White
        Me.UiGroupBox17.Controls.Add(Me.playSoundOut)
        Me.UiGroupBox17.Controls.Add(Me.playSoundIn)
        Me.UiGroupBox17.Controls.Add(Me.playSoundNtf1)
        Me.UiGroupBox17.Controls.Add(Me.playSoundNtf4)
        Me.UiGroupBox17.Location = New System.Drawing.Point(13, 12)
        Me.UiGroupBox17.Name = "UiGroupBox17"
        Me.UiGroupBox17.Size = New System.Drawing.Size(338, 115)
        Me.UiGroupBox17.TabIndex = 1
        Me.UiGroupBox17.Text = "Sound (Visitor)"
        Me.UiGroupBox17.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'playSoundOut
        '
        Me.playSoundOut.AutoSize = True
        Me.playSoundOut.BackColor = System.Drawing.Color.Transparent
        Me.playSoundOut.Location = New System.Drawing.Point(9, 66)
        Me.playSoundOut.Name = "playSoundOut"
        Me.playSoundOut.ShowFocusRectangle = False
        Me.playSoundOut.Size = New System.Drawing.Size(205, 18)
        Me.playSoundOut.TabIndex = 0
        Me.playSoundOut.Text = "Play sound when chat message is sent"
        Me.playSoundOut.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'playSoundIn
        '
        Me.playSoundIn.BackColor = System.Drawing.Color.Transparent
        Me.playSoundIn.Location = New System.Drawing.Point(9, 44)
        Me.playSoundIn.Name = "playSoundIn"
        Me.playSoundIn.ShowFocusRectangle = False
        Me.playSoundIn.Size = New System.Drawing.Size(225, 18)
        Me.playSoundIn.TabIndex = 0
        Me.playSoundIn.Text = "Play sound when chat message is received"
        Me.playSoundIn.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'playSoundNtf1
        '
        Me.playSoundNtf1.AutoSize = True
        Me.playSoundNtf1.BackColor = System.Drawing.Color.Transparent
        Me.playSoundNtf1.Location = New System.Drawing.Point(9, 20)
        Me.playSoundNtf1.Name = "playSoundNtf1"
        Me.playSoundNtf1.ShowFocusRectangle = False
        Me.playSoundNtf1.Size = New System.Drawing.Size(220, 18)
        Me.playSoundNtf1.TabIndex = 0
        Me.playSoundNtf1.Text = "Play sound when visitor requests for chat"
        Me.playSoundNtf1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'playSoundNtf4
        '
        Me.playSoundNtf4.AutoSize = True
        Me.playSoundNtf4.BackColor = System.Drawing.Color.Transparent
        Me.playSoundNtf4.Location = New System.Drawing.Point(9, 89)
        Me.playSoundNtf4.Name = "playSoundNtf4"
        Me.playSoundNtf4.ShowFocusRectangle = False
        Me.playSoundNtf4.Size = New System.Drawing.Size(188, 18)
        Me.playSoundNtf4.TabIndex = 0
        Me.playSoundNtf4.Text = "Play sound when new visitor in site"
        Me.playSoundNtf4.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.UiGroupBox19)
        Me.XtraTabPage4.Controls.Add(Me.UiGroupBox6)
        Me.XtraTabPage4.Controls.Add(Me.UiGroupBox20)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(360, 292)
        Me.XtraTabPage4.Text = "Chat Settings"
        '
        'UiGroupBox19
        '
        Me.UiGroupBox19.BackColor = System.Drawing.Color.White
        Me.UiGroupBox19.Controls.Add(Me.welcome_message_send)
        Me.UiGroupBox19.Controls.Add(Me.welcome_message)
        Me.UiGroupBox19.Controls.Add(Me.Label15)
        Me.UiGroupBox19.Location = New System.Drawing.Point(13, 150)
        Me.UiGroupBox19.Name = "UiGroupBox19"
        Me.UiGroupBox19.Size = New System.Drawing.Size(338, 109)
        Me.UiGroupBox19.TabIndex = 2
        Me.UiGroupBox19.Text = "Welcome Message"
        Me.UiGroupBox19.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'welcome_message_send
        '
        Me.welcome_message_send.BackColor = System.Drawing.Color.Transparent
        Me.welcome_message_send.Location = New System.Drawing.Point(11, 78)
        Me.welcome_message_send.Name = "welcome_message_send"
        Me.welcome_message_send.ShowFocusRectangle = False
        Me.welcome_message_send.Size = New System.Drawing.Size(316, 23)
        Me.welcome_message_send.TabIndex = 0
        Me.welcome_message_send.Text = "Yes, Post the message to visitor"
        Me.welcome_message_send.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'welcome_message
        '
        Me.welcome_message.Location = New System.Drawing.Point(11, 51)
        Me.welcome_message.MaxLength = 75
        Me.welcome_message.Name = "welcome_message"
        Me.welcome_message.Size = New System.Drawing.Size(316, 21)
        Me.welcome_message.TabIndex = 2
        Me.welcome_message.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(8, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(246, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Set the below message when chat request accept"
        '
        'UiGroupBox6
        '
        Me.UiGroupBox6.BackColor = System.Drawing.Color.White
        Me.UiGroupBox6.Controls.Add(Me.hlocation4)
        Me.UiGroupBox6.Controls.Add(Me.hlocation2)
        Me.UiGroupBox6.Controls.Add(Me.hlocation3)
        Me.UiGroupBox6.Controls.Add(Me.hlocation1)
        Me.UiGroupBox6.Location = New System.Drawing.Point(13, 72)
        Me.UiGroupBox6.Name = "UiGroupBox6"
        Me.UiGroupBox6.Size = New System.Drawing.Size(338, 72)
        Me.UiGroupBox6.TabIndex = 1
        Me.UiGroupBox6.Text = "Header Location"
        Me.UiGroupBox6.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'hlocation4
        '
        Me.hlocation4.Location = New System.Drawing.Point(194, 44)
        Me.hlocation4.Name = "hlocation4"
        Me.hlocation4.ShowFocusRectangle = False
        Me.hlocation4.Size = New System.Drawing.Size(41, 18)
        Me.hlocation4.TabIndex = 0
        Me.hlocation4.Text = "Left"
        Me.hlocation4.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'hlocation2
        '
        Me.hlocation2.Location = New System.Drawing.Point(9, 44)
        Me.hlocation2.Name = "hlocation2"
        Me.hlocation2.ShowFocusRectangle = False
        Me.hlocation2.Size = New System.Drawing.Size(55, 18)
        Me.hlocation2.TabIndex = 0
        Me.hlocation2.Text = "Bottom"
        Me.hlocation2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'hlocation3
        '
        Me.hlocation3.Location = New System.Drawing.Point(194, 20)
        Me.hlocation3.Name = "hlocation3"
        Me.hlocation3.ShowFocusRectangle = False
        Me.hlocation3.Size = New System.Drawing.Size(45, 18)
        Me.hlocation3.TabIndex = 0
        Me.hlocation3.Text = "Right"
        Me.hlocation3.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'hlocation1
        '
        Me.hlocation1.Location = New System.Drawing.Point(9, 20)
        Me.hlocation1.Name = "hlocation1"
        Me.hlocation1.ShowFocusRectangle = False
        Me.hlocation1.Size = New System.Drawing.Size(41, 18)
        Me.hlocation1.TabIndex = 0
        Me.hlocation1.Text = "Top"
        Me.hlocation1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'XtraTabPage6
        '
        Me.XtraTabPage6.Controls.Add(Me.UiGroupBox7)
        Me.XtraTabPage6.Controls.Add(Me.UiGroupBox4)
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.Size = New System.Drawing.Size(360, 292)
        Me.XtraTabPage6.Text = "My Status"
        '
        'UiGroupBox7
        '
        Me.UiGroupBox7.BackColor = System.Drawing.Color.White
        Me.UiGroupBox7.Controls.Add(Me.minutes)
        Me.UiGroupBox7.Controls.Add(Me.showAway)
        Me.UiGroupBox7.Location = New System.Drawing.Point(13, 72)
        Me.UiGroupBox7.Name = "UiGroupBox7"
        Me.UiGroupBox7.Size = New System.Drawing.Size(338, 54)
        Me.UiGroupBox7.TabIndex = 0
        Me.UiGroupBox7.Text = "Locked System"
        Me.UiGroupBox7.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'minutes
        '
        Me.minutes.Location = New System.Drawing.Point(213, 22)
        Me.minutes.Minimum = 1
        Me.minutes.Name = "minutes"
        Me.minutes.Size = New System.Drawing.Size(45, 21)
        Me.minutes.TabIndex = 0
        Me.minutes.Value = 1
        Me.minutes.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'showAway
        '
        Me.showAway.BackColor = System.Drawing.Color.Transparent
        Me.showAway.Location = New System.Drawing.Point(9, 20)
        Me.showAway.Name = "showAway"
        Me.showAway.ShowFocusRectangle = False
        Me.showAway.Size = New System.Drawing.Size(323, 23)
        Me.showAway.TabIndex = 0
        Me.showAway.Text = "Show me away when I am inactive for                  minutes"
        Me.showAway.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.BackColor = System.Drawing.Color.White
        Me.UiGroupBox4.Controls.Add(Me.showAwayLogin)
        Me.UiGroupBox4.Location = New System.Drawing.Point(13, 12)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(338, 54)
        Me.UiGroupBox4.TabIndex = 0
        Me.UiGroupBox4.Text = "My Status"
        Me.UiGroupBox4.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'showAwayLogin
        '
        Me.showAwayLogin.BackColor = System.Drawing.Color.Transparent
        Me.showAwayLogin.Location = New System.Drawing.Point(9, 20)
        Me.showAwayLogin.Name = "showAwayLogin"
        Me.showAwayLogin.ShowFocusRectangle = False
        Me.showAwayLogin.Size = New System.Drawing.Size(323, 23)
        Me.showAwayLogin.TabIndex = 0
        Me.showAwayLogin.Text = "Show me away when I login"
        Me.showAwayLogin.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'XtraTabPage7
        '
        Me.XtraTabPage7.Controls.Add(Me.UiGroupBox13)
        Me.XtraTabPage7.Controls.Add(Me.UiGroupBox8)
        Me.XtraTabPage7.Name = "XtraTabPage7"
        Me.XtraTabPage7.Size = New System.Drawing.Size(360, 292)
        Me.XtraTabPage7.Text = "Text Settings"
        '
        'UiGroupBox13
        '
        Me.UiGroupBox13.BackColor = System.Drawing.Color.White
        Me.UiGroupBox13.Controls.Add(Me.timesamplelist)
        Me.UiGroupBox13.Controls.Add(Me.Label13)
        Me.UiGroupBox13.Controls.Add(Me.Label12)
        Me.UiGroupBox13.Controls.Add(Me.Label9)
        Me.UiGroupBox13.Controls.Add(Me.timesamplestring)
        Me.UiGroupBox13.Controls.Add(Me.Label4)
        Me.UiGroupBox13.Location = New System.Drawing.Point(13, 141)
        Me.UiGroupBox13.Name = "UiGroupBox13"
        Me.UiGroupBox13.Size = New System.Drawing.Size(338, 112)
        Me.UiGroupBox13.TabIndex = 0
        Me.UiGroupBox13.Text = "Time Format"
        Me.UiGroupBox13.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'timesamplelist
        '
        Me.timesamplelist.AutoComplete = False
        UIComboBoxItem23.FormatStyle.Alpha = 0
        UIComboBoxItem23.IsSeparator = False
        UIComboBoxItem23.Text = "HH:mm"
        UIComboBoxItem23.Value = "HH:mm"
        UIComboBoxItem24.FormatStyle.Alpha = 0
        UIComboBoxItem24.IsSeparator = False
        UIComboBoxItem24.Text = "HH:mm:ss"
        UIComboBoxItem24.Value = "HH:mm:ss"
        UIComboBoxItem25.FormatStyle.Alpha = 0
        UIComboBoxItem25.IsSeparator = False
        UIComboBoxItem25.Text = "H:mm:ss"
        UIComboBoxItem25.Value = "H:mm:ss"
        UIComboBoxItem26.FormatStyle.Alpha = 0
        UIComboBoxItem26.IsSeparator = False
        UIComboBoxItem26.Text = "hh:mm:ss tt"
        UIComboBoxItem26.Value = "hh:mm:ss tt"
        UIComboBoxItem27.FormatStyle.Alpha = 0
        UIComboBoxItem27.IsSeparator = False
        UIComboBoxItem27.Text = "h:mm:ss tt"
        UIComboBoxItem27.Value = "h:mm:ss tt"
        Me.timesamplelist.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem23, UIComboBoxItem24, UIComboBoxItem25, UIComboBoxItem26, UIComboBoxItem27})
        Me.timesamplelist.Location = New System.Drawing.Point(143, 42)
        Me.timesamplelist.Name = "timesamplelist"
        Me.timesamplelist.Size = New System.Drawing.Size(179, 21)
        Me.timesamplelist.TabIndex = 0
        Me.timesamplelist.Text = "UiComboBox1"
        Me.timesamplelist.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(14, 89)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "h=12 hour ; H=24 hour"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(14, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(230, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "h=hour ; m=minute ; s=second ; t = am or pm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(14, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Time Format"
        '
        'timesamplestring
        '
        Me.timesamplestring.AutoSize = True
        Me.timesamplestring.BackColor = System.Drawing.Color.Transparent
        Me.timesamplestring.Location = New System.Drawing.Point(140, 21)
        Me.timesamplestring.Name = "timesamplestring"
        Me.timesamplestring.Size = New System.Drawing.Size(41, 13)
        Me.timesamplestring.TabIndex = 0
        Me.timesamplestring.Text = "Sample"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(14, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Sample"
        '
        'UiGroupBox8
        '
        Me.UiGroupBox8.BackColor = System.Drawing.Color.White
        Me.UiGroupBox8.Controls.Add(Me.Label3)
        Me.UiGroupBox8.Controls.Add(Me.fontcolor)
        Me.UiGroupBox8.Controls.Add(Me.Label2)
        Me.UiGroupBox8.Controls.Add(Me.Label1)
        Me.UiGroupBox8.Controls.Add(Me.fontfamilylist)
        Me.UiGroupBox8.Controls.Add(Me.fontsizelist)
        Me.UiGroupBox8.Location = New System.Drawing.Point(13, 12)
        Me.UiGroupBox8.Name = "UiGroupBox8"
        Me.UiGroupBox8.Size = New System.Drawing.Size(338, 123)
        Me.UiGroupBox8.TabIndex = 0
        Me.UiGroupBox8.Text = "Default Font"
        Me.UiGroupBox8.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(14, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Font Color"
        '
        'fontcolor
        '
        Me.fontcolor.ColorPicker.BorderStyle = Janus.Windows.UI.BorderStyle.None
        Me.fontcolor.ColorPicker.Location = New System.Drawing.Point(0, 0)
        Me.fontcolor.ColorPicker.Name = ""
        Me.fontcolor.ColorPicker.ShowMoreColorsButton = False
        Me.fontcolor.ColorPicker.Size = New System.Drawing.Size(100, 100)
        Me.fontcolor.ColorPicker.TabIndex = 0
        Me.fontcolor.ColorPicker.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        Me.fontcolor.Location = New System.Drawing.Point(143, 80)
        Me.fontcolor.Name = "fontcolor"
        Me.fontcolor.SelectedColor = System.Drawing.Color.Black
        Me.fontcolor.Size = New System.Drawing.Size(101, 24)
        Me.fontcolor.TabIndex = 0
        Me.fontcolor.Text = "Color"
        Me.fontcolor.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Near
        Me.fontcolor.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(14, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Font Size"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(14, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Font Style"
        '
        'fontfamilylist
        '
        Me.fontfamilylist.AutoSize = False
        Me.fontfamilylist.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.fontfamilylist.Location = New System.Drawing.Point(143, 20)
        Me.fontfamilylist.MaxRecentItems = 0
        Me.fontfamilylist.Name = "fontfamilylist"
        Me.fontfamilylist.Size = New System.Drawing.Size(179, 24)
        Me.fontfamilylist.TabIndex = 0
        Me.fontfamilylist.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'fontsizelist
        '
        Me.fontsizelist.AutoComplete = False
        Me.fontsizelist.AutoSize = False
        Me.fontsizelist.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UIComboBoxItem28.FormatStyle.Alpha = 0
        UIComboBoxItem28.IsSeparator = False
        UIComboBoxItem28.Text = "8"
        UIComboBoxItem28.Value = "8"
        UIComboBoxItem29.FormatStyle.Alpha = 0
        UIComboBoxItem29.IsSeparator = False
        UIComboBoxItem29.Text = "10"
        UIComboBoxItem29.Value = "10"
        UIComboBoxItem30.FormatStyle.Alpha = 0
        UIComboBoxItem30.IsSeparator = False
        UIComboBoxItem30.Text = "12"
        UIComboBoxItem30.Value = "12"
        UIComboBoxItem31.FormatStyle.Alpha = 0
        UIComboBoxItem31.IsSeparator = False
        UIComboBoxItem31.Text = "14"
        UIComboBoxItem31.Value = "14"
        UIComboBoxItem32.FormatStyle.Alpha = 0
        UIComboBoxItem32.IsSeparator = False
        UIComboBoxItem32.Text = "16"
        UIComboBoxItem32.Value = "16"
        UIComboBoxItem33.FormatStyle.Alpha = 0
        UIComboBoxItem33.IsSeparator = False
        UIComboBoxItem33.Text = "18"
        UIComboBoxItem33.Value = "18"
        UIComboBoxItem34.FormatStyle.Alpha = 0
        UIComboBoxItem34.IsSeparator = False
        UIComboBoxItem34.Text = "20"
        UIComboBoxItem34.Value = "20"
        UIComboBoxItem35.FormatStyle.Alpha = 0
        UIComboBoxItem35.IsSeparator = False
        UIComboBoxItem35.Text = "24"
        UIComboBoxItem35.Value = "24"
        UIComboBoxItem36.FormatStyle.Alpha = 0
        UIComboBoxItem36.IsSeparator = False
        UIComboBoxItem36.Text = "28"
        UIComboBoxItem36.Value = "28"
        UIComboBoxItem37.FormatStyle.Alpha = 0
        UIComboBoxItem37.IsSeparator = False
        UIComboBoxItem37.Text = "36"
        UIComboBoxItem37.Value = "36"
        UIComboBoxItem38.FormatStyle.Alpha = 0
        UIComboBoxItem38.IsSeparator = False
        UIComboBoxItem38.Text = "48"
        UIComboBoxItem38.Value = "48"
        UIComboBoxItem39.FormatStyle.Alpha = 0
        UIComboBoxItem39.IsSeparator = False
        UIComboBoxItem39.Text = "72"
        UIComboBoxItem39.Value = "72"
        Me.fontsizelist.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem28, UIComboBoxItem29, UIComboBoxItem30, UIComboBoxItem31, UIComboBoxItem32, UIComboBoxItem33, UIComboBoxItem34, UIComboBoxItem35, UIComboBoxItem36, UIComboBoxItem37, UIComboBoxItem38, UIComboBoxItem39})
        Me.fontsizelist.Location = New System.Drawing.Point(143, 50)
        Me.fontsizelist.Name = "fontsizelist"
        Me.fontsizelist.Size = New System.Drawing.Size(84, 24)
        Me.fontsizelist.TabIndex = 0
        Me.fontsizelist.Text = "Font Size"
        Me.fontsizelist.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'XtraTabPage8
        '
        Me.XtraTabPage8.Controls.Add(Me.vtinfo)
        Me.XtraTabPage8.Name = "XtraTabPage8"
        Me.XtraTabPage8.PageVisible = False
        Me.XtraTabPage8.Size = New System.Drawing.Size(360, 292)
        Me.XtraTabPage8.Text = "Visitor Information"
        '
        'vtinfo
        '
        Me.vtinfo.BackColor = System.Drawing.Color.White
        Me.vtinfo.Controls.Add(Me.Label10)
        Me.vtinfo.Location = New System.Drawing.Point(13, 12)
        Me.vtinfo.Name = "vtinfo"
        Me.vtinfo.Size = New System.Drawing.Size(338, 267)
        Me.vtinfo.TabIndex = 3
        Me.vtinfo.Text = "Visitor Information"
        Me.vtinfo.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(9, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(315, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Check mark the checkbox to set the visiblity property of column."
        '
        'XtraTabPage10
        '
        Me.XtraTabPage10.Controls.Add(Me.Label14)
        Me.XtraTabPage10.Controls.Add(Me.UiGroupBox18)
        Me.XtraTabPage10.Controls.Add(Me.UiGroupBox14)
        Me.XtraTabPage10.Controls.Add(Me.LinkLabel1)
        Me.XtraTabPage10.Controls.Add(Me.UiGroupBox15)
        Me.XtraTabPage10.Name = "XtraTabPage10"
        Me.XtraTabPage10.Size = New System.Drawing.Size(360, 292)
        Me.XtraTabPage10.Text = "Spell Checker"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(10, 214)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(191, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "*How to change your keyboard layout"
        '
        'UiGroupBox18
        '
        Me.UiGroupBox18.BackColor = System.Drawing.Color.White
        Me.UiGroupBox18.Controls.Add(Me.Label11)
        Me.UiGroupBox18.Controls.Add(Me.default_dictionary)
        Me.UiGroupBox18.Controls.Add(Me.LinkLabel2)
        Me.UiGroupBox18.Location = New System.Drawing.Point(13, 72)
        Me.UiGroupBox18.Name = "UiGroupBox18"
        Me.UiGroupBox18.Size = New System.Drawing.Size(338, 74)
        Me.UiGroupBox18.TabIndex = 0
        Me.UiGroupBox18.Text = "Dictionay"
        Me.UiGroupBox18.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(6, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Select default dictionay"
        '
        'default_dictionary
        '
        Me.default_dictionary.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UIComboBoxItem40.FormatStyle.Alpha = 0
        UIComboBoxItem40.IsSeparator = False
        UIComboBoxItem40.Text = "Czech (Czech Republic)"
        UIComboBoxItem40.Value = "cs_CZ"
        UIComboBoxItem41.FormatStyle.Alpha = 0
        UIComboBoxItem41.IsSeparator = False
        UIComboBoxItem41.Text = "Dutch (Netherlands)"
        UIComboBoxItem41.Value = "nl_NL"
        UIComboBoxItem42.FormatStyle.Alpha = 0
        UIComboBoxItem42.IsSeparator = False
        UIComboBoxItem42.Text = "English (Australia)"
        UIComboBoxItem42.Value = "en_AU"
        UIComboBoxItem43.FormatStyle.Alpha = 0
        UIComboBoxItem43.IsSeparator = False
        UIComboBoxItem43.Text = "English (Canada)"
        UIComboBoxItem43.Value = "en_CA"
        UIComboBoxItem44.FormatStyle.Alpha = 0
        UIComboBoxItem44.IsSeparator = False
        UIComboBoxItem44.Text = "English (United Kingdom)"
        UIComboBoxItem44.Value = "en_GB"
        UIComboBoxItem45.FormatStyle.Alpha = 0
        UIComboBoxItem45.IsSeparator = False
        UIComboBoxItem45.Text = "English (United States)"
        UIComboBoxItem45.Value = "en_US"
        UIComboBoxItem46.FormatStyle.Alpha = 0
        UIComboBoxItem46.IsSeparator = False
        UIComboBoxItem46.Text = "French (France)"
        UIComboBoxItem46.Value = "fr"
        UIComboBoxItem47.FormatStyle.Alpha = 0
        UIComboBoxItem47.IsSeparator = False
        UIComboBoxItem47.Text = "French (Gascon)"
        UIComboBoxItem47.Value = "gsc_FR"
        UIComboBoxItem48.FormatStyle.Alpha = 0
        UIComboBoxItem48.IsSeparator = False
        UIComboBoxItem48.Text = "German (Austria)"
        UIComboBoxItem48.Value = "de_AT_frami"
        UIComboBoxItem49.FormatStyle.Alpha = 0
        UIComboBoxItem49.IsSeparator = False
        UIComboBoxItem49.Text = "German (Germany)"
        UIComboBoxItem49.Value = "de_DE_frami"
        UIComboBoxItem50.FormatStyle.Alpha = 0
        UIComboBoxItem50.IsSeparator = False
        UIComboBoxItem50.Text = "German (Switzerland)"
        UIComboBoxItem50.Value = "de_CH_frami"
        UIComboBoxItem51.FormatStyle.Alpha = 0
        UIComboBoxItem51.IsSeparator = False
        UIComboBoxItem51.Text = "Greek (Greece)"
        UIComboBoxItem51.Value = "el_GR"
        UIComboBoxItem52.FormatStyle.Alpha = 0
        UIComboBoxItem52.IsSeparator = False
        UIComboBoxItem52.Text = "Hebrew (Israel)"
        UIComboBoxItem52.Value = "he_IL"
        UIComboBoxItem53.FormatStyle.Alpha = 0
        UIComboBoxItem53.IsSeparator = False
        UIComboBoxItem53.Text = "Italian (Italy)"
        UIComboBoxItem53.Value = "it_IT"
        UIComboBoxItem54.FormatStyle.Alpha = 0
        UIComboBoxItem54.IsSeparator = False
        UIComboBoxItem54.Text = "Spanish (Catalan)"
        UIComboBoxItem54.Value = "ca_ES"
        UIComboBoxItem55.FormatStyle.Alpha = 0
        UIComboBoxItem55.IsSeparator = False
        UIComboBoxItem55.Text = "Spanish (Galician)"
        UIComboBoxItem55.Value = "gl_ES"
        UIComboBoxItem56.FormatStyle.Alpha = 0
        UIComboBoxItem56.IsSeparator = False
        UIComboBoxItem56.Text = "Spanish (Mexico)"
        UIComboBoxItem56.Value = "es_MX"
        UIComboBoxItem57.FormatStyle.Alpha = 0
        UIComboBoxItem57.IsSeparator = False
        UIComboBoxItem57.Text = "Spanish (Spain)"
        UIComboBoxItem57.Value = "es_ES"
        UIComboBoxItem58.FormatStyle.Alpha = 0
        UIComboBoxItem58.IsSeparator = False
        UIComboBoxItem58.Text = "Ukrainian"
        UIComboBoxItem58.Value = "uk_UA"
        Me.default_dictionary.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem40, UIComboBoxItem41, UIComboBoxItem42, UIComboBoxItem43, UIComboBoxItem44, UIComboBoxItem45, UIComboBoxItem46, UIComboBoxItem47, UIComboBoxItem48, UIComboBoxItem49, UIComboBoxItem50, UIComboBoxItem51, UIComboBoxItem52, UIComboBoxItem53, UIComboBoxItem54, UIComboBoxItem55, UIComboBoxItem56, UIComboBoxItem57, UIComboBoxItem58})
        Me.default_dictionary.Location = New System.Drawing.Point(143, 23)
        Me.default_dictionary.Name = "default_dictionary"
        Me.default_dictionary.Size = New System.Drawing.Size(179, 21)
        Me.default_dictionary.TabIndex = 0
        Me.default_dictionary.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(140, 47)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(137, 13)
        Me.LinkLabel2.TabIndex = 0
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "View all available dictionary"
        '
        'UiGroupBox14
        '
        Me.UiGroupBox14.BackColor = System.Drawing.Color.White
        Me.UiGroupBox14.Controls.Add(Me.spellcheck)
        Me.UiGroupBox14.Location = New System.Drawing.Point(13, 12)
        Me.UiGroupBox14.Name = "UiGroupBox14"
        Me.UiGroupBox14.Size = New System.Drawing.Size(338, 54)
        Me.UiGroupBox14.TabIndex = 0
        Me.UiGroupBox14.Text = "Spell Check"
        Me.UiGroupBox14.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'spellcheck
        '
        Me.spellcheck.BackColor = System.Drawing.Color.Transparent
        Me.spellcheck.Location = New System.Drawing.Point(9, 20)
        Me.spellcheck.Name = "spellcheck"
        Me.spellcheck.ShowFocusRectangle = False
        Me.spellcheck.Size = New System.Drawing.Size(323, 23)
        Me.spellcheck.TabIndex = 0
        Me.spellcheck.Text = "Enable spell check for operator console"
        Me.spellcheck.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(200, 214)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(54, 13)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Click Here"
        '
        'UiGroupBox15
        '
        Me.UiGroupBox15.BackColor = System.Drawing.Color.White
        Me.UiGroupBox15.Controls.Add(Me.isrtl)
        Me.UiGroupBox15.Location = New System.Drawing.Point(13, 152)
        Me.UiGroupBox15.Name = "UiGroupBox15"
        Me.UiGroupBox15.Size = New System.Drawing.Size(338, 54)
        Me.UiGroupBox15.TabIndex = 0
        Me.UiGroupBox15.Text = "Language Support"
        Me.UiGroupBox15.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'isrtl
        '
        Me.isrtl.BackColor = System.Drawing.Color.Transparent
        Me.isrtl.Location = New System.Drawing.Point(9, 20)
        Me.isrtl.Name = "isrtl"
        Me.isrtl.ShowFocusRectangle = False
        Me.isrtl.Size = New System.Drawing.Size(323, 23)
        Me.isrtl.TabIndex = 0
        Me.isrtl.Text = "Enable Right to Left (RTL) Language"
        Me.isrtl.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Borderless
        Me.UiGroupBox1.Controls.Add(Me.XtraTabControl1)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(480, 298)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        '
        'Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(480, 334)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.UiGroupBox11)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.UiGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox10.ResumeLayout(False)
        CType(Me.UiGroupBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox16.ResumeLayout(False)
        CType(Me.UiGroupBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox20.ResumeLayout(False)
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox11.ResumeLayout(False)
        Me.UiGroupBox11.PerformLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox9.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.UiGroupBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox12.ResumeLayout(False)
        Me.UiGroupBox12.PerformLayout()
        Me.XtraTabPage3.ResumeLayout(False)
        Me.XtraTabPage5.ResumeLayout(False)
        CType(Me.UiGroupBox22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox22.ResumeLayout(False)
        Me.UiGroupBox22.PerformLayout()
        CType(Me.UiGroupBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox21.ResumeLayout(False)
        CType(Me.UiGroupBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox17.ResumeLayout(False)
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.UiGroupBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox19.ResumeLayout(False)
        Me.UiGroupBox19.PerformLayout()
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox6.ResumeLayout(False)
        Me.XtraTabPage6.ResumeLayout(False)
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox7.ResumeLayout(False)
        Me.UiGroupBox7.PerformLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        Me.XtraTabPage7.ResumeLayout(False)
        CType(Me.UiGroupBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox13.ResumeLayout(False)
        Me.UiGroupBox13.PerformLayout()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox8.ResumeLayout(False)
        Me.UiGroupBox8.PerformLayout()
        Me.XtraTabPage8.ResumeLayout(False)
        CType(Me.vtinfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vtinfo.ResumeLayout(False)
        Me.vtinfo.PerformLayout()
        Me.XtraTabPage10.ResumeLayout(False)
        Me.XtraTabPage10.PerformLayout()
        CType(Me.UiGroupBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox18.ResumeLayout(False)
        Me.UiGroupBox18.PerformLayout()
        CType(Me.UiGroupBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox14.ResumeLayout(False)
        CType(Me.UiGroupBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox15.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
