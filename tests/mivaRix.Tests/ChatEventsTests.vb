Imports System.Reflection
Imports Janus.Windows.Ribbon

''' <summary>
''' The console's ribbon, control box, tray and grid menus, the task panel layout, the
''' status buttons, and the parts joined with them (visitor list, requests, logs, geo map).
''' </summary>
Public Class ChatEventsTests

    Private Shared Sub Click(cmd As CommandBase)
        UI.Run(Sub() cmd.InvokeOnClick())
    End Sub

    ''' <summary>Clicks a command whose handler shows a modal window, so the test can go on.</summary>
    Private Shared Sub ClickLater(chat As mivaRix.Chat, cmd As CommandBase)
        ' Control.BeginInvoke only queues the click on the console's message loop and returns at
        ' once, so this call is not held up while the modal window runs its own loop; the window
        ' is then found with Opened.
        UI.Run(Sub() chat.BeginInvoke(New Action(AddressOf cmd.InvokeOnClick)))
    End Sub

    Private Shared Sub CloseAll(Of T As Form)()
        UI.Run(Sub()
                   ' The matching forms are copied to a list first because closing a form removes
                   ' it from Application.OpenForms, the collection the loop would otherwise be
                   ' walking.
                   For Each f In Application.OpenForms.OfType(Of T)().ToList()
                       f.Close()
                   Next
               End Sub)
    End Sub

    ''' <summary>Right-clicks the grid's row as the operator would, and tells whether the menu showed.</summary>
    Private Shared Function RightClick(grid As Janus.Windows.GridEX.GridEX, row As Integer, menu As ContextMenuStrip) As Boolean
        Return UI.Eval(Function()
                           ' Closing the menu first means the Visible read at the end can only be
                           ' true if this click showed it again.
                           menu.Close()
                           ' Selecting the row first lets the menu's items act on this visitor or
                           ' operator rather than on the previous selection.
                           grid.Row = row
                           Dim dgv = grid.Controls.OfType(Of DataGridView)().First()
                           ' Uses the rectangle of the row's first cell; the +2 offsets below put
                           ' the click just inside the cell instead of on its border.
                           Dim r = dgv.GetCellDisplayRectangle(0, row, False)
                           Dim args As New MouseEventArgs(MouseButtons.Right, 1, r.X + 2, r.Y + 2, 0)
                           ' OnMouseUp is protected, so it is reached by reflection. The event is
                           ' raised on the GridEX itself, not on the DataGridView inside it, with
                           ' the right button set.
                           GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {args})
                           Return menu.Visible
                       End Function)
    End Function

    ''' <summary>
    ''' Types the text into the Visitors tab's search box: the last key goes down before the box
    ''' holds the text and comes up after.
    ''' </summary>
    Private Shared Sub SearchVisitors(chat As mivaRix.Chat, text As String)
        ' An empty text is sent as Backspace; otherwise the last character, upper-cased, is cast
        ' to Keys, because Keys.A to Keys.Z share the codes 65 to 90 with the capital letters. For
        ' example, "rita request" ends in "t", which becomes "T" (84) and so Keys.T; a space gives
        ' 32, which is Keys.Space.
        Dim key = New KeyEventArgs(If(text = "", Keys.Back, CType(Asc(Char.ToUpper(text.Last())), Keys)))
        UI.Run(Sub()
                   ' KeyDown is raised on the hosted TextBox and the text is set in between, so a
                   ' KeyUp handler reads the new text just as it would after real typing.
                   GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(chat.txtSearchVisitor.TextBox, {key})
                   chat.txtSearchVisitor.Text = text
                   GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(chat.txtSearchVisitor.TextBox, {key})
               End Sub)
    End Sub

    Private Shared Function Available() As String
        ' Reads this operator's session row for account 1. Login writes available as 2 or 1 and
        ' inchat as 1, so the result is "2/1" when away, "1/1" when online, "0/0" when offline,
        ' and "" once the row is gone after a logout.
        Dim t = Server.Query("select available, inchat from adminsessions where mid = 1 and adminid = @p0", Session.OperatorLogin)
        Return If(t.Rows.Count = 0, "", t.Rows(0)(0).ToString() & "/" & t.Rows(0)(1).ToString())
    End Function

    <Fact>
    Public Sub VisitorList_FillsAndChatRequestsArrive()
        Server.Visitor("h11-first", "arrive", "Fred First")
        ' Grouped by status, this visitor's row shows after Rita's but comes before it in the data.
        Server.Visitor("h11-refused", "arrive", "Rolf Refused")
        Server.Visitor("h11-refused", "cancel")
        Server.Visitor("h11-req", "arrive", "Rita Request")
        Dim chat = Session.Console()
        Dim grid = chat.VisitorsGrid
        ' The <> -1 check is needed because a missing row for Fred gives -1, which would be less
        ' than Rita's index and pass the order test by itself.
        Assert.True(UI.WaitFor(Function() RowOf(grid, "sid", "h11-first") <> -1 AndAlso RowOf(grid, "sid", "h11-first") < RowOf(grid, "sid", "h11-req")), "the visitors are not listed")
        ' The Visitors tab's search box: typing turns the cells holding the text yellow and puts their rows first.
        UI.Run(Sub() chat.UiTab1.SelectedTab = chat.UiTabPage2)
        ' A box that is hidden or squeezed to a sliver would still take text set from code, so
        ' both its visibility and its width are checked.
        Assert.True(UI.Eval(Function() chat.txtSearchVisitor.TextBox.Visible AndAlso chat.txtSearchVisitor.TextBox.Width >= 100), "the search box cannot be seen")
        Dim shown = Function(sid As String, column As String) UI.Eval(Function()
                                                                           Dim dgv = grid.Controls.OfType(Of DataGridView)().First()
                                                                           Dim cell = dgv.Rows(RowOf(grid, "sid", sid)).Cells(column)
                                                                           ' A selected cell is painted with
                                                                           ' SelectionBackColor, so that colour is read for
                                                                           ' selected cells; InheritedStyle merges the cell,
                                                                           ' row, column and grid styles, so a highlight set at
                                                                           ' any of those levels shows up.
                                                                           Return If(cell.Selected, cell.InheritedStyle.SelectionBackColor, cell.InheritedStyle.BackColor)
                                                                       End Function)
        ' The typed text is lower case while the name is "Rita Request", so the highlight is
        ' expected to ignore case.
        SearchVisitors(chat, "rita request")
        Assert.True(UI.WaitFor(Function() RowOf(grid, "sid", "h11-req") = 0 AndAlso shown("h11-req", "name") = Color.Yellow, 10), "the match is not first and yellow: row " & RowOf(grid, "sid", "h11-req") & ", " & shown("h11-req", "name").ToString())
        ' The highlight is per cell: the e-mail cell of the matching row and the name cell of a
        ' row that does not match must keep their usual colour.
        Assert.NotEqual(Color.Yellow, shown("h11-req", "email"))
        Assert.NotEqual(Color.Yellow, shown("h11-first", "name"))
        ' An emptied box gives the plain list back.
        SearchVisitors(chat, "")
        Assert.True(UI.WaitFor(Function() RowOf(grid, "sid", "h11-first") < RowOf(grid, "sid", "h11-req") AndAlso shown("h11-req", "name") <> Color.Yellow, 10), "the list stays filtered")
        Server.Visitor("h11-first", "leave")
        Server.Visitor("h11-refused", "leave")
        Server.Visitor("h11-req", "ask", "Can you help?", "1")
        ' A chat request is expected as a chattab page whose Name is the visitor's sid and whose
        ' Tooltip reads "request".
        Assert.True(UI.WaitFor(Function() chat.chattab.TabPages.Cast(Of DevExpress.XtraTab.XtraTabPage).Any(Function(p) p.Name = "h11-req" AndAlso p.Tooltip = "request")), "no request tab")
        Server.Visitor("h11-req", "leave")
        UI.Run(Sub()
                   ' The tab is removed straight from the collection, not through the console's
                   ' close path. The pages are copied with ToList because removing pages changes
                   ' TabPages while it is being walked.
                   For Each p In chat.chattab.TabPages.Cast(Of DevExpress.XtraTab.XtraTabPage).Where(Function(x) x.Name = "h11-req").ToList()
                       chat.chattab.TabPages.Remove(p)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub StatusButtons_SetTheStatusTheHeartbeatSends()
        Dim chat = Session.Console()
        Assert.True(UI.Eval(Function() chat.btnOnline.Enabled AndAlso chat.btnAway.Enabled AndAlso chat.btnOffline.Enabled))
        Click(chat.btnAway)
        ' opStatus is set in the click handler itself, so it is checked at once. The server row
        ' changes only when the console next reports its status, which is why the Available checks
        ' below wait for it.
        Assert.Equal("2", mivaRix.common.opStatus)
        Assert.True(UI.WaitFor(Function() chat.status.Text = "Status: Away"))
        Assert.True(UI.WaitFor(Function() Available() = "2/1", 15), "server has " & Available())
        Click(chat.btnOffline)
        ' Offline clears both columns, so inchat drops to 0 as well, unlike Away, which keeps 1.
        Assert.True(UI.WaitFor(Function() Available() = "0/0", 15), "server has " & Available())
        Click(chat.btnOnline)
        Assert.True(UI.WaitFor(Function() Available() = "1/1" AndAlso chat.status.Text = "Status: Online", 15), "server has " & Available())
    End Sub

    <Fact>
    Public Sub TaskPanel_LayoutIsStoredAndReplayedAtStart()
        Dim chat = Session.Console()
        Click(chat.btnvsLeft)
        Assert.True(UI.Eval(Function() chat.uiPanel1.Visible AndAlso chat.uiPanel1.Dock = DockStyle.Left AndAlso chat.btnvsLeft.Checked AndAlso Not chat.btnvsBottom.Checked))
        ' As at a restart: the settings are read back from disk and the console replays them.
        UI.Run(Sub()
                   ' Reload throws away any setting that was not saved, so a "Left" read
                   ' afterwards shows that the click stored the location.
                   mivaRix.My.Settings.Reload()
                   ' The panel is first moved to Bottom so that a Left dock after
                   ' setPanelVisibility can only come from the stored setting.
                   chat.uiPanel1.Dock = DockStyle.Bottom
                   GetType(mivaRix.Chat).GetMethod("setPanelVisibility", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(chat, Nothing)
               End Sub)
        Assert.Equal("Left", UI.Eval(Function() mivaRix.My.Settings.panelLocation))
        Assert.Equal(DockStyle.Left, UI.Eval(Function() chat.uiPanel1.Dock))
        Click(chat.btnNone)
        Assert.False(UI.Eval(Function() chat.uiPanel1.Visible))
        ' Hiding the panel stores an empty location rather than a dock name.
        Assert.Equal("", UI.Eval(Function() mivaRix.My.Settings.panelLocation))
        ' The test ends with the panel docked at the bottom, the layout that btnvsBottom selects.
        Click(chat.btnvsBottom)
    End Sub

    <Fact>
    Public Sub RibbonAndTray_OpenTheirWindows()
        Dim chat = Session.Console()
        UI.Run(Sub() chat.OptionsToolStripMenuItem.PerformClick())
        Dim options = Opened(Of mivaRix.Options)()
        ' The Visitor Information tab lists the visitor grid's columns to pick from.
        Assert.True(UI.Eval(Function() options.vtinfo.Controls.OfType(Of Janus.Windows.EditControls.UICheckBox).Count() > 0))
        CloseAll(Of mivaRix.Options)()
        Click(chat.btnViewReports)
        ' Either window is accepted, since the reports button can open the report window or the
        ' Synchronize window; both are closed below whichever one came up.
        Assert.True(UI.WaitFor(Function() UI.OpenForm(Of mivaRix.ChatReport)() IsNot Nothing OrElse UI.OpenForm(Of mivaRix.Synchronize)() IsNot Nothing, 10))
        CloseAll(Of mivaRix.ChatReport)()
        CloseAll(Of mivaRix.Synchronize)()
        Dim windows As New List(Of Tuple(Of CommandBase, Type)) From {
            Tuple.Create(Of CommandBase, Type)(chat.btnOfflineMessage, GetType(mivaRix.OfflineMessageAll)),
            Tuple.Create(Of CommandBase, Type)(chat.btnOperatorConversation, GetType(mivaRix.OperatorConversation)),
            Tuple.Create(Of CommandBase, Type)(chat.btnVisitorArchive, GetType(mivaRix.ArchiveVisitorAll)),
            Tuple.Create(Of CommandBase, Type)(chat.BtnOpProfile, GetType(mivaRix.OperatorProfile)),
            Tuple.Create(Of CommandBase, Type)(chat.btnfeedback_file, GetType(mivaRix.FeedbackForm))}
        For Each w In windows
            Click(w.Item1)
            ' The command's Key is the failure message, so a failing run names the button whose
            ' window did not open.
            Assert.True(UI.WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType() Is w.Item2 AndAlso f.Visible), 10), w.Item1.Key)
            UI.Run(Sub() Application.OpenForms.Cast(Of Form).First(Function(f) f.GetType() Is w.Item2).Close())
        Next
        Click(chat.BtnOpProfile)
        ' Opened from the operator's own ribbon button, the profile must show the logged-in
        ' operator, not another one.
        Assert.Equal(Session.OperatorLogin, UI.Eval(Function() Opened(Of mivaRix.OperatorProfile)().lblLogin.Text))
        CloseAll(Of mivaRix.OperatorProfile)()
        UI.Run(Sub() chat.CheckForUpdatesToolStripMenuItem.PerformClick())
        Opened(Of mivaRix.CheckForUpdate)()
        CloseAll(Of mivaRix.CheckForUpdate)()
        ' The About box is modal, so it goes through ClickLater; the update check is started with
        ' PerformClick.
        ClickLater(chat, chat.btnAbout_file)
        Opened(Of mivaRix.AboutBox1)()
        CloseAll(Of mivaRix.AboutBox1)()
    End Sub

    <Fact>
    Public Sub CannedResponses_OwnRepliesAreAddedAndRemoved()
        Dim chat = Session.Console()
        ClickLater(chat, chat.btnCannedResponse_file)
        Dim canned = Opened(Of mivaRix.CannedResponses)()
        ' Earlier messages are cleared so that LastMessage can only be the one this Add click
        ' produces.
        UI.ClearMessages()
        UI.Run(Sub()
                   ' A text with no name must be refused with a message; the second Add below,
                   ' with a name, is the one that stores the reply.
                   canned.txtResponse.Text = "Hello %n%"
                   canned.btnAdd.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Please enter a name for the response"))
        UI.Run(Sub()
                   canned.txtName.Text = "h11 greet"
                   canned.btnAdd.PerformClick()
                   canned.Close()
               End Sub)
        ' After the dialog closes, the new reply must appear in the chat panel's cannedMessage
        ' list.
        Assert.True(UI.WaitFor(Function() chat.cannedMessage.Items.Cast(Of Object).Any(Function(i) i.ToString().Contains("h11 greet"))), "the chat panel lists " & UI.Eval(Function() String.Join(",", chat.cannedMessage.Items.Cast(Of Object))))
        ClickLater(chat, chat.btnCannedResponse_file)
        canned = Opened(Of mivaRix.CannedResponses)()
        ' Builds "name:kind" strings from the list, where SubItems(2) is the column holding Own or
        ' Global.
        Dim kinds = UI.Eval(Function() canned.ResponseList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ":" & i.SubItems(2).Text).ToList())
        Assert.Contains("h11 greet:Own", kinds)
        Assert.Contains(kinds, Function(k) k.EndsWith(":Global"))
        ' Global replies belong to the account and cannot be removed here; own ones can.
        UI.Run(Sub() canned.ResponseList.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = "Global").Selected = True)
        Assert.False(UI.Eval(Function() canned.btnRemove.Enabled))
        UI.Run(Sub()
                   ' The Global item selected above is deselected first, so that Remove only sees
                   ' the operator's own reply.
                   canned.ResponseList.SelectedItems.Clear()
                   canned.ResponseList.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "h11 greet").Selected = True
                   canned.btnRemove.PerformClick()
               End Sub)
        Assert.DoesNotContain(UI.Eval(Function() canned.ResponseList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()), Function(n) n = "h11 greet")
        UI.Run(Sub() canned.Close())
    End Sub

    <Fact>
    Public Sub VisitorAndOperatorMenus_ActOnTheRowUnderTheMouse()
        Server.Visitor("h11-menu", "arrive", "Mona Menu")
        Dim chat = Session.Console()
        Click(chat.btnvsBottom)
        UI.Run(Sub() chat.UiTab1.SelectedTab = chat.UiTabPage2)
        ' GetQuickRowIndexes is the console's own lookup for the sid and gives -1 until the
        ' visitor is listed.
        Assert.True(UI.WaitFor(Function() chat.GetQuickRowIndexes("h11-menu") <> -1), "the visitor is not listed")
        Dim row = RowOf(chat.VisitorsGrid, "sid", "h11-menu")
        Assert.True(RightClick(chat.VisitorsGrid, row, chat.vistorMenu), "no visitor menu")
        UI.Run(Sub() chat.ViewDetailsToolStripMenuItem.PerformClick())
        ' The details list's first item carries the visitor's name in its second column.
        Assert.Equal("Mona Menu", UI.Eval(Function() Opened(Of mivaRix.VisitorInfo)().lvDetails.Items(0).SubItems(1).Text))
        CloseAll(Of mivaRix.VisitorInfo)()
        ' The row is right-clicked again because choosing View Details closed the menu; Website
        ' Push below is clicked without a new right-click and acts on the same selected row.
        RightClick(chat.VisitorsGrid, RowOf(chat.VisitorsGrid, "sid", "h11-menu"), chat.vistorMenu)
        UI.Run(Sub() chat.FootprintsToolStripMenuItem.PerformClick())
        Opened(Of mivaRix.ShowFootprints)()
        CloseAll(Of mivaRix.ShowFootprints)()
        UI.Run(Sub() chat.WebsitePuchToolStripMenuItem.PerformClick())
        Opened(Of mivaRix.WebsitePush)()
        CloseAll(Of mivaRix.WebsitePush)()

        UI.Run(Sub() chat.UiTab1.SelectedTab = chat.UiTabPage1)
        Assert.True(UI.WaitFor(Function() RowOf(chat.GridOperators, "login", "bob") <> -1), "bob is not listed")
        Assert.True(RightClick(chat.GridOperators, RowOf(chat.GridOperators, "login", Session.OperatorLogin), chat.operatorMenu))
        ' Invite to Chat is disabled on the operator's own row and enabled on another operator's
        ' row, here bob's.
        Assert.False(UI.Eval(Function() chat.InviteToChatToolStripMenuItem.Enabled))
        Assert.True(RightClick(chat.GridOperators, RowOf(chat.GridOperators, "login", "bob"), chat.operatorMenu))
        Assert.True(UI.Eval(Function() chat.InviteToChatToolStripMenuItem.Enabled))
        UI.Run(Sub() chat.InviteToChatToolStripMenuItem.PerformClick())
        ' The invite window, the message window and the profile window all open addressed to bob,
        ' the row last right-clicked.
        Assert.Equal("bob", UI.Eval(Function() Opened(Of mivaRix.StartOperatorChat)().chattingwith.Text))
        UI.Run(Sub() chat.SendOfflineMessageToolStripMenuItem.PerformClick())
        Assert.Equal("bob", UI.Eval(Function() Opened(Of mivaRix.SendOperatorMessage)().TextBox1.Text))
        UI.Run(Sub() chat.ViewProfielToolStripMenuItem.PerformClick())
        Assert.Equal("bob", UI.Eval(Function() Opened(Of mivaRix.OperatorProfile)().lblLogin.Text))
        CloseAll(Of mivaRix.SendOperatorMessage)()
        CloseAll(Of mivaRix.OperatorProfile)()
        UI.Run(Sub()
                   ' formIsClosed is set to True only around closing StartOperatorChat and is put
                   ' back to False inside the same UI.Run.
                   mivaRix.common.formIsClosed = True
                   CloseAll(Of mivaRix.StartOperatorChat)()
                   mivaRix.common.formIsClosed = False
               End Sub)
    End Sub

    <Fact>
    Public Sub Session_TrayAndLogoutButtons()
        Dim chat = Session.Console()
        ' Logging out waits until every chat tab is closed: those of earlier tests go first.
        Session.CloseTabs(chat)
        Click(chat.btnMoveTray)
        Assert.False(UI.Eval(Function() chat.Visible))
        UI.Run(Sub() chat.ShowConsoleToolStripMenuItem.PerformClick())
        Assert.True(UI.Eval(Function() chat.Visible))
        ' Saying No to the question changes nothing.
        UI.Answer = DialogResult.No
        Try
            ' Each entry pairs an action that asks for confirmation with the text it is expected
            ' to ask. BeginInvoke below queues the action so the test can read the question while
            ' it is shown.
            For Each ask In {New Tuple(Of Action, String)(AddressOf chat.ExitToolStripMenuItem.PerformClick, "Are you sure you want to exit"),
                             New Tuple(Of Action, String)(AddressOf chat.btnClose_file.InvokeOnClick, "Are you sure, you want to log out"),
                             New Tuple(Of Action, String)(AddressOf chat.btnLogout.InvokeOnClick, "Are you sure, you want to log out")}
                UI.ClearMessages()
                UI.Run(Sub() chat.BeginInvoke(ask.Item1))
                Assert.True(UI.WaitFor(Function() UI.LastMessage() = ask.Item2, 10), "asked: " & UI.LastMessage())
                ' After a No answer the console must stay visible and the account id must still be
                ' set, meaning the operator is still logged in.
                Assert.True(UI.Eval(Function() chat.Visible) AndAlso mivaRix.common.m_id <> "")
            Next
            Session.Logout()
            ' A real logout removes the operator's session row, which makes Available return "".
            Assert.True(UI.WaitFor(Function() Available() = "", 10))
        Finally
            ' The default answer is put back to OK even when an assertion fails, so later tests
            ' are not answered No.
            UI.Answer = DialogResult.OK
        End Try
        ' A server that refuses the deletes still lets the operator log out.
        Session.Console()
        ' SIGNAL SQLSTATE '45000' makes MySQL fail every delete on adminsessions while the trigger
        ' exists; Session.Logout must still finish.
        Server.Query("create trigger refuse_delete before delete on adminsessions for each row signal sqlstate '45000'")
        Try
            Session.Logout()
        Finally
            Server.Query("drop trigger refuse_delete")
            ' The trigger made the logout's delete fail, so the session row is removed here by
            ' hand after the trigger is dropped.
            Server.Query("delete from adminsessions where mid = 1 and adminid = @p0", Session.OperatorLogin)
        End Try
    End Sub

    <Fact, Trait("Category", "EndsTheProgram")>
    Public Sub Exit_WithTheServerDown_StillEndsTheProgram()
        Dim chat = Session.Console()
        Session.CloseTabs(chat)
        ' The count is kept before the exit, so a message loop that ended earlier cannot satisfy
        ' the check below.
        Dim ended = UI.LoopsEnded
        Dim server = mivaRix.My.Settings.connString_Server
        ' Nothing answers on port 1.
        mivaRix.My.Settings("connString_Server") = New MySqlConnector.MySqlConnectionStringBuilder(server) With {.Port = 1}.ConnectionString
        ' Yes confirms the exit question; the exit is queued with BeginInvoke so the question can
        ' be answered while it is shown.
        UI.Answer = DialogResult.Yes
        Try
            UI.Run(Sub() chat.BeginInvoke(New Action(AddressOf chat.ExitToolStripMenuItem.PerformClick)))
            Assert.True(UI.WaitFor(Function() Application.OpenForms.Count = 0 AndAlso UI.LoopsEnded > ended, 20), "the program did not end: " & UI.LastMessage())
        Finally
            ' The stored server address and the default answer are restored even if the program
            ' did not end.
            mivaRix.My.Settings("connString_Server") = server
            UI.Answer = DialogResult.OK
        End Try
    End Sub

    <Fact>
    Public Sub SmallJoins_LogsGeoMapLoginKeysAndExportButton()
        Dim chat = Session.Console()
        ' The Logs tab is filled at start with today's events (the login is one).
        Assert.True(UI.Eval(Function() chat.GridEventlogs.RowCount) > 0, "no events listed")
        ' The export button opens its menu.
        UI.Run(Sub()
                   chat.UiTab1.SelectedTab = chat.UiTabPage5
                   ' The export button is enabled by hand so that PerformButtonClick is not
                   ' ignored when no log is chosen; the test expects the click to drop down its
                   ' menu.
                   chat.ToolStripEportLog.Enabled = True
                   chat.ToolStripEportLog.PerformButtonClick()
               End Sub)
        Assert.True(UI.Eval(Function() chat.ToolStripEportLog.DropDown.Visible), "no export menu")
        UI.Run(Sub() chat.ToolStripEportLog.HideDropDown())
        ' The Geo Location tab shows the map page from the server; a double click on its header opens the large one,
        ' which lists a visitor now on the site.
        Assert.True(UI.Eval(Function() chat.UiTab1.TabPages.Contains(chat.UiTabPage3)), "no Geo Location tab")
        Assert.Contains("<th>Latitude</th>", UI.Eval(Function() chat.geoBrowser.DocumentText))
        Server.Visitor("geo-greta", "arrive", "Greta")
        UI.Run(Sub()
                   chat.UiTab1.SelectedTab = chat.UiTabPage3
                   ' A double click at (5,5) is raised on the tab control itself, near its header,
                   ' through the protected OnMouseDoubleClick.
                   GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(chat.UiTab1, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
               End Sub)
        Dim map = Opened(Of mivaRix.ViewMyMap)()
        ' While the large map is open, the small Geo Location page stays disabled; it is enabled
        ' and shown again once the map closes.
        Assert.False(UI.Eval(Function() chat.UiTabPage3.Enabled))
        Assert.True(UI.WaitFor(Function() map.groBrowserLarge.DocumentText.Contains("<td>Greta</td>"), 10), "visitor not on the map")
        Assert.Contains("geolocation/index.php", UI.Eval(Function() map.groBrowserLarge.Url.AbsoluteUri))
        ' Reload Map loads the page again: a visitor who arrived since is on it.
        Server.Visitor("geo-gus", "arrive", "Gus")
        UI.Run(Sub() map.ToolStripButton2.PerformClick())
        Assert.True(UI.WaitFor(Function() map.groBrowserLarge.DocumentText.Contains("<td>Gus</td>"), 10), "the map was not loaded again")
        UI.Run(Sub() map.Close())
        Assert.True(UI.Eval(Function() chat.UiTabPage3.Enabled AndAlso chat.geoBrowser.Visible))
        ' Ctrl+Backspace in the login boxes is swallowed.
        Dim login = UI.Eval(Function() New mivaRix.Login())
        For Each box In {login.txtusername, login.txtoplogin, login.txtoppass}
            Dim e As New KeyEventArgs(Keys.Back Or Keys.Control)
            UI.Run(Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {e}))
            ' A box that swallows Ctrl+Backspace sets SuppressKeyPress in its KeyDown handler; the
            ' box's Name labels the failure.
            Assert.True(e.SuppressKeyPress, box.Name)
        Next
    End Sub
End Class
