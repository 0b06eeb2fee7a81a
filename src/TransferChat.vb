' A form for handing the current chat to another operator. It lists operators from the local SQL
' CE table oplist in GridTransfer, grouped by a computed status, and Timer1 reloads that list.
' Left-clicking an Online operator fills selectDepartment from the department ids stored for that
' operator and shows Panel2. The transfer button checks the selections, then runs startTransBg,
' which calls the startTransOperators web service. The completion handler turns the reply word
' into a message and log entry and closes the form, and closing sets ChildData to "1" only when
' the reply was "done".
Imports mivaRix.common
Imports System.Data.SqlServerCe

Public Class TransferChat
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Chat id given to the constructor; DoWork sends it to the web service as the chat to
    ''' transfer.
    ''' </summary>
    Private newTSid As String = ""
    Private newTName As String = ""
    Private newTIp As String = ""
    ''' <summary>
    ''' Reply word from the web service; it stays Nothing if the call throws, which the completion
    ''' handler treats as a failure.
    ''' </summary>
    Private dataTS As String
    ''' <summary>
    ''' Set to "1" or "0" while the form closes and read back by the caller through ChildData.
    ''' </summary>
    Private sendalert As String

    Public Sub New(ByVal tsid As String, ByVal tname As String, ByVal tip As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        newTSid = tsid
        newTName = tname
        newTIp = tip
    End Sub


    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub transferchat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Grouping is set before the first fill, and the timer starts only after the grid holds
        ' data.
        addtoGroup()
        loadAllOps()
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub addtoGroup()
        GridTransfer.RootTable.Groups.Clear()
        ' Groups by the status column that loadAllOps fills for each row; ascending order puts
        ' "Offline" before "Online".
        Dim column As Janus.Windows.GridEX.GridEXColumn = GridTransfer.RootTable.Columns("status")
        Dim g As New Janus.Windows.GridEX.GridEXGroup(column, Janus.Windows.GridEX.SortOrder.Ascending)
        GridTransfer.RootTable.Groups.Add(g)
        g = Nothing
        column = Nothing
    End Sub

    Private Sub transBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles transBtn.Click
        ' whichOp is set only when an Online operator row is clicked, so an empty text means no
        ' operator was chosen.
        If whichOp.Text = "" Then
            DisplayMessage("Please select operator from above list", MessageBoxIcon.Error)
            Exit Sub
        ElseIf selectDepartment.Text = "Select Department" Then
            DisplayMessage("Please select depatment", MessageBoxIcon.Error)
            Exit Sub
        End If
        PictureBox1.Visible = True
        CheckForIllegalCrossThreadCalls = False
        If internetCurrentStatus = True Then
            ' Calling RunWorkerAsync on a running BackgroundWorker throws
            ' InvalidOperationException, so a second click during a transfer is ignored.
            If Not startTransBg.IsBusy = True Then
                startTransBg.RunWorkerAsync()
            End If
        End If
    End Sub


    Private Sub startTransBg_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles startTransBg.DoWork
        Dim objwebService As New StartTransOperators.startTransOP
        objwebService.Url = siteurl + "console/server/startTransOperators.php?wsdl"
        Try
            ' The reply is kept in dataTS for startTransBg_RunWorkerCompleted to interpret.
            dataTS = objwebService.startTransOperators(m_id, oName, whichOp.Text, whichDep.Text, newTSid, siteurl)
        Catch wex As System.Net.WebException
            WriteExceptionMessage(wex.Status, wex.Message, "startTransBg_DoWork - 1")
        Catch iex As System.InvalidOperationException
            WriteExceptionMessage(iex.Source, iex.Message, "startTransBg_DoWork - 2")
        Finally
            ' The proxy is disposed whether the call succeeded or threw.
            objwebService.Dispose()
            objwebService = Nothing
        End Try
    End Sub

    Private Sub startTransBg_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles startTransBg.RunWorkerCompleted
        Try
            PictureBox1.Visible = False
            Panel2.Hide()
            ' Each known reply word gets its own message; any other value, including Nothing after
            ' an exception, falls to the final Else as a failure.
            If dataTS = "away" Then
                DisplayMessage("Chat can not transfer when operator Away", MessageBoxIcon.Error)
                WriteEventLog("Chat transfer failed for - " + whichOp.Text + "", "logs_2")
            ElseIf dataTS = "offline" Then
                DisplayMessage("Chat can not transfer when operator Offline", MessageBoxIcon.Error)
                WriteEventLog("Chat transfer failed for - " + whichOp.Text + "", "logs_2")
            ElseIf dataTS = "blank" Then
                DisplayMessage("You can not transfer blank chat", MessageBoxIcon.Error)
                WriteEventLog("Chat transfer failed for - " + whichOp.Text + "", "logs_2")
            ElseIf dataTS = "failed" Then
                DisplayMessage("Chat can not transfer. Please try again", MessageBoxIcon.Error)
                WriteEventLog("Chat transfer failed for - " + whichOp.Text + "", "logs_2")
            ElseIf dataTS = "done" Then
                DisplayMessage("chat successfully transferred to '" + whichOp.Text + "'", MessageBoxIcon.Information)
                WriteEventLog("Chat successfully transferred to " + whichOp.Text + " for " + whichDep.Text, "logs_2")
            Else
                DisplayMessage("Chat can not transfer. Please try again", MessageBoxIcon.Error)
                WriteEventLog("Chat transfer failed for - " + whichOp.Text + "", "logs_2")
            End If
            ' The form closes on every reply, success or not, and FormClosing then derives
            ' sendalert from dataTS.
            Me.Close()
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "startTransBg_RunWorkerCompleted")
        End Try
    End Sub

    'to send data to main form for grid refresh
    Public Property ChildData() As String
        Get
            Return sendalert
        End Get
        Set(ByVal Value As String)
            sendalert = Value
        End Set
    End Property
  
    Private Sub transferchat_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is refused while the worker runs, so the form can't go away mid-transfer.
        If startTransBg.IsBusy = True Then
            e.Cancel = True
        End If
        ' Only the exact reply "done" gives "1"; a failed, empty or missing reply gives "0".
        If dataTS = "done" Then
            sendalert = "1"
        Else
            sendalert = "0"
        End If
        ' Stops the periodic reload so loadAllOps no longer touches the grid once the form is
        ' closing.
        Timer1.Enabled = False
        Timer1.Stop()
    End Sub

    Private Sub GridTransfer_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridTransfer.MouseUp
        ' Clicks are ignored during a transfer, so the chosen operator and department can't change
        ' while the call is running.
        If startTransBg.IsBusy = True Then
            Exit Sub
        End If

        Dim val As String = ""
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim hti As Integer
            hti = GridTransfer.HitTest(e.X, e.Y)
            If hti = 9 Then
                Dim GridRow = GridTransfer.CurrentRow
                If Not GridRow Is Nothing Then
                    If GridRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                        ' The department list is cleared before the status check, so clicking a
                        ' non-Online operator leaves it empty.
                        selectDepartment.Items.Clear()
                        Dim cvalue As String = GridTransfer.CurrentRow.Cells("login").Value
                        Dim status As String = GridTransfer.CurrentRow.Cells("status").Value
                        If status = "Online" Then

                            whichOp.Text = cvalue
                            Panel2.Show()
                            Panel2.Dock = DockStyle.Fill
                            Label3.Text = cvalue
                            Dim sqlqry As SqlCeCommand
                            Dim sdr As SqlCeDataReader
                            Dim cn As New SqlCeConnection(common.connString)
                            cn.Open()

                            ' Looks up the clicked operator's own row to read its department ids.
                            sqlqry = New SqlCeCommand("select * from oplist where login = @login", cn)
                            sqlqry.Parameters.AddWithValue("@login", If(cvalue, ""))
                            sdr = sqlqry.ExecuteReader
                            While sdr.Read
                                ' If several rows match, the value from the last row read is kept.
                                val = sdr(4)
                            End While
                            sdr.Close()
                            If val <> "" Then
                                ' The ids are colon-separated; for example "3: 7" splits into "3"
                                ' and " 7", and Trim makes them "3" and "7", each then looked up
                                ' in the department table.
                                Dim myarr() As String = val.Split(":")
                                Dim i As Integer
                                Dim str As String
                                Dim sqlcmd As SqlCeCommand
                                Dim rd As SqlCeDataReader
                                For i = 0 To myarr.Length - 1
                                    str = Trim(myarr(i))
                                    sqlcmd = New SqlCeCommand("select * from department where id = @id", cn)
                                    sqlcmd.Parameters.AddWithValue("@id", str)
                                    rd = sqlcmd.ExecuteReader
                                    While rd.Read
                                        ' The third column of each matching department row becomes
                                        ' one entry in the list.
                                        selectDepartment.Items.Add(rd(2))
                                    End While
                                    rd.Close()
                                Next
                            End If
                            ' When the operator has no ids, or none match a department, "Global"
                            ' is the only choice offered.
                            If selectDepartment.Items.Count = 0 Then
                                selectDepartment.Items.Add("Global")
                            End If
                            cn.Close()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub selectDepartment_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectDepartment.SelectedValueChanged
        ' whichDep carries the chosen department to DoWork and to the success log line.
        whichDep.Text = selectDepartment.SelectedValue
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick rebuilds the operator list from the local table.
        loadAllOps()
    End Sub

    Private Sub loadAllOps()
        Try
            Dim connection As SqlCeConnection = New SqlCeConnection(common.connString)
            connection.Open()
            ' 'A' is only a placeholder that creates the status column; the loop below overwrites
            ' it. The current operator oName is left out of the list.
            Dim SQL As String = "SELECT 'A' as status, fullname, login, available, inchat FROM oplist where login <> @oName and available = '1' and inchat = '1' order by login asc"
            Dim command As SqlCeCommand = New SqlCeCommand(SQL, connection)
            command.Parameters.AddWithValue("@oName", If(oName, ""))
            Dim adapter As SqlCeDataAdapter = New SqlCeDataAdapter(command)
            Dim dataTable As DataSet = New DataSet()
            adapter.Fill(dataTable, "oplist")

            ' The current row, selected positions and scroll offset are saved so the refresh does
            ' not move the user's place.
            Dim selectedrow As Integer = -1
            Dim selectedRows As List(Of Integer) = New List(Of Integer)

            ' save currently selected and position
            selectedrow = GridTransfer.Row()
            Dim verticalscrollposition = GridTransfer.VerticalScrollPosition
            For Each item As Janus.Windows.GridEX.GridEXSelectedItem In GridTransfer.SelectedItems
                selectedRows.Add(item.Position)
            Next

            ' set the status of each row
            For Each datarow As System.Data.DataRow In dataTable.Tables(0).Rows
                ' A NULL available gives Offline, "2" gives Online, otherwise inchat "1" gives
                ' Online, and anything else gives Offline; for example available "1" with inchat
                ' "1" reaches the third branch and becomes Online.
                If IsDBNull(datarow("available")) Then
                    datarow("status") = "Offline"
                ElseIf datarow("available") = "2" Then
                    datarow("status") = "Online"
                ElseIf datarow("inchat") = "1" Then
                    datarow("status") = "Online"
                Else
                    datarow("status") = "Offline"
                End If
            Next

            ' update datasource
            GridTransfer.DataSource = dataTable.Tables(0)
            ' op_status_icon moves the current row through every row, which is why the saved row
            ' is put back afterwards.
            op_status_icon()

            ' restore selected row and position
            If selectedrow <> -1 Then
                GridTransfer.MoveToRowIndex(selectedrow)
                GridTransfer.Row = selectedrow
            End If
            GridTransfer.PerformLayout()
            ' The scroll offset is restored after PerformLayout so the layout pass does not reset
            ' it.
            GridTransfer.VerticalScrollPosition = verticalscrollposition
            connection.Close()
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "loadAllOps")
        End Try
    End Sub

    ' icon change based on status - start 
    Private Sub op_status_icon()
        Try
            Dim available As String = ""
            Dim inchat As String = ""
            Dim grdRow As Janus.Windows.GridEX.GridEXRow
            ' RowCount also counts the group header rows added by addtoGroup, so only Record rows
            ' get an icon.
            For counter As Integer = 0 To GridTransfer.RowCount - 1
                GridTransfer.Row = counter
                grdRow = GridTransfer.GetRow()
                If (grdRow.RowType = Janus.Windows.GridEX.RowType.Record) Then
                    available = grdRow.Cells("available").Value
                    inchat = grdRow.Cells("inchat").Value
                    ' For example, available "2" with inchat "1" shows the away icon, while
                    ' available "1" with inchat "0" shows offline.
                    If available = "1" And inchat = "1" Then
                        grdRow.Cells("login").Image = My.Resources.icon_online
                    ElseIf available = "2" And inchat = "1" Then
                        grdRow.Cells("login").Image = My.Resources.icon_away
                    Else
                        grdRow.Cells("login").Image = My.Resources.icon_offline
                    End If
                End If
            Next
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "Transfer Chat - op_status_icon")
        End Try
    End Sub
    ' icon change based on status - end

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Only hides the department panel; whichOp keeps the last clicked operator, so transBtn
        ' still sees that choice.
        Panel2.Hide()
    End Sub
End Class
