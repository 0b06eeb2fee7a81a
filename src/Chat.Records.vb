' Drives the records tabs of the chat form: the visitor archive, the event log, and offline
' messages fetched from a MySQL server. Calendar changes, Today buttons and search boxes all go
' through showArchive or showEvents. These either bind a grid to a fresh DataView or switch it to
' unbound and clear it, and the RowCountChanged handlers then refresh the count labels. Offline
' messages are polled in a loop: a timer tick starts offlineMsgBg, DoWork fills the shared ds_OM
' from connect_om and deletes the fetched rows remotely, and RunWorkerCompleted copies them into
' the local SQL CE messages table, refreshes the views and restarts the timer. Shared state
' includes connString, m_id, oName, ds_OM, connect_om and isconnected_om.
Imports System.Data.SqlServerCe
Imports MySql.Data.MySqlClient
Imports Ionic.Zip
Imports System.Xml
Imports System.Linq
Imports System.IO
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports Janus.Windows.GridEX
Partial Public Class Chat
    Inherits System.Windows.Forms.Form

#Region "Menu toolbar function and events"

    ''' <summary>
    ''' Both the ribbon button and its file-menu twin land here, and each click shows the same
    ''' default FeedbackForm instance.
    ''' </summary>
    Private Sub btnfeedback_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btnfeedback.Click, btnfeedback_file.Click
        FeedbackForm.Show()
    End Sub
    ''' <summary>
    ''' One handler serves both the toolbar button and the menu item, so the two entry points cannot
    ''' drift apart.
    ''' </summary>
    Private Sub btnCheckUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckUpdates.Click, CheckForUpdatesToolStripMenuItem.Click
        CheckForUpdate.Show()
    End Sub
    ''' <summary>
    ''' ShowDialog makes the About box modal, blocking this form until it is closed, unlike the
    ''' non-modal Show calls above.
    ''' </summary>
    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btnAbout.Click, btnAbout_file.Click
        AboutBox1.ShowDialog()
    End Sub
    Private Sub btnHelpIndex_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btnHelpIndex.Click
        Dim srcFilePath As String
        ' The help file is resolved against the executable's folder, so it is found even when the
        ' working directory differs.
        srcFilePath = Path.Combine(Application.StartupPath, "help.chm")
        Help.ShowHelp(Me.ParentForm, srcFilePath, HelpNavigator.TableOfContents)
    End Sub
    Private Sub btnResetSetting_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btnResetSetting.Click
        ' Resetting happens only on an explicit Yes; any other answer leaves My.Settings
        ' untouched.
        If (XtraMessageBox.Show("Are you sure you want to reset all settings? " & vbCrLf & "You might restart your application. Some functions may not work", "Reset Settings", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            My.Settings.Reset()
            System.Configuration.SettingsBase.Synchronized(My.Settings)
            ' Settings are reset before Options reloads and before the tab location is reapplied,
            ' so both read the default values rather than the old ones.
            Options.loadme("reset")
            checkTabLocation(My.Settings.HLocation)
        End If
    End Sub
#End Region
    Public Sub loadMyArchive()
        ' Re-queries the archive for the date currently shown in mydate2, with an empty search
        ' term so the date branch of showArchive is used.
        showArchive(mydate2.Text, "")
    End Sub
    Private Sub GridArchive_RowDoubleClick(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles GridArchive.RowDoubleClick
        Dim row As Janus.Windows.GridEX.GridEXRow = GridArchive.CurrentRow
        ' Group headers and other non-record rows are skipped, so only real archive entries open a
        ' visitor window.
        If Not row Is Nothing AndAlso row.RowType = Janus.Windows.GridEX.RowType.Record AndAlso row.RowIndex <> -1 Then
            Dim visitorName As String
            Dim email As String
            Dim pid As String
            visitorName = CStr(GridArchive.CurrentRow.Cells("name").Value)
            email = CStr(GridArchive.CurrentRow.Cells("ip").Value)
            pid = CStr(GridArchive.CurrentRow.Cells("pid").Value)

            ' An already open ArchiveVisitor whose TextBox1 holds the same visitor name is brought
            ' forward instead of opening a duplicate. The match is by name alone, so two entries
            ' with the same name share one window.
            For Each ff As Form In Application.OpenForms
                If ff.Name = "ArchiveVisitor" Then
                    Dim abc = DirectCast(ff, ArchiveVisitor)
                    If abc.TextBox1.Text = visitorName Then
                        abc.BringToFront()
                        Return
                    End If
                End If
            Next
            Dim fff As ArchiveVisitor = New ArchiveVisitor(visitorName, email, pid, "")
            ' TextBox1 is filled here because it is the key the loop above matches on later
            ' double-clicks.
            fff.TextBox1.Text = visitorName
            fff.Show()
        End If
    End Sub
    Private Sub GridArchive_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridArchive.SizeChanged
        ' After a resize the selection is moved to the first row, but only when the grid has rows,
        ' since setting Row on an empty grid has no record to point at.
        If (GridArchive.RowCount > 0) Then GridArchive.Row = 0
    End Sub
    ''' <summary>
    ''' Loads archive rows into GridArchive. A non-empty search ignores ctdate and matches the term
    ''' anywhere in six columns across all dates, newest first. For example, "ann" becomes the
    ''' pattern "%ann%". An empty search instead matches the date column exactly as text.
    ''' </summary>
    Private Sub showArchive(ByVal ctdate As String, ByVal search As String)
        ' An earlier empty result leaves the grid unbound, so bound mode is restored before a new
        ' DataSource can be assigned.
        If (GridArchive.BoundMode <> Janus.Windows.GridEX.BoundMode.Bound) Then GridArchive.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

        Try
            Using con As SqlCeConnection = New SqlCeConnection(connString)
            con.Open()
            Dim sql As String = ""
            If search <> "" Then
                sql = "SELECT * FROM archive where (name like @search or ip like @search or email like @search or operator like @search or department like @search or host like @search) order by time desc"
            Else
                ' This is a plain string comparison, so ctdate must use the same text format as
                ' the stored date. The calendar handlers pass MM-dd-yyyy.
                sql = "SELECT * FROM archive where date = @date"
            End If
            Dim cmd1 = New SqlCeCommand(sql, con)
            If search <> "" Then
                cmd1.Parameters.AddWithValue("@search", "%" & search & "%")
            Else
                cmd1.Parameters.AddWithValue("@date", ctdate)
            End If
            Dim adp As SqlCeDataAdapter = New SqlCeDataAdapter(cmd1)

            Dim ds As Data.DataSet = New Data.DataSet()
            adp.Fill(ds, "archive")
            ' mydate2 is updated only when rows come back. On an empty result the grid is unbound
            ' and cleared, and the label is written directly.
            If (ds.Tables(0).Rows.Count > 0) Then
                mydate2.Text = ctdate
                GridArchive.DataSource = ds.Tables("archive").DefaultView
            Else
                ToolStripLabel1.Text = "0 Archive Found"
                GridArchive.BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
                GridArchive.ClearItems()
            End If
            con.Close()
            End Using
            GridArchive.VerticalScrollPosition = 0
        Catch ex As Exception
            ' Failures are only written to the error log, so the user sees a stale or empty grid
            ' rather than a message.
            WriteErrorMessage("", ex.Message, "showArchive")

        End Try
    End Sub

    Private Sub archiveCalender_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles archiveCalender.ValueChanged
        Dim ctdate As String = archiveCalender.Value.ToString("MM-dd-yyyy")
        mydate2.Text = ctdate
        ' The search box is cleared so the grid reflects the chosen date and not a leftover
        ' search.
        ToolStripSearchArchieve.Text = ""
        showArchive(ctdate, "")
    End Sub
    Private Sub GridArchive_RowCountChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridArchive.RowCountChanged
        ToolStripLabel1.Text = GridArchive.RowCount.ToString & " Archive Found"
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTodayArchive.Click
        ToolStripSearchArchieve.Text = ""
        ' If the calendar already shows today, setting Value would not raise ValueChanged, so the
        ' query runs directly. Otherwise the assignment triggers archiveCalender_ValueChanged,
        ' which does the loading.
        If (archiveCalender.Value = Today) Then
            Dim ctdate As String = archiveCalender.Value.ToString("MM-dd-yyyy")
            showArchive(ctdate, "")
        Else
            archiveCalender.Value = Today
        End If
    End Sub
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripRemoveArchive.Click
        ' The shared RemoveMessages form is told which record set it is for through TextBox1, and
        ' the log tab sets "Logs" the same way.
        RemoveMessages.TextBox1.Text = "Archive"
        RemoveMessages.Show()
    End Sub
    Private Sub ToolStripTextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ToolStripSearchArchieve.KeyDown
        ' Enter runs the search. If the box is empty, showArchive falls back to the calendar date,
        ' which is why ctdate is still computed and passed.
        If e.KeyCode = Keys.Enter Then
            If (GridArchive.BoundMode <> Janus.Windows.GridEX.BoundMode.Bound) Then GridArchive.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

            ToolStripSearchArchieve.Focus()
            Dim ctdate As String = archiveCalender.Value.ToString("MM-dd-yyyy")
            mydate2.Text = ctdate
            showArchive(ctdate, ToolStripSearchArchieve.Text)
        End If
    End Sub
    Private Sub GridArchive_LinkClicked(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridArchive.LinkClicked
        Dim Ckey As String = e.Column.Key
        Dim email = ""
        Dim row As Janus.Windows.GridEX.GridEXRow = GridArchive.CurrentRow
        ' Only the "remove" link column on a real record row deletes anything; clicks on other
        ' link columns fall through silently.
        If Not row Is Nothing AndAlso row.RowType = Janus.Windows.GridEX.RowType.Record AndAlso Ckey = "remove" Then
            If (XtraMessageBox.Show("Are you sure want to remove selected Archive?", "Remove Archive", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                Dim pid As String
                pid = CStr(GridArchive.CurrentRow.Cells("pid").Value)
                Try
                    ' The database row is deleted first, scoped to both pid and m_id. If that
                    ' throws, the transcript file and the grid row are left in place and the error
                    ' is shown.
                    Using con As SqlCeConnection = New SqlCeConnection(connString)
                    con.Open()
                    Dim cmd As SqlCeCommand = New SqlCeCommand("delete from archive where pid = @pid and mid = @mid", con)
                    cmd.Parameters.AddWithValue("@pid", pid)
                    cmd.Parameters.AddWithValue("@mid", m_id)
                    cmd.ExecuteNonQuery()
                    con.Close()
                    End Using
                    ' The transcript is stored under op_path in the Transcipts folder, with pid as
                    ' the file name. A missing file is simply skipped.
                    Dim ff = op_path & "\Transcipts\" & pid
                    If File.Exists(ff) Then
                        File.Delete(ff)
                    End If
                    ' The row is removed from the grid directly instead of re-querying, and then
                    ' the all-archive view is reloaded so it drops the entry too.
                    row.Delete()
                    ArchiveVisitorAll.loadArvhiveXmlAll()
                Catch ex As Exception
                    DisplayMessage(ex.Message, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

#Region "Event Handlers On Events Tab > eventCalendar "
    Public Sub ListAllEvents()
        ' When no date has been chosen yet, today's short date from system_date is used, and the
        ' event view starts there.
        If mydate1.Text = "" Then mydate1.Text = system_date("short", "")
        showEvents(mydate1.Text)
    End Sub
    Private Sub GridEeventlogs_RowCountChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEventlogs.RowCountChanged
        ' Export is only offered when there are rows to write.
        If GridEventlogs.RowCount <> 0 Then
            ToolStripEportLog.Enabled = True
        Else
            ToolStripEportLog.Enabled = False
        End If
        ToolStripCountRows.Text = GridEventlogs.RowCount.ToString & " Records Found"
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripRmoveLog.Click
        RemoveMessages.TextBox1.Text = "Logs"
        RemoveMessages.Show()
    End Sub
    Private Sub ToolStripSplitButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEportLog.ButtonClick
        ' Clicking the main part of the split button opens its menu, so the user must choose a
        ' format (text or XML) before anything is exported.
        ToolStripEportLog.ShowDropDown()
    End Sub
    ''' <summary>
    ''' Writes a header naming the operator and the current time, then a blank line, then one line
    ''' per event as "dates times messages". Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub AstxtFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AstxtFileToolStripMenuItem.Click
        Dim CopyTextFileDiag As New SaveFileDialog
        CopyTextFileDiag.Filter = "txt files (*.txt)|*.txt"
        CopyTextFileDiag.RestoreDirectory = True
        If CopyTextFileDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim newFile As String = CopyTextFileDiag.FileName
            Using t As StreamWriter = New StreamWriter(newFile)
            Dim str As String = ""
            ' The whole log is built in memory before a single WriteLine, so the file is written
            ' in one go after the loop.
            For Each row As GridEXRow In GridEventlogs.GetRows
                str += row.Cells("dates").Value + " "
                str += row.Cells("times").Value + " "
                str += row.Cells("messages").Value
                str += Environment.NewLine
            Next
            Dim ss As String = "Logs of Operator " + oName + " on " + Now().ToShortDateString + " at " + Now().ToShortTimeString
            t.WriteLine(ss + vbCrLf + vbCrLf + str)
            t.Close()
            End Using
            DisplayMessage("Log has been successfully exported to location " & vbCrLf & newFile, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Writes an Events root containing one Logs element per grid row, with Date, Time and Event
    ''' children taken from the same three cells as the text export.
    ''' </summary>
    Private Sub AsxmlFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsxmlFileToolStripMenuItem.Click
        Dim CopyTextFileDiag As New SaveFileDialog
        CopyTextFileDiag.Filter = "xml files (*.xml)|*.xml"
        CopyTextFileDiag.RestoreDirectory = True
        If CopyTextFileDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim newFile As String = CopyTextFileDiag.FileName
            Dim xmlt As XmlTextWriter = New XmlTextWriter(newFile, System.Text.Encoding.UTF8)
            Dim cx As Integer = 0
            ' WriteStartDocument(True) marks the XML declaration standalone, and indented
            ' formatting with two spaces makes the file readable by hand.
            xmlt.WriteStartDocument(True)
            xmlt.Formatting = System.Xml.Formatting.Indented
            xmlt.Indentation = 2

            ' The Using block disposes the writer even if a cell read throws partway through, so
            ' the file handle is released.
            Using xmlt
                xmlt.WriteStartElement("Events")
                For Each row As GridEXRow In GridEventlogs.GetRows
                    xmlt.WriteStartElement("Logs")
                    xmlt.WriteElementString("Date", CStr(row.Cells("dates").Value))
                    xmlt.WriteElementString("Time", CStr(row.Cells("times").Value))
                    xmlt.WriteElementString("Event", CStr(row.Cells("messages").Value))
                    xmlt.WriteEndElement()
                    cx = cx + 1
                Next
                xmlt.WriteEndElement()
                xmlt.Close()
            End Using
            DisplayMessage("Log successfully export" & vbCrLf & "Location: " & newFile, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ToolStripTodayLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTodayLog.Click
        ' This mirrors the archive Today button: load directly if the date is unchanged, otherwise
        ' let ValueChanged do it.
        If (eventCalender.Value = Today) Then
            showEvents(eventCalender.Value.ToString("MM-dd-yyyy"))
        Else
            eventCalender.Value = Today
        End If
    End Sub

    ''' <summary>
    ''' Same bind-or-unbind pattern as showArchive, but without a Try, so query errors reach
    ''' whichever handler called it.
    ''' </summary>
    Private Sub showEvents(ByVal ctdate As String)
        If (GridEventlogs.BoundMode <> Janus.Windows.GridEX.BoundMode.Bound) Then GridEventlogs.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Using con As SqlCeConnection = New SqlCeConnection(connString)
        con.Open()
        Dim cmd As SqlCeCommand = New SqlCeCommand("SELECT * FROM eventlogs where dates = @dates", con)
        cmd.Parameters.AddWithValue("@dates", ctdate)
        Dim adp As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
        Dim ds As Data.DataSet = New Data.DataSet()
        adp.Fill(ds, "eventlogs")
        If (ds.Tables(0).Rows.Count > 0) Then
            mydate1.Text = ctdate
            GridEventlogs.DataSource = ds.Tables("eventlogs").DefaultView
            ' The scroll reset is inside the success branch only, because an unbound, cleared grid
            ' has nothing to scroll.
            GridEventlogs.VerticalScrollPosition = 0
        Else
            ToolStripCountRows.Text = "0 Records Found"
            GridEventlogs.BoundMode = Janus.Windows.GridEX.BoundMode.Unbound
            GridEventlogs.ClearItems()
        End If
        con.Close()
        End Using
    End Sub
    Private Sub eventCalender_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eventCalender.ValueChanged
        Dim ctdate As String = eventCalender.Value.ToString("MM-dd-yyyy")
        mydate1.Text = ctdate
        showEvents(ctdate)
    End Sub
#End Region

    Private Sub popOutChat()
        popupChat.Show()
    End Sub

#Region "offline slection "

#Region "Notification "

    Private Sub timer_offlineMsgBg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_offlineMsgBg.Tick
        ' The timer is stopped for the whole poll so ticks cannot stack up. RunWorkerCompleted
        ' restarts it in its Finally block. If the worker is still busy, nothing starts here and
        ' the running worker's completion restarts the timer.
        timer_offlineMsgBg.Stop()
        ' Cross-thread checking is switched off for all controls in the process, not just for this
        ' worker.
        Control.CheckForIllegalCrossThreadCalls = False

        If Not offlineMsgBg.IsBusy = True Then
            offlineMsgBg.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and fetches this operator's messages for m_id that have onconsole
    ''' = 0. The shared connect_om is opened once and tracked through isconnected_om. With no
    ''' internet, or if opening fails, it returns before touching ds_OM.
    ''' </summary>
    Private Sub offlineMsgBg_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles offlineMsgBg.DoWork
        Dim cmd3 As New MySqlCommand("select * from offlinemessage where mid = @mid and adminid = @adminid and onconsole = 0", connect_om)
        cmd3.Parameters.AddWithValue("@mid", m_id)
        cmd3.Parameters.AddWithValue("@adminid", oName)
        Dim adp3 As New MySqlDataAdapter
        If Not internetCurrentStatus Then Return
        If Not isconnected_om Then
            Try
                If Not connect_om.State = ConnectionState.Open Then
                    connect_om.Open()
                End If
                isconnected_om = True
            Catch ex As Exception
                WriteErrorMessage("", ex.Message, "offlineMsgBg_DoWork")
                Return
            End Try
        End If
        ' Old tables are dropped so the completion handler sees only this poll's rows.
        ds_OM.Tables.Clear()
        Try
            adp3.SelectCommand = cmd3
            adp3.Fill(ds_OM)
        Catch ex1 As Exception
            ' A failed fill triggers one reconnect attempt, and the fill is not retried in this
            ' pass. If the reconnect also fails, the flag is cleared, so the next tick tries to
            ' open the connection again at the top.
            Try
                connect_om.Open()
                isconnected_om = True
            Catch ex2 As Exception
                isconnected_om = False
                WriteErrorMessage("", ex2.Message, "loadingDP_DoWork - ex1")
            End Try
        End Try

        ' remove did record
        If ds_OM.Tables.Count > 0 AndAlso ds_OM.Tables(0).Rows.Count > 0 Then
            ' Fetched rows are deleted from the server so the next poll does not pick them up
            ' again. Each id gets its own parameter: three rows give "id in (@id0, @id1, @id2)".
            Dim ids As New List(Of String)
            cmd3 = New MySqlCommand("", connect_om)
            cmd3.Parameters.AddWithValue("@mid", m_id)
            cmd3.Parameters.AddWithValue("@adminid", oName)
            For i As Integer = 0 To ds_OM.Tables(0).Rows.Count - 1
                ids.Add("@id" & i)
                cmd3.Parameters.AddWithValue("@id" & i, ds_OM.Tables(0).Rows(i)("id"))
            Next
            cmd3.CommandText = "delete from offlinemessage where mid = @mid and adminid = @adminid and id in (" & String.Join(", ", ids.ToArray()) & ")"
            cmd3.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the worker ends. Each fetched row is inserted locally as unread
    ''' with rid 0, logged, and optionally announced. The grids are then refreshed, and the Finally
    ''' block restarts the poll timer whatever happened.
    ''' </summary>
    Private Sub offlineMsgBg_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles offlineMsgBg.RunWorkerCompleted
        Try
        Using conce As SqlCeConnection = New SqlCeConnection(connString)
        conce.Open()
        Dim sql As String = ""
        ' A worker error is logged, and the condition on the next line then skips inserting any
        ' rows.
        If e.Error IsNot Nothing Then WriteErrorMessage("", e.Error.Message, "offlineMsgBg_RunWorkerCompleted")
        If e.Error Is Nothing AndAlso ds_OM.Tables.Count > 0 Then
            For Each dr As Data.DataRow In ds_OM.Tables(0).Rows
                sql = "insert into messages (mid, id, name, email, subject, message, dated, timed, status, remove, operator, rid) VALUES (@mid, @id, @name, @email, @subject, @message, @dated, @timed, 'unread', 'Remove', @operator, 0)"
                Dim cmd As New SqlCeCommand(sql, conce)
                cmd.Parameters.AddWithValue("@mid", m_id)
                cmd.Parameters.AddWithValue("@id", dr("id"))
                cmd.Parameters.AddWithValue("@name", dr("name"))
                cmd.Parameters.AddWithValue("@email", dr("email"))
                cmd.Parameters.AddWithValue("@subject", dr("subject"))
                cmd.Parameters.AddWithValue("@message", dr("message"))
                ' The single remote dated value is converted to a double and split into separate
                ' local date and time strings.
                cmd.Parameters.AddWithValue("@dated", system_date_get(CDbl(dr("dated"))))
                cmd.Parameters.AddWithValue("@timed", system_time(CDbl(dr("dated"))))
                cmd.Parameters.AddWithValue("@operator", oName)
                ' A failed insert is reported and the loop carries on, so one bad row does not
                ' block the rest of the batch.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    DisplayMessage(ex.Message, MessageBoxIcon.Error)
                End Try
                ' The sql variable is reused for the event-log text; the insert has already run.
                sql = "Message received from visitor : " + dr("name")
                WriteEventLog(sql, "logs_3")
                ' A popup alert is shown per message only when the ShowNtf5 setting is on, so the
                ' setting is checked on every row.
                If My.Settings.ShowNtf5 Then
                    offlineMessageAlertWindow = New offlineMessageAlert
                    offlineMessageAlertWindow.Show(5000, "Offline Message from - " + dr("name"))
                End If
            Next
        End If
        conce.Close()
        End Using
        Try
            loadOfflineMesssages()
            OfflineMessageAll.loadAllOfflineMesssages()
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "offlineMsgBg_RunWorkerCompleted")
        End Try
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "offlineMsgBg_RunWorkerCompleted")
        Finally
            timer_offlineMsgBg.Start()
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Re-runs showMessages with the current date and search text. The previously current row index
    ''' is saved first and reapplied afterwards, so a periodic refresh does not jump the selection.
    ''' </summary>
    Public Sub loadOfflineMesssages()
        Try
            Dim date_s As String
            Dim resultList As New List(Of Integer)
            Dim selectedrow As Integer = -1
            ' The index is captured before showMessages rebinds the grid, since rebinding resets
            ' the current row.
            selectedrow = GridOffline.Row
            For Each gr As Janus.Windows.GridEX.GridEXSelectedItem In GridOffline.SelectedItems
                resultList.Add(gr.Position)
            Next
            date_s = system_date("short", "")
            showMessages(mydate3.Text, ToolStripSearchMsg.Text)
            If selectedrow <> -1 Then
                GridOffline.Row = selectedrow
                For Each selectedid As Integer In resultList
                Next
            End If
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "loadOfflineMesssages")
        End Try
    End Sub
    Private Sub GridOffline_RowDoubleClick(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles GridOffline.RowDoubleClick
        Dim row As Janus.Windows.GridEX.GridEXRow = GridOffline.CurrentRow
        If Not row Is Nothing AndAlso row.RowType = Janus.Windows.GridEX.RowType.Record AndAlso row.RowIndex <> -1 Then
            Dim id As String
            id = CStr(GridOffline.CurrentRow.Cells("id").Value)
            ' Marking the cell read changes the status shown in the grid for this row.
            GridOffline.CurrentRow.Cells("status").Value = "read"
            ' An existing OfflineMessageVisitor window is matched by message id in TextBox1 and
            ' brought forward rather than opening a second one.
            For Each ff As Form In Application.OpenForms
                If ff.Name = "OfflineMessageVisitor" Then
                    Dim abc = DirectCast(ff, OfflineMessageVisitor)
                    If abc.TextBox1.Text = id Then
                        abc.BringToFront()
                        Return
                    End If
                End If
            Next
            ToolStrip3.Focus()
            ' The id cell is converted to an integer for the constructor, so a non-numeric value
            ' would throw here.
            Dim fff As OfflineMessageVisitor = New OfflineMessageVisitor(CInt(id))
            fff.Show()
        End If
    End Sub
    Private Sub GridOffline_LinkClicked(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridOffline.LinkClicked
        Dim Ckey As String = e.Column.Key
        Dim email = ""
        Dim row As Janus.Windows.GridEX.GridEXRow = GridOffline.CurrentRow
        If Not row Is Nothing AndAlso row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If Ckey = "remove" Then
                Try
                    ' Confirmation and deletion share one Try, so a failed delete, event-log write
                    ' or grid refresh is shown as an error message.
                    If (XtraMessageBox.Show("Are you sure want to delete selected message?", "Remove Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                        Dim id As String
                        Dim nn As String
                        id = CStr(GridOffline.CurrentRow.Cells("id").Value)
                        nn = CStr(GridOffline.CurrentRow.Cells("name").Value)
                        Using conce As SqlCeConnection = New SqlCeConnection(connString)
                        conce.Open()
                        ' The delete is scoped to both the message id and m_id, matching how the
                        ' rows were inserted.
                        Dim cmd As SqlCeCommand = New SqlCeCommand("delete from messages where id = @id and mid = @mid", conce)
                        cmd.Parameters.AddWithValue("@id", CInt(id))
                        cmd.Parameters.AddWithValue("@mid", m_id)
                        cmd.ExecuteNonQuery()
                        conce.Close()
                        End Using
                        Dim ss As String = "Offline message deleted: " + nn
                        WriteEventLog(ss, "logs_3")
                        ' The grid row is removed in place, and the all-messages view is reloaded
                        ' so it stays consistent with this one.
                        row.Delete()
                        OfflineMessageAll.loadAllOfflineMesssages()
                    End If
                Catch ex As Exception
                    DisplayMessage(ex.Message, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

#End Region
End Class
