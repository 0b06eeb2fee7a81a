' Keeps the operator's visitor list in step with a MySQL server through two stored procedures and
' shows it in VisitorsGrid. LoadRequestDo is a blocking loop that calls SP_LoadVisitorRequest
' every three seconds, merges the rows into the visitor store in common, and hands notification
' updates to the UI thread. On each tick, timer_loadingVL starts the loadingVL BackgroundWorker,
' which calls SP_LoadVisitor, merges rows and queues alert entries for new visitors. On completion
' the rows are converted, bound to the grid with icons, and alerts are shown. Each path has its
' own connection, DataSet and connected flag.
Imports System.Data.SqlServerCe
Imports Janus.Windows.GridEX
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Ionic.Zip

Partial Public Class Chat
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The loop blocks, so it has to run off the UI thread. On each pass it reads common.m_id
    ''' again. The loop ends once that id is empty or the connection fails to open.
    ''' </summary>
    Private Sub LoadRequestDo()
        Dim m_id As String
        While True
            m_id = common.m_id
            ' An empty id ends the loop for good. It does not wait for an id to come back.
            If m_id = "" Then Exit While

            ' When offline, the fetch and merge are skipped, but the UI callback and the sleep
            ' still run, so notifications keep refreshing.
            If common.internetCurrentStatus = True Then

                ' The flag is set only after an Open succeeds. Only this open failure leaves the
                ' loop; failures inside the Fill catch below only clear the flag.
                If isconnected_vl_request = False Then
                    Try
                        If connect_vl_request.State <> ConnectionState.Open Then
                            connect_vl_request.Open()
                        End If
                        isconnected_vl_request = True
                    Catch ex As Exception
                        common.WriteErrorMessage("", ex.Message, "LoadRequestDo")
                        Exit While
                    End Try
                End If

                Dim cmd As New MySqlCommand("call SP_LoadVisitorRequest(@m_id)", connect_vl_request)
                cmd.Parameters.AddWithValue("@m_id", m_id)
                Dim data As New MySqlDataAdapter
                ' Cleared before Fill, so a failed Fill leaves no tables and the merge is skipped
                ' instead of reusing the previous pass's rows.
                ds_vl_request.Tables.Clear()

                Try
                    data.SelectCommand = cmd
                    data.Fill(ds_vl_request)
                Catch ex As Exception
                    ' The query is not retried in this pass. If this Open throws, the flag is
                    ' cleared and the next pass goes back through the State check above.
                    Try
                        connect_vl_request.Open()
                        isconnected_vl_request = True
                    Catch ex1 As Exception
                        isconnected_vl_request = False
                        common.WriteErrorMessage("", ex1.Message, "LoadRequestDo - ex1")
                    End Try
                End Try

                If ds_vl_request.Tables.Count > 0 Then

                    ' A sid that GetVisitorRow does not report is added, and a known one is
                    ' updated. AddVisitorRow gets "1" in its eleventh argument, while
                    ' UpdateVisitorRow gets "" in the matching slot.
                    For Each dr As DataRow In ds_vl_request.Tables(0).Rows
                        If (Not (common.GetVisitorRow(dr("sid")))) Then

                            common.AddVisitorRow(dr("sid"), dr("name"),
                                dr("userip"), dr("department"), dr("departmenid"), dr("email"),
                                dr("hostname"), dr("status"), dr("question"), dr("transferred"), "1", dr("adminid"),
                                    dr("custom"), dr("ref_host"), dr("ref_keywords"), dr("toagent"))
                        Else
                            common.UpdateVisitorRow(dr("sid"), dr("name"),
                                dr("department"), dr("departmenid"), dr("email"), dr("status"),
                                dr("question"), dr("transferred"), "", dr("adminid"), dr("custom"), dr("toagent"))
                        End If
                    Next
                End If
            End If

            ' Invoke runs LoadRequestDo_sub on the UI thread and blocks this loop until it
            ' returns. The call is skipped before the form's handle exists.
            Dim loadRequestdelegate As New LoadRequestDo_del(AddressOf LoadRequestDo_sub)
            If (Me.IsHandleCreated) Then
                Me.Invoke(loadRequestdelegate)
            End If

            Threading.Thread.Sleep(3000)

        End While
    End Sub

    ''' <summary>
    ''' When common.opStatus is 1, visitor notifications are built. Any other value disables all of
    ''' them.
    ''' </summary>
    Private Sub LoadRequestDo_sub()
        If common.opStatus = 1 Then
            createVisitoNotification()
        Else
            disableAllNotification()
        End If

    End Sub

    ''' <summary>
    ''' The timer is stopped first so ticks cannot stack up, and RunWorkerCompleted restarts it. If
    ''' the worker is already busy, nothing new starts, and the timer stays stopped until the
    ''' running worker finishes.
    ''' </summary>
    Private Sub timer_loadingVL_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_loadingVL.Tick
        timer_loadingVL.Stop()
        LoadVisitorRequest()
        Dim ck As Boolean = common.internetCurrentStatus
        Chat.CheckForIllegalCrossThreadCalls = False
        If loadingVL.IsBusy <> True Then
            loadingVL.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread: it fetches into ds_vl, merges into common and queues alerts. All
    ''' grid work is left to RunWorkerCompleted.
    ''' </summary>
    Private Sub loadingVL_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles loadingVL.DoWork

        Dim cmd As New MySqlCommand("call SP_LoadVisitor(@m_id)", connect_vl)
        cmd.Parameters.AddWithValue("@m_id", common.m_id)
        Dim data As New MySqlDataAdapter
        ' Cleared first so a skipped or failed Fill leaves no tables; RunWorkerCompleted then
        ' skips the rebind and only restarts the timer.
        ds_vl.Tables.Clear()

        If common.internetCurrentStatus = True Then

            If isconnected_vl = False Then
                Try
                    If connect_vl.State <> ConnectionState.Open Then
                        connect_vl.Open()
                    End If
                    isconnected_vl = True
                Catch ex As Exception
                    common.WriteErrorMessage("", ex.Message, "loadingVL_DoWork")
                    ' This returns with no rows. Unlike the request loop, the timer restart in
                    ' RunWorkerCompleted keeps the cycle going, so the open is tried again on the
                    ' next tick.
                    Exit Sub
                End Try

            End If
            Try
                data.SelectCommand = cmd
                data.Fill(ds_vl)
            Catch ex As Exception
                Try
                    If connect_vl.State <> ConnectionState.Open Then
                        connect_vl.Open()
                    End If
                    isconnected_vl = True
                Catch ex1 As Exception
                    isconnected_vl = False
                    common.WriteErrorMessage("", ex1.Message, "loadingVL_DoWork - ex1")
                End Try
            End Try

            Try
                ' Pools are cleared after every online fetch. A failure is only logged and does
                ' not stop the merge.
                MySqlConnection.ClearAllPools()
            Catch ex As Exception
                common.WriteErrorMessage("", ex.Message, "loadingVL_DoWork - ClearAllPools")
            End Try

            Dim newvisitor() As String

            If ds_vl.Tables.Count > 0 Then
                For Each dr As DataRow In ds_vl.Tables(0).Rows

                    If (Not (common.GetVisitorRow(dr("sid")))) Then

                        common.AddVisitorRow(dr("sid"), dr("name"),
                            dr("userip"), dr("department"), dr("departmenid"), dr("email"),
                            dr("hostname"), dr("status"), dr("question"), dr("transferred"), "1", dr("adminid"),
                                dr("custom"), dr("ref_host"), dr("ref_keywords"), dr("toagent"))

                        ' The first new sid raises visitor_alert from 0 to 1, so it acts as a flag
                        ' that never goes above 1 here. As a result, every new sid queues exactly
                        ' one alert entry.
                        If (visitor_alert = 0) Then
                            visitor_alert += 1
                        End If

                        If (visitor_alert > 0) Then
                            ' Entry layout: 0 sid, 1 userip, 2 hostname, 3 plateform, 4 browser.
                            ' For example, "Windows 10" and "Chrome 120" are later shown as
                            ' "Windows 10/Chrome 120".
                            newvisitor = {dr("sid"), dr("userip"), dr("hostname"), dr("plateform"), dr("browser")}
                            alertlist.Add(newvisitor)
                        End If
                    Else
                        common.UpdateVisitorRow(dr("sid"), dr("name"),
                            dr("department"), dr("departmenid"), dr("email"), dr("status"),
                            dr("question"), dr("transferred"), "", dr("adminid"), dr("custom"), dr("toagent"))
                    End If

                Next

            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs after DoWork. It rebinds the grid while keeping the current row index and scroll
    ''' offset, shows queued alerts, and restarts the timer in every case.
    ''' </summary>
    Private Sub loadingVL_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles loadingVL.RunWorkerCompleted

        Try
            If ds_vl.Tables.Count = 0 Then
                timer_loadingVL.Start()
                Exit Sub
            End If

            Dim currrow As Integer = -1

            Dim sel As New List(Of Integer)
            currrow = VisitorsGrid.Row

            Dim currpos As Integer = VisitorsGrid.VerticalScrollPosition

            For Each gr As GridEXSelectedItem In VisitorsGrid.SelectedItems
                sel.Add(gr.Position)
            Next

            ' An exception here is logged and leaves the rest of that row unconverted; the other
            ' rows are still converted and the grid is rebound below.
            For Each c As DataRow In ds_vl.Tables(0).Rows
                Try
                    ' Order matters: usertime is worked out from the raw intime before intime is
                    ' overwritten with its readable form. Swapping these lines would feed the
                    ' converted value into the difference.
                    If Not IsDBNull(c("usertime")) Then c("usertime") = common.DiffenenceUnixTimestamp(c("intime"), c("current"))
                    If Not IsDBNull(c("intime")) Then c("intime") = common.ReadUnixTimestamp(c("intime"))
                    If Not IsDBNull(c("lasttime")) Then c("lasttime") = common.ReadUnixTimestamp(c("lasttime"))
                    ' When keywords exist they replace the referer text. cl_country_icon then puts
                    ' the search-engine icon on that same cell.
                    If Not IsDBNull(c("ref_keywords")) AndAlso c("ref_keywords") <> "" Then c("referer") = c("ref_keywords")
                Catch ex As Exception
                    common.WriteErrorMessage("", ex.Message, "loadingVL_RunWorkerCompleted - convert")
                End Try
            Next

            ' Icons are set per grid row, so cl_country_icon has to run after binding.
            VisitorsGrid.DataSource = ds_vl.Tables(0)
            cl_country_icon()
            search_filter("")

            ' The row is restored by index, not by sid. If rows were inserted or reordered, the
            ' cursor lands on whatever now sits at that index.
            If (currrow <> -1) Then
                VisitorsGrid.MoveToRowIndex(currrow)
                VisitorsGrid.Row = currrow
            End If
            VisitorsGrid.PerformLayout()
            VisitorsGrid.VerticalScrollPosition = currpos

        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "loadingVL_RunWorkerCompleted")
        End Try

        ' This sits outside the try, so alerts still fire when the rebind failed.
        If (visitor_alert > 0) Then

            If (alertlist.Count > 0) Then

                If My.Settings.ShowNtf4 = True Then

                    For i As Integer = 0 To alertlist.Count - 1 Step 1
                        newVisitorAlertWindow = New newVisitorAlert
                        newVisitorAlertWindow.Show(5000, alertlist(i)(0), alertlist(i)(1), alertlist(i)(2), alertlist(i)(3) + "/" + alertlist(i)(4))
                    Next

                End If

                ' The sound plays once per batch, however many visitors arrived, and does not
                ' depend on ShowNtf4.
                If ((My.Settings.playSoundNtf4) And (My.Resources.newvisitor.CanRead)) Then
                    Dim file() As Byte = New Byte(My.Resources.newvisitor.Length) {}
                    My.Resources.newvisitor.Read(file, 0, CInt(My.Resources.newvisitor.Length))
                    My.Computer.Audio.Play(file, AudioPlayMode.Background)
                End If

            End If

            ' Entries are added only while visitor_alert is above zero, so clearing here means no
            ' entry outlives one cycle.
            alertlist.Clear()

        End If

        ' Reset before the timer restarts, so the next DoWork starts with the flag at zero.
        visitor_alert = 0

        timer_loadingVL.Start()

    End Sub

    ''' <summary>
    ''' Sets cell images from files under appPath. A missing file leaves the cell without an image.
    ''' One try wraps the whole loop, so an exception on one row stops icons for every row after it.
    ''' </summary>
    Private Sub cl_country_icon()
        Try
            For i As Integer = 0 To VisitorsGrid.RowCount - 1
                Dim gr As GridEXRow = VisitorsGrid.GetRow(i)
                If gr.RowType = Janus.Windows.GridEX.RowType.Record Then
                    Dim country_code As String = gr.Cells("country_code").Value
                    If country_code <> "" Then
                        If (File.Exists(common.appPath + "\flags\" & country_code & ".png")) Then
                            gr.Cells("country_name").Image = LoadCellIcon(common.appPath + "\flags\" & country_code & ".png")
                        End If
                    End If

                    ' The first word, lowercased, picks the file: "Firefox 115.0" becomes
                    ' browser\firefox.gif.
                    Dim browser() As String = gr.Cells("browser").Value.Split(" ")
                    Dim browsername As String = browser(0).ToLower
                    If (File.Exists(common.appPath + "\browser\" & browsername & ".gif")) Then
                        gr.Cells("browser").Image = LoadCellIcon(common.appPath + "\browser\" & browsername & ".gif")
                    End If

                    Dim platform() As String = gr.Cells("plateform").Value.Split(" ")
                    Dim plateformname As String = platform(0).ToLower
                    If (File.Exists(common.appPath + "\plateform\" & plateformname & ".png")) Then
                        gr.Cells("plateform").Image = LoadCellIcon(common.appPath + "\plateform\" & plateformname & ".png")
                    End If

                    Dim se As String = gr.Cells("ref_host").Value
                    Dim st As String = gr.Cells("ref_keywords").Value
                    If se <> "" Then
                        If (File.Exists(common.appPath + "\searchengine\" & se & ".png")) Then
                            gr.Cells("referer").Image = LoadCellIcon(common.appPath + "\searchengine\" & se & ".png")
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "cl_country_icon")
        End Try
    End Sub

    ''' <summary>
    ''' Keyed by full path. Each image is loaded once, shared by every cell that uses it, and kept
    ''' for the form's lifetime.
    ''' </summary>
    Private iconCache As New Dictionary(Of String, Image)

    Private Function LoadCellIcon(ByVal path As String) As Image
        Dim img As Image = Nothing
        If Not iconCache.TryGetValue(path, img) Then
            ' The image is copied into a new Bitmap and the original is disposed, so the file is
            ' released instead of staying locked by Image.FromFile.
            Using tmp As Image = Image.FromFile(path)
                img = New Bitmap(tmp)
            End Using
            iconCache(path) = img
        End If
        Return img
    End Function

End Class
