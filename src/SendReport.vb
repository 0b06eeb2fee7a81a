Public Class SendReport

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' MyBase.OnLoad raises the Load event, so SendReport_Load has set the labels and the
        ' height before the form is handed to VSManager.AddControl.
        My.Forms.Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub
    Private Sub SendReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = common.softnameshort & " encountered a problem and needs to close." & Chr(13) & Chr(10) & "We regret for the inconvenience caused."
        Label2.Text = "This error occured on " & common.system_date("", "") & " at " & common.system_time(0)
        ' Height 230 shows only the message area, with the details group box hidden; the link
        ' toggles between this collapsed layout and the 480 expanded one.
        Me.Size = New Size(Me.Width, 230)
        ' The program ends however this window closes: the console's closing lets it go at once.
        common.closeMyApplication = "force"
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If UiGroupBox2.Visible = False Then
            UiGroupBox2.Visible = True
            Me.Size = New Size(Me.Width, 480)
        Else
            UiGroupBox2.Visible = False
            Me.Size = New Size(Me.Width, 240)
        End If

    End Sub
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendError.Click
        ' This turns off the cross-thread check, so ReportBG_DoWork can read rtbStack.Text from
        ' the worker thread without raising an exception.
        Control.CheckForIllegalCrossThreadCalls = False
        PictureBox1.Visible = True
        ' Both buttons stay disabled from here on, so the report is sent at most once and the user
        ' cannot quit halfway through an upload.
        btnSendError.Enabled = False
        btnDontSend.Enabled = False
        If ReportBG.IsBusy <> True Then

            ' Start the asynchronous operation.
            ReportBG.RunWorkerAsync()
        End If
    End Sub
    Private Sub ReportBG_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ReportBG.DoWork
        ' Any failure is swallowed here, so RunWorkerCompleted still runs and the application
        ' still exits, whether or not the upload succeeded.
        Try
            ' The error text goes to the server as a file, the way SendLogs sends the error logs.
            Dim report As String = IO.Path.Combine(IO.Path.GetTempPath(), common.mName & "_" & common.oName & "_report.txt")
            IO.File.WriteAllText(report, rtbStack.Text)
            Dim wc As New System.Net.WebClient
            ' Both query values are escaped, so spaces or an ampersand in a name cannot break the
            ' query string.
            wc.UploadFile(common.siteurl & "console/server/SendLogs.php?account=" & Uri.EscapeDataString(common.mName) & "&operator=" & Uri.EscapeDataString(common.oName), report)
            IO.File.Delete(report)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ReportBG_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ReportBG.RunWorkerCompleted
        PictureBox1.Visible = False
        Application.Exit()
    End Sub
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDontSend.Click
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Closing the form by any route ends the whole application (once it has closed: Mono's
    ''' Application.Exit raises FormClosing again, endlessly).
    ''' </summary>
    Private Sub SendReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub
End Class
Public Class CompressionFunctions
    ''' <summary>
    ''' The GZip stream is created with leaveOpen True, so disposing it flushes the gzip trailer but
    ''' leaves the MemoryStream readable.
    ''' </summary>
    Public Shared Function CompressByte(ByVal byteSource() As Byte) As Byte()
        Dim strembuffer As New System.IO.MemoryStream()
        Dim strmCompress As New System.IO.Compression.GZipStream(strembuffer, System.IO.Compression.CompressionMode.Compress, True)
        strmCompress.Write(byteSource, 0, byteSource.Length)
        strmCompress.Dispose()
        strembuffer.Position = 0
        ' A VB array bound is an upper index, so the result is one byte longer than the gzip data
        ' and ends in a zero byte.
        Dim compressedBuffer(CInt(strembuffer.Length)) As Byte
        strembuffer.Read(compressedBuffer, 0, compressedBuffer.Length)
        strembuffer.Dispose()
        Return compressedBuffer
    End Function
    Public Shared Function DecompressByte(ByVal byteCompressed() As Byte) As Byte()
        Try
            Dim strembuffer As New System.IO.MemoryStream(byteCompressed)
            Dim strmDecompress As New System.IO.Compression.GZipStream(strembuffer, System.IO.Compression.CompressionMode.Decompress)

            Dim uncomprLength(3) As Byte
            ' The gzip trailer ends with the uncompressed size in four bytes, and CompressByte
            ' adds one extra byte after it. For a 31-byte input, the size is read from bytes 26 to
            ' 29.
            strembuffer.Position = strembuffer.Length - 5
            strembuffer.Read(uncomprLength, 0, 4)
            Dim iUncomprLength As Int32 = BitConverter.ToInt32(uncomprLength, 0)
            strembuffer.Position = 0

            Dim uncomprBytes As Byte() = New Byte(iUncomprLength - 1) {}
            Dim iTotalRead As Int32 = 0
            ' Read may return fewer bytes than asked for, so this loops until the buffer is full
            ' or the stream ends.
            Do While iTotalRead < iUncomprLength
                Dim iRead As Int32 = strmDecompress.Read(uncomprBytes, iTotalRead, iUncomprLength - iTotalRead)
                If iRead = 0 Then Exit Do
                iTotalRead += iRead
            Loop
            strmDecompress.Dispose()
            strembuffer.Dispose()
            Return uncomprBytes
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
