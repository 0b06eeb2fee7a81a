''' <summary>
''' Pop-up telling the operator that a chat was transferred to them; it closes after its lifetime.
''' </summary>
Public Class notificationAlert
    Dim newsid As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' opfrom is the operator who transferred the chat. The transfer has just added the chat's tab
    ''' last; its Name is the visitor's sid.
    ''' </summary>
    Public Overloads Sub Show(ByVal lifeTime As Integer, ByVal name As String, ByVal question As String, ByVal text As String, ByVal opfrom As String)
        If Chat.chattab.TabPages.Count > 0 Then newsid = Chat.chattab.TabPages(Chat.chattab.TabPages.Count - 1).Name
        Label1.Text = "Chat Transferred by " & verify_name(opfrom, 12)
        lblName.Text = verify_name(name, 30)
        lblQuestion.Text = question
        lblText.Text = verify_name(text, 70)
        ShowAlert(lifeTime, lifeTimer)
    End Sub

    Private Sub lifeTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles lifeTimer.Tick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Brings the console back and selects the transferred chat's tab.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        popupChat.Close()
        Chat.Show()
        If Chat.WindowState = FormWindowState.Minimized Then Chat.WindowState = currentWindowState
        Chat.Activate()
        For Each page As DevExpress.XtraTab.XtraTabPage In Chat.chattab.TabPages
            If page.Name = newsid Then Chat.chattab.SelectedTabPage = page
        Next
        Me.Close()
    End Sub
End Class
