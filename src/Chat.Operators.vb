' Handles the operator side of the chat form: it colours spell-check marks, restores saved input
' settings, and runs several polling loops against the MySQL server. A timer starts a
' BackgroundWorker on each tick. The worker fetches the operator list into ds_op and copies it
' into the local oplist table. RunWorkerCompleted then derives a status for each row, binds the
' grid and restarts the timer. Separate background threads poll every 3 seconds for new operator
' chats and for this operator's session row. They leave their results in the shared fields
' ds_op_get_chat and dataUP, and Invoke a handler on the UI thread to act on them. Each polling
' loop ends once m_id is empty.
Imports System
Imports System.Threading
Imports System.Data
Imports System.Web
Imports System.Windows.Forms

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Data.SqlServerCe

Imports Utility.WinForms
Imports System.Runtime.InteropServices
Imports Microsoft
Imports Janus.Windows.Common
Imports System.IO.Compression
Imports System.Collections.Generic

Imports Janus.Windows.UI
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.GridEX
Imports Janus.Windows.CalendarCombo
Imports System.Net.Mail
Imports MySql.Data.MySqlClient

Partial Public Class Chat
    Inherits System.Windows.Forms.Form

#Region "SpellCheck"
    ''' <summary>
    ''' Looks the box up in SpellCheckTextBoxes by the same TextBoxBase key that
    ''' SpellCheckTextBoxRemoved uses, so the removal detaches the very delegate attached here.
    ''' </summary>
    Private Sub SpellCheckTextBoxAdded(ByVal sender As Object, ByVal e As SpellCheckTextBoxExtension.TextBoxAddedRemovedEventArgs)
        Dim tb As SpellCheckTextBox = SpellCheckTextBoxExtension.SpellCheckTextBoxes(e.TextBoxBase)
        AddHandler tb.SpellCheckErrorPaint, AddressOf SpellCheckErrorPaint
    End Sub

    ''' <summary>
    ''' RemoveHandler with AddressOf the same method matches the delegate added in
    ''' SpellCheckTextBoxAdded, so a removed box stops raising into this form.
    ''' </summary>
    Private Sub SpellCheckTextBoxRemoved(ByVal sender As Object, ByVal e As SpellCheckTextBoxExtension.TextBoxAddedRemovedEventArgs)
        Dim tb As SpellCheckTextBox = SpellCheckTextBoxExtension.SpellCheckTextBoxes(e.TextBoxBase)
        RemoveHandler tb.SpellCheckErrorPaint, AddressOf SpellCheckErrorPaint
    End Sub

    ''' <summary>
    ''' Chooses a colour from the word state: case errors, ignored words and spelling errors each
    ''' map to the matching colour property of the sending box, and any other state keeps the
    ''' default colour.
    ''' </summary>
    Private Sub SpellCheckErrorPaint(ByVal sender As Object, ByRef e As SpellCheckTextBox.SpellCheckCustomPaintEventArgs)
        ' TryCast gives Nothing for senders that are not a SpellCheckTextBox, so such events pass
        ' through without error.
        Dim sctb As SpellCheckTextBox = TryCast(sender, SpellCheckTextBox)
        If Not sctb Is Nothing Then
            Dim c As System.Drawing.Color

            Select Case e.WordState

                Case SpellCheckTextBox.Dictionary.SpellCheckWordError.CaseError
                    c = sctb.CaseMistakeColor

                Case SpellCheckTextBox.Dictionary.SpellCheckWordError.Ignore
                    c = sctb.IgnoreColor

                Case SpellCheckTextBox.Dictionary.SpellCheckWordError.SpellError
                    c = sctb.MistakeColor
                Case Else
                    Exit Select
            End Select
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Restores preferences onto the input box. Canned replies load first, then the font family,
    ''' size index and colour come from My.Settings, then rtb's font is built and right-to-left
    ''' layout is applied to rtb and split2 when isrtl is set.
    ''' </summary>
    Private Sub loadCustomSettings()
        loadCanned()

        ' If building a FontFamily from the saved name throws, for example because that family is
        ' not installed, the raw setting string is assigned to the list instead.
        Try
            Dim ff3 As New System.Drawing.FontFamily(My.Settings.fontfamilylist)
            fontfamilylist.SelectedValue = ff3
        Catch ex As Exception
            fontfamilylist.SelectedValue = My.Settings.fontfamilylist
        End Try
        fontsizelist.SelectedIndex = My.Settings.fontsizelist

        fontcolor.SelectedColor = My.Settings.fontcolor

        ' The font is built from the fields familystyle, fontsize and fontstyle, not read from the
        ' list controls.
        rtb.Font = New Font(familystyle, fontsize, fontstyle)
        ' SelectionColor and ForeColor both take the chosen colour, so typed text and the box
        ' default match.
        rtb.SelectionColor = fontcolor.SelectedColor
        rtb.ForeColor = rtb.SelectionColor
        If My.Settings.isrtl = True Then
            rtb.RightToLeft = Windows.Forms.RightToLeft.Yes
            split2.RightToLeft = Windows.Forms.RightToLeft.Yes
        End If

        rtb.Text = " "
        rtb.Clear()
        rtb.Focus()

    End Sub

#Region "Load Operators"
    ''' <summary>
    ''' Stopping the timer first prevents ticks from piling up while a refresh runs;
    ''' RunWorkerCompleted starts it again. The IsBusy check avoids calling RunWorkerAsync on a busy
    ''' worker, which would throw InvalidOperationException.
    ''' </summary>
    Private Sub timer_loadingOP_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_loadingOP.Tick
        timer_loadingOP.Stop()
        UpdateOperatorTime()

        Control.CheckForIllegalCrossThreadCalls = False
        If Not loadingOP.IsBusy = True Then
            loadingOP.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It calls SP_ListOperators for m_id, fills ds_op, replaces the
    ''' local oplist rows, and stores the department of the row whose login equals oName in
    ''' AllDepartmentList. Exiting early while offline or when the connection fails to open leaves
    ''' ds_op unchanged.
    ''' </summary>
    Private Sub loadingOP_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles loadingOP.DoWork
        Dim command5 As New MySqlCommand("call SP_ListOperators(@mid)", connect_op)
        command5.Parameters.AddWithValue("@mid", m_id)
        Dim adapter5 As New MySqlDataAdapter

        ' When ifInternet leaves internetCurrentStatus False, nothing below runs and the grid
        ' keeps its previous data.
        ifInternet()
        If internetCurrentStatus = False Then
            Exit Sub
        End If
        If isconnected_op = False Then
            Try
                If connect_op.State <> ConnectionState.Open Then
                    connect_op.Open()
                End If
                isconnected_op = True
            Catch ex As Exception
                WriteErrorMessage("", ex.Message, "loadingOP_DoWork")
                Exit Sub
            End Try
        End If

        ' Tables are cleared before the fill, so a failed fill leaves ds_op with no tables.
        ' RunWorkerCompleted reads that as nothing to show and only restarts the timer.
        ds_op.Tables.Clear()

        Try
            adapter5.SelectCommand = command5
            adapter5.Fill(ds_op)
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "loadingOP_DoWork - ex")
            Try
                If connect_op.State <> ConnectionState.Open Then
                    connect_op.Open()
                End If
                isconnected_op = True
            Catch ex1 As Exception
                isconnected_op = False
                WriteErrorMessage("", ex1.Message, "loadingOP_DoWork - ex1")
            End Try
            Exit Sub
        End Try

        Try
            ' A failure while clearing the MySQL connection pools is only logged; the local copy
            ' still proceeds.
            MySqlConnection.ClearAllPools()
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "loadingOP_DoWork - ClearAllPools")
        End Try


        Dim mssql_connection As New SqlCeConnection(connString)
        If mssql_connection.State <> ConnectionState.Open Then
            mssql_connection.Open()
        End If

        ' oplist is emptied first, so afterwards it holds exactly the latest fetch. Each column is
        ' stored through ToString, so a DBNull value becomes an empty string.
        Dim mssql_command_del As New SqlCeCommand("delete from oplist", mssql_connection)
        mssql_command_del.ExecuteNonQuery()

        Dim sql As String = ""

        If ds_op.Tables.Count > 0 Then
            Dim table As DataTable = ds_op.Tables(0)
            For Each row As DataRow In table.Rows
                sql = "insert into oplist (fullname, login, available, inchat, department, email) VALUES (@fullname, @login, @available, @inchat, @department, @email)"
                Dim mssql_command As New SqlCeCommand(sql, mssql_connection)
                mssql_command.Parameters.AddWithValue("@fullname", row("fullname").ToString())
                mssql_command.Parameters.AddWithValue("@login", row("login").ToString())
                mssql_command.Parameters.AddWithValue("@available", row("available").ToString())
                mssql_command.Parameters.AddWithValue("@inchat", row("inchat").ToString())
                mssql_command.Parameters.AddWithValue("@department", row("department").ToString())
                mssql_command.Parameters.AddWithValue("@email", row("email").ToString())
                mssql_command.ExecuteNonQuery()

                ' If several rows match oName, the last one sets AllDepartmentList.
                If oName = row("login") Then
                    AllDepartmentList = row("department")
                End If
            Next
        End If

        mssql_connection.Close()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It derives status, formats duration and intime, defaults null
    ''' available and inchat to "0", binds the table, sets icons and restores the grid position.
    ''' Errors are logged, and the timer is restarted on every path.
    ''' </summary>
    Private Sub loadingOP_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles loadingOP.RunWorkerCompleted
        Try


            If ds_op.Tables.Count = 0 Then
                timer_loadingOP.Start()
                Exit Sub
            End If

            Dim currentActivityRow = -1

            Dim selectedItemIDs As New List(Of Integer)
            ' The current row and scroll position are saved so they can be restored after the
            ' DataSource is replaced.
            currentActivityRow = GridOperators.Row
            Dim CurrentScrollPos As Integer = GridOperators.VerticalScrollPosition

            For Each gexs As GridEXSelectedItem In GridOperators.SelectedItems
                selectedItemIDs.Add(gexs.Position)
            Next

            ' Status rule: a null available gives Offline, available = 2 gives Online, and
            ' otherwise the row is Online only when inchat = 1. Example: available 1 with inchat 0
            ' is Offline; available 2 with inchat 0 is Online.
            For Each dr As DataRow In ds_op.Tables(0).Rows
                If IsDBNull(dr.Item("available")) Then
                    dr("status") = "Offline"
                Else
                    If dr.Item("available") = 2 Then
                        dr("status") = "Online"
                    Else
                        If dr.Item("inchat") = 1 Then
                            dr("status") = "Online"
                        Else
                            dr("status") = "Offline"
                        End If
                    End If
                End If

                ' Any exception here is swallowed. A row that fails partway keeps the changes made
                ' so far, and the loop moves on to the next row.
                Try
                    ' The duration must be computed before intime is overwritten by
                    ' ReadUnixTimestamp, because the difference is taken from the raw intime
                    ' value.
                    If Not IsDBNull(dr.Item("duration")) Then
                        dr("duration") = DiffenenceUnixTimestamp(dr.Item("intime"), dr.Item("current"))
                    End If

                    If Not IsDBNull(dr.Item("intime")) Then
                        dr("intime") = ReadUnixTimestamp(dr.Item("intime"))
                    End If

                    If IsDBNull(dr.Item("available")) Then
                        dr("available") = "0"
                    End If

                    If IsDBNull(dr.Item("inchat")) Then
                        dr("inchat") = "0"
                    End If
                Catch exD As Exception

                End Try
            Next

            GridOperators.DataSource = ds_op.Tables(0)

            ' Called after binding because it reads the bound grid cells.
            Call op_status_icon()

            ' op_status_icon moves GridOperators.Row through every row, so the saved row is set
            ' again here.
            If currentActivityRow <> -1 Then
                GridOperators.MoveToRowIndex(currentActivityRow)
                GridOperators.Row = currentActivityRow
            End If
            GridOperators.PerformLayout()
            GridOperators.VerticalScrollPosition = CurrentScrollPos

        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "loadingOP_RunWorkerCompleted")
        End Try
        timer_loadingOP.Start()
    End Sub
    ''' <summary>
    ''' Walks every grid row by moving the current row and picks the login cell's icon. A row that
    ''' is Online with available "1" gets the online icon, with "2" the away icon, and anything else
    ''' the offline icon. Example: available 2 with inchat 0 is marked Online above and shows the
    ''' away icon.
    ''' </summary>
    Private Sub op_status_icon()
        Dim status As String = ""
        Dim available As String = ""
        Dim inchat As String = ""
        For i As Integer = 0 To GridOperators.RowCount - 1
            GridOperators.Row = i
            Dim row As GridEXRow = GridOperators.GetRow()
            ' Only record rows are read; other row types such as group headers are skipped.
            If row.RowType = RowType.Record Then
                status = row.Cells("status").Value
                available = row.Cells("available").Value
                inchat = row.Cells("inchat").Value

                If status = "Online" Then
                    If available = "1" Then
                        row.Cells("login").Image = My.Resources.Resources.icon_online
                    ElseIf available = "2" Then
                        row.Cells("login").Image = My.Resources.Resources.icon_away
                    Else
                        row.Cells("login").Image = My.Resources.Resources.icon_offline
                    End If
                Else
                    row.Cells("login").Image = My.Resources.Resources.icon_offline
                End If
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' The thread field stays non-Nothing after the start, so repeated calls never create a second
    ''' poller, even after its loop has ended.
    ''' </summary>
    Private Sub GetOPChat()
        If _worker_get_chat Is Nothing Then
            _worker_get_chat = New Thread(AddressOf GetOPChatDo)
            _worker_get_chat.IsBackground = True
            _worker_get_chat.Start()
        End If
    End Sub
    ''' <summary>
    ''' Every 3 seconds it fills ds_op_get_chat with pending operator messages addressed to oName
    ''' and Invokes GetOPChatDo_sub on the UI thread to act on them. Connection failures are logged
    ''' and retried on the next pass.
    ''' </summary>
    Private Sub GetOPChatDo()
        Dim command2 As MySqlCommand
        Dim adapter2 As New MySqlDataAdapter

        Do While 1
            If m_id = "" Then
                Exit Do
            End If

            ' The subquery takes MIN(id) grouped by sender, giving one row per sender: their
            ' oldest message other than 'typingop'. The join adds the sender's display name within
            ' the same mid.
            command2 = New MySqlCommand("SELECT imsg.id, imsg.from, imsg.datestamp, imsg.message, adminaccounts.name FROM imsg inner join adminaccounts on adminaccounts.userid = imsg.from and adminaccounts.mid = @mid WHERE imsg.id IN (SELECT MIN(imsg.id) FROM imsg where imsg.mid = @mid and imsg.to = @to and  imsg.message <> 'typingop' GROUP BY imsg.from)", connect_op_chat)
            command2.Parameters.AddWithValue("@mid", m_id)
            command2.Parameters.AddWithValue("@to", oName)
            adapter2 = New MySqlDataAdapter

            ifInternet()
            If internetCurrentStatus = False Then
                ' While offline this poll is skipped and retried after the usual wait.
                Thread.Sleep(3000)
                Continue Do
            End If
            If isconnected_op_chat = False Then
                Try
                    If connect_op_chat.State <> ConnectionState.Open Then
                        connect_op_chat.Open()
                    End If
                    isconnected_op_chat = True
                Catch ex As Exception
                    WriteErrorMessage("", ex.Message, "getOPChatFrom_DoWork")
                    Thread.Sleep(3000)
                    Continue Do
                End Try
            End If

            ds_op_get_chat.Tables.Clear()

            Try
                adapter2.SelectCommand = command2
                adapter2.Fill(ds_op_get_chat)
            Catch ex As Exception
                ' Whether Open succeeds only sets isconnected_op_chat. The UI callback still runs,
                ' but after the earlier Clear it finds no tables and returns.
                Try
                    connect_op_chat.Open()
                    isconnected_op_chat = True
                Catch ex1 As Exception
                    isconnected_op_chat = False
                    WriteErrorMessage("", ex1.Message, "getOPChatFrom_DoWork - ex1")
                End Try
            End Try

            Dim d As New GetOPChatDo_del(AddressOf GetOPChatDo_sub)
            ' Invoke is skipped until the form has a handle. Because Invoke blocks until
            ' GetOPChatDo_sub returns, the next Clear cannot run while the UI is still reading the
            ' rows.
            If MyBase.IsHandleCreated Then
                MyBase.Invoke(d)
            End If
            Thread.Sleep(3000)
        Loop
    End Sub
    Private Delegate Sub GetOPChatDo_del()
    ''' <summary>
    ''' For each sender, calls checkOperator; when it returns Nothing, registers the sender through
    ''' insertOperator with "1" and opens a StartOperatorChat window preloaded with that first
    ''' message. A sender for which a reader is returned gets no new window.
    ''' </summary>
    Private Sub GetOPChatDo_sub()

        If ds_op_get_chat.Tables.Count = 0 Then
            Exit Sub
        End If

        Dim readers As SqlCeDataReader
        Dim newchat As StartOperatorChat

        For Each dr As DataRow In ds_op_get_chat.Tables(0).Rows
            readers = checkOperator(dr("from"))
            If readers Is Nothing Then
                insertOperator(dr("from"), "1")
                newchat = New StartOperatorChat(dr("from"), dr("name"), dr("message"), dr("datestamp"), True)
                newchat.chattingwith.Text = dr("from")
                newchat.Show()
            End If
        Next

    End Sub


    ''' <summary>
    ''' Called on every timer tick, but the Nothing check means only one heartbeat thread is ever
    ''' started.
    ''' </summary>
    Private Sub UpdateOperatorTime()
        If _worker_update_op_time Is Nothing Then
            _worker_update_op_time = New Thread(AddressOf UpdateOperatorDo)
            _worker_update_op_time.IsBackground = True
            _worker_update_op_time.Start()
        End If
    End Sub
    ''' <summary>
    ''' Heartbeat loop that runs only while internetCurrentStatus is True. It does not call
    ''' ifInternet itself, so it depends on that flag being refreshed elsewhere. Each pass writes
    ''' availability, checks the session row, recreates the row if it is missing, then Invokes
    ''' UpdateOperatorDo_sub.
    ''' </summary>
    Private Sub UpdateOperatorDo()
        Dim command3 As MySqlCommand
        Dim reader As MySqlDataReader

        Do While 1
            If m_id = "" Then
                Exit Do
            End If

            If internetCurrentStatus = True Then

                Dim toAvailable As Int16 = 0
                Dim toInChat As Int16 = 0
                ' An opStatus of 0 writes available 0 and inchat 0; any other value is written as
                ' available with inchat 1. Example: opStatus 2 writes available 2 and inchat 1,
                ' which the operator list shows as Online with the away icon.
                If opStatus = 0 Then
                    toAvailable = 0
                    toInChat = 0
                Else
                    toAvailable = opStatus
                    toInChat = 1
                End If

                ' Only the two Int16 locals are concatenated into the SQL; the identifiers go in
                ' as parameters, and usertime is taken from the server's clock.
                command3 = New MySqlCommand("update adminsessions set available = " & toAvailable & ", inchat = " & toInChat & ", usertime = UNIX_TIMESTAMP() where adminid = @adminid and mid = @mid", connect_op_upd)
                command3.Parameters.AddWithValue("@adminid", oName)
                command3.Parameters.AddWithValue("@mid", m_id)

                If isconnected_op_upd = False Then
                    Try
                        If connect_op_upd.State <> ConnectionState.Open Then
                            connect_op_upd.Open()
                        End If
                        isconnected_op_upd = True
                    Catch ex As Exception
                        WriteErrorMessage("", ex.Message, "timer_updateOP_Tick")
                        Thread.Sleep(3000)
                        Continue Do
                    End Try
                End If


                Try
                    ' A failed update clears isconnected_op_upd, so the next pass reopens the
                    ' connection before trying again.
                    command3.ExecuteNonQuery()
                Catch ex As Exception
                    isconnected_op_upd = False
                    WriteErrorMessage("", ex.Message, "updateOP_DoWork - ex")
                    Thread.Sleep(3000)
                    Continue Do
                End Try

                Try
                    command3 = New MySqlCommand("select locked, deleted, randomkey from adminsessions where adminid = @adminid and mid = @mid", connect_op_upd)
                    command3.Parameters.AddWithValue("@adminid", oName)
                    command3.Parameters.AddWithValue("@mid", m_id)
                    reader = command3.ExecuteReader()
                    ' The checks run in the order locked, randomkey, deleted, so later matches
                    ' overwrite earlier ones: a deleted account with a mismatched key yields
                    ' "deleted". A missing row yields "none". If no check matches, dataUP keeps
                    ' its previous value.
                    If reader.Read Then
                        If reader("locked") Then
                            dataUP = "locked"
                        End If

                        ' A stored key that differs from this instance's randomKey is reported as
                        ' "invalid", which the UI handler treats as a login on another computer.
                        If reader("randomkey") <> randomKey Then
                            dataUP = "invalid"
                        End If

                        If reader("deleted") Then
                            dataUP = "deleted"
                        End If
                    Else
                        dataUP = "none"
                    End If

                    reader.Close()
                Catch ex As Exception
                    isconnected_op_upd = False
                    WriteErrorMessage("", ex.Message, "updateOP_DoWork - ex2")
                    Thread.Sleep(3000)
                    Continue Do
                End Try

                ' When the session row is missing and no logout is in progress, any leftover row
                ' is deleted and a fresh one is inserted with available 1, inchat 1 and this
                ' randomKey; dataUP itself stays "none".
                If dataUP = "none" Then
                    If closeMyApplication <> "LogOut" Then
                        Try
                        If connect_op_upd.State <> ConnectionState.Open Then
                            connect_op_upd.Open()
                        End If
                        command3 = New MySqlCommand("delete from adminsessions where adminid = @adminid and mid = @mid; insert into adminsessions set mid = @mid, adminid =@adminid, intime = UNIX_TIMESTAMP(), usertime = UNIX_TIMESTAMP(), available = 1, inchat = 1, system = 'c', randomkey = @randomkey", connect_op_upd)
                        command3.Parameters.AddWithValue("@adminid", oName)
                        command3.Parameters.AddWithValue("@mid", m_id)
                        command3.Parameters.AddWithValue("@randomkey", randomKey.ToString)
                        command3.ExecuteNonQuery()
                        Catch ex As Exception
                            isconnected_op_upd = False
                            WriteErrorMessage("", ex.Message, "updateOP_DoWork - ex3")
                        End Try
                    End If
                End If

                ' With closeMyApplication empty or "LogOut", a "none" result is cleared before the
                ' UI callback, so no message appears. Example: with an empty value the row is
                ' recreated silently; with "force" it is recreated and the closing message is
                ' still shown.
                If (closeMyApplication = "LogOut" Or closeMyApplication = "") And dataUP = "none" Then
                    dataUP = ""
                End If

                Dim d As New UpdateOperatorDo_del(AddressOf UpdateOperatorDo_sub)
                If MyBase.IsHandleCreated Then
                    MyBase.Invoke(d)
                End If

            End If


            Thread.Sleep(3000)
        Loop
    End Sub
    Private Delegate Sub UpdateOperatorDo_del()
    ''' <summary>
    ''' Runs on the UI thread and acts on dataUP. "locked" shows a message, calls ExitApplication
    ''' and shows Logout. "invalid", "deleted" and "none" show a message, set closeMyApplication to
    ''' "force" and call Application.Exit. Any other value resets dataUP to "".
    ''' </summary>
    Private Sub UpdateOperatorDo_sub()

        Dim msg As String
        Dim icon As MessageBoxIcon
        If dataUP = "locked" Then
            msg = "Your operator account is locked. Please contact your account administrator." & vbCrLf & "Application is closing now."
            icon = MessageBoxIcon.Error
            DisplayMessage(msg, icon)
            ExitApplication()
            Logout.Show()
        ElseIf dataUP = "invalid" Then
            msg = "You are currently logged in on another computer" & vbCrLf & "Application is being closed."
            icon = MessageBoxIcon.Error
            DisplayMessage(msg, icon)
            ' Setting "force" before Application.Exit also stops the heartbeat from clearing a
            ' later "none" result, because that reset applies only to an empty value or "LogOut".
            closeMyApplication = "force"
            Application.Exit()
        ElseIf dataUP = "deleted" Then
            msg = "Your operator account has been deleted." & vbCrLf & "Application is shutting down."
            icon = MessageBoxIcon.Error
            DisplayMessage(msg, icon)
            closeMyApplication = "force"
            Application.Exit()
        ElseIf dataUP = "none" Then
            msg = "Your operator session has closed. Kindly re-login" & vbCrLf & "Application is shutting down."
            icon = MessageBoxIcon.Error
            DisplayMessage(msg, icon)
            closeMyApplication = "force"
            Application.Exit()
        Else
            dataUP = ""
        End If

    End Sub

    ''' <summary>
    ''' Starts the LoadRequestDo thread once; later calls find the field set and do nothing.
    ''' </summary>
    Private Sub LoadVisitorRequest()
        If _worker_visitor_request Is Nothing Then
            _worker_visitor_request = New Thread(AddressOf LoadRequestDo)
            _worker_visitor_request.IsBackground = True
            _worker_visitor_request.Start()
        End If
    End Sub
End Class
