Imports System.Reflection
Imports System.Data.SqlServerCe
Imports DevExpress.XtraTab

''' <summary>Archives, removing by date, event log, offline-message lists, reports, reference chat.</summary>
Public Class RecordsJobsTests
    ''' <summary>
    ''' Every reflection lookup in this class uses these flags to reach members that are not public:
    ''' protected handlers such as OnCellDoubleClick and OnKeyDown, and private fields of the dialog
    ''' classes. Public members are not found with them.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>Double-clicks the row, or clicks its link cell ("remove"), as the operator would.</summary>
    Private Shared Sub ClickRow(grid As Janus.Windows.GridEX.GridEX, row As Integer, Optional link As String = Nothing)
        ' The GridEX keeps its rows in an inner DataGridView, and the first child of that type
        ' gets the protected handler. A double-click uses column 0. A link click uses the index of
        ' the named column in RootTable. First throws if the grid has no such child.
        UI.Run(Sub() GetType(DataGridView).GetMethod(If(link Is Nothing, "OnCellDoubleClick", "OnCellClick"), Flags).Invoke(grid.Controls.OfType(Of DataGridView)().First(),
                   {New DataGridViewCellEventArgs(If(link Is Nothing, 0, grid.RootTable.Columns(link).Index), row)}))
    End Sub

    ''' <summary>Runs the action with the message boxes answered Yes (a confirmation).</summary>
    Private Shared Sub Confirmed(action As Action)
        ' Message boxes shown while the action runs return Yes. The Finally puts OK back even when
        ' an assertion inside throws, so a failed test cannot leave later tests confirming every
        ' question.
        UI.Answer = DialogResult.Yes
        Try
            action()
        Finally
            UI.Answer = DialogResult.OK
        End Try
    End Sub

    ''' <summary>
    ''' The text is set and the key raised in one UI.Run, so the text is in place when the handler
    ''' runs. The Enter key goes through Control.OnKeyDown on the inner TextBox, so the strip box's
    ''' KeyDown handlers react as they would to a typed key.
    ''' </summary>
    Private Shared Sub PressEnter(box As ToolStripTextBox, text As String)
        UI.Run(Sub()
                   box.Text = text
                   GetType(Control).GetMethod("OnKeyDown", Flags).Invoke(box.TextBox, {New KeyEventArgs(Keys.Enter)})
               End Sub)
    End Sub

    ''' <summary>On the UI thread right before a click that opens a file dialog: the dialog gets
    ''' this file name and file type as the operator would type and pick them.</summary>
    Private Shared Sub AnswerFileDialog(fileName As String, Optional filterIndex As Integer = 1)
        ' A file dialog is modal and blocks the code that opened it. A Windows Forms timer still
        ' ticks on the message loop the dialog pumps, so it can fill in the dialog from outside.
        ' It must be started before the click, which is why callers put both in one UI.Run.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' The dialog is found by its type name. Until it is open the tick
                               ' just returns, and the timer tries again 200 ms later.
                               Dim form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
                               If form Is Nothing Then Return
                               ' The timer is stopped before the dialog is touched, so a later
                               ' tick cannot fill in the same or a following dialog a second time.
                               t.Stop()
                               ' The private "owner" field of the dialog form leads back to the
                               ' FileDialog, and that object holds the combo boxes and the button
                               ' handler used next.
                               Dim fd = CType(form.GetType().GetField("owner", Flags).GetValue(form), FileDialog)
                               ' filterIndex counts from 1, like FileDialog.FilterIndex, while the
                               ' combo box counts from 0. A filterIndex of 2 selects item 1, the
                               ' second file type. The type is set before the name.
                               CType(GetType(FileDialog).GetField("fileTypeComboBox", Flags).GetValue(fd), ComboBox).SelectedIndex = filterIndex - 1
                               CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(fd), ComboBox).Text = fileName
                               ' Invoking the open/save button handler accepts the dialog with the
                               ' typed name, just as a click on the button would.
                               GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Flags).Invoke(fd, {Nothing, EventArgs.Empty})
                           End Sub
        t.Start()
    End Sub

    ''' <summary>A visitor comes and is listed (so the console keeps the visitor's details).</summary>
    Private Shared Function Arrive(sid As String, name As String) As mivaRix.Chat
        ' The visitor's e-mail is the first word of the name, lower-cased, before a fixed domain.
        ' This is what the archive search later finds by its beginning.
        Server.Visitor(sid, "arrive", name, name.Split(" "c)(0).ToLower() & "@example.org")
        Dim chat = Session.Console()
        ' The database row can appear only after the console has handled the arrival, so the query
        ' is polled. The assertion message names the failure if the row never shows.
        Assert.True(UI.WaitFor(Function() LocalQuery("select sid from visitors where sid = @p0", sid).Rows.Count > 0), "visitor not listed")
        Return chat
    End Function

    ''' <summary>A finished chat saved as the console saves it when the chat ends; returns the pid.</summary>
    Private Shared Function Archive(sid As String, name As String, html As String) As String
        ' The transcript is saved on the UI thread, as the console does. The pid is read back as
        ' the highest pid for that name, so repeated archives of one name return the newest.
        ' Rows(0) throws if nothing was saved.
        UI.Run(Sub() mivaRix.common.addTranscripts(html, sid))
        Return CStr(LocalQuery("select pid from archive where name = @p0 order by pid desc", name).Rows(0)(0))
    End Function

    <Fact>
    Public Sub ArchiveTab_DateSearchOpenSaveAndRemove()
        Dim chat = Arrive("tb-arch", "Rita Record")
        Dim pid = Archive("tb-arch", "Rita Record", "<html><body><b>Rita:</b> Where&nbsp;is my parcel?<br>" & vbLf & "<b>alice:</b> On its way.</body></html>")

        ' Another day shows nothing; Today lists the new archive; a search finds it by e-mail.
        UI.Run(Sub() chat.archiveCalender.Value = Date.Today.AddDays(-3))
        Assert.Equal("0 Archive Found", UI.Eval(Function() chat.ToolStripLabel1.Text))
        UI.Run(Sub() chat.ToolStripTodayArchive.PerformClick())
        ' RowOf returns -1 when no row of the grid has that value in the named column.
        Assert.NotEqual(-1, RowOf(chat.GridArchive, "pid", pid))
        ' The width check catches a search box that is collapsed to nothing and so cannot be typed
        ' into.
        Assert.True(UI.Eval(Function() chat.ToolStripSearchArchieve.TextBox.Width) >= 100, "the search box cannot be seen")
        ' The search term is only the start of the e-mail built in Arrive, so the search has to
        ' match part of the address. Exactly one row must remain.
        PressEnter(chat.ToolStripSearchArchieve, "rita@example")
        Assert.Equal(1, UI.Eval(Function() chat.GridArchive.RowCount))
        ClickRow(chat.GridArchive, 0)
        Dim view = UI.OpenForm(Of mivaRix.ArchiveVisitor)()
        Assert.Equal("Visitor Archive - 'Rita Record'", UI.Eval(Function() view.Text))
        ' The WebBrowser loads its document asynchronously, so the content is polled rather than
        ' read at once.
        Assert.True(UI.WaitFor(Function() CType(view.Controls.Find("webbArchive", True)(0), WebBrowser).DocumentText.Contains("On its way.")), "transcript not shown")

        ' Save as html keeps the page; as txt gives the text without tags.
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "tb-save-" & Now.Ticks)).FullName
        ' kind is both the dialog's file-type index and the choice of extension: 1 gives html and
        ' 2 gives txt.
        For Each kind In {1, 2}
            Dim file = IO.Path.Combine(dir, "rita." & If(kind = 1, "html", "txt"))
            ' Messages are cleared first, so LastMessage can only come from this save.
            UI.ClearMessages()
            UI.Run(Sub()
                       AnswerFileDialog(file, kind)
                       view.SimpleButton2.PerformClick()
                   End Sub)
            Assert.Equal("Your archive saved successfully.", UI.LastMessage())
            Dim saved = IO.File.ReadAllText(file)
            If kind = 1 Then Assert.Contains("<b>Rita:</b> Where&nbsp;is my parcel?", saved)
            ' In the text form the tags are gone, &nbsp; has become a plain space, and <br> with
            ' the newline after it gives one line break. Carriage returns are removed so that
            ' either line ending passes.
            If kind = 2 Then Assert.Equal("Rita: Where is my parcel?" & vbLf & "alice: On its way.", saved.Replace(vbCr, "").Trim())
        Next
        IO.Directory.Delete(dir, True)

        ' The remove link asks first (not confirmed: kept); confirmed, row, file and the tab's line go.
        ClickRow(view.GridArchiveView, 0, "remove")
        ' The first remove click runs with the default answer OK, not Yes, so the archive row must
        ' still be there.
        Assert.Equal(1, LocalQuery("select pid from archive where pid = @p0", pid).Rows.Count)
        Confirmed(Sub() ClickRow(view.GridArchiveView, 0, "remove"))
        Assert.Equal(0, LocalQuery("select pid from archive where pid = @p0", pid).Rows.Count)
        ' The transcript file is named by the pid under op_path; the folder name is spelled as the
        ' code spells it.
        Assert.False(IO.File.Exists(mivaRix.common.op_path & "\Transcipts\" & pid))
        ' The console's own archive grid must drop the row too, not only the window that removed
        ' it.
        Assert.Equal(-1, RowOf(chat.GridArchive, "pid", pid))
        Assert.Equal(1, LocalQuery("select dates from eventlogs where messages = 'Archive remove for: Rita Record'").Rows.Count)
        UI.Run(Sub() view.Close())
    End Sub

    <Fact>
    Public Sub ArchiveEmail_SendsTheTranscriptThroughTheServer()
        Dim chat = Arrive("tb-mail", "Mia Mail")
        Dim pid = Archive("tb-mail", "Mia Mail", "<html><body><b>Mia:</b> Send me this chat please.</body></html>")
        ' Sending mail goes through the server, so the test waits for common.internetCurrentStatus
        ' before it opens anything.
        Assert.True(UI.WaitFor(Function() mivaRix.common.internetCurrentStatus), "offline")
        UI.Run(Sub()
                   ' The view is built directly from name, address, pid and an empty last
                   ' argument. SimpleButton3 on it opens the mail window.
                   Dim view As New mivaRix.ArchiveVisitor("Mia Mail", "192.0.2.55", pid, "")
                   view.Show()
                   view.SimpleButton3.PerformClick()
               End Sub)
        Dim mail = UI.OpenForm(Of mivaRix.MailTranscripts)()
        ' A harmless mistake: a wrong address is refused before anything is sent.
        UI.ClearMessages()
        UI.Run(Sub()
                   mail.txttrans.Text = "abc"
                   mail.btnSend.PerformClick()
               End Sub)
        ' The address is rejected with a message, and the window stays open for the second try
        ' below.
        Assert.Equal("Please enter valid email address", UI.LastMessage())

        ' The stand-in server keeps its mail in stubs/server/bin/Debug/net48/data/outbox.
        Dim outbox = AppDomain.CurrentDomain.BaseDirectory
        ' Each pass moves up one directory level from the test's base folder, until it reaches the
        ' folder that holds "stubs".
        Do Until IO.Directory.Exists(IO.Path.Combine(outbox, "stubs"))
            outbox = IO.Path.GetDirectoryName(outbox.TrimEnd("/"c))
        Loop
        ' CreateDirectory returns the folder whether or not it existed, so GetFiles below also
        ' works on a first run.
        outbox = IO.Directory.CreateDirectory(IO.Path.Combine(outbox, "stubs/server/bin/Debug/net48/data/outbox")).FullName
        ' The files already present are kept, so the new message is found by set difference.
        ' Single then requires exactly one new file.
        Dim before = IO.Directory.GetFiles(outbox)
        UI.Run(Sub()
                   mail.txttrans.Text = "mia@example.org"
                   mail.txtaddtional.Text = "Here is our chat."
                   mail.btnSend.PerformClick()
               End Sub)
        ' The mail window closes itself on success. The last message is added to the failure text
        ' to show why it did not.
        Assert.True(UI.WaitFor(Function() mail.IsDisposed), "mail window still open: " & UI.LastMessage())
        Assert.Equal("Mail has been sent to mia@example.org.", UI.LastMessage())
        Dim eml = IO.File.ReadAllText(IO.Directory.GetFiles(outbox).Except(before).Single())
        ' The message must carry the recipient, the subject text and an attachment named after the
        ' pid. The whole message is printed if the check fails.
        Assert.True(eml.Contains("To: mia@example.org") AndAlso eml.Contains("Visitor transcripts sent by alice") AndAlso eml.Contains(pid & ".html"), eml)
        ' The html copy placed in Temp for the attachment must be gone after sending.
        Assert.False(IO.File.Exists(mivaRix.common.op_path & "\Temp\" & pid & ".html"))
        Assert.Equal(1, LocalQuery("select dates from eventlogs where messages = 'Transcript tb-mail email to mia@example.org'").Rows.Count)
        UI.Run(Sub() UI.OpenForm(Of mivaRix.ArchiveVisitor)().Close())
    End Sub

    <Fact>
    Public Sub RemoveMessages_YesterdayKeepsTodaysRows_TodayRemovesThem()
        Dim chat = Arrive("tb-rm", "Rob Remove")
        UI.Run(Sub() mivaRix.common.WriteEventLog("tb remove probe", "logs_1"))
        Archive("tb-rm", "Rob Remove", "<html><body>bye</body></html>")
        Server.Visitor("tb-rm", "offline", Session.OperatorLogin, "Remove me", "A message to remove")
        Assert.True(UI.WaitFor(Function() LocalQuery("select id from messages where name = 'Rob Remove'").Rows.Count > 0), "no offline message")
        ' The log rows of today are put back at the end, for the Logs tab of the other tests.
        Dim logs = LocalQuery("select dates, times, messages from eventlogs where dates = @p0", Date.Today.ToString("MM-dd-yyyy"))
        ' Last 7 Days takes the calendar days it names: three days ago goes, the same days a year ago stay.
        Dim recent = Date.Today.AddDays(-3).ToString("MM-dd-yyyy"), yearAgo = Date.Today.AddYears(-1).AddDays(-2).ToString("MM-dd-yyyy")
        For Each d In {recent, yearAgo}
            LocalQuery("insert into eventlogs (dates, times, messages) values (@p0, '10:00', 'tb range probe')", d)
        Next
        LocalQuery("insert into eventlogs (dates, times, messages) values (@p0, '10:00', 'tb custom probe')", Date.Today.AddDays(-2).ToString("MM-dd-yyyy"))
        UI.Run(Sub() chat.ToolStripRmoveLog.PerformClick())
        Dim range = UI.OpenForm(Of mivaRix.RemoveMessages)()
        ' Custom days chosen again take the days the box still shows.
        Confirmed(Sub() UI.Run(Sub()
                                   ' Custom is chosen and set to 2 days, then Last 7 and then
                                   ' Custom again. The removal must use the 2 days still in the
                                   ' box, so the probe dated two days back goes.
                                   range.rdCustomdate.Checked = True
                                   range.updown.Value = 2
                                   range.rdLast7.Checked = True
                                   range.rdCustomdate.Checked = True
                                   range.btnRemove.PerformClick()
                               End Sub))
        Assert.Equal(0, LocalQuery("select dates from eventlogs where messages = 'tb custom probe'").Rows.Count)
        Confirmed(Sub() UI.Run(Sub()
                                   range.rdLast7.Checked = True
                                   range.btnRemove.PerformClick()
                               End Sub))
        UI.Run(Sub() range.Close())
        ' After Last 7 only the row from a year earlier is left. The row three days back was
        ' removed.
        Assert.Equal({yearAgo}, LocalQuery("select dates from eventlogs where messages = 'tb range probe'").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        ' The Finally puts today's saved log rows back and refreshes the tab even when an
        ' assertion fails.
        Try
            ' Each tuple holds the word the removal messages use, the toolbar button that opens
            ' the removal window, and a query for the rows it should remove.
            Dim kinds = {Tuple.Create("Logs", chat.ToolStripRmoveLog, "select * from eventlogs where messages = 'tb remove probe'"),
                         Tuple.Create("Archive", chat.ToolStripRemoveArchive, "select * from archive where name = 'Rob Remove'"),
                         Tuple.Create("Messages", chat.ToolStripRemoveMessage, "select * from messages where name = 'Rob Remove'")}
            For Each k In kinds
                Dim count = LocalQuery(k.Item3).Rows.Count
                ' There must be rows to remove, otherwise the zero count after removal would prove
                ' nothing.
                Assert.NotEqual(0, count)
                UI.Run(Sub() k.Item2.PerformClick())
                Dim remove = UI.OpenForm(Of mivaRix.RemoveMessages)()
                ' A date without rows: nothing is asked or removed.
                UI.ClearMessages()
                UI.Run(Sub()
                           ' A date with no rows, and then Yesterday, must each report zero found.
                           ' Neither asks a question nor changes the table.
                           remove.UiRadioButton6.Checked = True
                           remove.dateRange.Value = New Date(2001, 1, 1)
                           remove.btnRemove.PerformClick()
                           remove.rdYesterday.Checked = True
                           remove.btnRemove.PerformClick()
                       End Sub)
                ' Exactly two messages, both counts of zero, show that no confirmation question
                ' was asked.
                Assert.Equal({"'0' " & k.Item1 & " Found", "'0' " & k.Item1 & " Found"}, UI.Messages.ToArray())
                Assert.Equal(count, LocalQuery(k.Item3).Rows.Count)

                UI.ClearMessages()
                ' With Today confirmed, the first message is the question with the row count and
                ' the last is the result.
                Confirmed(Sub() UI.Run(Sub()
                                           remove.rdToday.Checked = True
                                           remove.btnRemove.PerformClick()
                                       End Sub))
                Assert.Matches("^'\d+' record\(s\) found\. Do you want to remove\?$", UI.Messages(0))
                Assert.Equal("Selected Record(s) Removed", UI.LastMessage())
                Assert.Equal(0, LocalQuery(k.Item3).Rows.Count)
                UI.Run(Sub() remove.Close())
            Next
            ' After the three removals, the console's three tab labels show zero.
            Assert.Equal("0 Records Found", UI.Eval(Function() chat.ToolStripCountRows.Text))
            Assert.Equal("0 Archive Found", UI.Eval(Function() chat.ToolStripLabel1.Text))
            Assert.Equal("0 Message Found", UI.Eval(Function() chat.ToolStripCountRMsg.Text))
        Finally
            For Each r As DataRow In logs.Rows
                ' The rows are put back with parameters, so the saved text is inserted as it was
                ' read.
                LocalQuery("insert into eventlogs (dates, times, messages) values (@p0, @p1, @p2)", r(0), r(1), r(2))
            Next
            ' The log tab is reloaded so it lists the rows just put back.
            UI.Run(Sub() chat.ToolStripTodayLog.PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub EventLog_ListsTodaysEvents_FiltersByDate_AndExports()
        Dim chat = Session.Console()
        ' A date three days back gives an empty list, and the export button is expected to be
        ' disabled then.
        UI.Run(Sub() chat.eventCalender.Value = Date.Today.AddDays(-3))
        Assert.Equal("0 Records Found", UI.Eval(Function() chat.ToolStripCountRows.Text))
        Assert.False(UI.Eval(Function() chat.ToolStripEportLog.Enabled))
        UI.Run(Sub() chat.ToolStripTodayLog.PerformClick())
        Dim login = "Operator alice enters operator console"
        Assert.NotEqual(-1, RowOf(chat.GridEventlogs, "messages", login))

        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "tb-log-" & Now.Ticks)).FullName
        UI.ClearMessages()
        ' Each AnswerFileDialog is armed right before its own click. The first dialog is modal and
        ' finishes before the second timer starts, so each timer fills in only its own dialog.
        UI.Run(Sub()
                   AnswerFileDialog(IO.Path.Combine(dir, "log.txt"))
                   chat.AstxtFileToolStripMenuItem.PerformClick()
                   AnswerFileDialog(IO.Path.Combine(dir, "log.xml"))
                   chat.AsxmlFileToolStripMenuItem.PerformClick()
               End Sub)
        ' Only the first line of each message is compared, split at CR or LF, because the rest of
        ' the message goes on after it.
        Assert.Equal({"Log has been successfully exported to location", "Log successfully export"}, UI.Messages.Select(Function(m) m.Split(ChrW(13), ChrW(10))(0).Trim()).ToArray())
        Dim txt = IO.File.ReadAllLines(IO.Path.Combine(dir, "log.txt"))
        Assert.StartsWith("Logs of Operator alice on ", txt(0))
        ' The txt export has a line that starts with today's date and a space and ends with the
        ' login event.
        Assert.Contains(txt, Function(l) l.StartsWith(Date.Today.ToString("MM-dd-yyyy") & " ") AndAlso l.EndsWith(login))
        Dim doc = Xml.Linq.XDocument.Load(IO.Path.Combine(dir, "log.xml"))
        ' Each exported row is a Logs element under the root with Event and Date children, and
        ' their number must equal the grid's row count.
        Dim rows = doc.Root.Elements("Logs").ToList()
        Assert.Equal(UI.Eval(Function() chat.GridEventlogs.RowCount), rows.Count)
        Assert.Contains(rows, Function(r) r.Element("Event").Value = login AndAlso r.Element("Date").Value = Date.Today.ToString("MM-dd-yyyy"))
        IO.Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub OfflineMessages_DateSearchAndRemoveInTheTabAndTheAllWindow()
        Dim chat = Arrive("tb-off", "Otto Offline")
        Server.Visitor("tb-off", "offline", Session.OperatorLogin, "First question", "Do you deliver on Sunday?")
        Server.Visitor("tb-off", "offline", Session.OperatorLogin, "Second question", "Can I pay by card?")
        Assert.True(UI.WaitFor(Function() LocalQuery("select id from messages where name = 'Otto Offline'").Rows.Count = 2), "offline messages not received")
        ' The map goes from subject to id as strings. ToDictionary needs the two subjects to
        ' differ.
        Dim ids = LocalQuery("select id, subject from messages where name = 'Otto Offline'").Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r(1)), Function(r) CStr(r(0)))

        UI.Run(Sub() chat.messageCalender.Value = Date.Today.AddDays(-3))
        Assert.Equal(-1, RowOf(chat.GridOffline, "id", ids("First question")))
        UI.Run(Sub() chat.ToolStripTodayMessage.PerformClick())
        Assert.NotEqual(-1, RowOf(chat.GridOffline, "id", ids("First question")))
        Assert.True(UI.Eval(Function() chat.ToolStripSearchMsg.TextBox.Width) >= 100, "the search box cannot be seen")
        ' The term is lower case while the message is not, so the search must ignore case.
        PressEnter(chat.ToolStripSearchMsg, "deliver on sunday")
        Assert.Equal(1, UI.Eval(Function() chat.GridOffline.RowCount))
        ' Today brings back the full list after the search had left only one row.
        UI.Run(Sub() chat.ToolStripTodayMessage.PerformClick())

        ' The tab's remove link.
        Confirmed(Sub()
            ' Everything in this block runs with Yes as the answer, so each remove link is
            ' confirmed at once.
            ClickRow(chat.GridOffline, RowOf(chat.GridOffline, "id", ids("First question")), "remove")
            ' The id column is numeric, so the parameter is converted with CInt.
            Assert.Equal(0, LocalQuery("select id from messages where id = @p0", CInt(ids("First question"))).Rows.Count)
            Assert.Equal(-1, RowOf(chat.GridOffline, "id", ids("First question")))

            ' The all-messages window: search, show all, remove link (the tab follows).
            UI.Run(Sub() UI.Forms.OfflineMessageAll.Show())
            Dim all = UI.OpenForm(Of mivaRix.OfflineMessageAll)()
            Assert.True(UI.Eval(Function() all.ToolStripTextBox2.TextBox.Width) >= 100, "the search box cannot be seen")
            PressEnter(all.ToolStripTextBox2, "pay by card")
            Assert.Equal(1, UI.Eval(Function() all.GridOfflineAll.RowCount))
            ' ToolStripButton7 lists every message, and the count must equal all rows in the
            ' messages table.
            UI.Run(Sub() all.ToolStripButton7.PerformClick())
            Assert.Equal(LocalQuery("select id from messages").Rows.Count, UI.Eval(Function() all.GridOfflineAll.RowCount))
            ' Removing in the all-messages window must also take the row out of the console tab's
            ' grid.
            ClickRow(all.GridOfflineAll, RowOf(all.GridOfflineAll, "id", ids("Second question")), "remove")
            Assert.Equal(0, LocalQuery("select id from messages where name = 'Otto Offline'").Rows.Count)
            Assert.Equal(-1, RowOf(all.GridOfflineAll, "id", ids("Second question")))
            Assert.Equal(-1, RowOf(chat.GridOffline, "id", ids("Second question")))
            UI.Run(Sub() all.Close())
        End Sub)
    End Sub

    <Fact>
    Public Sub Reports_FirstUseSynchronizes_ThenCountsFollowRangeAndDomain()
        Dim chat = Session.Console()
        ' Rows as the server's report tables hold them (seeded): two scans, one day apart.
        Dim scans = Server.Query("select scan_dated from reports_chats where mid = 1 order by scan_dated").Rows
        Dim first = CLng(scans(0)(0)), last = CLng(scans(scans.Count - 1)(0))
        UI.Run(Sub() chat.btnViewReports.InvokeOnClick())
        ' On first use the report button opens the synchronize window, not the report.
        Assert.True(UI.WaitFor(Function() UI.OpenForm(Of mivaRix.Synchronize)() IsNot Nothing), "no sync window")
        Dim sync = UI.OpenForm(Of mivaRix.Synchronize)()
        UI.Run(Sub() sync.btnStartSync.PerformClick())
        Assert.True(UI.WaitFor(Function() UI.OpenForm(Of mivaRix.ChatReport)() IsNot Nothing, 60), "no report after sync: " & UI.LastMessage())
        Dim report = UI.OpenForm(Of mivaRix.ChatReport)()
        ' When the report opens after the sync, the sync window must already be disposed.
        Assert.True(sync.IsDisposed)
        Assert.StartsWith("Last Sync - " & Date.Today.ToLongDateString(), UI.Eval(Function() report.Label5.Text))

        ' The epoch is taken in UTC, and the scan seconds are added to it and then converted to
        ' local time for the date pickers.
        Dim epoch As New Date(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)
        ' This helper waits for the background loader to be idle, then clears the domain choice,
        ' sets the range and runs the search. It waits until loading ends and a domain row panel
        ' exists, and returns the texts of that row's labels.
        Dim overview = Function(fromTime As Long, toTime As Long) As String()
                           Assert.True(UI.WaitFor(Function() Not report.LoadDataBG.IsBusy))
                           UI.Run(Sub()
                                      report.domain_name_list.SelectedIndex = -1
                                      report.date_from.Value = epoch.AddSeconds(fromTime).ToLocalTime()
                                      report.date_to.Value = epoch.AddSeconds(toTime).ToLocalTime()
                                      report.SimpleButton1.PerformClick()
                                  End Sub)
                           Assert.True(UI.WaitFor(Function() Not report.LoadDataBG.IsBusy AndAlso report.ScrollCtl.Controls.OfType(Of Panel).Any()))
                           ' On screen: each part of the domain's row visible, inside the list's visible area.
                           Assert.True(UI.Eval(Function() report.ScrollCtl.Controls.OfType(Of Panel).Single().Controls.Cast(Of Control).All(Function(c) c.Visible AndAlso c.Width > 0 AndAlso c.Height > 0 AndAlso
                                                   report.ScrollCtl.ClientRectangle.Contains(report.ScrollCtl.RectangleToClient(c.RectangleToScreen(c.ClientRectangle))))), "domain row not on screen")
                           Return UI.Eval(Function() report.ScrollCtl.Controls.OfType(Of Panel).Single().Controls.OfType(Of Label).Select(Function(l) l.Text).ToArray())
                       End Function
        ' The scans are a day apart, so sixty seconds either side of the last scan covers only
        ' that scan. The next range, from the first scan to the last, covers both and gives larger
        ' counts.
        Assert.Equal({"www.demo.example", "7", "Chat Accept - 3 / Chat Declined - 0 / Chat Missed - 1 / Chat Invite - 1"}, overview(last - 60, last + 60))
        Assert.Equal({"www.demo.example", "19", "Chat Accept - 8 / Chat Declined - 1 / Chat Missed - 3 / Chat Invite - 4"}, overview(first - 60, last + 60))
        ' The domain's Detail button: browsers of the range, then the chat summary with own counts.
        UI.Run(Sub() report.ScrollCtl.Controls.OfType(Of Panel).Single().Controls.OfType(Of DevExpress.XtraEditors.SimpleButton).Single().PerformClick())
        Assert.Equal(1, UI.Eval(Function() report.TabC.SelectedIndex))
        ' The placeholder new row is skipped and the texts are sorted, so the order of the grid
        ' rows does not matter.
        Assert.Equal({"Chrome 50.00%", "Firefox 50.00%"}, UI.Eval(Function() report.GridTopBrowsers.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value).OrderBy(Function(s) s).ToArray()))
        Assert.True(UI.Eval(Function() TextDrawn(report.GridTopBrowsers)), "browsers not drawn")
        ' Each ServiceType value shows a different view, and the grid checked after it must have
        ' drawn its text.
        UI.Run(Sub() report.ServiceType.SelectedValue = 2)
        Assert.True(UI.Eval(Function() TextDrawn(report.GridTopCountry)), "countries not drawn")
        UI.Run(Sub() report.ServiceType.SelectedValue = 6)
        Assert.True(UI.Eval(Function() TextDrawn(report.GridTopExitPages)), "exit pages not drawn")
        UI.Run(Sub() report.ServiceType.SelectedValue = 9)
        Assert.Equal({"8", "5"}, UI.Eval(Function() {report.TotalChatAccept.Text, report.MyChatAccept.Text}))
        UI.Run(Sub() report.Close())
    End Sub

    <Fact>
    Public Sub ReferenceChat_ShowsTheConversationATransferredChatCameFrom()
        Const sid = "tb-ref"
        Dim chat = Arrive(sid, "Tom Transfer")
        ' What another operator's transfer leaves on the server (as startTransOperators does).
        Server.Query("insert into transferchat set mid = 1, sid = @p0, opfrom = 'bob', opto = @p1, department = 'Sales', trans = '<p><b>Tom</b>: My order 42 is late.</p>', dated = UNIX_TIMESTAMP()", sid, Session.OperatorLogin)
        Dim id = Server.Query("select max(id) from transferchat where sid = @p0", sid).Rows(0)(0)
        ' The session points to the transferchat id. This makes the console open a tab named by
        ' the sid with the tooltip "transfer".
        Server.Query("update usersessions set status = 'Chat Transfered', adminid = @p1, transferred = @p2 where mid = 1 and sid = @p0", sid, Session.OperatorLogin, id)
        Dim page As Func(Of XtraTabPage) = Function() chat.chattab.TabPages.Cast(Of XtraTabPage)().FirstOrDefault(Function(p) p.Name = sid AndAlso p.Tooltip = "transfer")
        ' The tab is ready only once its CreateChat has filled refid, so both the tab and that
        ' field are polled.
        Assert.True(UI.WaitFor(Function() page() IsNot Nothing AndAlso CType(page().Controls("chat" & sid), mivaRix.CreateChat).refid.Text <> ""), "no transfer tab")
        UI.Run(Sub() chat.chattab.SelectedTabPage = page())
        UI.Run(Sub() UI.Click(chat.btnReference))
        Dim ref As mivaRix.LoadReferenceChat = Nothing
        Assert.True(UI.WaitFor(Function()
                                   ' The window is looked up on each poll and kept in ref, so it
                                   ' can be closed after the wait.
                                   ref = Application.OpenForms.OfType(Of mivaRix.LoadReferenceChat)().FirstOrDefault(Function(f) f.Visible)
                                   Return ref IsNot Nothing AndAlso ref.TextBox1.Text = "Tom Transfer" AndAlso ref.refWeb.DocumentText.Contains("My order 42 is late.")
                               End Function), "conversation not shown")
        UI.Run(Sub() ref.Close())
        ' Without its file the window says so.
        IO.File.Delete(mivaRix.common.op_path & "\Transfer\" & id.ToString())
        UI.ClearMessages()
        UI.Run(Sub() UI.Click(chat.btnReference))
        Assert.Equal("Error : No Conversation Found", UI.LastMessage())
        ' The error window is closed, and the chat control's timer is stopped before its tab is
        ' removed, so nothing from this transfer stays behind for other tests.
        UI.Run(Sub()
                   UI.OpenForm(Of mivaRix.LoadReferenceChat)().Close()
                   page().Controls.OfType(Of mivaRix.CreateChat).Single().stop_timer()
                   chat.chattab.TabPages.Remove(page())
               End Sub)
        ' The visitor leaves, ending the session started by Arrive.
        Server.Visitor(sid, "leave")
    End Sub
End Class
