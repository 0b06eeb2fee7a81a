' A popup that announces a new visitor: Show fills in the session id, IP address, host name and
' platform, shows the window without taking focus and places it at the bottom-right of the primary
' screen. A shared list keeps the popups stacked: a new one pushes the open ones up, and a closing
' one lets the ones opened before it drop back down. A timer closes each popup after its lifetime.
' The View button finds the visitor's row in the chat grid by session id and opens a details
' window for that row.
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports Janus.Windows.GridEX
Public Class newVisitorAlert
    Private animator As FormAnimator

#Region "Kernel Level"
    <DllImport("User32")> _
    Private Shared Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    End Function
#End Region

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Shared by all popups and ordered oldest first, so the oldest popup sits highest on the
    ''' screen.
    ''' </summary>
    Private Shared openForms As New List(Of newVisitorAlert)

    Public Sub Show(ByVal lifeTime As Integer, ByVal _sid As String, ByVal _ipaddress As String, ByVal _hostname As String, ByVal _platform As String)
        If common.IsActivated = False Then
            Me.TopMost = True
        End If
        snid.Text = _sid
        ' Each value is appended to whatever text the label already holds.
        Label2.Text = Label2.Text & _ipaddress
        Label3.Text = Label3.Text & _hostname
        Label4.Text = Label4.Text & _platform

        Try : ShowWindow(Me.Handle, 4) : Catch ex As TypeLoadException : Visible = True : End Try 'SW_SHOWNOACTIVATE = 4	Displays a window in its most recent size and position. The active window remains active.

        animator = New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, _
            FormAnimator.AnimationDirection.Up, 200)

        ' For example, a 1920x1040 working area and a 300x100 form give the location (1615, 935),
        ' which leaves a 5-pixel margin.
        Me.Location = New Point( _
            Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 5, _
            Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 5)

        'Shift all existing notifications to make room for the new one.
        For Each visitorsself As newVisitorAlert In openForms
            ' A 100-pixel-high popup moves each open popup up by 105 pixels.
            visitorsself.Top -= (Me.Height + 5)
        Next

        animator.Direction = FormAnimator.AnimationDirection.Down

        'Add the notification to the list of open forms.
        openForms.Add(Me)

        ' lifeTime is in milliseconds; a WinForms Timer rejects an interval below 1.
        lifeTimer.Interval = lifeTime
        lifeTimer.Start()
    End Sub

    Private Sub newVisitorAlert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' With the list A, B, C, closing B moves A down by B's height plus 5, stops at B and
        ' leaves C where it is.
        For Each visitorsself As newVisitorAlert In openForms

            If (visitorsself Is Me) Then
                Exit For
            End If

            'All notifications before this one must be shifted down
            'to fill the gap left by this one.
            visitorsself.Top += (Me.Height + 5)
        Next

        'Remove the notification from the list of open forms.
        openForms.Remove(Me)
    End Sub

    Private Sub lifeTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles lifeTimer.Tick
        Me.Close()
    End Sub
    Private Sub newVisitorAlert_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.Dispose()

    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Retries on every tick and stops only once TopMost has been set.
        If common.IsActivated = False Then
            Me.TopMost = True
            Timer2.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Moves the grid's current row to each index in turn and reads the "sid" cell. Returns the
    ''' first matching index, or -1, and leaves the current row on the match or on the last row.
    ''' </summary>
    Public Function GetQuickRowIndexes(ByVal sidvalue As String) As Integer

        Dim s1 As String
        Dim retvalue As Integer = -1

        Dim l As Integer

        For l = 0 To Chat.VisitorsGrid.RowCount - 1

            Chat.VisitorsGrid.Row = l

            Dim row As Janus.Windows.GridEX.GridEXRow = Chat.VisitorsGrid.GetRow

            s1 = row.Cells("sid").Value

            If s1 = sidvalue Then
                retvalue = row.RowIndex
                Exit For
            End If

        Next
        Return retvalue
    End Function

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click

        Dim quickindex As Integer = Me.GetQuickRowIndexes(snid.Text)
        If quickindex = -1 Then
            DisplayMessage("Visitor Detail not found. Visitor is not available.", MessageBoxIcon.Error)
        End If

        Dim f As Form

        If quickindex <> -1 Then

            ' Closes only the first open VisitorInfo whose TextBox1 holds "details", then opens a
            ' new window for the found index.
            For Each f In Application.OpenForms

                If f.Name = "VisitorInfo" Then
                    Dim frmVisitor As VisitorInfo = f
                    If frmVisitor.TextBox1.Text = "details" Then
                        frmVisitor.Close()
                        frmVisitor.Dispose()
                        Exit For
                    End If
                End If
            Next

            Dim frmVisitorInfo As New VisitorInfo(CStr(quickindex))
            frmVisitorInfo.Show()

        End If

    End Sub
End Class
