''' <summary>
''' Holds the audio or video call that ShowLiveCall starts for one visitor. The call's player and
''' its media server (stratus) are hosts that are not rebuilt here, so the window only names the call.
''' </summary>
Public Class LiveCall

    Private sid As String = ""
    Private stratus As String = ""

    ''' <summary>
    ''' kind is "Audio" or "Video".
    ''' </summary>
    Public Sub New(ByVal kind As String, ByVal _sid As String, ByVal _stratus As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        sid = _sid
        stratus = _stratus
        Name = kind & "Call"
        Text = kind & " Call"
        lblCall.Text = kind & " call with visitor '" & sid & "'" & If(stratus <> "", " through media server " & stratus, "") & "."
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Private Sub btnEndCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndCall.Click
        Me.Close()
    End Sub
End Class

Public Class AudioCall
    Inherits LiveCall
    Public Sub New(ByVal _sid As String, ByVal _stratus As String)
        MyBase.New("Audio", _sid, _stratus)
    End Sub
End Class

Public Class VideoCall
    Inherits LiveCall
    Public Sub New(ByVal _sid As String, ByVal _stratus As String)
        MyBase.New("Video", _sid, _stratus)
    End Sub
End Class
