''' <summary>
''' Pop-up telling the operator that an offline message arrived; it closes after its lifetime or
''' when clicked.
''' </summary>
Public Class offlineMessageAlert
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Overloads Sub Show(ByVal lifeTime As Integer, ByVal message As String)
        lblMessage.Text = verify_name(message, 80)
        ShowAlert(lifeTime, lifeTimer)
    End Sub

    Private Sub lifeTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles lifeTimer.Tick, lblMessage.Click
        Me.Close()
    End Sub
End Class
