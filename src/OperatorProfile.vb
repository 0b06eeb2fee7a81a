Imports System.ComponentModel

''' <summary>
''' An operator's profile from the server (getData). For one's own profile (operatorLogin = oName)
''' the window also updates name and e-mail (upData), changes the password (chPass) and opens
''' ChangeProfileImage; other operators' profiles are read-only.
''' </summary>
Public Class OperatorProfile

    ''' <summary>
    ''' Login of the profile shown. It is compared with oName to decide whether the window is
    ''' editable, and it is sent to getData.
    ''' </summary>
    Private operatorLogin As String = ""

    Public Sub New(ByVal operatorLogin As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.operatorLogin = operatorLogin
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    ''' <summary>
    ''' For another operator's profile, the editing controls are hidden and the window is shortened
    ''' so that Close and the busy picture take the Update button's place. The profile is then
    ''' loaded in the background.
    ''' </summary>
    Private Sub OperatorProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblLogin.Text = operatorLogin
        Me.Text = "Operator Profile - " & operatorLogin
        If operatorLogin <> oName Then
            txtName.ReadOnly = True
            txtEmail.ReadOnly = True
            btnUpdate.Visible = False
            btnChangeImage.Visible = False
            grpPassword.Visible = False
            btnClose.Top = btnUpdate.Top
            PictureBox1.Top = btnUpdate.Top + 2
            ' The height is cut to 10 pixels below the moved Close button.
            Me.ClientSize = New Size(Me.ClientSize.Width, btnClose.Bottom + 10)
        End If
        startWork("load")
    End Sub

    ''' <summary>
    ''' One server call at a time; the texts it sends are read here, on the UI thread.
    ''' </summary>
    Private Sub startWork(ByVal action As String, Optional ByVal value1 As String = "", Optional ByVal value2 As String = "")
        ' A request made while another runs is dropped, not queued; for example, clicking Update
        ' during the first load does nothing.
        If profileBG.IsBusy = True Then
            Exit Sub
        End If
        PictureBox1.Visible = True
        ' The worker receives {action, value1, value2}. DoWork reads the action from index 0 and
        ' the two values from indexes 1 and 2.
        profileBG.RunWorkerAsync(New String() {action, value1, value2})
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If Trim(txtName.Text) = "" Then
            DisplayMessage("Please enter your name", MessageBoxIcon.Error)
            txtName.Focus()
            Exit Sub
        End If
        If EmailAddressCheck(txtEmail.Text) = False Then
            DisplayMessage("Please enter valid email address", MessageBoxIcon.Error)
            txtEmail.Focus()
            Exit Sub
        End If
        ' The server is not asked while the connection status shows no internet, and accessDenied
        ' is the message shown.
        If internetCurrentStatus = False Then
            DisplayMessage(accessDenied, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The trimmed name travels as value1 and comes back in the result's fourth slot, where the
        ' completion handler takes it as the new full name.
        startWork("update", Trim(txtName.Text), Trim(txtEmail.Text))
    End Sub

    Private Sub btnChangePass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePass.Click
        If txtOldPass.Text = "" Then
            DisplayMessage("Please enter your current password", MessageBoxIcon.Error)
            txtOldPass.Focus()
            Exit Sub
        End If
        If txtNewPass.Text = "" Then
            DisplayMessage("Please enter new password", MessageBoxIcon.Error)
            txtNewPass.Focus()
            Exit Sub
        End If
        ' Only the new password is compared with its confirmation; the current one is sent for the
        ' server to judge.
        If txtNewPass.Text <> txtConfirmPass.Text Then
            DisplayMessage("New password and confirm password do not match", MessageBoxIcon.Error)
            txtConfirmPass.Focus()
            Exit Sub
        End If
        If internetCurrentStatus = False Then
            DisplayMessage(accessDenied, MessageBoxIcon.Error)
            Exit Sub
        End If
        startWork("password", txtOldPass.Text, txtNewPass.Text)
    End Sub

    Private Sub btnChangeImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeImage.Click
        Dim cpi As New ChangeProfileImage()
        cpi.ShowDialog()
        cpi.Dispose()
        ' The image may have changed, so the profile is read again.
        startWork("load")
    End Sub

    ''' <summary>
    ''' Result: action, the server's reply, and the error text when the server could not be asked.
    ''' </summary>
    Private Sub profileBG_DoWork(ByVal sender As System.Object, ByVal e As DoWorkEventArgs) Handles profileBG.DoWork
        ' Runs on the worker thread, so it uses only the argument array, this form's login field
        ' and module values, never controls.
        Dim args As String() = e.Argument
        Dim reply As String = ""
        Dim failure As String = ""
        Try
            Select Case args(0)
                Case "load"
                    ' Each service gets its URL from siteurl before the call, and Using disposes
                    ' it even when the call throws.
                    Using ws As New LoadProfile.loadProfile()
                        ws.Url = siteurl & "console/server/loadProfile.php?wsdl"
                        reply = ws.getData(m_id, operatorLogin)
                    End Using
                Case "update"
                    Using ws As New UpdateProfile.updateProfile()
                        ws.Url = siteurl & "console/server/updateProfile.php?wsdl"
                        reply = ws.upData(m_id, oName, args(1), args(2))
                    End Using
                Case "password"
                    Using ws As New ChangePassword.changePassword()
                        ws.Url = siteurl & "console/server/changePassword.php?wsdl"
                        reply = ws.chPass(m_id, oName, args(1), args(2))
                    End Using
            End Select
        Catch exw As System.Net.WebException
            WriteExceptionMessage(exw.Status, exw.Message, "profileBG_DoWork - 1")
            ' Both caught failures set the same message for the user, and reply stays empty.
            failure = accessDenied
        Catch exi As InvalidOperationException
            WriteExceptionMessage(exi.Source, exi.Message, "profileBG_DoWork - 2")
            failure = accessDenied
        End Try
        ' If(reply, "") turns a Nothing reply into an empty string so the completion handler can
        ' split and compare it. args(1) is passed back for the update case.
        e.Result = New String() {args(0), If(reply, ""), failure, args(1)}
    End Sub

    Private Sub profileBG_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles profileBG.RunWorkerCompleted
        If Me.IsDisposed Then Exit Sub
        PictureBox1.Visible = False
        Dim r As String() = e.Result
        ' A non-empty third slot means the server could not be reached. A failed load closes the
        ' window, since there is nothing to show.
        If r(2) <> "" Then
            DisplayMessage(r(2), MessageBoxIcon.Error)
            If r(0) = "load" Then Me.Close()
            Exit Sub
        End If
        Select Case r(0)
            Case "load"
                ' One record: userid, name, email, departments, opimage. Empty for an unknown operator.
                Dim f As String() = r(1).Split(vbTab)
                ' Fewer than five TAB-separated fields counts as not found; for example, the empty
                ' reply for an unknown login splits into one empty field.
                If f.Length < 5 Then
                    DisplayMessage("Operator profile not found.", MessageBoxIcon.Error)
                    Me.Close()
                    Exit Sub
                End If
                lblLogin.Text = f(0)
                txtName.Text = f(1)
                txtEmail.Text = f(2)
                lblDepartments.Text = f(3)
                picImage.Image = Nothing
                ' The picture is cleared first so that a reload without an image shows none.
                ' LoadAsync fetches the image from the URL without blocking the UI thread.
                If f(4) <> "" Then picImage.LoadAsync(f(4))
            Case "update"
                ' "1" means success; any other reply is the server's message and is shown as the
                ' error.
                If r(1) = "1" Then
                    ' Visitors see this name beside the operator's lines from now on.
                    opFullName = r(3)
                    DisplayMessage("Your profile has been updated.", MessageBoxIcon.Information)
                Else
                    DisplayMessage(r(1), MessageBoxIcon.Error)
                End If
            Case "password"
                If r(1) = "1" Then
                    ' A stored password is used by the automatic login, so it follows the change.
                    If My.Settings.OpPassText <> "" Then My.Settings.OpPassText = protectPassword(txtNewPass.Text)
                    ' The fields are cleared only after the stored password has been updated,
                    ' because that line reads txtNewPass.
                    txtOldPass.Text = ""
                    txtNewPass.Text = ""
                    txtConfirmPass.Text = ""
                    DisplayMessage("Your password has been changed.", MessageBoxIcon.Information)
                Else
                    DisplayMessage(r(1), MessageBoxIcon.Error)
                End If
        End Select
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
