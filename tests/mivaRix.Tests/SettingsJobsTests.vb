Imports System.Reflection
Imports DevExpress.XtraTab

''' <summary>
''' Settings and help: Options (and Reset settings), the dictionaries and the spell checker,
''' feedback, error logs, updates, the profile image, About, Website Push and the new-message alert.
''' </summary>
Public Class SettingsJobsTests

    <Fact>
    Public Sub Options_ShowsSavesAndPushesTheSettingsToTheConsole()
        ' Two chats are open so that the loop at the end can check that the text direction reaches
        ' every open chat, not only the selected tab.
        Dim first = Session.Chatting("tc-rtl1", "Rita")
        Dim second = Session.Chatting("tc-rtl2", "Rolf")
        Dim console = Session.Console()
        UI.Run(Sub()
                   ' The settings are written on the UI thread before the click, so Options shows
                   ' them when it opens; "Bottom" shows as hlocation2 checked.
                   mivaRix.My.Settings.ShowAway = True
                   mivaRix.My.Settings.HLocation = "Bottom"
                   console.chattab.SelectedTabPage = Page(console, "tc-rtl1")
                   console.btnOptions.InvokeOnClick()
               End Sub)
        Dim options = Opened(Of mivaRix.Options)()
        ' The controls are named after the settings, whatever the case.
        Assert.True(UI.Eval(Function() options.showAway.Checked AndAlso options.hlocation2.Checked AndAlso Not options.isrtl.Checked AndAlso options.spellcheck.Checked))
        ' The current font family's name is used twice: to choose a different family, so that the
        ' save is a visible change, and to restore it at the end.
        Dim earlier = CType(UI.Eval(Function() options.fontfamilylist.SelectedValue), FontFamily).Name
        Dim family = FontFamily.Families.First(Function(f) f.Name <> earlier).Name
        ' Messages are cleared so that LastMessage reflects only the box from this click; the
        ' module's timer answers that box with OK.
        UI.ClearMessages()
        UI.Run(Sub()
                   ' With no time format selected, OK refuses to save, so the following check
                   ' waits for the refusal's message box.
                   options.timesamplelist.SelectedIndex = -1
                   options.btnOk.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Timespan can not null."))
        ' All the changes are made in one Run, so OK reads them together; item 1 of the time list
        ' is compared later with the saved dateformat.
        UI.Run(Sub()
                   options.showAway.Checked = False
                   options.hlocation3.Checked = True
                   options.isrtl.Checked = True
                   options.spellcheck.Checked = False
                   options.fontsizelist.SelectedIndex = 3
                   options.fontfamilylist.SelectedValue = family
                   options.timesamplelist.SelectedIndex = 1
                   options.btnOk.PerformClick()
               End Sub)
        ' On a successful save the window is hidden rather than disposed, so the check reads
        ' Visible.
        Assert.False(UI.Eval(Function() options.Visible))
        Dim s = mivaRix.My.Settings
        ' The settings are compared as strings in one array, so a failure shows all five:
        ' hlocation3 is saved as "Right" and fontsizelist keeps the index 3.
        Assert.Equal({"False", "Right", "True", "False", "3"}, {CStr(s.ShowAway), s.HLocation, CStr(s.isrtl), CStr(s.spellcheck), CStr(s.fontsizelist)})
        ' The font family is kept by its name, which the console's start reads back.
        Assert.Equal(family, s.fontfamilylist)
        Assert.Equal(family, UI.Eval(Function() CType(console.fontfamilylist.SelectedValue, FontFamily).Name))
        ' The saved dateformat is the Value of the chosen item, not its shown text.
        Assert.Equal(CStr(UI.Eval(Function() options.timesamplelist.Items(1).Value)), s.dateformat)
        ' The console takes them at once: direction of the input and of every open chat, tab
        ' headers, font size, spell check.
        Assert.Equal(RightToLeft.Yes, UI.Eval(Function() console.rtb.RightToLeft))
        Assert.Equal(TabHeaderLocation.Right, UI.Eval(Function() console.chattab.HeaderLocation))
        Assert.Equal(3, UI.Eval(Function() console.fontsizelist.SelectedIndex))
        Assert.False(UI.Eval(Function() console.rtb.SpellCheck().ShowMistakes))
        ' The direction is checked in the web document of each chat.
        For Each c In {first, second}
            Assert.True(UI.Eval(Function() c.webb.Document.RightToLeft))
        Next
        ' Back to the earlier settings, for the other tests.
        UI.Run(Sub() console.btnOptions.InvokeOnClick())
        options = Opened(Of mivaRix.Options)()
        UI.Run(Sub()
                   options.hlocation1.Checked = True
                   options.isrtl.Checked = False
                   options.spellcheck.Checked = True
                   options.fontsizelist.SelectedIndex = 1
                   options.fontfamilylist.SelectedValue = earlier
                   options.btnOk.PerformClick()
               End Sub)
        ' The chats are ended through the tab close handler so that later tests do not find their
        ' tabs.
        Session.EndChats("tc-rtl1", "tc-rtl2")
    End Sub
    <Fact>
    Public Sub ResetSettings_BringsBackTheDefaultsAndKeepsThemWhenSaved()
        Dim console = Session.Console()
        UI.Run(Sub()
                   ' Values that differ from the defaults are set, and the tab location is applied
                   ' directly, so that the reset has something visible to undo.
                   mivaRix.My.Settings.HLocation = "Left"
                   mivaRix.My.Settings.ShowAway = True
                   mivaRix.common.checkTabLocation("Left")
               End Sub)
        ' Yes confirms the reset question; Finally puts OK back even if the wait fails, so no
        ' later box is answered Yes.
        UI.Answer = DialogResult.Yes
        Try
            ' The click is queued with BeginInvoke, so Run returns at once and the test thread
            ' polls while the confirmation box is open and being answered.
            UI.Run(Sub() console.BeginInvoke(New Action(AddressOf console.btnResetSetting.InvokeOnClick)))
            Assert.True(UI.WaitFor(Function() mivaRix.My.Settings.HLocation = "Top"), "not reset")
        Finally
            UI.Answer = DialogResult.OK
        End Try
        Assert.False(mivaRix.My.Settings.ShowAway)
        Assert.Equal(TabHeaderLocation.Top, UI.Eval(Function() console.chattab.HeaderLocation))
        ' Saved as on exit, every setting keeps its value for the next start, not only those set.
        mivaRix.My.Settings.Save()
        Dim nextStart As New mivaRix.My.MySettings()
        Assert.Equal({"Top", "HH:mm:ss", "en_US"}, {nextStart.HLocation, nextStart.dateformat, nextStart.default_dictionary})
    End Sub
    ''' <summary>
    ''' Raise calls a non-public instance method such as OnCellContentClick by name through
    ''' reflection, so a test fires a control's event as the control itself would, with no input
    ''' from a person; if no method of that name is found, GetMethod returns Nothing and the Invoke
    ''' call throws.
    ''' </summary>
    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    <Fact>
    Public Sub Dictionaries_DownloadAndRemove_ThenTheChosenDictionaryChecksTheChatInput()
        Session.Chatting("tc-spell", "Sam")
        Dim console = Session.Console()
        ' The dictionaries sit under appPath, which the UI module points at the test's output
        ' folder.
        Dim folder = IO.Path.Combine(mivaRix.common.appPath, "dictionary")
        Dim usDic = IO.Path.Combine(folder, "en_US.dic")
        UI.Run(Sub() console.btnOptions.InvokeOnClick())
        Dim options = Opened(Of mivaRix.Options)()
        ' en_US and en_GB are to come from the server.
        IO.File.Move(usDic, usDic & ".tc")
        IO.File.Delete(IO.Path.Combine(folder, "en_GB.dic"))
        Dim dicts As mivaRix.Dictionaries = Nothing
        ' row finds a language's grid row through column 1, cell reads the action text in column
        ' 2, and click raises a content click on that column; all of them read dicts when called,
        ' so they work only once the window is assigned.
        Dim row = Function(lang As String) UI.Eval(Function() dicts.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = lang).Index)
        Dim cell = Function(lang As String) UI.Eval(Function() CStr(dicts.DataGridView1.Rows(row(lang)).Cells(2).Value))
        Dim click = Sub(lang As String) UI.Run(Sub() Raise(dicts.DataGridView1, "OnCellContentClick", New DataGridViewCellEventArgs(2, row(lang))))
        ' download clicks only while the cell still shows "Download" and polls until it shows
        ' "Remove", so a download in progress is not clicked again.
        Dim download = Sub(lang As String) Assert.True(UI.WaitFor(Function()
                                                                      If cell(lang) = "Download" Then click(lang)
                                                                      Return cell(lang) = "Remove"
                                                                  End Function), lang & " not downloaded: " & UI.LastMessage())
        Try
            ' A missing dictionary is offered for download; declined, the choice goes back.
            UI.Answer = DialogResult.No
            UI.ClearMessages()
            UI.Run(Sub() options.default_dictionary.SelectedValue = "fr")
            UI.Answer = DialogResult.OK
            Assert.Equal("'French (France)' dictionary not found. Do you want to download now?", UI.Messages(0))
            Assert.Equal("en_US", UI.Eval(Function() options.default_dictionary.SelectedValue))
            ' The first link of LinkLabel2 raises the click that opens the Dictionaries window.
            UI.Run(Sub() Raise(options.LinkLabel2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(options.LinkLabel2.Links(0))))
            dicts = Opened(Of mivaRix.Dictionaries)()
            Assert.Equal(19, UI.Eval(Function() dicts.DataGridView1.Rows.Count))
            ' TextDrawn checks that every cell shown in the grid has at least one dark pixel.
            Assert.True(UI.Eval(Function() TextDrawn(dicts.DataGridView1)), "languages not drawn")
            Assert.Equal({"Download", "Download", "Download"}, {cell("en_US"), cell("en_GB"), cell("en_AU")})
            ' The server has no en_AU: nothing is left behind and the next download runs.
            click("en_AU")
            download("en_US")
            download("en_GB")
            Assert.True(IO.File.Exists(usDic))
            Assert.False(IO.File.Exists(IO.Path.Combine(folder, "en_AU.dic")))
            Assert.Equal("Download", cell("en_AU"))
            UI.ClearMessages()
            ' en_US now shows Remove, but it cannot be removed, so clicking it only brings up a
            ' refusal.
            click("en_US")
            Assert.Equal("You can not delete 'English (United States)' language.", UI.LastMessage())
            UI.Run(Sub()
                       dicts.Close()
                       ' en_GB is chosen and saved, so the spell check that follows uses British
                       ' spelling.
                       options.default_dictionary.SelectedValue = "en_GB"
                       options.btnOk.PerformClick()
                   End Sub)
        Finally
            ' If the downloads did not bring en_US back, the moved file is restored; otherwise the
            ' spare copy is deleted.
            If Not IO.File.Exists(usDic) Then IO.File.Move(usDic & ".tc", usDic) Else IO.File.Delete(usDic & ".tc")
        End Try
        ' The operator's misspelt word is flagged in the chat input; British spelling is right.
        Dim flagged As New List(Of String)
        UI.Run(Sub()
                   ' The handler records each word that the spell checker paints as a mistake; it
                   ' runs on the UI thread, and WaitFor reads the list on that same thread.
                   AddHandler console.rtb.SpellCheck().SpellCheckErrorPaint, Sub(sender As Object, ByRef e As Utility.WinForms.SpellCheckTextBox.SpellCheckCustomPaintEventArgs) flagged.Add(e.Word)
                   console.rtb.Text = "Please wrte back about the colour"
                   ' Refresh forces a repaint, and mistakes are reported only while the control is
                   ' being painted.
                   console.rtb.Refresh()
               End Sub)
        Assert.True(UI.WaitFor(Function() flagged.Contains("wrte")), "not flagged: " & String.Join(",", flagged))
        Assert.DoesNotContain("Please", flagged)
        Assert.DoesNotContain("colour", flagged)
        UI.Run(Sub() console.rtb.Clear())
        ' The next start checks with the saved dictionary (a new program has none loaded).
        Session.EndChats("tc-spell")
        ' After the logout, DefaultDictionary is cleared so that the next console has to load the
        ' dictionary from the saved setting, as a new start would.
        Session.Logout()
        Utility.WinForms.SpellCheckTextBox.DefaultDictionary = Nothing
        Session.Chatting("tc-spell2", "Sue")
        console = Session.Console()
        flagged.Clear()
        UI.Run(Sub()
                   AddHandler console.rtb.SpellCheck().SpellCheckErrorPaint, Sub(sender As Object, ByRef e As Utility.WinForms.SpellCheckTextBox.SpellCheckCustomPaintEventArgs) flagged.Add(e.Word)
                   console.rtb.SpellCheck().ShowMistakes = True ' as Options turns it on
                   console.rtb.Text = "wrte the colour"
                   console.rtb.Refresh()
               End Sub)
        Assert.True(UI.WaitFor(Function() flagged.Contains("wrte")), "not flagged after the start")
        Assert.DoesNotContain("colour", flagged)
        UI.Run(Sub() console.rtb.Clear())
        ' Removed, the language is gone and en_US checks again; removing another keeps the choice.
        IO.File.Copy(usDic, IO.Path.Combine(folder, "en_AU.dic"))
        UI.Run(Sub() console.btnOptions.InvokeOnClick())
        options = Opened(Of mivaRix.Options)()
        UI.Run(Sub() Raise(options.LinkLabel2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(options.LinkLabel2.Links(0))))
        dicts = Opened(Of mivaRix.Dictionaries)()
        ' Removing a language other than the chosen one leaves default_dictionary set to en_GB.
        click("en_AU")
        Assert.Equal("Download", cell("en_AU"))
        Assert.Equal("en_GB", UI.Eval(Function() mivaRix.My.Settings.default_dictionary))
        ' Removing the chosen en_GB changes its cell back to "Download" and deletes its file.
        click("en_GB")
        Assert.Equal("Download", cell("en_GB"))
        Assert.False(IO.File.Exists(IO.Path.Combine(folder, "en_GB.dic")))
        UI.Run(Sub()
                   dicts.Close()
                   options.btnOk.PerformClick()
               End Sub)
        Session.EndChats("tc-spell2")
    End Sub
    <Fact>
    Public Sub Feedback_RatingsAndCommentReachTheServer()
        Dim console = Session.Console()
        UI.Run(Sub() console.btnfeedback.InvokeOnClick())
        Dim form = Opened(Of mivaRix.FeedbackForm)()
        UI.ClearMessages()
        ' Submit first checks the ratings and only then the comment, so the two refusals come in
        ' this order.
        UI.Run(Sub() form.btnSubmit.PerformClick())
        Assert.Equal("Please provide software ratings", UI.LastMessage())
        UI.Run(Sub()
                   form.RatingControl1.CurrentRating = 4
                   form.RatingControl2.CurrentRating = 2
                   form.RatingControl3.CurrentRating = 5
                   form.btnSubmit.PerformClick()
               End Sub)
        Assert.Equal("Please enter comments / feedback", UI.LastMessage())
        ' A GUID makes the comment unique, so the later query finds exactly this row.
        Dim text = "tc feedback " & Guid.NewGuid().ToString("N")
        UI.Run(Sub()
                   form.EditBox4.Text = text
                   form.btnSubmit.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Thank You for your feedback" AndAlso Not form.Visible), "no thanks: " & UI.LastMessage())
        Dim row = Server.Query("select ratings, op_id from feedback where mid = 1 and feedback = @p0", text).Rows(0)
        ' The three ratings are stored in control order, joined by "::": 4, 2 and 5 give
        ' "4::2::5".
        Assert.Equal("4::2::5", CStr(row(0)))
        Assert.Equal(CInt(mivaRix.common.op_id), CInt(row(1)))
    End Sub

    <Fact>
    Public Sub SendLogs_F9ZipsTheErrorLogsAndTheServerKeepsThem()
        Dim console = Session.Console()
        ' The error folder is built from the common path fields and emptied, so the first send
        ' finds no report.
        Dim errors = mivaRix.common.tempPath & "/" & mivaRix.common.folder & "/" & mivaRix.common.mName & "/" & mivaRix.common.oName & "/Errors"
        IO.Directory.CreateDirectory(errors)
        For Each f In IO.Directory.GetFiles(errors)
            IO.File.Delete(f)
        Next
        ' F9 is raised through OnKeyUp and queued with BeginInvoke, so Run returns before the key
        ' handler opens SendLogs.
        Dim pressF9 = Sub() UI.Run(Sub() console.BeginInvoke(New Action(Sub() Raise(console, "OnKeyUp", New KeyEventArgs(Keys.F9)))))
        pressF9()
        Dim logs = Opened(Of mivaRix.SendLogs)()
        UI.ClearMessages()
        UI.Run(Sub() logs.btnSendLog.PerformClick())
        Assert.Equal("No report found.", UI.LastMessage())
        UI.Run(Sub() logs.Close())
        ' One error entry is written, so the second send has a log to zip.
        mivaRix.common.WriteErrorMessage("", "tc test entry", "SettingsJobsTests")
        Dim outbox = IO.Directory.CreateDirectory(IO.Path.Combine(ServerFolder(), "data", "outbox")).FullName
        ' The outbox is listed first, so Except followed by Single picks the one mail this send
        ' adds and fails if there is none or more than one.
        Dim before = IO.Directory.GetFiles(outbox)
        pressF9()
        logs = Opened(Of mivaRix.SendLogs)()
        UI.Run(Sub() logs.btnSendLog.PerformClick())
        Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Logs have been sent. Thank you." AndAlso logs.IsDisposed), "not sent: " & UI.LastMessage())
        Dim eml = IO.File.ReadAllText(IO.Directory.GetFiles(outbox).Except(before).Single())
        Assert.Contains("Error logs of operator " & Session.OperatorLogin, eml)
        Assert.Contains(mivaRix.common.mName & "_" & Session.OperatorLogin & "_error.zip", eml)
        ' The crash window's "Send Error Report" sends the error text the same way.
        before = IO.Directory.GetFiles(outbox)
        UI.Run(Sub()
                   Dim report As New mivaRix.SendReport
                   report.rtbStack.Text = "tc crash in sendNow"
                   ' ReportBG_DoWork is invoked directly, with the report as sender and no event
                   ' arguments, so the send finishes within this Run and its mail already exists
                   ' afterwards.
                   report.GetType().GetMethod("ReportBG_DoWork", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(report, {report, Nothing})
                   report.Dispose()
               End Sub)
        eml = IO.File.ReadAllText(IO.Directory.GetFiles(outbox).Except(before).Single())
        Assert.Contains(mivaRix.common.mName & "_" & Session.OperatorLogin & "_report.txt", eml)
        ' The error text is found in the mail as the Base64 of its UTF-8 bytes.
        Assert.Contains(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("tc crash in sendNow")), eml)
    End Sub

    Private Shared Function ServerFolder() As String
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        ' The loop walks up from the test's base folder until a "stubs" folder is found; trimming
        ' the trailing "/" lets GetDirectoryName move up one level instead of only dropping the
        ' slash.
        Do Until IO.Directory.Exists(IO.Path.Combine(root, "stubs"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Return IO.Path.Combine(root, "stubs/server/bin/Debug/net48")
    End Function

    <Fact>
    Public Sub CheckForUpdateAndAbout_TellTheVersion()
        Dim console = Session.Console()
        UI.Run(Sub() console.btnCheckUpdates.InvokeOnClick())
        Dim update = Opened(Of mivaRix.CheckForUpdate)()
        ' The label is polled because the check for updates fills it in only some time after the
        ' window opens; a timeout reports the label's text.
        Assert.True(UI.WaitFor(Function() update.Label1.Text = "No Update(s) Available"), update.Label1.Text)
        Assert.False(UI.Eval(Function() update.btnDownLoadLatest.Visible))
        UI.Run(Sub() update.Close())
        ' The About click is queued, so Run returns even if the box is shown modally.
        UI.Run(Sub() console.BeginInvoke(New Action(AddressOf console.btnAbout.InvokeOnClick)))
        Dim about = Opened(Of mivaRix.AboutBox1)()
        ' The expected version is read from the assembly that holds the Chat class.
        Assert.Equal("Version " & GetType(mivaRix.Chat).Assembly.GetName().Version.ToString(), UI.Eval(Function() about.LabelVersion.Text))
        UI.Run(Sub() about.Close())
    End Sub

    <Fact>
    Public Sub ChangeProfileImage_UploadsAndTheProfileShowsTheNewImage()
        Dim console = Session.Console()
        UI.Run(Sub() console.BtnOpProfile.InvokeOnClick())
        Dim profile = Opened(Of mivaRix.OperatorProfile)()
        ' The profile's Change Image click is queued, so Run returns while the image window opens.
        UI.Run(Sub() profile.BeginInvoke(New Action(AddressOf profile.btnChangeImage.PerformClick)))
        Dim change = Opened(Of mivaRix.ChangeProfileImage)()
        UI.ClearMessages()
        ' Uploading by URL with an empty address is refused with the image-format message.
        UI.Run(Sub() change.btnuploadUrl.PerformClick())
        Assert.Equal("Please enter a valid image url. Image should be .jpg or .gif", UI.LastMessage())
        Dim image = IO.Path.Combine(IO.Path.GetTempPath(), "tc-face.jpg")
        ' An 8 by 8 bitmap saved as JPEG is a real .jpg file for the upload.
        Using bmp As New Drawing.Bitmap(8, 8)
            bmp.Save(image, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        UI.Run(Sub()
                   change.txtimagecomputer.Text = image
                   change.btnuploadComp.PerformClick()
               End Sub)
        ' The image window disposes itself after a successful upload.
        Assert.True(UI.WaitFor(Function() change.IsDisposed), "still open: " & UI.LastMessage())
        Dim stored = CStr(Server.Query("select opimage from adminaccounts where mid = 1 and userid = @p0", Session.OperatorLogin).Rows(0)(0))
        Assert.EndsWith(".jpg", stored)
        ' The stored image path is also kept in the OpImage setting.
        Assert.Equal(stored, mivaRix.My.Settings.OpImage)
        ' The profile reads itself again and shows it.
        Assert.True(UI.WaitFor(Function() profile.picImage.ImageLocation = stored), "profile shows " & UI.Eval(Function() profile.picImage.ImageLocation))
        UI.Run(Sub() profile.Close())
    End Sub

    <Fact>
    Public Sub WebsitePush_SendsTheUrlToTheSelectedVisitor()
        Server.Visitor("tc-push", "arrive", "Paula Push")
        Dim console = Session.Console()
        ' GetQuickRowIndexes returns -1 until the arriving visitor is listed.
        Assert.True(UI.WaitFor(Function() console.GetQuickRowIndexes("tc-push") <> -1), "the visitor is not listed")
        UI.Run(Sub()
                   ' The grid row is selected by its sid cell, so the menu item acts on this
                   ' visitor.
                   console.VisitorsGrid.Row = Enumerable.Range(0, console.VisitorsGrid.RowCount).First(Function(i) console.VisitorsGrid.GetRow(i).Cells("sid").Text = "tc-push")
                   console.WebsitePuchToolStripMenuItem.PerformClick()
               End Sub)
        Dim push = Opened(Of mivaRix.WebsitePush)()
        UI.ClearMessages()
        UI.Run(Sub() push.btnOk.PerformClick())
        ' An empty URL is refused first, and then one that is not a valid URL.
        Assert.Equal("Please provide target URL", UI.LastMessage())
        UI.Run(Sub()
                   push.txturl.Text = "not a url"
                   push.btnOk.PerformClick()
               End Sub)
        Assert.Equal("Please provide valid target URL", UI.LastMessage())
        UI.Run(Sub()
                   push.txturl.Text = "http://www.demo.example/offer.html"
                   push.txtmsg.Text = "Have a look" & vbCrLf & "at this"
                   push.btnOk.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Your request for Website Push has been sent"), UI.LastMessage())
        Dim row = Server.Query("select targeturl, welcomemessage from websitepush where mid = 1 and sid = @p0", "tc-push").Rows(0)
        Assert.Equal("http://www.demo.example/offer.html", CStr(row(0)))
        ' The line break in the message is stored as "<br>".
        Assert.Equal("Have a look<br>at this", CStr(row(1)))
    End Sub
    <Fact>
    Public Sub NewMessageAlert_ALineInAnotherTabAlertsAndViewGoesThere()
        Dim talking = Session.Chatting("tc-alert1", "Alma")
        Session.Chatting("tc-alert2", "Bert")
        Dim console = Session.Console()
        ' showNtf2 turns the new-message alert on.
        mivaRix.My.Settings.showNtf2 = True
        ' The tab of the last chat accepted, tc-alert2, is selected, so a line from tc-alert1
        ' arrives in a tab that is not shown.
        Assert.Equal("tc-alert2", UI.Eval(Function() console.chattab.SelectedTabPage.Name))
        Server.Visitor("tc-alert1", "say", "Are you there?")
        Dim alert = Opened(Of mivaRix.newMessageAlert)()
        ' The alert's title carries the visitor's name, and Label3 holds the sid that View uses.
        Assert.Equal({"New Message - Alma", "tc-alert1"}, UI.Eval(Function() {alert.Label1.Text, alert.Label3.Text}))
        Assert.Equal("New Message", UI.Eval(Function() Page(console, "tc-alert1").TooltipTitle))
        ' View selects the chat that sent the line and closes the alert, which leaves it disposed.
        UI.Run(Sub() Raise(alert.btnview, "OnClick", EventArgs.Empty))
        Assert.Equal("tc-alert1", UI.Eval(Function() console.chattab.SelectedTabPage.Name))
        Assert.True(UI.Eval(Function() alert.IsDisposed))
        Session.EndChats("tc-alert1", "tc-alert2")
    End Sub
End Class
