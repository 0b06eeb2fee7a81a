Imports System.Web

''' <summary>
''' The body of a chat-request tab (Chat.NotificationsAndTransfers.vb createVisitoNotification
''' fills lblquestion, lblcustom and lblsid): the visitor's question and custom fields, with Accept
''' and Refuse.
''' </summary>
Public Class ViewQuestion

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
        If My.Settings.isrtl Then DataGridView1.RightToLeft = Windows.Forms.RightToLeft.Yes
    End Sub

    ''' <summary>
    ''' The custom fields of the website's chat form, one per line as "Field: value".
    ''' </summary>
    Private Sub lblcustom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblcustom.TextChanged
        DataGridView1.Rows.Clear()
        Dim custom As String = HttpUtility.HtmlDecode(lblcustom.Text).Replace("<br>", vbLf).Replace(vbCr, "")
        For Each line As String In custom.Split(ControlChars.Lf)
            If Trim(line) = "" Then Continue For
            Dim colon As Integer = line.IndexOf(":")
            If colon > 0 Then
                DataGridView1.Rows.Add(Trim(line.Substring(0, colon)), Trim(line.Substring(colon + 1)))
            Else
                DataGridView1.Rows.Add("", Trim(line))
            End If
        Next
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        btnAccept.Enabled = False
        Dim sid As String = lblsid.Text
        Dim vname As String = If(Parent Is Nothing, "", Parent.Text)
        Dim question As String = lblquestion.Text
        If question = "" Then question = "-no question-"
        ' The accept replaces this control, so it runs once this click is over.
        Chat.BeginInvoke(New MethodInvoker(Sub() acceptChat(sid, vname, question)))
    End Sub

    Private Sub btnRefuse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefuse.Click
        ' Chat's refuse worker tells the server; the tab goes when it has answered.
        btnRefuse.Enabled = Not Chat.RefuseRequest(lblsid.Text)
    End Sub

    ''' <summary>
    ''' Accepts a visitor's request, from this tab's Accept or from the newRequest popup: the
    ''' request tab gets a CreateChat, which tells the server (invitereq "0"). Returns True when a
    ''' request tab with this sid was turned into a chat.
    ''' </summary>
    Friend Shared Function acceptChat(ByVal newsnid As String, ByVal newname As String, ByVal nquestion As String) As Boolean
        Dim accepted As Boolean = False

        ' Runs before the tab lookup, so it runs even when no tab matches the session id.
        UpdateNotification("1", newsnid)

        For Each page As DevExpress.XtraTab.XtraTabPage In Chat.chattab.TabPages
            If page.Name = newsnid Then
                Chat.chattab.SelectedTabPage = page
                If Chat.chattab.SelectedTabPageIndex <> -1 Then
                    ' The "request" tooltip marks a tab not yet accepted. It is replaced below, so
                    ' a second accept does not rebuild the chat box.
                    If Chat.chattab.SelectedTabPage.Tooltip = "request" Then

                        'Fix bug for double chat box -> delete the old then create new empty chat box before adding control
                        For Each i As Control In page.Controls
                            i.Dispose()
                        Next

                        Dim nchat As New CreateChat
                        With nchat
                            .Name = "chat" & Chat.chattab.SelectedTabPage.Name
                            .Dock = System.Windows.Forms.DockStyle.Fill
                            .sidbox.Text = Chat.chattab.SelectedTabPage.Name
                            .sidbox_temp.Text = Chat.chattab.SelectedTabPage.Name
                            .invitereq.Text = "0"
                            .cvname.Text = Chat.chattab.SelectedTabPage.Text 'name
                            ' The IP is read from TooltipTitle here, before that field is cleared
                            ' below.
                            .cvip.Text = Chat.chattab.SelectedTabPage.TooltipTitle 'ip address
                            .refid.Text = "" 'ref
                            .display_question.Text = nquestion
                        End With

                        Chat.chattab.SelectedTabPage.TooltipTitle = ""
                        Chat.chattab.SelectedTabPage.Tooltip = Chat.chattab.SelectedTabPage.Name
                        Chat.chattab.SelectedTabPage.Image = My.Resources.visitor1
                        Chat.chattab.SelectedTabPage.Controls.Add(nchat)

                        accepted = True

                    End If
                End If
            End If
        Next
        WriteEventLog("Visitor request accept for: " & newname, "logs_2")
        If Chat.WindowState = FormWindowState.Minimized Then
            popupChat.Close()
            Chat.Show()
            Chat.WindowState = currentWindowState
        End If
        Return accepted
    End Function
End Class
