''' <summary>
''' Reports per-domain visitor and chat statistics read from a local SQL Server Compact database
''' kept under op_path. On load the form looks for a reports_domain row for m_id. With none it opens
''' Synchronize and closes itself; otherwise it sets both date pickers to the current month, shows
''' the last sync text and starts a background worker that builds one summary panel per domain. A
''' panel's Detail button, or SimpleButton1 with a domain selected, goes through selcectDomain to
''' the second TabC page, where ServiceType picks a TabS page and the matching loader fills it. Each
''' loader opens its own connection from rpt_connString and closes it at the end, rebuilding the
''' range from date_from and date_to as ConvertToTimestamp strings compared with scan_dated. Grid
''' percentages come from GetPercenrage, against a total read by a separate query that runs first.
''' </summary>
Public Class ChatReport
    ''' <summary>
    ''' Built once per form instance from op_path; every method creates a fresh connection from this
    ''' string rather than sharing one open connection.
    ''' </summary>
    Private rpt_connString As String = "Data Source=" + op_path + "\Database\eprorpt.sdf"
    ''' <summary>
    ''' Set by the load handler from the first column of the lowest-id reports_domain row for m_id;
    ''' zero is read as "no report data yet" and sends the user to Synchronize.
    ''' </summary>
    Private last_insert_row As Long = 0
    ''' <summary>
    ''' Fixed at construction: for a form opened on 15 March this is 1 March 00:00:01, and it does
    ''' not move if the form stays open into the next month.
    ''' </summary>
    Dim firstDay As Date = New Date(Today.Year, Today.Month, 1).AddSeconds(1)
    ''' <summary>
    ''' One month after firstDay minus two seconds, e.g. 1 April 00:00:01 - 2 s = 31 March 23:59:59;
    ''' AddMonths keeps this right for 28-, 30- and 31-day months.
    ''' </summary>
    Dim lastDay As Date = firstDay.AddMonths(1).AddSeconds(-2)
    ''' <summary>
    ''' Running count of domain panels created by every load so far; it is never reset, so panel
    ''' names keep rising and the removal loop in LoadDataBG_DoWork walks names 1 through inc.
    ''' </summary>
    Private inc As Integer = 0


    ' The delegate for thread safe
    Delegate Sub CreatePanelDelegate(ByVal pnl As Panel)

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' MyBase.OnLoad raises Load, so chatReport_Load, including its possible close on empty data,
    ''' has finished before the form is passed to Chat.VSManager.AddControl.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub chatReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both tab headers are hidden, so pages change only through code: TabC.SelectedIndex for
        ' the overview/detail switch and TabS.SelectedTabPageIndex from ShowServiceData.
        TabC.ShowTabs = False
        TabS.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        ' Mono leaves the grids' rows at the template's height, padding left out, and draws no text
        ' in what the padding leaves of a row: the template makes room for the padding.
        For Each page As Control In TabS.TabPages
            For Each grid As DataGridView In page.Controls.OfType(Of DataGridView)()
                ' Padding.Vertical is top plus bottom, so a 22-pixel template with 3 pixels above
                ' and below becomes 28 pixels.
                grid.RowTemplate.Height += grid.DefaultCellStyle.Padding.Vertical
            Next
        Next

        Dim start_time As DateTime = DateTime.Now

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim hasRows As Boolean
        ' Only whether a row exists matters here; top(1) with order by id returns at most the
        ' lowest-id domain row for this m_id.
        Dim sqlServerCeCommand6 As New SqlServerCe.SqlCeCommand("SELECT top(1) * FROM reports_domain where mid = @mid order by id", rpt_conn)
        sqlServerCeCommand6.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd6 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand6.ExecuteReader
        hasRows = rd6.Read()
        If hasRows Then
            ' The first column of that row, read as Long, decides below whether the report has any
            ' data.
            last_insert_row = CType(rd6(0), Long)
        Else
            last_insert_row = 0
        End If
        rd6.Close()

        rpt_conn.Close()

        ' Close and Dispose end the form, and Exit Sub stops the rest of the handler from filling
        ' controls of a disposed form.
        If last_insert_row = 0 Then
            Synchronize.Show()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        ' The pickers start on the whole current month; the loaders later read these pickers again
        ' rather than the fields.
        Me.date_from.Value = firstDay
        Me.date_to.Value = lastDay

        ' The sync label is set before the worker starts, so it shows while the domain panels are
        ' still loading.
        Last_Synchronize()
        Dim f_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim f_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString
        ' The range travels to the worker as ConvertToTimestamp strings because the queries splice
        ' them into SQL as quoted text.
        LoadData(f_from_time, f_to_time)

    End Sub

    ''' <summary>
    ''' Shows the first column of the first last_sync row, or "Never" when the table is empty.
    ''' LinkLabel1 then moves to 116 pixels right of Label5's width at y 68: a 150-pixel label puts
    ''' the link at x 266, so it follows the text whatever its length.
    ''' </summary>
    Private Sub Last_Synchronize()
        Dim last_sync As String = ""
        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()
        Dim sqlServerCeCommand0 As New SqlServerCe.SqlCeCommand("SELECT * FROM last_sync", rpt_conn)
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand0.ExecuteReader
        If rd.Read Then
            last_sync = rd(0)
        Else
            last_sync = "Never"
        End If
        rd.Close()

        rpt_conn.Close()

        Me.Label5.Text = "Last Sync - " & last_sync

        Dim tsize As Size = Me.Label5.Size
        Dim width As Short = tsize.Width
        Me.LinkLabel1.Location = New Point(width + 116 + 0, 68)
    End Sub

    ''' <summary>
    ''' Same exit as the empty-data path on load: open Synchronize, then close and dispose this
    ''' form.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Synchronize.Show()
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Page 0 of TabC holds the domain panels; this returns there from the detail page.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        TabC.SelectedIndex = 0
    End Sub

    Private Sub LoadData(ByVal row_from_time As String, ByVal row_to_time As String)
        ' CheckForIllegalCrossThreadCalls is a shared property, so this switch affects every
        ' control in the process, not only this form.
        Control.CheckForIllegalCrossThreadCalls = False
        ' A reload requested while the worker is still running is skipped.
        If Me.LoadDataBG.IsBusy Then Exit Sub
        ' The two strings are packed as from, then to; LoadDataBG_DoWork unpacks them by those
        ' same indexes.
        Me.LoadDataBG.RunWorkerAsync(New Object() {row_from_time, row_to_time})
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It removes panels from earlier loads and empties
    ''' domain_name_list. Then, for each domain of m_id in name order, it sums page views and chat
    ''' counts in the range and builds a panel, handing it to the UI thread. List and panel changes
    ''' go through Invoke.
    ''' </summary>
    Private Sub LoadDataBG_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadDataBG.DoWork
        Dim param As Object() = CType(e.Argument, Object())
        Dim row_from_time As String = param(0)
        Dim row_to_time As String = param(1)

        Try
            Dim removeCtl As Integer
            ' Removes every panel name ever created, 1 to inc; RemoveByKey does nothing for a name
            ' already removed, and any exception here is ignored so the reload continues.
            For removeCtl = 1 To inc
                Dim key As String = "d_panle_" & removeCtl.ToString
                Me.Invoke(New MethodInvoker(Sub() ScrollCtl.Controls.RemoveByKey(key)))
            Next
        Catch ex As Exception

        End Try

        ' Invoke runs the clear on the UI thread and waits, so the list is empty before the first
        ' domain is added.
        Me.Invoke(New MethodInvoker(Sub() domain_name_list.Items.Clear()))

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlstr As String = "SELECT * FROM reports_domain where mid = @mid order by domain_name asc"
        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand(sqlstr, rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))

        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        Dim rd2 As SqlServerCe.SqlCeDataReader = Nothing
        Dim rd3 As SqlServerCe.SqlCeDataReader = Nothing
        Dim v_total_reports_pages As String = ""
        Dim v_total_chat_invite As String = ""
        While rd.Read = True
            ' Column 2 is the shown name and column 0 the id; they are copied into locals so the
            ' lambda passed to Invoke adds this row's values.
            Dim text As Object = rd(2), value As Object = rd(0)
            Me.Invoke(New MethodInvoker(Sub() domain_name_list.Items.Add(text, value)))
            Try
                ' Sums total_view for this domain inside the range. The value is reset to "0"
                ' first, so a SUM over no rows (NULL) or a failed query still shows 0.
                Dim sqlserverceCommand2 As New SqlServerCe.SqlCeCommand("select SUM(total_view) as total_reports_pages from reports_pages where (domain_id = " & rd(0) & " and reports_pages.scan_dated <= '" & row_to_time & "' and reports_pages.scan_dated >= '" & row_from_time & "')", rpt_conn)
                v_total_reports_pages = "0"
                rd2 = sqlserverceCommand2.ExecuteReader
                While rd2.Read
                    If Not IsDBNull(rd2(0)) Then
                        v_total_reports_pages = CType(rd2(0), String)
                    End If
                End While
                ' A failure in this block is swallowed; the panel is still built with whatever
                ' text the variable holds.
                rd2.Close()
            Catch ex As Exception

            End Try

            Try
                ' Four sums per domain, each NULL shown as "0": accept 3, declined 1, missed NULL
                ' and invite 5 give "Chat Accept - 3 / Chat Declined - 1 / Chat Missed - 0 / Chat
                ' Invite - 5".
                Dim sqlserverceCommand3 As New SqlServerCe.SqlCeCommand("select SUM(chat_accept) as total_chat_accept, SUM(chat_declined) as total_chat_declined, SUM(chat_missed) as total_chat_missed, SUM(chat_invite) as total_chat_invite from reports_chats where did = " & rd(0) & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "'", rpt_conn)
                rd3 = sqlserverceCommand3.ExecuteReader
                v_total_chat_invite = ""
                While rd3.Read
                    v_total_chat_invite = "Chat Accept - " + IIf(IsDBNull(rd3(0)), "0", rd3(0).ToString) + " / Chat Declined - " + IIf(IsDBNull(rd3(1)), "0", rd3(1).ToString) + " / Chat Missed - " + IIf(IsDBNull(rd3(2)), "0", rd3(2).ToString) + " / Chat Invite - " + IIf(IsDBNull(rd3(3)), "0", rd3(3).ToString) + ""
                End While
                rd3.Close()

            Catch ex As Exception

            End Try


            ' Incremented before naming, so the first panel is d_panle_1, matching the removal
            ' loop that starts at 1.
            inc += 1

            Dim d_panle As New Panel
            d_panle.Name = "d_panle_" & inc.ToString
            ' Width 0 is only a placeholder: DockStyle.Top stretches the panel to the parent's
            ' width and keeps the 80-pixel height.
            d_panle.Size = New Size(0, 80)
            d_panle.Dock = DockStyle.Top
            d_panle.BringToFront()
            d_panle.BorderStyle = BorderStyle.None

            Dim d_name As New Label
            d_name.Text = CType(rd(2), String)
            d_name.AutoSize = True
            d_name.Location = New Point(11, 18)

            ' Page-view total, centred in a fixed 98-pixel box at x 400.
            Dim r_vieiwed As New Label
            r_vieiwed.Text = v_total_reports_pages
            r_vieiwed.AutoSize = False
            r_vieiwed.Location = New Point(400, 18)
            r_vieiwed.Size = New Size(98, 13)
            r_vieiwed.TextAlign = ContentAlignment.TopCenter

            ' Chat summary line on the second row of the panel at y 46, under the domain name at y
            ' 18.
            Dim s_desc As New Label
            s_desc.Text = v_total_chat_invite
            s_desc.AutoSize = True
            s_desc.Location = New Point(11, 46)
            s_desc.TextAlign = ContentAlignment.MiddleLeft
            s_desc.Font = New Font("Arial", 8.25)
            s_desc.ForeColor = Color.DarkGreen

            Dim d_btn As New DevExpress.XtraEditors.SimpleButton
            d_btn.Text = "Detail"
            ' The domain id travels in ToolTip; viewDetails reads it back from the clicked button
            ' as the did to show.
            d_btn.ToolTip = rd(0).ToString
            d_btn.Location = New Point(560, 27)
            d_btn.Size = New Size(75, 23)

            ' Every panel gets its own button, all sharing the viewDetails handler, which tells
            ' them apart by sender.
            AddHandler d_btn.Click, AddressOf viewDetails
            Try
                d_panle.Controls.Add(d_name)
                d_panle.Controls.Add(r_vieiwed)
                d_panle.Controls.Add(s_desc)
                d_panle.Controls.Add(d_btn)

                ' The panel and its children are built on the worker thread; only adding it to
                ' ScrollCtl runs on the UI thread, through CreatePanel.
                Dim pnlDelegate As New CreatePanelDelegate(AddressOf CreatePanel)
                Me.Invoke(pnlDelegate, New Object() {d_panle})
            Catch ex As Exception

            End Try



        End While
        rd.Close()

        rpt_conn.Close()

    End Sub

    ''' <summary>
    ''' Called only through CreatePanelDelegate with Me.Invoke, so the add happens on the thread
    ''' that owns ScrollCtl.
    ''' </summary>
    Public Sub CreatePanel(ByVal pnl As Panel)
        Me.ScrollCtl.Controls.Add(pnl)
    End Sub

    ''' <summary>
    ''' The range built from firstDay and lastDay is used only if did is empty, by LoadData.
    ''' Otherwise the tab loaders read date_from and date_to themselves.
    ''' </summary>
    Private Sub viewDetails(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim thisbtn As DevExpress.XtraEditors.SimpleButton = CType(sender, DevExpress.XtraEditors.SimpleButton)
        Dim did As String = thisbtn.ToolTip
        Dim f_from_time As String = ConvertToTimestamp(Me.firstDay).ToString
        Dim f_to_time As String = ConvertToTimestamp(Me.lastDay).ToString
        ' The loaders take the domain from domain_name_list.SelectedValue, so it is set before
        ' selcectDomain switches tabs.
        domain_name_list.SelectedValue = did
        selcectDomain(did, f_from_time, f_to_time)
    End Sub

    ''' <summary>
    ''' With no domain selected, did is Nothing and the empty-string path reloads the overview for
    ''' the picked range instead of opening details.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim did As String = CType(domain_name_list.SelectedValue, String)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        If Not did Is Nothing Then
            selcectDomain(did, row_from_time, row_to_time)
        Else
            selcectDomain("", row_from_time, row_to_time)
        End If
    End Sub

    ''' <summary>
    ''' An empty did means "all domains": it reloads the panel list through LoadData. Any other
    ''' value switches to the detail page and shows the first service, browsers.
    ''' </summary>
    Private Sub selcectDomain(ByVal did As String, ByVal row_from_time As String, ByVal row_to_time As String)
        If did = "" Then
            LoadData(row_from_time, row_to_time)
            Exit Sub
        End If

        TabC.SelectedIndex = 1
        ' Setting the value may not raise a change event if ServiceType is already 0; the explicit
        ' call below makes sure the browsers grid is refilled.
        Me.ServiceType.SelectedValue = 0
        ShowServiceData(0)

    End Sub

    Private Sub ServiceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServiceType.SelectedIndexChanged
        ShowServiceData(CType(Me.ServiceType.SelectedValue, Integer))
    End Sub

    ''' <summary>
    ''' v selects both the TabS page and the loader, so the pages must stay in this order: 0
    ''' browsers, 1 operating systems, 2 countries, 3 hosts, 4 visited pages, 5 landing pages, 6
    ''' exit pages, 7 keywords, 8 referrers, 9 chat summary. Any other value closes the form.
    ''' </summary>
    Private Sub ShowServiceData(ByVal v As Integer)
        TabS.SelectedTabPageIndex = v
        If v = 0 Then
            LoadTopBrowsers()
        ElseIf v = 1 Then
            LoadTopOperatingSystems()
        ElseIf v = 2 Then
            LoadTopCountry()
        ElseIf v = 3 Then
            LoadTopHosts()
        ElseIf v = 4 Then
            LoadTopVisitedPages()
        ElseIf v = 5 Then
            LoadTopLandingPages()
        ElseIf v = 6 Then
            LoadTopExitPages()
        ElseIf v = 7 Then
            LoadTopKeywords()
        ElseIf v = 8 Then
            LoadTopReferrers()
        ElseIf v = 9 Then
            LoadChatSummary()
        Else
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the browser grid for the selected domain and picker range. It counts all non-null
    ''' browser values, then lists each browser with its share, most common first: 130 of 200 visits
    ''' shows "65.00%".
    ''' </summary>
    Private Sub LoadTopBrowsers()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        GridTopBrowsers.Rows.Clear()

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        ' count(browser) skips NULLs, the same rule the grouped query uses, so the total and the
        ' group counts are counted alike.
        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select count(browser) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        Dim total_t As Integer = 0
        While rd.Read = True
            total_t = CType(rd(0), Integer)
        End While
        rd.Close()

        Dim percenrage As String
        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select browser, count(browser) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "') group by browser order by total desc", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        While rd2.Read = True
            ' The grouped count is an int in column 1; GetPercenrage turns it and the total into
            ' text such as "12.50%".
            percenrage = GetPercenrage(rd2.GetInt32(1), total_t)
            GridTopBrowsers.Rows.Add(New Object() {rd2.GetString(0), percenrage.ToString})
        End While
        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Same two-query pattern as LoadTopBrowsers, over the plateform column.
    ''' </summary>
    Private Sub LoadTopOperatingSystems()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        GridTopOperatingSystems.Rows.Clear()

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select count(plateform) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        Dim total_t As Integer = 0
        While rd.Read = True
            total_t = CType(rd(0), Integer)
        End While
        rd.Close()
        Dim percenrage As String
        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select plateform, count(plateform) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "') group by plateform order by total desc", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        While rd2.Read = True
            percenrage = GetPercenrage(rd2.GetInt32(1), total_t)
            GridTopOperatingSystems.Rows.Add(New Object() {rd2.GetString(0), percenrage.ToString})
        End While
        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Same two-query pattern as LoadTopBrowsers, over country_name.
    ''' </summary>
    Private Sub LoadTopCountry()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        GridTopCountry.Rows.Clear()

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select count(country_name) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        Dim total_t As Integer = 0
        While rd.Read = True
            total_t = CType(rd(0), Integer)
        End While
        rd.Close()

        Dim percenrage As String
        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select country_name, count(country_name) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "') group by country_name order by total desc", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        While rd2.Read = True
            percenrage = GetPercenrage(rd2.GetInt32(1), total_t)
            GridTopCountry.Rows.Add(New Object() {rd2.GetString(0), percenrage.ToString})
        End While
        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Same pattern over hostname, but the list stops at 1000 rows while the total counts every
    ''' visit, so the shares shown can add up to less than 100%.
    ''' </summary>
    Private Sub LoadTopHosts()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        GridTopHosts.Rows.Clear()

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select count(hostname) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        Dim total_t As Integer = 0
        While rd.Read = True
            total_t = CType(rd(0), Integer)
        End While
        rd.Close()

        Dim percenrage As String
        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select DISTINCT top (1000) hostname, count(hostname) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "') group by hostname order by total desc", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        While rd2.Read = True
            percenrage = GetPercenrage(rd2.GetInt32(1), total_t)
            GridTopHosts.Rows.Add(New Object() {rd2.GetString(0), percenrage.ToString})
        End While
        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Works on reports_pages, keyed by domain_id, and weighs pages by summed total_view rather
    ''' than by row count. A SUM over no rows is NULL and becomes total 0, which GetPercenrage shows
    ''' as "0%".
    ''' </summary>
    Private Sub LoadTopVisitedPages()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        GridTopVisitedPages.Rows.Clear()

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select SUM(total_view) as total from reports_pages where (mid = @mid and domain_id = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        Dim total_t As Integer = 0
        While rd.Read = True
            total_t = CType(IIf(IsDBNull(rd(0)), 0, rd(0)), Integer)
        End While
        rd.Close()

        Dim percenrage As String
        Dim viewpage As Integer
        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select DISTINCT top (1000) pageurl, SUM(total_view) as total from reports_pages where (mid = @mid and domain_id = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "') group by pageurl order by total desc", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        While rd2.Read = True
            viewpage = rd2(1)
            ' rd2(1) is an Object holding the sum; VB converts it to Integer when passing it to
            ' GetPercenrage.
            percenrage = GetPercenrage(rd2(1), total_t)
            GridTopVisitedPages.Rows.Add(New Object() {rd2.GetString(0), percenrage.ToString})
        End While
        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Counts visit ids per userurl against the count of all visit ids for the domain, capped at
    ''' 1000 rows like hosts.
    ''' </summary>
    Private Sub LoadTopLandingPages()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        GridTopLandingPages.Rows.Clear()

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select count(id) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        Dim total_t As Integer = 0
        While rd.Read = True
            total_t = CType(rd(0), Integer)
        End While
        rd.Close()

        Dim percenrage As String
        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select DISTINCT top (1000) userurl, count(id) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "') group by userurl order by total desc", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        While rd2.Read = True
            percenrage = GetPercenrage(rd2(1), total_t)
            GridTopLandingPages.Rows.Add(New Object() {rd2.GetString(0), percenrage.ToString})
        End While
        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Reads reports_pages_exit by domain_id. The total counts ids, while each group counts its
    ''' pageurl values, capped at 1000 rows.
    ''' </summary>
    Private Sub LoadTopExitPages()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        GridTopExitPages.Rows.Clear()

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select count(id) as total from reports_pages_exit where (mid = @mid and domain_id = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        Dim total_t As Integer = 0
        While rd.Read = True
            total_t = CType(rd(0), Integer)
        End While
        rd.Close()

        Dim percenrage As String
        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select DISTINCT top (1000) pageurl, count(pageurl) as total from reports_pages_exit where (mid = @mid and domain_id = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "') group by pageurl order by total desc", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        While rd2.Read = True
            percenrage = GetPercenrage(rd2(1), total_t)
            GridTopExitPages.Rows.Add(New Object() {rd2.GetString(0), percenrage.ToString})
        End While
        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Groups by the pair ref_host and ref_keywords, so one host appears once per keyword set, and
    ''' fills three columns; this list has no row cap.
    ''' </summary>
    Private Sub LoadTopKeywords()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        GridTopKeywords.Rows.Clear()

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select count(id) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        Dim total_t As Integer = 0
        While rd.Read = True
            total_t = CType(rd(0), Integer)
        End While
        rd.Close()

        Dim percenrage As String
        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select ref_host, ref_keywords, count(id) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "') group by ref_host, ref_keywords order by total desc", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        While rd2.Read = True
            percenrage = GetPercenrage(rd2(2), total_t)
            GridTopKeywords.Rows.Add(New Object() {rd2.GetString(0), rd2.GetString(1), percenrage.ToString})
        End While
        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Counts visits per referer against all visits for the domain, capped at 1000 rows.
    ''' </summary>
    Private Sub LoadTopReferrers()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        GridTopReferrers.Rows.Clear()

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select count(id) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        Dim total_t As Integer = 0
        While rd.Read = True
            total_t = CType(rd(0), Integer)
        End While
        rd.Close()

        Dim percenrage As String
        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select DISTINCT top (1000) referer, count(id) as total from reports_visitor where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "') group by referer order by total desc", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        While rd2.Read = True
            percenrage = GetPercenrage(rd2(1), total_t)
            GridTopReferrers.Rows.Add(New Object() {rd2.GetString(0), percenrage.ToString})
        End While
        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Fills two sets of labels for the selected domain and range: the domain-wide chat sums, then
    ''' the sums for rows whose adminid equals oName. A SUM without GROUP BY always returns one row,
    ''' so the Total labels are always set (NULL becomes "0"). The grouped query can return no row,
    ''' so the My labels are reset to "0" first.
    ''' </summary>
    Private Sub LoadChatSummary()
        Dim did As Integer = CType(Me.domain_name_list.SelectedValue, Integer)
        Dim row_from_time As String = ConvertToTimestamp(Me.date_from.Value).ToString
        Dim row_to_time As String = ConvertToTimestamp(Me.date_to.Value).ToString

        Dim rpt_conn As New SqlServerCe.SqlCeConnection(rpt_connString)
        rpt_conn.Open()

        Dim sqlServerCeCommand1 As New SqlServerCe.SqlCeCommand("select SUM(chat_accept) as chat_accept, SUM(chat_declined) as chat_declined, SUM(chat_missed) as chat_missed, SUM(chat_invite) as chat_invite from reports_chats where (mid = @mid and did = " & did & " and scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "')", rpt_conn)
        sqlServerCeCommand1.Parameters.AddWithValue("@mid", If(m_id, ""))
        Dim rd As SqlServerCe.SqlCeDataReader = sqlServerCeCommand1.ExecuteReader
        Try
            While rd.Read = True
                TotalChatAccept.Text = IIf(IsDBNull(rd(0)), "0", rd(0).ToString)
                TotalChatDeclined.Text = IIf(IsDBNull(rd(1)), "0", rd(1).ToString)
                TotalChatMissed.Text = IIf(IsDBNull(rd(2)), "0", rd(2).ToString)
                TotalChatInvite.Text = IIf(IsDBNull(rd(3)), "0", rd(3).ToString)
            End While
        Catch ex As Exception

        End Try

        rd.Close()

        ' With adminid fixed to one value, group by adminid yields at most one row, so the loop
        ' below sets the My labels once or not at all.
        Dim sqlServerCeCommand2 As New SqlServerCe.SqlCeCommand("select SUM(chat_accept) as chat_accept, SUM(chat_declined) as chat_declined from reports_chats where (mid = @mid and did = " & did & " and adminid = @adminid and  scan_dated <= '" & row_to_time & "' and scan_dated >= '" & row_from_time & "' and adminid <> '') group by adminid", rpt_conn)
        sqlServerCeCommand2.Parameters.AddWithValue("@mid", If(m_id, ""))
        sqlServerCeCommand2.Parameters.AddWithValue("@adminid", If(oName, ""))
        Dim rd2 As SqlServerCe.SqlCeDataReader = sqlServerCeCommand2.ExecuteReader
        MyChatAccept.Text = "0"
        MyChatDeclined.Text = "0"
        Try
            While rd2.Read = True
                MyChatAccept.Text = IIf(IsDBNull(rd2(0)), "0", rd2(0).ToString)
                MyChatDeclined.Text = IIf(IsDBNull(rd2(1)), "0", rd2(1).ToString)
            End While
        Catch ex As Exception

        End Try

        rd2.Close()

        rpt_conn.Close()
    End Sub

    ''' <summary>
    ''' Divides with /, which gives a Double, formats it to two decimals and adds "%": 1 of 3 gives
    ''' "33.33%". A total of zero or less returns "0%" rather than dividing. "F2" follows the
    ''' current culture, so the decimal separator can be a comma.
    ''' </summary>
    Private Function GetPercenrage(ByVal value As Integer, ByVal total As Integer) As String
        Dim result As String
        result = "0"
        If total > 0 Then
            result = (value / total * 100).ToString("F2")
        End If
        result &= "%"

        Return result
    End Function


End Class
