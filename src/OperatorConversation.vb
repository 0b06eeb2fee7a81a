' Shows this operator's chats with other operators, one grid row per counterpart and date, grouped
' by date with the newest first. The Load handler sets up that grouping and then calls
' loadConversations, which reads the local SQL Server Compact operators table filtered by oName.
' The link columns in each row act on that row's counterpart and date. "removed" deletes the day's
' messages in both directions, "viewrecord" opens or raises a ViewOPChatThread window, and
' "export" writes the exchange to a text or HTML file. The shared helpers turn a smiley token into
' an image tag under siteurl.
Imports DevExpress.XtraEditors
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Data
Imports System
Public Class OperatorConversation

    Private Const STR_Br As String = ""
    Private Const style1 As String = "display: block; line-height: 18px; margin: 0 0 5px; padding: 0 0 5px; border-bottom: 1px dashed #666666;"

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' MyBase.OnLoad raises Load, so the grid is already grouped and filled before the form is
        ' registered with Chat.VSManager.
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub OpToOpChatConversation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing first stops a repeated Load from stacking a second grouping on "dated".
        GridOPConversation.RootTable.Groups.Clear()

        Dim colGroup As Janus.Windows.GridEX.GridEXColumn = GridOPConversation.RootTable.Columns("dated")
        Dim group As Janus.Windows.GridEX.GridEXGroup = New Janus.Windows.GridEX.GridEXGroup(colGroup, Janus.Windows.GridEX.SortOrder.Descending)
        GridOPConversation.RootTable.Groups.Add(group)
        group = Nothing
        colGroup = Nothing

        loadConversations()

        ' A starting row is only selected when the query returned data.
        If (GridOPConversation.RowCount > 0) Then
            GridOPConversation.Row = 0
            GridOPConversation.VerticalScrollPosition = 0
        End If
    End Sub

    ''' <summary>
    ''' Public so it can be called again to refresh the grid. The query yields one row per distinct
    ''' (dated, opfrom, opto). Rows where this operator is the recipient then have opto overwritten
    ''' with the sender, so opto always names the other party. For example, with oName "a", a row
    ''' (opfrom "b", opto "a", dated d) becomes (b, b, d). Failures are logged through
    ''' WriteErrorMessage rather than shown, and the grid keeps its previous source.
    ''' </summary>
    Public Sub loadConversations()
        Try
            Using conn As SqlCeConnection = New SqlCeConnection(connString)
            conn.Open()
            Dim sqlcmd As String
            ' Received rows are dropped when their sender is anyone this operator wrote to on the
            ' same date. The subquery is matched on dated, so other dates are not affected.
            sqlcmd = "SELECT opfrom, opto, dated FROM operators where opfrom = @op1  or (opto= @op2 and opfrom not in ( select o2.opto from operators o2 where o2.opfrom = @op3 and o2.dated = operators.dated ) ) group by dated, opfrom, opto"
            Dim InfoCommand As New SqlCeCommand(sqlcmd, conn)
            ' Each placeholder needs its own parameter, so the same name is bound three times.
            InfoCommand.Parameters.AddWithValue("@op1", If(oName, ""))
            InfoCommand.Parameters.AddWithValue("@op2", If(oName, ""))
            InfoCommand.Parameters.AddWithValue("@op3", If(oName, ""))

            Dim InfoDataAdapter As SqlCeDataAdapter = New SqlCeDataAdapter(InfoCommand)
            Dim InfoData As DataSet = New DataSet
            InfoDataAdapter.Fill(InfoData, "operators")

            Dim index As Integer
            Dim row As DataRow
            If (InfoData.Tables(0).Rows.Count > 0) Then
                For index = 0 To InfoData.Tables(0).Rows.Count - 1
                    row = InfoData.Tables(0).Rows(index)
                    ' The rewrite changes only the in-memory DataSet and is never written back.
                    ' The link handlers below rely on it when they read opto as the counterpart.
                    If row.Item("opto") = oName Then
                        row.Item("opto") = row.Item("opfrom")
                    End If
                Next
            End If

            ' Fill created a single table named "operators", so Tables(0) and Tables("operators")
            ' are the same table.
            GridOPConversation.DataSource = InfoData.Tables("operators").DefaultView
            conn.Close()
            End Using
        Catch ex As Exception
            WriteErrorMessage(STR_Br, ex.Message, "loadConversations")
        End Try

    End Sub

    Private Sub GridOPConversation_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridOPConversation.LinkClicked
        Dim clmn As String = e.Column.Key
        Dim selectedOperator As String = ""
        Dim currentRow As Janus.Windows.GridEX.GridEXRow

        currentRow = GridOPConversation.CurrentRow


        If Not (currentRow Is Nothing) Then
            ' Group header rows also raise LinkClicked and are ignored. Only record rows carry
            ' opto and dated cells.
            If Not currentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                Exit Sub
            End If
            If (clmn = "removed") Then
                Dim ans As DialogResult = XtraMessageBox.Show("Are you sure want to remove selected conversation?", "Remove Operator Conversation", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If (ans = DialogResult.Yes) Then
                    Dim toperator As String = GridOPConversation.CurrentRow.Cells("opto").Value
                    Dim dated As String = GridOPConversation.CurrentRow.Cells("dated").Value
                    Try
                        Using conn As SqlCeConnection = New SqlCeConnection(connString)
                        conn.Open()
                        Dim query As String
                        ' Removes the whole day's thread, covering messages sent both ways on that
                        ' date.
                        query = "delete from operators where ((opfrom = @from1 and opto = @to1) OR (opfrom = @from2 and opto = @to2)) and dated = @dated"

                        Dim cmd As New SqlCeCommand(query, conn)
                        cmd.Parameters.AddWithValue("@from1", If(oName, ""))
                        cmd.Parameters.AddWithValue("@to1", If(toperator, ""))
                        cmd.Parameters.AddWithValue("@from2", If(toperator, ""))
                        cmd.Parameters.AddWithValue("@to2", If(oName, ""))
                        cmd.Parameters.AddWithValue("@dated", If(dated, ""))
                        cmd.ExecuteNonQuery()
                        conn.Close()
                        End Using
                        ' This runs only after the delete returned without throwing. If the delete
                        ' fails, neither the status update nor the row removal happens, and the
                        ' error is shown instead.
                        updateOperatorStatus(toperator, "", "1")
                        ' Drops the row from the grid directly instead of re-running
                        ' loadConversations.
                        currentRow.Delete()
                    Catch ex As Exception
                        DisplayMessage(ex.Message, MessageBoxIcon.Error)
                    End Try
                End If
            End If
            If (clmn = "viewrecord") Then
                Dim toperator As String = GridOPConversation.CurrentRow.Cells("opto").Value
                Dim dated As String = GridOPConversation.CurrentRow.Cells("dated").Value
                Dim frm1 As Form
                'Check if the form is already open, Bring it to the front
                For Each frm1 In Application.OpenForms

                    If frm1.Name = "ViewOPChatThread" Then
                        Dim ForProg As ViewOPChatThread = frm1
                        If ForProg.TextBox1.Text = toperator And ForProg.TextBox2.Text = dated Then
                            ForProg.BringToFront()
                            Exit Sub
                        End If
                    End If

                Next

                'If form was not found, create new and show it.
                Dim forprog1 As New ViewOPChatThread(toperator, dated)
                ' Reached only when no matching ViewOPChatThread window was found.
                forprog1.Show()
            End If
            If (clmn = "export") Then
                Dim toperator As String = GridOPConversation.CurrentRow.Cells("opto").Value
                Dim dated As String = GridOPConversation.CurrentRow.Cells("dated").Value
                Dim tempStr As String = ""
                Dim save As New SaveFileDialog()
                Dim writer As StreamWriter
                Dim fileExtension As String = ""
                save.Filter = "txt files (*.txt)|*.txt|html files (*.html)|*.html"
                ' HTML is preselected. After the dialog closes, FilterIndex reports the filter the
                ' user actually picked.
                save.FilterIndex = 2
                save.RestoreDirectory = True

                If (save.ShowDialog = DialogResult.OK) Then
                    Try
                    Using fs As Stream = save.OpenFile()
                    ' Index 1 means text. Any other index produces HTML.
                    If (save.FilterIndex = 1) Then
                        fileExtension = "txt"
                    Else
                        fileExtension = "html"
                    End If

                    Dim msg_from, msg_to, msg As String
                    Dim msg_dated, msg_timed As String
                    Dim msg_metadata As String

                    Using conn As SqlCeConnection = New SqlCeConnection(connString)
                    conn.Open()

                    Dim query As String
                    ' Rows come back in id order, which keeps the messages in insertion order. The
                    ' GROUP BY lists every selected column, so it only merges fully identical
                    ' rows.
                    query = "SELECT id, opfrom, opto, message, dated, timed, sendfrom FROM operators where ((opfrom = @from1 and opto = @to1) OR (opfrom = @from2 and opto = @to2)) and dated = @dated group by message, opfrom, opto, dated, id, timed, sendfrom order by id asc"

                    Dim cmd As New SqlCeCommand(query, conn)
                    cmd.Parameters.AddWithValue("@from1", If(oName, ""))
                    cmd.Parameters.AddWithValue("@to1", If(toperator, ""))
                    cmd.Parameters.AddWithValue("@from2", If(toperator, ""))
                    cmd.Parameters.AddWithValue("@to2", If(oName, ""))
                    cmd.Parameters.AddWithValue("@dated", If(dated, ""))
                    Using objReader As SqlCeDataReader = cmd.ExecuteReader()
                    While objReader.Read()
                        ' Ordinals follow the SELECT list: 1 opfrom, 2 opto, 3 message, 5 timed, 6
                        ' sendfrom. So msg_dated receives timed and msg_timed receives sendfrom.
                        msg_from = objReader.GetString(1)
                        msg_to = objReader.GetString(2)
                        msg = objReader.GetString(3)
                        msg_dated = objReader.GetString(5)
                        msg_timed = objReader.GetString(6)
                        msg_metadata = ""


                        ' The timestamp gets HTML font markup in both formats. For text output it
                        ' is stripped later by ConvertHtmlToPlainText.
                        msg_dated = " <font face='Arial' color='Gray' size='1'>[" & ReadUnixTimestamp(msg_dated) & "]</font> "
                        If fileExtension = "html" Then
                            ' Links are only built for HTML, but processEmotImg runs for both
                            ' formats.
                            msg = MakeLink(msg)
                        End If
                        msg = processEmotImg(msg)
                        If fileExtension = "html" Then
                            msg_metadata = "<font face='Arial' color='Black' size='2'><b>" & msg_timed & ": </b></font>"
                        Else
                            msg_metadata = msg_timed & ": "
                        End If
                        ' The %APOS% marker is turned back into an apostrophe after the timestamp
                        ' prefix is joined on.
                        msg = msg_dated & msg.Replace("%APOS%", "'")
                        If fileExtension = "html" Then
                            ' The BLNK placeholder becomes &nbsp; in HTML and a plain space in
                            ' text.
                            msg = msg.Replace("BLNK", "&nbsp;")
                            Dim msg_font As String = "<font face='Arial' color='Blue' size='2'>" & msg & "</font>"
                            ' Each message gets its own div, and style1 draws a dashed separator
                            ' under it.
                            tempStr = tempStr & "<div style='" & style1 & "'>" & msg_metadata & msg_font & "</div>"
                        Else
                            msg = msg.Replace("BLNK", " ")
                            ' The conversion runs after the prefix is added, so the gray font tag
                            ' from the timestamp line is also converted.
                            msg = ConvertHtmlToPlainText(msg)
                            tempStr &= msg_metadata & msg & vbCrLf
                        End If

                    End While

                    objReader.Close()
                    End Using

                    ' The whole export is built in tempStr and written in a single call once every
                    ' row has been read.
                    writer = New StreamWriter(fs)
                    Using writer
                        writer.Write(tempStr)
                        writer.Close()
                    End Using

                    If Not (fs Is Nothing) Then
                        fs.Close()
                    End If

                    conn.Close()
                    End Using

                    ' The success message appears only after the reader, writer and stream have
                    ' all closed without an exception.
                    DisplayMessage("Conversation has been successfully exported", MessageBoxIcon.Information)
                    End Using
                    Catch ex As Exception
                        DisplayMessage(ex.Message, MessageBoxIcon.Error)
                    End Try
                End If

            End If

        End If

    End Sub


#Region "function returnImg(ByVal value As String) As String"
    Shared Function returnImg(ByVal value As String) As String
        ' The token is mapped through getSmilyName, and the src value is left unquoted. For
        ' example, "[smile]" gives "<img src=" & siteurl & "smilies/smile.gif height=19 width=19
        ' border=0>".
        Return ("<img src=" + siteurl) + "smilies/" + getSmilyName(value) + " height=19 width=19 border=0>"
    End Function
#End Region

#Region "function getSmilyName(ByRef str As String)"
    Public Shared Function getSmilyName(ByRef str As String)
        ' Strips the first and last characters and appends ".gif". Input must be at least two
        ' characters long, because a shorter string makes Remove or Substring throw. The ByRef
        ' argument is not modified.
        Dim abc As String = str.Remove(0, 1)
        abc = abc.Substring(0, abc.Length - 1)
        abc = abc & ".gif"
        Return abc
    End Function
#End Region


End Class
