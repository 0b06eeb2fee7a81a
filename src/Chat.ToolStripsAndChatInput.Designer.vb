Partial Class Chat
    Inherits System.Windows.Forms.Form

#Region " Do "

    Friend WithEvents btnMsg_file As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btnAway As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripTodayLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripEportLog As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents AstxtFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsxmlFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripRmoveLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripCountRows As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripTodayArchive As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripRemoveArchive As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSearchArchieve As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripTodayMessage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripRemoveMessage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSearchMsg As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripCountRMsg As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VSManager As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents ChatPanelManager As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnHelpIndex As Janus.Windows.Ribbon.ButtonCommand
#End Region

    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents split1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cPanel As System.Windows.Forms.Panel
    Friend WithEvents fontfamilylist As Janus.Windows.EditControls.UIFontPicker
    Friend WithEvents fontcolor As Janus.Windows.EditControls.UIColorButton
    Friend WithEvents fontsizelist As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents typingLabel As System.Windows.Forms.Label
    Friend WithEvents cannedMessage As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents split2 As System.Windows.Forms.SplitContainer
    Friend WithEvents rtb As System.Windows.Forms.RichTextBox
    Friend WithEvents sendBtn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnTransfer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnUpload As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BoldToolStripButton As DevExpress.XtraEditors.CheckButton
    Friend WithEvents UnderlineToolStripButton As DevExpress.XtraEditors.CheckButton
    Friend WithEvents soundBtn As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnReference As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnArchieve As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SeparatorCommand16 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents SeparatorCommand17 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents SeparatorCommand18 As Janus.Windows.Ribbon.SeparatorCommand
End Class
