Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Sends a file to the visitor of one chat: the file is uploaded to the server, and a link to the
''' address the server answers with is queued in that chat as an operator line (CreateChat sends
''' its queue) and written into the chat transcript.
''' </summary>
Public Class SendFile

    ''' <summary>
    ''' Session id of the chat the file goes to. Chat sets it before ShowDialog.
    ''' </summary>
    Public set_current_snid As String = ""
    Dim dataSF As String = "" 'result from server: the file's address, or "0"

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim openFileDialog1 As New OpenFileDialog
        openFileDialog1.Title = "Select file to send"
        openFileDialog1.RestoreDirectory = True
        ' Cancel leaves the box as it was, so nothing is chosen and nothing sent.
        If openFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFile.Text = openFileDialog1.FileName
        End If
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If uploadBG.IsBusy = True Then
            Exit Sub
        End If
        If internetCurrentStatus = False Then
            DisplayMessage(accessDenied, MessageBoxIcon.Error)
            Exit Sub
        End If
        If File.Exists(txtFile.Text) = False Then
            DisplayMessage("Please select a file to send", MessageBoxIcon.Error)
            Exit Sub
        End If
        PictureBox1.Visible = True
        btnSend.Enabled = False
        btnBrowse.Enabled = False
        uploadBG.RunWorkerAsync(txtFile.Text)
    End Sub

    Private Sub uploadBG_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles uploadBG.DoWork
        Dim filetoupload As String = e.Argument
        dataSF = "0"
        Try
            Dim requestUri As String = siteurl & "console/server/uploadFile.php?mid=" & Uri.EscapeDataString(m_id) & "&adminid=" & Uri.EscapeDataString(oName)
            Dim rand As String = Path.GetRandomFileName()
            Dim sb As New StringBuilder()
            sb.AppendLine(String.Concat("--", rand))
            sb.Append("Content-Disposition: form-data; name=""uploaded_file"";")
            sb.AppendFormat("filename=""{0}""", Path.GetFileName(filetoupload))
            sb.AppendLine()
            sb.AppendLine("Content-Type: application/octet-stream")
            sb.AppendLine()
            Dim postHeader As Byte() = Encoding.UTF8.GetBytes(sb.ToString())
            Dim boundary As Byte() = Encoding.ASCII.GetBytes(String.Concat(vbCrLf & "--", rand, "--" & vbCrLf))
            Dim file As Byte() = My.Computer.FileSystem.ReadAllBytes(filetoupload)

            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(requestUri), HttpWebRequest)
            req.ContentType = String.Concat("multipart/form-data; boundary=", rand)
            req.ContentLength = postHeader.Length + file.Length + boundary.Length
            req.Method = "POST"

            Dim rs As Stream = req.GetRequestStream()
            rs.Write(postHeader, 0, postHeader.Length)
            rs.Write(file, 0, file.Length)
            rs.Write(boundary, 0, boundary.Length)
            rs.Close()

            Using response As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)
                Using reader As New StreamReader(response.GetResponseStream())
                    dataSF = reader.ReadToEnd().Trim()
                End Using
            End Using
        Catch ex As WebException
            WriteExceptionMessage(ex.Status, ex.Message, "uploadBG_DoWork")
        Catch ex As IOException
            WriteExceptionMessage("", ex.Message, "uploadBG_DoWork")
        End Try
        e.Result = filetoupload
    End Sub

    Private Sub uploadBG_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles uploadBG.RunWorkerCompleted
        PictureBox1.Visible = False
        btnSend.Enabled = True
        btnBrowse.Enabled = True
        If dataSF = "" OrElse dataSF = "0" Then
            DisplayMessage("Failed: Please try again.", MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim currentChatTab As CreateChat = Nothing
        For Each page As DevExpress.XtraTab.XtraTabPage In Chat.chattab.TabPages
            For Each c As Control In page.Controls
                If TypeOf c Is CreateChat AndAlso (c.Name = "chat" & set_current_snid OrElse CType(c, CreateChat).sidbox.Text = set_current_snid) Then
                    currentChatTab = c
                End If
            Next
        Next
        If currentChatTab Is Nothing Then
            DisplayMessage("The chat with this visitor has been closed. The file was not sent.", MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        ' The link is queued as one operator line, then written into the transcript the way
        ' Chat.sendNow writes the operator's own lines.
        Dim link As String = "File: <a href='" & dataSF & "' target='_blank'>" & System.Web.HttpUtility.HtmlEncode(Path.GetFileName(e.Result)) & "</a>"
        currentChatTab.qlist.Items.Add(link)
        ' The line is queued already, so a transcript that cannot be written is only logged.
        Try
            Dim op As String = ""
            If currentChatTab.lastmessage.Text <> "1" Then
                op = "<br><div style='margin-bottom: 5px;'><span style='border-bottom: 1px solid Blue;'><font face='Arial' color='Blue' size='2'><b>" & opFullName & ":</b></font></span></div>"
            End If
            Dim nd As String = " <font face='Arial' color='Gray' size='1'>" & "[" & Now().ToString(My.Settings.dateformat) & "]" & "</font> "
            currentChatTab.docs.write(op & "<div style='line-height: 18px;'><font face='Arial' color='Black' size='2'>" & nd & link & "</font></div>")
            currentChatTab.lastmessage.Text = "1"
            currentChatTab.webb.Document.Window.ScrollTo(0, 1000000)
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "uploadBG_RunWorkerCompleted")
        End Try
        Me.Close()
    End Sub

    Private Sub SendFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing waits for a running upload; its completion closes the window.
        If uploadBG.IsBusy = True Then
            e.Cancel = True
        End If
    End Sub

    Private Sub SendFile_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The default instance is shown again for the next file, so it starts empty.
        txtFile.Text = ""
    End Sub
End Class
