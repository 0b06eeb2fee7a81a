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

    Private Sub VisitorInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim row As Janus.Windows.GridEX.GridEXRow = Chat.VisitorsGrid.GetRow(newRowIndex)
        If row Is Nothing Then
            lvDetails.Items.Add("Visitor is not available.")
            Exit Sub
        End If
        For i As Integer = 0 To detailColumns.GetLength(0) - 1
            Dim cell As Janus.Windows.GridEX.GridEXCell = row.Cells(detailColumns(i, 0))
            lvDetails.Items.Add(detailColumns(i, 1)).SubItems.Add(If(cell Is Nothing, "", cell.Text))
        Next
        Me.Text = "Visitor Details - " & lvDetails.Items(0).SubItems(1).Text & " (" & lvDetails.Items(2).SubItems(1).Text & ")"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
