' Runs one chat window between this operator (oName) and another operator. Conversation HTML is
' written piece by piece into a WebBrowser document, and typed text comes from the opchat box.
' Every sent or received line is stored in the local SQL Server Compact table "operators", which
' loadPrev reads back as today's history. Outgoing text and the "typingop" typing marker queue in
' opQlist; Timer2 drains that queue to the MySQL table imsg through sendNowBG. Timer1 checks the
' other operator's status and starts getNowBG, which fetches and deletes imsg rows addressed here;
' its completion handler stores and renders them. Closing only hides the form unless formIsClosed
' is set.
Imports System.Text.RegularExpressions
Imports System.Data.SqlServerCe
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports System.Math
Imports System.Web

Public Class StartOperatorChat
    Dim options As RegexOptions = RegexOptions.None
    Dim regex As Regex = New Regex("[ ]{2,}", options)
    Dim currentRow As Janus.Windows.GridEX.GridEXRow = Nothing
    ''' <summary>
    ''' Working copy of the text being sent. Only sendChat uses it, and only within one call.
    ''' </summary>
    Dim opmsg As String = ""
    ''' <summary>
    ''' Message text passed in when the form opens for an incoming message. The Load handler renders
    ''' it at once. The first poll completion skips a fetched row with identical raw text, then
    ''' clears this field.
    ''' </summary>
    Dim chattext As String = ""
    ''' <summary>
    ''' Unix timestamp string of that message. It goes through ReadUnixTimestamp for display and is
    ''' stored unchanged as the timed column.
    ''' </summary>
    Dim chatdated As String = ""
    ''' <summary>
    ''' HTML-encoded sender label used on incoming messages. It is the other operator's full name
    ''' when that is non-empty, otherwise the login.
    ''' </summary>
    Dim display_name_your As String = ""
    ''' <summary>
    ''' True from a Load that had a pending message until the end of the next getNowBG completion.
    ''' While True, the hidden form is neither disposed nor re-shown by the timers.
    ''' </summary>
    Dim auto_load As Boolean = False
    ''' <summary>
    ''' Filled by getNowBG_DoWork on the worker thread and read by getNowBG_RunWorkerCompleted on
    ''' the UI thread. The completion handler clears its tables each time, so every poll starts with
    ''' no tables.
    ''' </summary>
    Public ds_op_chat As New DataSet

    ''' <summary>
    ''' Declared WithEvents so the MouseDown and MouseMove handlers follow whichever document is
    ''' assigned. loadPrev and the clear-history button reassign it.
    ''' </summary>
    Public WithEvents docs As HtmlDocument
    ''' <summary>
    ''' Element last found under the mouse in the chat view. The context-menu handlers read its tag,
    ''' HREF and src.
    ''' </summary>
    Dim oElement As HtmlElement
    ''' <summary>
    ''' Appended after every block written by sendChat, the Load handler and the poll handler.
    ''' </summary>
    Const STR_Br As String = "<br style=""background-color: transparent; -moz-border-radius: 2px; -moz-box-shadow: 1px 1px 0 0 #666666; -webkit-border-radius: 2px; -webkit-box-shadow: 1px 1px 0 0 #666666; background-color: #FDFDFD; border: 1px solid #A8A8A8; border-top-color: White; border-left-color: White; color: #212121; padding: 8px 16px 8px 16px;"">"
    ''' <summary>
    ''' Style of each message div: a block with a dashed bottom border separating messages.
    ''' </summary>
    Const style1 As String = "display: block; line-height: 18px; margin: 0 0 5px; padding: 0 0 5px; border-bottom: 1px dashed #666666;"
    Const style_display As String = "display: none;"
    ''' <summary>
    ''' Style for the "view recent" and "hide previous" links that loadPrev writes.
    ''' </summary>
    Const linkstyle As String = "color: #006699; font-family: verdana; font-size: 11px; cursor: pointer"

    ''' <summary>
    ''' Win32 FlashWindow. Callers pass the form handle and 1 to flash the title bar and taskbar
    ''' button once when a message arrives while the input box is unfocused.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function FlashWindow(ByVal hwnd As Int32, ByVal bInvert As Int32) As Int32
    End Function

    ''' <summary>
    ''' ReceiveValue is the other operator's login and ReceiveValue_fullname the display name.
    ''' Non-empty chattext and chatdated mean the form was opened for a message that must be shown
    ''' at once. With _show set, the window is minimised or brought to front depending on
    ''' common.IsActivated.
    ''' </summary>
    Public Sub New(ByVal ReceiveValue As String, ByVal ReceiveValue_fullname As String, ByVal ReceiveValue_chattext As String, ByVal ReceiveValue_chatdated As String, ByVal _show As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        chattingwith.Text = ReceiveValue
        chattingwith_fullname.Text = ReceiveValue_fullname
        chattext = ReceiveValue_chattext
        chatdated = ReceiveValue_chatdated

        If _show Then
            If common.IsActivated Then
                Me.WindowState = FormWindowState.Minimized
            Else
                Me.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' MyBase.OnLoad raises Load, so startOperatorChat_Load finishes before the form is registered
    ''' with Chat.VSManager.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Order matters here. The blank page gets a charset meta first, then loadPrev's script and
    ''' hidden history, then any pending incoming message. Spell check and both timers are enabled
    ''' only after the view exists.
    ''' </summary>
    Private Sub startOperatorChat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Operator Chat - Chatting with  - '" & chattingwith.Text & "' (Profile - '" & common.opFullName & "')"
        AppManager.CurrentBrowser = startChat
        ' Encoded because the name is inserted into HTML markup.
        display_name_your = HttpUtility.HtmlEncode(CStr(IIf(chattingwith_fullname.Text <> "", chattingwith_fullname.Text, chattingwith.Text)))

        startChat.Navigate("about:blank")
        docs = startChat.Document
        docs.Write("<meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" />")
        loadPrev()

        ' Both values must be present; either one empty means no pending message.
        If chattext <> "" AndAlso chatdated <> "" Then

            ' Keeps the timers from disposing or re-showing the form until the first poll has
            ' completed.
            auto_load = True
            updateOperatorStatus(chattingwith.Text, "1", "")

            ' Stored under today's short date with the other operator as sender, so a later
            ' loadPrev includes it in the history. The timed column keeps the original Unix
            ' timestamp string.
            Dim insert_conn As New SqlCeConnection(connString)
            insert_conn.Open()
            Dim query As String = "INSERT INTO operators (opfrom, opto, message, dated, timed, sendfrom, opfromfullname) VALUES (@opfrom, @opto, @message, @dated, @timed, @sendfrom, @opfromfullname)"
            Dim command As SqlCeCommand = New SqlCeCommand(query, insert_conn)
            command.Parameters.AddWithValue("@opfrom", chattingwith.Text)
            command.Parameters.AddWithValue("@opto", oName)
            command.Parameters.AddWithValue("@message", EncodeReceivedText(chattext))
            command.Parameters.AddWithValue("@dated", system_date("short", ""))
            command.Parameters.AddWithValue("@timed", chatdated)
            command.Parameters.AddWithValue("@sendfrom", chattingwith.Text)
            command.Parameters.AddWithValue("@opfromfullname", chattingwith_fullname.Text)
            command.ExecuteNonQuery()
            insert_conn.Close()

            ' VB strings have no escapes, so "\\" is two literal backslashes and "\t" is a
            ' backslash followed by t, not a tab. Example: "a  b" + LF + "c" becomes
            ' "a&nbsp;&nbsp;b<br>c".
            Dim msg As String = EncodeReceivedText(chattext)
            msg = msg.Replace("\\", "\")
            ' Replace works on non-overlapping pairs. Three spaces become "&nbsp;&nbsp; " with one
            ' plain space left over.
            msg = msg.Replace("  ", "&nbsp;&nbsp;")
            msg = msg.Replace(vbLf, "<br>")
            msg = msg.Replace("\t", "&nbsp;&nbsp;")
            msg = MakeLink(msg) 'Make link if msg any url(https://example.com)
            msg = processEmotImg(msg)

            ' The timestamp comes from the sender's Unix time, not the local clock.
            Dim displaytime As String = "<font face='Arial' color='Gray' size='1'>[" + ReadUnixTimestamp(chatdated) + "]</font> "
            msg = displaytime & msg
            Dim _response As String = ""
            Dim fromX As String = "<font face='Arial' color='Black' size='2'><b>" + display_name_your + ": </b></font>"
            ' Incoming messages render red; own messages and history render blue.
            _response = "<font face='Arial' color='Red' size='2'>" + msg + "</font>"

            _response = "<div style='" + style1 + "'>" + fromX + _response + "</div>"
            ' Flashes only when the user is not already in the input box.
            If Not opchat.Focused Then
                ' user32 is absent under Mono; the taskbar flash is only a hint.
                Try : FlashWindow(Me.Handle, 1) : Catch ex As TypeLoadException : End Try
            End If
            ' 1000000 serves as a Y beyond any realistic page height, so each scroll lands at the
            ' bottom. Scrolling again after the write keeps the new block in view.
            startChat.Document.Window.ScrollTo(0, 1000000)
            docs.Write(_response + STR_Br)
            startChat.Document.Window.ScrollTo(0, 1000000)
        End If

        ' These are shared events. They hold a reference to this form until
        ' StartOperatorChat_Disposed removes the handlers.
        AddHandler SpellCheckTextBoxExtension.SpellCheckTextBoxAdded, AddressOf SpellCheckTextBoxAdded
        AddHandler SpellCheckTextBoxExtension.SpellCheckTextBoxRemoved, AddressOf SpellCheckTextBoxRemoved
        SpellCheckFormExtension.EnableSpellCheck(opchat, Nothing)

        Timer1.Enabled = True
        Timer1.Start()

        Timer2.Enabled = True
        Timer2.Start()
        ' Assumes the other operator is online until Timer1_Tick finds otherwise; sendChat refuses
        ' to send while this is "0".
        operatorstatus.Text = "1"

        ' docs_MouseDown turns the browser's own menu back on after a right-click over an INPUT
        ' element.
        startChat.IsWebBrowserContextMenuEnabled = False
    End Sub

    Private Sub StartOperatorChat_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        opchat.Focus()
    End Sub

    Private Sub StartOperatorChat_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler SpellCheckTextBoxExtension.SpellCheckTextBoxAdded, AddressOf SpellCheckTextBoxAdded
        RemoveHandler SpellCheckTextBoxExtension.SpellCheckTextBoxRemoved, AddressOf SpellCheckTextBoxRemoved
    End Sub

    ''' <summary>
    ''' Writes the script, then a hidden div holding today's messages in both directions, with links
    ''' to show or hide it. A non-empty argument first wipes the body and clears the hidden marker.
    ''' Timer1_Tick passes "1".
    ''' </summary>
    Public Sub loadPrev(Optional ByVal empty As String = "")
        docs = startChat.Document
        If empty <> "" Then
            ' hideme.Text "1" marks a form hidden by closing. Clearing it stops the timers from
            ' disposing this form.
            hideme.Text = ""
            docs.Body.InnerHtml = ""
        End If

        ' showprev and hideprev toggle the divs 'recented', 'showme' and 'hideme' so that exactly
        ' one link shows. The 'hideme' element id is unrelated to the hideme control.
        Dim js As String = "<html><head><script type='text/javascript'>function showprev() {document.getElementById('recented').style.display = 'block';document.getElementById('showme').style.display = 'none';document.getElementById('hideme').style.display = 'block';}function hideprev() {document.getElementById('recented').style.display = 'none';document.getElementById('showme').style.display = 'block';document.getElementById('hideme').style.display = 'none';}</script></head><body>"
        docs.Write(String.Empty)
        docs.Write(js)

        Dim prevchat As String = ""
        Dim conn As SqlCeConnection = New SqlCeConnection(connString)
        conn.Open()
        ' Both directions of the conversation, limited to today's short date and ordered by id
        ' ascending, so the oldest message comes first.
        Dim query As String = "SELECT id, opfrom, opto, message, dated, timed, sendfrom, opfromfullname FROM operators where ((opfrom = @opfrom1 and opto = @opto1) OR (opfrom = @opfrom2 and opto = @opto2)) and dated = @dated group by message, opfrom, opto, dated, id, timed, sendfrom, opfromfullname order by id asc"
        Dim command As SqlCeCommand = New SqlCeCommand(query, conn)
        command.Parameters.AddWithValue("@opfrom1", oName)
        command.Parameters.AddWithValue("@opto1", chattingwith.Text)
        command.Parameters.AddWithValue("@opfrom2", chattingwith.Text)
        command.Parameters.AddWithValue("@opto2", oName)
        command.Parameters.AddWithValue("@dated", system_date("short", ""))
        Dim res As SqlCeDataReader
        res = command.ExecuteReader()

        While res.Read
            Dim opfrom As String = res.GetString(1)
            Dim opto As String = res.GetString(2)
            Dim msg As String = res.GetString(3)
            Dim timed As String = res.GetString(5)
            Dim sendfrom As String = res.GetString(6)
            Dim opfromfullname As String = res.GetString(7)
            Dim _from As String = ""
            timed = " <font face='Arial' color='Gray' size='1'>[" + ReadUnixTimestamp(timed) + "]</font> "
            ' Own stored messages carry opFullName in opfromfullname. Rows with an empty full name
            ' fall back to the sender login.
            _from = "<font face='Arial' color='Black' size='2'><b>" + HttpUtility.HtmlEncode(CStr(IIf(opfromfullname <> "", opfromfullname, sendfrom))) + ": </b></font>"
            ' Here MakeLink and processEmotImg run before the whitespace replacements, the reverse
            ' of the Load and poll paths. Stored text is already HTML-encoded.
            msg = MakeLink(msg) 'Make link if msg any url(https://example.com)
            msg = processEmotImg(msg)
            msg = msg.Replace("\\", "\")
            msg = msg.Replace("  ", "&nbsp;&nbsp;")
            msg = msg.Replace(vbLf, "<br>")
            msg = msg.Replace("\t", "&nbsp;&nbsp;")
            ' Every history line is blue whoever sent it.
            msg = timed + msg
            Dim respone As String = "<font face='Arial' color='Blue' size='2'>" & msg & "</font>"
            prevchat = prevchat & "<div style='" & style1 & "'>" & _from & respone & "</div>"
        End While
        res.Close()
        conn.Close()
        ' With no messages today, neither the hidden div nor the toggle links are written.
        If prevchat <> "" Then
            ' History starts collapsed; only the "view recent conversation" link is visible.
            docs.Write("<div id='recented' style='display: none;'>" & prevchat & "</div>")
            docs.Write("<div id='showme'><a onclick='showprev()' style='" & linkstyle & " '>view recent conversation" & "</a> <br><br> </div>")
            docs.Write("<div id='hideme' style='display: none;'><a onclick='hideprev()' style='" & linkstyle & "'>hide previous conversation" & "</a> <br><br> </div>")
        End If
        ' Text that changes to empty does not queue a typing marker, because opchat_TextChanged
        ' ignores blank text.
        opchat.Clear()
    End Sub

    Private Sub SpellCheckTextBoxAdded(ByVal sender As Object, ByVal e As SpellCheckTextBoxExtension.TextBoxAddedRemovedEventArgs)
        AddHandler SpellCheckTextBoxExtension.SpellCheckTextBoxes(e.TextBoxBase).SpellCheckErrorPaint, AddressOf SpellCheckErrorPaint
    End Sub

    Private Sub SpellCheckTextBoxRemoved(ByVal sender As Object, ByVal e As SpellCheckTextBoxExtension.TextBoxAddedRemovedEventArgs)
        RemoveHandler SpellCheckTextBoxExtension.SpellCheckTextBoxes(e.TextBoxBase).SpellCheckErrorPaint, AddressOf SpellCheckErrorPaint
    End Sub

    ''' <summary>
    ''' Maps the word state to the text box's matching colour property. Any other state leaves
    ''' errorColor at its default.
    ''' </summary>
    Private Sub SpellCheckErrorPaint(ByVal sender As Object, ByRef e As SpellCheckTextBox.SpellCheckCustomPaintEventArgs)
        Dim textBox As SpellCheckTextBox = TryCast(sender, SpellCheckTextBox)
        If textBox IsNot Nothing Then
            Dim errorColor As Color
            Select Case e.WordState
                Case SpellCheckTextBox.Dictionary.SpellCheckWordError.CaseError
                    errorColor = textBox.CaseMistakeColor
                Case SpellCheckTextBox.Dictionary.SpellCheckWordError.SpellError
                    errorColor = textBox.MistakeColor
                Case SpellCheckTextBox.Dictionary.SpellCheckWordError.Ignore
                    errorColor = textBox.IgnoreColor
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The accessDenied label is set before sendChat and hidden once it returns, so it is visible
    ''' only while sendChat runs, for example behind its message boxes.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        If internetCurrentStatus = False Then
            lblreconnect.Text = accessDenied
            lblreconnect.Visible = True
        End If
        sendChat()
        If lblreconnect.Visible Then
            lblreconnect.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Refuses to send, clearing the input, when the other operator is marked offline or this
    ''' operator's opStatus is "0". Otherwise it queues the text for the server, stores it locally
    ''' and renders it.
    ''' </summary>
    Private Sub sendChat()
        If operatorstatus.Text = "0" Then
            common.DisplayMessage("Unable to send message. Operator '" & chattingwith.Text & "' is currently offline.", MessageBoxIcon.Information)
            opchat.Text = ""
            Exit Sub
        End If

        If opStatus = "0" Then
            common.DisplayMessage("Message will not send when you are offline", MessageBoxIcon.Information)
            opchat.Text = ""
            Exit Sub
        End If

        ' Whitespace-only text is neither queued nor shown, but focus still returns to the box.
        If Trim(opchat.Text) <> "" Then
            ' The queued and stored text is HTML-encoded with the &#039; replacement; the
            ' displayed copy uses opmsg without that replacement.
            opmsg = opchat.Text
            opmsg = HttpUtility.HtmlEncode(opmsg)
            Dim insertmsg As String = opmsg.Replace("'", "&#039;")
            ' Queued before the local insert. A failed insert shows an error, but the queued copy
            ' is still sent by the next Timer2 tick.
            opQlist.Items.Add(insertmsg)
            Try
                Dim insert_conn As New SqlCeConnection(connString)
                insert_conn.Open()
                Dim query As String = "INSERT INTO operators (opfrom, opto, message, dated, timed, sendfrom, opfromfullname) VALUES (@opfrom, @opto, @message, @dated, @timed, @sendfrom, @opfromfullname)"
                Dim command As SqlCeCommand = New SqlCeCommand(query, insert_conn)
                command.Parameters.AddWithValue("@opfrom", oName)
                command.Parameters.AddWithValue("@opto", chattingwith.Text)
                command.Parameters.AddWithValue("@message", insertmsg)
                command.Parameters.AddWithValue("@dated", system_date("short", ""))
                ' Stores a Unix timestamp so that loadPrev can format own and incoming rows the
                ' same way.
                command.Parameters.AddWithValue("@timed", GetUnixTimestamp.ToString())
                command.Parameters.AddWithValue("@sendfrom", oName)
                command.Parameters.AddWithValue("@opfromfullname", opFullName)
                command.ExecuteNonQuery()
                insert_conn.Close()
            Catch ex As Exception
                common.DisplayMessage(ex.Message, MessageBoxIcon.Error)
            End Try
            opmsg = MakeLink(opmsg) 'Make link if msg any url(https://example.com)
            opmsg = processEmotImg(opmsg)
            ' The live copy shows the local clock in My.Settings.dateformat, while reloaded
            ' history goes through ReadUnixTimestamp.
            Dim displaytime As String = " <font face='Arial' color='Gray' size='1'>[" + Now.ToString(My.Settings.dateformat) + "]</font> "
            ' Unlike incoming text, only line feeds and double spaces are converted; backslash
            ' pairs and "\t" are left as they are.
            opmsg = opmsg.Replace(vbLf, "<br>")
            opmsg = displaytime + opmsg.Replace("  ", "&nbsp;&nbsp;")
            Dim _from As String = "<font face='Arial' color='Black' size='2'><b>" + opFullName + ": </b></font>"
            Dim _response As String = "<font face='Arial' color='Blue' size='2'>" + opmsg + "</font>"
            startChat.Document.Window.ScrollTo(0, 1000000)
            docs.Write("<div style='" & style1 & "'>" & _from + _response & "</div>" + STR_Br)
            startChat.Document.Window.ScrollTo(0, 1000000)

            ' Copies the embedded send sound into a byte array and plays it without blocking. VB
            ' array bounds make the array Length + 1 bytes.
            If My.Settings.playSoundOutOps Then
                Dim stream As Byte() = New Byte(My.Resources.send.Length) {}
                My.Resources.send.Read(stream, 0, My.Resources.send.Length)
                My.Computer.Audio.Play(stream, AudioPlayMode.Background)
            End If

            ' The box becomes empty, so TextChanged does not queue another typing marker.
            opchat.Clear()
        End If
        opchat.Focus()
    End Sub

    ''' <summary>
    ''' Drives sending. An empty m_id closes the form for real. A non-empty queue starts one
    ''' background batch. An empty queue lets a hidden form dispose itself once the receiver is idle
    ''' and auto_load is False.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If m_id = "" Then
            ' Lets startOperatorChat_FormClosing pass instead of turning the close into a hide.
            formIsClosed = True
            Me.Close()
        End If

        If opQlist.Items.Count > 0 Then
            ' Only one batch runs at a time; items queued meanwhile wait for a later tick.
            If Not sendNowBG.IsBusy Then
                sendNowBG.RunWorkerAsync()
            End If
        Else
            If hideme.Text = "1" And Not getNowBG.IsBusy And auto_load = False Then
                common.removeOperator(chattingwith.Text)
                Dispose()
            End If
            If m_id = "" Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. If the connection cannot open, the error is logged and the queue
    ''' stays untouched for the next tick.
    ''' </summary>
    Private Sub sendNowBG_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles sendNowBG.DoWork
        Dim dbConn As New MySqlConnection(connString_Server)
        Dim msg As String = ""
        Dim query As String = ""
        Dim msgParams As New List(Of MySqlParameter)
        Try
            dbConn.Open()
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "sendNowBG_DoWork")
            Exit Sub
        End Try

        ' Sends a copy of the queue taken on the UI thread; the sent items leave the front of the
        ' queue only after the insert succeeds. All messages go out in one batched command, each
        ' with its own parameter; three queued items give @msg0, @msg1 and @msg2, which share @mid,
        ' @to and @from.
        Dim queued As Object() = Me.Invoke(New Func(Of Object())(AddressOf SnapshotQueue))
        For i As Integer = 0 To queued.Length - 1
            msg = CStr(queued(i))
            ' Example: "a\b" is sent as "a%5C%5Cb".
            msg = msg.Replace("\", "%5C%5C")
            ' `to` and `from` are quoted because both are reserved words in MySQL. datestamp comes
            ' from the server clock.
            query = query & "insert into imsg set mid = @mid, `to` = @to, `from` = @from, datestamp = UNIX_TIMESTAMP(), message = @msg" & i & "; "
            msgParams.Add(New MySqlParameter("@msg" & i, msg))
        Next

        ' An empty snapshot builds no query, so nothing is sent.
        If query <> "" Then
            Try
                Dim cmd As New MySqlCommand(query, dbConn)
                cmd.Parameters.AddWithValue("@mid", m_id)
                cmd.Parameters.AddWithValue("@to", chattingwith.Text)
                cmd.Parameters.AddWithValue("@from", oName)
                cmd.Parameters.AddRange(msgParams.ToArray())
                cmd.ExecuteNonQuery()
                ' If the insert fails, nothing is removed and the next tick resends the whole
                ' batch together with anything queued since.
                Me.Invoke(New Action(Of Integer)(AddressOf RemoveFromQueue), queued.Length)
            Catch ex As Exception
                common.WriteErrorMessage("", ex.Message, "sendNowBG_DoWork")
            End Try
        End If

        dbConn.Close()
        dbConn.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. An empty list gives items(-1), which is a zero-length array.
    ''' </summary>
    Private Function SnapshotQueue() As Object()
        Dim items(opQlist.Items.Count - 1) As Object
        opQlist.Items.CopyTo(items, 0)
        Return items
    End Function

    ''' <summary>
    ''' In this class only this method removes items, and new items are appended at the end, so the
    ''' first count entries are still the snapshot's.
    ''' </summary>
    Private Sub RemoveFromQueue(ByVal count As Integer)
        For i As Integer = 1 To count
            opQlist.Items.RemoveAt(0)
        Next
    End Sub

    ''' <summary>
    ''' Drives receiving. It applies the spell-check setting on every tick, so a settings change
    ''' takes effect live. It reloads history when checkOperator flags it, updates the other
    ''' operator's online state, and starts a poll when online and idle.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If m_id = "" Then
            formIsClosed = True
            Me.Close()
        End If

        If My.Settings.spellcheck = True Then
            Me.opchat.SpellCheck().ShowMistakes = True
        Else
            Me.opchat.SpellCheck().ShowMistakes = False
        End If

        Dim check As SqlCeDataReader = checkOperator(chattingwith.Text)
        ' A Nothing reader skips this step.
        If check IsNot Nothing Then
            Dim myclosestatus As String = check(3).ToString
            If myclosestatus = "1" Then
                ' Wipes the view and rewrites it from local storage. Today's messages shown so far
                ' come back inside the collapsed history block.
                loadPrev("1")
                updateOperatorStatus(chattingwith.Text, "", "0")
            End If

        End If

        Dim checkOperatorStatus As SqlCeDataReader = checkOperatorOnline(chattingwith.Text)
        If checkOperatorStatus IsNot Nothing Then
            Dim otherclosestatus As String = checkOperatorStatus(2).ToString
            Dim otheronmobile As String = checkOperatorStatus(3).ToString

            ' Only both columns being "0" counts as gone. For example, "0" with "1" still leaves
            ' the operator online.
            If otherclosestatus = "0" And otheronmobile = "0" Then
                operatorstatus.Text = "0"
                lblreconnect.Text = "Operator '" & chattingwith.Text & "' has left the conversation."
                lblreconnect.Visible = True
                ' Returning here skips the poll, so nothing is fetched while the other operator is
                ' offline.
                Exit Sub
            Else
                operatorstatus.Text = "1"

                lblreconnect.Visible = False
                lblreconnect.Text = ""
            End If
        End If

        ' This is a shared property of Control, so it turns off the cross-thread check for every
        ' control in the process. Both DoWork handlers read chattingwith.Text from worker threads.
        Control.CheckForIllegalCrossThreadCalls = False
        If getNowBG.IsBusy = False And internetCurrentStatus Then
            getNowBG.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Fetches every imsg row for this mid sent by the other operator to this one, then deletes
    ''' those ids. If the connection fails, ds_op_chat keeps no tables and the completion handler
    ''' treats the poll as empty.
    ''' </summary>
    Private Sub getNowBG_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles getNowBG.DoWork
        Dim dbConn As New MySqlConnection(connString_Server)
        ' The inner join means only rows whose sender has an adminsessions entry are fetched.
        Dim query As New MySqlCommand("select imsg.id, imsg.message, imsg.datestamp, adminsessions.available, adminsessions.inchat from imsg, adminsessions where adminsessions.adminid = imsg.from and imsg.mid = @mid and imsg.from = @from and imsg.to = @to order by imsg.id asc", dbConn)
        query.Parameters.AddWithValue("@mid", m_id)
        query.Parameters.AddWithValue("@from", chattingwith.Text)
        query.Parameters.AddWithValue("@to", oName)
        Dim da As New MySqlDataAdapter
        Dim DS_DATA As Integer

        Try
            dbConn.Open()
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "getNowBG_DoWork")
            Exit Sub
        End Try

        ' Clearing first makes Fill create a fresh Tables(0) instead of adding rows to an old one.
        ds_op_chat.Tables.Clear()
        da.SelectCommand = query
        da.Fill(ds_op_chat)
        DS_DATA = ds_op_chat.Tables(0).Rows.Count

        If DS_DATA > 0 Then

            Dim datasfirstid As Integer = ds_op_chat.Tables(0).Rows(0).Item(0)
            Dim datasmaxid As Integer = ds_op_chat.Tables(0).Rows(DS_DATA - 1).Item(0)
            ' Removes the ids from the first fetched row to the last for this mid, from the other
            ' operator to this one, so each fetched message is handed over once and does not come
            ' back on the next poll. The rows are ordered by id ascending, so the first and last
            ' rows hold the lowest and highest ids.
            query = New MySqlCommand("delete from imsg where id BETWEEN " & datasfirstid & " AND " & datasmaxid & " and mid = @mid and `from` = @from and `to` = @to", dbConn)
            query.Parameters.AddWithValue("@mid", m_id)
            query.Parameters.AddWithValue("@from", chattingwith.Text)
            query.Parameters.AddWithValue("@to", oName)
            query.ExecuteNonQuery()

        End If

        dbConn.Close()
        dbConn.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. With no rows, a hidden idle form may dispose itself. With rows, a
    ''' hidden form is shown again, the typing label is updated, and real messages are stored
    ''' locally and written in one block. The state reset at the end runs on every completion.
    ''' </summary>
    Private Sub getNowBG_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles getNowBG.RunWorkerCompleted
        ' Tables.Count is 0 when DoWork returned before filling.
        If ds_op_chat.Tables.Count = 0 OrElse ds_op_chat.Tables(0).Rows.Count = 0 Then
            If hideme.Text = "1" And Not sendNowBG.IsBusy And auto_load = False Then
                common.removeOperator(chattingwith.Text)
                Dispose()
            End If
            typingLabel.Text = ""
        Else

            ' An arriving message re-shows a form that was hidden by closing.
            If hideme.Text = "1" And auto_load = False Then

                If common.IsActivated Then
                    Me.WindowState = FormWindowState.Minimized
                Else
                    Me.WindowState = FormWindowState.Normal
                End If
                Me.Show()

                hideme.Text = ""
            End If

            Dim _response As String = ""
            Dim _acc As String = ""

            ' One local connection serves the inserts for every row in the batch.
            Dim conn As SqlCeConnection = New SqlCeConnection(connString)
            conn.Open()
            For Each tablerows As DataRow In ds_op_chat.Tables(0).Rows
                Dim txtmsg As String = tablerows("message")
                Dim datestamp As String = tablerows("datestamp")
                Dim displaytime As String = "<font face='Arial' color='Gray' size='1'>[" + ReadUnixTimestamp(datestamp) + "]</font> "
                If txtmsg = "" Then
                    typingLabel.Text = ""
                End If

                ' The last row decides the label. Rows "typingop" then "hi" leave it empty; rows
                ' "hi" then "typingop" show it.
                If Trim(txtmsg) <> "" And Trim(txtmsg) = "typingop" Then
                    typingLabel.Text = "Operator '" & chattingwith.Text & "' is typing"
                Else
                    typingLabel.Text = ""
                End If

                ' Skips typing markers, empty rows and any row whose raw text equals the message
                ' already shown at Load.
                If txtmsg <> "" And Trim(txtmsg) <> "typingop" And txtmsg <> chattext Then
                    txtmsg = EncodeReceivedText(txtmsg)
                    txtmsg = txtmsg.Replace("\\", "\")
                    txtmsg = txtmsg.Replace("  ", "&nbsp;&nbsp;")
                    txtmsg = txtmsg.Replace(vbLf, "<br>")
                    txtmsg = txtmsg.Replace("\t", "&nbsp;&nbsp;")

                    Dim query As String = "INSERT INTO operators (opfrom, opto, message, dated, timed, sendfrom, opfromfullname) VALUES (@opfrom, @opto, @message, @dated, @timed, @sendfrom, @opfromfullname)"
                    Dim command As SqlCeCommand = New SqlCeCommand(query, conn)
                    command.Parameters.AddWithValue("@opfrom", chattingwith.Text)
                    command.Parameters.AddWithValue("@opto", oName)
                    command.Parameters.AddWithValue("@message", txtmsg)
                    command.Parameters.AddWithValue("@dated", system_date("short", ""))
                    command.Parameters.AddWithValue("@timed", datestamp)
                    command.Parameters.AddWithValue("@sendfrom", chattingwith.Text)
                    command.Parameters.AddWithValue("@opfromfullname", chattingwith_fullname.Text)
                    command.ExecuteNonQuery()
                    txtmsg = txtmsg.Replace(Environment.NewLine, "<br>")
                    txtmsg = MakeLink(txtmsg) 'Make link if msg any url(https://example.com)
                    txtmsg = processEmotImg(txtmsg)
                    txtmsg = displaytime & txtmsg
                    Dim fromX As String = "<font face='Arial' color='Black' size='2'><b>" + display_name_your + ": </b></font>"
                    _response = "<font face='Arial' color='Red' size='2'>" + txtmsg + "</font>"

                    ' Accumulating the divs gives one write, one sound and one flash per batch.
                    _acc = _acc & "<div style='" + style1 + "'>" & fromX & _response & "</div>"
                End If
            Next
            conn.Close()

            ' A batch of only typing markers writes nothing and makes no sound.
            If _acc <> "" Then
                If My.Settings.playSoundInOps Then
                    Dim stream As Byte() = New Byte(My.Resources._get.Length) {}
                    My.Resources._get.Read(stream, 0, My.Resources._get.Length)
                    My.Computer.Audio.Play(stream, AudioPlayMode.Background)
                End If
                If Not opchat.Focused Then
                    Try : FlashWindow(Me.Handle, 1) : Catch ex As TypeLoadException : End Try
                End If
                startChat.Document.Window.ScrollTo(0, 1000000)
                docs.Write(_acc + STR_Br)
                startChat.Document.Window.ScrollTo(0, 1000000)
            End If
        End If

        ' Clearing chattext ends the duplicate check after the first poll, and clearing the tables
        ' makes the next completion start clean.
        chattext = ""
        ds_op_chat.Tables.Clear()

        If auto_load Then
            auto_load = False
        End If
    End Sub

    ''' <summary>
    ''' An empty box suppresses the key press up front. The final Else restores ordinary keys, so
    ''' only Enter and Ctrl+Enter on an empty box stay suppressed.
    ''' </summary>
    Private Sub opchat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles opchat.KeyDown
        If Trim(opchat.Text) = "" Then
            e.SuppressKeyPress = True
        End If

        ' A paste with no text on the clipboard shows a message and returns before the send
        ' branches.
        If (e.Control AndAlso (e.KeyCode = Keys.V)) OrElse (e.Shift AndAlso (e.KeyCode = Keys.Insert)) Then
            If (Clipboard.ContainsText() = False) Then
                common.DisplayMessage("You are not allowed to paste object", MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Ctrl+Enter never sends.
        If (e.KeyCode = Keys.Enter AndAlso e.Control) Then
        ElseIf (e.Control AndAlso e.KeyCode = Keys.A) Then
            ' Selection is done by hand, and the key press is suppressed.
            e.SuppressKeyPress = True
            opchat.[Select](0, opchat.Text.Length)
        ElseIf (e.KeyCode = Keys.Enter) Then
            If Trim(opchat.Text) <> "" Then
                ' Suppressing the press keeps the Enter from leaving a new line after sending.
                e.SuppressKeyPress = True
                sendChat()
                opchat.Focus()
            End If
        Else
            e.SuppressKeyPress = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Unless formIsClosed is set, closing only hides the form and sets hideme.Text to "1". The
    ''' timers keep running: an arriving message re-shows the form, and an idle hidden form disposes
    ''' itself.
    ''' </summary>
    Private Sub startOperatorChat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If formIsClosed = False Then
            e.Cancel = True
            hideme.Text = "1"
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Enables the image or link submenu by the tag of the element last under the mouse. With no
    ''' tracked element, the previous states stay.
    ''' </summary>
    Private Sub webbMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles webbMenu.Opening
        If Not IsNothing(oElement) Then
            If oElement.TagName = "IMG" Then
                ImageToolStripMenuItem.Enabled = True
            Else
                ImageToolStripMenuItem.Enabled = False
            End If
            If oElement.TagName = "A" Then
                LinkToolStripMenuItem.Enabled = True
            Else
                LinkToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the parent item's enabled state to its three image actions.
    ''' </summary>
    Private Sub ImageToolStripMenuItem_EnabledChanged(sender As Object, e As EventArgs) Handles ImageToolStripMenuItem.EnabledChanged
        If ImageToolStripMenuItem.Enabled Then
            OpenImageToolStripMenuItem.Enabled = True
            SaveAsToolStripMenuItem.Enabled = True
            CopyImageToolStripMenuItem.Enabled = True
        Else
            OpenImageToolStripMenuItem.Enabled = False
            SaveAsToolStripMenuItem.Enabled = False
            CopyImageToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Passes the parent item's enabled state to both link actions.
    ''' </summary>
    Private Sub LinkToolStripMenuItem_EnabledChanged(sender As Object, e As EventArgs) Handles LinkToolStripMenuItem.EnabledChanged
        If LinkToolStripMenuItem.Enabled Then
            OpenLinkToolStripMenuItem.Enabled = True
            CopyLinkAddressToolStripMenuItem.Enabled = True
        Else
            OpenLinkToolStripMenuItem.Enabled = False
            CopyLinkAddressToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub docs_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles docs.MouseDown
        ' The test uses the element tracked before this click; oElement is refreshed only
        ' afterwards.
        If (e.MouseButtonsPressed = MouseButtons.Right AndAlso oElement IsNot Nothing AndAlso oElement.TagName = "INPUT") Then
            startChat.IsWebBrowserContextMenuEnabled = True
        End If
        oElement = docs.GetElementFromPoint(New Point(e.MousePosition.X, e.MousePosition.Y))
    End Sub

    Private Sub docs_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles docs.MouseMove
        ' Failures of GetElementFromPoint during mouse movement are ignored, leaving oElement
        ' unchanged.
        On Error Resume Next
        oElement = docs.GetElementFromPoint(New Point(e.MousePosition.X, e.MousePosition.Y))

    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        ' Copies the browser's current selection to the clipboard.
        docs.ExecCommand("Copy", False, DBNull.Value)
    End Sub

    Private Sub OpenLinkToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OpenLinkToolStripMenuItem.Click
        common.openURL(oElement.GetAttribute("HREF"))
    End Sub

    Private Sub CopyLinkAddressToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyLinkAddressToolStripMenuItem.Click
        Clipboard.SetText(oElement.GetAttribute("HREF"))
    End Sub

    ''' <summary>
    ''' Offers the last "/" segment of the image src as the file name; "a/b/c.png" gives "c.png".
    ''' The file is always written in GIF format whatever extension is chosen. Finally disposes the
    ''' dialog and the temporary PictureBox on every path.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim newPic As New PictureBox
        Dim savefile As New System.Windows.Forms.SaveFileDialog()
        Try
            Dim DownloadsFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)

            savefile.InitialDirectory = DownloadsFolder.ToString
            Dim imagename As String() = Split(oElement.GetAttribute("src"), "/")

            savefile.Title = "Save web image"
            savefile.FileName = imagename(UBound(imagename)).ToString

            If savefile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Leaving here still runs the Finally block.
                If savefile.FileName = String.Empty Then
                    Exit Sub
                End If
                AppManager.LoadWebImageToPictureBox(newPic, oElement.GetAttribute("src"))
                newPic.Image.Save(savefile.FileName, System.Drawing.Imaging.ImageFormat.Gif)
            End If
        Catch ex As Exception
            common.DisplayMessage(ex.Message, MessageBoxIcon.Error)
        Finally
            newPic.Dispose()
            savefile.Dispose()
        End Try

    End Sub

    Private Sub OpenImageToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OpenImageToolStripMenuItem.Click
        common.openURL(oElement.GetAttribute("src"))
    End Sub

    Private Sub CopyImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyImageToolStripMenuItem.Click
        ' Loads the image through a temporary PictureBox, then puts its Image on the clipboard.
        Dim newPic As New PictureBox

        AppManager.LoadWebImageToPictureBox(newPic, oElement.GetAttribute("src"))

        Clipboard.SetImage(newPic.Image)
        newPic.Dispose()
    End Sub

    ''' <summary>
    ''' After confirmation, blanks the view and deletes today's local rows in both directions.
    ''' Messages still queued in opQlist or waiting in imsg are not affected.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If sendNowBG.IsBusy Then
            sendNowBG.CancelAsync()
        End If

        Dim msgboxinfo As DialogResult = XtraMessageBox.Show("Are you sure want to clear all conversation?", "Clear History", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If msgboxinfo = DialogResult.Yes Then
            startChat.Navigate("about:blank")

            Dim chatwith As String = chattingwith.Text
            Dim currentDate As String = system_date("short", "")

            Try
                Dim conn As SqlCeConnection = New SqlCeConnection(connString)
                conn.Open()
                Dim query As String = "delete from operators where ((opfrom = @opfrom1 and opto = @opto1) OR (opfrom = @opfrom2 and opto = @opto2)) and dated = @dated"
                Dim command As SqlCeCommand = New SqlCeCommand(query, conn)
                command.Parameters.AddWithValue("@opfrom1", oName)
                command.Parameters.AddWithValue("@opto1", chatwith)
                command.Parameters.AddWithValue("@opfrom2", chatwith)
                command.Parameters.AddWithValue("@opto2", oName)
                command.Parameters.AddWithValue("@dated", currentDate)
                command.ExecuteNonQuery()
                conn.Close()
            Catch ex As Exception
                common.DisplayMessage(ex.Message, MessageBoxIcon.Error)
            End Try

            ' Reassigning docs attaches the WithEvents handlers and later writes to the document
            ' created by the new navigation.
            docs = startChat.Document
            docs.Write(String.Empty)
        End If
    End Sub

    Private Sub SimpleButton1_KeyDown(sender As Object, e As KeyEventArgs) Handles SimpleButton1.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub SimpleButton2_KeyDown(sender As Object, e As KeyEventArgs) Handles SimpleButton2.KeyDown
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' Ctrl+C, Ctrl+V and Ctrl+A keep normal key preprocessing; every other key is marked as input
    ''' for the browser control.
    ''' </summary>
    Private Sub startChat_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles startChat.PreviewKeyDown
        If e.Control AndAlso e.KeyCode = Keys.C Then
            e.IsInputKey = False
        ElseIf (e.Control AndAlso e.KeyCode = Keys.V) Then
            e.IsInputKey = False
        ElseIf (e.Control AndAlso e.KeyCode = Keys.A) Then
            e.IsInputKey = False
        Else
            e.IsInputKey = True
        End If

    End Sub

    ''' <summary>
    ''' Each edit that leaves non-blank text may queue a typing marker for the other operator.
    ''' </summary>
    Private Sub opchat_TextChanged(sender As System.Object, e As System.EventArgs) Handles opchat.TextChanged
        If Trim(opchat.Text) <> "" Then
            add_in_queue()
        End If
    End Sub

    ''' <summary>
    ''' Decoding first avoids double encoding. "a&amp;amp;b" decodes to "a&amp;b" and encodes back
    ''' to "a&amp;amp;b", while "a&lt;b" becomes "a&amp;lt;b".
    ''' </summary>
    Private Shared Function EncodeReceivedText(ByVal text As String) As String
        Return HttpUtility.HtmlEncode(HttpUtility.HtmlDecode(text))
    End Function

    ''' <summary>
    ''' Adds "typingop" only when it is not already the last queued item. The queue ["hi"] becomes
    ''' ["hi", "typingop"], and further keystrokes add nothing until something else is queued.
    ''' </summary>
    Private Sub add_in_queue()
        Dim Qlang As Integer = opQlist.Items.Count
        Dim last_item As String = ""
        If Qlang > 0 Then
            ' With an empty queue, last_item stays "" and the marker is added.
            last_item = opQlist.Items.Item(Qlang - 1)
        End If
        If last_item <> "typingop" Then
            opQlist.Items.Add("typingop")
        End If
    End Sub

End Class
