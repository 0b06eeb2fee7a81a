Imports System.Data.SqlServerCe
''' <summary>
''' One offline message from the local messages table. Opening it marks it read; the operator can
''' answer the visitor by e-mail through the server (addReply).
''' </summary>
Public Class OfflineMessageVisitor

    ''' <summary>
    ''' Id of the message row. The load query, the read update and the reply all use it.
    ''' </summary>
    Dim newid As Integer
    ''' <summary>
    ''' The visitor's name and e-mail come from the row and stay empty until the load finds the
    ''' message; the reply is addressed with them.
    ''' </summary>
    Dim vname As String = ""
    Dim vemail As String = ""
    ''' <summary>
    ''' The reply texts are copied from the controls on the UI thread before the worker starts,
    ''' because DoWork runs on another thread and reads these fields instead.
    ''' </summary>
    Dim replySubject As String = ""
    Dim replyText As String = ""
    ' The server's reply to addReply: "1" when sent, otherwise the reason; "" when the call failed.
    Dim dataRP As String = ""

    ''' <summary>
    ''' TextBox1 holds the id so the callers can find an open window for the same message.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        InitializeComponent()
        newid = id
        TextBox1.Text = id.ToString()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Reads the message by id, fills the labels and the reply subject, then marks the row read on
    ''' the same connection. If no row has that id, Send is disabled so no reply can go out for it.
    ''' </summary>
    Private Sub OfflineMessageVisitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim con As New SqlCeConnection(connString)
            con.Open()
            Dim cmd As New SqlCeCommand("SELECT * FROM messages where id = @id", con)
            cmd.Parameters.AddWithValue("@id", newid)
            Dim ds As New DataSet
            Dim adp As New SqlCeDataAdapter(cmd)
            adp.Fill(ds, "messages")
            If ds.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = ds.Tables(0).Rows(0)
                ' Stored text carries ";scol;" where an apostrophe belongs.
                Dim subject As String = dr("subject").ToString().Replace(";scol;", "'")
                vname = dr("name").ToString()
                vemail = dr("email").ToString()
                Me.Text = "Offline Message - " & vname
                lblFrom.Text = "From: " & vname & " <" & vemail & ">"
                lblSubject.Text = "Subject: " & subject
                lblDated.Text = "Date: " & dr("dated").ToString() & " " & dr("timed").ToString()
                ' The body is stored as HTML with the same apostrophe marker, so the marker is
                ' restored before the text is turned into plain text.
                txtMessage.Text = ConvertHtmlToPlainText(dr("message").ToString().Replace(";scol;", "'"))
                txtSubject.Text = "Re: " & subject
                ' Read messages are no longer shown bold in the message lists.
                cmd = New SqlCeCommand("update messages set status = 'read' where id = @id", con)
                cmd.Parameters.AddWithValue("@id", newid)
                cmd.ExecuteNonQuery()
            Else
                txtMessage.Text = "Message not found."
                btnSend.Enabled = False
            End If
            con.Close()
        Catch ex As Exception
            ' A database error is only logged, and the window stays open with whatever was already
            ' filled in.
            WriteErrorMessage("", ex.Message, "OfflineMessageVisitor_Load")
        End Try
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If Trim(txtReply.Text) = "" Then
            DisplayMessage("Reply cannot be blank. Nothing has been sent.", MessageBoxIcon.Error)
            txtReply.Focus()
            Exit Sub
        End If
        ' A click while a send is running is ignored; the controls are also disabled below until
        ' the worker completes.
        If sendReplyBg.IsBusy Then Exit Sub
        replySubject = txtSubject.Text
        ' CR is dropped first so that each CRLF pair gives one break; for example "a" CRLF "b"
        ' becomes "a<br>b".
        replyText = txtReply.Text.Replace(vbCr, "").Replace(vbLf, "<br>")
        ' Cleared so that a failed call leaves it empty, which the completion handler reads as a
        ' connection problem.
        dataRP = ""
        btnSend.Enabled = False
        txtReply.Enabled = False
        sendReplyBg.RunWorkerAsync()
    End Sub

    Private Sub sendReplyBg_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles sendReplyBg.DoWork
        Dim objWebService As New SendMessageReply.addReply()
        objWebService.Url = siteurl & "console/server/addReply.php?wsdl"
        Try
            dataRP = objWebService.addReply(m_id, vname, vemail, "", replySubject, oName, newid.ToString(), replyText)
        Catch exw As System.Net.WebException
            ' Only these two exception types are caught, and either one leaves dataRP empty.
            WriteExceptionMessage(exw.Status, exw.Message, "sendReplyBg_DoWork - 1")
        Catch exi As InvalidOperationException
            WriteExceptionMessage(exi.Source, exi.Message, "sendReplyBg_DoWork - 2")
        Finally
            objWebService.Dispose()
        End Try
    End Sub

    Private Sub sendReplyBg_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles sendReplyBg.RunWorkerCompleted
        btnSend.Enabled = True
        txtReply.Enabled = True
        ' There are three outcomes. "1" logs, confirms and closes the window; empty means no
        ' answer came; any other text is the server's reason, shown as is, and the window stays so
        ' the reply can be edited.
        If dataRP = "1" Then
            WriteEventLog("Reply sent to visitor : " & vname, "logs_3")
            DisplayMessage("Your reply has been sent to " & vemail, MessageBoxIcon.Information)
            Me.Close()
        ElseIf dataRP = "" Then
            DisplayMessage("Unable to send reply. Please check your internet connection.", MessageBoxIcon.Error)
        Else
            DisplayMessage(dataRP, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub OfflineMessageVisitor_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The window stays until the reply being sent has an answer.
        If sendReplyBg.IsBusy Then e.Cancel = True
    End Sub
End Class
