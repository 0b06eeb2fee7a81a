' Lets the user replace their profile image either by uploading a local .jpg or .gif file or by
' sending an image URL to the server, each on its own BackgroundWorker. The browse button checks
' the chosen file and puts its path in txtimagecomputer. The upload button then starts UploadPI,
' which posts the file bytes as multipart form data. The URL button checks the extension and
' starts UpdatePI, which posts the link as form fields. Both workers leave the server reply in the
' shared dataUI field, and the matching completion handler uses it to decide success, store it in
' My.Settings.OpImage, swap the cached image file and close the form.
Imports System.Xml
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Web

Public Class ChangeProfileImage
    ''' <summary>
    ''' Written on a worker thread and read only in the completion handlers. The file path treats
    ''' "0" as failure, while the URL path treats an empty string as failure.
    ''' </summary>
    Dim dataUI As String = "" 'result from server

    Public Sub New()


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' MyBase.OnLoad raises the Load event, so ChangeProfileImage_Load has already set the hint
    ''' texts before the form is handed to Chat.VSManager.AddControl.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)

        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)

    End Sub


    Protected Overrides Sub OnClosed(ByVal e As EventArgs)


        MyBase.OnClosed(e)

    End Sub


    Private Sub ChangeProfileImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Gray hint text. The upload button relies on File.Exists being false for this text, so an
        ' untouched box is reported as no image selected.
        txtimagecomputer.Text = "only .jpg or .gif files are allowed."
        txtimagecomputer.ForeColor = Color.DarkGray


        txtimageUrl.Text = "please enter the url of your image."
        txtimageUrl.ForeColor = Color.DarkGray

    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComImage.Click

        If common.internetCurrentStatus = False Then
            common.DisplayMessage(common.accessDenied, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim openFileDialog1 As New OpenFileDialog
        openFileDialog1.Title = "Select file to Upload"
        openFileDialog1.Filter = "JPG Files (*.jpg)|*.jpg|GIF Files (*.gif)|*.gif"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim sTempPath As String = System.IO.Path.GetTempPath
            Dim filename As String = openFileDialog1.FileName
            Dim file As New IO.FileInfo(openFileDialog1.FileName)

            ' max size 1 mb i.e. 1024 Kb
            Dim size As Long = file.Length
            ' The division yields a Double that is rounded into the Long; for example, 1,100,000
            ' bytes / 1024 ≈ 1074.2 becomes 1074 KB, which is over 1024 and is rejected.
            Dim sizeInKB As Long = size / 1024
            Dim fileExtension As String = file.Extension

            ' Substring test on the lowercased extension, so .JPG and .Gif pass as well as .jpg
            ' and .gif.
            If fileExtension.ToLower().Contains("jpg") Or fileExtension.ToLower().Contains("gif") Then
                If sizeInKB > 1024 Then
                    common.DisplayMessage("Upload Image - " + file.Name + " (" + sizeInKB.ToString + " KB)" + vbNewLine + "The image size is greater than 1024 KB. Please choose another image to upload.", MessageBoxIcon.Error)
                    Exit Sub
                Else
                    ' The text box only receives a path that passed both the type and the size
                    ' checks.
                    txtimagecomputer.Text = filename
                End If
            Else
                common.DisplayMessage("File type '" + fileExtension + "' does not allow to uplaod. Please choose either .jpg or .gif file to upload.", MessageBoxIcon.Error)
                Exit Sub

            End If

        End If


    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnuploadComp.Click
        If UpdatePI.IsBusy = True Then
            Exit Sub
        End If
        If common.internetCurrentStatus = False Then
            common.DisplayMessage(common.accessDenied, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim selectedImage As String = txtimagecomputer.Text


        ' Checked again at upload time, which also rejects the hint text and any file removed
        ' since it was chosen.
        If System.IO.File.Exists(selectedImage) = False Then
            common.DisplayMessage("Please select image to upload", MessageBoxIcon.Error)
            Exit Sub
        End If


        PictureBox1.Visible = True
        CheckForIllegalCrossThreadCalls = False
        ' The path reaches the worker as e.Argument instead of being read from the control on the
        ' worker thread.
        If Me.UploadPI.IsBusy <> True Then
            'Start the asynchronous operation.
            Me.UploadPI.RunWorkerAsync(selectedImage)
        End If

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnuploadUrl.Click
        If UploadPI.IsBusy = True Then
            Exit Sub
        End If
        If common.internetCurrentStatus = False Then
            common.DisplayMessage(common.accessDenied, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim fileExtension As String = Path.GetExtension(txtimageUrl.Text)
        ' Case-sensitive check: "photo.jpg" gives ".jpg" and passes, but "photo.JPG" is rejected.
        If fileExtension.Contains("jpg") OrElse fileExtension.Contains("gif") Then

            PictureBox2.Visible = True
            CheckForIllegalCrossThreadCalls = False
            If Me.UpdatePI.IsBusy <> True Then
                'Start the asynchronous operation.
                Me.UpdatePI.RunWorkerAsync()
            End If

        Else
            common.DisplayMessage("Please enter a valid image url. Image should be .jpg or .gif", MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    Private Sub UploadPI_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UploadPI.DoWork
        Dim imagePath As String = CStr(e.Argument)
        ' The member id and admin name are URL-encoded into the query string; only the file goes
        ' in the body.
        Dim target As String = common.siteurl + "console/server/uploadProfileImageNew.php?mid=" + HttpUtility.UrlEncode(common.m_id) + "&adminid=" + HttpUtility.UrlEncode(common.oName)
        ' A random file name serves as the multipart boundary that separates the part from the
        ' rest of the body.
        Dim boundary As String = System.IO.Path.GetRandomFileName()
        Dim fileContents As Byte()
        Dim boundaryBytes As Byte()

        ' Part header: opening boundary line, Content-Disposition naming the field uploaded_file
        ' with the file's own name, content type, then the blank line that ends the headers before
        ' the raw bytes.
        Dim sb As StringBuilder = New StringBuilder
        sb.AppendLine(String.Concat("--", boundary))
        sb.Append("Content-Disposition: form-data; name=""uploaded_file"";")
        sb.AppendFormat("filename=""{0}""", Path.GetFileName(imagePath))
        sb.AppendLine()
        sb.AppendLine("Content-Type: application/octet-stream")
        sb.AppendLine()

        Dim headerBytes As Object
        headerBytes = Encoding.UTF8.GetBytes(sb.ToString())
        ' Closing delimiter. The leading CRLF ends the file data, and the trailing "--" marks the
        ' end of the multipart body.
        boundaryBytes = Encoding.ASCII.GetBytes(vbCrLf & "--" & boundary & "--" & vbCrLf)

        Try

            Dim req As HttpWebRequest = WebRequest.Create(target)
            req.ContentType = "multipart/form-data; boundary=" & boundary


            ' Must equal exactly the bytes written below (header + file + closing boundary). The
            ' file length read here and the array from ReadAllBytes must agree, or the write to
            ' the request stream fails.
            req.ContentLength = headerBytes.Length + New IO.FileInfo(imagePath).Length + boundaryBytes.Length
            req.Method = "POST"

            ' Disposing the request stream completes the body before GetResponse is called.
            Using requestStream As Stream = req.GetRequestStream()

            requestStream.Write(headerBytes, 0, headerBytes.Length)
            fileContents = My.Computer.FileSystem.ReadAllBytes(imagePath)

            requestStream.Write(fileContents, 0, fileContents.Length)
            requestStream.Write(boundaryBytes, 0, boundaryBytes.Length)
            End Using

            Dim resp As HttpWebResponse = Nothing
            Dim sr As StreamReader = Nothing

            resp = req.GetResponse()

            sr = New StreamReader(resp.GetResponseStream)
            ' save value to dataUI so that the result send to userid can be retrived
            dataUI = sr.ReadToEnd
            sr.Close()

        Catch ex As WebException
            ' Only WebException is caught here. "0" is the failure marker that
            ' UploadPI_RunWorkerCompleted checks.
            common.WriteExceptionMessage(ex.Status, ex.Message, "UpdatePI_DoWork")
            dataUI = "0"
            Exit Sub

        End Try

    End Sub

    Private Sub UploadPI_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UploadPI.RunWorkerCompleted

        Try
            PictureBox1.Visible = False

            ' Any reply other than "0", including an empty one, counts as success and is stored as
            ' the image setting.
            If dataUI <> "0" Then


                My.Settings.OpImage = dataUI

                ' If a new copy waits at the temp path, the old file is marked temporary, deleted,
                ' replaced by a copy of the temp file, and the temp file is removed. If any step
                ' throws, the catch below only logs it and the form stays open.
                If IO.File.Exists(common.op_image_path_temp) Then
                    File.SetAttributes(common.op_image_path, FileAttributes.Temporary)
                    Kill(common.op_image_path)
                    File.Copy(common.op_image_path_temp, common.op_image_path)
                    File.Delete(common.op_image_path_temp)
                End If

                Me.Close()
            Else
                common.DisplayMessage("Failed: Please try again.", MessageBoxIcon.Error)
                Me.Close()
            End If

        Catch ex As Exception
            common.WriteExceptionMessage("", ex.Message, "UpdatePI_RunWorkerCompleted")

        End Try

    End Sub

    Private Sub UpdatePI_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UpdatePI.DoWork
        ' Sends m_id, oName and the typed link as URL-encoded form fields, so the server fetches
        ' the image itself.
        Dim uri As New System.Uri(common.siteurl + "console/server/updateProfileImageNew.php")
        Dim myHttpWebRequest As HttpWebRequest = CType(WebRequest.Create(uri), HttpWebRequest)
        myHttpWebRequest.Method = "POST"
        myHttpWebRequest.ContentType = "application/x-www-form-urlencoded"
        myHttpWebRequest.KeepAlive = False

        Dim sb As New Text.StringBuilder()

        '' add an m_id to input
        sb.Append("m_id=" + HttpUtility.UrlEncode(common.m_id))
        ' add an admin name to input
        sb.Append("&oName=" + HttpUtility.UrlEncode(common.oName))
        ' add the image link to input
        sb.Append("&uploadlink=" + HttpUtility.UrlEncode(txtimageUrl.Text))

        Dim outFromClient As Byte() = System.Text.Encoding.UTF8.GetBytes(sb.ToString())
        ' Uses the byte count of the encoded body, which is what the request stream will receive.
        myHttpWebRequest.ContentLength = CType(outFromClient.Length, Long)
        Dim newStream As Stream = Nothing

        Try
            newStream = myHttpWebRequest.GetRequestStream()
            newStream.Write(outFromClient, 0, outFromClient.Length)


        Catch innerEx As Exception
            common.WriteExceptionMessage("", innerEx.Message, "UpdatePI_DoWork - 0")
            ' Returns without touching dataUI, so the completion handler sees whatever value
            ' dataUI held before.
            Exit Sub
        Finally
            ' Close the Stream object.
            If newStream IsNot Nothing Then
                newStream.Close()
            End If
        End Try
        Dim response As HttpWebResponse
        response = Nothing

        Try
            ' Each caught exception below leaves dataUI unchanged. The response is released in
            ' Finally whether or not reading succeeds.
            response = DirectCast(myHttpWebRequest.GetResponse(), HttpWebResponse)
            Dim sr As StreamReader = New StreamReader(response.GetResponseStream())
            ' save value to dataUI so that the result send to userid can be retrived
            dataUI = sr.ReadToEnd()
            sr.Close()

        Catch ex As XmlException
            common.WriteExceptionMessage("", ex.Message, "UpdatePI_DoWork - xml")
        Catch wex As WebException
            common.WriteExceptionMessage(wex.Status, wex.Message, "UpdatePI_DoWork - 1")
        Catch oex As System.InvalidOperationException
            common.WriteExceptionMessage(oex.Source, oex.Message, "UpdatePI_DoWork - 2")
        Finally

            ' Release the HttpWebResponse resource.
            If response IsNot Nothing Then
                response.Close()
            End If
        End Try
    End Sub

    Private Sub UpdatePI_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UpdatePI.RunWorkerCompleted
        Try
            PictureBox2.Visible = False
            ' Any non-empty reply counts as success, and the same file swap as the upload path
            ' follows.
            If dataUI <> "" Then

                My.Settings.OpImage = dataUI

                If IO.File.Exists(common.op_image_path_temp) Then
                    File.SetAttributes(common.op_image_path, FileAttributes.Temporary)
                    Kill(common.op_image_path)
                    File.Copy(common.op_image_path_temp, common.op_image_path)
                    File.Delete(common.op_image_path_temp)
                End If

                Me.Close()

            Else
                common.DisplayMessage("Failed: Please try again.", MessageBoxIcon.Error)
                Me.Close()
            End If
        Catch ex As Exception
            common.WriteExceptionMessage("", ex.Message, "UpdatePI_RunWorkerCompleted")
        End Try


    End Sub


    Private Sub EditBox2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtimageUrl.GotFocus
        ' Clears the box only while it still holds the exact hint text, so a real URL is never
        ' erased on focus.
        If txtimageUrl.Text = "please enter the url of your image." Then
            txtimageUrl.Text = ""
        End If

    End Sub

    Private Sub EditBox2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtimageUrl.LostFocus

        ' Restores the gray hint when the box is left empty.
        If txtimageUrl.Text = "" Then
            txtimageUrl.Text = "please enter the url of your image."
        End If
    End Sub

    Private Sub EditBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtimagecomputer.KeyDown
        ' Ctrl+Backspace is suppressed so that key press never reaches the text box.
        If e.KeyCode = Keys.Back And e.Control Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub EditBox2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtimageUrl.KeyDown

        ' Same Ctrl+Backspace suppression for the URL box.
        If e.KeyCode = Keys.Back And e.Control Then
            e.SuppressKeyPress = True
        End If

    End Sub

End Class
