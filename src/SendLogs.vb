''' <summary>
''' Zips every file in an error-report folder and uploads the archive as a multipart POST on a
''' background worker, then shows the server's reply and closes the form. The button click builds
''' the zip and starts the worker. DoWork reads the zip path from filetoupload and stores the
''' response text in dataUp. RunWorkerCompleted deletes the zip, hides the busy picture and displays
''' dataUp. These two fields are the only state passed between the click and the worker, so
''' filetoupload must be set before RunWorkerAsync.
''' </summary>
Public Class SendLogs
    ''' <summary>
    ''' Server response body, written by the worker and shown on completion; it keeps its previous
    ''' value if the upload throws.
    ''' </summary>
    Dim dataUp As String = "" 'Upload data
    ''' <summary>
    ''' Path of the zip built on click, read by the worker and deleted once it finishes.
    ''' </summary>
    Dim filetoupload As String = "" 'filename to upload

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)

        'Added to Support Themes
        Chat.VSManager.AddControl(Me, True)

    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)

        MyBase.OnClosed(e)

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendLog.Click

        'Zip and Send 
        Dim files1() As String
        Dim dirs As String
        Dim zip1 As Ionic.Zip.ZipFile
        ' Directory.GetFiles lists only top-level files here and throws if the Errors folder does
        ' not exist.
        dirs = tempPath & "\" & folder & "\" & mName & "\" & oName & "\Errors"
        files1 = System.IO.Directory.GetFiles(dirs)
        If files1.Length = 0 Then
            DisplayMessage("No report found.", MessageBoxIcon.Error)
            Exit Sub
        Else
            ' The archive is written one level above Errors, so it is never among the zipped
            ' files; for example, mName "A" and oName "B" give "A_B_error.zip".
            filetoupload = tempPath & "\" & folder & "\" & mName & "_" & oName & "_error.zip"

            ' A click during a running upload is ignored before the zip is rebuilt, so the file
            ' being sent is not overwritten.
            If uploaddata.IsBusy Then Exit Sub
            zip1 = New Ionic.Zip.ZipFile
            zip1.AddFiles(files1, "files")
            zip1.Save(filetoupload)
            uploaddata.RunWorkerAsync()

            PictureBox1.Visible = True
        End If

    End Sub

    Private Sub uploaddata_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles uploaddata.DoWork
        Try
            ' Both values are escaped so spaces or ampersands cannot break the query string.
            Dim requestUri As String = siteurl & "console/server/SendLogs.php?account=" & Uri.EscapeDataString(mName) & "&operator=" & Uri.EscapeDataString(oName)

            ' A random name serves as the multipart boundary string.
            Dim rand As String = System.IO.Path.GetRandomFileName()
            Dim sb As New System.Text.StringBuilder()
            sb.AppendLine(String.Concat("--", rand))
            sb.Append("Content-Disposition: form-data; name=""uploaded_file"";")
            sb.AppendFormat("filename=""{0}""", System.IO.Path.GetFileName(filetoupload))
            sb.AppendLine()
            sb.AppendLine("Content-Type: application/octet-stream")
            sb.AppendLine()
            Dim postHeader As Byte() = System.Text.Encoding.UTF8.GetBytes(sb.ToString())
            Dim boundary As Byte() = System.Text.Encoding.ASCII.GetBytes(String.Concat(vbCrLf & "--", rand, "--" & vbCrLf))

            'create request
            Dim req As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(requestUri), System.Net.HttpWebRequest)
            req.ContentType = String.Concat("multipart/form-data; boundary=", rand)
            ' This must equal the three writes below exactly, e.g. a 150-byte header, a 2048-byte
            ' file and a 20-byte closing boundary give 2218.
            req.ContentLength = postHeader.Length + New System.IO.FileInfo(filetoupload).Length + boundary.Length
            req.Method = "POST"

            'send data
            Using rs As System.IO.Stream = req.GetRequestStream()
                rs.Write(postHeader, 0, postHeader.Length)
                Dim file As Byte() = My.Computer.FileSystem.ReadAllBytes(filetoupload)
                rs.Write(file, 0, file.Length)
                rs.Write(boundary, 0, boundary.Length)
                rs.Close()
            End Using

            Dim response As System.Net.HttpWebResponse = Nothing
            Dim reader As System.IO.StreamReader = Nothing

            'get response
            Try
                response = DirectCast(req.GetResponse(), System.Net.HttpWebResponse)
                reader = New System.IO.StreamReader(response.GetResponseStream())

                dataUp = reader.ReadToEnd()
            Finally
                If reader IsNot Nothing Then
                    reader.Close()
                End If
                If response IsNot Nothing Then
                    response.Close()
                End If
            End Try

        Catch ex As Exception
            DisplayMessage(ex.Message, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub uploaddata_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles uploaddata.RunWorkerCompleted

        ' The zip is removed whether or not the upload succeeded.
        If System.IO.File.Exists(filetoupload) Then
            System.IO.File.Delete(filetoupload)
        End If

        PictureBox1.Visible = False

        DisplayMessage(dataUp, MessageBoxIcon.Information)
        Me.Close()
        Me.Dispose()
    End Sub
End Class
