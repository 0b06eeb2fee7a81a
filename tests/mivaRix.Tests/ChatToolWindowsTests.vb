Imports System.Reflection

''' <summary>
''' The console's tool windows: SendFile, InternetStatus, ConnectionTest, OperatorProfile,
''' FlashError and the call windows, each opened the way the console opens it.
''' </summary>
Public Class ChatToolWindowsTests

    ''' <summary>
    ''' A visitor in a chat with this operator, and its chat tab opened as the console opens a
    ''' transferred chat (Chat.NotificationsAndTransfers.vb), selected.
    ''' </summary>
    Private Function StartChat(chat As mivaRix.Chat, sid As String, name As String) As mivaRix.CreateChat
        ' Server.Visitor creates the visitor first. The update then uses @p1, the operator's
        ' login, both as adminid and inside the quotes of the status, giving Chatting "login" for
        ' this sid.
        Server.Visitor(sid, "arrive", name)
        Server.Query("update usersessions set status = concat('Chatting ""', @p1, '""'), adminid = @p1 where mid = 1 and sid = @p0", sid, Session.OperatorLogin)
        ' The tab page and CreateChat control are built inside UI.Eval. Its return value is the
        ' new CreateChat, so callers keep a handle to it for later UI calls.
        Return UI.Eval(Function()
                           ' The sid goes into the page Name and Tooltip and into both sid boxes.
                           ' These are the values the tool windows are later expected to report
                           ' for the selected chat.
                           Dim page As New DevExpress.XtraTab.XtraTabPage() With {.Name = sid, .Text = name, .Tooltip = sid}
                           ' The control is named "chat" plus the sid, the same pattern other
                           ' tests use when they look the control up on a tab page.
                           Dim cc As New mivaRix.CreateChat() With {.Name = "chat" & sid, .Dock = DockStyle.Fill}
                           cc.sidbox.Text = sid
                           cc.sidbox_temp.Text = sid
                           cc.cvname.Text = name
                           page.Controls.Add(cc)
                           chat.chattab.TabPages.Add(page)
                           ' updateChatGUI gets the tab count after the new page is added. With
                           ' one tab open before, it receives 2.
                           mivaRix.common.updateChatGUI(chat.chattab.TabPages.Count)
                           ' Selecting the page comes last on purpose. Upload and Live Call act on
                           ' the selected chat, so without this step they would pick whatever tab
                           ' was selected before.
                           chat.chattab.SelectedTabPage = page
                           Return cc
                       End Function)
    End Function

    <Fact>
    Public Sub SendFile_UploadsTheFileAndSendsItsLinkToTheVisitor()
        Dim chat = Session.Console()
        Const sid As String = "h9bfile"
        ' The file name contains spaces. The link text checked further down must carry exactly
        ' this name.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "h9b price list.txt")
        IO.File.WriteAllText(path, "prices for the visitor")
        StartChat(chat, sid, "Fiona")

        ' The chat's Upload button opens the window for the selected chat.
        UI.Run(Sub() chat.BeginInvoke(Sub() chat.btnUpload.PerformClick()))
        ' The Upload click was queued with BeginInvoke, so UI.Run does not wait on it. The window
        ' is found by polling for it to become visible.
        Assert.True(UI.WaitFor(Function() UI.Forms.SendFile.Visible))
        ' set_current_snid must equal the sid of the tab that was selected when Upload was
        ' clicked.
        Assert.Equal(sid, UI.Eval(Function() UI.Forms.SendFile.set_current_snid))

        ' Harmless mistake: Send with no file chosen sends nothing.
        UI.ClearMessages()
        ' txtFile is still empty at this point, so Send must stop with a prompt and leave the
        ' window open.
        UI.Run(Sub() UI.Forms.SendFile.btnSend.PerformClick())
        Assert.Equal("Please select a file to send", UI.LastMessage())

        UI.Run(Sub()
                   UI.Forms.SendFile.txtFile.Text = path
                   UI.Forms.SendFile.btnSend.PerformClick()
               End Sub)
        ' If the window never hides, the failure message shows whatever the application last
        ' reported, for example an upload error.
        Assert.True(UI.WaitFor(Function() Not UI.Forms.SendFile.Visible), UI.LastMessage())

        ' The chat sends the queued line; the link gives the visitor the file.
        Dim line As String = ""
        ' The link arrives asynchronously, so the query is polled. It looks for an operator
        ' message for this sid that contains files/ and keeps the first such row in line.
        Assert.True(UI.WaitFor(Function()
                                   Dim t = Server.Query("select message from chatmessages where mid = 1 and sid = @p0 and sender = 'operator' and message like '%files/%'", sid)
                                   If t.Rows.Count > 0 Then line = t.Rows(0)(0)
                                   Return line <> ""
                               End Function), "no link reached the visitor")
        Assert.Contains("h9b price list.txt</a>", line)
        ' The pattern captures the first single-quoted href. For a line holding href='U', group 1
        ' is U.
        Dim url = Text.RegularExpressions.Regex.Match(line, "href='([^']+)'").Groups(1).Value
        ' Downloading the link and comparing the text with what was written to the temp file shows
        ' the stored upload has the same content.
        Assert.Equal("prices for the visitor", New Net.WebClient().DownloadString(url))
    End Sub

    <Fact>
    Public Sub ConnectionTest_F8_AndInternetIndicator_ShowTheServerIsReached()
        Dim chat = Session.Console()
        ' F8 in the console (KeyPreview) opens ConnectionTest.
        UI.Run(Sub() chat.BeginInvoke(Sub() GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(chat, {New KeyEventArgs(Keys.F8)})))
        ' The checks run before the label leaves its "Checking..." placeholder, so the wait uses
        ' the longer limit of 60.
        Assert.True(UI.WaitFor(Function() UI.Forms.ConnectionTest.Visible AndAlso UI.Forms.ConnectionTest.lblResult.Text <> "Checking...", 60))
        Dim result = UI.Eval(Function() UI.Forms.ConnectionTest.lblResult.Text)
        ' The expected texts are built from common.INetUrl and common.siteurl, so they follow
        ' whatever targets the application is configured with.
        Assert.Contains("Internet (ping " & mivaRix.common.INetUrl & "): Reached", result)
        Assert.Contains("Web server (" & mivaRix.common.siteurl & "): Reached", result)
        Assert.Contains("Database server: Reached", result)
        UI.Run(Sub() UI.Forms.ConnectionTest.btnClose.PerformClick())
        Assert.True(UI.WaitFor(Function() Not UI.Forms.ConnectionTest.Visible))

        ' Clicking the status-bar indicator opens InternetStatus with the same checks.
        UI.Run(Sub() chat.lblInternet.InvokeOnClick())
        ' The same placeholder wait is used here, because InternetStatus fills its label the same
        ' way.
        Assert.True(UI.WaitFor(Function() UI.Forms.InternetStatus.Visible AndAlso UI.Forms.InternetStatus.lblResult.Text <> "Checking...", 60))
        Assert.Contains("Database server: Reached", UI.Eval(Function() UI.Forms.InternetStatus.lblResult.Text))
        UI.Run(Sub() UI.Forms.InternetStatus.btnClose.PerformClick())
    End Sub

    Private Function OpenProfile(login As String) As mivaRix.OperatorProfile
        Dim p = UI.Eval(Function()
                            ' The login is passed to the constructor. The form is shown inside
                            ' UI.Eval, and the form instance is returned.
                            Dim f As New mivaRix.OperatorProfile(login)
                            f.Show()
                            Return f
                        End Function)
        ' Loading counts as finished when PictureBox1 is hidden or when the form has disposed
        ' itself. Accepting disposal lets the unknown-operator case use this helper too.
        Assert.True(UI.WaitFor(Function() p.IsDisposed OrElse Not p.PictureBox1.Visible))
        Return p
    End Function

    <Fact>
    Public Sub OperatorProfile_OwnProfile_UpdatesAndChangesPassword()
        ' Only the logged-in console is needed here, not its return value.
        Session.Console()
        Dim me1 = Session.OperatorLogin
        ' The name and email are saved first, so the Finally block can put the name back.
        Dim saved = Server.Query("select name, email from adminaccounts where mid = 1 and userid = @p0", me1).Rows(0)
        Dim p = OpenProfile(me1)
        Assert.Equal(saved("name"), UI.Eval(Function() p.txtName.Text))
        Assert.Equal(saved("email"), UI.Eval(Function() p.txtEmail.Text))
        ' Only the presence of some department text is checked, not its content.
        Assert.NotEqual("", UI.Eval(Function() p.lblDepartments.Text))
        Try
            UI.ClearMessages()
            UI.Run(Sub()
                       p.txtName.Text = "Renamed Operator"
                       p.btnUpdate.PerformClick()
                   End Sub)
            ' The update completes asynchronously, so the test waits for its confirmation message.
            Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Your profile has been updated."), UI.LastMessage())
            Assert.Equal("Renamed Operator", Server.Query("select name from adminaccounts where mid = 1 and userid = @p0", me1).Rows(0)(0))
            ' The in-memory opFullName must follow the update, not just the database row.
            Assert.Equal("Renamed Operator", mivaRix.common.opFullName)
        Finally
            ' The Finally block restores both the row and opFullName even when an assertion fails,
            ' because later tests compare operator names.
            Server.Query("update adminaccounts set name = @p1 where mid = 1 and userid = @p0", me1, saved("name"))
            mivaRix.common.opFullName = saved("name")
        End Try

        ' Harmless mistakes: an empty or mismatched new password is refused before any call.
        Dim tryPassword = Sub(oldPass As String, newPass As String, confirm As String)
                              ' Messages are cleared on each attempt, so LastMessage reflects only
                              ' that attempt.
                              UI.ClearMessages()
                              UI.Run(Sub()
                                         p.txtOldPass.Text = oldPass
                                         p.txtNewPass.Text = newPass
                                         p.txtConfirmPass.Text = confirm
                                         p.btnChangePass.PerformClick()
                                     End Sub)
                              ' This waits for any message and asserts nothing. Each caller checks
                              ' the exact text.
                              UI.WaitFor(Function() UI.LastMessage() <> "")
                          End Sub
        ' Session.Password is the current password. It serves as the old password in every attempt
        ' until the change succeeds.
        Dim pass = Session.Password
        tryPassword(pass, "", "")
        Assert.Equal("Please enter new password", UI.LastMessage())
        tryPassword(pass, "changed456", "changed457")
        Assert.Equal("New password and confirm password do not match", UI.LastMessage())
        tryPassword("wrong", "changed456", "changed456")
        ' A wrong current password with a valid new pair must be refused with its own message.
        Assert.Equal("Current password is wrong.", UI.LastMessage())

        tryPassword(pass, "changed456", "changed456")
        Assert.Equal("Your password has been changed.", UI.LastMessage())
        ' The stored value must equal SHA2-256 of the new password. MySQL count(*) comes back as a
        ' Long, hence 1L.
        Assert.Equal(1L, Server.Query("select count(*) from adminaccounts where mid = 1 and userid = @p0 and password = SHA2('changed456', 256)", me1).Rows(0)(0))
        ' The password is changed back, with changed456 as the old one, so later logins using
        ' Session.Password still succeed. It must run after the change above.
        tryPassword("changed456", pass, pass)
        Assert.Equal("Your password has been changed.", UI.LastMessage())

        ' Change Image opens ChangeProfileImage.
        UI.Run(Sub() p.BeginInvoke(Sub() p.btnChangeImage.PerformClick()))
        Assert.True(UI.WaitFor(Function() UI.OpenForm(Of mivaRix.ChangeProfileImage)() IsNot Nothing))
        UI.Run(Sub() UI.OpenForm(Of mivaRix.ChangeProfileImage)().Close())
        UI.Run(Sub() p.Close())
    End Sub

    <Fact>
    Public Sub OperatorProfile_OtherOperatorIsReadOnly_UnknownOneIsNotFound()
        Session.Console()
        ' This takes whichever of alice and bob is not logged in. Both accounts must exist on the
        ' server.
        Dim other = If(Session.OperatorLogin = "bob", "alice", "bob")
        Dim p = OpenProfile(other)
        Assert.Equal(Server.Query("select name from adminaccounts where mid = 1 and userid = @p0", other).Rows(0)(0), UI.Eval(Function() p.txtName.Text))
        ' All three read-only conditions are checked in one UI.Eval: name not editable, password
        ' group hidden, Update hidden.
        Assert.True(UI.Eval(Function() p.txtName.ReadOnly AndAlso Not p.grpPassword.Visible AndAlso Not p.btnUpdate.Visible))
        UI.Run(Sub() p.Close())

        ' Harmless mistake: an empty reply (no such operator) closes the window with a message.
        UI.ClearMessages()
        ' "nobody" has no account row. OpenProfile still returns, because its wait accepts a
        ' disposed form.
        Dim q = OpenProfile("nobody")
        Assert.True(UI.WaitFor(Function() q.IsDisposed))
        Assert.Equal("Operator profile not found.", UI.LastMessage())
    End Sub

    <Fact>
    Public Sub LiveCall_FlashMissingShowsFlashError_FlashPresentOpensTheCallWindows()
        Dim chat = Session.Console()
        Const sid As String = "h9bcall"
        StartChat(chat, sid, "Carl")
        Dim flash = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Macromedia\FlashPlayer")
        ' No Flash key may exist beforehand, or the first click would not take the missing-Flash
        ' path.
        Assert.Null(flash)

        ' No Flash Player in the registry (as here): the Live Call button (shown for accounts with
        ' audio or video calls) leads to FlashError.
        UI.Run(Sub()
                   ' The button is forced visible and enabled here, since its visibility otherwise
                   ' depends on the account's call settings.
                   chat.btnLivecCall.Visible = True
                   chat.btnLivecCall.Enabled = True
                   chat.BeginInvoke(Sub() UI.Click(chat.btnLivecCall))
               End Sub)
        Assert.True(UI.WaitFor(Function() UI.Forms.FlashError.Visible))
        Assert.Contains("Flash Player 10 or later", UI.Eval(Function() UI.Forms.FlashError.Label1.Text))
        UI.Run(Sub() UI.Click(UI.Forms.FlashError.btnOK))

        ' With Flash Player 10 registered, the call buttons open the call windows for that sid.
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Macromedia\FlashPlayer").SetValue("CurrentVersion", "10,1,85,3")
        ' Both flags are saved in one array and restored in the Finally block.
        Dim saved = {mivaRix.common.audiochat, mivaRix.common.videochat}
        Try
            ' With audio and video both enabled, ShowLiveCall offers the video button.
            mivaRix.common.audiochat = True
            mivaRix.common.videochat = True
            UI.Run(Sub() chat.BeginInvoke(Sub() UI.Click(chat.btnLivecCall)))
            Assert.True(UI.WaitFor(Function() UI.OpenForm(Of mivaRix.ShowLiveCall)() IsNot Nothing))
            UI.Run(Sub() UI.Click(UI.OpenForm(Of mivaRix.ShowLiveCall)().btnVideoCall))
            Assert.True(UI.WaitFor(Function() UI.OpenForm(Of mivaRix.VideoCall)() IsNot Nothing))
            ' The label must name this chat's sid in single quotes.
            Assert.Equal("Video call with visitor 'h9bcall'.", UI.Eval(Function() UI.OpenForm(Of mivaRix.VideoCall)().lblCall.Text))
            UI.Run(Sub() UI.Click(UI.OpenForm(Of mivaRix.VideoCall)().btnEndCall))
        Finally
            mivaRix.common.audiochat = saved(0)
            mivaRix.common.videochat = saved(1)
            ' The whole Macromedia subtree is deleted, so the no-Flash assertion holds on the next
            ' run.
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Macromedia")
            ' The button visibility is reset to whether either call type was enabled before.
            UI.Run(Sub() chat.btnLivecCall.Visible = saved(0) Or saved(1))
        End Try
    End Sub
End Class
