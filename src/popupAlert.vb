''' <summary>
''' Base of notificationAlert and offlineMessageAlert: a pop-up in the bottom-right corner that
''' appears without taking the focus and closes after its lifetime. Pop-ups of one kind stack as
''' newRequest's do: each new one pushes the older ones up, a closing one lets them down.
''' </summary>
Public Class popupAlert
    Inherits System.Windows.Forms.Form

    Dim animator As FormAnimator
    ''' <summary>
    ''' Open pop-ups, oldest first; only those of the same kind move for each other.
    ''' </summary>
    Private Shared openForms As New List(Of popupAlert)

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Sub ShowAlert(ByVal lifeTime As Integer, ByVal lifeTimer As Timer)
        If Not common.IsActivated Then TopMost = True
        MyBase.Show()
        animator = New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, FormAnimator.AnimationDirection.Up, 200)
        Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 5, Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 5)
        For Each f As popupAlert In openForms
            If f.GetType Is Me.GetType Then f.Top -= (Me.Height + 5)
        Next
        animator.Direction = FormAnimator.AnimationDirection.Down
        openForms.Add(Me)

        ' The Timer throws on an interval below 1.
        lifeTimer.Interval = Math.Max(lifeTime, 1)
        lifeTimer.Start()
    End Sub

    Private Sub popupAlert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The older pop-ups above this one move down into its place.
        For Each f As popupAlert In openForms
            If f Is Me Then Exit For
            If f.GetType Is Me.GetType Then f.Top += (Me.Height + 5)
        Next
        openForms.Remove(Me)
    End Sub
End Class
