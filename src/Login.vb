' Drives the operator sign-in window, filling the credentials from saved settings, checking them
' and calling the login web service on a background thread. The reply is marshalled back to the UI
' thread with Invoke. After a successful login, a second thread reads the account's pushes from
' MySQL, and the UI step copies them into a per-operator registry key, saves the profile to
' settings and swaps this form for the chat window. _worker_login and _worker_canned act as busy
' flags, so a second thread of either kind is not started while one is set. Panel2 docks to fill
' as a busy overlay and goes back to the left when the form is usable again.
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports System.Net
Imports System.Net.Security
Imports Janus.Windows.Common

Public Class Login
    Dim msg As String = Nothing
    ''' <summary>
    ''' Reply of the last login call: written by the login thread, then read on the UI thread and by
    ''' LoadCannedDo, which queries with its mid.
    ''' </summary>
    Dim op As LoginOperator.loadPerson
    Dim dataRS As String = ""
    ''' <summary>
    ''' Trimmed credentials are copied here from the boxes or settings before a thread starts, so
    ''' the worker threads never read controls.
    ''' </summary>
    Dim login_acc_name As String = ""
    Dim login_op_name As String = ""
    Dim login_pwd_name As String = ""
    ''' <summary>
    ''' LoadCannedDo clears and refills this, and LoadCannedDo_sub reads its Tables(0).
    ''' </summary>
    Dim ds_cnd As New DataSet
    Dim regKey As RegistryKey
    ''' <summary>
    ''' Set while a login pass is running; LoginApplication starts no new thread until the UI step
    ''' resets it.
    ''' </summary>
    Dim _worker_login As Thread
    Dim _worker_canned As Thread

    Public Sub New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub
    Private Sub Login_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            Activate()
            BringToFront()
        Catch ex As Exception
        End Try
        Try
            ' Runs at Shown, after Load has filled the fields, so the automatic login starts with
            ' the form already on screen.
            If My.Settings.AutomaticLogin = True Then create_auto_login()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub login_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A saved custom colour takes precedence, then a saved non-default Office scheme, and
        ' otherwise a fixed fallback scheme.
        If My.Settings.CustomColor <> Color.Empty Then
            VisualStyleManager.DefaultOfficeColorScheme = CType(4, OfficeColorScheme)
            VisualStyleManager.DefaultOfficeCustomColor = My.Settings.CustomColor
        ElseIf My.Settings.OfficeColor <> CType(0, OfficeColorScheme) Then
            VisualStyleManager.DefaultOfficeColorScheme = My.Settings.OfficeColor
        Else
            VisualStyleManager.DefaultOfficeColorScheme = CType(2, OfficeColorScheme)
        End If
        create_default_dir()
        Try
            loginOnLoad()
        Catch ex As Exception
        End Try
    End Sub
    Sub loginOnLoad()
        ' Clears the session globals so a previous operator's identity does not carry over when
        ' the form is shown again.
        m_id = ""
        mName = ""
        oName = ""
        opFullName = ""
        op_id = ""
        If My.Settings.Remember = True Then
            txtusername.Text = My.Settings.AccNameText
            txtoplogin.Text = My.Settings.OpLoginText
            ' The password is stored protected; unprotectPassword reverses the protectPassword
            ' call in LoadCannedDo_sub.
            txtoppass.Text = unprotectPassword(My.Settings.OpPassText)
            chkremember.Checked = True
            login_acc_name = Trim(My.Settings.AccNameText)
            login_op_name = Trim(My.Settings.OpLoginText)
            login_pwd_name = Trim(unprotectPassword(My.Settings.OpPassText))
        End If
    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        loginStart()
    End Sub
    Private Sub loginStart()
        login_acc_name = Trim(txtusername.Text)
        login_op_name = Trim(txtoplogin.Text)
        login_pwd_name = Trim(txtoppass.Text)
        ' The first empty field gets focus and nothing is sent; a password of only spaces trims to
        ' "" and sends focus to txtoppass.
        If login_acc_name = "" Then
            txtusername.Focus()
        ElseIf login_op_name = "" Then
            txtoplogin.Focus()
        ElseIf login_pwd_name = "" Then
            txtoppass.Focus()
        Else
            Panel2.Dock = DockStyle.Fill
            LoginApplication()
        End If
    End Sub

    Private Sub LoginApplication()
        ' A click while a login is still running is ignored.
        If _worker_login Is Nothing Then
            _worker_login = New Thread(AddressOf LoginApplicationDo)
            _worker_login.Start()
        End If
    End Sub
    Private Sub LoginApplicationDo()
        Dim data As LoginOperator.checklogin = New LoginOperator.checklogin
        data.Url = siteurl + "console/server/login.php?wsdl"
        ' ServicePointManager is process-wide, so this callback applies to every later HTTPS call,
        ' not just this one.
        ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
        If My.Settings.ShowAwayLogin = True Then
            opStatus = "2"
        Else
            opStatus = "1"
        End If
        Dim version As String = My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString
        op = Nothing
        ' An InvalidOperationException is swallowed and leaves op as Nothing, and the UI step then
        ' ends the application.
        Try
            op = data.login(login_acc_name, login_op_name, login_pwd_name, opStatus, osinfo, rsinfo, randomKey, version)
        Catch ex As System.Net.WebException
            ' On a connection failure the thread ends the application and returns without the
            ' Invoke below.
            DisplayMessage("There is a problem connecting to the server. Please try again later", MessageBoxIcon.Error) : Application.Exit() : Exit Sub
        Catch e As System.InvalidOperationException
        Finally
            data.Dispose() : data = Nothing
        End Try
        Dim del As LoginApplicationDo_del = New LoginApplicationDo_del(AddressOf LoginApplicationDo_sub)
        ' Invoke blocks this thread until the UI step has run, so the controls are touched only on
        ' the UI thread.
        Me.Invoke(del)
    End Sub
    Private Delegate Sub LoginApplicationDo_del()
    Private Sub LoginApplicationDo_sub()
        Try
            If op Is Nothing Then Application.Exit() : Exit Sub
            ' Code "0" is a rejection: the overlay is withdrawn, the server's message is shown and
            ' the fields stay filled for another try.
            If op.code = "0" Then
                Panel2.Dock = DockStyle.Left
                Label4.Text = "Connecting"
                DisplayMessage(op.msg, MessageBoxIcon.Error)
            Else
                Label4.Text = "Preparing Dashboard"
                loginInitial(login_acc_name, login_op_name)
                LoadCanned()
            End If
            ' Cleared only here, so the next click can start a new login.
            _worker_login = Nothing
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "loginbg_RunWorkerCompleted")
        End Try
    End Sub
    Private Sub create_auto_login()
        ' Auto-login needs all three saved values to be non-empty; otherwise the form waits for a
        ' manual login.
        If My.Settings.AccNameText <> "" AndAlso My.Settings.OpLoginText <> "" AndAlso My.Settings.OpPassText <> "" Then
            login_acc_name = Trim(My.Settings.AccNameText)
            login_op_name = Trim(My.Settings.OpLoginText)
            login_pwd_name = Trim(unprotectPassword(My.Settings.OpPassText))
            Panel2.Dock = DockStyle.Fill
            LoginApplication()
        End If
    End Sub
    Private Sub lnkForgetPass_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkForgetPass.LinkClicked
        openURL(siteurl + "account/reset-operator-password.php")
    End Sub
    Private Sub lnkWhySignup_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkWhySignup.LinkClicked
        openURL(siteurl + "about-account.php")
    End Sub
    Private Sub lnkSignUp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSignUp.LinkClicked
        openURL(AccUrl)
    End Sub
    Private Sub Panel2_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.DockChanged
        ' Mono keeps the filled width when the overlay goes back to the left: back to its strip. On
        ' a Login shown again the strip's width is already the panel's own, and Mono then leaves its
        ' window filled: it is resized through another width.
        If Panel2.Dock = DockStyle.Left Then Panel2.Width = 11 : Panel2.Width = 10
    End Sub
    ''' <summary>
    ''' Bound to FormClosed, so closing this window ends the application; Hide in LoadCannedDo_sub
    ''' does not raise it, so the chat window stays.
    ''' </summary>
    Private Sub login_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub
    Private Sub EditBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtusername.KeyDown
        ' Ctrl+Backspace is swallowed, so the boxes receive no character for it.
        If (e.KeyCode = Keys.Back) And (e.Control = True) Then e.SuppressKeyPress = True
    End Sub
    Private Sub EditBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtoplogin.KeyDown
        If (e.KeyCode = Keys.Back) And (e.Control = True) Then e.SuppressKeyPress = True
    End Sub
    Private Sub EditBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtoppass.KeyDown
        If (e.KeyCode = Keys.Back) And (e.Control = True) Then e.SuppressKeyPress = True
    End Sub

    Private Sub LoadCanned()
        If _worker_canned Is Nothing Then
            _worker_canned = New Thread(AddressOf LoadCannedDo)
            _worker_canned.Start()
        End If
    End Sub
    Private Delegate Sub LoadCannedDo_del()
    Private Sub LoadCannedDo_sub()
        m_id = op.mid
        mName = login_acc_name
        oName = op.userid
        ' The display name falls back to the userid when the server returns an empty name.
        opFullName = IIf(op.name <> "", op.name, op.userid)
        op_id = op.id
        ' Unchecking only clears Remember; earlier saved values stay in settings but loginOnLoad
        ' ignores them.
        If chkremember.CheckState = CheckState.Checked Then
            My.Settings.Remember = True
            My.Settings.AccNameText = mName
            My.Settings.OpLoginText = oName
            My.Settings.OpPassText = protectPassword(login_pwd_name)
        Else
            My.Settings.Remember = False
        End If
        My.Settings.Username = oName
        My.Settings.Name = op.name
        My.Settings.Email = op.email
        My.Settings.OpImage = op.opimage
        If op.audiochat = 1 Then audiochat = True
        If op.videochat = 1 Then videochat = True
        Dim keyname As String
        Dim keyvalue As String
        Try
            Dim registryKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            ' For account "acct1" and operator "op1" the path is
            ' SOFTWARE\<folder>\acct1\op1\Response\Global.
            Dim globalKey As RegistryKey = registryKey.OpenSubKey("SOFTWARE\" & folder & "\" & mName & "\" & oName & "\Response\Global")
            ' Deleting and recreating the key drops values from an earlier session that are no
            ' longer in pushes; DeleteSubKey throws if the key has subkeys, and that lands in the
            ' Catch.
            If globalKey IsNot Nothing Then globalKey.Close() : Registry.LocalMachine.DeleteSubKey("SOFTWARE\" & folder & "\" & mName & "\" & oName & "\Response\Global")
            Registry.LocalMachine.CreateSubKey("SOFTWARE\" & folder & "\" & mName & "\" & oName & "\Response\Global").Close()
            regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\" & folder & "\" & mName & "\" & oName & "\Response\Global", True)
            ' Column 0 is the name and column 1 is the value, matching the select order.
            For Each reader As DataRow In ds_cnd.Tables(0).Rows()
                keyname = reader(0) : keyvalue = reader(1)
                ' The key was just recreated, so an existing value only arises when the query
                ' returns a name twice; the later row wins.
                If regKey.GetValue(keyname) Is Nothing Then
                    regKey.SetValue(keyname, keyvalue)
                Else
                    regKey.DeleteValue(keyname, True)
                    regKey.SetValue(keyname, keyvalue)
                End If
            Next
            regKey.Close()
        Catch ex As Exception
            ' A registry failure is only logged, and the login still continues to the chat window.
            If regKey IsNot Nothing Then regKey.Close()
            WriteErrorMessage("", ex.Message, "cannedbg_RunWorkerCompleted")
        End Try
        Try
            Panel2.Dock = DockStyle.Left
            txtoppass.Text = ""
            Label4.Text = "Connecting"
            ' Lets the reset overlay and label repaint before the form is hidden.
            Application.DoEvents()
            Refresh()
            Hide()
            WriteEventLog("Operator " & oName & " enters operator console", "logs_1")
            Chat.Show()
            _worker_canned = Nothing
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "LoadCannedDo_sub End")
            ' A failure while switching to the chat window ends the application.
            DisplayMessage("There was problem connecting to server. Please try again. ", MessageBoxIcon.Error) : Application.Exit()
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after a failed query; it resets the overlay and the flag so the form
    ''' can be used to try again.
    ''' </summary>
    Private Sub LoadCannedFailed_sub()
        Panel2.Dock = DockStyle.Left
        Label4.Text = "Connecting"
        _worker_canned = Nothing
        DisplayMessage("There was problem connecting to server. Please try again. ", MessageBoxIcon.Error)
    End Sub
    Private Sub LoadCannedDo()
        Dim theConnection As MySqlConnection = New MySqlConnection(connString_Server)
        ' The account id goes in as the @mid parameter, not by string concatenation.
        Dim theCommand As MySqlCommand = New MySqlCommand("select name, value from pushes where mid = @mid order by name asc", theConnection)
        theCommand.Parameters.AddWithValue("@mid", op.mid)
        Dim theAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Try
            theConnection.Open()
            ' Without the clear, Fill would append to the previous table, and Tables(0) would mix
            ' rows from the earlier run.
            ds_cnd.Tables.Clear()
            theAdapter.SelectCommand = theCommand
            theAdapter.Fill(ds_cnd)
            theConnection.Close()
            theConnection.Dispose()
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "cannedbg_DoWork")
            theConnection.Dispose()
            Try
                ' Wrapped because Invoke throws if the form's handle is gone, and nothing on this
                ' thread could handle that.
                Me.Invoke(New LoadCannedDo_del(AddressOf LoadCannedFailed_sub))
            Catch
            End Try
            Exit Sub
        End Try
        Try
            Dim del As LoadCannedDo_del = New LoadCannedDo_del(AddressOf LoadCannedDo_sub)
            Me.Invoke(del)
        Catch ex As Exception
        End Try
    End Sub
End Class
