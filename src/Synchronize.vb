' Copies report rows for the current m_id from a MySQL server into a local SQL Server Compact
' database, one table at a time, in the order reports_domain, reports_chats, reports_pages,
' reports_pages_exit and reports_visitor. Each get_ method reads a local high-water mark into the
' shared fields last_insert_row, last_insert_type and table_scan, then starts SyncBg, which fills
' ds_rpt with the server rows at or above that mark. When SyncBg completes it starts StoreBg,
' which trims the boundary rows locally, inserts the fetched rows and sets next_table. StoreBg's
' completion then calls the next get_ method or finish_sub. Because all of this runs through
' shared form fields, only one table is in flight at a time, and each step must finish before the
' next one starts.
Imports System.Data.SqlServerCe
Imports DevExpress
Imports MySql.Data.MySqlClient

Public Class Synchronize
    ''' <summary>
    ''' op_path is read when the form instance is created, so the path is fixed for the life of this
    ''' form.
    ''' </summary>
    Dim rpt_connString As String = "Data Source=" & op_path & "\Database\eprorpt.sdf"

    ''' <summary>
    ''' The high-water mark of the table being synced: either the newest local id or that row's
    ''' scan_dated value. It is 0 when the local table is empty.
    ''' </summary>
    Dim last_insert_row As Int64 = 0
    ''' <summary>
    ''' The column name the server query compares against last_insert_row, either "id" or
    ''' "scan_dated".
    ''' </summary>
    Dim last_insert_type As String = ""

    ''' <summary>
    ''' StoreBg_DoWork sets this so StoreBg_RunWorkerCompleted knows which table to sync next. Any
    ''' value other than the four listed table names ends the chain in finish_sub.
    ''' </summary>
    Dim next_table As String = ""

    ''' <summary>
    ''' The table currently in flight. An empty value means stop: it is cleared on errors and at the
    ''' end of StoreBg_DoWork, and both completion handlers read it.
    ''' </summary>
    Dim table_scan As String = ""

    ''' <summary>
    ''' Carries the server result from SyncBg to StoreBg. Tables(0) is the fetched table.
    ''' </summary>
    Dim ds_rpt As New DataSet
    ''' <summary>
    ''' Set only from the reports_domain fetch. A value of zero cuts the chain short and makes
    ''' finish_sub show a message instead of ChatReport.
    ''' </summary>
    Dim DomainCount As Int64 = 0

    ''' <summary>
    ''' Shows the first column of the first last_sync row, which is the text finish_sub wrote, or
    ''' "Never" when that table is empty.
    ''' </summary>
    Private Sub Synchronize_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'get the last sync point
        Dim lastsync As String = ""

        Dim rptcon As New SqlCeConnection(rpt_connString)
        rptcon.Open()

        Dim sqlcmd As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        Dim hasRows As Boolean

        sqlcmd = "SELECT * FROM last_sync"
        cmd = New SqlCeCommand(sqlcmd, rptcon)
        reader = cmd.ExecuteReader()
        hasRows = reader.Read()
        If hasRows = True Then
            lastsync = reader.Item(0)
        Else
            lastsync = "Never"
        End If
        reader.Close()
        rptcon.Close()
        Label2.Text = "Last Sync - " & lastsync
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles btnStartSync.Click
        ProgressBar1.Visible = True
        btnStartSync.Enabled = False
        ' Every sync run starts with the domain table. The button stays disabled until a
        ' completion handler or finish_sub re-enables it.
        get_reports_domain()

    End Sub

    ''' <summary>
    ''' Picks the newest local row by descending id and uses its id (column 0) as the mark. For
    ''' example, if the newest local id is 120, SyncBg fetches server rows with id &gt;= 120, and
    ''' StoreBg deletes the local row 120 before inserting the fetched rows again.
    ''' </summary>
    Private Sub get_reports_domain()
        Label2.Text = "Synchronizing Domains"
        table_scan = "reports_domain"

        'check for the last sync detail of this table
        Dim rptcon As New SqlCeConnection(rpt_connString)
        rptcon.Open()

        Dim sqlcmd As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        Dim hasRows As Boolean

        sqlcmd = "SELECT top(1) * FROM reports_domain order by id desc"
        cmd = New SqlCeCommand(sqlcmd, rptcon)
        reader = cmd.ExecuteReader()
        hasRows = reader.Read()
        If hasRows = True Then
            last_insert_row = reader.Item(0)
        Else
            ' With an empty local table the mark is 0, so the server query returns every row for
            ' this mid and StoreBg skips the trim.
            last_insert_row = 0
        End If
        reader.Close()
        rptcon.Close()
        last_insert_type = "id"

        Control.CheckForIllegalCrossThreadCalls = False

        ' When SyncBg is still busy the call is skipped and no fetch starts for this table.
        If SyncBg.IsBusy <> True Then
            ' Start the asynchronous operation.
            SyncBg.RunWorkerAsync()

        End If
    End Sub

    ''' <summary>
    ''' The newest row is still chosen by id, but the mark taken from it is column 10, which the
    ''' code treats as scan_dated to match last_insert_type. The fetch and the trim therefore work
    ''' on whole scan_dated batches, not on single ids.
    ''' </summary>
    Private Sub get_reports_chats()
        Label2.Text = "Synchronizing Chat Summary"
        table_scan = "reports_chats"

        'check for the last sync detail of this table
        Dim rptcon As New SqlCeConnection(rpt_connString)
        rptcon.Open()

        Dim sqlcmd As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        Dim hasRows As Boolean

        sqlcmd = "SELECT top(1) * FROM reports_chats order by id desc"
        cmd = New SqlCeCommand(sqlcmd, rptcon)
        reader = cmd.ExecuteReader()
        hasRows = reader.Read()
        If hasRows = True Then
            last_insert_row = reader.Item(10)
        Else
            last_insert_row = 0
        End If
        reader.Close()
        rptcon.Close()
        last_insert_type = "scan_dated"

        Control.CheckForIllegalCrossThreadCalls = False

        If SyncBg.IsBusy <> True Then
            ' Start the asynchronous operation.
            SyncBg.RunWorkerAsync()

        End If
    End Sub

    ''' <summary>
    ''' Works like get_reports_chats, except that column 5 of the newest-by-id row is taken as its
    ''' scan_dated mark.
    ''' </summary>
    Private Sub get_reports_pages()
        Label2.Text = "Synchronizing Pages"
        table_scan = "reports_pages"

        'check for the last sync detail of this table
        Dim rptcon As New SqlCeConnection(rpt_connString)
        rptcon.Open()

        Dim sqlcmd As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        Dim hasRows As Boolean

        sqlcmd = "SELECT top(1) * FROM reports_pages order by id desc"
        cmd = New SqlCeCommand(sqlcmd, rptcon)
        reader = cmd.ExecuteReader()
        hasRows = reader.Read()
        If hasRows = True Then
            last_insert_row = reader.Item(5)
        Else
            last_insert_row = 0
        End If
        reader.Close()
        rptcon.Close()
        last_insert_type = "scan_dated"

        Control.CheckForIllegalCrossThreadCalls = False

        If SyncBg.IsBusy <> True Then
            ' Start the asynchronous operation.
            SyncBg.RunWorkerAsync()

        End If
    End Sub

    ''' <summary>
    ''' Works like get_reports_domain: the mark is the newest local id, taken from column 0.
    ''' </summary>
    Private Sub get_reports_pages_exit()
        Label2.Text = "Synchronizing Exit Pages"
        table_scan = "reports_pages_exit"

        'check for the last sync detail of this table
        Dim rptcon As New SqlCeConnection(rpt_connString)
        rptcon.Open()

        Dim sqlcmd As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        Dim hasRows As Boolean

        sqlcmd = "SELECT top(1) * FROM reports_pages_exit order by id desc"
        cmd = New SqlCeCommand(sqlcmd, rptcon)
        reader = cmd.ExecuteReader()
        hasRows = reader.Read()
        If hasRows = True Then
            last_insert_row = reader.Item(0)
        Else
            last_insert_row = 0
        End If
        reader.Close()
        rptcon.Close()
        last_insert_type = "id"


        Control.CheckForIllegalCrossThreadCalls = False

        If SyncBg.IsBusy <> True Then
            ' Start the asynchronous operation.
            SyncBg.RunWorkerAsync()

        End If
    End Sub
    ''' <summary>
    ''' Works like get_reports_domain: the mark is the newest local id. This is the last table in
    ''' the chain.
    ''' </summary>
    Private Sub get_reports_visitor()
        Label2.Text = "Synchronizing Visitor"
        table_scan = "reports_visitor"

        'check for the last sync detail of this table
        Dim rptcon As New SqlCeConnection(rpt_connString)
        rptcon.Open()

        Dim sqlcmd As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        Dim hasRows As Boolean

        sqlcmd = "SELECT top(1) * FROM reports_visitor order by id desc"
        cmd = New SqlCeCommand(sqlcmd, rptcon)
        reader = cmd.ExecuteReader()
        hasRows = reader.Read()
        If hasRows = True Then
            last_insert_row = reader.Item(0)
        Else
            last_insert_row = 0
        End If
        reader.Close()
        rptcon.Close()
        last_insert_type = "id"


        Control.CheckForIllegalCrossThreadCalls = False

        If SyncBg.IsBusy <> True Then
            ' Start the asynchronous operation.
            SyncBg.RunWorkerAsync()

        End If
    End Sub

    Private Sub SyncBg_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles SyncBg.DoWork
        ' The completion handler sees the empty name and resets the progress bar and button.
        If table_scan = "" Then
            Exit Sub
        End If

        'get the rows from that point and put them in a dataset
        'create connection
        Dim mysqlcon As New MySqlConnection(connString_Server)
        'write sql command
        Dim sqlcmd As String = "select * from " & table_scan & " where mid = @mid and (" & last_insert_type & " >= " & last_insert_row & ") order by id asc"
        'add db and command
        Dim cmd As MySqlCommand = New MySqlCommand(sqlcmd, mysqlcon)
        cmd.Parameters.AddWithValue("@mid", m_id)

        'retrieve the records
        Dim myDa As New MySqlDataAdapter
        Try
            mysqlcon.Open()
        Catch ex As Exception
            ' Clearing table_scan makes SyncBg_RunWorkerCompleted end the chain instead of
            ' starting StoreBg.
            WriteErrorMessage("", ex.Message, "SyncBg_DoWork - " & table_scan)
            table_scan = ""
            Exit Sub
        End Try

        ' Dropping the previous table's result ensures Tables(0) in StoreBg holds this fetch.
        ds_rpt.Tables.Clear()
        myDa.SelectCommand = cmd
        Try
            myDa.Fill(ds_rpt)
        Finally
            mysqlcon.Close()
            mysqlcon.Dispose()
        End Try

    End Sub

    Private Sub SyncBg_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SyncBg.RunWorkerCompleted
        ' On an error, table_scan is cleared so the check below ends the run.
        If e.Error IsNot Nothing Then
            WriteErrorMessage("", e.Error.Message, "SyncBg_DoWork - " & table_scan)
            table_scan = ""
        End If
        If table_scan = "" Then
            ProgressBar1.Visible = False
            btnStartSync.Enabled = True
            Exit Sub
        End If
        ' StoreBg starts only for these five names. The argument array carries the table name, but
        ' StoreBg_DoWork reads the table_scan field instead.
        If table_scan = "reports_domain" Then
            Control.CheckForIllegalCrossThreadCalls = False
            StoreBg.RunWorkerAsync(New Object() {table_scan})
        End If

        If table_scan = "reports_chats" Then
            Control.CheckForIllegalCrossThreadCalls = False
            StoreBg.RunWorkerAsync(New Object() {table_scan})
        End If

        If table_scan = "reports_pages" Then
            Control.CheckForIllegalCrossThreadCalls = False
            StoreBg.RunWorkerAsync(New Object() {table_scan})
        End If

        If table_scan = "reports_pages_exit" Then
            Control.CheckForIllegalCrossThreadCalls = False
            StoreBg.RunWorkerAsync(New Object() {table_scan})
        End If

        If table_scan = "reports_visitor" Then
            Control.CheckForIllegalCrossThreadCalls = False
            StoreBg.RunWorkerAsync(New Object() {table_scan})
        End If

    End Sub

    ''' <summary>
    ''' All deletes and inserts for one table use a single local connection. Each branch trims the
    ''' local rows that equal the mark, so that rows fetched again through &gt;= are not duplicated,
    ''' then inserts every row of Tables(0) and names the next table.
    ''' </summary>
    Private Sub StoreBg_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles StoreBg.DoWork
        Dim arg As Object() = DirectCast(e.Argument, Object())

        Dim rptcon As New SqlCeConnection(rpt_connString)
        Try

        rptcon.Open()

        'trim last row
        If table_scan = "reports_domain" Then
            ' A mark of 0 means the local table was empty, so there is nothing to trim.
            If last_insert_row > 0 Then
                Dim sqlcmd As New SqlCeCommand("delete from reports_domain where mid = @mid and id = " & last_insert_row, rptcon)
                sqlcmd.Parameters.AddWithValue("@mid", m_id)
                sqlcmd.ExecuteNonQuery()
            End If

            ' This row count is the only input finish_sub uses to decide what to show.
            DomainCount = ds_rpt.Tables(0).Rows.Count

            Dim cols As String() = {"id", "mid", "domain_name", "scan_dated"}
            For Each dr As DataRow In ds_rpt.Tables(0).Rows()
                Try
                    Dim sqlinsert As String = "insert into reports_domain (id, mid, domain_name, scan_dated) VALUES (@" _
                                          & String.Join(", @", cols) & ")"
                    Dim cmd As New SqlCeCommand(sqlinsert, rptcon)
                    For Each col As String In cols
                        ' Concatenating with "" turns every value into a string, including DBNull,
                        ' which becomes "". SQL Server Compact then has to convert each string to
                        ' its column type.
                        cmd.Parameters.AddWithValue("@" & col, "" & dr.Item(col))
                    Next
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    WriteErrorMessage("", ex.Message, "SyncBg_DoWork - row add - reports_domain")
                End Try
            Next

            next_table = "reports_chats"

            ' When the server returns no domain rows, next_table is left empty and the run goes
            ' straight to finish_sub.
            If DomainCount = 0 Then
                next_table = ""
            End If
        End If

        If table_scan = "reports_chats" Then
            If last_insert_row > 0 Then
                ' With a scan_dated mark, this delete removes every local row for this mid that
                ' shares that scan_dated value, which is the whole batch the >= query fetched
                ' again.
                Dim sqlcmd As New SqlCeCommand("delete from reports_chats where mid = @mid and scan_dated = " & last_insert_row, rptcon)
                sqlcmd.Parameters.AddWithValue("@mid", m_id)
                sqlcmd.ExecuteNonQuery()
            End If

            Dim cols As String() = {"id", "mid", "did", "adminid", "depid", "chat_accept", "chat_declined", _
                                    "chat_missed", "chat_invite", "offline_message", "scan_dated"}
            For Each dr As DataRow In ds_rpt.Tables(0).Rows()
                Try
                    Dim sqlinsert As String = "insert into reports_chats (id, mid, did, adminid, depid, chat_accept, chat_declined," _
                                          & " chat_missed, chat_invite, offline_message, scan_dated) VALUES (@" _
                                          & String.Join(", @", cols) & ")"
                    Dim cmd As New SqlCeCommand(sqlinsert, rptcon)
                    For Each col As String In cols
                        cmd.Parameters.AddWithValue("@" & col, "" & dr.Item(col))
                    Next
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    WriteErrorMessage("", ex.Message, "SyncBg_DoWork - row add - reports_chats")
                End Try
            Next

            next_table = "reports_pages"
        End If

        If table_scan = "reports_pages" Then
            If last_insert_row > 0 Then
                ' Same batch trim as reports_chats, keyed on scan_dated.
                Dim sqlcmd As New SqlCeCommand("delete from reports_pages where mid = @mid and scan_dated = " & last_insert_row, rptcon)
                sqlcmd.Parameters.AddWithValue("@mid", m_id)
                sqlcmd.ExecuteNonQuery()
            End If

            Dim cols As String() = {"id", "mid", "sid", "domain_id", "pageurl", "scan_dated", "scan_update", "total_view"}
            For Each dr As DataRow In ds_rpt.Tables(0).Rows()
                Try
                    Dim sqlinsert As String = "insert into reports_pages (id, mid, sid, domain_id, pageurl, scan_dated," _
                                          & " scan_update, total_view) VALUES (@" _
                                          & String.Join(", @", cols) & ")"
                    Dim cmd As New SqlCeCommand(sqlinsert, rptcon)
                    For Each col As String In cols
                        cmd.Parameters.AddWithValue("@" & col, "" & dr.Item(col))
                    Next
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    WriteErrorMessage("", ex.Message, "SyncBg_DoWork - row add - reports_pages")
                End Try
            Next

            next_table = "reports_pages_exit"
        End If

        If table_scan = "reports_pages_exit" Then
            If last_insert_row > 0 Then
                ' An id mark, so at most the single boundary row is removed before it is inserted
                ' again.
                Dim sqlcmd As New SqlCeCommand("delete from reports_pages_exit where mid = @mid and id = " & last_insert_row, rptcon)
                sqlcmd.Parameters.AddWithValue("@mid", m_id)
                sqlcmd.ExecuteNonQuery()
            End If

            Dim cols As String() = {"id", "mid", "sid", "domain_id", "pageurl", "scan_dated"}
            For Each dr As DataRow In ds_rpt.Tables(0).Rows()
                Try
                    Dim sqlinsert As String = "insert into reports_pages_exit (id, mid, sid, domain_id, pageurl, scan_dated) VALUES (@" _
                                          & String.Join(", @", cols) & ")"
                    Dim cmd As New SqlCeCommand(sqlinsert, rptcon)
                    For Each col As String In cols
                        cmd.Parameters.AddWithValue("@" & col, "" & dr.Item(col))
                    Next
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    WriteErrorMessage("", ex.Message, "SyncBg_DoWork - row add - reports_pages_exit")
                End Try
            Next
            next_table = "reports_visitor"
        End If

        If table_scan = "reports_visitor" Then
            If last_insert_row > 0 Then
                ' An id mark, as for reports_domain and reports_pages_exit.
                Dim sqlcmd As New SqlCeCommand("delete from reports_visitor where mid = @mid and id = " & last_insert_row, rptcon)
                sqlcmd.Parameters.AddWithValue("@mid", m_id)
                sqlcmd.ExecuteNonQuery()
            End If

            Dim cols As String() = {"id", "mid", "did", "sid", "userip", "hostname", _
                                    "intime", "userurl", "referer", "useragent", "browser", "plateform", "resolution", _
                                    "country_code", "country_name", "region_name", "city_name", "postal_code", _
                                    "latitude", "longitude", "metro_code", "area_code", "continent_code", _
                                    "ref_host", "ref_keywords", "scan_dated"}
            For Each dr As DataRow In ds_rpt.Tables(0).Rows()
                Try
                    Dim sqlinsert As String = "insert into reports_visitor (id, mid, did, sid, userip, hostname," _
                                          & " intime, userurl, referer, useragent, browser, plateform, resolution, country_code, country_name, region_name, city_name, postal_code, latitude, longitude, metro_code, area_code, continent_code, ref_host, ref_keywords, scan_dated) VALUES (@" _
                                          & String.Join(", @", cols) & ")"
                    Dim cmd As New SqlCeCommand(sqlinsert, rptcon)
                    For Each col As String In cols
                        cmd.Parameters.AddWithValue("@" & col, "" & dr.Item(col))
                    Next
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    WriteErrorMessage("", ex.Message, "SyncBg_DoWork - row add - reports_visitor")
                End Try
            Next
            ' reports_visitor is the last table, so the empty next_table sends the completion
            ' handler to finish_sub.
            next_table = ""
        End If
        Finally
            ' The connection is closed even when a delete throws. In that case the two lines below
            ' are skipped, so table_scan still names the table when the error is logged.
            rptcon.Close()
        End Try

        ds_rpt.Tables.Clear()

        ' Clearing the name marks this table as finished. next_table alone decides what happens
        ' next.
        table_scan = ""
    End Sub

    ''' <summary>
    ''' On a StoreBg error the run stops and the button is re-enabled. Otherwise next_table selects
    ''' the next get_ method, and any other value, including empty, ends in finish_sub.
    ''' </summary>
    Private Sub StoreBg_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles StoreBg.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            WriteErrorMessage("", e.Error.Message, "StoreBg_DoWork - " & table_scan)
            table_scan = ""
            ProgressBar1.Visible = False
            btnStartSync.Enabled = True
            Exit Sub
        End If
        If next_table = "reports_chats" Then
            get_reports_chats()
        ElseIf next_table = "reports_pages" Then
            get_reports_pages()
        ElseIf next_table = "reports_pages_exit" Then
            get_reports_pages_exit()
        ElseIf next_table = "reports_visitor" Then
            get_reports_visitor()
        Else
            finish_sub()

        End If
    End Sub

    ''' <summary>
    ''' Replaces the single last_sync row with the current date and time, formatted as a long date
    ''' plus a short time in the current culture. This is the text Synchronize_Load shows next time.
    ''' </summary>
    Private Sub finish_sub()
        ProgressBar1.Visible = True
        btnStartSync.Enabled = True

        'remove old last sync record
        'save a new last sync record
        Dim rptcon As New SqlCeConnection(rpt_connString)
        rptcon.Open()

        ' Deleting first keeps only one row, so Synchronize_Load always reads the latest time.
        Dim sqlcmd As New SqlCeCommand("delete from last_sync", rptcon)
        sqlcmd.ExecuteNonQuery()


        Dim sqlcmdinsert As String
        sqlcmdinsert = "insert into last_sync (scan_dated) VALUES ('" & Now.ToLongDateString & " " & Now.ToShortTimeString & "')"
        Dim cmd As New SqlCeCommand(sqlcmdinsert, rptcon)
        cmd.ExecuteNonQuery()

        rptcon.Close()

        ' DomainCount comes from this run's reports_domain fetch, so zero means the server
        ' returned no domain rows at or above the mark for this mid.
        If DomainCount > 0 Then
            ChatReport.Show()
        Else
            DisplayMessage("No details fetch. Make sure you have added dallaVio Pro chat code in your webpages.", MessageBoxIcon.Information)
        End If

        ' The form closes after each completed run, so the next sync opens a new instance that
        ' reads last_sync again.
        Me.Close()
        Me.Dispose()

    End Sub
End Class
