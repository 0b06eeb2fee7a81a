''' <summary>
''' Pop-up telling the operator that a chat was transferred to them; it closes after its lifetime.
''' </summary>
Public Class notificationAlert
    Dim animator As FormAnimator
    Dim newsid As String = ""
    ''' <summary>
    ''' Open pop-ups, oldest first; each new one pushes the older ones up.
    ''' </summary>
    Private Shared openForms As New List(Of notificationAlert)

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

    Public Overloads Sub Show(ByVal lifeTime As Integer, ByVal name As String, ByVal question As String, ByVal text As String, ByVal sid As String)
        If Not common.IsActivated Then TopMost = True
        newsid = sid
        lblName.Text = verify_name(name, 30)
        lblQuestion.Text = question
        lblText.Text = verify_name(text, 70)

        MyBase.Show()
        animator = New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, FormAnimator.AnimationDirection.Up, 200)
        Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 5, Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 5)
        For Each f As notificationAlert In openForms
            f.Top -= (Me.Height + 5)
        Next
        animator.Direction = FormAnimator.AnimationDirection.Down
        openForms.Add(Me)

        ' The Timer throws on an interval below 1.
        lifeTimer.Interval = Math.Max(lifeTime, 1)
        lifeTimer.Start()
    End Sub

    Private Sub notificationAlert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The older pop-ups above this one move down into its place.
        For Each f As notificationAlert In openForms
            If f Is Me Then Exit For
            f.Top += (Me.Height + 5)
        Next
        openForms.Remove(Me)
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
