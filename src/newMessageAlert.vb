' Shows a small alert form for a new chat message in the bottom-right corner of the primary
' screen's working area, stacked above any alerts already open. Show stores the caller's values,
' places the form, moves earlier alerts up, records it in the shared list and starts the lifetime
' timer. The alert closes when that timer ticks or when the view button opens its chat tab.
' Closing removes its id from a checklist and moves the alerts shown before it back down.
Imports DevExpress.XtraTab
Public Class newMessageAlert
    ''' <summary>
    ''' Shared by all alerts and kept in the order they were shown, so the closing handler knows
    ''' which alerts sit above a given one.
    ''' </summary>
    Private Shared openForms As New List(Of newMessageAlert)
    Private animator As FormAnimator
    Private newtimer As Integer = 0
    Private newvn As String = ""
    Private newsid As String = ""
    Public newtbindex As XtraTabPage
    ''' <summary>
    ''' A command value of 4 is the Win32 show-without-activating mode, so the alert appears without
    ''' taking focus.
    ''' </summary>
    Private Declare Function ShowWindow Lib "User32" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        'your normal load routine here
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)

        MyBase.OnClosed(e)
    End Sub

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' lifeTime is in milliseconds, because it becomes the timer interval.
    ''' </summary>
    Public Overloads Sub Show(ByVal lifeTime As Integer, ByVal newvn_c As String, ByVal new_sidbox As String, ByVal newtbindx_c As XtraTabPage)
        If IsActivated = False Then
            TopMost = True
        End If
        newtimer = lifeTime
        newvn = newvn_c
        newtbindex = newtbindx_c
        newsid = new_sidbox
        Label1.Text = Label1.Text & " - " & verify_name(newvn, 15)
        Label3.Text = newsid
        ' If the User32 call cannot be loaded, the form is made visible the normal way.
        Try : ShowWindow(Me.Handle, 4) : Catch ex As TypeLoadException : Visible = True : End Try
        Me.animator = New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, FormAnimator.AnimationDirection.Up, 200)
        ' With a 1920x1040 working area and a 300x100 form, the location is (1615, 935).
        Me.Location = New Point(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 5, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 5)
        ' This alert is not in the list yet, so only older alerts move up by its height plus a
        ' 5-pixel gap.
        For Each alert As newMessageAlert In openForms
            alert.Top -= (Me.Height + 5)
        Next

        Me.animator.Direction = FormAnimator.AnimationDirection.Down

        newMessageAlert.openForms.Add(Me)
        lifeTimer.Interval = newtimer
        lifeTimer.Start()
    End Sub

    Private Sub newMessageAlert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only alerts shown before this one sit above it, so the loop moves them down by its
        ' height plus the gap and stops at this alert.
        For Each alert As newMessageAlert In openForms
            If alert Is Me Then Exit For
            alert.Top += (Me.Height + 5)
        Next

        newMessageAlert.openForms.Remove(Me)
    End Sub
    Private Sub newMessageAlert_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        For I As Integer = 0 To Checklist.newmessagealertchecklist.Items.Count - 1
            Dim tage As String
            If (I > Checklist.newmessagealertchecklist.Items.Count - 1) Then Exit For
            tage = Checklist.newmessagealertchecklist.Items.Item(I)
            If tage = Me.newsid And tage <> "" Then
                Checklist.newmessagealertchecklist.Items.Remove(Me.newsid)
            End If
        Next
        Me.Dispose()
    End Sub

    Private Sub lifeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lifeTimer.Tick
        Me.Close()
    End Sub

    Private Sub btnview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnview.Click
        popupChat.Close()
        Chat.Show()
        Chat.Activate()
        Chat.Focus()
        If Chat.WindowState = FormWindowState.Minimized Then
            ' A minimized chat window is restored to the saved window state before its tab is
            ' selected.
            Chat.WindowState = currentWindowState
        End If
        Chat.chattab.SelectedTabPage = newtbindex
        Chat.chattab.SelectedTabPage.Image = My.Resources.visitor1
        Me.Close()
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If IsActivated = False Then
            TopMost = True
            Timer2.Stop()
        End If
    End Sub
End Class
