' Shows a popup for an incoming visitor chat request in the lower-right corner of the primary
' screen, stacking it below popups that are already open. Show fills the labels, places the form,
' moves each older popup up by one form height plus 5 pixels, adds itself to the shared list,
' starts the lifetime timer and may loop a bell sound. Closing stops the audio, and FormClosed
' lowers the older popups above it before leaving the list.
Imports System.Runtime.InteropServices
Public Class newRequest
    Dim animator As FormAnimator
    ''' <summary>
    ''' Shared by all instances and kept in show order, oldest first; FormClosed relies on this
    ''' order to find the popups above a closing one.
    ''' </summary>
    Private Shared openForms As List(Of newRequest) = New List(Of newRequest)()
    Private Declare Function ShowWindow Lib "User32" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        Chat.VSManager.AddControl(Me, True)

    End Sub
    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)

    End Sub
    Dim newname As String = ""
    Dim newsnid As String = ""
    Dim newip As String = ""
    Dim nquestion As String = ""
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Overloads Sub Show(ByVal lifeTime As Integer, ByVal snid As String, ByVal vname As String, ByVal vip As String, ByVal question As String)
        If Not common.IsActivated Then TopMost = True

        newsnid = snid
        newname = vname
        newip = vip
        nquestion = question

        ' An empty question is replaced so the small label always shows some text.
        If nquestion = "" Then
            nquestion = "-no question-"
        End If

        Label1.Text = Label1.Text & " - " & common.verify_name(newname, 15)
        Label2.Text = newsnid
        lblquestionsmall.Text = common.verify_name(nquestion, 70)

        ' If the call throws TypeLoadException, setting Visible shows the form the ordinary way
        ' instead.
        Try : ShowWindow(Me.Handle, 4) : Catch ex As TypeLoadException : Visible = True : End Try '(to show the form without activating it)
        animator = New FormAnimator(Me, FormAnimator.AnimationMethod.Slide, FormAnimator.AnimationDirection.Up, 200)
        ' Example: with a 1920x1040 working area and a 300x100 form, the popup lands at (1615,
        ' 935).
        Location = New Point(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 5, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 5)

        ' This runs before Me is added, so only older popups move: with two already open, they
        ' shift from 935 and 830 to 830 and 725.
        For Each f As newRequest In openForms
            With f
                .Top -= (Me.Height + 5)
            End With
        Next
        animator.Direction = FormAnimator.AnimationDirection.Down
        openForms.Add(Me)

        lifeTimer.Start()

        WriteEventLog("Visitor Request Received : " & newname, "logs_2")

        ' The bell is read into a buffer and looped in the background only in the "Ring
        ' Continuously" mode with playSoundNtf1 set; FormClosing stops it.
        If My.Settings.playSoundFrq = "Ring Continuously" Then
            If My.Settings.playSoundNtf1 And My.Resources.bell.CanRead Then
                Dim buff(CInt(My.Resources.bell.Length)) As Byte
                My.Resources.bell.Read(buff, 0, CInt(My.Resources.bell.Length))
                My.Computer.Audio.Play(buff, AudioPlayMode.BackgroundLoop)
            End If
        End If
    End Sub

    Private Sub newRequest_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only popups earlier in the list, which sit higher, drop by this form's height plus 5;
        ' the loop ends at Me.
        For Each f As newRequest In openForms
            If f Is Me Then
                Exit For
            End If
            With f
                .Top += (Me.Height + 5)
            End With
        Next
        openForms.Remove(Me)
    End Sub

    Private Sub newRequest_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            My.Computer.Audio.Stop()
            Me.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lifeTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles lifeTimer.Tick
        ' Each tick closes the popup if any of these checks fails, including when this visitor's
        ' notification is flagged hidden.
        If m_id <> "" Then
            If mName = "" OrElse oName = "" Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
        If opStatus = 0 Then Me.Close()
        If Not My.Settings.ShowNtf1 Then Me.Close()
        If ReadVisitorNotification("hidenotification", newsnid) = True Then Me.Close()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        ' Runs each tick until IsActivated is false, then sets TopMost once and stops.
        If Not common.IsActivated Then
            TopMost = True
            Timer2.Stop()
        End If
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptChat.Click
        ' The request tab's own Accept runs the same code (ViewQuestion.acceptChat).
        ' Hide does not raise FormClosed, so this popup keeps its place in openForms until it is
        ' closed.
        If ViewQuestion.acceptChat(newsnid, newname, nquestion) Then Me.Hide()
    End Sub
End Class
