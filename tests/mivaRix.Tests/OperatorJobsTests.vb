Imports System.Reflection
Imports System.Data.SqlServerCe
Imports DevExpress.XtraTab

''' <summary>
''' Operators among themselves: operator chat, past conversations, offline messages to an
''' operator, chat transfers both ways, and the operators of a department.
''' </summary>
Public Class OperatorJobsTests
    ''' <summary>
    ''' Bob is the second operator in every test here. The logged-in operator is assumed to be a
    ''' different one.
    ''' </summary>
    Private Const Other As String = "bob"

    ''' <summary>Bob's console is logged in, as far as the server can tell.</summary>
    Private Shared Sub OtherOnline(Optional available As Integer = 1)
        ' Deleting and then inserting leaves exactly one session row for bob, with both times set
        ' to now. available defaults to 1. The transfer helper passes other values to test the
        ' refusals.
        Server.Query("delete from adminsessions where mid = 1 and adminid = @p0; insert into adminsessions set mid = 1, adminid = @p0, intime = UNIX_TIMESTAMP(), usertime = UNIX_TIMESTAMP(), available = @p1, inchat = 1, randomkey = 'other'", Other, available)
    End Sub

    ''' <summary>Clicks a cell of a Janus grid's record row as the mouse would.</summary>
    Private Shared Sub ClickCell(grid As Janus.Windows.GridEX.GridEX, row As Integer, column As String)
        UI.Run(Sub()
                   ' A GridEX is driven through the first DataGridView among its child controls.
                   Dim dgv = grid.Controls.OfType(Of DataGridView)().First()
                   Dim col = dgv.Columns(column).Index
                   ' GetCellDisplayRectangle with cutOverflow False gives the cell's on-screen
                   ' area. It is empty when the row is scrolled out of view, so the row must be
                   ' visible.
                   Dim r = dgv.GetCellDisplayRectangle(col, row, False)
                   ' The cursor is moved 3 pixels inside the cell first, so any handler that reads
                   ' Cursor.Position finds a point in that cell.
                   Cursor.Position = dgv.PointToScreen(New Point(r.X + 3, r.Y + 3))
                   ' OnCellClick is protected, so it is invoked through reflection with the cell's
                   ' column and row.
                   GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dgv, {New DataGridViewCellEventArgs(col, row)})
               End Sub)
    End Sub

    ''' <summary>Answers the save dialog that the action opens with the given file.</summary>
    Private Shared Sub SaveAs(open As Action, file As String)
        ' The action is queued on the Chat form with BeginInvoke, so UI.Run returns while the
        ' modal save dialog is open.
        UI.Run(Sub() UI.Forms.Chat.BeginInvoke(open))
        Dim dialog As Form = Nothing
        Assert.True(UI.WaitFor(Function()
                                   ' The dialog is taken to be the first visible form whose type
                                   ' lives in System.Windows.Forms and is not the message box
                                   ' form. The application's own forms live in other namespaces.
                                   dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Namespace = "System.Windows.Forms" AndAlso f.GetType().Name <> "MessageBoxForm")
                                   Return dialog IsNot Nothing
                               End Function, 20), "no save dialog")
        ' Mono's own dialog: the file name box is the combo box that does not list file types.
        UI.Run(Sub()
                   Dim all As New List(Of Control)
                   ' This depth-first walk collects the dialog and every nested control into one
                   ' list.
                   Dim walk As Action(Of Control) = Sub(c)
                                                        all.Add(c)
                                                        For Each x As Control In c.Controls
                                                            walk(x)
                                                        Next
                                                    End Sub
                   walk(dialog)
                   ' Requiring the exact ComboBox type skips subclasses. The combo whose text
                   ' contains "files" is the file-type filter, so it is skipped as well.
                   all.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("files")).Text = file
                   all.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub OperatorChat_IncomingLineOpensTheWindowAndTheReplyGoesBack()
        ' Bob must look online before the console starts, or the operator chat would treat him as
        ' offline.
        OtherOnline()
        Dim console = Session.Console()
        UI.Run(Sub()
                   ' Leftover StartOperatorChat windows are closed while formIsClosed is True. The
                   ' flag is then lowered and removeOperator runs for bob, so the window found
                   ' below is one opened by the new line.
                   mivaRix.common.formIsClosed = True
                   For Each f In Application.OpenForms.OfType(Of mivaRix.StartOperatorChat)().ToList()
                       f.Close()
                   Next
                   mivaRix.common.formIsClosed = False
                   mivaRix.common.removeOperator(Other)
               End Sub)
        ' Lines in both directions involving bob are cleared, so only lines written by this test
        ' are seen.
        Server.Query("delete from imsg where mid = 1 and (`from` = @p0 or `to` = @p0)", Other)
        ' As bob's console writes a line for alice.
        Server.Query("insert into imsg set mid = 1, `to` = @p0, `from` = @p1, datestamp = UNIX_TIMESTAMP(), message = @p2", Session.OperatorLogin, Other, "Are you free at 3?")
        ' The window is identified by chattingwith showing bob's login.
        Dim chat = Opened(Of mivaRix.StartOperatorChat)(Function(f) f.chattingwith.Text = Other)
        Assert.True(UI.WaitFor(Function() chat.startChat.DocumentText.Contains("Are you free at 3?")), "line not shown")
        ' Bob's full name must appear in either the title or the document.
        Assert.Contains("Bob Baker", UI.Eval(Function() chat.Text & chat.startChat.DocumentText))
        ' The line is handed over once, and a later one shows in the same window.
        Assert.True(UI.WaitFor(Function() Server.Query("select id from imsg where mid = 1 and `from` = @p0", Other).Rows.Count = 0), "line not taken")
        ' Alice's own line for bob, written between two of his, stays for bob's console to take.
        Server.Query("insert into imsg set mid = 1, `to` = @p0, `from` = @p1, datestamp = UNIX_TIMESTAMP(), message = @p2; insert into imsg set mid = 1, `to` = @p1, `from` = @p0, datestamp = UNIX_TIMESTAMP(), message = 'Which room?'; insert into imsg set mid = 1, `to` = @p0, `from` = @p1, datestamp = UNIX_TIMESTAMP(), message = 'Or at 5?'", Session.OperatorLogin, Other, "Or at 4?")
        ' Both conditions are polled together. Or at 4? must be shown, and no row from bob may
        ' remain, which means Or at 5? was taken as well.
        Assert.True(UI.WaitFor(Function() chat.startChat.DocumentText.Contains("Or at 4?") AndAlso Server.Query("select id from imsg where mid = 1 and `from` = @p0", Other).Rows.Count = 0), "second line not shown")
        ' The line addressed to bob must still be there exactly once. It must not have been
        ' consumed with bob's lines.
        Assert.Equal(1, Server.Query("select id from imsg where mid = 1 and `to` = @p0 and message = 'Which room?'", Other).Rows.Count)
        ' There must still be exactly one window for bob, so the later lines reused the first one.
        Assert.Equal(1, UI.Eval(Function() Application.OpenForms.OfType(Of mivaRix.StartOperatorChat)().Count(Function(f) f.chattingwith.Text = Other)))

        UI.Run(Sub()
                   chat.opchat.Text = "Yes, see you"
                   ' SimpleButton1 sends the text in opchat.
                   chat.SimpleButton1.PerformClick()
               End Sub)
        ' The reply must be stored exactly once, from this operator to bob.
        Assert.True(UI.WaitFor(Function() Server.Query("select id from imsg where mid = 1 and `from` = @p0 and `to` = @p1 and message = 'Yes, see you'", Session.OperatorLogin, Other).Rows.Count = 1), "reply not written for bob")
        Assert.Contains("Yes, see you", UI.Eval(Function() chat.startChat.DocumentText))
        ' The local store keeps today's lines under the date that system_date("short", "") gives.
        ' Each row is turned into "from:message", for example bob:Or at 4?.
        Dim kept = LocalQuery("select opfrom, message from operators where dated = @p0 and (opfrom = @p1 or opto = @p1) order by id", mivaRix.common.system_date("short", ""), Other).Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1)).ToList()
        Assert.Contains("bob:Are you free at 3?", kept)
        Assert.Contains("bob:Or at 4?", kept)
        Assert.Contains(Session.OperatorLogin & ":Yes, see you", kept)
        ' Bob goes offline: the window says so and keeps the next line back.
        Server.Query("update adminsessions set available = 0, inchat = 0 where mid = 1 and adminid = @p0", Other)
        ' Marking bob's session unavailable must make the window say he left.
        Assert.True(UI.WaitFor(Function() chat.lblreconnect.Text = "Operator '" & Other & "' has left the conversation."), "not told")
        UI.ClearMessages()
        UI.Run(Sub()
                   chat.opchat.Text = "Hello?"
                   chat.SimpleButton1.PerformClick()
               End Sub)
        ' A send while bob is offline must be refused with this message.
        Assert.Equal("Unable to send message. Operator '" & Other & "' is currently offline.", UI.LastMessage())
        ' Bob is put back online and the queue cleared, for the tests that follow.
        OtherOnline()
        Server.Query("delete from imsg where mid = 1 and (`from` = @p0 or `to` = @p0)", Other)
    End Sub

    <Fact>
    Public Sub OperatorConversation_ListsViewsMailsExportsAndRemovesADay()
        ' Carl is only a conversation partner in the local store. No server account is needed.
        Const partner = "ta_carl", day = "01-02-2025"
        Dim console = Session.Console()
        ' The current Unix time, as text, fills the timed column of the inserted rows.
        Dim stamp = mivaRix.common.GetUnixTimestamp().ToString()
        ' Earlier rows with Carl are removed, so the grid lookup finds only this test's day.
        LocalQuery("delete from operators where opfrom = @p0 or opto = @p0", partner)
        ' As StartOperatorChat keeps a conversation.
        LocalQuery("insert into operators (opfrom, opto, message, dated, timed, sendfrom, opfromfullname) values (@p0, @p1, 'Lunch today?', @p2, @p3, @p0, 'Me')", Session.OperatorLogin, partner, day, stamp)
        ' One line in each direction on the same day forms one listed conversation.
        LocalQuery("insert into operators (opfrom, opto, message, dated, timed, sendfrom, opfromfullname) values (@p1, @p0, 'Sure, at noon', @p2, @p3, @p1, 'Carl')", Session.OperatorLogin, partner, day, stamp)
        UI.Run(Sub() console.btnOperatorConversation.InvokeOnClick())
        Dim list = Opened(Of mivaRix.OperatorConversation)()
        Dim grid = list.GridOPConversation
        ' RowOf gives -1 when no row matches, which the removal check below relies on.
        Dim row = RowOf(grid, "opto", partner)
        Assert.True(row >= 0, "conversation not listed")

        ClickCell(grid, row, "viewrecord")
        ' The thread window is matched by its TextBox1 holding the partner's login.
        Dim thread = Opened(Of mivaRix.ViewOPChatThread)(Function(f) f.TextBox1.Text = partner)
        Assert.Contains("Lunch today?", UI.Eval(Function() thread.webbOPThread.DocumentText))
        Assert.Contains("Sure, at noon", UI.Eval(Function() thread.webbOPThread.DocumentText))
        UI.ClearMessages()
        UI.Run(Sub()
                   ' btnEmail comes first so the address and subject can be filled in. Send with &
                   ' in the subject must be refused before any mail is sent.
                   thread.btnEmail.PerformClick()
                   thread.txtemailaddress.Text = "boss@example.org"
                   thread.txtsubject.Text = "Lunch & more"
                   thread.btnSend.PerformClick()
               End Sub)
        Assert.Equal("Special characters '&' and '#' are not allowed in subject line", UI.LastMessage())
        UI.Run(Sub()
                   thread.txtsubject.Text = "Lunch"
                   thread.btnSend.PerformClick()
               End Sub)
        ' Sending completes asynchronously, so the test waits for the confirmation naming the
        ' address.
        Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Mail has been sent to boss@example.org."), "mail: " & UI.LastMessage())
        UI.Run(Sub() thread.Close())

        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "ta-conversation.html")
        ' The old file is deleted first, so a stale export cannot satisfy the content check.
        IO.File.Delete(file)
        ' The export cell opens a save dialog, and SaveAs answers it with this path.
        SaveAs(Sub() ClickCell(grid, row, "export"), file)
        Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Conversation has been successfully exported"))
        Assert.Contains("Sure, at noon", IO.File.ReadAllText(file))

        ' UI.Answer is set to Yes so the removal confirmation is accepted. The Finally block
        ' restores OK whatever happens.
        UI.Answer = DialogResult.Yes
        Try
            ClickCell(grid, row, "removed")
        Finally
            UI.Answer = DialogResult.OK
        End Try
        Assert.Equal(-1, RowOf(grid, "opto", partner))
        ' Removal must clear the grid row and every local row with Carl.
        Assert.Equal(0, LocalQuery("select id from operators where opfrom = @p0 or opto = @p0", partner).Rows.Count)
        ' A day on which only Carl wrote is listed too.
        LocalQuery("insert into operators (opfrom, opto, message, dated, timed, sendfrom, opfromfullname) values (@p0, @p1, 'Lunch today?', @p2, @p3, @p0, 'Me')", Session.OperatorLogin, partner, day, stamp)
        ' A second day holds only a line written by Carl to this operator.
        LocalQuery("insert into operators (opfrom, opto, message, dated, timed, sendfrom, opfromfullname) values (@p1, @p0, 'Are you in?', '01-03-2025', @p2, @p1, 'Carl')", Session.OperatorLogin, partner, stamp)
        ' loadConversations is called directly to refresh the grid after the inserts.
        UI.Run(Sub() list.loadConversations())
        Assert.True(RowOf(grid, "dated", "01-03-2025") >= 0, "the day only Carl wrote is not listed")
        LocalQuery("delete from operators where opfrom = @p0 or opto = @p0", partner)
        UI.Run(Sub() list.Close())
    End Sub
    <Fact>
    Public Sub OfflineMessage_IsStoredForTheOtherOperator()
        Dim console = Session.Console()
        ' Bob must be listed before his row can be selected.
        Assert.True(UI.WaitFor(Function() RowOf(console.GridOperators, "login", Other) >= 0), "bob is not listed")
        Server.Query("delete from offlinemessage where mid = 1 and adminid = @p0", Other)
        UI.Run(Sub()
                   ' Selecting bob's row first makes the menu item address him.
                   console.GridOperators.Row = RowOf(console.GridOperators, "login", Other)
                   console.SendOfflineMessageToolStripMenuItem.PerformClick()
               End Sub)
        Dim form = Opened(Of mivaRix.SendOperatorMessage)()
        UI.ClearMessages()
        UI.Run(Sub()
                   ' A subject of a single space counts as empty.
                   form.txtsubject.Text = " "
                   form.btnSend.PerformClick()
               End Sub)
        Assert.Equal("Please enter subject line", UI.LastMessage())
        UI.Run(Sub()
                   form.txtsubject.Text = "Shift change"
                   form.btnSend.PerformClick()
               End Sub)
        Assert.Equal("Message body cannot be blank", UI.LastMessage())
        UI.Run(Sub()
                   ' The line break in the body must be stored as <br>.
                   form.txtMsg.Text = "Can you take" & Environment.NewLine & "my Friday?"
                   form.btnSend.PerformClick()
               End Sub)
        ' Success shows the confirmation and closes the form, so both are awaited.
        Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Message has been sent." AndAlso form.IsDisposed), "reply: " & UI.LastMessage())
        Dim stored = Server.Query("select subject, message from offlinemessage where mid = 1 and adminid = @p0", Other)
        Assert.Equal("Shift change", stored.Rows(0)(0))
        Assert.Equal("Can you take<br>my Friday?", stored.Rows(0)(1))
        Server.Query("delete from offlinemessage where mid = 1 and adminid = @p0", Other)
    End Sub

    ''' <summary>Transfers the selected chat to bob through the Transfer button; returns the reply shown.</summary>
    Private Shared Function TransferToOther(console As mivaRix.Chat, available As Integer) As String
        ' Bob is set available first so the dialog offers him.
        OtherOnline()
        ' The Transfer click is queued with BeginInvoke, so UI.Run returns while the dialog is
        ' open.
        UI.Run(Sub() console.BeginInvoke(New Action(AddressOf console.btnTransfer.PerformClick)))
        Dim dialog = Opened(Of mivaRix.TransferChat)()
        UI.ClearMessages()
        ' Transfer with no operator selected must be refused.
        UI.Run(Sub() dialog.transBtn.PerformClick())
        Assert.Equal("Please select operator from above list", UI.LastMessage())
        Dim grid = dialog.GridTransfer
        Assert.True(UI.WaitFor(Function() RowOf(grid, "login", Other) >= 0), "bob is not offered")
        UI.Run(Sub()
                   grid.Row = RowOf(grid, "login", Other)
                   Dim dgv = grid.Controls.OfType(Of DataGridView)().First()
                   Dim r = dgv.GetCellDisplayRectangle(0, grid.Row, False)
                   ' Setting Row alone is followed by a left mouse-up 2 pixels inside that row's
                   ' first cell, sent through reflection, as a real click would be.
                   GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0)})
                   ' Index 0 picks the first department, which must be Support.
                   dialog.selectDepartment.SelectedIndex = 0
               End Sub)
        Assert.Equal("Support", UI.Eval(Function() dialog.whichDep.Text))
        ' What bob's console tells the server meanwhile: away, gone, or still there.
        If available < 0 Then
            ' A negative value removes bob's session entirely. The other values go into available,
            ' where 2 and 1 give the away and success replies asserted by the caller.
            Server.Query("delete from adminsessions where mid = 1 and adminid = @p0", Other)
        Else
            OtherOnline(available)
        End If
        UI.ClearMessages()
        UI.Run(Sub() dialog.transBtn.PerformClick())
        ' The dialog must hide, and some reply must be shown, before the text is returned.
        Assert.True(UI.WaitFor(Function() Not dialog.Visible AndAlso UI.LastMessage() <> ""), "dialog still open")
        Return UI.LastMessage()
    End Function

    <Fact>
    Public Sub Transfer_SaysWhyNotOrClosesTheTabAndKeepsTheTranscript()
        Const sid = "ta-tom"
        Dim console = Session.Console()
        Session.Chatting(sid, "Tom")
        UI.Run(Sub()
                   console.rtb.Text = "Let me look"
                   console.sendBtn.PerformClick()
               End Sub)
        ' A line is sent first, so the chat has a transcript to keep.
        Assert.True(UI.WaitFor(Function() Server.Query("select id from chatmessages where mid = 1 and sid = @p0 and message like '%Let me look%'", sid).Rows.Count > 0), "line not sent")

        ' The order matters. The two refusals must leave the tab open, and only the last call
        ' transfers the chat.
        Assert.Equal("Chat can not transfer when operator Away", TransferToOther(console, 2))
        Assert.Equal("Chat can not transfer when operator Offline", TransferToOther(console, -1))
        Assert.NotNull(UI.Eval(Function() Page(console, sid)))
        Assert.Equal("chat successfully transferred to '" & Other & "'", TransferToOther(console, 1))
        ' After a transfer, the tab's Tooltip becomes chatisclosed.
        Assert.Equal("chatisclosed", UI.Eval(Function() Page(console, sid).Tooltip))
        Dim row = Server.Query("select status, adminid from usersessions where mid = 1 and sid = @p0", sid)
        ' The status is compared with the spelling the server stores, and adminid must now be bob.
        Assert.Equal("Chat Transfered", row.Rows(0)(0))
        Assert.Equal(Other, row.Rows(0)(1))
        ' The transfer must leave exactly one local archive entry for Tom.
        Assert.Equal(1, LocalQuery("select pid from archive where name = 'Tom'").Rows.Count)
        ' The transfer row and the visitor are removed for later tests.
        Server.Query("delete from transferchat where mid = 1 and sid = @p0", sid)
        Server.Visitor(sid, "leave")
    End Sub

    <Fact>
    Public Sub TransferredChat_ArrivesAsATransferTabWithItsAlert()
        Dim console = Session.Console()
        Const v = "Rita"
        Dim sid = "ta-" & v.ToLower()
        Server.Visitor(sid, "arrive", v, "")
        ' What another console's transfer leaves on the server for this operator.
        Server.Query("delete from transferchat where mid = 1 and sid = @p0; insert into transferchat set mid = 1, sid = @p0, opfrom = @p1, opto = @p2, department = 'Support', trans = @p3, dated = UNIX_TIMESTAMP()", sid, Other, Session.OperatorLogin, "<p>" & v & ": I need a refund</p>")
        ' The id of the new transfer row links usersessions to it and names the transcript file.
        Dim id = CInt(Server.Query("select id from transferchat where mid = 1 and sid = @p0", sid).Rows(0)(0))
        Server.Query("update usersessions set status = 'Chat Transfered', adminid = @p1, transferred = @p2 where mid = 1 and sid = @p0", sid, Session.OperatorLogin, id)
        ' The console must open a tab for the sid whose Tooltip is transfer.
        Assert.True(UI.WaitFor(Function() Page(console, sid) IsNot Nothing AndAlso Page(console, sid).Tooltip = "transfer"), v & ": no transfer tab")
        Assert.True(TypeOf UI.Eval(Function() Page(console, sid).Controls("chat" & sid)) Is mivaRix.CreateChat)
        ' The console must delete the transfer row once it takes the chat.
        Assert.True(UI.WaitFor(Function() Server.Query("select id from transferchat where id = @p0", id).Rows.Count = 0))
        ' The status must change to Chatting followed by this operator's login in quotes.
        Assert.Equal("Chatting """ & Session.OperatorLogin & """", Server.Query("select status from usersessions where mid = 1 and sid = @p0", sid).Rows(0)(0))
        ' The transcript carried in trans is written to the Transfer folder under op_path, with
        ' the transfer id as the file name.
        Assert.Contains("I need a refund", IO.File.ReadAllText(mivaRix.common.op_path & "\Transfer\" & id))
        ' The alert's View button brings up that tab.
        Dim alert = Opened(Of mivaRix.notificationAlert)(Function(a) a.lblName.Text = v)
        Assert.Contains(Other, UI.Eval(Function() alert.Label1.Text))
        UI.Run(Sub()
                   ' Tab 0 is selected first, so the check afterwards shows that View switched to
                   ' the transferred tab.
                   console.chattab.SelectedTabPageIndex = 0
                   alert.btnView.PerformClick()
               End Sub)
        Assert.Equal(sid, UI.Eval(Function() console.chattab.SelectedTabPage.Name))
    End Sub

    <Fact>
    Public Sub DepartmentButton_ListsTheOperatorsOfThatDepartment()
        Dim console = Session.Console()
        UI.Run(Sub()
                   ' The bottom panel is opened and switched to UiTabPage4, where the departments
                   ' grid is.
                   console.btnvsBottom.InvokeOnClick()
                   console.UiTab1.SelectedTab = console.UiTabPage4
               End Sub)
        Assert.True(UI.WaitFor(Function() RowOf(console.GridDepartments, "name", "Support") >= 0), "no departments")
        Dim d = "Support"
        ' ClickCell is queued with BeginInvoke, so the call returns while the list window is
        ' opening.
        UI.Run(Sub() console.BeginInvoke(New Action(Sub() ClickCell(console.GridDepartments, RowOf(console.GridDepartments, "name", d), "operators"))))
        Dim list = Opened(Of mivaRix.OpsDepList)()
        Assert.Equal("Operator List - Department (" & d & ")", UI.Eval(Function() list.Text))
        Assert.True(RowOf(list.GridOpDepList, "login", Session.OperatorLogin) >= 0)
        ' With d fixed to Support the expected value is True, so bob must appear in that
        ' department's list.
        Assert.Equal(d = "Support", RowOf(list.GridOpDepList, "login", Other) >= 0)
        UI.Run(Sub() list.Close())
    End Sub
End Class
