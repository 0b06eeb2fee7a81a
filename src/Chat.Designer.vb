Partial Class Chat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Chat))
        Dim GridOperators_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim VisitorsGrid_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim VisitorsGrid_DesignTimeLayout_Reference_0 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column2.Image")
        Dim VisitorsGrid_DesignTimeLayout_Reference_1 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column11.Image")
        Dim VisitorsGrid_DesignTimeLayout_Reference_2 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column12.Image")
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme2 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme3 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim GridDepartments_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridDepartments_DesignTimeLayout_Reference_0 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column1.Image")
        Dim GridEventlogs_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEventlogs_DesignTimeLayout_Reference_0 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column1.Image")
        Dim GridEventlogs_DesignTimeLayout_Reference_1 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column2.Image")
        Dim GridEventlogs_DesignTimeLayout_Reference_2 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column3.Image")
        Dim GridArchive_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridOffline_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim UiComboBoxItem25 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem26 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem27 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem28 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem29 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem30 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem31 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem32 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem33 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem34 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem35 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.traymenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowConsoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.timer_loadingOP = New System.Windows.Forms.Timer(Me.components)
        Me.loadingOP = New System.ComponentModel.BackgroundWorker()
        Me.timer_loadingDP = New System.Windows.Forms.Timer(Me.components)
        Me.loadingDP = New System.ComponentModel.BackgroundWorker()
        Me.timer_loadingVL = New System.Windows.Forms.Timer(Me.components)
        Me.loadingVL = New System.ComponentModel.BackgroundWorker()
        Me.Ribbon1 = New Janus.Windows.Ribbon.Ribbon()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.BackstageTab1 = New Janus.Windows.Ribbon.BackstageTab()
        Me.BackstageTabControl1 = New Janus.Windows.Ribbon.BackstageTabControl()
        Me.btnExitOpConsloe = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnLogout = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand11 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.DropDownCommand2 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.btnOnline = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnOffline = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnAway = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand3 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.DropDownCommand5 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.btnCannedResponse_file = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand13 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnOpProfile_file = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnoption = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand12 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnfeedback_file = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnAbout_file = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand1 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnReports = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnArchieve_file = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnMsg_file = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand15 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnvisithome_file = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand5 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnMoveTray = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand4 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnClose_file = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand4 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTabMain = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroup2 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.BtnOpProfile = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand7 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnOptions = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand2 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnCannedResponse = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btnVisitorArchive = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand8 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnOfflineMessage = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand14 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnOperatorConversation = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroup9 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btnViewReports = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand16 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnVisitHome = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTtabVisualStyle = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroup11 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btnNone = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnvsTop = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnvsRight = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnvsBottom = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnvsLeft = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rbngOfficeColors = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rbngCustomColors = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rgalColors = New Janus.Windows.Ribbon.Gallery()
        Me.RTtabHelp = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroup4 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btnVisitHomeHelp = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand17 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnFAQ = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand18 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnfeedback = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand6 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnCheckUpdates = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand9 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnAbout = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand10 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnHelpIndex = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand19 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnResetSetting = New Janus.Windows.Ribbon.ButtonCommand()
        Me.UiTab1 = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.GridOperators = New Janus.Windows.GridEX.GridEX()
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage()
        Me.VisitorsGrid = New Janus.Windows.GridEX.GridEX()
        Me.VSManager = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.txtSearchVisitor = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.UiTabPage3 = New Janus.Windows.UI.Tab.UITabPage()
        Me.geoBrowser = New mivaRix.exBrowser()
        Me.UiTabPage4 = New Janus.Windows.UI.Tab.UITabPage()
        Me.GridDepartments = New Janus.Windows.GridEX.GridEX()
        Me.UiTabPage5 = New Janus.Windows.UI.Tab.UITabPage()
        Me.GridEventlogs = New Janus.Windows.GridEX.GridEX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.eventCalender = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripTodayLog = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripEportLog = New System.Windows.Forms.ToolStripSplitButton()
        Me.AstxtFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsxmlFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripRmoveLog = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripCountRows = New System.Windows.Forms.ToolStripLabel()
        Me.mydate1 = New System.Windows.Forms.TextBox()
        Me.UiTabPage7 = New Janus.Windows.UI.Tab.UITabPage()
        Me.GridArchive = New Janus.Windows.GridEX.GridEX()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.archiveCalender = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripTodayArchive = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripRemoveArchive = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSearchArchieve = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.mydate2 = New System.Windows.Forms.TextBox()
        Me.UiTabPage8 = New Janus.Windows.UI.Tab.UITabPage()
        Me.GridOffline = New Janus.Windows.GridEX.GridEX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.messageCalender = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripTodayMessage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripRemoveMessage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSearchMsg = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripCountRMsg = New System.Windows.Forms.ToolStripLabel()
        Me.mydate3 = New System.Windows.Forms.TextBox()
        Me.startPanel = New System.Windows.Forms.Panel()
        Me.split1 = New System.Windows.Forms.SplitContainer()
        Me.split2 = New System.Windows.Forms.SplitContainer()
        Me.rtb = New System.Windows.Forms.RichTextBox()
        Me.sendBtn = New DevExpress.XtraEditors.SimpleButton()
        Me.cPanel = New System.Windows.Forms.Panel()
        Me.soundBtn = New DevExpress.XtraEditors.CheckButton()
        Me.UnderlineToolStripButton = New DevExpress.XtraEditors.CheckButton()
        Me.BoldToolStripButton = New DevExpress.XtraEditors.CheckButton()
        Me.btnLivecCall = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFootPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.btnViewDetails = New DevExpress.XtraEditors.SimpleButton()
        Me.btnArchieve = New DevExpress.XtraEditors.SimpleButton()
        Me.btnReference = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUpload = New DevExpress.XtraEditors.SimpleButton()
        Me.btnTransfer = New DevExpress.XtraEditors.SimpleButton()
        Me.fontfamilylist = New Janus.Windows.EditControls.UIFontPicker()
        Me.fontcolor = New Janus.Windows.EditControls.UIColorButton()
        Me.fontsizelist = New Janus.Windows.EditControls.UIComboBox()
        Me.typingLabel = New System.Windows.Forms.Label()
        Me.cannedMessage = New Janus.Windows.EditControls.UIComboBox()
        Me.vistorMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FootprintsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.WebsitePuchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.InviteChatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.operatorMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewProfielToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InviteToChatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendOfflineMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonCommand2 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand3 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand7 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.offlineMsgBg = New System.ComponentModel.BackgroundWorker()
        Me.timer_offlineMsgBg = New System.Windows.Forms.Timer(Me.components)
        Me.RibbonStatusBar1 = New Janus.Windows.Ribbon.RibbonStatusBar()
        Me.active = New Janus.Windows.Ribbon.LabelCommand()
        Me.status = New Janus.Windows.Ribbon.LabelCommand()
        Me.StatusBarPanel1 = New Janus.Windows.Ribbon.StatusBarPanel()
        Me.lblInternet = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ChatPanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel1 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.ProcessTimer = New System.Windows.Forms.Timer(Me.components)
        Me.traymenu.SuspendLayout()
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab1.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        CType(Me.GridOperators, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage2.SuspendLayout()
        CType(Me.VisitorsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.UiTabPage3.SuspendLayout()
        Me.UiTabPage4.SuspendLayout()
        CType(Me.GridDepartments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage5.SuspendLayout()
        CType(Me.GridEventlogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.UiTabPage7.SuspendLayout()
        CType(Me.GridArchive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.UiTabPage8.SuspendLayout()
        CType(Me.GridOffline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.startPanel.SuspendLayout()
        CType(Me.split1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.split1.Panel2.SuspendLayout()
        Me.split1.SuspendLayout()
        CType(Me.split2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.split2.Panel1.SuspendLayout()
        Me.split2.Panel2.SuspendLayout()
        Me.split2.SuspendLayout()
        Me.cPanel.SuspendLayout()
        Me.vistorMenu.SuspendLayout()
        Me.operatorMenu.SuspendLayout()
        CType(Me.ChatPanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel1.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'traymenu
        '
        Me.traymenu.BackColor = System.Drawing.Color.White
        Me.traymenu.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.traymenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowConsoleToolStripMenuItem, Me.ToolStripSeparator14, Me.CheckForUpdatesToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ToolStripSeparator15, Me.ExitToolStripMenuItem})
        Me.traymenu.Name = "ContextMenuStrip1"
        Me.traymenu.ShowImageMargin = False
        Me.traymenu.Size = New System.Drawing.Size(139, 126)
        '
        'ShowConsoleToolStripMenuItem
        '
        Me.ShowConsoleToolStripMenuItem.Name = "ShowConsoleToolStripMenuItem"
        Me.ShowConsoleToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ShowConsoleToolStripMenuItem.Text = "Show Console"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(135, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(135, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'timer_loadingOP
        '
        Me.timer_loadingOP.Interval = 1000
        Me.timer_loadingOP.Tag = ""
        '
        'loadingOP
        '
        Me.loadingOP.WorkerSupportsCancellation = True
        '
        'timer_loadingDP
        '
        Me.timer_loadingDP.Interval = 1000
        Me.timer_loadingDP.Tag = ""
        '
        'loadingDP
        '
        Me.loadingDP.WorkerSupportsCancellation = True
        '
        'timer_loadingVL
        '
        Me.timer_loadingVL.Interval = 1000
        Me.timer_loadingVL.Tag = ""
        '
        'loadingVL
        '
        Me.loadingVL.WorkerSupportsCancellation = True
        '
        'Ribbon1
        '
        Me.Ribbon1.BackstageCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand1, Me.BackstageTab1})
        Me.Ribbon1.BackstageMenuData = resources.GetString("Ribbon1.BackstageMenuData")
        Me.Ribbon1.ControlBoxIcon = CType(resources.GetObject("Ribbon1.ControlBoxIcon"), System.Drawing.Icon)
        Me.Ribbon1.ControlBoxMenu.BottomCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnExitOpConsloe})
        Me.Ribbon1.ControlBoxMenu.LeftCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnLogout, Me.SeparatorCommand11, Me.DropDownCommand2, Me.SeparatorCommand3, Me.DropDownCommand5, Me.SeparatorCommand5, Me.btnMoveTray, Me.SeparatorCommand4, Me.btnClose_file})
        Me.Ribbon1.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.MenuAndForm
        Me.Ribbon1.HelpButton.Image = CType(resources.GetObject("Ribbon1.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon1.HelpButton.Key = "HelpButton"
        Me.Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon1.Name = "Ribbon1"
        Me.Ribbon1.QuickAccessCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand4})
        Me.Ribbon1.Size = New System.Drawing.Size(857, 144)
        Me.Ribbon1.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon1.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Ribbon1.SuperTipComponent.ImageList = Nothing
        Me.Ribbon1.TabIndex = 0
        Me.Ribbon1.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.RTabMain, Me.RTtabVisualStyle, Me.RTtabHelp})
        Me.Ribbon1.Text = ""
        Me.Ribbon1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'ButtonCommand1
        '
        Me.ButtonCommand1.Key = "ButtonCommand1"
        Me.ButtonCommand1.Name = "ButtonCommand1"
        Me.ButtonCommand1.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Big
        Me.ButtonCommand1.Text = "ButtonCommand1"
        '
        'BackstageTab1
        '
        Me.BackstageTab1.Font = Nothing
        Me.BackstageTab1.Key = "BackstageTab1"
        Me.BackstageTab1.Name = "BackstageTab1"
        Me.BackstageTab1.TabPage = Me.BackstageTabControl1
        Me.BackstageTab1.Text = "BackstageTab1"
        '
        'BackstageTabControl1
        '
        Me.BackstageTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.BackstageTabControl1.Name = "BackstageTabControl1"
        Me.BackstageTabControl1.Size = New System.Drawing.Size(725, 692)
        Me.BackstageTabControl1.TabIndex = 0
        '
        'btnExitOpConsloe
        '
        Me.btnExitOpConsloe.Image = CType(resources.GetObject("btnExitOpConsloe.Image"), System.Drawing.Image)
        Me.btnExitOpConsloe.Key = "btnExitOpConsloe"
        Me.btnExitOpConsloe.Name = "btnExitOpConsloe"
        Me.btnExitOpConsloe.Text = "Exit Operator Console"
        '
        'btnLogout
        '
        Me.btnLogout.Image = CType(resources.GetObject("btnLogout.Image"), System.Drawing.Image)
        Me.btnLogout.Key = "btnLogout"
        Me.btnLogout.Name = "btnLogout"
        Me.btnLogout.Text = "Logout"
        '
        'SeparatorCommand11
        '
        Me.SeparatorCommand11.Key = "SeparatorCommand11"
        Me.SeparatorCommand11.Name = "SeparatorCommand11"
        '
        'DropDownCommand2
        '
        Me.DropDownCommand2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnOnline, Me.btnOffline, Me.btnAway})
        Me.DropDownCommand2.Image = CType(resources.GetObject("DropDownCommand2.Image"), System.Drawing.Image)
        Me.DropDownCommand2.Key = "DropDownCommand2"
        Me.DropDownCommand2.Name = "DropDownCommand2"
        Me.DropDownCommand2.Text = "Status"
        '
        'btnOnline
        '
        Me.btnOnline.Enabled = False
        Me.btnOnline.Image = CType(resources.GetObject("btnOnline.Image"), System.Drawing.Image)
        Me.btnOnline.Key = "btnOnline"
        Me.btnOnline.Name = "btnOnline"
        Me.btnOnline.Text = "Online"
        '
        'btnOffline
        '
        Me.btnOffline.Enabled = False
        Me.btnOffline.Image = CType(resources.GetObject("btnOffline.Image"), System.Drawing.Image)
        Me.btnOffline.Key = "btnOffline"
        Me.btnOffline.Name = "btnOffline"
        Me.btnOffline.Text = "Offline"
        '
        'btnAway
        '
        Me.btnAway.Enabled = False
        Me.btnAway.Image = CType(resources.GetObject("btnAway.Image"), System.Drawing.Image)
        Me.btnAway.Key = "btnAway"
        Me.btnAway.Name = "btnAway"
        Me.btnAway.Text = "Away"
        '
        'SeparatorCommand3
        '
        Me.SeparatorCommand3.Key = "SeparatorCommand3"
        Me.SeparatorCommand3.Name = "SeparatorCommand3"
        '
        'DropDownCommand5
        '
        Me.DropDownCommand5.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnCannedResponse_file, Me.SeparatorCommand13, Me.btnOpProfile_file, Me.btnoption, Me.SeparatorCommand12, Me.btnfeedback_file, Me.btnAbout_file, Me.SeparatorCommand1, Me.btnReports, Me.btnArchieve_file, Me.btnMsg_file, Me.SeparatorCommand15, Me.btnvisithome_file})
        Me.DropDownCommand5.Image = CType(resources.GetObject("DropDownCommand5.Image"), System.Drawing.Image)
        Me.DropDownCommand5.Key = "DropDownCommand5"
        Me.DropDownCommand5.Name = "DropDownCommand5"
        Me.DropDownCommand5.Text = "Options"
        '
        'btnCannedResponse_file
        '
        Me.btnCannedResponse_file.Image = CType(resources.GetObject("btnCannedResponse_file.Image"), System.Drawing.Image)
        Me.btnCannedResponse_file.Key = "btnCannedResponse_file"
        Me.btnCannedResponse_file.Name = "btnCannedResponse_file"
        Me.btnCannedResponse_file.Text = "Canned Response"
        '
        'SeparatorCommand13
        '
        Me.SeparatorCommand13.Key = "SeparatorCommand13"
        Me.SeparatorCommand13.Name = "SeparatorCommand13"
        '
        'btnOpProfile_file
        '
        Me.btnOpProfile_file.Image = CType(resources.GetObject("btnOpProfile_file.Image"), System.Drawing.Image)
        Me.btnOpProfile_file.Key = "btnOpProfile_file"
        Me.btnOpProfile_file.Name = "btnOpProfile_file"
        Me.btnOpProfile_file.Text = "Operator Profile"
        '
        'btnoption
        '
        Me.btnoption.Image = CType(resources.GetObject("btnoption.Image"), System.Drawing.Image)
        Me.btnoption.Key = "btnoption"
        Me.btnoption.Name = "btnoption"
        Me.btnoption.Text = "Options"
        '
        'SeparatorCommand12
        '
        Me.SeparatorCommand12.Key = "SeparatorCommand12"
        Me.SeparatorCommand12.Name = "SeparatorCommand12"
        '
        'btnfeedback_file
        '
        Me.btnfeedback_file.Image = CType(resources.GetObject("btnfeedback_file.Image"), System.Drawing.Image)
        Me.btnfeedback_file.Key = "btnfeedback_file"
        Me.btnfeedback_file.Name = "btnfeedback_file"
        Me.btnfeedback_file.Text = "Send Feedback"
        '
        'btnAbout_file
        '
        Me.btnAbout_file.Image = CType(resources.GetObject("btnAbout_file.Image"), System.Drawing.Image)
        Me.btnAbout_file.Key = "btnAbout_file"
        Me.btnAbout_file.Name = "btnAbout_file"
        Me.btnAbout_file.Text = "About Product"
        '
        'SeparatorCommand1
        '
        Me.SeparatorCommand1.Key = "SeparatorCommand1"
        Me.SeparatorCommand1.Name = "SeparatorCommand1"
        '
        'btnReports
        '
        Me.btnReports.Image = CType(resources.GetObject("btnReports.Image"), System.Drawing.Image)
        Me.btnReports.Key = "btnReports"
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Text = "Reports"
        '
        'btnArchieve_file
        '
        Me.btnArchieve_file.Image = CType(resources.GetObject("btnArchieve_file.Image"), System.Drawing.Image)
        Me.btnArchieve_file.Key = "btnArchieve_file"
        Me.btnArchieve_file.Name = "btnArchieve_file"
        Me.btnArchieve_file.Text = "Archives"
        '
        'btnMsg_file
        '
        Me.btnMsg_file.Image = CType(resources.GetObject("btnMsg_file.Image"), System.Drawing.Image)
        Me.btnMsg_file.Key = "btnMsg_file"
        Me.btnMsg_file.Name = "btnMsg_file"
        Me.btnMsg_file.Text = "Messages"
        '
        'SeparatorCommand15
        '
        Me.SeparatorCommand15.Key = "SeparatorCommand15"
        Me.SeparatorCommand15.Name = "SeparatorCommand15"
        '
        'btnvisithome_file
        '
        Me.btnvisithome_file.Image = CType(resources.GetObject("btnvisithome_file.Image"), System.Drawing.Image)
        Me.btnvisithome_file.Key = "btnvisithome_file"
        Me.btnvisithome_file.Name = "btnvisithome_file"
        Me.btnvisithome_file.Text = "Visit Home Page"
        '
        'SeparatorCommand5
        '
        Me.SeparatorCommand5.Key = "SeparatorCommand5"
        Me.SeparatorCommand5.Name = "SeparatorCommand5"
        '
        'btnMoveTray
        '
        Me.btnMoveTray.Image = CType(resources.GetObject("btnMoveTray.Image"), System.Drawing.Image)
        Me.btnMoveTray.Key = "btnMoveTray"
        Me.btnMoveTray.Name = "btnMoveTray"
        Me.btnMoveTray.Text = "Move to Tray"
        '
        'SeparatorCommand4
        '
        Me.SeparatorCommand4.Key = "SeparatorCommand4"
        Me.SeparatorCommand4.Name = "SeparatorCommand4"
        '
        'btnClose_file
        '
        Me.btnClose_file.Image = CType(resources.GetObject("btnClose_file.Image"), System.Drawing.Image)
        Me.btnClose_file.Key = "btnClose_file"
        Me.btnClose_file.Name = "btnClose_file"
        Me.btnClose_file.Text = "Close"
        '
        'ButtonCommand4
        '
        Me.ButtonCommand4.Key = "ButtonCommand1"
        Me.ButtonCommand4.Name = "ButtonCommand1"
        Me.ButtonCommand4.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Big
        Me.ButtonCommand4.Text = "ButtonCommand1"
        '
        'RTabMain
        '
        Me.RTabMain.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroup2, Me.RibbonGroup1, Me.RibbonGroup9})
        Me.RTabMain.Key = "RTabMain"
        Me.RTabMain.Name = "RTabMain"
        Me.RTabMain.Text = "Main"
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.AllowAddToQuickAccessBar = False
        Me.RibbonGroup2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.BtnOpProfile, Me.SeparatorCommand7, Me.btnOptions, Me.SeparatorCommand2, Me.btnCannedResponse})
        Me.RibbonGroup2.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup2
        Me.RibbonGroup2.Image = CType(resources.GetObject("RibbonGroup2.Image"), System.Drawing.Image)
        Me.RibbonGroup2.ImageKey = ""
        Me.RibbonGroup2.Key = "RibbonGroup2"
        Me.RibbonGroup2.Name = "RibbonGroup2"
        '
        'BtnOpProfile
        '
        Me.BtnOpProfile.Image = CType(resources.GetObject("BtnOpProfile.Image"), System.Drawing.Image)
        Me.BtnOpProfile.Key = "BtnOpProfile"
        Me.BtnOpProfile.Name = "BtnOpProfile"
        Me.BtnOpProfile.Text = "Operator Profile"
        '
        'SeparatorCommand7
        '
        Me.SeparatorCommand7.Key = "SeparatorCommand7"
        Me.SeparatorCommand7.Name = "SeparatorCommand7"
        '
        'btnOptions
        '
        Me.btnOptions.Image = CType(resources.GetObject("btnOptions.Image"), System.Drawing.Image)
        Me.btnOptions.Key = "btnOptions"
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Text = "Options"
        '
        'SeparatorCommand2
        '
        Me.SeparatorCommand2.Key = "SeparatorCommand2"
        Me.SeparatorCommand2.Name = "SeparatorCommand2"
        '
        'btnCannedResponse
        '
        Me.btnCannedResponse.Image = CType(resources.GetObject("btnCannedResponse.Image"), System.Drawing.Image)
        Me.btnCannedResponse.Key = "btnCannedResponse"
        Me.btnCannedResponse.Name = "btnCannedResponse"
        Me.btnCannedResponse.Text = "Canned Response"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.AllowAddToQuickAccessBar = False
        Me.RibbonGroup1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnVisitorArchive, Me.SeparatorCommand8, Me.btnOfflineMessage, Me.SeparatorCommand14, Me.btnOperatorConversation})
        Me.RibbonGroup1.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup1
        Me.RibbonGroup1.ImageKey = ""
        Me.RibbonGroup1.Key = "RibbonGroup1"
        Me.RibbonGroup1.Name = "RibbonGroup1"
        '
        'btnVisitorArchive
        '
        Me.btnVisitorArchive.Image = CType(resources.GetObject("btnVisitorArchive.Image"), System.Drawing.Image)
        Me.btnVisitorArchive.Key = "btnVisitorArchive"
        Me.btnVisitorArchive.Name = "btnVisitorArchive"
        Me.btnVisitorArchive.Text = "Visitor Archive"
        '
        'SeparatorCommand8
        '
        Me.SeparatorCommand8.Key = "SeparatorCommand8"
        Me.SeparatorCommand8.Name = "SeparatorCommand8"
        '
        'btnOfflineMessage
        '
        Me.btnOfflineMessage.Image = CType(resources.GetObject("btnOfflineMessage.Image"), System.Drawing.Image)
        Me.btnOfflineMessage.Key = "btnOfflineMessage"
        Me.btnOfflineMessage.Name = "btnOfflineMessage"
        Me.btnOfflineMessage.Text = "Offline Message"
        '
        'SeparatorCommand14
        '
        Me.SeparatorCommand14.Key = "SeparatorCommand14"
        Me.SeparatorCommand14.Name = "SeparatorCommand14"
        '
        'btnOperatorConversation
        '
        Me.btnOperatorConversation.Image = CType(resources.GetObject("btnOperatorConversation.Image"), System.Drawing.Image)
        Me.btnOperatorConversation.Key = "btnOperatorConversation"
        Me.btnOperatorConversation.Name = "btnOperatorConversation"
        Me.btnOperatorConversation.Text = "Operator Conversation"
        '
        'RibbonGroup9
        '
        Me.RibbonGroup9.AllowAddToQuickAccessBar = False
        Me.RibbonGroup9.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnViewReports, Me.SeparatorCommand16, Me.btnVisitHome})
        Me.RibbonGroup9.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup9
        Me.RibbonGroup9.ImageKey = ""
        Me.RibbonGroup9.Key = "RibbonGroup9"
        Me.RibbonGroup9.Name = "RibbonGroup9"
        '
        'btnViewReports
        '
        Me.btnViewReports.Image = CType(resources.GetObject("btnViewReports.Image"), System.Drawing.Image)
        Me.btnViewReports.Key = "btnViewReports"
        Me.btnViewReports.Name = "btnViewReports"
        Me.btnViewReports.Text = "View Reports"
        '
        'SeparatorCommand16
        '
        Me.SeparatorCommand16.Key = "SeparatorCommand16"
        Me.SeparatorCommand16.Name = "SeparatorCommand16"
        '
        'btnVisitHome
        '
        Me.btnVisitHome.Image = CType(resources.GetObject("btnVisitHome.Image"), System.Drawing.Image)
        Me.btnVisitHome.Key = "btnVisitHome"
        Me.btnVisitHome.Name = "btnVisitHome"
        Me.btnVisitHome.Text = "Visit Home Page"
        '
        'RTtabVisualStyle
        '
        Me.RTtabVisualStyle.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroup11, Me.rbngOfficeColors, Me.rbngCustomColors})
        Me.RTtabVisualStyle.Key = "RTtabVisualStyle"
        Me.RTtabVisualStyle.Name = "RTtabVisualStyle"
        Me.RTtabVisualStyle.Text = "Visual Style"
        '
        'RibbonGroup11
        '
        Me.RibbonGroup11.AllowAddToQuickAccessBar = False
        Me.RibbonGroup11.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnNone, Me.btnvsTop, Me.btnvsRight, Me.btnvsBottom, Me.btnvsLeft})
        Me.RibbonGroup11.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup11
        Me.RibbonGroup11.Image = CType(resources.GetObject("RibbonGroup11.Image"), System.Drawing.Image)
        Me.RibbonGroup11.ImageKey = ""
        Me.RibbonGroup11.Key = "RibbonGroup11"
        Me.RibbonGroup11.Name = "RibbonGroup11"
        '
        'btnNone
        '
        Me.btnNone.Image = CType(resources.GetObject("btnNone.Image"), System.Drawing.Image)
        Me.btnNone.Key = "btnNone"
        Me.btnNone.Name = "btnNone"
        Me.btnNone.Text = "None"
        '
        'btnvsTop
        '
        Me.btnvsTop.Image = CType(resources.GetObject("btnvsTop.Image"), System.Drawing.Image)
        Me.btnvsTop.Key = "btnvsTop"
        Me.btnvsTop.Name = "btnvsTop"
        Me.btnvsTop.Text = "Top"
        '
        'btnvsRight
        '
        Me.btnvsRight.Image = CType(resources.GetObject("btnvsRight.Image"), System.Drawing.Image)
        Me.btnvsRight.Key = "btnvsRight"
        Me.btnvsRight.Name = "btnvsRight"
        Me.btnvsRight.Text = "Right"
        '
        'btnvsBottom
        '
        Me.btnvsBottom.Image = CType(resources.GetObject("btnvsBottom.Image"), System.Drawing.Image)
        Me.btnvsBottom.Key = "btnvsBottom"
        Me.btnvsBottom.Name = "btnvsBottom"
        Me.btnvsBottom.Text = "Bottom"
        '
        'btnvsLeft
        '
        Me.btnvsLeft.Image = CType(resources.GetObject("btnvsLeft.Image"), System.Drawing.Image)
        Me.btnvsLeft.Key = "btnvsLeft"
        Me.btnvsLeft.Name = "btnvsLeft"
        Me.btnvsLeft.Text = "Left"
        '
        'rbngOfficeColors
        '
        Me.rbngOfficeColors.AllowAddToQuickAccessBar = False
        Me.rbngOfficeColors.DialogButtonSuperTipSettings.ImageListProvider = Me.rbngOfficeColors
        Me.rbngOfficeColors.Image = CType(resources.GetObject("rbngOfficeColors.Image"), System.Drawing.Image)
        Me.rbngOfficeColors.ImageKey = ""
        Me.rbngOfficeColors.Key = "RibbonGroup7"
        Me.rbngOfficeColors.Name = "rbngOfficeColors"
        '
        'rbngCustomColors
        '
        Me.rbngCustomColors.AllowAddToQuickAccessBar = False
        Me.rbngCustomColors.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rgalColors})
        Me.rbngCustomColors.DialogButtonSuperTipSettings.ImageListProvider = Me.rbngCustomColors
        Me.rbngCustomColors.Image = CType(resources.GetObject("rbngCustomColors.Image"), System.Drawing.Image)
        Me.rbngCustomColors.ImageKey = ""
        Me.rbngCustomColors.Key = "RibbonGroup8"
        Me.rbngCustomColors.Name = "rbngCustomColors"
        '
        'rgalColors
        '
        Me.rgalColors.ImageSize = New System.Drawing.Size(0, 0)
        Me.rgalColors.ItemsBackColor = System.Drawing.Color.Empty
        Me.rgalColors.Key = "rgalColors"
        Me.rgalColors.Name = "rgalColors"
        '
        'RTtabHelp
        '
        Me.RTtabHelp.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroup4})
        Me.RTtabHelp.Key = "RTtabHelp"
        Me.RTtabHelp.Name = "RTtabHelp"
        Me.RTtabHelp.Text = "Help"
        '
        'RibbonGroup4
        '
        Me.RibbonGroup4.AllowAddToQuickAccessBar = False
        Me.RibbonGroup4.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnVisitHomeHelp, Me.SeparatorCommand17, Me.btnFAQ, Me.SeparatorCommand18, Me.btnfeedback, Me.SeparatorCommand6, Me.btnCheckUpdates, Me.SeparatorCommand9, Me.btnAbout, Me.SeparatorCommand10, Me.btnHelpIndex, Me.SeparatorCommand19, Me.btnResetSetting})
        Me.RibbonGroup4.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup4
        Me.RibbonGroup4.Image = CType(resources.GetObject("RibbonGroup4.Image"), System.Drawing.Image)
        Me.RibbonGroup4.ImageKey = ""
        Me.RibbonGroup4.Key = "RibbonGroup4"
        Me.RibbonGroup4.Name = "RibbonGroup4"
        '
        'btnVisitHomeHelp
        '
        Me.btnVisitHomeHelp.Image = CType(resources.GetObject("btnVisitHomeHelp.Image"), System.Drawing.Image)
        Me.btnVisitHomeHelp.Key = "btnVisitHomeHelp"
        Me.btnVisitHomeHelp.Name = "btnVisitHomeHelp"
        Me.btnVisitHomeHelp.Text = "Visit Home Page"
        '
        'SeparatorCommand17
        '
        Me.SeparatorCommand17.Key = "SeparatorCommand17"
        Me.SeparatorCommand17.Name = "SeparatorCommand17"
        '
        'btnFAQ
        '
        Me.btnFAQ.Image = CType(resources.GetObject("btnFAQ.Image"), System.Drawing.Image)
        Me.btnFAQ.Key = "btnFAQ"
        Me.btnFAQ.Name = "btnFAQ"
        Me.btnFAQ.Text = "FAQs"
        '
        'SeparatorCommand18
        '
        Me.SeparatorCommand18.Key = "SeparatorCommand18"
        Me.SeparatorCommand18.Name = "SeparatorCommand18"
        '
        'btnfeedback
        '
        Me.btnfeedback.Image = CType(resources.GetObject("btnfeedback.Image"), System.Drawing.Image)
        Me.btnfeedback.Key = "btnfeedback"
        Me.btnfeedback.Name = "btnfeedback"
        Me.btnfeedback.Text = "Send Feedback"
        '
        'SeparatorCommand6
        '
        Me.SeparatorCommand6.Key = "SeparatorCommand6"
        Me.SeparatorCommand6.Name = "SeparatorCommand6"
        '
        'btnCheckUpdates
        '
        Me.btnCheckUpdates.Image = CType(resources.GetObject("btnCheckUpdates.Image"), System.Drawing.Image)
        Me.btnCheckUpdates.Key = "btnCheckUpdates"
        Me.btnCheckUpdates.Name = "btnCheckUpdates"
        Me.btnCheckUpdates.Text = "Check for Updates"
        '
        'SeparatorCommand9
        '
        Me.SeparatorCommand9.Key = "SeparatorCommand9"
        Me.SeparatorCommand9.Name = "SeparatorCommand9"
        '
        'btnAbout
        '
        Me.btnAbout.Image = CType(resources.GetObject("btnAbout.Image"), System.Drawing.Image)
        Me.btnAbout.Key = "btnAbout"
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Text = "About Product"
        '
        'SeparatorCommand10
        '
        Me.SeparatorCommand10.Key = "SeparatorCommand10"
        Me.SeparatorCommand10.Name = "SeparatorCommand10"
        '
        'btnHelpIndex
        '
        Me.btnHelpIndex.Image = CType(resources.GetObject("btnHelpIndex.Image"), System.Drawing.Image)
        Me.btnHelpIndex.Key = "btnHelpIndex"
        Me.btnHelpIndex.Name = "btnHelpIndex"
        Me.btnHelpIndex.Text = "Help Index"
        '
        'SeparatorCommand19
        '
        Me.SeparatorCommand19.Key = "SeparatorCommand19"
        Me.SeparatorCommand19.Name = "SeparatorCommand19"
        '
        'btnResetSetting
        '
        Me.btnResetSetting.Image = CType(resources.GetObject("btnResetSetting.Image"), System.Drawing.Image)
        Me.btnResetSetting.Key = "btnResetSetting"
        Me.btnResetSetting.Name = "btnResetSetting"
        Me.btnResetSetting.Text = "Reset Settings"
        '
        'UiTab1
        '
        Me.UiTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiTab1.FocusOnClick = False
        Me.UiTab1.ImageSize = New System.Drawing.Size(12, 12)
        Me.UiTab1.Location = New System.Drawing.Point(0, 0)
        Me.UiTab1.Name = "UiTab1"
        Me.UiTab1.PageBorder = Janus.Windows.UI.Tab.PageBorder.Single
        Me.UiTab1.Size = New System.Drawing.Size(849, 225)
        Me.UiTab1.TabIndex = 0
        Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2, Me.UiTabPage3, Me.UiTabPage4, Me.UiTabPage5, Me.UiTabPage7, Me.UiTabPage8})
        Me.UiTab1.TextOrientation = Janus.Windows.UI.Tab.TextOrientation.Horizontal
        Me.UiTab1.UseCompatibleTextRendering = False
        Me.UiTab1.VisualStyleManager = Me.VSManager
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.GridOperators)
        Me.UiTabPage1.Image = CType(resources.GetObject("UiTabPage1.Image"), System.Drawing.Image)
        Me.UiTabPage1.Location = New System.Drawing.Point(0, 20)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(849, 205)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Operators"
        '
        'GridOperators
        '
        Me.GridOperators.AllowColumnDrag = False
        Me.GridOperators.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridOperators.AlternatingColors = True
        Me.GridOperators.ColumnAutoResize = True
        GridOperators_DesignTimeLayout.LayoutString = resources.GetString("GridOperators_DesignTimeLayout.LayoutString")
        Me.GridOperators.DesignTimeLayout = GridOperators_DesignTimeLayout
        Me.GridOperators.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridOperators.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextControl
        Me.GridOperators.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.GridOperators.FocusStyle = Janus.Windows.GridEX.FocusStyle.Solid
        Me.GridOperators.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridOperators.GroupByBoxVisible = False
        Me.GridOperators.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridOperators.KeepRowSettings = True
        Me.GridOperators.Location = New System.Drawing.Point(0, 0)
        Me.GridOperators.Name = "GridOperators"
        Me.GridOperators.NewRowEnterKeyBehavior = Janus.Windows.GridEX.NewRowEnterKeyBehavior.WithDefault
        Me.GridOperators.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.GridOperators.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Silver
        Me.GridOperators.Size = New System.Drawing.Size(849, 205)
        Me.GridOperators.TabIndex = 0
        Me.GridOperators.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.GridOperators.UpdateMode = Janus.Windows.GridEX.UpdateMode.Manual
        Me.GridOperators.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.VisitorsGrid)
        Me.UiTabPage2.Controls.Add(Me.Panel5)
        Me.UiTabPage2.Image = CType(resources.GetObject("UiTabPage2.Image"), System.Drawing.Image)
        Me.UiTabPage2.Location = New System.Drawing.Point(0, 20)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(849, 205)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Visitors"
        '
        'VisitorsGrid
        '
        Me.VisitorsGrid.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.VisitorsGrid.AlternatingColors = True
        Me.VisitorsGrid.CellToolTip = Janus.Windows.GridEX.CellToolTip.AllCells
        VisitorsGrid_DesignTimeLayout_Reference_0.Instance = CType(resources.GetObject("VisitorsGrid_DesignTimeLayout_Reference_0.Instance"), Object)
        VisitorsGrid_DesignTimeLayout_Reference_1.Instance = CType(resources.GetObject("VisitorsGrid_DesignTimeLayout_Reference_1.Instance"), Object)
        VisitorsGrid_DesignTimeLayout_Reference_2.Instance = CType(resources.GetObject("VisitorsGrid_DesignTimeLayout_Reference_2.Instance"), Object)
        VisitorsGrid_DesignTimeLayout.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {VisitorsGrid_DesignTimeLayout_Reference_0, VisitorsGrid_DesignTimeLayout_Reference_1, VisitorsGrid_DesignTimeLayout_Reference_2})
        VisitorsGrid_DesignTimeLayout.LayoutString = resources.GetString("VisitorsGrid_DesignTimeLayout.LayoutString")
        Me.VisitorsGrid.DesignTimeLayout = VisitorsGrid_DesignTimeLayout
        Me.VisitorsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VisitorsGrid.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.VisitorsGrid.FocusStyle = Janus.Windows.GridEX.FocusStyle.Solid
        Me.VisitorsGrid.GroupByBoxVisible = False
        Me.VisitorsGrid.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.VisitorsGrid.KeepRowSettings = True
        Me.VisitorsGrid.Location = New System.Drawing.Point(0, 27)
        Me.VisitorsGrid.Name = "VisitorsGrid"
        Me.VisitorsGrid.Size = New System.Drawing.Size(849, 178)
        Me.VisitorsGrid.TabIndex = 0
        Me.VisitorsGrid.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.VisitorsGrid.VisualStyleManager = Me.VSManager
        '
        'VSManager
        '
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "Office2007"
        JanusColorScheme1.OfficeColorScheme = Janus.Windows.Common.OfficeColorScheme.Silver
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.UseThemes = False
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        JanusColorScheme2.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme2.Name = "OfficeThemes"
        JanusColorScheme2.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme3.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme3.Name = "Office 2010"
        JanusColorScheme3.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme3.VisualStyle = Janus.Windows.Common.VisualStyle.Office2010
        Me.VSManager.ColorSchemes.Add(JanusColorScheme1)
        Me.VSManager.ColorSchemes.Add(JanusColorScheme2)
        Me.VSManager.ColorSchemes.Add(JanusColorScheme3)
        Me.VSManager.DefaultColorScheme = "Office 2010"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.ToolStrip5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(849, 27)
        Me.Panel5.TabIndex = 1
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackColor = System.Drawing.Color.White
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.txtSearchVisitor, Me.ToolStripSeparator13, Me.ToolStripLabel7})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip5.ShowItemToolTips = False
        Me.ToolStrip5.Size = New System.Drawing.Size(849, 27)
        Me.ToolStrip5.TabIndex = 3
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(40, 24)
        Me.ToolStripLabel4.Text = "Search"
        '
        'txtSearchVisitor
        '
        Me.txtSearchVisitor.Name = "txtSearchVisitor"
        Me.txtSearchVisitor.Size = New System.Drawing.Size(200, 27)
        Me.txtSearchVisitor.TextBox.MinimumSize = New System.Drawing.Size(200, 0) 'Mono sizes the box to its text: empty, it had no width
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(10, 24)
        Me.ToolStripLabel7.Text = " "
        '
        'UiTabPage3
        '
        Me.UiTabPage3.Controls.Add(Me.geoBrowser)
        Me.UiTabPage3.Image = CType(resources.GetObject("UiTabPage3.Image"), System.Drawing.Image)
        Me.UiTabPage3.Location = New System.Drawing.Point(0, 20)
        Me.UiTabPage3.Name = "UiTabPage3"
        Me.UiTabPage3.Size = New System.Drawing.Size(849, 205)
        Me.UiTabPage3.TabStop = True
        Me.UiTabPage3.TabVisible = False
        Me.UiTabPage3.Text = "Geo Location"
        '
        'geoBrowser
        '
        Me.geoBrowser.AllowNavigation = False
        Me.geoBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.geoBrowser.IsWebBrowserContextMenuEnabled = False
        Me.geoBrowser.Location = New System.Drawing.Point(0, 0)
        Me.geoBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.geoBrowser.Name = "geoBrowser"
        Me.geoBrowser.ScrollBarsEnabled = False
        Me.geoBrowser.Size = New System.Drawing.Size(849, 205)
        Me.geoBrowser.TabIndex = 0
        Me.geoBrowser.WebBrowserShortcutsEnabled = False
        '
        'UiTabPage4
        '
        Me.UiTabPage4.Controls.Add(Me.GridDepartments)
        Me.UiTabPage4.Image = CType(resources.GetObject("UiTabPage4.Image"), System.Drawing.Image)
        Me.UiTabPage4.Location = New System.Drawing.Point(0, 20)
        Me.UiTabPage4.Name = "UiTabPage4"
        Me.UiTabPage4.Size = New System.Drawing.Size(849, 205)
        Me.UiTabPage4.TabStop = True
        Me.UiTabPage4.Text = "Departments"
        '
        'GridDepartments
        '
        Me.GridDepartments.AllowCardSizing = False
        Me.GridDepartments.AllowColumnDrag = False
        Me.GridDepartments.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridDepartments.AlternatingColors = True
        Me.GridDepartments.CellToolTip = Janus.Windows.GridEX.CellToolTip.ColumnCaption
        Me.GridDepartments.ColumnAutoResize = True
        GridDepartments_DesignTimeLayout_Reference_0.Instance = CType(resources.GetObject("GridDepartments_DesignTimeLayout_Reference_0.Instance"), Object)
        GridDepartments_DesignTimeLayout.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {GridDepartments_DesignTimeLayout_Reference_0})
        GridDepartments_DesignTimeLayout.LayoutString = resources.GetString("GridDepartments_DesignTimeLayout.LayoutString")
        Me.GridDepartments.DesignTimeLayout = GridDepartments_DesignTimeLayout
        Me.GridDepartments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDepartments.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextControl
        Me.GridDepartments.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.GridDepartments.FocusStyle = Janus.Windows.GridEX.FocusStyle.Solid
        Me.GridDepartments.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridDepartments.GroupByBoxVisible = False
        Me.GridDepartments.Location = New System.Drawing.Point(0, 0)
        Me.GridDepartments.Name = "GridDepartments"
        Me.GridDepartments.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.GridDepartments.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Silver
        Me.GridDepartments.Size = New System.Drawing.Size(849, 205)
        Me.GridDepartments.TabIndex = 0
        Me.GridDepartments.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.GridDepartments.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'UiTabPage5
        '
        Me.UiTabPage5.Controls.Add(Me.GridEventlogs)
        Me.UiTabPage5.Controls.Add(Me.Panel3)
        Me.UiTabPage5.Controls.Add(Me.mydate1)
        Me.UiTabPage5.Image = CType(resources.GetObject("UiTabPage5.Image"), System.Drawing.Image)
        Me.UiTabPage5.Location = New System.Drawing.Point(0, 20)
        Me.UiTabPage5.Name = "UiTabPage5"
        Me.UiTabPage5.Size = New System.Drawing.Size(849, 205)
        Me.UiTabPage5.TabStop = True
        Me.UiTabPage5.Text = "Logs"
        '
        'GridEventlogs
        '
        Me.GridEventlogs.AllowColumnDrag = False
        Me.GridEventlogs.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEventlogs.AlternatingColors = True
        Me.GridEventlogs.CellToolTip = Janus.Windows.GridEX.CellToolTip.ColumnCaption
        Me.GridEventlogs.ColumnAutoResize = True
        GridEventlogs_DesignTimeLayout_Reference_0.Instance = CType(resources.GetObject("GridEventlogs_DesignTimeLayout_Reference_0.Instance"), Object)
        GridEventlogs_DesignTimeLayout_Reference_1.Instance = CType(resources.GetObject("GridEventlogs_DesignTimeLayout_Reference_1.Instance"), Object)
        GridEventlogs_DesignTimeLayout_Reference_2.Instance = CType(resources.GetObject("GridEventlogs_DesignTimeLayout_Reference_2.Instance"), Object)
        GridEventlogs_DesignTimeLayout.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {GridEventlogs_DesignTimeLayout_Reference_0, GridEventlogs_DesignTimeLayout_Reference_1, GridEventlogs_DesignTimeLayout_Reference_2})
        GridEventlogs_DesignTimeLayout.LayoutString = resources.GetString("GridEventlogs_DesignTimeLayout.LayoutString")
        Me.GridEventlogs.DesignTimeLayout = GridEventlogs_DesignTimeLayout
        Me.GridEventlogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEventlogs.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextControl
        Me.GridEventlogs.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.GridEventlogs.FocusStyle = Janus.Windows.GridEX.FocusStyle.Solid
        Me.GridEventlogs.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridEventlogs.GroupByBoxVisible = False
        Me.GridEventlogs.Location = New System.Drawing.Point(0, 27)
        Me.GridEventlogs.Name = "GridEventlogs"
        Me.GridEventlogs.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.GridEventlogs.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Silver
        Me.GridEventlogs.Size = New System.Drawing.Size(849, 178)
        Me.GridEventlogs.TabIndex = 0
        Me.GridEventlogs.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.GridEventlogs.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.eventCalender)
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(849, 27)
        Me.Panel3.TabIndex = 0
        '
        'eventCalender
        '
        Me.eventCalender.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.eventCalender.CustomFormat = "MM-dd-yyyy"
        Me.eventCalender.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.eventCalender.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.eventCalender.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.eventCalender.Location = New System.Drawing.Point(747, 2)
        Me.eventCalender.MinDate = New Date(1800, 1, 1, 0, 0, 0, 0)
        Me.eventCalender.Name = "eventCalender"
        Me.eventCalender.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.eventCalender.ShowUpDown = True
        Me.eventCalender.Size = New System.Drawing.Size(100, 21)
        Me.eventCalender.TabIndex = 0
        Me.eventCalender.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTodayLog, Me.ToolStripSeparator4, Me.ToolStripEportLog, Me.ToolStripSeparator3, Me.ToolStripRmoveLog, Me.ToolStripSeparator5, Me.ToolStripCountRows})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(849, 27)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripTodayLog
        '
        Me.ToolStripTodayLog.Image = Global.mivaRix.My.Resources.Resources.todayLog
        Me.ToolStripTodayLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripTodayLog.Name = "ToolStripTodayLog"
        Me.ToolStripTodayLog.Size = New System.Drawing.Size(84, 24)
        Me.ToolStripTodayLog.Text = "Today's Log"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripEportLog
        '
        Me.ToolStripEportLog.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AstxtFileToolStripMenuItem, Me.AsxmlFileToolStripMenuItem})
        Me.ToolStripEportLog.Image = Global.mivaRix.My.Resources.Resources.exportLog
        Me.ToolStripEportLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEportLog.Name = "ToolStripEportLog"
        Me.ToolStripEportLog.Size = New System.Drawing.Size(91, 24)
        Me.ToolStripEportLog.Text = "Export Log"
        '
        'AstxtFileToolStripMenuItem
        '
        Me.AstxtFileToolStripMenuItem.Name = "AstxtFileToolStripMenuItem"
        Me.AstxtFileToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.AstxtFileToolStripMenuItem.Text = "Save as .txt"
        '
        'AsxmlFileToolStripMenuItem
        '
        Me.AsxmlFileToolStripMenuItem.Name = "AsxmlFileToolStripMenuItem"
        Me.AsxmlFileToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.AsxmlFileToolStripMenuItem.Text = "Save as .xml"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripRmoveLog
        '
        Me.ToolStripRmoveLog.Image = Global.mivaRix.My.Resources.Resources.removeLog
        Me.ToolStripRmoveLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripRmoveLog.Name = "ToolStripRmoveLog"
        Me.ToolStripRmoveLog.Size = New System.Drawing.Size(91, 24)
        Me.ToolStripRmoveLog.Text = "Remove Logs"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripCountRows
        '
        Me.ToolStripCountRows.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripCountRows.Name = "ToolStripCountRows"
        Me.ToolStripCountRows.Size = New System.Drawing.Size(65, 24)
        Me.ToolStripCountRows.Text = "Count Rows"
        '
        'mydate1
        '
        Me.mydate1.Location = New System.Drawing.Point(698, 30)
        Me.mydate1.Name = "mydate1"
        Me.mydate1.Size = New System.Drawing.Size(100, 21)
        Me.mydate1.TabIndex = 0
        '
        'UiTabPage7
        '
        Me.UiTabPage7.Controls.Add(Me.GridArchive)
        Me.UiTabPage7.Controls.Add(Me.Panel4)
        Me.UiTabPage7.Controls.Add(Me.mydate2)
        Me.UiTabPage7.Image = CType(resources.GetObject("UiTabPage7.Image"), System.Drawing.Image)
        Me.UiTabPage7.Location = New System.Drawing.Point(0, 20)
        Me.UiTabPage7.Name = "UiTabPage7"
        Me.UiTabPage7.Size = New System.Drawing.Size(849, 205)
        Me.UiTabPage7.TabStop = True
        Me.UiTabPage7.Text = "Archives"
        '
        'GridArchive
        '
        Me.GridArchive.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridArchive.AlternatingColors = True
        Me.GridArchive.ColumnAutoResize = True
        GridArchive_DesignTimeLayout.LayoutString = resources.GetString("GridArchive_DesignTimeLayout.LayoutString")
        Me.GridArchive.DesignTimeLayout = GridArchive_DesignTimeLayout
        Me.GridArchive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridArchive.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextControl
        Me.GridArchive.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.GridArchive.FocusStyle = Janus.Windows.GridEX.FocusStyle.Solid
        Me.GridArchive.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridArchive.GroupByBoxVisible = False
        Me.GridArchive.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridArchive.Hierarchical = True
        Me.GridArchive.Location = New System.Drawing.Point(0, 27)
        Me.GridArchive.Name = "GridArchive"
        Me.GridArchive.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Silver
        Me.GridArchive.Size = New System.Drawing.Size(849, 178)
        Me.GridArchive.TabIndex = 0
        Me.GridArchive.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.GridArchive.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.archiveCalender)
        Me.Panel4.Controls.Add(Me.ToolStrip2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(849, 27)
        Me.Panel4.TabIndex = 0
        '
        'archiveCalender
        '
        Me.archiveCalender.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.archiveCalender.CustomFormat = "MM-dd-yyyy"
        Me.archiveCalender.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.archiveCalender.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.archiveCalender.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.archiveCalender.Location = New System.Drawing.Point(747, 2)
        Me.archiveCalender.MinDate = New Date(1800, 1, 1, 0, 0, 0, 0)
        Me.archiveCalender.Name = "archiveCalender"
        Me.archiveCalender.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.archiveCalender.ShowUpDown = True
        Me.archiveCalender.Size = New System.Drawing.Size(100, 21)
        Me.archiveCalender.TabIndex = 0
        Me.archiveCalender.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.White
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTodayArchive, Me.ToolStripSeparator2, Me.ToolStripRemoveArchive, Me.ToolStripSeparator7, Me.ToolStripLabel3, Me.ToolStripSearchArchieve, Me.ToolStripSeparator6, Me.ToolStripLabel1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.ShowItemToolTips = False
        Me.ToolStrip2.Size = New System.Drawing.Size(849, 27)
        Me.ToolStrip2.TabIndex = 3
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripTodayArchive
        '
        Me.ToolStripTodayArchive.Image = Global.mivaRix.My.Resources.Resources.todayLog
        Me.ToolStripTodayArchive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripTodayArchive.Name = "ToolStripTodayArchive"
        Me.ToolStripTodayArchive.Size = New System.Drawing.Size(103, 24)
        Me.ToolStripTodayArchive.Text = "Today's Archive"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripRemoveArchive
        '
        Me.ToolStripRemoveArchive.Image = Global.mivaRix.My.Resources.Resources.removeLog
        Me.ToolStripRemoveArchive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripRemoveArchive.Name = "ToolStripRemoveArchive"
        Me.ToolStripRemoveArchive.Size = New System.Drawing.Size(105, 24)
        Me.ToolStripRemoveArchive.Text = "Remove Archive"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(40, 24)
        Me.ToolStripLabel3.Text = "Search"
        '
        'ToolStripSearchArchieve
        '
        Me.ToolStripSearchArchieve.Name = "ToolStripSearchArchieve"
        Me.ToolStripSearchArchieve.Size = New System.Drawing.Size(100, 27)
        Me.ToolStripSearchArchieve.TextBox.MinimumSize = New System.Drawing.Size(100, 0) 'Mono sizes the box to its text: empty, it had no width
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(65, 24)
        Me.ToolStripLabel1.Text = "Count Rows"
        '
        'mydate2
        '
        Me.mydate2.Location = New System.Drawing.Point(701, 33)
        Me.mydate2.Name = "mydate2"
        Me.mydate2.Size = New System.Drawing.Size(100, 21)
        Me.mydate2.TabIndex = 0
        '
        'UiTabPage8
        '
        Me.UiTabPage8.Controls.Add(Me.GridOffline)
        Me.UiTabPage8.Controls.Add(Me.Panel2)
        Me.UiTabPage8.Controls.Add(Me.mydate3)
        Me.UiTabPage8.Image = CType(resources.GetObject("UiTabPage8.Image"), System.Drawing.Image)
        Me.UiTabPage8.Location = New System.Drawing.Point(0, 20)
        Me.UiTabPage8.Name = "UiTabPage8"
        Me.UiTabPage8.Size = New System.Drawing.Size(849, 205)
        Me.UiTabPage8.TabStop = True
        Me.UiTabPage8.Text = "Offline Messages"
        '
        'GridOffline
        '
        Me.GridOffline.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridOffline.AlternatingColors = True
        Me.GridOffline.CellToolTip = Janus.Windows.GridEX.CellToolTip.ColumnCaption
        Me.GridOffline.ColumnAutoResize = True
        GridOffline_DesignTimeLayout.LayoutString = resources.GetString("GridOffline_DesignTimeLayout.LayoutString")
        Me.GridOffline.DesignTimeLayout = GridOffline_DesignTimeLayout
        Me.GridOffline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridOffline.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextControl
        Me.GridOffline.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.GridOffline.FocusStyle = Janus.Windows.GridEX.FocusStyle.Solid
        Me.GridOffline.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridOffline.GroupByBoxVisible = False
        Me.GridOffline.Location = New System.Drawing.Point(0, 27)
        Me.GridOffline.Name = "GridOffline"
        Me.GridOffline.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Silver
        Me.GridOffline.Size = New System.Drawing.Size(849, 178)
        Me.GridOffline.TabIndex = 0
        Me.GridOffline.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.GridOffline.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.messageCalender)
        Me.Panel2.Controls.Add(Me.ToolStrip3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(849, 27)
        Me.Panel2.TabIndex = 0
        '
        'messageCalender
        '
        Me.messageCalender.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.messageCalender.CustomFormat = "MM-dd-yyyy"
        Me.messageCalender.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.messageCalender.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.messageCalender.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.messageCalender.Location = New System.Drawing.Point(747, 2)
        Me.messageCalender.MinDate = New Date(1800, 1, 1, 0, 0, 0, 0)
        Me.messageCalender.Name = "messageCalender"
        Me.messageCalender.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.messageCalender.ShowUpDown = True
        Me.messageCalender.Size = New System.Drawing.Size(100, 21)
        Me.messageCalender.TabIndex = 0
        Me.messageCalender.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.White
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTodayMessage, Me.ToolStripSeparator8, Me.ToolStripRemoveMessage, Me.ToolStripSeparator9, Me.ToolStripLabel6, Me.ToolStripSearchMsg, Me.ToolStripSeparator10, Me.ToolStripCountRMsg})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.ShowItemToolTips = False
        Me.ToolStrip3.Size = New System.Drawing.Size(849, 27)
        Me.ToolStrip3.TabIndex = 3
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripTodayMessage
        '
        Me.ToolStripTodayMessage.Image = Global.mivaRix.My.Resources.Resources.todayLog
        Me.ToolStripTodayMessage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripTodayMessage.Name = "ToolStripTodayMessage"
        Me.ToolStripTodayMessage.Size = New System.Drawing.Size(109, 24)
        Me.ToolStripTodayMessage.Text = "Today's Message"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripRemoveMessage
        '
        Me.ToolStripRemoveMessage.Image = Global.mivaRix.My.Resources.Resources.removeLog
        Me.ToolStripRemoveMessage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripRemoveMessage.Name = "ToolStripRemoveMessage"
        Me.ToolStripRemoveMessage.Size = New System.Drawing.Size(111, 24)
        Me.ToolStripRemoveMessage.Text = "Remove Message"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(40, 24)
        Me.ToolStripLabel6.Text = "Search"
        '
        'ToolStripSearchMsg
        '
        Me.ToolStripSearchMsg.Name = "ToolStripSearchMsg"
        Me.ToolStripSearchMsg.Size = New System.Drawing.Size(100, 27)
        Me.ToolStripSearchMsg.TextBox.MinimumSize = New System.Drawing.Size(100, 0) 'Mono sizes the box to its text: empty, it had no width
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripCountRMsg
        '
        Me.ToolStripCountRMsg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripCountRMsg.Name = "ToolStripCountRMsg"
        Me.ToolStripCountRMsg.Size = New System.Drawing.Size(65, 24)
        Me.ToolStripCountRMsg.Text = "Count Rows"
        '
        'mydate3
        '
        Me.mydate3.Location = New System.Drawing.Point(698, 30)
        Me.mydate3.Name = "mydate3"
        Me.mydate3.Size = New System.Drawing.Size(100, 21)
        Me.mydate3.TabIndex = 0
        '
        'startPanel
        '
        Me.startPanel.BackColor = System.Drawing.Color.Transparent
        Me.startPanel.BackgroundImage = Global.mivaRix.My.Resources.Resources.logo
        Me.startPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.startPanel.Controls.Add(Me.split1)
        Me.startPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.startPanel.Location = New System.Drawing.Point(0, 0)
        Me.startPanel.Name = "startPanel"
        Me.startPanel.Padding = New System.Windows.Forms.Padding(3)
        Me.startPanel.Size = New System.Drawing.Size(849, 378)
        Me.startPanel.TabIndex = 0
        '
        'split1
        '
        Me.split1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.split1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.split1.Location = New System.Drawing.Point(3, 3)
        Me.split1.Name = "split1"
        Me.split1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'split1.Panel2
        '
        Me.split1.Panel2.Controls.Add(Me.split2)
        Me.split1.Panel2.Controls.Add(Me.cPanel)
        Me.split1.Panel2.Enabled = False
        Me.split1.Panel2MinSize = 92
        Me.split1.Size = New System.Drawing.Size(843, 372)
        Me.split1.SplitterDistance = 278
        Me.split1.SplitterWidth = 2
        Me.split1.TabIndex = 0
        '
        'split2
        '
        Me.split2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.split2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.split2.IsSplitterFixed = True
        Me.split2.Location = New System.Drawing.Point(0, 29)
        Me.split2.Name = "split2"
        '
        'split2.Panel1
        '
        Me.split2.Panel1.Controls.Add(Me.rtb)
        Me.split2.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'split2.Panel2
        '
        Me.split2.Panel2.Controls.Add(Me.sendBtn)
        Me.split2.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.split2.Size = New System.Drawing.Size(843, 63)
        Me.split2.SplitterDistance = 816
        Me.split2.SplitterWidth = 2
        Me.split2.TabIndex = 2
        '
        'rtb
        '
        Me.rtb.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb.DetectUrls = False
        Me.rtb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb.HideSelection = False
        Me.rtb.Location = New System.Drawing.Point(0, 0)
        Me.rtb.MaxLength = 5000
        Me.rtb.Name = "rtb"
        Me.rtb.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.rtb.Size = New System.Drawing.Size(816, 63)
        Me.rtb.TabIndex = 1
        Me.rtb.Text = ""
        '
        'sendBtn
        '
        Me.sendBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.sendBtn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sendBtn.Image = Global.mivaRix.My.Resources.Resources.sendMessage
        Me.sendBtn.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.sendBtn.Location = New System.Drawing.Point(0, 0)
        Me.sendBtn.Name = "sendBtn"
        Me.sendBtn.Size = New System.Drawing.Size(25, 63)
        Me.sendBtn.TabIndex = 0
        Me.sendBtn.Text = "Send"
        '
        'cPanel
        '
        Me.cPanel.Controls.Add(Me.soundBtn)
        Me.cPanel.Controls.Add(Me.UnderlineToolStripButton)
        Me.cPanel.Controls.Add(Me.BoldToolStripButton)
        Me.cPanel.Controls.Add(Me.btnLivecCall)
        Me.cPanel.Controls.Add(Me.btnFootPrint)
        Me.cPanel.Controls.Add(Me.btnViewDetails)
        Me.cPanel.Controls.Add(Me.btnArchieve)
        Me.cPanel.Controls.Add(Me.btnReference)
        Me.cPanel.Controls.Add(Me.btnUpload)
        Me.cPanel.Controls.Add(Me.btnTransfer)
        Me.cPanel.Controls.Add(Me.fontfamilylist)
        Me.cPanel.Controls.Add(Me.fontcolor)
        Me.cPanel.Controls.Add(Me.fontsizelist)
        Me.cPanel.Controls.Add(Me.typingLabel)
        Me.cPanel.Controls.Add(Me.cannedMessage)
        Me.cPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.cPanel.Location = New System.Drawing.Point(0, 0)
        Me.cPanel.Name = "cPanel"
        Me.cPanel.Size = New System.Drawing.Size(843, 29)
        Me.cPanel.TabIndex = 0
        '
        'soundBtn
        '
        Me.soundBtn.Checked = True
        Me.soundBtn.Location = New System.Drawing.Point(392, 3)
        Me.soundBtn.Name = "soundBtn"
        Me.soundBtn.Size = New System.Drawing.Size(48, 22)
        Me.soundBtn.TabIndex = 0
        Me.soundBtn.Text = "Sound"
        '
        'UnderlineToolStripButton
        '
        Me.UnderlineToolStripButton.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.UnderlineToolStripButton.Appearance.Options.UseFont = True
        Me.UnderlineToolStripButton.Location = New System.Drawing.Point(365, 3)
        Me.UnderlineToolStripButton.Name = "UnderlineToolStripButton"
        Me.UnderlineToolStripButton.Size = New System.Drawing.Size(25, 22)
        Me.UnderlineToolStripButton.TabIndex = 0
        Me.UnderlineToolStripButton.Text = "U"
        '
        'BoldToolStripButton
        '
        Me.BoldToolStripButton.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BoldToolStripButton.Appearance.Options.UseFont = True
        Me.BoldToolStripButton.Location = New System.Drawing.Point(339, 3)
        Me.BoldToolStripButton.Name = "BoldToolStripButton"
        Me.BoldToolStripButton.Size = New System.Drawing.Size(25, 22)
        Me.BoldToolStripButton.TabIndex = 0
        Me.BoldToolStripButton.Text = "B"
        '
        'btnLivecCall
        '
        Me.btnLivecCall.Location = New System.Drawing.Point(780, 3)
        Me.btnLivecCall.Name = "btnLivecCall"
        Me.btnLivecCall.Size = New System.Drawing.Size(55, 22)
        Me.btnLivecCall.TabIndex = 0
        Me.btnLivecCall.Text = "Live Call"
        '
        'btnFootPrint
        '
        Me.btnFootPrint.Location = New System.Drawing.Point(723, 3)
        Me.btnFootPrint.Name = "btnFootPrint"
        Me.btnFootPrint.Size = New System.Drawing.Size(55, 22)
        Me.btnFootPrint.TabIndex = 0
        Me.btnFootPrint.Text = "Footprint"
        '
        'btnViewDetails
        '
        Me.btnViewDetails.Location = New System.Drawing.Point(607, 3)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(64, 22)
        Me.btnViewDetails.TabIndex = 0
        Me.btnViewDetails.Text = "View Detail"
        '
        'btnArchieve
        '
        Me.btnArchieve.Location = New System.Drawing.Point(673, 3)
        Me.btnArchieve.Name = "btnArchieve"
        Me.btnArchieve.Size = New System.Drawing.Size(48, 22)
        Me.btnArchieve.TabIndex = 0
        Me.btnArchieve.Text = "Archive"
        '
        'btnReference
        '
        Me.btnReference.Location = New System.Drawing.Point(542, 3)
        Me.btnReference.Name = "btnReference"
        Me.btnReference.Size = New System.Drawing.Size(63, 22)
        Me.btnReference.TabIndex = 0
        Me.btnReference.Text = "Reference"
        '
        'btnUpload
        '
        Me.btnUpload.Location = New System.Drawing.Point(494, 3)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(46, 22)
        Me.btnUpload.TabIndex = 0
        Me.btnUpload.Text = "Upload"
        '
        'btnTransfer
        '
        Me.btnTransfer.Location = New System.Drawing.Point(442, 3)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.Size = New System.Drawing.Size(50, 22)
        Me.btnTransfer.TabIndex = 0
        Me.btnTransfer.Text = "Transfer"
        '
        'fontfamilylist
        '
        Me.fontfamilylist.AutoSize = False
        Me.fontfamilylist.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.fontfamilylist.Location = New System.Drawing.Point(114, 3)
        Me.fontfamilylist.MaxRecentItems = 0
        Me.fontfamilylist.Name = "fontfamilylist"
        Me.fontfamilylist.Size = New System.Drawing.Size(134, 22)
        Me.fontfamilylist.TabIndex = 0
        Me.fontfamilylist.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'fontcolor
        '
        Me.fontcolor.ColorPicker.BorderStyle = Janus.Windows.UI.BorderStyle.None
        Me.fontcolor.ColorPicker.Location = New System.Drawing.Point(0, 0)
        Me.fontcolor.ColorPicker.Name = ""
        Me.fontcolor.ColorPicker.ShowMoreColorsButton = False
        Me.fontcolor.ColorPicker.Size = New System.Drawing.Size(100, 100)
        Me.fontcolor.ColorPicker.TabIndex = 0
        Me.fontcolor.ColorPicker.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.fontcolor.Location = New System.Drawing.Point(296, 3)
        Me.fontcolor.Name = "fontcolor"
        Me.fontcolor.SelectedColor = System.Drawing.Color.Black
        Me.fontcolor.Size = New System.Drawing.Size(42, 22)
        Me.fontcolor.TabIndex = 0
        Me.fontcolor.UseColorName = False
        Me.fontcolor.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'fontsizelist
        '
        Me.fontsizelist.AutoComplete = False
        Me.fontsizelist.AutoSize = False
        Me.fontsizelist.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem25.FormatStyle.Alpha = 0
        UiComboBoxItem25.IsSeparator = False
        UiComboBoxItem25.Text = "8"
        UiComboBoxItem25.Value = "8"
        UiComboBoxItem26.FormatStyle.Alpha = 0
        UiComboBoxItem26.IsSeparator = False
        UiComboBoxItem26.Text = "10"
        UiComboBoxItem26.Value = "10"
        UiComboBoxItem27.FormatStyle.Alpha = 0
        UiComboBoxItem27.IsSeparator = False
        UiComboBoxItem27.Text = "12"
        UiComboBoxItem27.Value = "12"
        UiComboBoxItem28.FormatStyle.Alpha = 0
        UiComboBoxItem28.IsSeparator = False
        UiComboBoxItem28.Text = "14"
        UiComboBoxItem28.Value = "14"
        UiComboBoxItem29.FormatStyle.Alpha = 0
        UiComboBoxItem29.IsSeparator = False
        UiComboBoxItem29.Text = "16"
        UiComboBoxItem29.Value = "16"
        UiComboBoxItem30.FormatStyle.Alpha = 0
        UiComboBoxItem30.IsSeparator = False
        UiComboBoxItem30.Text = "18"
        UiComboBoxItem30.Value = "18"
        UiComboBoxItem31.FormatStyle.Alpha = 0
        UiComboBoxItem31.IsSeparator = False
        UiComboBoxItem31.Text = "24"
        UiComboBoxItem31.Value = "24"
        UiComboBoxItem32.FormatStyle.Alpha = 0
        UiComboBoxItem32.IsSeparator = False
        UiComboBoxItem32.Text = "28"
        UiComboBoxItem32.Value = "28"
        UiComboBoxItem33.FormatStyle.Alpha = 0
        UiComboBoxItem33.IsSeparator = False
        UiComboBoxItem33.Text = "36"
        UiComboBoxItem33.Value = "36"
        UiComboBoxItem34.FormatStyle.Alpha = 0
        UiComboBoxItem34.IsSeparator = False
        UiComboBoxItem34.Text = "48"
        UiComboBoxItem34.Value = "48"
        UiComboBoxItem35.FormatStyle.Alpha = 0
        UiComboBoxItem35.IsSeparator = False
        UiComboBoxItem35.Text = "72"
        UiComboBoxItem35.Value = "72"
        Me.fontsizelist.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem25, UiComboBoxItem26, UiComboBoxItem27, UiComboBoxItem28, UiComboBoxItem29, UiComboBoxItem30, UiComboBoxItem31, UiComboBoxItem32, UiComboBoxItem33, UiComboBoxItem34, UiComboBoxItem35})
        Me.fontsizelist.Location = New System.Drawing.Point(250, 3)
        Me.fontsizelist.Name = "fontsizelist"
        Me.fontsizelist.Size = New System.Drawing.Size(44, 22)
        Me.fontsizelist.TabIndex = 0
        Me.fontsizelist.Text = "Size"
        Me.fontsizelist.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'typingLabel
        '
        Me.typingLabel.AutoSize = True
        Me.typingLabel.BackColor = System.Drawing.Color.Transparent
        Me.typingLabel.ForeColor = System.Drawing.Color.Green
        Me.typingLabel.Location = New System.Drawing.Point(325, 38)
        Me.typingLabel.Name = "typingLabel"
        Me.typingLabel.Size = New System.Drawing.Size(0, 13)
        Me.typingLabel.TabIndex = 0
        '
        'cannedMessage
        '
        Me.cannedMessage.AutoComplete = False
        Me.cannedMessage.AutoSize = False
        Me.cannedMessage.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cannedMessage.Location = New System.Drawing.Point(3, 3)
        Me.cannedMessage.Name = "cannedMessage"
        Me.cannedMessage.Size = New System.Drawing.Size(109, 22)
        Me.cannedMessage.TabIndex = 0
        Me.cannedMessage.Text = "Canned Response"
        Me.cannedMessage.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'vistorMenu
        '
        Me.vistorMenu.BackColor = System.Drawing.Color.White
        Me.vistorMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewDetailsToolStripMenuItem, Me.ToolStripMenuItem1, Me.FootprintsToolStripMenuItem, Me.ToolStripSeparator11, Me.WebsitePuchToolStripMenuItem, Me.ToolStripSeparator12, Me.InviteChatToolStripMenuItem})
        Me.vistorMenu.Name = "vistorMenu"
        Me.vistorMenu.ShowImageMargin = False
        Me.vistorMenu.Size = New System.Drawing.Size(117, 110)
        '
        'ViewDetailsToolStripMenuItem
        '
        Me.ViewDetailsToolStripMenuItem.Name = "ViewDetailsToolStripMenuItem"
        Me.ViewDetailsToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.ViewDetailsToolStripMenuItem.Text = "View Details"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(113, 6)
        '
        'FootprintsToolStripMenuItem
        '
        Me.FootprintsToolStripMenuItem.Name = "FootprintsToolStripMenuItem"
        Me.FootprintsToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.FootprintsToolStripMenuItem.Text = "Footprints"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(113, 6)
        '
        'WebsitePuchToolStripMenuItem
        '
        Me.WebsitePuchToolStripMenuItem.Name = "WebsitePuchToolStripMenuItem"
        Me.WebsitePuchToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.WebsitePuchToolStripMenuItem.Text = "Website Push"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(113, 6)
        '
        'InviteChatToolStripMenuItem
        '
        Me.InviteChatToolStripMenuItem.Name = "InviteChatToolStripMenuItem"
        Me.InviteChatToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.InviteChatToolStripMenuItem.Text = "Invite to Chat"
        '
        'operatorMenu
        '
        Me.operatorMenu.BackColor = System.Drawing.Color.White
        Me.operatorMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewProfielToolStripMenuItem, Me.ToolStripSeparator1, Me.InviteToChatToolStripMenuItem, Me.SendOfflineMessageToolStripMenuItem})
        Me.operatorMenu.Name = "vistorMenu"
        Me.operatorMenu.ShowImageMargin = False
        Me.operatorMenu.Size = New System.Drawing.Size(154, 76)
        '
        'ViewProfielToolStripMenuItem
        '
        Me.ViewProfielToolStripMenuItem.Name = "ViewProfielToolStripMenuItem"
        Me.ViewProfielToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ViewProfielToolStripMenuItem.Text = "View Profile"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(150, 6)
        '
        'InviteToChatToolStripMenuItem
        '
        Me.InviteToChatToolStripMenuItem.Name = "InviteToChatToolStripMenuItem"
        Me.InviteToChatToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.InviteToChatToolStripMenuItem.Text = "Invite to Chat"
        '
        'SendOfflineMessageToolStripMenuItem
        '
        Me.SendOfflineMessageToolStripMenuItem.Name = "SendOfflineMessageToolStripMenuItem"
        Me.SendOfflineMessageToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SendOfflineMessageToolStripMenuItem.Text = "Send Offline Message"
        '
        'ButtonCommand2
        '
        Me.ButtonCommand2.Key = "ButtonCommand23"
        Me.ButtonCommand2.Name = "ButtonCommand23"
        Me.ButtonCommand2.Text = "Left"
        '
        'ButtonCommand3
        '
        Me.ButtonCommand3.Key = "ButtonCommand23"
        Me.ButtonCommand3.Name = "ButtonCommand23"
        Me.ButtonCommand3.Text = "Left"
        '
        'ButtonCommand7
        '
        Me.ButtonCommand7.Key = "ButtonCommand23"
        Me.ButtonCommand7.Name = "ButtonCommand23"
        Me.ButtonCommand7.Text = "Left"
        '
        'offlineMsgBg
        '
        Me.offlineMsgBg.WorkerSupportsCancellation = True
        '
        'timer_offlineMsgBg
        '
        Me.timer_offlineMsgBg.Interval = 5000
        Me.timer_offlineMsgBg.Tag = ""
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.LeftPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.active, Me.status, Me.StatusBarPanel1, Me.lblInternet})
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 783)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(857, 23)
        Me.RibbonStatusBar1.SuperTipComponent.AutoPopDelay = 2000
        Me.RibbonStatusBar1.SuperTipComponent.ImageList = Nothing
        Me.RibbonStatusBar1.TabIndex = 0
        Me.RibbonStatusBar1.Text = "RibbonStatusBar1"
        Me.RibbonStatusBar1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'active
        '
        Me.active.AllowAddToQuickAccessBar = False
        Me.active.Key = "LabelCommand1"
        Me.active.Name = "active"
        Me.active.Text = "Operator Profile"
        '
        'status
        '
        Me.status.AllowAddToQuickAccessBar = False
        Me.status.Key = "LabelCommand2"
        Me.status.Name = "status"
        Me.status.Text = "Status: Offline"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AllowAddToQuickAccessBar = False
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Enabled = False
        Me.StatusBarPanel1.Key = "StatusBarPanel1"
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        '
        'lblInternet
        '
        Me.lblInternet.AllowAddToQuickAccessBar = False
        Me.lblInternet.Key = "ButtonCommand35"
        Me.lblInternet.Name = "lblInternet"
        Me.lblInternet.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Big
        '
        'ChatPanelManager
        '
        Me.ChatPanelManager.AllowPanelDrag = False
        Me.ChatPanelManager.AllowPanelDrop = False
        Me.ChatPanelManager.ContainerControl = Me
        Me.ChatPanelManager.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.InnerCaption
        Me.ChatPanelManager.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.DockAndAutoHide
        Me.ChatPanelManager.VisualStyleManager = Me.VSManager
        Me.uiPanel1.Id = New System.Guid("0a308dc8-ca38-4d0d-a307-5d3bd3897836")
        Me.ChatPanelManager.Panels.Add(Me.uiPanel1)
        Me.uiPanel0.Id = New System.Guid("de4172e8-3da4-43c5-9b38-a878daf7f367")
        Me.ChatPanelManager.Panels.Add(Me.uiPanel0)
        '
        'Design Time Panel Info:
        '
        Me.ChatPanelManager.BeginPanelInfo()
        Me.ChatPanelManager.AddDockPanelInfo(New System.Guid("de4172e8-3da4-43c5-9b38-a878daf7f367"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(851, 380), True)
        Me.ChatPanelManager.AddDockPanelInfo(New System.Guid("0a308dc8-ca38-4d0d-a307-5d3bd3897836"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(851, 253), True)
        Me.ChatPanelManager.AddFloatingPanelInfo(New System.Guid("c5868f0c-8f77-4e33-b2d4-f45e7fef6c76"), Janus.Windows.UI.Dock.PanelGroupStyle.Default, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.ChatPanelManager.AddFloatingPanelInfo(New System.Guid("6ef6430c-2353-4633-a7db-2cbcd45bc7ab"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.ChatPanelManager.AddFloatingPanelInfo(New System.Guid("fefb2b0d-d298-4564-b72d-556ac714f8c1"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.ChatPanelManager.AddFloatingPanelInfo(New System.Guid("0a308dc8-ca38-4d0d-a307-5d3bd3897836"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.ChatPanelManager.AddFloatingPanelInfo(New System.Guid("de4172e8-3da4-43c5-9b38-a878daf7f367"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.ChatPanelManager.EndPanelInfo()
        '
        'uiPanel1
        '
        Me.uiPanel1.InnerContainer = Me.uiPanel1Container
        Me.uiPanel1.Location = New System.Drawing.Point(3, 527)
        Me.uiPanel1.Name = "uiPanel1"
        Me.uiPanel1.Size = New System.Drawing.Size(851, 253)
        Me.uiPanel1.TabIndex = 0
        Me.uiPanel1.Text = "Task Panel"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.UiTab1)
        Me.uiPanel1Container.Location = New System.Drawing.Point(1, 27)
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.uiPanel1Container.Size = New System.Drawing.Size(849, 225)
        Me.uiPanel1Container.TabIndex = 0
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 147)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(851, 380)
        Me.uiPanel0.TabIndex = 0
        Me.uiPanel0.Text = "Chat Tab"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.UiGroupBox1)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(849, 378)
        Me.uiPanel0Container.TabIndex = 0
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.UiGroupBox1.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox1.Controls.Add(Me.startPanel)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(849, 378)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.VisualStyleManager = Me.VSManager
        '
        'ProcessTimer
        '
        Me.ProcessTimer.Enabled = True
        Me.ProcessTimer.Interval = 3000
        '
        'Chat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 806)
        Me.Controls.Add(Me.uiPanel0)
        Me.Controls.Add(Me.uiPanel1)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.Ribbon1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(865, 736)
        Me.Name = "Chat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Operator Console"
        Me.traymenu.ResumeLayout(False)
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab1.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        CType(Me.GridOperators, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage2.ResumeLayout(False)
        CType(Me.VisitorsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.UiTabPage3.ResumeLayout(False)
        Me.UiTabPage4.ResumeLayout(False)
        CType(Me.GridDepartments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage5.ResumeLayout(False)
        Me.UiTabPage5.PerformLayout()
        CType(Me.GridEventlogs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.UiTabPage7.ResumeLayout(False)
        Me.UiTabPage7.PerformLayout()
        CType(Me.GridArchive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.UiTabPage8.ResumeLayout(False)
        Me.UiTabPage8.PerformLayout()
        CType(Me.GridOffline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.startPanel.ResumeLayout(False)
        Me.split1.Panel2.ResumeLayout(False)
        CType(Me.split1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.split1.ResumeLayout(False)
        Me.split2.Panel1.ResumeLayout(False)
        Me.split2.Panel2.ResumeLayout(False)
        CType(Me.split2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.split2.ResumeLayout(False)
        Me.cPanel.ResumeLayout(False)
        Me.cPanel.PerformLayout()
        Me.vistorMenu.ResumeLayout(False)
        Me.operatorMenu.ResumeLayout(False)
        CType(Me.ChatPanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel1.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
