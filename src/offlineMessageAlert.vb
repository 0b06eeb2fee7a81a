''' <summary>
''' Pop-up telling the operator that an offline message arrived; it closes after its lifetime or
''' when clicked.
''' </summary>
Public Class offlineMessageAlert
    Dim animator As FormAnimator
    ''' <summary>
    ''' Open pop-ups, oldest first; each new one pushes the older ones up.
    ''' </summary>
    Private Shared openForms As New List(Of offlineMessageAlert)

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' The pop-up appears without taking the focus from the operator's window.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overloads Sub Show(ByVal lifeTime As Integer, ByVal message As String)
        If Not common.IsActivated Then TopMost = True
        lblMessage.Text = verify_name(message, 80)

        MyBase.Show()
        animator = New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, FormAnimator.AnimationDirection.Up, 200)
        Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 5, Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 5)
        For Each f As offlineMessageAlert In openForms
            f.Top -= (Me.Height + 5)
        Next
        animator.Direction = FormAnimator.AnimationDirection.Down
        openForms.Add(Me)

        ' The Timer throws on an interval below 1.
        lifeTimer.Interval = Math.Max(lifeTime, 1)
        lifeTimer.Start()
    End Sub

    Private Sub offlineMessageAlert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The older pop-ups above this one move down into its place.
        For Each f As offlineMessageAlert In openForms
            If f Is Me Then Exit For
            f.Top += (Me.Height + 5)
        Next
        openForms.Remove(Me)
    End Sub

    Private Sub lifeTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles lifeTimer.Tick, lblMessage.Click
        Me.Close()
    End Sub
End Class
