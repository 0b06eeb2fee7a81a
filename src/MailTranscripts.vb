' Copies a stored transcript into a temporary .html file when the form loads, then emails it by
' posting that copy as a multipart upload to the site's sendTranscriptsEmail script. The Send
' click checks the inputs, locks the controls and hands the recipient, subject and message to a
' BackgroundWorker as an object array. The worker builds and sends the request and stores the
' server's reply in dataST. The completion handler then shows that reply, deletes the temporary
' copy and closes the form. destfilename is set in Load and read by both the worker and the
' completion handler, and the form cannot close while the worker is busy.
Imports System.Management
Imports System.IO
Imports System.Text
Imports System.Net

Public Class MailTranscripts
    ''' <summary>
    ''' File name of the transcript under the Transcipts folder; the text before its first
    ''' underscore is used in the event log entry.
    ''' </summary>
    Private primary As String
    Private viewnewfile As String = ""
    Private destfilename As String = ""
    ''' <summary>
    ''' Written by the worker thread and read in RunWorkerCompleted, which is raised only after
    ''' DoWork has returned.
    ''' </summary>
    Private dataST As String = ""
    Public Sub New(ByVal _primary As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        primary = _primary
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub mailTranscripts_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The paths are set only when the transcript exists. An old temp copy is deleted first
        ' because File.Copy without overwrite throws if the target already exists.
        If System.IO.File.Exists(op_path + "\Transcipts\" + primary) Then
            viewnewfile = op_path + "\Transcipts\" + primary
            destfilename = op_path + "\Temp\" + primary + ".html"
            If System.IO.File.Exists(destfilename) Then
                System.IO.File.Delete(destfilename)
            End If
            System.IO.File.Copy(viewnewfile, destfilename)
        End If

        txtsubject.Text = "Visitor transcripts sent by " + oName
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        ' The offline check runs before any validation, so no field messages appear while offline.
        If internetCurrentStatus = False Then
            DisplayMessage(accessDenied, System.Windows.Forms.MessageBoxIcon.Error)
            Return
        End If

        Control.CheckForIllegalCrossThreadCalls = True
        Dim ErrMSG As String
        ' Checks run in this order: blank address, address format, then blank subject. The first
        ' failure shows its message, focuses that field and stops. The additional message may be
        ' empty.
        If Trim(txttrans.Text) = "" Then
            ErrMSG = "Email address can not blank"
            DisplayMessage(ErrMSG, System.Windows.Forms.MessageBoxIcon.Error)
            txttrans.Focus()
            Exit Sub
        ElseIf EmailAddressCheck(txttrans.Text) = False Then
            ErrMSG = "Please enter valid email address"
            DisplayMessage(ErrMSG, System.Windows.Forms.MessageBoxIcon.Error)
            txttrans.Focus()
            Exit Sub
        ElseIf Trim(txtsubject.Text) = "" Then
            ErrMSG = "Subject field can not blank"
            DisplayMessage(ErrMSG, System.Windows.Forms.MessageBoxIcon.Error)
            txtsubject.Focus()
            Exit Sub
        End If

        ' These controls stay disabled until RunWorkerCompleted re-enables them on both its error
        ' and success paths.
        txttrans.Enabled = False
        txtsubject.Enabled = False
        txtaddtional.Enabled = False
        btnSend.Enabled = False
        PictureBox1.Visible = True

        ' RunWorkerAsync throws InvalidOperationException if the worker is already running, so a
        ' busy worker makes this click do nothing.
        If sendTransEmail.IsBusy <> True Then
            ' The texts are read here on the UI thread. The worker reads slots 0, 1 and 2 as
            ' address, subject and message, so this order must match.
            sendTransEmail.RunWorkerAsync(New Object() {txttrans.Text, txtsubject.Text, txtaddtional.Text})
        End If
    End Sub

    Private Sub sendTransEmail_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles sendTransEmail.DoWork
        Dim arg As Object() = e.Argument
        Dim sb As StringBuilder
        ' The form values travel in the query string, each escaped with EscapeDataString. The file
        ' goes in the body.
        Dim url As String = siteurl + "console/server/sendTranscriptsEmail.php?mid=" + m_id + "&adminid=" + Uri.EscapeDataString(oName) + "&mailto=" + Uri.EscapeDataString(CStr(arg(0))) + "&subject=" + Uri.EscapeDataString(CStr(arg(1))) + "&message=" + Uri.EscapeDataString(CStr(arg(2)))
        Dim boundary As String = Path.GetRandomFileName()
        Dim header As Byte() = Nothing
        Dim fileContent() As Byte = Nothing

        sb = New StringBuilder()
        sb.AppendLine("--" + boundary)
        sb.Append("Content-Disposition: form-data; name=""uploaded_file"";")
        sb.AppendFormat("filename=""{0}""", Path.GetFileName(destfilename))
        sb.AppendLine()
        sb.AppendLine("Content-Type: application/octet-stream")
        sb.AppendLine()

        header = Encoding.UTF8.GetBytes(sb.ToString())
        Dim footer As Byte() = Encoding.ASCII.GetBytes(vbCrLf & "--" & boundary & "--" & vbCrLf)
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
        request.ContentType = "multipart/form-data; boundary=" & boundary
        ' The length must equal the bytes written: for example, a 150-byte header, a 2000-byte
        ' file and a 20-byte footer give 2170.
        request.ContentLength = header.Length + (New System.IO.FileInfo(destfilename)).Length + footer.Length
        request.Method = "POST"

        ' The stream is closed in Finally so the connection is released even if a write throws.
        Dim requestStream As Stream = request.GetRequestStream()
        Try
            'write header
            requestStream.Write(header, 0, header.Length)
            fileContent = My.Computer.FileSystem.ReadAllBytes(destfilename)
            requestStream.Write(fileContent, 0, fileContent.Length)
            'write footer
            requestStream.Write(footer, 0, footer.Length)
        Finally
            requestStream.Close()
        End Try

        ' Get response
        Dim response As System.Net.HttpWebResponse = Nothing
        Dim sr As StreamReader = Nothing

        Try
            ' GetResponse throws a WebException on an error status. Any exception in DoWork
            ' reaches the completion handler as e.Error.
            response = DirectCast(request.GetResponse(), System.Net.HttpWebResponse)
            sr = New StreamReader(response.GetResponseStream())
            dataST = sr.ReadToEnd()
        Finally
            If sr IsNot Nothing Then
                sr.Close()
            End If
            If response IsNot Nothing Then
                response.Close()
            End If
        End Try

    End Sub

    Private Sub sendTransEmail_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles sendTransEmail.RunWorkerCompleted

        Try
            ' On failure the typed values are kept and the form stays open, so the user can retry.
            If e.Error IsNot Nothing Then
                WriteErrorMessage("", e.Error.Message, "sendTransEmail_RunWorkerCompleted")
                txttrans.Enabled = True
                txtsubject.Enabled = True
                txtaddtional.Enabled = True
                btnSend.Enabled = True
                PictureBox1.Visible = False
                DisplayMessage("Can not sent. Please try again", System.Windows.Forms.MessageBoxIcon.Information)
                Return
            End If
            ' For example, primary "42_visitor" gives "42" in the log text.
            Dim tmp_spl_array As String() = primary.Split("_"c)
            Dim ErrMSG As String = "Transcript " + tmp_spl_array(0) + " email to " + txttrans.Text
            WriteEventLog(ErrMSG, "logs_4")
            txttrans.Enabled = True
            txttrans.Text = ""

            txtsubject.Enabled = True
            txtsubject.Text = ""

            txtaddtional.Enabled = True
            txtaddtional.Text = ""

            btnSend.Enabled = True
            PictureBox1.Visible = False

            ' An empty reply or one made of a single space is replaced with the generic failure
            ' text.
            If dataST = "" Or dataST = " " Then
                dataST = "Can not sent. Please try again"
            End If
            DisplayMessage(dataST, System.Windows.Forms.MessageBoxIcon.Information)

            ' IsBusy is already False when this event is raised, so FormClosing lets this Close go
            ' through.
            If System.IO.File.Exists(destfilename) Then
                System.IO.File.Delete(destfilename)
            End If
            Close()
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "sendTransEmail_RunWorkerCompleted")
        End Try

    End Sub

    Private Sub mailTranscripts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close keeps the form alive until the completion handler has touched its
        ' controls.
        If sendTransEmail.IsBusy = True Then
            e.Cancel = True
        End If
    End Sub

    Private Sub EditBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles txttrans.KeyDown
        ' Ctrl+Backspace is dropped so it produces no character here; the subject and message
        ' boxes do the same.
        If e.KeyCode = Keys.Back And e.Control Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub EditBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtsubject.KeyDown
        If e.KeyCode = Keys.Back And e.Control Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub EditBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles txtaddtional.KeyDown
        If e.KeyCode = Keys.Back And e.Control Then
            e.SuppressKeyPress = True
        End If
    End Sub


End Class
