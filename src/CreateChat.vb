Imports System.Data.SqlServerCe
Imports System.Web
Imports DevExpress.XtraTab

''' <summary>
''' The body of a chat tab, named "chat" plus the visitor's sid. Chat.InputAndSearch.vb sendNow
''' writes the operator's lines into webb through docs and queues them in qlist; every second this
''' control sends the queue, fetches the visitor's lines and asks whether the visitor is still there.
''' invitereq "0" means an accepted request the server has not confirmed yet, "1" an invitation
''' waiting for the visitor's answer; transreq "1" a chat transferred from another operator,
''' whose refid names the transferred conversation (op_path\Transfer\refid).
''' </summary>
Public Class CreateChat
    ' Id of the last visitor record shown; loadVisitors answers only newer ones.
    Private lastid As String = "0"
    Private started As Boolean = False
    Private stopped As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The page exists at once, so a line can be written before the tab is first shown.
        webb.DocumentText = "<html" & If(My.Settings.isrtl, " dir='rtl'", "") & "><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" /></head><body></body></html>"
        ' The callers set the text holders right after New, before the first tick.
        Timer1.Start()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    ''' <summary>
    ''' The page the chat is written into (sendNow writes the operator's lines through it).
    ''' </summary>
    Public ReadOnly Property docs() As HtmlDocument
        Get
            keepDocument()
            Return webb.Document
        End Get
    End Property

    ''' <summary>
    ''' Mono drops the document object when the control is moved into its tab; the page text is
    ''' still there, and loading it again brings the document back.
    ''' </summary>
    Private Sub keepDocument()
        If webb.Document Is Nothing Then webb.DocumentText = webb.DocumentText
    End Sub

    ''' <summary>
    ''' Ends the polling; the tab is closed or handed on.
    ''' </summary>
    Public Sub stop_timer()
        stopped = True
        Timer1.Stop()
        lbltyping.Visible = False
    End Sub

    Private Function chatSid() As String
        If sidbox.Text <> "" Then Return sidbox.Text
        If Name.StartsWith("chat") Then Return Name.Substring(4)
        Return ""
    End Function

    Private Function chatPage() As XtraTabPage
        Return TryCast(Parent, XtraTabPage)
    End Function

    Private Function isSelected() As Boolean
        Dim page As XtraTabPage = chatPage()
        Dim tabs As XtraTabControl = If(page Is Nothing, Nothing, TryCast(page.Parent, XtraTabControl))
        Return tabs IsNot Nothing AndAlso tabs.SelectedTabPage Is page
    End Function

    Private Sub writeChat(ByVal html As String)
        keepDocument()
        webb.Document.Window.ScrollTo(0, 1000000)
        docs.Write(html)
        webb.Document.Window.ScrollTo(0, 1000000)
    End Sub

    ''' <summary>
    ''' A line from the console itself (not a chat line); the next speaker gets a name header again.
    ''' </summary>
    Private Sub writeNotice(ByVal text As String)
        writeChat("<div style='line-height: 18px;'><font face='Arial' color='Gray' size='2'><i>" & HttpUtility.HtmlEncode(text) & "</i></font></div>")
        lastmessage.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the details the caller left empty from the local visitors row and returns the
    ''' visitor's last known status ("" when the row is missing).
    ''' </summary>
    Private Function readVisitor(ByVal sid As String) As String
        Dim status As String = ""
        Try
            Dim con As New SqlCeConnection(common.connString)
            con.Open()
            Dim cmd As New SqlCeCommand("SELECT vname, vip, email, hostname, reference, status FROM visitors WHERE sid = @sid", con)
            cmd.Parameters.AddWithValue("@sid", sid)
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                If cvname.Text = "" Then cvname.Text = reader(0).ToString
                If cvip.Text = "" Then cvip.Text = reader(1).ToString
                If cvemail.Text = "" Then cvemail.Text = reader(2).ToString
                If cvhost.Text = "" Then cvhost.Text = reader(3).ToString
                If transreq.Text = "1" AndAlso refid.Text = "" Then refid.Text = reader(4).ToString
                status = reader(5).ToString
            End If
            reader.Close()
            con.Close()
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "CreateChat readVisitor")
        End Try
        Return status
    End Function

    ''' <summary>
    ''' First tick: a transferred chat takes its sid from its name, a tab with neither sid nor
    ''' request is an invitation, and the question heads the conversation.
    ''' </summary>
    Private Sub startChat()
        started = True
        Dim sid As String = chatSid()
        If transreq.Text = "1" AndAlso sidbox.Text = "" Then
            sidbox.Text = sid
            enableInput()
        End If
        If sidbox_temp.Text = "" Then sidbox_temp.Text = sidbox.Text
        If sidbox.Text = "" AndAlso invitereq.Text = "" Then
            invitereq.Text = "1"
            writeNotice("Waiting for the visitor to answer the invitation...")
        End If
        readVisitor(sid)
        If display_question.Text <> "" Then
            writeChat("<div style='line-height: 18px;'><font face='Arial' color='Blue' size='2'>Question : """ & HttpUtility.HtmlEncode(display_question.Text) & """</font></div>")
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If stopped OrElse chatBg.IsBusy OrElse common.m_id = "" Then Exit Sub
        Try
            keepDocument()
            If Not started Then startChat()
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "CreateChat Timer1_Tick")
        End Try
        Dim sid As String = chatSid()
        If sid = "" Then Exit Sub
        Dim mode As String = "chat"
        If invitereq.Text = "0" Then mode = "request"
        If invitereq.Text = "1" Then mode = "invite"

        ' The lines queued so far go out in order. A typing marker goes out only when it is the
        ' last one and the operator still has text for this chat.
        Dim taken As Integer = qlist.Items.Count
        Dim lines As New List(Of String)
        For i As Integer = 0 To taken - 1
            If CStr(qlist.Items(i)) <> "typingop" Then lines.Add(CStr(qlist.Items(i)))
        Next
        Dim draft As String = temp_rtb.Text
        Dim console As Chat = TryCast(FindForm(), Chat)
        If isSelected() AndAlso console IsNot Nothing Then draft = console.rtb.Text
        Dim typing As Boolean = taken > 0 AndAlso CStr(qlist.Items(taken - 1)) = "typingop" AndAlso Trim(draft) <> ""

        Timer1.Stop()
        chatBg.RunWorkerAsync(New Object() {sid, mode, lines.ToArray(), typing, lastid, taken})
    End Sub

    ''' <summary>
    ''' Off the UI thread: accept the request, or wait for the invitation's answer, or send the
    ''' queue and fetch the visitor's new lines; then whether the visitor is still in the chat.
    ''' </summary>
    Private Sub chatBg_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles chatBg.DoWork
        Dim args() As Object = e.Argument
        Dim sid As String = args(0)
        Dim mode As String = args(1)
        Dim reply As String = ""
        Dim records As String = ""
        Dim state As String = ""
        Dim sent As Integer = 0
        Try
            If mode = "request" Then
                Dim ws As New ChatRequest.chatRequest
                ws.Url = siteurl + "console/server/chatRequest.php?wsdl"
                reply = ws.request(m_id, sid, oName, opFullName)
                ws.Dispose()
            Else
                If mode = "chat" Then
                    Dim ws As New MySendMessage.ClassSendChatMessage
                    ws.Url = siteurl + "console/server/sendChatMessage.php?wsdl"
                    Dim lines() As String = args(2)
                    For Each line As String In lines
                        Dim answer As String = ws.sendChat(m_id, sid, oName, opFullName, line)
                        sent += 1
                        If answer <> "1" Then
                            reply = answer
                            Exit For
                        End If
                    Next
                    If args(3) AndAlso reply = "" Then ws.sendChat(m_id, sid, oName, opFullName, "typingop")
                    ws.Dispose()

                    Dim wl As New MyVisitorList.ClassLoadVisitor
                    wl.Url = siteurl + "console/server/loadVisitors.php?wsdl"
                    records = wl.loadVisitors(m_id, sid, args(4))
                    wl.Dispose()
                End If
                Dim wo As New MyOperatorLoggedOut.ClassLoggedOut
                wo.Url = siteurl + "console/server/loggedOut.php?wsdl"
                state = wo.logged(m_id, sid)
                wo.Dispose()
            End If
        Catch wex As System.Net.WebException
            WriteExceptionMessage(wex.Status, wex.Message, "chatBg_DoWork - 1")
        Catch iex As System.InvalidOperationException
            WriteExceptionMessage(iex.Source, iex.Message, "chatBg_DoWork - 2")
        End Try
        e.Result = New Object() {mode, sid, reply, sent, records, state, args(5)}
    End Sub

    Private Sub chatBg_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles chatBg.RunWorkerCompleted
        If stopped OrElse IsDisposed Then Exit Sub
        Try
            If e.Error IsNot Nothing Then
                common.WriteErrorMessage("", e.Error.Message, "chatBg_RunWorkerCompleted")
            Else
                Dim r() As Object = e.Result
                Dim mode As String = r(0)
                Dim reply As String = r(2)
                Dim state As String = r(5)

                ' Drops from the queue the lines that went out and the typing markers among them.
                Dim lines As Integer = r(3)
                For i As Integer = 1 To CInt(r(6))
                    If qlist.Items.Count = 0 Then Exit For
                    If CStr(qlist.Items(0)) <> "typingop" Then
                        If lines = 0 Then Exit For
                        lines -= 1
                    End If
                    qlist.Items.RemoveAt(0)
                Next

                If mode = "request" Then
                    If reply = "1" Then
                        invitereq.Text = ""
                        enableInput()
                    ElseIf reply <> "" Then
                        ' Taken by another operator, or the visitor is gone: nothing to keep.
                        writeNotice(reply)
                        sidbox.Text = ""
                        closeChat()
                    End If
                ElseIf mode = "invite" Then
                    If state = "open" Then
                        sidbox.Text = r(1)
                        sidbox_temp.Text = r(1)
                        invitereq.Text = ""
                        readVisitor(r(1))
                        Dim page As XtraTabPage = chatPage()
                        If page IsNot Nothing Then
                            page.Tooltip = page.Name
                            page.Image = My.Resources.visitor1
                        End If
                        writeNotice("The visitor has accepted the invitation.")
                        enableInput()
                    ElseIf state = "closed" Then
                        Dim status As String = readVisitor(r(1))
                        If status.Contains("Chat Refused") OrElse status.Contains("Left") Then
                            writeNotice("The visitor did not accept the invitation.")
                            closeChat()
                        End If
                    End If
                Else
                    If reply <> "" Then writeNotice(reply)
                    showLines(r(4))
                    If state = "closed" Then
                        writeNotice("Visitor has left the chat.")
                        closeChat()
                    End If
                End If
            End If
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "chatBg_RunWorkerCompleted")
        End Try
        If Not stopped Then Timer1.Start()
    End Sub

    ''' <summary>
    ''' Writes the visitor's lines as sendNow writes the operator's: a name header when the
    ''' speaker changes ("2" in lastmessage = the visitor spoke last), the time, the line.
    ''' </summary>
    Private Sub showLines(ByVal records As String)
        If records = "" Then Exit Sub
        Dim typing As Boolean = lbltyping.Visible
        Dim newLine As Boolean = False
        For Each record As String In records.Split(ControlChars.Lf)
            Dim f() As String = record.Split(ControlChars.Tab)
            If f.Length < 4 Then Continue For
            lastid = f(0)
            typing = (f(3) = "typingvisitor")
            If typing Then Continue For
            Dim vs As String = ""
            If lastmessage.Text <> "2" Then
                vs = "<br><div style='margin-bottom: 5px;'><span style='border-bottom: 1px solid Red;'><font face='Arial' color='Red' size='2'><b>" & HttpUtility.HtmlEncode(f(2)) & ":</b></font></span></div>"
            End If
            Dim nd As String = " <font face='Arial' color='Gray' size='1'>" & "[" & common.ReadUnixTimestamp(f(1)) & "]" & "</font> "
            Dim yt As String = "<font face='Arial' color='Black' size='2'>" & nd & processEmotImg(MakeLink(f(3))) & "</font>"
            writeChat(vs & "<div style='line-height: 18px;'>" & yt & "</div>")
            lastmessage.Text = "2"
            newLine = True
        Next
        lbltyping.Visible = typing
        If newLine Then newMessage()
    End Sub

    ''' <summary>
    ''' A tab not in view gets the "New Message" marker that Chat's ChattabSelectedPageChanged
    ''' clears; the sound and the alert follow the Options settings.
    ''' </summary>
    Private Sub newMessage()
        Dim page As XtraTabPage = chatPage()
        Dim console As Chat = TryCast(FindForm(), Chat)
        If page Is Nothing OrElse console Is Nothing Then Exit Sub
        If Not isSelected() Then
            page.TooltipTitle = "New Message"
            page.Image = My.Resources.visitor2
        End If
        Try
            If console.soundBtn.Checked And My.Settings.playSoundIn Then
                Dim buff(CInt(My.Resources._get.Length)) As Byte
                My.Resources._get.Read(buff, 0, CInt(My.Resources._get.Length))
                My.Computer.Audio.Play(buff, AudioPlayMode.Background)
            End If
            If My.Settings.showNtf2 AndAlso (Not isSelected() OrElse Not common.IsActivated) Then
                Dim alert As New newMessageAlert
                alert.Show(5000, cvname.Text, sidbox.Text, page)
            End If
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "CreateChat newMessage")
        End Try
    End Sub

    Private Sub enableInput()
        Dim console As Chat = TryCast(FindForm(), Chat)
        If console IsNot Nothing AndAlso isSelected() Then
            console.split1.Panel2.Enabled = True
            console.rtb.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The visitor has gone: the transcript is saved and the tab closed for input, as the
    ''' transfer path in Chat.InputAndSearch.vb does.
    ''' </summary>
    Private Sub closeChat()
        stop_timer()
        Try
            If sidbox.Text <> "" Then addTranscripts(webb.DocumentText, sidbox.Text)
        Catch ex As Exception
        End Try
        sidbox.Text = ""
        Dim page As XtraTabPage = chatPage()
        If page IsNot Nothing Then page.Tooltip = "chatisclosed"
        Dim console As Chat = TryCast(FindForm(), Chat)
        If console IsNot Nothing AndAlso isSelected() Then console.split1.Panel2.Enabled = False
    End Sub
End Class
