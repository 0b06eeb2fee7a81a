Imports System.Net

''' <summary>
''' F8 in the console: tests whether this machine reaches the server the console works with: the
''' ping the internet indicator uses, the web root (siteurl) and the server database
''' (connString_Server). The test runs each time the window is shown and on "Test Again".
''' </summary>
Public Class ConnectionTest

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    ''' <summary>
    ''' One line per check, "Reached" or "Not reached" with the reason. Blocks for the length of the
    ''' checks (the database open may wait for its connect timeout), so callers run it on a worker.
    ''' </summary>
    Friend Shared Function CheckConnection() As String
        Dim ping As String
        Try
            ping = If(My.Computer.Network.IsAvailable AndAlso My.Computer.Network.Ping(INetUrl), "Reached", "Not reached")
        Catch ex As Exception
            ping = "Not reached: " & ex.Message
        End Try

        ' Any HTTP answer, an error status included, means the web server was reached.
        Dim web As String = "Reached"
        Try
            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(siteurl), HttpWebRequest)
            req.Timeout = 15000
            req.GetResponse().Close()
        Catch ex As WebException
            If ex.Response Is Nothing Then web = "Not reached: " & ex.Message Else ex.Response.Close()
        Catch ex As Exception
            web = "Not reached: " & ex.Message
        End Try

        Dim database As String = "Reached"
        Try
            Using conn As New MySqlConnection(connString_Server)
                conn.Open()
            End Using
        Catch ex As Exception
            database = "Not reached: " & ex.Message
        End Try

        Return "Internet (ping " & INetUrl & "): " & ping & vbCrLf & vbCrLf & _
               "Web server (" & siteurl & "): " & web & vbCrLf & vbCrLf & _
               "Database server: " & database
    End Function

    Private Sub startCheck()
        If checkBG.IsBusy Then Exit Sub
        lblResult.Text = "Checking..."
        btnTest.Enabled = False
        checkBG.RunWorkerAsync()
    End Sub

    ' The default instance is shown again after being closed, so the test runs on every showing.
    Private Sub ConnectionTest_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then startCheck()
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        startCheck()
    End Sub

    Private Sub checkBG_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles checkBG.DoWork
        e.Result = CheckConnection()
    End Sub

    Private Sub checkBG_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles checkBG.RunWorkerCompleted
        If Me.IsDisposed Then Exit Sub
        lblResult.Text = e.Result
        btnTest.Enabled = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
