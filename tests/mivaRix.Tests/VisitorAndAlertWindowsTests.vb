Imports System.Reflection
Imports System.Data.SqlServerCe

''' <summary>
''' The console's windows for visitor details and footprints, an offline message and its reply,
''' all archives, the tray pop-up, the pop-up alerts, the crash window and the logout window.
''' </summary>
Public Class VisitorAndAlertWindowsTests

    ''' <summary>Double-clicks a row of a grid as the operator would.</summary>
    Private Shared Sub DoubleClickRow(grid As Janus.Windows.GridEX.GridEX, index As Integer)
        Dim dgv = grid.Controls.OfType(Of DataGridView)().First()
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dgv, {New DataGridViewCellEventArgs(0, index)})
    End Sub

    <Fact>
    Public Sub VisitorInfo_FromNewVisitorAlert_ShowsTheRowsDetails()
        Server.Visitor("h9a-info", "arrive", "Vera Info", "vera@example.org")
        Dim chat = Session.Console()
        Assert.True(UI.WaitFor(Function() chat.GetQuickRowIndexes("h9a-info") <> -1), "the visitor is not listed")
        UI.Run(Sub()
                   Dim alert As New mivaRix.newVisitorAlert
                   CType(alert, Form).Show()
                   alert.snid.Text = "h9a-info"
                   UI.Click(alert.btnView)
                   alert.Close()
               End Sub)
        Dim info = UI.OpenForm(Of mivaRix.VisitorInfo)()
        Assert.True(info IsNot Nothing, "no details window: " & UI.LastMessage())
        Dim details = UI.Eval(Function() info.lvDetails.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text, Function(i) i.SubItems(1).Text))
        Assert.Equal("Vera Info", details("Name"))
        Assert.Equal("vera@example.org", details("E-mail"))
        Assert.Equal("192.0.2.55", details("IP Address"))
        Assert.Equal("Firefox 115", details("Browser"))
        Assert.Equal("Germany", details("Country"))
        Assert.Equal("live chat", details("Keywords"))
        Assert.Equal("http://search.example/?q=live+chat", details("Referer"))
        Assert.Matches("^\d\d:\d\d:\d\d$", details("Time on Site"))
        Assert.Equal("details", UI.Eval(Function() info.TextBox1.Text))
        ' A row that is no longer there opens an empty window saying so.
        Dim gone = UI.Eval(Function()
                               info.Close()
                               Dim f As New mivaRix.VisitorInfo(-1)
                               f.Show()
                               Return f
                           End Function)
        Assert.Equal("Visitor is not available.", UI.Eval(Function() gone.lvDetails.Items(0).Text))
        UI.Run(Sub() gone.Close())
    End Sub

    <Fact>
    Public Sub ShowFootprints_ListsThePagesTheVisitorWentThrough()
        Server.Visitor("h9a-fp", "arrive", "Fay Print")
        Server.Visitor("h9a-fp", "browse", "http://www.demo.example/pricing.html", "Pricing")
        Session.Console()
        Dim fp = UI.Eval(Function()
                             Dim f As New mivaRix.ShowFootprints("h9a-fp")
                             f.Show()
                             Return f
                         End Function)
        Assert.True(UI.WaitFor(Function() fp.lvPrints.Items.Count = 2), UI.Eval(Function() fp.lblStatus.Text))
        Dim pages = UI.Eval(Function() fp.lvPrints.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(2).Text).ToArray())
        Assert.Equal({"http://www.demo.example/|Home", "http://www.demo.example/pricing.html|Pricing"}, pages)
        Assert.Equal("footprints", UI.Eval(Function() fp.TextBox1.Text))
        UI.Run(Sub() fp.Close())
    End Sub

    <Fact>
    Public Sub OfflineMessage_ArrivesWithAlert_OpensMarkedRead_AndIsAnswered()
        Server.Visitor("h9a-off", "arrive", "Olga Offline", "olga@example.org")
        Session.Console()
        Server.Visitor("h9a-off", "offline", "alice", "Opening hours", "When do you open?")
        Assert.True(UI.WaitFor(Function() Application.OpenForms.OfType(Of mivaRix.offlineMessageAlert).Any(Function(a) a.lblMessage.Text = "Offline Message from - Olga Offline")), "no offline message alert")
        Dim rows = LocalQuery("SELECT id, status FROM messages WHERE name = @p0 ORDER BY id DESC", "Olga Offline")
        Assert.Equal("unread", rows.Rows(0)("status").ToString())
        Dim id = rows.Rows(0)("id").ToString()

        ' Opened as the all-messages window opens it: a double-click on its row.
        UI.Run(Sub()
                   UI.Forms.OfflineMessageAll.Show()
                   DoubleClickRow(UI.Forms.OfflineMessageAll.GridOfflineAll, RowOf(UI.Forms.OfflineMessageAll.GridOfflineAll, "id", id))
               End Sub)
        Dim msg = UI.OpenForm(Of mivaRix.OfflineMessageVisitor)()
        Assert.NotNull(msg)
        Assert.Equal(id, UI.Eval(Function() msg.TextBox1.Text))
        Assert.Equal("When do you open?", UI.Eval(Function() msg.txtMessage.Text))
        Assert.Equal("read", LocalQuery("SELECT status FROM messages WHERE id = @p0", CInt(id)).Rows(0)(0).ToString())

        ' An empty reply sends nothing and says so.
        UI.ClearMessages()
        UI.Run(Sub()
                   msg.txtReply.Text = "   "
                   msg.btnSend.PerformClick()
               End Sub)
        Assert.Equal("Reply cannot be blank. Nothing has been sent.", UI.LastMessage())
        Assert.True(UI.Eval(Function() msg.Visible))

        UI.Run(Sub()
                   msg.txtReply.Text = "We open at 9."
                   msg.btnSend.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() msg.IsDisposed), UI.LastMessage())
        Assert.Equal("Your reply has been sent to olga@example.org", UI.LastMessage())
        UI.Run(Sub() UI.Forms.OfflineMessageAll.Close())
    End Sub

    <Fact>
    Public Sub ArchiveVisitorAll_ListsEveryArchive_AndOpensOneInArchiveVisitor()
        Session.Console()
        ' A chat of 2 January 2020 (its pid ends with its Unix time) and one of the December before.
        Dim pid = "h9a-arch_1577959200"
        Dim december = "h9a-dec_1577703600"
        LocalQuery("INSERT INTO archive (pid, mid, name, ip, email, operator, department, host, date, time, remove) VALUES (@p0, @p1, 'Archie Ve', '192.0.2.77', 'archie@example.org', 'alice', 'Sales', 'h.example', '01-02-2020', '10:00:00', 'Remove')", pid, mivaRix.common.m_id)
        LocalQuery("INSERT INTO archive (pid, mid, name, ip, email, operator, department, host, date, time, remove) VALUES (@p0, @p1, 'Dec Ember', '192.0.2.78', '', 'alice', 'Sales', 'h.example', '12-30-2019', '11:00:00', 'Remove')", december, mivaRix.common.m_id)
        Try
            UI.Run(Sub() UI.Forms.ArchiveVisitorAll.Show())
            Dim all = UI.OpenForm(Of mivaRix.ArchiveVisitorAll)()
            Dim index = UI.Eval(Function() RowOf(all.GridArchiveAll, "pid", pid))
            Assert.NotEqual(-1, index)
            Assert.True(index < UI.Eval(Function() RowOf(all.GridArchiveAll, "pid", december)), "December listed before January")
            UI.Run(Sub() DoubleClickRow(all.GridArchiveAll, index))
            Dim view = UI.OpenForm(Of mivaRix.ArchiveVisitor)()
            Assert.NotNull(view)
            Assert.Equal("Archie Ve", UI.Eval(Function() view.TextBox1.Text))
            UI.Run(Sub() view.Close())
            ' The archive windows refresh the list after a removal.
            LocalQuery("DELETE FROM archive WHERE pid = @p0", pid)
            UI.Run(Sub() all.loadArvhiveXmlAll())
            Assert.Equal(-1, UI.Eval(Function() RowOf(all.GridArchiveAll, "pid", pid)))
            UI.Run(Sub() all.Close())
        Finally
            LocalQuery("DELETE FROM archive WHERE pid = @p0 OR pid = @p1", pid, december)
        End Try
    End Sub

    <Fact>
    Public Sub PopupChat_ShowsVisitorCountInTray_AndBringsTheConsoleBack()
        Dim chat = Session.Console()
        Try
            UI.Run(Sub()
                       mivaRix.My.Settings.HideConsoleTrayClose = True
                       mivaRix.My.Settings.ShowVisitorCount = True
                       ' The window's close box, as the operator first clicks it.
                       mivaRix.common.closeMyApplication = ""
                       chat.Close()
                   End Sub)
            Assert.True(UI.WaitFor(Function() UI.Forms.popupChat.Visible AndAlso Not chat.Visible), "the pop-up did not replace the console")
            Assert.Equal("Total " & UI.Eval(Function() chat.VisitorsGrid.RowCount) & " Visitor(s)", UI.Eval(Function() UI.Forms.popupChat.lblCount.Text))
            UI.Run(Sub() UI.Forms.popupChat.btnShowConsole.PerformClick())
            Assert.True(UI.WaitFor(Function() chat.Visible AndAlso Application.OpenForms.OfType(Of mivaRix.popupChat).Count = 0))
            Assert.False(UI.Eval(Function() chat.IsDisposed))
        Finally
            UI.Run(Sub()
                       mivaRix.My.Settings.HideConsoleTrayClose = False
                       mivaRix.My.Settings.ShowVisitorCount = False
                       chat.Show()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub Alerts_ShowTheirTextAndCloseAfterTheirLifetime()
        Session.Console()
        Dim transfer = UI.Eval(Function()
                                   Dim a As New mivaRix.notificationAlert
                                   a.Show(500, "Tara Transfer", "192.0.2.9", "Need help with my order", "h9a-t")
                                   Return a
                               End Function)
        Dim offline = UI.Eval(Function()
                                  Dim a As New mivaRix.offlineMessageAlert
                                  a.Show(500, "Offline Message from - Tara")
                                  Return a
                              End Function)
        Assert.Equal("Tara Transfer", UI.Eval(Function() transfer.lblName.Text))
        Assert.Equal("Need help with my order", UI.Eval(Function() transfer.lblText.Text))
        Assert.Equal("Offline Message from - Tara", UI.Eval(Function() offline.lblMessage.Text))
        Assert.True(UI.Eval(Function() transfer.Visible AndAlso offline.Visible))
        Assert.True(UI.WaitFor(Function() transfer.IsDisposed AndAlso offline.IsDisposed, 10))
    End Sub

    <Fact, Trait("Category", "EndsTheProgram")>
    Public Sub CrashWindow_DontSendEndsTheProgram()
        Dim console = Session.Console()
        UI.ClearMessages()
        Dim ended = UI.LoopsEnded
        ' The program's handler of an unhandled error shows it.
        Dim handler = GetType(mivaRix.My.MyApplication).GetMethod("MyApplication_UnhandledException", BindingFlags.Instance Or BindingFlags.NonPublic)
        UI.Run(Sub() console.BeginInvoke(New Action(Sub() handler.Invoke(mivaRix.My.MyProject.Application, {Nothing, New ApplicationServices.UnhandledExceptionEventArgs(True, New Exception("tc crash"))}))))
        Dim report = Opened(Of mivaRix.SendReport)()
        UI.Run(Sub() UI.Click(report.btnDontSend))
        Assert.True(UI.WaitFor(Function() Application.OpenForms.Count = 0 AndAlso UI.LoopsEnded > ended, 10), "the program did not end: " & UI.LastMessage())
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub Logout_OkLeadsBackToLogin()
        Session.Console()
        UI.Run(Sub() UI.Forms.Logout.Show())
        Assert.NotNull(UI.OpenForm(Of mivaRix.Logout)())
        UI.Run(Sub() UI.Forms.Logout.btnOK.PerformClick())
        Assert.True(UI.Eval(Function() UI.Forms.Login.Visible))
        ' The "Connecting" overlay is back to its strip: the fields can be used.
        Assert.True(UI.Eval(Function() UI.Forms.Login.Panel2.Width < UI.Forms.Login.Width \ 4), "the fields are covered")
        Assert.Null(UI.OpenForm(Of mivaRix.Logout)())
        UI.Run(Sub() UI.Forms.Login.Hide())
    End Sub
End Class
