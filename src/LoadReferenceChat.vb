Imports System.IO

''' <summary>
''' Shows a stored conversation file in a web browser control, optionally headed by a question line.
''' The constructor keeps four strings, and the Load handler later uses them to fill TextBox1 and
''' read the file from the Transfer folder under common.op_path. OnLoad registers the form with
''' Chat.VSManager.
''' </summary>
Public Class LoadReferenceChat
    Dim sname As String = ""
    Dim ssid As String = ""
    Dim srid As String = ""
    Dim sques As String = ""
    Public Sub New(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The strings are kept in fields because they are read only when Load fires.
        sname = str1
        ssid = str2
        srid = str3
        sques = str4
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' MyBase.OnLoad raises Load first, so the controls are filled before the form reaches
        ' AddControl.
        Chat.VSManager.AddControl(Me, True)
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub loadReferenceChat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = sname
        Dim str As String = ""
        ' An empty question adds no header; HtmlEncode stops markup in the question from
        ' rendering.
        If sques <> "" Then
            Dim strs As String = "<font face='Arial' color='Blue' size='2'>" & "Question : " & """" & System.Web.HttpUtility.HtmlEncode(sques) & """" & "</font>"
            str = "<div style='line-height: 18px;'>" & strs & "</div>" & " <br>"
        End If
        If File.Exists(common.op_path & "\Transfer\" & srid) Then
            Dim alltext As String = ""
            ' The file text follows the header unencoded, so it renders as HTML.
            alltext = str + Me.GetFileContents(common.op_path & "\Transfer\" & srid)
            refWeb.DocumentText = alltext
        Else
            ' When the file is missing, the browser is not filled.
            common.DisplayMessage("Error : No Conversation Found", Windows.Forms.MessageBoxIcon.Error)
        End If
    End Sub

    Public Function GetFileContents(ByVal FullPath As String, _
           Optional ByRef ErrInfo As String = "") As String
        Dim strContents As String
        Dim objReader As StreamReader
        ' Failures while opening or reading are not caught here and reach the caller.
        objReader = New StreamReader(FullPath)
        strContents = objReader.ReadToEnd()
        objReader.Close()
        Return strContents
    End Function
End Class
