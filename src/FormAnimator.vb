''' <summary>
''' Slides a pop-up alert: into place when it appears, and out in Direction when it closes.
''' </summary>
Public Class FormAnimator
    Public Enum AnimationMethod
        Slide
    End Enum

    Public Enum AnimationDirection
        Up
        Down
    End Enum

    ''' <summary>
    ''' Direction of the slide when the form closes. The alerts set Down once they are placed.
    ''' </summary>
    Public Property Direction As AnimationDirection

    Private ReadOnly frm As Form
    Private ReadOnly duration As Integer
    Private ReadOnly showDirection As AnimationDirection
    Private WithEvents slideTimer As New System.Windows.Forms.Timer With {.Interval = 15}
    Private clock As Stopwatch
    ' Offset the slide-in has currently added to frm.Top. The move is relative, so the alerts may
    ' shift the form (stacking) while it slides.
    Private applied As Integer

    Public Sub New(ByVal form As Form, ByVal method As AnimationMethod, ByVal direction As AnimationDirection, ByVal duration As Integer)
        frm = form
        Me.Direction = direction
        showDirection = direction
        Me.duration = Math.Max(duration, 1)
        ' Closing is raised before FormClosing, whose handlers in the alerts dispose the form.
        AddHandler frm.Closing, AddressOf frm_Closing
        If frm.Visible Then
            StartShow()
        Else
            AddHandler frm.VisibleChanged, AddressOf frm_VisibleChanged
        End If
    End Sub

    Private Sub StartShow()
        ' Nothing moves before the first tick: the caller places the form right after this.
        applied = 0
        clock = Stopwatch.StartNew()
        slideTimer.Start()
    End Sub

    Private Sub frm_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not frm.Visible Then Return
        RemoveHandler frm.VisibleChanged, AddressOf frm_VisibleChanged
        StartShow()
    End Sub

    Private Sub slideTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles slideTimer.Tick
        If frm.IsDisposed Then slideTimer.Stop() : Return
        ' Sliding up means coming from below, so the form starts one height lower.
        Dim full As Integer = If(showDirection = AnimationDirection.Up, frm.Height, -frm.Height)
        Dim offset As Integer = CInt(full * Math.Max(0.0, 1.0 - clock.ElapsedMilliseconds / duration))
        frm.Top += offset - applied
        applied = offset
        If offset = 0 Then slideTimer.Stop()
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        slideTimer.Stop()
        frm.Top -= applied
        applied = 0
        If e.Cancel OrElse Not frm.Visible Then Return
        ' The slide-out runs before the form goes away, for the given duration.
        Dim full As Integer = If(Direction = AnimationDirection.Down, frm.Height, -frm.Height)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Dim moved As Integer = 0
        Do
            Dim target As Integer = CInt(full * Math.Min(1.0, watch.ElapsedMilliseconds / duration))
            frm.Top += target - moved
            moved = target
            frm.Update()
            If moved = full Then Exit Do
            System.Threading.Thread.Sleep(15)
        Loop
    End Sub
End Class
