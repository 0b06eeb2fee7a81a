Imports System.ComponentModel
Imports System.IO.Compression
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Web.HttpUtility
Imports Ionic.Zip

''' <summary>
''' Shows one day's chat between the current operator (oName) and a second operator, and lets the
''' user print it, export it, email it or delete it. viewThread reads the matching rows from the
''' local SQL CE "operators" table and writes one styled div per message into the embedded browser,
''' and the export and email handlers rebuild the same markup from a near-identical query. Emailing
''' writes the markup to a temporary HTML file whose path is kept in newfilename, and the sendThread
''' worker uploads that file as a multipart POST. The completion handler then deletes the file and
''' shows the server reply kept in dataST, and closing is blocked while the worker runs.
''' </summary>
Public Class ViewOPChatThread
    ''' <summary>
    ''' The other party in the conversation; each query matches it as either sender or receiver,
    ''' paired with oName.
    ''' </summary>
    Dim opto As String = ""
    ''' <summary>
    ''' The day value exactly as passed in; it is compared directly with the "dated" column, and
    ''' slashes are swapped for dashes only when it is used in file names.
    ''' </summary>
    Dim dated As String = ""
    ''' <summary>
    ''' Response body from the upload, written on the worker thread and read only after the worker
    ''' completes.
    ''' </summary>
    Dim dataST As String = ""
    Dim op_filename As String = ""
    ''' <summary>
    ''' Path of the temporary HTML file, set by the send handler before the worker starts and read
    ''' by both the worker and the completion handler.
    ''' </summary>
    Dim newfilename As String = ""
    ''' <summary>
    ''' Browser document that viewThread writes message markup into, one div per message.
    ''' </summary>
    Private docs As HtmlDocument
    ''' <summary>
    ''' Inline CSS for each message div, which gives each message a dashed bottom border.
    ''' </summary>
    Private Const style1 As String = "line-height: 18px; margin: 0 0 5px; padding: 0 0 5px; border-bottom: 1px dashed #666666;"
    Private Const STR_Br As String = ""
    Private pattern As New Regex("[^a-zA-Z0-9]")

    ''' <summary>
    ''' Both values must be set here, before Load runs, because Load and every query depend on them.
    ''' </summary>
    Public Sub New(ByVal _opto As String, ByVal _dated As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        opto = _opto
        dated = _dated
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub ViewOPChatThread_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = opto
        TextBox2.Text = dated
        Me.Text &= " with - '" & opto & "' on (" & dated & ")"
        ' Slashes are swapped for dashes so the name holds no path separators; for example, a
        ' dated value of "1/2/3" becomes "1-2-3".
        op_filename = oName & "_" & opto & "_" & dated
        op_filename = op_filename.Replace("/", "-")
        ' The email panel starts disabled at the full browser height of 384; the email button
        ' toggles between this state and 264.
        Panel1.Enabled = False
        webbOPThread.Size = New Size(webbOPThread.Width, "384")
        ' Loading a blank page gives the control a document to hold, and the empty Write opens it
        ' so that viewThread's later Write calls add to it.
        webbOPThread.Navigate("about:blank")
        docs = webbOPThread.Document
        docs.Write(String.Empty)
        viewThread()
    End Sub

    ''' <summary>
    ''' Streams each message row straight into the browser document in id order, so messages appear
    ''' in the order they were stored.
    ''' </summary>
    Private Sub viewThread()
        Dim con1 As New SqlServerCe.SqlCeConnection(connString)
        Dim cmd1 As SqlServerCe.SqlCeCommand
        Dim sqlStr As String
        Dim dr1 As SqlServerCe.SqlCeDataReader
        Dim uname1, uname2, body1, dated1, timed1, sendfrom1, gname1 As String
        con1.Open()
        ' The OR makes the match work in both directions, so messages sent either way between the
        ' two operators on that day are returned. This query has one more column than the export
        ' and email queries, so the indexes below are shifted by one compared with theirs.
        sqlStr = "SELECT id, opfrom, opto, message, dated, timed, sendfrom, opfromfullname FROM operators where ((opfrom = @oname and opto = @opto) OR (opfrom = @opto and opto = @oname)) and dated = @dated group by message, opfrom, opto, dated, id, timed, sendfrom, opfromfullname order by id asc"
        cmd1 = New SqlServerCe.SqlCeCommand(sqlStr, con1)
        cmd1.Parameters.AddWithValue("@oname", oName)
        cmd1.Parameters.AddWithValue("@opto", opto)
        cmd1.Parameters.AddWithValue("@dated", dated)
        dr1 = cmd1.ExecuteReader
        Dim content1 As String = ""
        Dim user1 As String = ""
        Do While dr1.Read
            uname1 = dr1.GetString(1)
            uname2 = dr1.GetString(2)
            body1 = dr1.GetString(3)
            ' Column 5 is the "timed" column, despite the variable name; it is the value formatted
            ' as the timestamp.
            dated1 = dr1.GetString(5)
            ' Column 6 is "sendfrom" and column 7 is "opfromfullname", so the label uses the full
            ' name when it is present and falls back to sendfrom when it is empty.
            timed1 = dr1.GetString(6)
            sendfrom1 = dr1.GetString(7)
            gname1 = ""
            dated1 = " <font face='Arial' color='Gray' size='1'>[" & common.ReadUnixTimestamp(dated1) & "]</font> "
            body1 = common.MakeLink(body1)
            body1 = common.processEmotImg(body1)
            ' The sender label is HTML-encoded, while the body is not, so that markup added by
            ' MakeLink and processEmotImg stays active.
            gname1 = "<font face='Arial' color='Black' size='2'><b>" & HtmlEncode(CStr(IIf(sendfrom1 <> "", sendfrom1, timed1))) & ": </b></font>"
            ' VB strings have no escape sequences, so "\\" is two literal backslashes and "\t" is
            ' a backslash followed by t, not a tab. For example, "a  b" followed by a line feed
            ' and "c" becomes "a&nbsp;&nbsp;b<br>c".
            body1 = body1.Replace("\\", "\")
            body1 = body1.Replace("  ", "&nbsp;&nbsp;")
            body1 = body1.Replace("" & vbLf & "", "<br>")
            body1 = body1.Replace("\t", "&nbsp;&nbsp;")
            user1 = dated1 & "<font face='Arial' color='Blue' size='2'>" & body1 & "</font>"
            content1 = "<div style='" & style1 & "'>" + gname1 + user1 + "</div>"
            docs.Write(content1)
        Loop
        dr1.Close()
        con1.Close()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        webbOPThread.ShowPrintPreviewDialog()
    End Sub

    ''' <summary>
    ''' Runs the query again instead of reading the browser, so the output can be plain text or
    ''' HTML, depending on the filter the user picks.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim fold1 As New SaveFileDialog
        Dim extname1 As String = ""
        fold1.Filter = "txt files (*.txt)|*.txt|html files (*.html)|*.html"
        ' HTML is the default; the chosen FilterIndex after the dialog closes decides the format,
        ' whatever extension the user types.
        fold1.FilterIndex = 2
        fold1.RestoreDirectory = True
        If fold1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim myStream As Stream
            ' The file is opened before the query runs, and the StreamWriter below closes this
            ' stream when it is disposed.
            myStream = fold1.OpenFile()
            If fold1.FilterIndex = 1 Then
                extname1 = "txt"
            Else
                extname1 = "html"
            End If
            Dim newStr As String = ""
            Dim con1 As New SqlServerCe.SqlCeConnection(connString)
            Dim cmd1 As SqlServerCe.SqlCeCommand
            Dim sqlStr As String
            Dim dr1 As SqlServerCe.SqlCeDataReader
            Dim uname1, uname2, body1, dated1, timed1, sendfrom1, gname1 As String
            con1.Open()
            sqlStr = "SELECT id, opfrom, opto, message, dated, timed, sendfrom FROM operators where ((opfrom = @oname and opto = @opto) OR (opfrom = @opto and opto = @oname)) and dated = @dated group by message, opfrom, opto, dated, id, timed, sendfrom order by id asc"
            cmd1 = New SqlServerCe.SqlCeCommand(sqlStr, con1)
            cmd1.Parameters.AddWithValue("@oname", oName)
            cmd1.Parameters.AddWithValue("@opto", opto)
            cmd1.Parameters.AddWithValue("@dated", dated)
            dr1 = cmd1.ExecuteReader
            Do While dr1.Read
                uname1 = dr1.GetString(1)
                uname2 = dr1.GetString(2)
                body1 = dr1.GetString(3)
                ' Columns are shifted by one compared with viewThread, because opfromfullname is
                ' not selected: index 5 is "timed" and index 6 is "sendfrom".
                dated1 = dr1.GetString(5)
                sendfrom1 = dr1.GetString(6)
                gname1 = ""
                dated1 = " <font face='Arial' color='Gray' size='1'>[" & common.ReadUnixTimestamp(dated1) & "]</font> "
                ' Links are only built for HTML output, because the text branch would strip their
                ' markup anyway.
                If extname1 = "html" Then
                    body1 = common.MakeLink(body1)
                End If
                body1 = common.processEmotImg(body1)
                If extname1 = "html" Then
                    gname1 = "<font face='Arial' color='Black' size='2'><b>" & HtmlEncode(sendfrom1) & ": </b></font>"
                Else
                    gname1 = sendfrom1 & ": "
                End If
                body1 = body1.Replace("\\", "\")
                body1 = body1.Replace("  ", "&nbsp;&nbsp;")
                body1 = body1.Replace("" & vbLf & "", "<br>")
                body1 = body1.Replace("\t", "&nbsp;&nbsp;")
                ' The timestamp markup is put before the body here, before the branch, so that the
                ' text branch's HTML-to-text conversion also turns the timestamp into plain text.
                body1 = dated1 + body1
                If extname1 = "html" Then
                    ' The BLNK marker becomes a non-breaking space in HTML and is dropped in text.
                    body1 = body1.Replace("BLNK", "&nbsp;")
                    Dim user1 As String = "<font face='Arial' color='Blue' size='2'>" & body1 & "</font>"
                    newStr += "<div style='" & style1 & "'>" + gname1 + user1 + "</div>"
                Else
                    body1 = body1.Replace("BLNK", "")
                    body1 = common.ConvertHtmlToPlainText(body1)
                    ' In text output, each message is one line: "sender: [time] body".
                    newStr += gname1 + body1 + vbNewLine
                End If
            Loop
            dr1.Close()

            Using sw As New StreamWriter(myStream)
                sw.Write(newStr)
                sw.Close()
            End Using

            If myStream IsNot Nothing Then
                myStream.Close()
            End If
            con1.Close()
            common.DisplayMessage("Conversation has been successfully exported", MessageBoxIcon.Information)
        End If
    End Sub


    ''' <summary>
    ''' EditBox3 works as a hidden toggle flag: empty means the email panel is closed, and "1" means
    ''' it is open. The browser shrinks from 384 to 264, a difference of 120, to make room for the
    ''' panel.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        If EditBox3.Text = "" Then
            EditBox3.Text = "1"
        Else
            EditBox3.Text = ""
        End If

        If EditBox3.Text = "1" Then
            Panel1.Enabled = True
            webbOPThread.Size = New Size(webbOPThread.Width, "264")
        Else
            Panel1.Enabled = False
            webbOPThread.Size = New Size(webbOPThread.Width, "384")
        End If
    End Sub

    ''' <summary>
    ''' Deletes every row for this operator pair and day, in both directions. It then refreshes the
    ''' conversation list and the status before closing, and on any error it shows the message and
    ''' keeps the form open.
    ''' </summary>
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure want to remove selected conversation?", _
                                                      "Remove Operator Conversation", _
                                                      MessageBoxButtons.YesNo, _
                                                      MessageBoxIcon.Question) = _
                                                      Windows.Forms.DialogResult.Yes Then
            Try
                Dim con1 As New SqlServerCe.SqlCeConnection(connString)
                con1.Open()
                Dim sql1 As String = "delete from operators where ((opfrom = @oname and opto = @opto) OR (opfrom = @opto and opto = @oname)) and dated = @dated"
                Dim cmd1 As New SqlServerCe.SqlCeCommand(sql1, con1)
                cmd1.Parameters.AddWithValue("@oname", oName)
                cmd1.Parameters.AddWithValue("@opto", opto)
                cmd1.Parameters.AddWithValue("@dated", dated)
                cmd1.ExecuteNonQuery()
                con1.Close()
                OperatorConversation.loadConversations()
                common.updateOperatorStatus(opto, "", "1")
                Me.Close()
            Catch ex As Exception
                common.DisplayMessage(ex.Message, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Checks are made in order (connection, address present, address valid, subject present, no
    ''' '&amp;' or '#'), and only the first one that fails is reported.
    ''' </summary>
    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If internetCurrentStatus = False Then
            common.DisplayMessage(common.accessDenied, MessageBoxIcon.Error)
            Exit Sub
        ElseIf Trim(txtemailaddress.Text) = "" Then
            common.DisplayMessage("Email address can not blank", MessageBoxIcon.Error)
            txtemailaddress.Focus()
        ElseIf Not EmailAddressCheck(txtemailaddress.Text) Then
            common.DisplayMessage("Please enter valid email address", MessageBoxIcon.Error)
            txtemailaddress.Focus()
            Exit Sub
        ElseIf Trim(txtsubject.Text) = "" Then
            common.DisplayMessage("Subject field can not blank", MessageBoxIcon.Error)
            txtsubject.Focus()
        ElseIf txtsubject.Text.Contains("#") Or txtsubject.Text.Contains("&") Then
            common.DisplayMessage("Special characters '&' and '#' are not allowed in subject line", MessageBoxIcon.Error)
            txtsubject.Focus()
        Else
            Dim con1 As SqlServerCe.SqlCeConnection = Nothing
            Dim dr1 As SqlServerCe.SqlCeDataReader = Nothing
            Try
                Dim newstr As String = ""
                Dim cmd1 As SqlServerCe.SqlCeCommand
                Dim sqlstr As String
                Dim uname1, uname2, body1, dated1, timed1, gname1, sendfrom1 As String
                con1 = New SqlServerCe.SqlCeConnection(connString)
                con1.Open()
                ' This builds the same HTML as the export's HTML branch, except that BLNK markers
                ' are left in place.
                sqlstr = "SELECT id, opfrom, opto, message, dated, timed, sendfrom FROM operators where ((opfrom = @oname and opto = @opto) OR (opfrom = @opto and opto = @oname)) and dated = @dated group by message, opfrom, opto, dated, id, timed, sendfrom order by id asc"
                cmd1 = New SqlServerCe.SqlCeCommand(sqlstr, con1)
                cmd1.Parameters.AddWithValue("@oname", oName)
                cmd1.Parameters.AddWithValue("@opto", opto)
                cmd1.Parameters.AddWithValue("@dated", dated)
                dr1 = cmd1.ExecuteReader
                Do While dr1.Read
                    uname1 = dr1.GetString(1)
                    uname2 = dr1.GetString(2)
                    body1 = dr1.GetString(3)
                    dated1 = dr1.GetString(5)
                    sendfrom1 = dr1.GetString(6)
                    gname1 = ""
                    dated1 = " <font face='Arial' color='Gray' size='1'>[" & common.ReadUnixTimestamp(dated1) & "]</font> "
                    body1 = common.MakeLink(body1)
                    body1 = common.processEmotImg(body1)
                    gname1 = "<font face='Arial' color='Black' size='2'><b>" & HtmlEncode(sendfrom1) & ": </b></font>"
                    body1 = body1.Replace("\\", "\")
                    body1 = body1.Replace("  ", "&nbsp;&nbsp;")
                    body1 = body1.Replace("" & vbLf & "", "<br>")
                    body1 = body1.Replace("\t", "&nbsp;&nbsp;")
                    body1 = dated1 + body1

                    Dim user1 As String = "<font face='Arial' color='Blue' size='2'>" & body1 & "</font>"
                    newstr += "<div style='" & style1 & "'>" + gname1 + user1 + "</div>"
                Loop
                dr1.Close()

                Dim newdate As String = dated.Replace("/", "-")
                ' The temporary file name includes both operators and the day, with slashes
                ' already swapped for dashes, so the worker can send it under a readable name.
                newfilename = op_path + "\Temp\conversation_" & oName & "_" & opto & "_" & newdate & ".html"

                Using sw As New StreamWriter(newfilename)
                    sw.Write(newstr)
                    sw.Close()
                End Using

                con1.Close()

                ' The address and subject are passed as arguments, because the worker must not
                ' read the controls from its own thread.
                If Not sendThread.IsBusy Then sendThread.RunWorkerAsync(New Object() {txtemailaddress.Text, txtsubject.Text})
                ' The inputs are locked and the busy picture is shown until RunWorkerCompleted
                ' restores them.
                PictureBox1.Visible = True
                txtemailaddress.Enabled = False
                txtsubject.Enabled = False
                btnSend.Enabled = False
            Catch ex As Exception
                WriteExceptionMessage("", ex.Message, "Send Conversation")
            Finally
                ' The Finally covers the error path; on success the reader and connection are
                ' already closed, and calling Close on them again is allowed.
                If dr1 IsNot Nothing Then dr1.Close()
                If con1 IsNot Nothing Then con1.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on a background thread; any exception here reaches RunWorkerCompleted through e.Error.
    ''' </summary>
    Private Sub sendThread_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles sendThread.DoWork
        Dim args As Object() = e.Argument
        Dim uploadUrl As String = siteurl & "console/server/sendChatConversation.php?mid=" & m_id & "&adminid=" & UrlEncode(oName) & "&mailto=" & UrlEncode(CStr(args(0))) & "&subject=" & UrlEncode(CStr(args(1)))
        ' A random file name is used as the multipart boundary, so it is unlikely to appear inside
        ' the HTML body.
        Dim boundary As String = System.IO.Path.GetRandomFileName()
        Dim formDataBuilder As New Text.StringBuilder()
        formDataBuilder.AppendLine("--" & boundary)
        formDataBuilder.Append("Content-Disposition: form-data; name=""uploaded_file"";")
        formDataBuilder.AppendFormat("filename=""{0}""", System.IO.Path.GetFileName(newfilename))
        formDataBuilder.AppendLine()
        formDataBuilder.AppendLine("Content-Type: application/octet-stream")
        formDataBuilder.AppendLine()
        Dim formDataHeader As Byte() = System.Text.Encoding.UTF8.GetBytes(formDataBuilder.ToString())
        Dim formDataFooter As Byte() = System.Text.Encoding.ASCII.GetBytes(vbCrLf & "--" & boundary & "--" & vbCrLf)

        Dim req As System.Net.HttpWebRequest = CType(Net.WebRequest.Create(uploadUrl), System.Net.HttpWebRequest)
        req.ContentType = "multipart/form-data; boundary=" & boundary
        ' The length must equal the exact number of bytes written below; for example, a 150-byte
        ' header, a 2000-byte file and a 20-byte footer give 2170.
        req.ContentLength = formDataHeader.Length + (New System.IO.FileInfo(newfilename).Length) + formDataFooter.Length
        req.Method = "POST"
        Dim reqStream As System.IO.Stream = req.GetRequestStream()
        Try
            reqStream.Write(formDataHeader, 0, formDataHeader.Length)
            ' The file is read in full only after the header is written; its size must still match
            ' the FileInfo length used for ContentLength.
            Dim fileContent As Byte() = My.Computer.FileSystem.ReadAllBytes(newfilename)
            reqStream.Write(fileContent, 0, fileContent.Length)
            reqStream.Write(formDataFooter, 0, formDataFooter.Length)
        Finally
            reqStream.Close()
        End Try

        Dim webResp As System.Net.HttpWebResponse = Nothing
        Dim respStream As System.IO.StreamReader = Nothing

        Try
            webResp = req.GetResponse()
            respStream = New System.IO.StreamReader(webResp.GetResponseStream())
            ' The reply text is kept in dataST and shown to the user as the result message.
            dataST = respStream.ReadToEnd()
        Finally
            If respStream IsNot Nothing Then respStream.Close()
            If webResp IsNot Nothing Then webResp.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread; it resets the form, deletes the temporary file and shows either the
    ''' error or the server reply.
    ''' </summary>
    Private Sub sendThread_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles sendThread.RunWorkerCompleted
        Try
            PictureBox1.Visible = False
            txtemailaddress.Enabled = True
            txtsubject.Enabled = True
            btnSend.Enabled = True
            txtemailaddress.Text = ""
            txtsubject.Text = ""
            If IO.File.Exists(newfilename) Then IO.File.Delete(newfilename)
            If e.Error IsNot Nothing Then
                DisplayMessage(e.Error.Message, MessageBoxIcon.Error)
            Else
                DisplayMessage(dataST, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            WriteExceptionMessage("", ex.Message, "sendThread_RunWorkerCompleted")
        End Try
    End Sub

    ''' <summary>
    ''' Closing is refused while the upload runs, because the worker still needs newfilename and its
    ''' completion handler updates this form's controls.
    ''' </summary>
    Private Sub ViewOPChatThread_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If sendThread.IsBusy Then
            e.Cancel = True
        End If
    End Sub
End Class
