<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArchiveVisitor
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
        Dim GridArchiveView_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArchiveVisitor))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.webbArchive = New System.Windows.Forms.WebBrowser()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.uiPanel2 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel2Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.GridArchiveView = New Janus.Windows.GridEX.GridEX()
        Me.uiPanel3 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel3Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        CType(Me.uiPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel2.SuspendLayout()
        Me.uiPanel2Container.SuspendLayout()
        CType(Me.GridArchiveView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel3.SuspendLayout()
        Me.uiPanel3Container.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'webbArchive
        '
        Me.webbArchive.AllowWebBrowserDrop = False
        Me.webbArchive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webbArchive.IsWebBrowserContextMenuEnabled = False
        Me.webbArchive.Location = New System.Drawing.Point(0, 0)
        Me.webbArchive.Name = "webbArchive"
        Me.webbArchive.Size = New System.Drawing.Size(759, 296)
        Me.webbArchive.TabIndex = 0
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.CaptionVisible = False
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.OneNote2007
        '
        'uiPanel0
        '
        Me.uiPanel0.Id = New System.Guid("c53caf61-e2ca-4412-b0b5-a44752baaa7f")
        Me.uiPanel0.StaticGroup = True
        Me.uiPanel2.Id = New System.Guid("edbb1622-b75d-419c-92f2-7bbff0a66543")
        Me.uiPanel0.Panels.Add(Me.uiPanel2)
        Me.uiPanel3.Id = New System.Guid("3d3095ff-b8dc-42c9-8fe5-394a322d4fa3")
        Me.uiPanel0.Panels.Add(Me.uiPanel3)
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("c53caf61-e2ca-4412-b0b5-a44752baaa7f"), Janus.Windows.UI.Dock.PanelGroupStyle.HorizontalTiles, Janus.Windows.UI.Dock.PanelDockStyle.Fill, True, New System.Drawing.Size(761, 530), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("edbb1622-b75d-419c-92f2-7bbff0a66543"), New System.Guid("c53caf61-e2ca-4412-b0b5-a44752baaa7f"), 227, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3d3095ff-b8dc-42c9-8fe5-394a322d4fa3"), New System.Guid("c53caf61-e2ca-4412-b0b5-a44752baaa7f"), 295, True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("c53caf61-e2ca-4412-b0b5-a44752baaa7f"), Janus.Windows.UI.Dock.PanelGroupStyle.HorizontalTiles, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("2e6a3c9b-d4f9-4427-9195-ffa1b39c9696"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("edbb1622-b75d-419c-92f2-7bbff0a66543"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3d3095ff-b8dc-42c9-8fe5-394a322d4fa3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.Location = New System.Drawing.Point(3, 33)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(761, 530)
        Me.uiPanel0.TabIndex = 0
        '
        'uiPanel2
        '
        Me.uiPanel2.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel2.InnerContainer = Me.uiPanel2Container
        Me.uiPanel2.Location = New System.Drawing.Point(0, 0)
        Me.uiPanel2.Name = "uiPanel2"
        Me.uiPanel2.Size = New System.Drawing.Size(761, 228)
        Me.uiPanel2.TabIndex = 0
        Me.uiPanel2.Text = "Select Archive"
        '
        'uiPanel2Container
        '
        Me.uiPanel2Container.Controls.Add(Me.GridArchiveView)
        Me.uiPanel2Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel2Container.Name = "uiPanel2Container"
        Me.uiPanel2Container.Size = New System.Drawing.Size(759, 226)
        Me.uiPanel2Container.TabIndex = 0
        '
        'GridArchiveView
        '
        Me.GridArchiveView.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridArchiveView.AlternatingColors = True
        Me.GridArchiveView.ColumnAutoResize = True
        GridArchiveView_DesignTimeLayout.LayoutString = resources.GetString("GridArchiveView_DesignTimeLayout.LayoutString")
        Me.GridArchiveView.DesignTimeLayout = GridArchiveView_DesignTimeLayout
        Me.GridArchiveView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridArchiveView.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.None
        Me.GridArchiveView.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.GridArchiveView.FocusStyle = Janus.Windows.GridEX.FocusStyle.None
        Me.GridArchiveView.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridArchiveView.GroupByBoxVisible = False
        Me.GridArchiveView.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridArchiveView.Hierarchical = True
        Me.GridArchiveView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridArchiveView.Location = New System.Drawing.Point(0, 0)
        Me.GridArchiveView.Name = "GridArchiveView"
        Me.GridArchiveView.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Silver
        Me.GridArchiveView.Size = New System.Drawing.Size(759, 226)
        Me.GridArchiveView.TabIndex = 0
        Me.GridArchiveView.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.GridArchiveView.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'uiPanel3
        '
        Me.uiPanel3.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel3.InnerContainer = Me.uiPanel3Container
        Me.uiPanel3.Location = New System.Drawing.Point(0, 232)
        Me.uiPanel3.Name = "uiPanel3"
        Me.uiPanel3.Size = New System.Drawing.Size(761, 298)
        Me.uiPanel3.TabIndex = 0
        Me.uiPanel3.Text = "View Archive"
        '
        'uiPanel3Container
        '
        Me.uiPanel3Container.Controls.Add(Me.webbArchive)
        Me.uiPanel3Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel3Container.Name = "uiPanel3Container"
        Me.uiPanel3Container.Size = New System.Drawing.Size(759, 296)
        Me.uiPanel3Container.TabIndex = 0
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Image = My.Resources.Resources.copyicon
        Me.SimpleButton4.Location = New System.Drawing.Point(202, 4)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(60, 23)
        Me.SimpleButton4.TabIndex = 0
        Me.SimpleButton4.Text = "Copy"
        Me.SimpleButton4.Visible = False
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Image = My.Resources.Resources.emailicon
        Me.SimpleButton3.Location = New System.Drawing.Point(136, 4)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(60, 23)
        Me.SimpleButton3.TabIndex = 0
        Me.SimpleButton3.Text = "Email"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Image = My.Resources.Resources.saveicon
        Me.SimpleButton2.Location = New System.Drawing.Point(70, 4)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(60, 23)
        Me.SimpleButton2.TabIndex = 0
        Me.SimpleButton2.Text = "Save"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Image = My.Resources.Resources.printericon
        Me.SimpleButton1.Location = New System.Drawing.Point(4, 4)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(60, 23)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "Print"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(663, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Visible = False
        '
        'SaveFile
        '
        Me.SaveFile.Title = "Save Archive"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.ControlLight
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(761, 40)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Standard
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.ControlLight
        Me.UiGroupBox2.Controls.Add(Me.TextBox1)
        Me.UiGroupBox2.Controls.Add(Me.SimpleButton4)
        Me.UiGroupBox2.Controls.Add(Me.SimpleButton1)
        Me.UiGroupBox2.Controls.Add(Me.SimpleButton2)
        Me.UiGroupBox2.Controls.Add(Me.SimpleButton3)
        Me.UiGroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.UiGroupBox2.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(767, 30)
        Me.UiGroupBox2.TabIndex = 0
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.OneNote2007
        '
        'ArchiveVisitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(767, 566)
        Me.Controls.Add(Me.uiPanel0)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ArchiveVisitor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visitor Archive"
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        CType(Me.uiPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel2.ResumeLayout(False)
        Me.uiPanel2Container.ResumeLayout(False)
        CType(Me.GridArchiveView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel3.ResumeLayout(False)
        Me.uiPanel3Container.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Private WithEvents webbArchive As System.Windows.Forms.WebBrowser
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel2 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel2Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel3 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel3Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GridArchiveView As Janus.Windows.GridEX.GridEX
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
End Class
