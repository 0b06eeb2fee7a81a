' Drives the operator console's chat window. It loads offline messages from the local SQL CE table
' into GridOffline, either for one date or for a search text. It manages chat tabs: unsent input
' is moved between the shared rtb box and each chat's temp_rtb, and tabs are closed, refused or
' swept away. Background threads poll network reachability and idle time, and both loops end once
' common.m_id becomes empty. Logout and exit delete this operator's rows on the MySQL server from
' a worker thread, then Invoke back to the UI thread to tear down forms. Tab state is carried in
' each page's Tooltip ("request", "chatisclosed") and TooltipTitle ("New Message", "transfer")
' strings.
Imports System.Threading
Imports DevExpress.Utils
Imports System.Net.NetworkInformation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports System.Data.SqlServerCe
Imports Ionic.Zip
Imports MySql.Data.MySqlClient
Imports System.Web
Imports Janus.Windows.GridEX

Partial Public Class Chat
    Inherits Form

    ''' <summary>
    ''' With a non-empty search, the same "%search%" pattern is matched against name, email, subject
    ''' and message, and ctdate is ignored. Otherwise only rows whose dated column equals ctdate are
    ''' returned, so callers must pass the "MM-dd-yyyy" form the handlers build. Results are newest
    ''' first by id. Any exception is logged through WriteErrorMessage and never shown to the user.
    ''' </summary>
    Private Sub showMessages(ctdate As String, search As String)

        'this command is used to make communication between gridview and DB.

        'Reset the grid first to set records to zero
        If GridOffline.BoundMode <> BoundMode.Bound Then
            ' The empty-result branch below leaves the grid Unbound so it can be cleared, so Bound
            ' mode must come back before a DataSource is assigned again.
            GridOffline.BoundMode = BoundMode.Bound
        End If
        Try

            Dim sqlCeAdapter As SqlCeDataAdapter
            Dim sqlCeCommand As SqlCeCommand
            Dim sqlCeConnection As SqlCeConnection


            sqlCeConnection = New SqlCeConnection(common.connString)
            ' Open the connection
            sqlCeConnection.Open()
            Dim sqlQuery As String = ""

            If search <> "" Then
                ' The SQL text is fixed; user input only reaches the query through parameters.
                sqlQuery = "SELECT * FROM messages where (name like @search1 or email like @search2 or subject like @search3 or message like @search4) order by id desc"
            Else
                sqlQuery = "SELECT * FROM messages where dated = @dated order by id desc"
            End If


            sqlCeCommand = New SqlCeCommand(sqlQuery, sqlCeConnection)
            If search <> "" Then
                ' Each placeholder needs its own parameter even though all four carry the same
                ' value. For example, search "abc" becomes "%abc%" and matches "xabcx" in any of
                ' the four columns.
                sqlCeCommand.Parameters.AddWithValue("@search1", "%" & search & "%")
                sqlCeCommand.Parameters.AddWithValue("@search2", "%" & search & "%")
                sqlCeCommand.Parameters.AddWithValue("@search3", "%" & search & "%")
                sqlCeCommand.Parameters.AddWithValue("@search4", "%" & search & "%")
            Else
                sqlCeCommand.Parameters.AddWithValue("@dated", ctdate)
            End If
            sqlCeAdapter = New SqlCeDataAdapter(sqlCeCommand)
            Dim ds As New DataSet
            ' Fill creates the table under the name "messages", so Tables(0) and
            ' Tables("messages") below are the same table.
            sqlCeAdapter.Fill(ds, "messages")
            If ds.Tables(0).Rows.Count > 0 Then

                Dim i As Int32 = 0
                Dim cto As Integer = ds.Tables(0).Rows.Count - 1
                For i = 0 To cto
                    Dim dsr As DataRow = ds.Tables(0).Rows(i)

                    ' Stored subject and message text uses the token ";scol;" in place of an
                    ' apostrophe. Only the in-memory rows are changed back, so "don;scol;t" shows
                    ' as "don't" while the database keeps the token.
                    If dsr("subject").ToString.Contains(";scol;") Then
                        dsr("subject") = dsr("subject").ToString.Replace(";scol;", "'")
                    End If
                    If dsr("message").ToString.Contains(";scol;") Then
                        dsr("message") = dsr("message").ToString.Replace(";scol;", "'")
                    End If
                Next
                ' The message count label is not set here; GridOffline_RowCountChanged updates it
                ' when the bound rows arrive.
                GridOffline.DataSource = ds.Tables("messages").DefaultView
            Else
                ' With no rows the label is written directly, and the grid is unbound and cleared
                ' so the previous result does not stay visible.
                ToolStripCountRMsg.Text = "0 Message Found"
                GridOffline.BoundMode = BoundMode.Unbound
                GridOffline.ClearItems()
            End If
            sqlCeConnection.Close()
            ' Scrolls back to the top, where the newest message sits because of the descending id
            ' order.
            GridOffline.VerticalScrollPosition = 0
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "showMessages")
        End Try
    End Sub

    ''' <summary>
    ''' Unread records are drawn bold and all other records normal. The status cell must read
    ''' exactly "unread"; any other text, including a different case, counts as read. Group and
    ''' header rows are left alone.
    ''' </summary>
    Private Sub GridOffline_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles GridOffline.FormattingRow
        Dim styleOnline As New Janus.Windows.GridEX.GridEXFormatStyle
        If e.Row.RowType = RowType.Record Then

            If e.Row.Cells("status").Text = "unread" Then
                styleOnline.FontBold = Janus.Windows.GridEX.TriState.True
                e.Row.RowStyle = styleOnline
            Else
                styleOnline.FontBold = Janus.Windows.GridEX.TriState.False
                e.Row.RowStyle = styleOnline
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing a date clears the search box so the date query is used. mydate3 records the date
    ''' currently listed.
    ''' </summary>
    Private Sub messageCalender_ValueChanged(sender As Object, e As EventArgs) Handles messageCalender.ValueChanged
        Dim currentDate As DateTime = messageCalender.Value()
        Dim dated As String = currentDate.ToString("MM-dd-yyyy")
        ToolStripSearchMsg.Text = ""
        mydate3.Text = dated

        showMessages(dated, "")
    End Sub

    Private Sub GridOffline_RowCountChanged(sender As Object, e As EventArgs) Handles GridOffline.RowCountChanged
        ToolStripCountRMsg.Text = GridOffline.RowCount.ToString + " Message Found"
    End Sub

    ''' <summary>
    ''' If the calendar already shows today, setting Value would not raise ValueChanged, so the list
    ''' is reloaded directly. Otherwise assigning Today raises messageCalender_ValueChanged, which
    ''' does the reload.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripTodayMessage.Click
        ToolStripSearchMsg.Text = ""
        If messageCalender.Value() = Today Then
            showMessages(messageCalender.Value().ToString("MM-dd-yyyy"), "")
        Else
            messageCalender.Value = Today

        End If
    End Sub

    Private Sub ToolStripRemoveMessage_Click(sender As Object, e As EventArgs) Handles ToolStripRemoveMessage.Click

        ' RemoveMessages reads TextBox1 to learn which kind of records it is removing.
        RemoveMessages.TextBox1.Text = "Messages"
        RemoveMessages.Show()
    End Sub

    Private Sub ToolStripSearchMsg_KeyDown(sender As Object, e As KeyEventArgs) Handles ToolStripSearchMsg.KeyDown
        ' Enter runs the search. If the box is empty, showMessages falls back to the date query
        ' for the calendar's current date.
        If e.KeyCode = Keys.Enter Then
            If GridOffline.BoundMode <> BoundMode.Bound Then
                GridOffline.BoundMode = BoundMode.Bound
            End If
            ToolStripSearchMsg.Focus()
            Dim currentDate As DateTime = messageCalender.Value()
            Dim dated As String = currentDate.ToString("MM-dd-yyyy")
            mydate3.Text = dated
            showMessages(dated, ToolStripSearchMsg.Text)
        End If
    End Sub

    ''' <summary>
    ''' Runs before the selection moves, while current_snid still names the page being left; that
    ''' value is set by ChattabSelectedPageChanged. For a live chat (session id in sidbox, no
    ''' pending invitation in invitereq) the draft in the shared rtb is parked in that chat's
    ''' temp_rtb and rtb is emptied, so the text is not sent to the next chat.
    ''' </summary>
    Private Sub ChattabSelectedPageChanging(sender As Object, e As TabPageChangingEventArgs)


        ' -1 means no tab is selected, for example when the last tab was just removed.
        If chattab.SelectedTabPageIndex = -1 Then Return
        If chattab.SelectedTabPage.Tooltip <> "request" And chattab.SelectedTabPage.Tooltip <> "chatisclosed" Then

            Dim createdChat As CreateChat = CType(chattab.SelectedTabPage.Controls("chat" & current_snid), CreateChat)
            If createdChat IsNot Nothing Then
                If createdChat.sidbox.Text <> "" And createdChat.invitereq.Text = "" Then
                    createdChat.temp_rtb.Text = rtb.Text
                    rtb.Clear()
                End If
            End If
        Else
            ' Leaving a request or closed tab only locks the input panel; such tabs keep no draft.
            split1.Panel2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of ChattabSelectedPageChanging. It clears the "New Message" and "transfer"
    ''' markers, records the new page in current_snid, and unlocks input only for a live chat. It
    ''' also restores that chat's parked draft.
    ''' </summary>
    Private Sub ChattabSelectedPageChanged()
        If chattab.SelectedTabPageIndex = -1 Then Return

        ' A marked tab shows a different icon until it is viewed; viewing it resets the icon and
        ' clears the marker, so it is handled only once.
        If chattab.SelectedTabPage.TooltipTitle = "New Message" Then
            chattab.SelectedTabPage.Image = My.Resources.visitor1
            chattab.SelectedTabPage.TooltipTitle = ""
        End If
        If chattab.SelectedTabPage.TooltipTitle = "transfer" Then
            chattab.SelectedTabPage.Image = My.Resources.visitor1
            chattab.SelectedTabPage.TooltipTitle = ""
        End If
        ' The page name doubles as the session id and is the suffix of the chat control's name,
        ' "chat" & current_snid.
        current_snid = chattab.SelectedTabPage.Name


        Dim createdChat As CreateChat

        If chattab.SelectedTabPage.Tooltip <> "request" And chattab.SelectedTabPage.Tooltip <> "chatisclosed" Then
            createdChat = CType(chattab.SelectedTabPage.Controls("chat" & current_snid), CreateChat)
            If createdChat IsNot Nothing Then
                If createdChat.sidbox.Text <> "" And createdChat.invitereq.Text = "" Then
                    split1.Panel2.Enabled = True
                    ' Only a non-empty draft replaces rtb. The buffer is then cleared so the same
                    ' draft is not restored again on a later visit.
                    If createdChat.temp_rtb.Text <> "" Then
                        rtb.Text = createdChat.temp_rtb.Text
                    End If
                    createdChat.temp_rtb.Clear()
                Else
                    split1.Panel2.Enabled = False
                End If
            End If
        Else
            split1.Panel2.Enabled = False
        End If
        rtb.Focus()
        rtb.ScrollToCaret()
    End Sub

    Private Sub ChattabKeyDown(sender As Object, e As KeyEventArgs)
        ' Every key press on the tab control is swallowed, so keys do nothing while the tab strip
        ' has focus.
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' The close button of a chat tab. A chat still open is ended on the server (as is a pending
    ''' invitation) and its transcript saved, as the transfer path in Chat.InputAndSearch.vb does;
    ''' request, refused and closed tabs are only removed.
    ''' </summary>
    Private Sub ChattabCloseButtonClick(sender As Object, e As ClosePageButtonEventArgs)
        Dim page As XtraTabPage = CType(e.Page, XtraTabPage)
        ' TryCast gives Nothing for request tabs, whose control is a ViewQuestion rather than a
        ' CreateChat, so those fall through to the request branch.
        Dim chtab As CreateChat = TryCast(page.Controls("chat" & page.Name), CreateChat)
        If chtab IsNot Nothing AndAlso page.Tooltip <> "chatisclosed" Then
            chtab.stop_timer()
            Try
                ' A failure while saving the transcript is swallowed so the server-side end and
                ' the tab removal still happen.
                If chtab.sidbox.Text <> "" Then addTranscripts(chtab.webb.DocumentText, chtab.sidbox.Text)
            Catch ex As Exception
            End Try
            ' The server call runs on a background thread, and the tab is removed at once without
            ' waiting for the reply; EndChatDo receives the page name as the session id.
            Dim endChatThread As New Thread(AddressOf EndChatDo)
            endChatThread.IsBackground = True
            endChatThread.Start(page.Name)
            common.WriteEventLog("Chat ended with: " & page.Text, "logs_2")
        ElseIf page.Tooltip = "request" Then
            ' Closes the request popup of this visitor too.
            common.UpdateNotification("1", page.Name)
        End If
        chattab.TabPages.Remove(page)
        page.Dispose()
        ' updateChatGUI is given the number of tabs left after the removal.
        common.updateChatGUI(chattab.TabPages.Count)
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. A reply of "1" means the chat was ended; any other reply text is
    ''' logged as an error. Web and InvalidOperation exceptions are logged, and the service proxy is
    ''' always disposed.
    ''' </summary>
    Private Sub EndChatDo(ByVal sid As Object)
        Dim objwebService As New EndChat.endChat
        objwebService.Url = siteurl + "console/server/endChat.php?wsdl"
        Try
            Dim reply As String = objwebService.remove(m_id, sid, oName)
            If reply <> "1" Then common.WriteErrorMessage("", reply, "EndChatDo")
        Catch wex As System.Net.WebException
            WriteExceptionMessage(wex.Status, wex.Message, "EndChatDo - 1")
        Catch iex As System.InvalidOperationException
            WriteExceptionMessage(iex.Source, iex.Message, "EndChatDo - 2")
        Finally
            objwebService.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Refuse on a request tab (ViewQuestion). One refusal runs at a time; False when one is
    ''' still running.
    ''' </summary>
    Friend Function RefuseRequest(ByVal sid As String) As Boolean
        ' The field is cleared only by RefuseRequestDo_sub on the UI thread, so a second Refuse
        ' pressed before the reply arrives returns False and starts nothing.
        If (_worker_refuse_chat IsNot Nothing) Then Return False
        _worker_refuse_chat = New Thread(AddressOf RefuseRequestDo)
        _worker_refuse_chat.IsBackground = True
        _worker_refuse_chat.Start(sid)
        Return True
    End Function

    Private Sub RefuseRequestDo(ByVal sid As Object)
        Dim objwebService As New RefuseChat.refuseChat
        objwebService.Url = siteurl + "console/server/refuseChat.php?wsdl"
        ' dataRF is a shared field read by RefuseRequestDo_sub. Resetting it means a failed call
        ' leaves "", which the UI step shows as the generic retry message.
        dataRF = ""
        Try
            dataRF = objwebService.refuse(m_id, sid, oName)
        Catch wex As System.Net.WebException
            WriteExceptionMessage(wex.Status, wex.Message, "RefuseRequestDo - 1")
        Catch iex As System.InvalidOperationException
            WriteExceptionMessage(iex.Source, iex.Message, "RefuseRequestDo - 2")
        Finally
            objwebService.Dispose()
        End Try
        ' Invoke blocks this worker until the UI step has finished with dataRF.
        Me.Invoke(New RefuseRequestDo_del(AddressOf RefuseRequestDo_sub), New Object() {sid})
    End Sub

    Private Delegate Sub RefuseRequestDo_del(ByVal sid As Object)

    ''' <summary>
    ''' On the UI thread: a refused request's tab is removed; on failure the reason is shown and
    ''' Refuse can be pressed again.
    ''' </summary>
    Private Sub RefuseRequestDo_sub(ByVal sid As Object)
        ' Cleared first, so Refuse can be used again even when no request tab matches the sid.
        _worker_refuse_chat = Nothing
        For Each page As XtraTabPage In chattab.TabPages
            ' Only the request tab with this sid is affected; a chat tab with the same name is
            ' left untouched.
            If page.Name = sid AndAlso page.Tooltip = "request" Then
                If dataRF = "1" Then
                    common.UpdateNotification("1", sid)
                    common.WriteEventLog("Visitor request refused for: " & page.Text, "logs_2")
                    chattab.TabPages.Remove(page)
                    page.Dispose()
                Else
                    Dim question As ViewQuestion = TryCast(page.Controls("chat" & page.Name), ViewQuestion)
                    If question IsNot Nothing Then question.btnRefuse.Enabled = True
                End If
            End If
        Next
        common.updateChatGUI(chattab.TabPages.Count)
        ' When the call threw, dataRF is "" and the generic text is shown; otherwise the server's
        ' own reply text is shown.
        If dataRF <> "1" Then common.DisplayMessage(If(dataRF = "", "Request can not refuse. Please try again", dataRF), MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Starts one network-status loop. The field is not reset in this file, so later calls do
    ''' nothing while it stays set.
    ''' </summary>
    Private Sub InternetStatusStart()
        If Me._worker_internet_status Is Nothing Then
            Me._worker_internet_status = New Thread(AddressOf GetInternetStatus)
            Me._worker_internet_status.IsBackground = True
            Me._worker_internet_status.Start()
        End If
    End Sub

    ''' <summary>
    ''' Polls every 2 seconds until common.m_id is emptied at logout. The status is 1 only when a
    ''' network is available and INetUrl answers a ping. Any exception leaves internetCurrentStatus
    ''' at its previous value. The icon is updated through Invoke only once the form has a window
    ''' handle.
    ''' </summary>
    Private Sub GetInternetStatus()
        While True
            If common.m_id = "" Then Exit While
            Dim internet_stats As Integer
            Try
                If My.Computer.Network.IsAvailable = True Then
                    If My.Computer.Network.Ping(INetUrl) = True Then
                        internet_stats = 1
                    Else
                        internet_stats = 0
                    End If
                Else
                    internet_stats = 0
                End If
                internetCurrentStatus = internet_stats
            Catch ex As PingException
            Catch ex As NetworkInformationException
            Catch ex As Exception
            Finally

            End Try
            If common.m_id <> "" Then
                Dim myDelegate As New GetInternetStatus_del(AddressOf GetInternetStatus_sub)
                If Me.IsHandleCreated = True Then
                    Me.Invoke(myDelegate)
                End If
            End If
            Thread.Sleep(2000)
        End While
    End Sub
    Private Sub GetInternetStatus_sub()

        If internetCurrentStatus = True Then
            lblInternet.Image = My.Resources.internetactive
        Else
            lblInternet.Image = My.Resources.internetinactive
        End If
    End Sub
    ''' <summary>
    ''' Opens the InternetStatus form.
    ''' </summary>
    Private Sub lblInternet_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles lblInternet.Click


        InternetStatus.Show()

    End Sub

    ''' <summary>
    ''' First pass counts the closed tabs so the user is told when there are none. The removal loop
    ''' runs from the last index down so that RemoveAt does not shift tabs not yet visited. For
    ''' example, with closed tabs at 1 and 3, index 3 is removed before 1.
    ''' </summary>
    Private Sub ChattabCustomHeaderButtonClick()
        Dim countc As Integer = 0
        ' Remove tab
        Dim g As Integer = 0

        For g = chattab.TabPages.Count - 1 To 0 Step -1
            If chattab.TabPages(g).Tooltip = "chatisclosed" Then
                countc = countc + 1
            End If
        Next
        If countc = 0 Then
            common.DisplayMessage("You have no inactive chat", MessageBoxIcon.Error)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do you want to remove all Inactive Tabs", "Remove Tabs", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                For i As Integer = chattab.TabPages.Count - 1 To 0 Step -1
                    If chattab.TabPages(i).Tooltip = "chatisclosed" Then
                        Dim xControl As XtraTabPage = chattab.TabPages(i)
                        For Each ctrl As Control In xControl.Controls
                            ctrl.Dispose()
                        Next
                        chattab.TabPages.RemoveAt(i)
                    End If
                Next
            Catch ex As Exception
                common.DisplayMessage(ex.Message, MessageBoxIcon.Error)
            End Try
            Dim tabs1 As Integer = chattab.TabPages.Count
            ' The remaining tab count is passed on even if an exception stopped the sweep partway.
            common.updateChatGUI(tabs1)
        End If
    End Sub
    Private Sub startPanel_MouseDown(sender As Object, e As MouseEventArgs) Handles startPanel.MouseDown
        startPanel.Focus()
    End Sub

    Private Sub chattabMouseDown(sender As Object, e As MouseEventArgs)
        chattab.Focus()
    End Sub

    Private Sub Ribbon1_Click(sender As Object, e As EventArgs) Handles Ribbon1.Click
        Ribbon1.Focus()
    End Sub

    ''' <summary>
    ''' Logging out or exiting requires that no tab is open. After the user confirms, this stops the
    ''' timers and closes every other form except m_Login, hides the console, and shows Logout. It
    ''' then starts the matching worker. opStatus becomes "0" as soon as the worker starts, not when
    ''' it finishes.
    ''' </summary>
    Private Sub logoutOperator(Optional ByVal closetype As String = "")
        If clickedMe = True Then
            Exit Sub
        End If
        clickedMe = True
        Dim xMsg As String
        Dim xTitle As String
        If closetype = "exit" Then
            xMsg = "Are you sure you want to exit"
            xTitle = "Exit Application"
        Else
            xMsg = "Are you sure, you want to log out"
            xTitle = "Logout Operator -  " + oName
        End If

        clickedMe = False
        If (chattab.TabPages.Count > 0) Then
            common.DisplayMessage("Please close all the tab", MessageBoxIcon.Information)
            Return
        End If
        If XtraMessageBox.Show(xMsg, xTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            formIsClosed = True
            timer_loadingOP.Stop()
            timer_loadingDP.Stop()
            timer_loadingVL.Stop()
            timer_offlineMsgBg.Stop()
            ' Walks backwards because closing a form removes it from OpenForms and would shift the
            ' later indexes.
            For i As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
                If My.Application.OpenForms.Item(i) IsNot My.Forms.m_Login AndAlso My.Application.OpenForms.Item(i) IsNot Me Then
                    My.Application.OpenForms.Item(i).Close()
                End If
            Next
            Me.Hide()
            Tray.Visible = False
            popupChat.Close()
            Logout.Show()
            If closetype = "exit" Then
                ExitApplication()
            Else
                LogoutApplication()
            End If
            opStatus = "0"
        End If

    End Sub
    Private Sub LogoutApplication()
        ' This thread is not marked as background, so the process stays alive until the server
        ' cleanup finishes. LogoutApplicationDo_sub resets the guard field.
        If (Me._worker_logout Is Nothing) Then
            Me._worker_logout = New Thread(AddressOf Me.LogoutApplicationDo)
            Me._worker_logout.Start()
        End If
    End Sub

    ''' <summary>
    ''' Deletes this operator's messages, session and requests on the server. If the server cannot
    ''' be reached or refuses the deletes, the error is logged and the console still logs out.
    ''' </summary>
    Private Sub LogoutApplicationDo()
        Dim newcon3 As MySqlConnection = New MySqlConnection(connString_Server)
        Dim da3 As New MySqlDataAdapter
        Dim sql1 As String = ""
        closeMyApplication = "LogOut"
        Dim cmd3 As MySqlCommand


        ' Three deletes go in one command text, so they take a single round trip and share the
        ' @mid and @oname parameters.
        sql1 = "delete from imsg where mid = @mid and `from` = @oname;"
        sql1 &= "delete from adminsessions where mid = @mid and adminid = @oname;"
        sql1 &= "delete from requests where mid = @mid and adminid = @oname;"

        cmd3 = New MySqlCommand(sql1, newcon3)
        cmd3.Parameters.AddWithValue("@mid", m_id)
        cmd3.Parameters.AddWithValue("@oname", oName)
        Try
            newcon3.Open()
            cmd3.ExecuteNonQuery()
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "refuseChatBg_DoWork")
        End Try

        newcon3.Close()
        newcon3.Dispose()

        Dim myDelegate As New LogoutApplicationDo_Del(AddressOf LogoutApplicationDo_sub)
        ' The first Invoke waits until the login screen is restored; only then is the console
        ' closed and disposed.
        Me.Invoke(myDelegate)
        ' On the UI thread too: Mono's controls break when disposed from another thread.
        Me.Invoke(New MethodInvoker(Sub()
                                        Me.Close()
                                        Me.Dispose()
                                    End Sub))
    End Sub
    ''' <summary>
    ''' Clearing m_id also ends the GetInternetStatus and IdealApplicationDo loops at their next
    ''' check. The login form is reinitialised before it is shown again.
    ''' </summary>
    Private Sub LogoutApplicationDo_sub()
        Dim wu As String = "Operator " + oName + " left operator console"
        common.WriteEventLog(wu, "logs_1")
        m_id = ""
        mName = ""
        oName = ""
        formIsClosed = False
        Login.loginOnLoad()
        Login.Show()
        Logout.Close()
        popupChat.Dispose()
        Checklist.Dispose()
        _worker_logout = Nothing
    End Sub
    Private Sub btnExitOpConsloe_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btnExitOpConsloe.Click
        logoutOperator("exit")
    End Sub
    Private Sub ExitApplication()
        If (Me._worker_exit_application Is Nothing) Then
            Me._worker_exit_application = New Thread(AddressOf Me.ExitApplicationDo)
            Me._worker_exit_application.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same three deletes as logout. A failure is logged and exit still goes ahead. The
    ''' close is invoked only while the form still has a window handle.
    ''' </summary>
    Private Sub ExitApplicationDo()
        Dim newcon3 As MySqlConnection = New MySqlConnection(connString_Server)
        Dim da3 As New MySqlDataAdapter
        Dim sql1 As String = ""

        Dim cmd3 As MySqlCommand
        sql1 = "delete from imsg where mid = @mid and `from` = @oname;"
        sql1 &= "delete from adminsessions where mid = @mid and adminid = @oname;"
        sql1 &= "delete from requests where mid = @mid and adminid = @oname;"

        cmd3 = New MySqlCommand(sql1, newcon3)
        cmd3.Parameters.AddWithValue("@mid", m_id)
        cmd3.Parameters.AddWithValue("@oname", oName)
        Try
            newcon3.Open()
            cmd3.ExecuteNonQuery()
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "refuseChatBg_DoWork")
        End Try

        newcon3.Close()
        newcon3.Dispose()

        Dim myDelegate As New ExitApplicationDo_del(AddressOf ExitApplicationDo_sub)
        If Me.IsHandleCreated = True Then
            Me.Invoke(myDelegate)
        End If
    End Sub
    Private Sub ExitApplicationDo_sub()
        Tray.Visible = False
        ' closeMyApplication is set to "force" before Close, where logout sets "LogOut".
        closeMyApplication = "force"
        Me.Close()
    End Sub
    Private Sub IdealApplication()
        If (Me._worker_application_ideal Is Nothing) Then
            Me._worker_application_ideal = New Thread(AddressOf Me.IdealApplicationDo)
            Me._worker_application_ideal.IsBackground = True
            Me._worker_application_ideal.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs every 2 seconds until m_id is empty, and only acts when ShowAway is enabled. An online
    ''' operator ("1") whose idle time, from common.ideal_time, reaches My.Settings.Minutes is set
    ''' to away (2) and flagged auto_away. The status returns to online only when idle time drops
    ''' below 1 and the flag is set, so a manually chosen away is kept. Example: Minutes = 5, idle 5
    ''' gives away; idle 0 later gives online.
    ''' </summary>
    Private Sub IdealApplicationDo()
        While (True)
            If common.m_id = "" Then Exit While

            Dim bn As Long = common.ideal_time()
            If My.Settings.ShowAway Then
                If bn >= My.Settings.Minutes And opStatus = "1" Then
                    opStatus = 2
                    updateOPStatus(2)
                    auto_away = True
                End If
                If opStatus = 2 And bn < 1 And auto_away = True Then
                    opStatus = 1
                    updateOPStatus(1)
                    auto_away = False
                End If
            End If
            Thread.Sleep(2000)
        End While

    End Sub

    ''' <summary>
    ''' The tooltip shows the cell's full text, which helps when a column is too narrow to display
    ''' it.
    ''' </summary>
    Private Sub VisitorsGrid_FetchCellToolTipText(sender As Object, e As Janus.Windows.GridEX.FetchCellToolTipTextEventArgs) Handles VisitorsGrid.FetchCellToolTipText
        If e.Row.Cells(e.Column) IsNot Nothing Then
            If e.Row.Cells(e.Column).Text <> "" Then
                e.ToolTipText = e.Row.Cells(e.Column).Text
            End If
        End If
    End Sub

    Private Sub VisitorsGrid_LinkClicked(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles VisitorsGrid.LinkClicked
        ' Only values starting with "http" are offered for opening, which also covers "https", and
        ' only after the user confirms.
        Dim st As String = VisitorsGrid.GetValue(e.Column)
        If st <> "" Then

            If st.StartsWith("http") Then
                If XtraMessageBox.Show("Do you want to open the link?", "Open Link", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    common.openURL(st)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every key release on the form is suppressed. F1 opens help.chm from the start folder at its
    ''' contents page, F9 opens SendLogs and F8 opens ConnectionTest, each as a modal dialog.
    ''' </summary>
    Private Sub Chat_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        e.SuppressKeyPress = True
        If e.KeyCode = Keys.F1 Then
            Dim helpFilePath As String = System.IO.Path.Combine(Application.StartupPath, "help.chm")
            Help.ShowHelp(Me.ParentForm, helpFilePath, HelpNavigator.TableOfContents)
        End If
        If e.KeyCode = Keys.F9 Then
            SendLogs.ShowDialog()
        End If
        If e.KeyCode = Keys.F8 Then
            ConnectionTest.ShowDialog()
        End If
    End Sub

    Private Sub cannedMessage_DropDown(sender As Object, e As EventArgs) Handles cannedMessage.DropDown
        loadCanned()
    End Sub
    ''' <summary>
    ''' Rebuilt on every drop-down so registry changes show at once. Entries come from this
    ''' operator's Response key under HKLM and then from its Global subkey. Each value name is the
    ''' text shown in the list and its data is the text inserted. A name present in both keys
    ''' appears twice, and a missing key is skipped.
    ''' </summary>
    Private Sub loadCanned()
        Try
            Dim regValue As String
            Dim regName As String
            cannedMessage.Items.Clear()
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\" + folder + "\" + mName + "\" + oName + "\Response\")
            If Not regKey Is Nothing Then
                For Each regName In regKey.GetValueNames()
                    regValue = regKey.GetValue(regName, 0)
                    cannedMessage.Items.Add(regName, regValue)
                Next
            End If
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\" + folder + "\" + mName + "\" + oName + "\Response\Global")
            If Not regKey Is Nothing Then
                For Each regName In regKey.GetValueNames()
                    regValue = regKey.GetValue(regName, 0)
                    cannedMessage.Items.Add(regName, regValue)
                Next
            End If
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "cannedMessage_DropDown")
        End Try
    End Sub

    Private Sub cannedMessage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cannedMessage.SelectedIndexChanged
        If cannedMessage.SelectedIndex <> -1 Then
            Dim sss As String = cannedMessage.SelectedItem.Value
            ' "%n%" in a canned response is replaced with the selected tab's caption, the same
            ' text logged as the chat partner when a chat ends.
            If sss.Contains("%n%") Then
                sss = sss.Replace("%n%", chattab.SelectedTabPage.Text)
            End If
            rtb.Text = ""
            rtb.AppendText(sss)
            rtb.Text = ""
            rtb.AppendText(sss)

        End If
    End Sub

    Private Sub cannedMessage_KeyDown(sender As Object, e As KeyEventArgs) Handles cannedMessage.KeyDown
        If e.KeyCode = Keys.Enter Then
            rtb.Focus()
        End If
    End Sub

    Private Sub cannedMessage_LostFocus(sender As Object, e As EventArgs) Handles cannedMessage.LostFocus
        ' Puts the placeholder text back once the combo loses focus.
        cannedMessage.Text = "Canned Response"
    End Sub

    ''' <summary>
    ''' Builds the input font from both lists, falling back to Arial and size 10 when nothing is
    ''' selected, and keeps the current style (bold, italic and so on). If the selection spans mixed
    ''' fonts, SelectionFont is Nothing; the resulting exception is swallowed and the font stays
    ''' unchanged.
    ''' </summary>
    Private Sub fontfamilylist_SelectedValueChanged(sender As Object, e As EventArgs) Handles fontfamilylist.SelectedValueChanged
        Try
            Dim selectedFamily As FontFamily
            If fontfamilylist.SelectedIndex <> -1 Then
                selectedFamily = CType(fontfamilylist.SelectedValue, FontFamily)
            Else
                selectedFamily = New FontFamily("Arial")
            End If

            If fontsizelist.SelectedIndex <> -1 Then
                ' Int truncates, so a size item of "10.5" gives 10.
                fontsize = Int(fontsizelist.SelectedItem.Value)
            Else
                fontsize = 10
            End If
            Dim fontstyle1 As FontStyle = rtb.SelectionFont.Style
            rtb.SelectionFont = New Font(selectedFamily, CSng(fontsize), CType(fontstyle1, FontStyle))

            If Trim(rtb.Text) = "" Then
                rtb.Text = " "
                rtb.Clear()
                rtb.Focus()
            End If
        Catch ex As Exception

        End Try


    End Sub
    Private Sub fontfamilylist_KeyDown(sender As Object, e As KeyEventArgs) Handles fontfamilylist.KeyDown
        If e.KeyCode = Keys.Enter Then
            rtb.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Repeats the family handler's logic, so changing either list applies the current values of
    ''' both.
    ''' </summary>
    Private Sub fontsizelist_SelectedIndexChanged(sender As Object, e As EventArgs) Handles fontsizelist.SelectedIndexChanged
        Try
            Dim selectedFamily As FontFamily
            If fontfamilylist.SelectedIndex <> -1 Then
                selectedFamily = CType(fontfamilylist.SelectedValue, FontFamily)
            Else
                selectedFamily = New FontFamily("Arial")
            End If

            If fontsizelist.SelectedIndex <> -1 Then
                fontsize = Int(fontsizelist.SelectedItem.Value)
            Else
                fontsize = 10
            End If
            Dim fontstyle1 As FontStyle = rtb.SelectionFont.Style
            rtb.SelectionFont = New Font(selectedFamily, CSng(fontsize), CType(fontstyle1, FontStyle))

            If Trim(rtb.Text) = "" Then
                rtb.Text = " "
                rtb.Clear()
                rtb.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub fontsizelist_KeyDown(sender As Object, e As KeyEventArgs) Handles fontsizelist.KeyDown
        If e.KeyCode = Keys.Enter Then
            rtb.Focus()
        End If
    End Sub
    Private Sub fontcolor_SelectedColorChanged(sender As Object, e As EventArgs) Handles fontcolor.SelectedColorChanged
        ' The colour applies to the selected text, or to the text typed next if nothing is
        ' selected.
        rtb.SelectionColor = fontcolor.SelectedColor
    End Sub

End Class
