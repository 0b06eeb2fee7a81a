' Offers a choice of video call, audio call or text only, and passes the stored sid and stratus
' strings to whichever call form is chosen before closing itself. On load it first requires a
' Flash Player of major version 10 or later in the registry; otherwise it shows FlashError and
' closes.
Imports DevExpress.XtraEditors
Public Class ShowLiveCall

    Private sid As String = ""
    Private stratus As String = ""
    Public Sub New(ByVal _sid As String, ByVal _stratus As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        sid = _sid
        stratus = _stratus
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub ShowLiveCall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Key As Microsoft.Win32.RegistryKey

        Key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Macromedia\FlashPlayer")

        ' A missing key means no Flash Player install is recorded, so no call option is offered.
        If Key Is Nothing = True Then
            FlashError.Show()
            Me.Close()
            Me.Close()
            Exit Sub
        End If


        Dim version As String
        version = Key.GetValue("CurrentVersion", Nothing)
        Key.Close()
        If version Is Nothing = True Then
            FlashError.Show()
            Me.Close()
            Exit Sub
        End If
        ' The value is read as comma-separated with the major version first, so "10,0,45,2" gives
        ' 10 and passes, while "9,0,124,0" gives 9 and closes; a non-numeric first part makes CInt
        ' throw.
        If CInt(version.Split(",")(0)) < 10 Then
            FlashError.Show()
            Me.Close()
            Exit Sub
        End If

        Me.Size = New Size(192, 118)
        ' The videochat and audiochat flags only disable the matching buttons; the form stays
        ' open.
        If videochat = False Then
            btnVideoCall.Enabled = False
        End If
        If audiochat = False Then
            btnAudioCall.Enabled = False

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' The new call form receives the sid and stratus values given to this form's constructor.
    ''' </summary>
    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVideoCall.Click
        Dim vc As New VideoCall(sid, stratus)
        vc.Show()
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAudioCall.Click
        Dim ac As New AudioCall(sid, stratus)
        ac.Show()
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnktextOnly.LinkClicked
        Me.Close()
    End Sub
End Class
