' Runs the chat window's message composer and the tools around the selected chat tab. The composer
' formats text, filters pasted content, maps shortcut keys, sends messages and queues a typing
' marker. The other handlers open or reuse helper forms, search and highlight the visitor grid,
' drive the tray icon and trim memory. Every per-chat action finds its CreateChat control by the
' name "chat" & current_snid inside the selected tab page. The fields boldstyle and underlinestyle
' keep the chosen styles, so rtb_TextChanged can put them back each time the box is emptied. In
' search_filter, matches are highlighted, moved to the top, rebound, and then highlighted again.
Imports System.Threading.Thread
Imports System.Net.Mail
Imports System.Threading


Partial Public Class Chat
    Inherits System.Windows.Forms.Form

    Private Delegate Sub GetInternetStatus_del()
    Private Delegate Sub LogoutApplicationDo_Del()
    Private Delegate Sub LoadRequestDo_del()
    Private Delegate Sub ExitApplicationDo_del()

    ''' <summary>
    ''' Toggles Bold on the selection and leaves the other style flags as they are. Example:
    ''' Bold|Underline (1+4=5) minus Bold gives Underline (4). The button state and the sticky
    ''' boldstyle flag are then read back from the resulting font. When SelectionFont is Nothing, as
    ''' with a selection that spans mixed fonts, the exception is swallowed and nothing changes.
    ''' </summary>
    Private Sub BoldToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BoldToolStripButton.Click
        Try
            Dim tempFont As Font = rtb.SelectionFont
            Dim NewFontStyle As FontStyle
            If rtb.SelectionFont.Bold Then
                ' Subtracting acts as clearing the flag only because this branch runs when Bold is
                ' already set. The Else branch adds the flag only when it is absent.
                NewFontStyle = tempFont.Style - FontStyle.Bold
            Else
                NewFontStyle = tempFont.Style + FontStyle.Bold
            End If
            rtb.SelectionFont = New Font(tempFont.FontFamily, tempFont.Size, NewFontStyle)
            BoldToolStripButton.Checked = IIf(rtb.SelectionFont.Bold = True, True, False)
            boldstyle = IIf(BoldToolStripButton.Checked = True, True, False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same toggle as bold, using the Underline flag (4). For example, Bold (1) becomes
    ''' Bold|Underline (5), and boldstyle is left unchanged.
    ''' </summary>
    Private Sub UnderlineToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnderlineToolStripButton.Click
        Try
            Dim tempFont As Font = rtb.SelectionFont
            Dim NewFontStyle As FontStyle
            If rtb.SelectionFont.Underline Then
                NewFontStyle = tempFont.Style - FontStyle.Underline
            Else
                NewFontStyle = tempFont.Style + FontStyle.Underline
            End If
            rtb.SelectionFont = New Font(tempFont.FontFamily, tempFont.Size, NewFontStyle)
            UnderlineToolStripButton.Checked = IIf(rtb.SelectionFont.Underline = True, True, False)
            underlinestyle = IIf(UnderlineToolStripButton.Checked = True, True, False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the bold and underline buttons in step with the font at the caret or at a
    ''' one-character selection. Longer selections leave the buttons as they are.
    ''' </summary>
    Private Sub rtb_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtb.SelectionChanged
        Try
            If rtb.SelectionLength > 1 Then Exit Sub
            ' set values to controls
            BoldToolStripButton.Checked = rtb.SelectionFont.Bold
            UnderlineToolStripButton.Checked = rtb.SelectionFont.Underline
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A blank box, whether emptied by the user or by sendNow, resets the box font to the chosen
    ''' family and size and reapplies the sticky styles and colour, so the next typed text keeps the
    ''' operator's format. A non-blank change only queues the typing marker.
    ''' </summary>
    Private Sub rtb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtb.TextChanged
        If (Trim(rtb.Text) = "") Then
            Dim currentfamily As FontFamily
            If (fontfamilylist.SelectedIndex <> -1) Then
                currentfamily = CType(fontfamilylist.SelectedValue, FontFamily)
            Else
                ' Defaults to Arial at size 10 when no family or size is selected in the lists.
                currentfamily = New FontFamily("Arial")
            End If
            If (fontsizelist.SelectedIndex <> -1) Then
                fontsize = Int(fontsizelist.SelectedItem.Value)
            Else
                fontsize = 10
            End If
            ' The Font constructor throws ArgumentException when a family has no Regular style, so
            ' Bold is tried as the fallback.
            Try
                rtb.SelectionFont = New Font(currentfamily, fontsize, FontStyle.Regular)
                rtb.Font = New Font(currentfamily, fontsize, FontStyle.Regular)
            Catch ex As Exception
                rtb.SelectionFont = New Font(currentfamily, fontsize, FontStyle.Bold)
                rtb.Font = New Font(currentfamily, fontsize, FontStyle.Bold)
            End Try
            ' The sticky flag is reapplied with the same toggle as the button, judged from the
            ' font just set. A Regular reset plus boldstyle therefore gives Bold.
            If (boldstyle = True) Then
                Dim tempFont As Font = rtb.SelectionFont
                Dim NewFontStyle As FontStyle
                If rtb.SelectionFont.Bold Then
                    NewFontStyle = tempFont.Style - FontStyle.Bold
                Else
                    NewFontStyle = tempFont.Style + FontStyle.Bold
                End If
                ' Sets the button from the sticky flag. The next line copies it back, so boldstyle
                ' itself stays True.
                BoldToolStripButton.Checked = IIf(boldstyle = True, True, False)
                boldstyle = IIf(BoldToolStripButton.Checked = True, True, False)
                rtb.SelectionFont = New Font(tempFont.FontFamily, tempFont.Size, NewFontStyle)
                rtb.Font = New Font(tempFont.FontFamily, tempFont.Size, NewFontStyle)
            End If
            If (underlinestyle = True) Then
                Dim tempFont As Font = rtb.SelectionFont
                Dim NewFontStyle As FontStyle
                If rtb.SelectionFont.Underline Then
                    NewFontStyle = tempFont.Style - FontStyle.Underline
                Else
                    NewFontStyle = tempFont.Style + FontStyle.Underline
                End If
                ' Same round trip as bold. The button shows the sticky underline state, and
                ' underlinestyle stays True.
                UnderlineToolStripButton.Checked = IIf(underlinestyle = True, True, False)
                underlinestyle = IIf(UnderlineToolStripButton.Checked = True, True, False)
                rtb.SelectionFont = New Font(tempFont.FontFamily, tempFont.Size, NewFontStyle)
                rtb.Font = New Font(tempFont.FontFamily, tempFont.Size, NewFontStyle)
            End If
            ' Colour comes from the picker and is applied to both the selection and the box, so
            ' typed text and the default colour agree.
            rtb.SelectionColor = fontcolor.SelectedColor
            rtb.ForeColor = rtb.SelectionColor
        Else
            add_in_queue()
        End If
    End Sub

    Private Sub rtb_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtb.GotFocus
        chattab.SelectedTabPage.Image = My.Resources.visitor1
    End Sub

    ''' <summary>
    ''' Appends the marker "typingop" to the current chat's qlist unless it is already the last
    ''' item, so a run of keystrokes adds one marker. For example, ["hello"] becomes
    ''' ["hello","typingop"], and further keys leave it unchanged. On an empty queue, lastitem stays
    ''' "" and the marker is added. sendNow adds message HTML to this same list.
    ''' </summary>
    Private Sub add_in_queue()
        Dim currentChatTab As CreateChat
        ' Requires the selected tab page to host a control named "chat" plus current_snid.
        ' Controls(name) gives Nothing otherwise, and the next line would then throw.
        currentChatTab = CType(chattab.SelectedTabPage.Controls("chat" & current_snid), CreateChat)
        Dim lastitem As String
        Dim totalitem As Integer
        totalitem = currentChatTab.qlist.Items.Count
        lastitem = ""
        If totalitem > 0 Then
            lastitem = currentChatTab.qlist.Items.Item(totalitem - 1)
        End If
        If Not lastitem = "typingop" Then
            currentChatTab.qlist.Items.Add("typingop")
        End If
    End Sub

    Private Sub rtb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtb.KeyDown
        ' Ctrl+V and Shift+Insert are both handled here. Non-text clipboard content is refused
        ' with a message. Text is pasted in the plain "Text" format, so no RTF objects or
        ' formatting arrive. The key press is suppressed in both cases so the box's own paste does
        ' not run as well.
        If (e.Control = True AndAlso e.KeyCode = Keys.V) OrElse (e.Shift = True AndAlso e.KeyCode = Keys.Insert) Then
            If Not (Clipboard.ContainsText()) Then
                Dim msg As String = "You are not allowed to paste object"
                Dim msgtype As MessageBoxIcon = MessageBoxIcon.Error
                DisplayMessage(msg, msgtype)
                e.SuppressKeyPress = True
            Else
                rtb.Paste(DataFormats.GetFormat("Text"))
                e.SuppressKeyPress = True
            End If

        Else
            ' Ctrl+Enter on a blank box is swallowed. Otherwise it passes through, so the box
            ' inserts a line break instead of sending.
            If (e.KeyCode = Keys.Enter AndAlso e.Control = True) Then
                If (Trim(rtb.Text) = "") Then
                    e.SuppressKeyPress = True
                End If
            ElseIf (e.Control = True AndAlso e.KeyCode = Keys.B) Then
                ' Shortcuts go through PerformClick so the button handlers also update the sticky
                ' style flags.
                BoldToolStripButton.PerformClick()
            ElseIf (e.Control = True AndAlso e.KeyCode = Keys.U) Then
                UnderlineToolStripButton.PerformClick()
            ElseIf (e.Control = True AndAlso e.KeyCode = Keys.A) Then
                e.SuppressKeyPress = True
                ' Mono's RichTextBox keeps the length of a Select(0, length) after the text is
                ' deleted, and the box's font and colour then can't be read: SelectAll instead.
                rtb.SelectAll()
            ElseIf (e.KeyCode = Keys.Enter) Then
                ' Plain Enter sends. Suppressing it keeps a newline out of the box before it is
                ' cleared.
                e.SuppressKeyPress = True
                sendNow()
            Else
                e.SuppressKeyPress = False
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Suppresses the key press for every key while the send button has focus.
    ''' </summary>
    Private Sub sendBtn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sendBtn.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub sendBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendBtn.Click
        sendNow()
    End Sub

    ''' <summary>
    ''' Converts the box's RTF to HTML through r2h and turns URLs into links. That version is queued
    ''' on the chat's qlist, before emoticon images and the timestamp are added. The message is then
    ''' decorated and written into the tab's web document. A blank box sends nothing but is still
    ''' cleared and refocused.
    ''' </summary>
    Private Sub sendNow()
        Dim yt As String
        Dim op As String = ""
        yt = ""
        If (Trim(rtb.Text) <> "") Then
            Dim thtml As String
            thtml = rtb.Rtf
            ' The RTF is HTML-encoded before conversion. Double spaces become &nbsp; pairs so runs
            ' of spaces survive HTML whitespace collapsing.
            thtml = System.Web.HttpUtility.HtmlEncode(thtml)
            thtml = thtml.Replace("  ", "&nbsp;&nbsp;")
            r2h.rtf = thtml
            yt = r2h.html
            yt = MakeLink(yt)
            Dim currentChatTab As CreateChat
            currentChatTab = CType(chattab.SelectedTabPage.Controls("chat" & current_snid), CreateChat)
            currentChatTab.qlist.Items.Add(yt)
            yt = processEmotImg(yt)
            ' The timestamp uses the format string from My.Settings.dateformat and is shown small
            ' and grey before the message body.
            Dim nd As String = " <font face='Arial' color='Gray' size='1'>" & "[" & Now().ToString(My.Settings.dateformat) & "]" & "</font> "
            yt = nd & yt

            ' The operator name header is written only when lastmessage is not "1". This method
            ' sets it to "1" after writing, so consecutive sends from here show the header only
            ' once.
            If (currentChatTab.lastmessage.Text = "1") Then
                op = ""
            Else
                op = "<br><div style='margin-bottom: 5px;'><span style='border-bottom: 1px solid Blue;'><font face='Arial' color='Blue' size='2'><b>" & opFullName & ":</b></font></span></div>"
            End If
            yt = "<font face='Arial' color='Black' size='2'>" & yt & "</font>"
            ' The y value 1000000 is simply far past the end, so the view jumps to the bottom.
            ' Scrolling again after the write brings the new message into view.
            currentChatTab.webb.Document.Window.ScrollTo(0, 1000000)
            currentChatTab.docs.write(op & "<div style='line-height: 18px;'>" & yt & "</div>")
            currentChatTab.webb.Document.Window.ScrollTo(0, 1000000)
            currentChatTab.lastmessage.Text = "1"
            If (soundBtn.Checked And My.Settings.PlaySoundOut) Then
                Dim bmuspb As Byte()
                ' Reads the send sound resource into a byte array. Background mode returns at
                ' once, so sending does not wait for the sound.
                ReDim bmuspb(My.Resources.send.Length)
                My.Resources.send.Read(bmuspb, 0, My.Resources.send.Length)
                My.Computer.Audio.Play(bmuspb, AudioPlayMode.Background)
            End If
            thtml = Nothing
        End If

        ' The text is set to a space first so it changes even when the box was already empty. Both
        ' values trim to blank, so rtb_TextChanged resets font and colour rather than queuing a
        ' typing marker.
        rtb.Text = " "
        rtb.Clear()
        rtb.Focus()
    End Sub

    Private Sub btnReference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReference.Click
        Dim currentChatTab As CreateChat
        currentChatTab = CType(chattab.SelectedTabPage.Controls("chat" & current_snid), CreateChat)
        ' An open LoadReferenceChat whose TextBox1 matches this visitor name is brought forward
        ' instead of opening a second one. An empty refid means there is no reference chat, and an
        ' error is shown.
        If (currentChatTab.refid.Text <> "") Then
            For Each frm As Form In Application.OpenForms
                If (frm.Name = "LoadReferenceChat") Then
                    Dim lchat As LoadReferenceChat
                    lchat = CType(frm, LoadReferenceChat)
                    If (lchat.TextBox1.Text = currentChatTab.cvname.Text) Then
                        lchat.BringToFront()
                        Exit Sub
                    End If
                End If
            Next
            Dim frmref As New LoadReferenceChat(currentChatTab.cvname.Text, currentChatTab.sidbox_temp.Text, currentChatTab.refid.Text, currentChatTab.display_question.Text)
            frmref.Show()
        Else
            Dim msg As String = "No reference chat found"
            Dim msgtype As MessageBoxIcon = MessageBoxIcon.Error
            DisplayMessage(msg, msgtype)
        End If
    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArchieve.Click
        Dim currentChatTab As CreateChat
        currentChatTab = CType(chattab.SelectedTabPage.Controls("chat" & current_snid), CreateChat)
        ' Reuses an ArchiveVisitor already open for this visitor name. A new one gets its TextBox1
        ' set to the name so this same lookup finds it later.
        For Each frm As Form In Application.OpenForms
            If (frm.Name = "ArchiveVisitor") Then
                Dim archforms As ArchiveVisitor
                archforms = CType(frm, ArchiveVisitor)
                If (archforms.TextBox1.Text = currentChatTab.cvname.Text) Then
                    archforms.BringToFront()
                    Exit Sub
                End If
            End If
        Next
        Dim demo As New ArchiveVisitor(currentChatTab.cvname.Text, currentChatTab.cvip.Text, "", "")
        demo.TextBox1.Text = currentChatTab.cvname.Text
        demo.Show()
    End Sub

    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        ' The chat sid is handed to the SendFile dialog before the modal ShowDialog, so the dialog
        ' knows which chat it belongs to.
        SendFile.set_current_snid = current_snid
        SendFile.ShowDialog()
    End Sub

    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        ' Transfers are refused while internetCurrentStatus is False.
        If Not (internetCurrentStatus) Then
            DisplayMessage(accessDenied, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The sid is captured once and used for the lookup, the dialog and the tab search, all
        ' against the same chat.
        Dim transsid As String = current_snid
        Dim chtab As CreateChat
        chtab = CType(chattab.SelectedTabPage.Controls("chat" & transsid), CreateChat)
        Dim trans As New TransferChat(chtab.sidbox_temp.Text, chtab.cvname.Text, chtab.cvip.Text)
        trans.ShowDialog()
        Dim transferred As String = trans.ChildData
        ' ChildData "1" means the transfer went through. The transcript is saved (failures are
        ' ignored), sidbox is cleared, the tab's tooltip is set to "chatisclosed", and the chat
        ' timer is stopped.
        If (transferred = "1") Then
            Try
                addTranscripts(chtab.webb.DocumentText, chtab.sidbox.Text)
            Catch ex As Exception
            End Try
            chtab.sidbox.Text = "" ' clear the sidbox
            For i As Integer = 0 To chattab.TabPages.Count - 1
                Dim tp As DevExpress.XtraTab.XtraTabPage = chattab.TabPages(i)
                If (tp.Name = transsid) Then
                    chattab.TabPages(i).Tooltip = "chatisclosed"
                    Dim tb As CreateChat
                    tb = CType(chattab.TabPages(i).Controls("chat" & transsid), CreateChat)
                    tb.stop_timer()
                    ' The input panel is disabled only when the transferred chat's tab is still
                    ' the selected one.
                    If chattab.SelectedTabPage.Name <> transsid Then
                        Exit For
                    End If
                    split1.Panel2.Enabled = False
                    Exit For
                End If
            Next

        End If
        transsid = ""
    End Sub

    ''' <summary>
    ''' Scans rows in order, moving the grid's current row to each one to read its "sid" cell.
    ''' Returns the first match's RowIndex, for example 2 when the sid is on the third row, or -1
    ''' when there is none. The grid's current row is left wherever the scan stopped.
    ''' </summary>
    Public Function GetQuickRowIndexes(ByVal sidvalue As String) As Integer
        Dim rw As Integer = -1
        Dim ck As String
        For i As Integer = 0 To VisitorsGrid.RowCount - 1
            VisitorsGrid.Row = i
            Dim currentRow As Janus.Windows.GridEX.GridEXRow = VisitorsGrid.GetRow()
            ck = currentRow.Cells("sid").Value
            If (ck = sidvalue) Then
                rw = currentRow.RowIndex
                Exit For
            End If
        Next
        Return rw
    End Function

    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        Dim currentChatTab As CreateChat
        currentChatTab = CType(chattab.SelectedTabPage.Controls("chat" & current_snid), CreateChat)

        ' -1 means the visitor is no longer in the grid, so no details window is opened.
        Dim rwidx As Integer = GetQuickRowIndexes(currentChatTab.sidbox_temp.Text)
        If (rwidx = -1) Then
            DisplayMessage("Visitor Detail not found. Visitor is not available.", MessageBoxIcon.Error)
            Exit Sub
        End If
        If (rwidx <> -1) Then
            ' At most one open VisitorInfo marked "details" is closed and disposed, so the new one
            ' for this row replaces it.
            For Each frm As Form In Application.OpenForms
                If (frm.Name = "VisitorInfo") Then
                    Dim vinfo As VisitorInfo
                    vinfo = CType(frm, VisitorInfo)
                    If (vinfo.TextBox1.Text = "details") Then
                        vinfo.Close()
                        vinfo.Dispose()
                        Exit For
                    End If
                End If
            Next
            Dim view As New VisitorInfo(rwidx)
            view.Show()
        End If
    End Sub

    Private Sub SimpleButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFootPrint.Click
        Dim currentChatTab As CreateChat
        currentChatTab = CType(chattab.SelectedTabPage.Controls("chat" & current_snid), CreateChat)
        Dim rwidx As Integer = GetQuickRowIndexes(currentChatTab.sidbox_temp.Text)

        If (rwidx = -1) Then
            DisplayMessage("Visitor footprints not found. Visitor is not available.", MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Any open ShowFootprints marked "footprints" is brought forward instead of opening
        ' another. The sid shown in that form is not compared.
        For Each frm As Form In Application.OpenForms
            If (frm.Name = "ShowFootprints") Then
                Dim sfp As ShowFootprints
                sfp = CType(frm, ShowFootprints)
                If (sfp.TextBox1.Text = "footprints") Then
                    sfp.BringToFront()
                    Exit Sub
                End If
            End If
        Next
        Dim footprintsForm As New ShowFootprints(currentChatTab.sidbox_temp.Text)
        footprintsForm.Show()
    End Sub

    Private Sub GridDepartments_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridDepartments.ColumnButtonClick
        ' Ignores clicks that are not on a cell of a record row, such as headers or group rows.
        ' Then it opens the department's operator list modally with the row's id and name.
        If GridDepartments.HitTest() <> Janus.Windows.GridEX.GridArea.Cell Then Exit Sub
        Dim currentRow As Janus.Windows.GridEX.GridEXRow = GridDepartments.CurrentRow()
        If currentRow Is Nothing OrElse currentRow.RowType <> Janus.Windows.GridEX.RowType.Record Then Exit Sub
        Dim depid As String = CType(GridDepartments.CurrentRow.Cells("id").Value, String)
        Dim depname As String = CType(GridDepartments.CurrentRow.Cells("name").Value, String)
        Dim depForm As New OpsDepList(depid, depname)
        depForm.ShowDialog()
    End Sub

    Private Sub Tray_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then
            ' opStatus 0 shows "Offline", 1 shows "Online", and any other value shows "Away". The
            ' balloon is shown for 1000 ms.
            Dim myStatus As String = IIf(opStatus = 0, "Offline", IIf(opStatus = 1, "Online", "Away"))
            Dim myResult As String = "Operator Profile" & vbCrLf & _
                                       "--------------------" & vbCrLf & _
                                        "Operator - """ & opFullName & " (" & oName & ")""" & vbCrLf & _
                                        "Status - """ + myStatus + """"
            Tray.ShowBalloonTip(1000, My.Application.Info.Title, myResult, ToolTipIcon.Info)
        End If
    End Sub
    ''' <summary>
    ''' Closes popupChat and restores the window to the state saved in currentWindowState, then
    ''' brings it to the front.
    ''' </summary>
    Private Sub Tray_MouseDoubleClick() Handles Tray.MouseDoubleClick, ShowConsoleToolStripMenuItem.Click
        ' setting all properties when dobuleclicked from tray icon
        popupChat.Close()
        Me.Show()
        Me.WindowState = currentWindowState
        Me.Activate()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' KeyUp fires after the pressed key changes the box, so the filter sees the text including
    ''' this key.
    ''' </summary>
    Private Sub txtSearchVisitor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchVisitor.KeyUp
        txtSearchVisitor.Focus()
        ' Blank text makes search_filter refetch the grid and stop there. Any other text runs the
        ' highlight and reorder search.
        If (Trim(txtSearchVisitor.Text) = "") Then
            search_filter("blank")
        Else
            search_filter()
        End If
    End Sub

    ''' <summary>
    ''' Matching is a case-insensitive substring test of the trimmed text against every cell of
    ''' every record row. A matching cell gets a yellow background, and each matching row's
    ''' DataTable index is collected once, in table order. Errors are logged through
    ''' WriteErrorMessage rather than shown.
    ''' </summary>
    Private Sub search_filter(Optional ByVal str As String = "")
        Try
            If (str = "blank") Then
                VisitorsGrid.Refetch()
            End If
            If (Trim(txtSearchVisitor.Text) = "") Then Exit Sub

            Dim arrRows As New ArrayList()
            Dim searchText As String = Trim(txtSearchVisitor.Text.ToLower())
            If (searchText <> "") Then
                Dim dt As DataTable
                Dim row As DataRow
                dt = TryCast(Me.VisitorsGrid.DataSource, DataTable)
                Dim gridRow As Janus.Windows.GridEX.GridEXRow
                Dim column As Janus.Windows.GridEX.GridEXCell
                For Each row In dt.Rows
                    gridRow = VisitorsGrid.GetRow(row)
                    If (gridRow.RowType = Janus.Windows.GridEX.RowType.Record) Then
                        For Each column In gridRow.Cells
                            If column.Value.ToString.ToLower.Contains(searchText) Then
                                Dim Fs As New Janus.Windows.GridEX.GridEXFormatStyle
                                Fs.BackColor = Color.Yellow
                                gridRow.Cells(column.Column).FormatStyle = Fs
                                If (arrRows.Contains(dt.Rows.IndexOf(row)) = False) Then arrRows.Add(dt.Rows.IndexOf(row))
                            End If
                        Next
                    End If
                Next
                ' Moves matches to the top in scan order. With 5 rows and matches at 2 and 4,
                ' moving 2 to 0 gives 2,0,1,3,4, and moving 4 to 1 gives 2,4,0,1,3. Earlier moves
                ' shift only rows above the moved index, and arrRows is ascending, so later
                ' indexes still point at the right rows.
                For i As Short = 0 To arrRows.Count - 1
                    Movedata(dt, arrRows(i), i)
                Next
                ' Rebinding through Nothing makes the grid take up the reordered table. Country
                ' icons are then set again, and the highlight pass below repeats against the new
                ' row positions.
                VisitorsGrid.DataSource = Nothing
                VisitorsGrid.DataSource = dt
                cl_country_icon()
                VisitorsGrid.Refresh()
                Dim tprow As DataRow
                For Each tprow In dt.Rows
                    gridRow = VisitorsGrid.GetRow(tprow)
                    If (gridRow.RowType = Janus.Windows.GridEX.RowType.Record) Then
                        For Each column In gridRow.Cells
                            If column.Value.ToString.ToLower.Contains(searchText) Then
                                Dim Fs As New Janus.Windows.GridEX.GridEXFormatStyle
                                Fs.BackColor = Color.Yellow
                                gridRow.Cells(column.Column).FormatStyle = Fs
                            End If
                        Next
                    End If
                Next
                ' Scrolls to the top, where the moved matches now sit.
                VisitorsGrid.VerticalScrollPosition = 0
                VisitorsGrid.Refresh()
            End If
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "search_filter")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the row's values into a new row, removes the original, and inserts the copy at Nidx.
    ''' For example, Oidx 3 and Nidx 0 puts the fourth row first, and rows 0 to 2 shift down by one.
    ''' </summary>
    Private Sub Movedata(ByRef dt As DataTable, ByVal Oidx As Short, ByVal Nidx As Short)
        Dim row As DataRow
        Dim row1 As DataRow
        row1 = dt.Rows(Oidx)
        row = dt.NewRow()
        row.ItemArray = row1.ItemArray
        dt.Rows.Remove(row1)
        dt.Rows.InsertAt(row, Nidx)
    End Sub

    Private Sub VisitorsGrid_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VisitorsGrid.RowCountChanged
        ' Keeps the visitor count label in step with the grid's row count.
        ToolStripLabel7.Text = "Total " + VisitorsGrid.RowCount.ToString() + " Visitor(s)"
    End Sub


    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLivecCall.Click
        ' Opens the live call dialog modally for the current chat's visitor sid.
        Dim currentChatTab As CreateChat = CType(chattab.SelectedTabPage.Controls("chat" & current_snid), CreateChat)
        Dim lc As New ShowLiveCall(currentChatTab.sidbox_temp.Text, "")
        lc.ShowDialog()
    End Sub

    Private Sub ProcessWorking()
        ' Starts the worker thread only once, while the field is still Nothing. It is a background
        ' thread, so it does not keep the process alive at exit.
        If (_worker_set_process Is Nothing) Then
            _worker_set_process = New System.Threading.Thread(AddressOf ProcessWorkingDo)
            _worker_set_process.IsBackground = True
            _worker_set_process.Start()
        End If
    End Sub

    Private Sub ProcessWorkingDo()
        ' Loops forever, sleeping 300000 ms (five minutes) per pass.
        While (True)
            System.Threading.Thread.Sleep(300000)
        End While
    End Sub

    Private Sub ProcessTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessTimer.Tick
        ' Forces a full collection and waits for finalizers so freed memory is released first.
        ' Then, on Windows NT only, SetProcessWorkingSetSize with -1 for both sizes asks Windows
        ' to trim the process working set as far as it can.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If (Environment.OSVersion.Platform = PlatformID.Win32NT) Then
            SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess().Handle, CType(-1, IntPtr), CType(-1, IntPtr))
        End If
    End Sub
End Class
