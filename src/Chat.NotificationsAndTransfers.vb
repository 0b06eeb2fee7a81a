' Turns rows of the local visitors table into chat-tab notifications, runs accepted transfers on a
' background thread, and keeps a local copy of the server's department list.
' createVisitoNotification reads a snapshot of all visitor rows and, based on each row's status
' text, adds, marks or removes tabs in chattab. For a transfer addressed to this operator it calls
' TransferChat, whose thread works against the MySQL server and then hands the result through
' Invoke to TransferChatDo_sub on the UI thread. Each tab's Tooltip string ("request", "refused",
' "transfer", "chatisclosed") is the state marker these methods read and write. A timer and the
' loadingDP BackgroundWorker reload departments in a loop, and each completed load restarts the
' timer.
Imports System.Threading
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports System.IO
Imports Janus.Windows.GridEX
Imports MySql.Data.MySqlClient
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Management
Imports System.Data.OleDb
Imports System.Web

Partial Public Class Chat
    Inherits System.Windows.Forms.Form

#Region "Notifications"
    ''' <summary>
    ''' Loads every visitor row into a DataSet and closes the connection before doing any UI work.
    ''' Each row then runs through five independent Try blocks, so a failure in one status branch is
    ''' logged and the remaining branches and rows still run. If the connection cannot be opened,
    ''' the error is logged and nothing changes.
    ''' </summary>
    Private Sub createVisitoNotification()

        Dim visitor_con As New SqlCeConnection(common.connString)
        Dim visitor_da As SqlCeDataAdapter
        Dim visitor_cmd As SqlCeCommand

        Try
            visitor_con.Open()
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "createVisitoNotification")
            Exit Sub
        End Try

        visitor_cmd = New SqlCeCommand("SELECT * FROM visitors", visitor_con)
        visitor_da = New SqlCeDataAdapter(visitor_cmd)
        Dim visitor_ds As New DataSet()
        visitor_da.Fill(visitor_ds, "visitors")
        ' Closed straight after Fill; the transfer branch below reopens this same connection
        ' object for its update.
        visitor_con.Close()

        If visitor_ds.Tables(0).Rows.Count > 0 Then

            Dim m As Integer = 0

            For m = 0 To visitor_ds.Tables(0).Rows.Count - 1
                Dim vRow As DataRow = visitor_ds.Tables(0).Rows(m)

                Dim vStatus As String = vRow("status")
                Dim sid As String = vRow("sid")
                Dim vname As String = vRow("vname")
                Dim vip As String = vRow("vip")
                Dim vdepartment As String = vRow("vdepartment")
                Dim vdepartmentid As String = vRow("vdepartmentid")
                Dim vtransferred As String = vRow("transferred")
                ' Only reference has a DBNull fallback, which is "0"; the other columns are
                ' assigned directly, outside any Try.
                Dim vreference As String = IIf(IsDBNull(vRow("reference")), "0", vRow("reference"))
                Dim vshow As String = vRow("vshow")
                Dim question As String = ""
                Dim custom As String = ""
                Dim vOperator As String = vRow("operator")
                Dim chatRequestToAgent As String = vRow("toagent")

                'Visitor Chat Requests
                Try
                    ' A request tab is built only when the status contains "Chat Request", vshow
                    ' is "1", and the department is one of this operator's or is 0.
                    If vStatus.Contains("Chat Request") And vshow = "1" AndAlso (common.AllDepartmentList.Contains(vdepartmentid) Or vdepartmentid = 0) Then

                        ' An empty toagent means the request is open to any operator. Otherwise
                        ' only the named operator continues, and Exit Try skips the rest of this
                        ' branch for everyone else.
                        If chatRequestToAgent = "" OrElse chatRequestToAgent = common.oName Then
                            'nothing
                        Else
                            Exit Try
                        End If

                        ' question is filled only in this branch; for the other statuses it stays
                        ' "".
                        question = vRow("question")
                        question = HttpUtility.HtmlDecode(question)
                        ' This catches an apostrophe entity that survives one decode pass, for
                        ' example "&amp;#039;" becomes "&#039;" and then "'".
                        question = question.Replace("&#039;", "'")
                        custom = vRow("custom")

                        Try
                            Dim tab_tmp As New DevExpress.XtraTab.XtraTabPage()
                            tab_tmp.Text = common.verify_name(vname, 15)
                            tab_tmp.Name = sid
                            tab_tmp.Image = My.Resources.phone_animated
                            ' "request" marks an unanswered request. The Refused, Awaiting and
                            ' Chatting branches and disableAllNotification find tabs by this
                            ' value.
                            tab_tmp.Tooltip = "request"
                            tab_tmp.TooltipTitle = vip

                            'visitors request.. disable others
                            For Each m_tab_tmp As DevExpress.XtraTab.XtraTabPage In Me.chattab.Controls
                                ' Any existing tab for this sid that is not closed is disposed
                                ' first, so a repeated pass replaces the request tab instead of
                                ' adding a second one.
                                If (m_tab_tmp.Name = tab_tmp.Name) And (m_tab_tmp.Tooltip <> "chatisclosed") Then
                                    m_tab_tmp.Dispose()
                                End If
                            Next

                            Dim qt_tmp As New ViewQuestion()
                            With qt_tmp
                                .Name = "chat" & tab_tmp.Name
                                .Dock = DockStyle.Fill
                                .lblcustom.Text = custom
                                .lblquestion.Text = question
                                .lblsid.Text = sid
                            End With

                            ' The tab is added to chattab before the question view is placed
                            ' inside it.
                            chattab.TabPages.Add(tab_tmp)
                            tab_tmp.Controls.Add(qt_tmp)

                        Catch ex As Exception
                            common.WriteErrorMessage("", ex.Message, "Chat Request Create Tab")
                        End Try


                        ' This setting brings the form forward and restores the window state saved
                        ' in common.currentWindowState if the form was minimized.
                        If My.Settings.showNtf6 = True Then
                            popupChat.Close()
                            Me.Show()

                            If Me.WindowState = FormWindowState.Minimized Then
                                Me.WindowState = common.currentWindowState
                            End If
                        End If
                        If My.Settings.ShowNtf1 = True Then
                            newRequestWindow = New mivaRix.newRequest()
                            newRequestWindow.Show(5000, sid, vname, vip, question)
                        End If
                        ' The bell plays only when the frequency setting is "Ring Once". The
                        ' buffer holds Length+1 bytes because VB array bounds are inclusive, and
                        ' Read copies Length bytes into it.
                        If My.Settings.playSoundNtf1 = True And My.Resources.bell.CanRead = True And My.Settings.playSoundFrq = "Ring Once" Then
                            Dim soundy(My.Resources.bell.Length) As Byte
                            My.Resources.bell.Read(soundy, 0, My.Resources.bell.Length)
                            My.Computer.Audio.Play(soundy, AudioPlayMode.Background)
                        End If

                        ' After the tab is shown, this sid's reference is reset to "0", and its
                        ' notification and show values are set to "". This relies on the vshow =
                        ' "1" test above so the row is not turned into a tab again on a later
                        ' pass.
                        Dim tabcount As Integer = Me.chattab.TabPages.Count
                        common.updateChatGUI(tabcount)
                        common.UpdateReference("0", sid)
                        common.UpdateNotification("", sid)
                        common.UpdateVisitorShow("", sid)

                    End If
                Catch ex As Exception
                    common.WriteErrorMessage("", ex.Message, "createVisitoNotification - Chat Request - 1")
                End Try

                Try
                    ' For rows that are not requests, an empty show value is set to "1", the value
                    ' the request branch requires.
                    If vStatus.Contains("Chat Request") = False And vshow = "" Then
                        common.UpdateVisitorShow("1", sid)
                    End If
                Catch ex As Exception
                    common.WriteErrorMessage("", ex.Message, "createVisitoNotification - Chat Request - 2")
                End Try

                Try
                    ' A refused request keeps its tab but is switched to "refused" with the
                    ' decline icon. After that, the removal branches and disableAllNotification no
                    ' longer match it. The loop runs forward because nothing is removed.
                    If vStatus.Contains("Chat Refused") Then
                        For m_TabC As Integer = 0 To Me.chattab.TabPages.Count - 1
                            Dim one_tab As DevExpress.XtraTab.XtraTabPage = chattab.TabPages(m_TabC)
                            If (one_tab.Name = sid) And (one_tab.Tooltip = "request") Then
                                one_tab.Tooltip = "refused"
                                one_tab.Image = My.Resources.decline
                                common.WriteEventLog("Visitor refuse/decline request: " + one_tab.Text, "logs_2")
                                common.UpdateNotification("1", sid)
                            End If
                        Next
                    End If
                Catch ex As Exception
                    common.WriteErrorMessage("", ex.Message, "createVisitoNotification - Chat Refused")
                End Try

                Try
                    ' When the visitor is awaiting or chatting with a different operator, this
                    ' operator's pending request tab for that sid is removed. The loop runs
                    ' backward so that removing index i does not shift the tabs still to be
                    ' checked.
                    If vStatus.Contains("Awaiting") And vOperator <> common.oName Then

                        For m_tabC As Integer = Me.chattab.TabPages.Count - 1 To 0 Step -1
                            Dim one_tab As DevExpress.XtraTab.XtraTabPage = chattab.TabPages(m_tabC)
                            If (one_tab.Name = sid) And (one_tab.Tooltip = "request") Then
                                chattab.TabPages.Remove(one_tab)
                                one_tab.Dispose()

                                common.UpdateNotification("1", sid)
                                Dim tabcount As Integer = Me.chattab.TabPages.Count
                                common.updateChatGUI(tabcount)
                            End If
                        Next

                    End If
                Catch ex As Exception
                    common.WriteErrorMessage("", ex.Message, "createVisitoNotification - Awaiting Chat Pickup")
                End Try

                Try
                    If vStatus.Contains("Chatting") And vOperator <> common.oName Then

                        For m_tabC As Integer = Me.chattab.TabPages.Count - 1 To 0 Step -1
                            Dim one_tab As DevExpress.XtraTab.XtraTabPage = chattab.TabPages(m_tabC)
                            If (one_tab.Name = sid) And (one_tab.Tooltip = "request") Then
                                chattab.TabPages.Remove(one_tab)
                                one_tab.Dispose()

                                common.UpdateNotification("1", sid)
                                Dim tabcount As Integer = Me.chattab.TabPages.Count
                                common.updateChatGUI(tabcount)
                            End If
                        Next

                    End If
                Catch ex As Exception
                    common.WriteErrorMessage("", ex.Message, "createVisitoNotification - Chatting")
                End Try

                Try
                    ' vtransferred is a String compared with 0, so VB converts it to a number. A
                    ' non-numeric value throws and is logged by the Catch below. The transfer id
                    ' is copied into the local reference column before the transfer starts.
                    If vStatus.Contains("Chat Transfered") AndAlso vOperator = common.oName AndAlso vtransferred > 0 Then
                        visitor_con.Open()
                        Dim up_trans As String = "update visitors set reference = @reference where sid = @sid"
                        Dim m_request_visitors As New SqlCeCommand(up_trans, visitor_con)
                        m_request_visitors.Parameters.AddWithValue("@reference", vtransferred)
                        m_request_visitors.Parameters.AddWithValue("@sid", sid)
                        m_request_visitors.ExecuteNonQuery()
                        visitor_con.Close()

                        Me.TransferChat(vtransferred, sid)

                    End If
                Catch ex As Exception
                    common.WriteErrorMessage("", ex.Message, "createVisitoNotification - Chat Transfered")
                End Try

            Next

        End If
    End Sub
#End Region

#Region "Transfers"

    ''' <summary>
    ''' Starts the worker thread only when none is running. A transfer that arrives while another is
    ''' still in progress is ignored by this call.
    ''' </summary>
    Private Sub TransferChat(ByVal transid, ByVal sid)
        If (_worker_transfer_chat Is Nothing) Then
            _worker_transfer_chat = New Thread(AddressOf TransferChatDo)
            ' Both values travel as one Object array; TransferChatDo reads them late-bound as
            ' args(0) for the transfer id and args(1) for the sid.
            _worker_transfer_chat.Start(New Object() {transid, sid})
        End If
    End Sub

    Private Sub TransferChatDo(ByVal args As Object)
        Dim m_con As New MySqlConnection(common.connString_Server)
        Dim tr_cmd As MySqlCommand
        Dim tr_reader As MySqlDataReader
        ' Looks up the pending transfer by its id and this account's mid. If no row matches,
        ' values stays an empty array, which TransferChatDo_sub treats as nothing to show.
        Dim mstring As String = "select sid, opfrom, trans from transferchat where id = @id and mid = @mid"
        Dim values() As String = {}

        Try
        m_con.Open()
        tr_cmd = New MySqlCommand(mstring, m_con)
        tr_cmd.Parameters.AddWithValue("@id", args(0))
        tr_cmd.Parameters.AddWithValue("@mid", common.m_id)
        tr_reader = tr_cmd.ExecuteReader
        If tr_reader.Read Then
            ' The order matters: TransferChatDo_sub uses index 0 (sid) for the tab and visitor
            ' lookup, index 1 (opfrom) for the alert, and index 2 (trans) for the transcript file.
            values = {tr_reader.Item("sid"), tr_reader.Item("opfrom"), tr_reader.Item("trans")}
        End If

        tr_reader.Close()

        ' One batch sets the session to Chatting with this operator's name in quotes, clears
        ' transferred, and deletes the transferchat row, so each transfer is consumed once. For
        ' oName Ann the status becomes Chatting "Ann".
        tr_cmd = New MySqlCommand("update usersessions set status = @status, transferred = 0 where mid = @mid and sid = @sid; delete from transferchat where mid = @mid and id = @id;", m_con)
        tr_cmd.Parameters.AddWithValue("@status", "Chatting """ + common.oName + """")
        tr_cmd.Parameters.AddWithValue("@mid", common.m_id)
        tr_cmd.Parameters.AddWithValue("@sid", args(1))
        tr_cmd.Parameters.AddWithValue("@id", args(0))
        tr_cmd.ExecuteNonQuery()
        m_con.Close()
        m_con.Dispose()
        Catch ex As Exception
            ' On failure the worker field is cleared here so a later transfer can start. On
            ' success it is cleared in TransferChatDo_sub instead.
            common.WriteErrorMessage("", ex.Message, "TransBg_DoWork")
            m_con.Close()
            m_con.Dispose()
            _worker_transfer_chat = Nothing
            Exit Sub
        End Try

        Dim _worker_RunWorker As New TransferChatDo_del(AddressOf TransferChatDo_sub)
        ' Invoke runs TransferChatDo_sub on the UI thread, where controls must be created, and
        ' blocks this thread until it returns. values is wrapped in an Object array so it arrives
        ' as a single argument.
        Me.Invoke(_worker_RunWorker, New Object() {values})

    End Sub

    Private Delegate Sub TransferChatDo_del(ByVal args As Object)

    Private Sub TransferChatDo_sub(ByVal args As Object)

        Dim values() As String = args
        ' The worker field is cleared before the empty check, so a lookup that found no transfer
        ' still frees the slot for the next one.
        _worker_transfer_chat = Nothing

        If values.Length = 0 Then Exit Sub

        Dim name As String = ""
        Dim question As String = ""
        Dim email As String = ""
        Dim host As String = ""
        Dim page As String = ""
        Dim text As String = ""
        Dim filename As String = ""

        If values(0) <> "" Then
            Dim con As New SqlCeConnection(common.connString)
            Dim cmd As SqlCeCommand
            Dim reader As SqlCeDataReader
            con.Open()
            cmd = New SqlCeCommand("select * from visitors where sid = @sid", con)
            cmd.Parameters.AddWithValue("@sid", values(0))
            reader = cmd.ExecuteReader
            ' Columns are read by position: 1 name, 2 question, 3 page, 4 email, 5 host, 9 text,
            ' 12 filename. Changing the column order of the visitors table changes which fields
            ' land here. If several rows match, the last one wins; if none match, all stay "".
            While reader.Read
                name = reader.Item(1).ToString
                question = reader.Item(2).ToString
                page = reader.Item(3).ToString
                email = reader.Item(4).ToString
                host = reader.Item(5).ToString
                text = reader.Item(9).ToString
                filename = reader.Item(12).ToString
            End While
            reader.Close()
            con.Close()
            con.Dispose()

            ' Writes the transferred transcript, values(2), to the Transfer folder under op_path
            ' using the visitor's filename, replacing any file with that name.
            Dim sw As New StreamWriter(common.op_path & "\Transfer\" & filename)
            sw.WriteLine(values(2))
            sw.Close()

        End If

        ' When the sid is empty, the lookup and file write are skipped and the tab is built with
        ' an empty name.
        Dim tab_tmp As New DevExpress.XtraTab.XtraTabPage()
        tab_tmp.Text = common.verify_name(name, 15)
        tab_tmp.Name = values(0)
        tab_tmp.Image = My.Resources.transfer
        ' The "transfer" marker keeps this tab out of the request-only branches and
        ' disableAllNotification.
        tab_tmp.Tooltip = "transfer"
        tab_tmp.TooltipTitle = "transfer"
        For Each m_tab_tmp As DevExpress.XtraTab.XtraTabPage In Me.chattab.Controls
            If (m_tab_tmp.Name = tab_tmp.Name) And (m_tab_tmp.Tooltip <> "chatisclosed") Then
                m_tab_tmp.Dispose()
            End If
        Next

        Try


            Dim nChat_tmp As New CreateChat()
            With nChat_tmp
                .Name = "chat" & values(0)
                .Dock = DockStyle.Fill
                .cvemail.Text = email
                .cvhost.Text = host
                .display_question.Text = text
                .transreq.Text = 1
            End With

            tab_tmp.Controls.Add(nChat_tmp)
            Me.chattab.TabPages.Add(tab_tmp)

            Dim tabcount As Integer = Me.chattab.TabPages.Count
            common.updateChatGUI(tabcount)

            If My.Settings.ShowNtf3 = True Then
                notificationAlertWindow = New mivaRix.notificationAlert()
                notificationAlertWindow.Show(5000, name, question, text, values(1))
            End If

            ' The form is restored and the new last tab selected only when the form was minimized;
            ' otherwise the current selection stays.
            If Me.WindowState = FormWindowState.Minimized Then
                popupChat.Close()
                Me.Show()
                Me.WindowState = common.currentWindowState
                Me.chattab.SelectedTabPageIndex = Me.chattab.TabPages.Count - 1
            End If

        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "TransBg_RunWorkerCompleted Add Tab")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Removes every tab still marked "request", looping backward so removals do not skip tabs.
    ''' Refused and transfer tabs stay, and the tab count is pushed to updateChatGUI afterward.
    ''' </summary>
    Private Sub disableAllNotification()
        For i = Me.chattab.TabPages.Count - 1 To 0 Step -1
            Dim m_tmp_i As DevExpress.XtraTab.XtraTabPage = chattab.TabPages(i)
            If (m_tmp_i.Tooltip = "request") Then
                chattab.TabPages.Remove(m_tmp_i)
            End If
        Next

        Dim tcount As Integer = Me.chattab.TabPages.Count
        common.updateChatGUI(tcount)

    End Sub
#Region "Operator Account"

    Private Sub timer_loadingDP_Tick(sender As System.Object, e As System.EventArgs) Handles timer_loadingDP.Tick
        ' The timer stops itself so ticks cannot pile up while a load runs.
        ' loadingDP_RunWorkerCompleted restarts it, giving one load at a time with a full interval
        ' between loads.
        timer_loadingDP.Stop()
        Control.CheckForIllegalCrossThreadCalls = False

        If loadingDP.IsBusy = False Then
            loadingDP.RunWorkerAsync()

        End If

    End Sub

    ''' <summary>
    ''' connect_dp and isconnected_dp persist across runs. The connection is opened on the first
    ''' run, or after a failed reconnect, and then reused.
    ''' </summary>
    Private Sub loadingDP_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles loadingDP.DoWork
        Dim cmd_dp As New MySqlCommand("select id, name, greeting from departments where mid = @mid", connect_dp)
        cmd_dp.Parameters.AddWithValue("@mid", common.m_id)
        Dim da_dp As New MySqlDataAdapter()

        If isconnected_dp = False Then
            Try

                If connect_dp.State <> ConnectionState.Open Then
                    connect_dp.Open()
                End If
                isconnected_dp = True

            Catch ex As Exception
                common.WriteErrorMessage("", ex.Message, "loadingOP_DoWork")
                Exit Sub
            End Try
        End If

        ' ds_dp is cleared before each fill. If the fill fails, the Catch only tries to reopen the
        ' connection for the next cycle, and ds_dp is left without tables.
        ds_dp.Tables.Clear()
        Try

            da_dp.SelectCommand = cmd_dp
            da_dp.Fill(ds_dp)

        Catch ex As Exception
            Try

                If connect_dp.State <> ConnectionState.Open Then
                    connect_dp.Open()
                End If
                isconnected_dp = True

            Catch ex1 As Exception
                isconnected_dp = False
                common.WriteErrorMessage("", ex1.Message, "loadingDP_DoWork - ex1")
            End Try
        End Try

        '' Inserting department into department table
        Dim conn_dp As New SqlCeConnection(common.connString)
        conn_dp.Open()
        ' The local department table is fully replaced: all rows are deleted, then each server row
        ' is inserted. If ds_dp has no table, Tables(0) throws into the empty Catch and the local
        ' table is left empty.
        Dim del_department_cmd = New SqlCeCommand("delete from department", conn_dp)
        del_department_cmd.ExecuteNonQuery()
        Dim ins_department As String = ""
        Try
            If ds_dp.Tables(0).Rows.Count > 0 Then
                For Each row As Data.DataRow In ds_dp.Tables(0).Rows
                    ins_department = "insert into department (id, name, greeting) VALUES (@id, @name, @greeting)"
                    Dim ins_departmentCMD = New SqlCeCommand(ins_department, conn_dp)
                    ins_departmentCMD.Parameters.AddWithValue("@id", row.Item("id"))
                    ins_departmentCMD.Parameters.AddWithValue("@name", row.Item("name"))
                    ins_departmentCMD.Parameters.AddWithValue("@greeting", row.Item("greeting"))
                    ins_departmentCMD.ExecuteNonQuery()
                Next
            End If
        Catch ex As Exception

        End Try
        conn_dp.Close()

    End Sub

    Private Sub loadingDP_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles loadingDP.RunWorkerCompleted
        Try
            ' The highlighted row index and scroll position are saved before rebinding and
            ' restored afterward, so a refresh does not move the operator's view.
            Dim hlUserRow As Integer = -1
            Dim selectedRows As New List(Of Integer)
            hlUserRow = Me.GridDepartments.Row
            Dim scrollPosition As Integer = Me.GridDepartments.VerticalScrollPosition

            For Each rowItem As GridEXSelectedItem In GridDepartments.SelectedItems
                selectedRows.Add(rowItem.Position)
            Next

            Me.GridDepartments.DataSource = ds_dp.Tables(0)

            If hlUserRow <> -1 Then
                Me.GridDepartments.MoveToRowIndex(hlUserRow)
                Me.GridDepartments.Row = hlUserRow
            End If

            Me.GridDepartments.VerticalScrollPosition = scrollPosition

        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "loadingDP_RunWorkerCompleted")
        End Try

        ' Restarted outside the Try, so polling continues even when a refresh fails.
        Me.timer_loadingDP.Start()
    End Sub

    Private Sub InviteChatToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InviteChatToolStripMenuItem.Click
        ' Copies the selected visitor's sid, name, IP, email and host into form fields. These are
        ' then passed to a new SendInvitation form.
        inviteME = VisitorsGrid.CurrentRow.Cells("sid").Value
        chatuser_i = VisitorsGrid.CurrentRow.Cells("name").Value
        chatuserIP_i = VisitorsGrid.CurrentRow.Cells("userip").Value
        chatuserEmail_i = VisitorsGrid.CurrentRow.Cells("email").Value
        chatuserHost_i = VisitorsGrid.CurrentRow.Cells("hostname").Value

        ' Only the first open SendInvitation whose TextBox1 holds "chatinvite" is closed before
        ' the new form is shown.
        For Each fm As Form In Application.OpenForms
            If fm.Name = "SendInvitation" Then
                Dim invl As SendInvitation = fm

                If invl.TextBox1.Text = "chatinvite" Then
                    invl.Close()
                    Exit For
                End If
            End If
        Next

        Dim invitation_form As SendInvitation = New SendInvitation(inviteME, chatuser_i, chatuserIP_i, chatuserEmail_i, chatuserHost_i)
        invitation_form.Show()

    End Sub
#End Region
End Class
