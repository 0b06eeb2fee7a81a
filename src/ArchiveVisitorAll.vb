''' <summary>
''' Every archived chat in the local archive table; a double-click opens the row in ArchiveVisitor.
''' </summary>
Public Class ArchiveVisitorAll

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub ArchiveVisitorAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadArvhiveXmlAll()
    End Sub

    ''' <summary>
    ''' Reloads the list; the archive windows call it after removing an archive.
    ''' </summary>
    Public Sub loadArvhiveXmlAll()
        Try
            Dim con As New SqlServerCe.SqlCeConnection(connString)
            con.Open()
            Dim cmd As New SqlServerCe.SqlCeCommand("SELECT pid, name, ip, email, operator, department, host, date, time FROM archive", con)
            Dim ds As New DataSet
            Dim adp As New SqlServerCe.SqlCeDataAdapter(cmd)
            adp.Fill(ds, "archive")
            con.Close()
            ' Newest chat first: a pid ends with the Unix time its chat was saved at (sid_time).
            Dim sorted As DataTable = ds.Tables("archive").Clone()
            For Each row As DataRow In ds.Tables("archive").Select().OrderByDescending(Function(r) CStr(r("pid")).Substring(CStr(r("pid")).LastIndexOf("_"c) + 1))
                sorted.ImportRow(row)
            Next
            GridArchiveAll.DataSource = sorted
            lblCount.Text = GridArchiveAll.RowCount.ToString() & " Archive Found"
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "loadArvhiveXmlAll")
        End Try
    End Sub

    Private Sub GridArchiveAll_RowDoubleClick(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles GridArchiveAll.RowDoubleClick
        Dim row As Janus.Windows.GridEX.GridEXRow = GridArchiveAll.CurrentRow
        If row Is Nothing OrElse row.RowType <> Janus.Windows.GridEX.RowType.Record Then Exit Sub
        Dim visitorName As String = row.Cells("name").Text
        ' As in the console's archive tab, an open window for the same visitor name is reused.
        For Each ff As Form In Application.OpenForms
            If ff.Name = "ArchiveVisitor" AndAlso DirectCast(ff, ArchiveVisitor).TextBox1.Text = visitorName Then
                ff.BringToFront()
                Exit Sub
            End If
        Next
        Dim view As New ArchiveVisitor(visitorName, row.Cells("ip").Text, row.Cells("pid").Text, "")
        view.TextBox1.Text = visitorName
        view.Show()
    End Sub
End Class
