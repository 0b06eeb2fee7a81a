''' <summary>Logging in through the Login window against the stand-in server.</summary>
Public Class LoginTests
    <Fact>
    Public Sub AnEmptyFieldTakesTheFocusAndSendsNothing()
        ' Logging out first makes a fresh Login window the one under test.
        Session.Logout()
        UI.ClearMessages()
        ' Building the window, clicking and reading the focus all happen in one UI.Eval. The focus
        ' check therefore sees the state right after the click.
        Dim focused = UI.Eval(Function()
                                  Dim login As New mivaRix.Login
                                  login.Show()
                                  login.txtusername.Text = Session.Account
                                  login.txtoplogin.Text = ""
                                  login.txtoppass.Text = "x"
                                  login.btnLogin.PerformClick()
                                  ' Success means the empty login field took the focus and Panel2
                                  ' was not docked to fill the form.
                                  Dim result = login.txtoplogin.Focused AndAlso login.Panel2.Dock <> DockStyle.Fill
                                  ' Hidden, not closed: closing the Login window ends the program.
                                  login.Hide()
                                  Return result
                              End Function)
        Assert.True(focused)
        ' Nothing may be reported, not even a message box.
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AWrongPasswordShowsTheServersRefusal()
        ' The Login that a logout shows again.
        Session.Console()
        Session.Logout()
        UI.ClearMessages()
        ' The form reference is captured inside UI.Run so the later screen-width check can use it.
        Dim login As mivaRix.Login = Nothing
        UI.Run(Sub()
                   login = UI.Forms.Login
                   login.txtusername.Text = Session.Account
                   login.txtoplogin.Text = Session.OperatorLogin
                   login.txtoppass.Text = "wrong"
                   login.btnLogin.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() UI.Messages.Count > 0))
        ' Only the word password is required, ignoring case, since the refusal text comes from the
        ' server.
        Assert.Contains("password", UI.LastMessage(), StringComparison.OrdinalIgnoreCase)
        ' The "Connecting" overlay is back to its strip on screen: the fields can be corrected.
        Assert.True(UI.WaitFor(Function() ScreenWidth(login.Panel2) < login.Width \ 4, 5), "the fields are covered")
        UI.Run(Sub() login.Hide())
    End Sub

    <Fact>
    Public Sub ARememberedLoginIsFilledInAgain_ItsPasswordNotInClearText()
        Session.Logout()
        Try
            ' Remember is ticked before logging in, so the successful login stores the
            ' credentials.
            UI.Run(Sub() UI.Forms.Login.chkremember.Checked = True)
            Session.Console()
            Assert.True(mivaRix.My.Settings.Remember)
            Assert.NotEqual("", mivaRix.My.Settings.OpPassText)
            ' The stored text must be non-empty and must not contain the plain password.
            Assert.DoesNotContain(Session.Password, mivaRix.My.Settings.OpPassText)
            Session.Logout()
            ' After logout, the Login window must show the original password again, recovered from
            ' OpPassText.
            Assert.Equal(Session.Password, UI.Eval(Function() UI.Forms.Login.txtoppass.Text))
        Finally
            ' Both the checkbox and the setting are reset, so other tests log in without
            ' remembered credentials.
            UI.Run(Sub() UI.Forms.Login.chkremember.Checked = False)
            mivaRix.My.Settings.Remember = False
        End Try
    End Sub

    <Fact>
    Public Sub LoggingInOpensTheConsoleWithTheOperatorsOfTheAccount()
        Dim console = Session.Console()
        ' The grid fills after login, so the test waits for at least two rows.
        Assert.True(UI.WaitFor(Function() console.GridOperators.RowCount >= 2))
        ' The login cell of every grid row is read into a list on the UI thread.
        Dim logins = UI.Eval(Function() Enumerable.Range(0, console.GridOperators.RowCount).Select(Function(i) CStr(console.GridOperators.GetRow(i).Cells("login").Value)).ToList())
        Assert.Contains("alice", logins)
        Assert.Contains("bob", logins)
        ' The account must list exactly two departments.
        Assert.True(UI.WaitFor(Function() console.GridDepartments.RowCount = 2))
    End Sub
End Class
