Imports System.Reflection
Imports DevExpress.XtraTab

''' <summary>
''' Settings and help: Options (and Reset settings), the dictionaries and the spell checker,
''' feedback, error logs, updates, the profile image, About, Website Push and the new-message alert.
''' </summary>
Public Class SettingsJobsTests

    Private Shared Function Opened(Of T As Form)() As T
        Assert.True(UI.WaitFor(Function() UI.OpenForm(Of T)() IsNot Nothing, 10), GetType(T).Name & " did not open: " & UI.LastMessage())
        Return UI.OpenForm(Of T)()
    End Function

    Private Shared Function Page(console As mivaRix.Chat, sid As String) As XtraTabPage
        Return console.chattab.TabPages.Cast(Of XtraTabPage)().FirstOrDefault(Function(p) p.Name = sid)
    End Function

    Private Shared Function ChatOf(console As mivaRix.Chat, sid As String) As mivaRix.CreateChat
        Dim p = Page(console, sid)
        Return If(p Is Nothing, Nothing, TryCast(p.Controls("chat" & sid), mivaRix.CreateChat))
    End Function

    ''' <summary>A visitor asks for a chat and the operator accepts it.</summary>
    Private Shared Function Chatting(sid As String, name As String) As mivaRix.CreateChat
        Dim console = Session.Console()
        mivaRix.My.Settings.ShowNtf1 = False
        Server.Visitor(sid, "arrive", name)
        Server.Visitor(sid, "ask", "Hello?", "0")
        Assert.True(UI.WaitFor(Function() Page(console, sid) IsNot Nothing AndAlso Page(console, sid).Tooltip = "request"), "no request tab")
        UI.Run(Sub()
                   console.chattab.SelectedTabPage = Page(console, sid)
                   CType(Page(console, sid).Controls("chat" & sid), mivaRix.ViewQuestion).btnAccept.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid) IsNot Nothing AndAlso ChatOf(console, sid).invitereq.Text = "" AndAlso ChatOf(console, sid).webb.Document IsNot Nothing), "chat not started " & UI.Eval(Function() Page(console, sid)?.Tooltip & "/" & String.Join(",", Page(console, sid)?.Controls.Cast(Of Control).Select(Function(c) c.Name & ":" & c.GetType().Name)) & "/" & chain(console.chattab)))
        Return UI.Eval(Function() ChatOf(console, sid))
    End Function

    Private Shared Function chain(c As Control) As String
        Dim s = ""
        Do While c IsNot Nothing
            s &= c.Name & ":" & c.Visible & "/" & c.Width & "x" & c.Height & " "
            c = c.Parent
        Loop
        Return s
    End Function

    <Fact>
    Public Sub Options_ShowsSavesAndPushesTheSettingsToTheConsole()
        Dim first = Chatting("tc-rtl1", "Rita")
        Dim second = Chatting("tc-rtl2", "Rolf")
        Dim console = Session.Console()
        UI.Run(Sub()
                   mivaRix.My.Settings.ShowAway = True
                   mivaRix.My.Settings.HLocation = "Bottom"
                   console.chattab.SelectedTabPage = Page(console, "tc-rtl1")
                   console.btnOptions.InvokeOnClick()
               End Sub)
        Dim options = Opened(Of mivaRix.Options)()
        ' The controls are named after the settings, whatever the case.
        Assert.True(UI.Eval(Function() options.showAway.Checked AndAlso options.hlocation2.Checked AndAlso Not options.isrtl.Checked AndAlso options.spellcheck.Checked))
        UI.ClearMessages()
        UI.Run(Sub()
                   options.timesamplelist.SelectedIndex = -1
                   options.btnOk.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() UI.LastMessage() = "Timespan can not null."))
        UI.Run(Sub()
                   options.showAway.Checked = False
                   options.hlocation3.Checked = True
                   options.isrtl.Checked = True
                   options.spellcheck.Checked = False
                   options.fontsizelist.SelectedIndex = 3
                   options.timesamplelist.SelectedIndex = 1
                   options.btnOk.PerformClick()
               End Sub)
        Assert.False(UI.Eval(Function() options.Visible))
        Dim s = mivaRix.My.Settings
        Assert.Equal({"False", "Right", "True", "False", "3"}, {CStr(s.ShowAway), s.HLocation, CStr(s.isrtl), CStr(s.spellcheck), CStr(s.fontsizelist)})
        Assert.Equal(CStr(UI.Eval(Function() options.timesamplelist.Items(1).Value)), s.dateformat)
        ' The console takes them at once: direction of the input and of every open chat, tab
        ' headers, font size, spell check.
        Assert.Equal(RightToLeft.Yes, UI.Eval(Function() console.rtb.RightToLeft))
        Assert.Equal(TabHeaderLocation.Right, UI.Eval(Function() console.chattab.HeaderLocation))
        Assert.Equal(3, UI.Eval(Function() console.fontsizelist.SelectedIndex))
        Assert.False(UI.Eval(Function() console.rtb.SpellCheck().ShowMistakes))
        For Each c In {first, second}
            Assert.Equal("rtl", UI.Eval(Function() c.webb.Document.GetElementsByTagName("HTML")(0).GetAttribute("dir")))
        Next
    End Sub
End Class
