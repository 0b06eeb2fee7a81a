Imports System.Reflection
Imports DevExpress.XtraTab

''' <summary>Chatting with a visitor: request tab, accept, lines both ways, refuse, end.</summary>
Public Class VisitorChatTests
    Private Shared Function Status(sid As String) As String
        Return CStr(Server.Query("select status from usersessions where mid = 1 and sid = @p0", sid).Rows(0)(0))
    End Function

    Private Shared Function OperatorLines(sid As String) As List(Of String)
        Return Server.Query("select message from chatmessages where mid = 1 and sid = @p0 and sender = 'operator' and message <> 'typingop'", sid).
            Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
    End Function

    ''' <summary>A visitor asks for a chat; returns the console once the request tab is there.</summary>
    Private Shared Function Ask(sid As String, name As String) As mivaRix.Chat
        Dim console = Session.Console()
        Server.Visitor(sid, "arrive", name, name.ToLower() & "@example.org")
        Server.Visitor(sid, "ask", "Do you ship to " & name & "?", "0")
        Assert.True(UI.WaitFor(Function() Page(console, sid) IsNot Nothing AndAlso Page(console, sid).Tooltip = "request"), "no request tab")
        ' The operator picks the tab first.
        UI.Run(Sub() console.chattab.SelectedTabPage = Page(console, sid))
        Return console
    End Function

    Private Shared Sub Accept(console As mivaRix.Chat, sid As String)
        UI.Run(Sub() UI.Click(CType(Page(console, sid).Controls("chat" & sid), mivaRix.ViewQuestion).btnAccept))
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid) IsNot Nothing AndAlso ChatOf(console, sid).invitereq.Text = ""), "chat not started")
        ' Other requests arriving meanwhile may have taken the selection.
        UI.Run(Sub() console.chattab.SelectedTabPage = Page(console, sid))
        Assert.True(UI.Eval(Function() console.split1.Panel2.Enabled), "no input")
    End Sub

    Private Shared Sub Send(console As mivaRix.Chat, text As String)
        UI.Run(Sub()
                   console.rtb.Text = text
                   console.sendBtn.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub AcceptedChat_CarriesLinesBothWaysAndClosingEndsItIntoTheArchive()
        Const sid = "h10-anna"
        Dim console = Ask(sid, "Anna")
        Assert.Equal("Do you ship to Anna?", UI.Eval(Function() CType(Page(console, sid).Controls("chat" & sid), mivaRix.ViewQuestion).lblquestion.Text))
        Accept(console, sid)
        Assert.Equal("Chatting """ & Session.OperatorLogin & """", Status(sid))
        Assert.Equal("192.0.2.55", UI.Eval(Function() ChatOf(console, sid).cvip.Text))

        Send(console, "Hello Anna")
        Assert.True(UI.WaitFor(Function() OperatorLines(sid).Any(Function(m) m.Contains("Hello Anna"))), "line not sent")
        ' A harmless mistake: an empty line sends nothing.
        Send(console, "   ")
        Threading.Thread.Sleep(3000)
        Assert.Equal(1, OperatorLines(sid).Count)
        ' Ctrl+A, then Delete empties the box.
        UI.Run(Sub()
                   console.rtb.Text = "draft"
                   GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(console.rtb, {New KeyEventArgs(Keys.Control Or Keys.A)})
                   GetType(RichTextBox).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(console.rtb, {Message.Create(console.rtb.Handle, &H100, New IntPtr(Keys.Delete), IntPtr.Zero)})
               End Sub)
        Assert.Equal("", UI.Eval(Function() console.rtb.Text))

        Server.Visitor(sid, "say", "Yes, to Berlin?")
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid).webb.DocumentText.Contains("Yes, to Berlin?")), "visitor line not shown")
        Assert.Contains("Anna:", UI.Eval(Function() ChatOf(console, sid).webb.DocumentText))
        ' The operator reads it on the screen: the browser shows its page as plain text in its area.
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid).webb.Controls.OfType(Of TextBox)().Any(Function(t) t.Visible AndAlso
            t.Text.Contains("Anna:") AndAlso t.Text.Contains("Yes, to Berlin?") AndAlso Not t.Text.Contains("<"))), "visitor line not on the screen")

        Session.EndChats(sid)
        Assert.Null(UI.Eval(Function() Page(console, sid)))
        Assert.True(UI.WaitFor(Function() Status(sid) = "Browsing"), "chat not ended on the server")
        Dim archived = UI.Eval(Function()
                                   Dim con As New System.Data.SqlServerCe.SqlCeConnection(mivaRix.common.connString)
                                   con.Open()
                                   Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("select pid from archive where name = 'Anna'", con)
                                   Dim reader = cmd.ExecuteReader()
                                   Assert.True(reader.Read(), "no archive row")
                                   Dim pid = CStr(reader(0))
                                   con.Close()
                                   Return IO.File.ReadAllText(mivaRix.common.op_path & "\Transcipts\" & pid)
                               End Function)
        Assert.Contains("Hello Anna", archived)
        Assert.Contains("Yes, to Berlin?", archived)
    End Sub

    <Fact>
    Public Sub PopupAccept_OpensTheSameChat_AndTheVisitorLeavingClosesIt()
        Const sid = "h10-ben"
        mivaRix.My.MySettings.Default.ShowNtf1 = True
        Dim console = Ask(sid, "Ben")
        Assert.True(UI.WaitFor(Function() Application.OpenForms.OfType(Of mivaRix.newRequest)().Any(Function(f) f.Label2.Text = sid)), "no popup")
        UI.Run(Sub() UI.Click(Application.OpenForms.OfType(Of mivaRix.newRequest)().First(Function(f) f.Label2.Text = sid).btnAcceptChat))
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid) IsNot Nothing AndAlso ChatOf(console, sid).invitereq.Text = ""), "chat not started")
        Assert.Equal("Do you ship to Ben?", UI.Eval(Function() ChatOf(console, sid).display_question.Text))
        Server.Visitor(sid, "leave")
        Assert.True(UI.WaitFor(Function() Page(console, sid).Tooltip = "chatisclosed"), "tab not closed")
        Assert.False(UI.Eval(Function() console.split1.Panel2.Enabled))
        Assert.Equal("", UI.Eval(Function() ChatOf(console, sid).sidbox.Text))
        Session.EndChats(sid)
    End Sub

    <Fact>
    Public Sub Refuse_MarksTheRequestRefusedAndDropsTheTab()
        Const sid = "h10-cleo"
        ' An invitation stays open; the refused tab is the last one and the selected one.
        Dim console = Session.Console()
        Server.Visitor("h10-carl", "arrive", "Carl", "")
        UI.Run(Sub()
                   Dim invite As New mivaRix.SendInvitation("h10-carl", "Carl", "192.0.2.55", "", "")
                   invite.Show()
                   invite.btnsendNow.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() ChatOf(console, "h10-carl") IsNot Nothing), "no invitation")
        Ask(sid, "Cleo")
        Dim crashWindow = UI.OpenForm(Of mivaRix.SendReport)()
        UI.Run(Sub()
                   Dim refuse = CType(Page(console, sid).Controls("chat" & sid), mivaRix.ViewQuestion).btnRefuse
                   ' Pressed as a person presses it: the focus is on the button.
                   console.Activate()
                   refuse.Focus()
                   Assert.True(refuse.Focused, "not focused")
                   UI.Click(refuse)
               End Sub)
        Assert.True(UI.WaitFor(Function() Page(console, sid) Is Nothing), "tab not dropped")
        Assert.Equal("Chat Refused", Status(sid))
        Assert.True(UI.WaitFor(Function() console.chattab.SelectedTabPage IsNot Nothing), "no tab selected")
        Assert.True(UI.OpenForm(Of mivaRix.SendReport)() Is crashWindow, UI.Eval(Function() UI.OpenForm(Of mivaRix.SendReport)()?.rtbStack.Text))
        Session.EndChats("h10-carl")
    End Sub

    <Fact>
    Public Sub Invitation_WaitsForTheVisitorThenBecomesAChat()
        Const sid = "h10-dora"
        Dim console = Session.Console()
        Server.Visitor(sid, "arrive", "Dora", "")
        UI.Run(Sub()
                   Dim invite As New mivaRix.SendInvitation(sid, "Dora", "192.0.2.55", "", "")
                   invite.Show()
                   invite.btnsendNow.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid) IsNot Nothing AndAlso ChatOf(console, sid).invitereq.Text = "1"), "no waiting invitation")
        Assert.Equal("Requested Chat", Status(sid))
        ' The website's side: the visitor takes up the invitation.
        Server.Query("update usersessions set status = @p1, adminid = @p2 where mid = 1 and sid = @p0", sid, "Chatting """ & Session.OperatorLogin & """", Session.OperatorLogin)
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid).sidbox.Text = sid AndAlso ChatOf(console, sid).invitereq.Text = ""), "invitation not answered")
        Session.EndChats(sid)
        Assert.True(UI.WaitFor(Function() Status(sid) = "Browsing"))
    End Sub

    <Fact>
    Public Sub ClosingTheSelectedTab_ShowsTheNextTabsConversation()
        Session.Chatting("h19-ada", "Ada")
        Session.Chatting("h19-ben", "Ben")
        Dim console = Session.Console()
        UI.Run(Sub() console.chattab.SelectedTabPage = Page(console, "h19-ada"))
        Session.EndChats("h19-ada")
        Assert.True(UI.WaitFor(Function() console.chattab.SelectedTabPage Is Page(console, "h19-ben") AndAlso Page(console, "h19-ben").Visible, 5), "the conversation is not shown")
        Session.EndChats("h19-ben")
    End Sub

    <Fact>
    Public Sub TransferredChat_KeepsItsReferenceChatAndCarriesLines()
        Const sid = "h10-finn"
        Dim console = Session.Console()
        ' The transferred chat is the operator's only tab.
        For Each other In UI.Eval(Function() console.chattab.TabPages.Cast(Of XtraTabPage)().Select(Function(p) p.Name).ToList())
            Session.EndChats(other)
        Next
        Server.Visitor(sid, "arrive", "Finn", "")
        Server.Visitor(sid, "say", "Hello, anyone?")
        ' Another operator hands the chat over (what TransferChat asks the server for).
        Dim ws As New mivaRix.StartTransOperators.startTransOP With {.Url = mivaRix.common.siteurl & "console/server/startTransOperators.php?wsdl"}
        Assert.Equal("done", ws.startTransOperators(mivaRix.common.m_id, "bob", Session.OperatorLogin, "Global", sid, mivaRix.common.siteurl))
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid) IsNot Nothing AndAlso ChatOf(console, sid).sidbox.Text = sid), "no transferred chat")
        Dim refid = UI.Eval(Function() ChatOf(console, sid).refid.Text)
        Assert.True(IO.File.Exists(mivaRix.common.op_path & "\Transfer\" & refid), "no reference chat")
        Assert.True(UI.WaitFor(Function() console.split1.Panel2.Enabled), "no input")
        Server.Visitor(sid, "say", "Still there?")
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid).webb.DocumentText.Contains("Still there?")), "visitor line not shown")
        Session.EndChats(sid)
    End Sub
End Class
