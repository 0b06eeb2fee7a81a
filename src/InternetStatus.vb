''' <summary>
''' Opened by clicking the internet indicator in the status bar: whether this machine reaches the
''' server (ping, web root, database), with the checks of ConnectionTest.
''' </summary>
Public Class InternetStatus

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Private Sub InternetStatus_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible AndAlso Not checkBG.IsBusy Then
            lblResult.Text = "Checking..."
            checkBG.RunWorkerAsync()
        End If
    End Sub

    Private Sub checkBG_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles checkBG.DoWork
        e.Result = ConnectionTest.CheckConnection()
    End Sub

    Private Sub checkBG_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles checkBG.RunWorkerCompleted
        If Me.IsDisposed Then Exit Sub
        lblResult.Text = e.Result
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
