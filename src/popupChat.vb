''' <summary>
''' Small window shown while the console sits in the tray: the live visitor count and a button back
''' to the console.
''' </summary>
Public Class popupChat

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub popupChat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Bottom-right corner of the working area, above the tray.
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Right - Me.Width - 5, Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height - 5)
    End Sub

    Private Sub popupChat_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The count is refreshed only while the window is shown.
        countTimer.Enabled = Me.Visible
        If Me.Visible Then showCount()
    End Sub

    Private Sub countTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles countTimer.Tick
        showCount()
    End Sub

    Private Sub showCount()
        lblCount.Text = "Total " & Chat.VisitorsGrid.RowCount.ToString() & " Visitor(s)"
    End Sub

    ''' <summary>
    ''' Restores the console as the tray icon's double-click does.
    ''' </summary>
    Private Sub btnShowConsole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowConsole.Click
        Me.Close()
        Chat.Show()
        Chat.WindowState = currentWindowState
        Chat.Activate()
        Chat.BringToFront()
    End Sub
End Class
