''' <summary>
''' The pages one visitor went through, oldest first, as the server's getPrints returns them.
''' </summary>
Public Class ShowFootprints

    Dim newsid As String = ""
    ' The server's reply; Nothing when the call failed.
    Dim dataFP As String = Nothing

    Public Sub New(ByVal sid As String)
        InitializeComponent()
        newsid = sid
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub ShowFootprints_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Visitor Footprints - " & newsid
        loadPrintsBg.RunWorkerAsync()
    End Sub

    Private Sub loadPrintsBg_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles loadPrintsBg.DoWork
        Dim objWebService As New Footprints.footprints()
        objWebService.Url = siteurl & "console/server/footprints.php?wsdl"
        Try
            dataFP = objWebService.getPrints(m_id, newsid)
        Catch exw As System.Net.WebException
            WriteExceptionMessage(exw.Status, exw.Message, "loadPrintsBg_DoWork - 1")
        Catch exi As InvalidOperationException
            WriteExceptionMessage(exi.Source, exi.Message, "loadPrintsBg_DoWork - 2")
        Finally
            objWebService.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' One record per line: unixtime TAB url TAB title.
    ''' </summary>
    Private Sub loadPrintsBg_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles loadPrintsBg.RunWorkerCompleted
        If Me.IsDisposed Then Exit Sub
        If dataFP Is Nothing Then
            lblStatus.Text = "Unable to load footprints. Please check your internet connection."
            Exit Sub
        End If
        For Each record As String In dataFP.Split(ControlChars.Lf)
            If record.Trim() = "" Then Continue For
            Dim f As String() = (record & vbTab & vbTab).Split(ControlChars.Tab)
            lvPrints.Items.Add(ReadUnixTimestamp(f(0))).SubItems.AddRange(New String() {f(1), f(2)})
        Next
        lblStatus.Text = lvPrints.Items.Count.ToString() & " page(s) visited"
    End Sub
End Class
