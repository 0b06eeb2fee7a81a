''' <summary>
''' Shows the stored offline messages from a local SQL Server Compact database in a Janus GridEX
''' grid, grouped by the "dated" column with the newest first and optionally filtered by the search
''' box. The Load handler sets up the grouping and then calls loadAllOfflineMesssages, which keeps
''' the current row position across the re-query done by showMessagesAll. The Enter key in the
''' search box and the clear button both re-run that query. Double-clicking a record opens an
''' OfflineMessageVisitor window for its id, and the "remove" link deletes the message after a
''' confirmation. FormattingRow bolds rows whose status is "unread".
''' </summary>
Public Class OfflineMessageAll

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' MyBase.OnLoad raises the Load event, so the grid is already grouped and filled before the
    ''' form is registered with Chat.VSManager.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub OfflineMessageAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The groups are cleared first so that a repeated Load does not add a second date group on
        ' top of the first.
        GridOfflineAll.RootTable.Groups.Clear()
        Dim dateColumn As Janus.Windows.GridEX.GridEXColumn = GridOfflineAll.RootTable.Columns("dated")
        Dim _group1 As New Janus.Windows.GridEX.GridEXGroup(dateColumn, Janus.Windows.GridEX.SortOrder.Descending)
        GridOfflineAll.RootTable.Groups.Add(_group1)
        _group1 = Nothing
        dateColumn = Nothing
        loadAllOfflineMesssages()

    End Sub

    Public Sub loadAllOfflineMesssages()
        Try
            Dim list As New List(Of Integer)
            Dim position As Integer = -1
            ' The current row and the selected positions are captured before the grid is rebound.
            ' Only Row is restored afterwards, by position and not by message id. If row 3 was
            ' current, row 3 is current again after the reload, even when the results have
            ' changed.
            position = GridOfflineAll.Row
            For Each item As Janus.Windows.GridEX.GridEXSelectedItem In GridOfflineAll.SelectedItems
                list.Add(item.Position)
            Next
            showMessagesAll(Me.ToolStripTextBox2.Text)

            If position <> -1 Then
                GridOfflineAll.Row = position
                For Each i As Integer In list
                Next
            End If
        Catch ex As Exception
            ' Failures are logged through WriteErrorMessage and are not shown to the user.
            Call WriteErrorMessage("", ex.Message, "loadMesssages - loadAllOfflineMesssages")
        End Try
    End Sub

    Private Sub showMessagesAll(ByVal search As String)
        ' This restores bound mode, which the empty-result branch below turns off.
        If GridOfflineAll.BoundMode <> Janus.Windows.GridEX.BoundMode.Bound Then
            GridOfflineAll.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        End If
        Try
            Using sqlCon As New SqlServerCe.SqlCeConnection(connString)

            sqlCon.Open()

            Dim query As String = ""
            ' Both queries return every column, ordered by id descending.
            If search <> "" Then
                query = "SELECT * FROM messages where (name like @name or email like @email or subject like @subject or message like @message) order by id desc"
            Else
                query = "SELECT * FROM messages order by id desc"
            End If
            Dim sqlcmd As New SqlServerCe.SqlCeCommand(query, sqlCon)
            If search <> "" Then
                ' The same pattern is bound to all four parameters. For example, the search "ann"
                ' becomes "%ann%" and matches a row if any of the four fields contains "ann". Any
                ' % or _ typed by the user also acts as a LIKE wildcard.
                Dim pattern As String = "%" & search & "%"
                sqlcmd.Parameters.AddWithValue("@name", pattern)
                sqlcmd.Parameters.AddWithValue("@email", pattern)
                sqlcmd.Parameters.AddWithValue("@subject", pattern)
                sqlcmd.Parameters.AddWithValue("@message", pattern)
            End If
            Dim sqlAd As New SqlServerCe.SqlCeDataAdapter(sqlcmd)
            Dim ds As New DataSet()

            sqlAd.Fill(ds, "messages")

            If ds.Tables(0).Rows.Count > 0 Then

                Dim i As Integer = 0

                For i = 0 To ds.Tables(0).Rows.Count - 1

                    Dim dr As DataRow = ds.Tables(0).Rows(i)

                    ' The ";scol;" marker is turned back into an apostrophe for display. This
                    ' changes only the in-memory DataSet, because the adapter never writes back.
                    If dr("subject").ToString().Contains(";scol;") Then
                        dr("subject") = dr("subject").ToString().Replace(";scol;", "'")
                    End If
                    If dr("message").ToString().Contains(";scol;") Then
                        dr("message") = dr("message").ToString().Replace(";scol;", "'")
                    End If
                Next
                GridOfflineAll.DataSource = ds.Tables("messages").DefaultView
            Else
                ' With no rows, the grid is switched to unbound and emptied instead of being bound
                ' to an empty view.
                GridOfflineAll.BoundMode = Janus.Windows.GridEX.BoundMode.UnBound
                GridOfflineAll.ClearItems()
            End If

            sqlCon.Close()
            End Using

        Catch ex As Exception
            Call WriteErrorMessage("", ex.Message, "showMessages - showMessagesAll")
        End Try
    End Sub

    Private Sub GridOfflineAll_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles GridOfflineAll.RowDoubleClick
        Dim row As Janus.Windows.GridEX.GridEXRow = GridOfflineAll.CurrentRow
        ' Only data records with a valid index open a message, so group header rows are ignored.
        If Not row Is Nothing AndAlso row.RowType = Janus.Windows.GridEX.RowType.Record AndAlso row.RowIndex <> -1 Then
            Dim id As String = GridOfflineAll.CurrentRow.Cells("id").Value
            ' This marks the row "read" in the grid's bound data only, so FormattingRow shows it
            ' unbolded. No database update is made here.
            GridOfflineAll.CurrentRow.Cells("status").Value = "read"
            ' An open OfflineMessageVisitor whose TextBox1 holds the same id is brought to the
            ' front, so no second window is opened for that message.
            For Each f As Form In Application.OpenForms
                If f.Name = "OfflineMessageVisitor" Then
                    Dim frm As OfflineMessageVisitor = CType(f, OfflineMessageVisitor)
                    If frm.TextBox1.Text = id Then
                        frm.BringToFront()
                        Return
                    End If
                End If
            Next
            Me.Focus()
            Dim msgForm As OfflineMessageVisitor
            msgForm = New OfflineMessageVisitor(CInt(id))
            msgForm.Show()
            Chat.loadOfflineMesssages()
        End If
    End Sub


    Private Sub GridOfflineAll_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridOfflineAll.LinkClicked
        Dim currentColumn As String = e.Column.Key
        Dim idToDelete As String = ""
        Dim row As Janus.Windows.GridEX.GridEXRow = GridOfflineAll.CurrentRow
        If Not row Is Nothing AndAlso row.RowType = Janus.Windows.GridEX.RowType.Record Then
            ' Link clicks in any other column do nothing.
            If currentColumn = "remove" Then
                Try
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure want to delete selected message?", "Remove Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim id As String = GridOfflineAll.CurrentRow.Cells("id").Value
                        Using sqlcon As New SqlServerCe.SqlCeConnection(connString)
                        sqlcon.Open()
                        ' The delete matches both the message id and common.m_id.
                        Dim sqlcmd As New SqlServerCe.SqlCeCommand("delete from messages where id = @id and mid = @mid", sqlcon)
                        sqlcmd.Parameters.AddWithValue("@id", id)
                        sqlcmd.Parameters.AddWithValue("@mid", common.m_id)
                        sqlcmd.ExecuteNonQuery()
                        sqlcon.Close()
                        End Using
                        ' The grid row is removed in place instead of re-querying, and then Chat's
                        ' offline list is reloaded.
                        row.Delete()
                        Chat.loadOfflineMesssages()

                    End If
                Catch ex As Exception
                    ' Any error during the delete is shown to the user, and the form is closed and
                    ' disposed.
                    DisplayMessage(ex.Message, MessageBoxIcon.Error)
                    Me.Close()
                    Me.Dispose()
                End Try
            End If
        End If


    End Sub

    Private Sub GridOfflineAll_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridOfflineAll.FormattingRow
        ' A new style is assigned on every formatting pass, with bold set explicitly on or off.
        ' This way a row whose status changes to "read" loses its bold.
        Dim style As New Janus.Windows.GridEX.GridEXFormatStyle
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If e.Row.Cells("status").Text = "unread" Then
                style.FontBold = Janus.Windows.GridEX.TriState.True
                e.Row.RowStyle = style
            Else
                style.FontBold = Janus.Windows.GridEX.TriState.False
                e.Row.RowStyle = style
            End If

        End If
    End Sub

    Private Sub ToolStripTextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Bound mode is restored here because the previous search may have found no rows.
            If GridOfflineAll.BoundMode <> Janus.Windows.GridEX.BoundMode.Bound Then
                GridOfflineAll.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            End If
            ToolStripTextBox2.Focus()
            showMessagesAll(Me.ToolStripTextBox2.Text)
        End If
    End Sub

  
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' Clearing the text makes showMessagesAll use the unfiltered query, and
        ' loadAllOfflineMesssages keeps the current row position.
        ToolStripTextBox2.Text = ""
        loadAllOfflineMesssages()
    End Sub

   
End Class
