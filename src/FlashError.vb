''' <summary>
''' Shown by ShowLiveCall when the registry has no Flash Player 10 or later, which the live call
''' windows need.
''' </summary>
Public Class FlashError

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
