Imports Janus.Windows.Ribbon
Imports Janus.Windows.GridEX

Partial Public Class Chat
    Inherits System.Windows.Forms.Form

#Region "Ribbon, control box and tray: windows"
    Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOptions.Click, btnoption.Click, OptionsToolStripMenuItem.Click
        Options.Show()
        Options.BringToFront()
    End Sub
    Private Sub btnViewReports_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnViewReports.Click, btnReports.Click
        ChatReport.Show()
    End Sub
    Private Sub btnOfflineMessage_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnOfflineMessage.Click, btnMsg_file.Click
        OfflineMessageAll.Show()
        OfflineMessageAll.BringToFront()
    End Sub
    Private Sub btnOperatorConversation_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnOperatorConversation.Click
        OperatorConversation.Show()
        OperatorConversation.BringToFront()
    End Sub
    Private Sub btnVisitorArchive_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnVisitorArchive.Click, btnArchieve_file.Click
        ArchiveVisitorAll.Show()
        ArchiveVisitorAll.BringToFront()
    End Sub
    Private Sub BtnOpProfile_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles BtnOpProfile.Click, btnOpProfile_file.Click
        Dim profile As New OperatorProfile(oName)
        profile.Show()
    End Sub
    ''' <summary>
    ''' The list in the chat panel is read again once the operator has edited the responses.
    ''' </summary>
    Private Sub btnCannedResponse_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnCannedResponse.Click, btnCannedResponse_file.Click
        Using canned As New CannedResponses
            canned.ShowDialog()
        End Using
        loadCanned()
    End Sub
#End Region

#Region "Status, session and tray"
    ''' <summary>
    ''' A status the operator picks ends an automatic away, so the idle check leaves it alone.
    ''' </summary>
    Private Sub btnStatus_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnOnline.Click, btnAway.Click, btnOffline.Click
        auto_away = False
        updateOPStatus(If(sender Is btnOnline, 1, If(sender Is btnAway, 2, 0)))
    End Sub
    Private Sub btnLogout_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnLogout.Click, btnClose_file.Click
        logoutOperator("")
    End Sub
    ''' <summary>
    ''' The console is shown first, so the questions logoutOperator asks are seen.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Tray_MouseDoubleClick()
        logoutOperator("exit")
    End Sub
    ''' <summary>
    ''' Hides the console to the tray as minimising does when HideConsoleTrayMin is on.
    ''' </summary>
    Private Sub btnMoveTray_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnMoveTray.Click
        Me.Hide()
        If My.Settings.ShowVisitorCount = True Then
            popOutChat()
        Else
            Tray.ShowBalloonTip(0, My.Application.Info.Title, "The application has been moved to tray", ToolTipIcon.Info)
        End If
    End Sub
#End Region

#Region "Web pages"
    Private Sub btnVisitHome_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnVisitHome.Click, btnVisitHomeHelp.Click, btnvisithome_file.Click
        common.openURL(siteurl)
    End Sub
    Private Sub btnFAQ_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnFAQ.Click
        common.openURL(siteurl & "faq.php")
    End Sub
#End Region

#Region "Task panel layout"
    ''' <summary>
    ''' Hides the task panel (None) or docks it at the chosen side, checks the chosen button and
    ''' stores the choice, which setPanelVisibility replays at the next start.
    ''' </summary>
    Private Sub btnPanelLayout_Click(ByVal sender As Object, ByVal e As CommandEventArgs) Handles btnNone.Click, btnvsTop.Click, btnvsRight.Click, btnvsBottom.Click, btnvsLeft.Click
        Dim places As New Dictionary(Of ButtonCommand, String) From {{btnNone, ""}, {btnvsTop, "Top"}, {btnvsRight, "Right"}, {btnvsBottom, "Bottom"}, {btnvsLeft, "Left"}}
        Dim place As String = places(CType(sender, ButtonCommand))
        If place <> "" Then uiPanel1.Dock = CType([Enum].Parse(GetType(DockStyle), place), DockStyle)
        uiPanel1.Visible = place <> ""
        For Each b As ButtonCommand In places.Keys
            b.Checked = b Is sender
        Next
        My.Settings.panelLocation = place
        My.Settings.Save()
    End Sub
#End Region

#Region "Visitor and operator menus"
    Private Sub VisitorsGrid_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles VisitorsGrid.MouseUp
        If e.Button = MouseButtons.Right AndAlso VisitorsGrid.HitTest(e.X, e.Y) = GridArea.Cell AndAlso isRecord(VisitorsGrid) Then
            vistorMenu.Show(VisitorsGrid, e.Location)
        End If
    End Sub
    ''' <summary>
    ''' An operator cannot invite himself to a chat.
    ''' </summary>
    Private Sub GridOperators_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GridOperators.MouseUp
        If e.Button = MouseButtons.Right AndAlso GridOperators.HitTest(e.X, e.Y) = GridArea.Cell AndAlso isRecord(GridOperators) Then
            InviteToChatToolStripMenuItem.Enabled = CStr(GridOperators.CurrentRow.Cells("login").Value) <> oName
            operatorMenu.Show(GridOperators, e.Location)
        End If
    End Sub
    Private Function isRecord(ByVal grid As GridEX) As Boolean
        Return grid.CurrentRow IsNot Nothing AndAlso grid.CurrentRow.RowType = RowType.Record
    End Function
    ''' <summary>
    ''' The first open window of this type that matches, or Nothing.
    ''' </summary>
    Private Function openWindow(Of T As Form)(ByVal match As Func(Of T, Boolean)) As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(match)
    End Function

    ''' <summary>
    ''' As the chat panel's Details button: an open details window is replaced.
    ''' </summary>
    Private Sub ViewDetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewDetailsToolStripMenuItem.Click
        If Not isRecord(VisitorsGrid) Then Exit Sub
        Dim open As VisitorInfo = openWindow(Of VisitorInfo)(Function(f) f.TextBox1.Text = "details")
        If open IsNot Nothing Then open.Close() : open.Dispose()
        Dim view As New VisitorInfo(VisitorsGrid.CurrentRow.RowIndex)
        view.Show()
    End Sub
    ''' <summary>
    ''' As the chat panel's Footprints button: an open footprints window is brought to the front.
    ''' </summary>
    Private Sub FootprintsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FootprintsToolStripMenuItem.Click
        If Not isRecord(VisitorsGrid) Then Exit Sub
        Dim open As ShowFootprints = openWindow(Of ShowFootprints)(Function(f) f.TextBox1.Text = "footprints")
        If open IsNot Nothing Then open.BringToFront() : Exit Sub
        Dim footprintsForm As New ShowFootprints(CStr(VisitorsGrid.CurrentRow.Cells("sid").Value))
        footprintsForm.Show()
    End Sub
    ''' <summary>
    ''' WebsitePush reads the visitor from the grid's current row and disposes itself on close.
    ''' </summary>
    Private Sub WebsitePuchToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WebsitePuchToolStripMenuItem.Click
        Dim push As New WebsitePush
        push.Show()
    End Sub

    ''' <summary>
    ''' An open chat with this operator is shown again; otherwise a new one starts as an incoming
    ''' message opens it (GetOPChatDo_sub).
    ''' </summary>
    Private Sub InviteToChatToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InviteToChatToolStripMenuItem.Click
        If Not isRecord(GridOperators) Then Exit Sub
        Dim login As String = CStr(GridOperators.CurrentRow.Cells("login").Value)
        Dim open As StartOperatorChat = openWindow(Of StartOperatorChat)(Function(f) f.chattingwith.Text = login)
        If open IsNot Nothing Then open.hideme.Text = "" : open.Show() : open.BringToFront() : Exit Sub
        If checkOperator(login) Is Nothing Then insertOperator(login, "1")
        Dim newchat As New StartOperatorChat(login, CStr(GridOperators.CurrentRow.Cells("fullname").Value), "", "", False)
        newchat.Show()
    End Sub
    Private Sub SendOfflineMessageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendOfflineMessageToolStripMenuItem.Click
        If Not isRecord(GridOperators) Then Exit Sub
        Dim message As New SendOperatorMessage(CStr(GridOperators.CurrentRow.Cells("login").Value))
        message.Show()
    End Sub
    Private Sub ViewProfielToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewProfielToolStripMenuItem.Click
        If Not isRecord(GridOperators) Then Exit Sub
        Dim profile As New OperatorProfile(CStr(GridOperators.CurrentRow.Cells("login").Value))
        profile.Show()
    End Sub
#End Region

#Region "Geo Location"
    ''' <summary>
    ''' The Geo Location tab shows the operator's visitor map. A double click on its header opens
    ''' the large map (ViewMyMap), which gives the tab back when it closes.
    ''' </summary>
    Private Sub showGeoMap(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        UiTabPage3.TabVisible = True
        geoBrowser.Navigate(siteurl & "geolocation/index.php?account=" & Uri.EscapeDataString(mName) & "&opname=" & Uri.EscapeDataString(oName))
    End Sub
    Private Sub UiTab1_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles UiTab1.MouseDoubleClick
        If UiTab1.SelectedTab IsNot UiTabPage3 OrElse Not UiTabPage3.Enabled Then Exit Sub
        UiTabPage3.Enabled = False
        geoBrowser.Hide()
        ViewMyMap.Show()
    End Sub
#End Region
End Class
