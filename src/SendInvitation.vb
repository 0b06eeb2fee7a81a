' Lets an operator invite a chat visitor. On load it fills the department list from the local SQL
' CE database and offers two invitation styles. The send button copies the selections into fields
' and starts a background worker. On the server MySQL database, the worker deletes any earlier
' request and chat session for the visitor and then records a new request in one batch. When the
' batch succeeds, the completion handler opens a chat tab named after the visitor's session id and
' closes the form.
Imports MySql.Data
Imports System.Data.SqlServerCe
Imports MySql.Data.MySqlClient
Public Class SendInvitation
    Dim inviteME As String
    Dim chatuser_i As String
    Dim chatuserIP_i As String
    Dim dataIC As String = ""
    Dim depart As String = ""
    Dim style As String = ""
    Dim email As String = ""
    Dim hostname As String = ""

    ''' <summary>
    ''' The email and host arguments are stored but are not used anywhere else in this class.
    ''' </summary>
    Public Sub New(ByVal _inviteME As String, ByVal _chatuser_i As String, ByVal _chatuserIP_i As String, ByVal _chatuserEmail_i As String, ByVal _chatuserHost_i As String)
        InitializeComponent()
        inviteME = _inviteME
        chatuser_i = _chatuser_i
        chatuserIP_i = _chatuserIP_i
        email = _chatuserEmail_i
        hostname = _chatuserHost_i
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub


    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub sendInvitation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sql_conn As New SqlCeConnection(common.connString)
        sql_conn.Open()
        cmbDeparment.Items.Clear()
        ' AllDepartmentList holds colon-separated department ids, and each id is looked up on its
        ' own. For example, "3: 7" splits to "3" and " 7", and Trim turns the second into "7".
        If common.AllDepartmentList <> "" Then
            Dim departmentIDs() As String = common.AllDepartmentList.Split(":"c)
            For x = 0 To departmentIDs.Length - 1
                Dim d_do As String = Trim(departmentIDs(x))
                Dim deprt_cmnd As New SqlCeCommand("select * from department where id = @id", sql_conn)
                deprt_cmnd.Parameters.AddWithValue("@id", d_do)
                Dim dprt_rdr As SqlCeDataReader = deprt_cmnd.ExecuteReader
                Do While dprt_rdr.Read = True
                    ' Column index 2 of each matching department row becomes the combo item.
                    cmbDeparment.Items.Add(dprt_rdr(2))
                Loop
                dprt_rdr.Close()
                deprt_cmnd.Dispose()
            Next
        Else
            ' With no department list, a single "Global" entry is offered instead.
            cmbDeparment.Items.Add("Global")
        End If

        If cmbDeparment.Items.Count > 0 Then
            ' Selects the first entry so that a department value exists when Send is clicked.
            cmbDeparment.SelectedIndex = 0
        End If

        cmbinvite.Items.Clear()
        cmbinvite.Items.Add("Fixed Position", "fixed")
        cmbinvite.Items.Add("Floating Style", "floating")
        cmbinvite.SelectedIndex = 0
        sql_conn.Close()
        sql_conn.Dispose()

    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles btnsendNow.Click
        ' Both selections are copied into fields on the UI thread because DoWork reads the fields
        ' rather than the controls.
        depart = CStr(cmbDeparment.SelectedValue)
        style = CStr(cmbinvite.SelectedValue)
        PictureBox1.Visible = True
        btnsendNow.Enabled = False
        ' The message text is read here and passed to the worker as its argument.
        ' RunWorkerAsync throws if the worker is still running.
        If inviteChatBg.IsBusy <> True Then
            inviteChatBg.RunWorkerAsync(txtmsg.Text)
        End If
    End Sub

    Private Sub inviteChatBg_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles inviteChatBg.DoWork
        Dim sql_conn As New MySqlConnection(common.connString_Server)
        Dim da As New MySqlDataAdapter
        Try
            sql_conn.Open()
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "inviteChatBg_DoWork")
            Exit Sub
        End Try
        Dim msg As String = Trim(CStr(e.Argument))
        Dim cmd_get_Res As String = ""
        ' The deletes run before the insert, so inviting the same visitor again leaves one request
        ' row and no old chat session for this mid/sid pair.
        cmd_get_Res = "delete from requests where mid = @mid and sid = @sid;"
        cmd_get_Res &= "delete from chatsessions where mid = @mid and sid = @sid;"
        ' timed is set from the server's clock in Unix seconds, not from the client.
        cmd_get_Res &= "insert into requests set mid = @mid, sid = @sid, userip = @userip, adminid = @adminid, status = 'Requested Chat', depart = @depart, message = @message, timed = UNIX_TIMESTAMP(), style = @style;"
        cmd_get_Res &= "update usersessions SET adminid = @adminid, status = 'Requested Chat', transferred = 0 where mid = @mid and sid = @sid;"
        Dim comnd As New MySqlCommand(cmd_get_Res, sql_conn)
        ' A Nothing value for any of these is sent as an empty string instead.
        comnd.Parameters.AddWithValue("@mid", If(common.m_id, ""))
        comnd.Parameters.AddWithValue("@sid", If(inviteME, ""))
        comnd.Parameters.AddWithValue("@userip", If(chatuserIP_i, ""))
        comnd.Parameters.AddWithValue("@adminid", If(common.oName, ""))
        comnd.Parameters.AddWithValue("@depart", If(depart, ""))
        comnd.Parameters.AddWithValue("@message", msg)
        comnd.Parameters.AddWithValue("@style", If(style, ""))
        Try
            comnd.ExecuteNonQuery()
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "inviteChatBg_DoWork")
            Exit Sub
        Finally
            sql_conn.Close()
            sql_conn.Dispose()
        End Try
        ' "1" is set only after the whole batch has run without an exception.
        e.Result = "1"
    End Sub

    Private Sub inviteChatBg_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles inviteChatBg.RunWorkerCompleted
        btnsendNow.Enabled = True
        PictureBox1.Visible = False
        ' e.Result stays Nothing when DoWork exits early after a failed connection or command,
        ' which counts as not "1" and shows the error.
        If e.Result <> "1" Then
            common.DisplayMessage("Request can not sent. Please try again", MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            ' Runs only after the server batch succeeded.
            UpdateVisitorInvite("1", inviteME)
            Dim xtp_inviteChat As New DevExpress.XtraTab.XtraTabPage
            If Trim(chatuser_i) <> "" Then
                xtp_inviteChat.Text = verify_name(chatuser_i, 15)
            Else
                xtp_inviteChat.Text = "Visitor"
            End If
            xtp_inviteChat.Name = inviteME
            xtp_inviteChat.Image = My.Resources.Resources.invite
            xtp_inviteChat.Tooltip = "invite"
            ' An open tab with the same visitor id is disposed, so the new tab takes its place
            ' instead of duplicating it.
            For Each xtp As DevExpress.XtraTab.XtraTabPage In Chat.chattab.Controls
                If xtp.Name = xtp_inviteChat.Name Then
                    xtp.Dispose()
                End If
            Next
            Try
                Dim up As New CreateChat
                With up
                    .Name = "chat" & inviteME
                    .Dock = DockStyle.Fill
                End With
                xtp_inviteChat.Controls.Add(up)
                ' The CreateChat control fills the new page before the page is added to the chat
                ' tab control.
                Chat.chattab.TabPages.Add(xtp_inviteChat)
                Dim tb_count As Integer = Chat.chattab.TabPages.Count
                ' The tab count after adding, including the new page, is passed on.
                updateChatGUI(tb_count)
                WriteEventLog("Invitation has been sent to visitor - " & xtp_inviteChat.Text, "logs_2")
            Catch ex As Exception
                WriteErrorMessage("", ex.Message, "inviteChatBg_RunWorkerCompleted Add Tab")
            End Try

        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "inviteChatBg_RunWorkerCompleted")
        End Try
        ' Selects the last tab, which is the new invite tab when adding it succeeded. This also
        ' runs after a failure in the block above.
        Chat.chattab.SelectedTabPageIndex = Chat.chattab.TabPages.Count - 1
        MyBase.Focus()
        common.DisplayMessage("Request has been sent", MessageBoxIcon.Information)
        Try
            ' The form closes only on the success path, because an error result has already exited
            ' the method.
            Me.Close()
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "inviteChatBg_RunWorkerCompleted")
        End Try
    End Sub
End Class
