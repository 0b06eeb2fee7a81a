''' <summary>
''' Details of one visitor, read from the row of Chat.VisitorsGrid at the given position when the
''' window loads.
''' </summary>
Public Class VisitorInfo

    Dim newRowIndex As Integer = -1

    ''' <summary>
    ''' Grid column keys (as SP_LoadVisitor names them) and the captions shown for them.
    ''' </summary>
    Private Shared ReadOnly detailColumns As String(,) = {
        {"name", "Name"}, {"email", "E-mail"}, {"userip", "IP Address"}, {"hostname", "Host"},
        {"browser", "Browser"}, {"plateform", "Platform"}, {"country_name", "Country"},
        {"city_name", "City"}, {"userurl", "URL"}, {"referer", "Referer"},
        {"ref_keywords", "Keywords"}, {"usertime", "Time on Site"}}

    Public Sub New(ByVal rowIndex As Integer)
        InitializeComponent()
        newRowIndex = rowIndex
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' The given index is the row's RowIndex, its index in the grid's DataTable.
    ''' </summary>
    Private Sub VisitorInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable = TryCast(Chat.VisitorsGrid.DataSource, DataTable)
        Dim row As Janus.Windows.GridEX.GridEXRow = Nothing
        If dt IsNot Nothing AndAlso newRowIndex >= 0 AndAlso newRowIndex < dt.Rows.Count Then row = Chat.VisitorsGrid.GetRow(dt.Rows(newRowIndex))
        If row Is Nothing Then
            lvDetails.Items.Add("Visitor is not available.")
            Exit Sub
        End If
        For i As Integer = 0 To detailColumns.GetLength(0) - 1
            Dim cell As Janus.Windows.GridEX.GridEXCell = row.Cells(detailColumns(i, 0))
            lvDetails.Items.Add(detailColumns(i, 1)).SubItems.Add(If(cell Is Nothing, "", cell.Text))
        Next
        ' The grid's referer cell holds the search keywords when there are any
        ' (loadingVL_RunWorkerCompleted), so the referring address is read from the visitor's session.
        lvDetails.Items(9).SubItems(1).Text = readReferer(row.Cells("sid").Text)
        Me.Text = "Visitor Details - " & lvDetails.Items(0).SubItems(1).Text & " (" & lvDetails.Items(2).SubItems(1).Text & ")"
    End Sub

    Private Function readReferer(ByVal sid As String) As String
        Try
            Using conn As New MySqlConnection(common.connString_Server)
                conn.Open()
                Dim cmd As New MySqlCommand("select referer from usersessions where mid = @mid and sid = @sid", conn)
                cmd.Parameters.AddWithValue("@mid", common.m_id)
                cmd.Parameters.AddWithValue("@sid", sid)
                Return Convert.ToString(cmd.ExecuteScalar())
            End Using
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "VisitorInfo - readReferer")
            Return ""
        End Try
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
