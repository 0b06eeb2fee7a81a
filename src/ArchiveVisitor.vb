''' <summary>
''' Shows the archived chat transcripts for one visitor. A grid lists the rows of the local SQL
''' Server CE "archive" table that match a name and IP, and the current row's transcript file is
''' shown in an embedded browser. The constructor stores the visitor values. On Load the grid is
''' filled and the row whose pid matches the stored value is made current, which raises
''' SelectionChanged to display it. Buttons print, save, copy or mail the current transcript, and a
''' "remove" link deletes it. Every action reads the current row's pid cell and builds the path
''' op_path\Transcipts\pid.
''' </summary>
Public Class ArchiveVisitor
    Dim newAname As String = ""
    Dim newAIp As String = ""
    Dim newAPri As String = ""
    Dim newALimit As String = ""
    Dim transpath As String = op_path & "\Transcipts\"
    Dim i As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run before anything else so the designer controls exist. The values
    ''' are only stored here; apri is later compared with the pid column to choose the first
    ''' selected row.
    ''' </summary>
    Sub New(ByVal aname As String, ByVal aip As String, ByVal apri As String, ByVal alimit As String)
        Me.InitializeComponent()
        newAname = aname
        newAIp = aip
        newAPri = apri
        newALimit = alimit
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' MyBase.OnLoad raises Load, so the grid is already filled by archiveVisitor_Load before
        ' the form is registered with VSManager.
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub archiveVisitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Visitor Archive - '" & Me.TextBox1.Text & "'"
        Try
            ' A failure is only logged, so the form still opens, with an empty grid.
            loadArvhiveXml(newAname, newAIp, newAPri, "")
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "archiveVisitor_Load")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs in two phases. First it queries by name and IP with the newest row first and binds the
    ''' result. Then it walks the grid to make the row whose pid equals vtpri current. The second
    ''' phase runs even if the query failed, so it works on whatever rows the grid already holds.
    ''' </summary>
    Private Sub loadArvhiveXml(ByRef vtname As String, ByRef vtip As String, ByRef vtpri As String, ByVal type As String)
        Dim qstring As String
        Try
            qstring = ""
            Using oConnection As New SqlServerCe.SqlCeConnection(connString)
            oConnection.Open()
            qstring = "SELECT * FROM archive where name = @name and ip= @ip order by time desc"
            Dim cmd As New SqlServerCe.SqlCeCommand(qstring, oConnection)
            ' If(...,"") sends an empty string instead of Nothing, so a missing name or IP matches
            ' only empty values.
            cmd.Parameters.AddWithValue("@name", If(vtname, ""))
            cmd.Parameters.AddWithValue("@ip", If(vtip, ""))
            Dim adp As New SqlServerCe.SqlCeDataAdapter(cmd)
            Dim ds As New DataSet
            adp.Fill(ds, "archive")
            ' With no matching rows the DataSource is not assigned, so the grid keeps whatever it
            ' held before.
            If ds.Tables(0).Rows.Count > 0 Then
                GridArchiveView.DataSource = ds.Tables("archive").DefaultView
            End If
            oConnection.Close()
            End Using
        Catch ex As Exception
            common.WriteErrorMessage("", ex.Message, "loadArvhiveXml")
        End Try

        Dim evi As String
        Dim ind As Integer
        ind = 0
        Dim msgnode As Janus.Windows.GridEX.GridEXRow
        If GridArchiveView.RowCount > 0 Then
            ' Setting Row moves the current row so that GetRow returns it. The loop does not stop
            ' at a match, so the last matching row wins. If nothing matches, ind stays 0 and the
            ' first (newest) row is selected. Example: pids A, B, C with vtpri "B" gives ind 1.
            For a = 0 To GridArchiveView.RowCount - 1
                GridArchiveView.Row = CInt(a)
                msgnode = GridArchiveView.GetRow
                evi = CStr(msgnode.Cells("pid").Value)
                If evi = vtpri Then
                    ind = msgnode.RowIndex
                End If
            Next
            If ind > -1 Then
                GridArchiveView.Row = ind
            End If
        End If
    End Sub

    Private Sub GridArchiveView_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridArchiveView.LinkClicked
        Dim tmpKey As String = e.Column.Key
        Dim selected_sql As String = ""

        ' Links act only on rows of RowType 0; any other row type is ignored.
        Dim msgnode As Janus.Windows.GridEX.GridEXRow = Me.GridArchiveView.CurrentRow()
        If Not msgnode Is Nothing Then
            If msgnode.RowType = 0 Then
                If tmpKey = "remove" Then
                    Dim r As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure want to remove selected Archive?", "Remove Archive", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If r = Windows.Forms.DialogResult.Yes Then
                        Dim evi As String = CStr(GridArchiveView.CurrentRow.Cells("pid").Value)
                        Dim ename As String = CStr(GridArchiveView.CurrentRow.Cells("name").Value)
                        Try
                            Using oConnection As New SqlServerCe.SqlCeConnection(connString)
                            oConnection.Open()
                            ' The delete needs both pid and mid to match. If no row is deleted,
                            ' the file, the grid and the other lists are left untouched.
                            Dim qstring As String = "delete from archive where pid = @pid and mid = @mid"
                            Dim smd As New SqlServerCe.SqlCeCommand(qstring, oConnection)
                            smd.Parameters.AddWithValue("@pid", If(evi, ""))
                            smd.Parameters.AddWithValue("@mid", If(m_id, ""))
                            Dim deleted As Integer = smd.ExecuteNonQuery()
                            oConnection.Close()
                            If deleted > 0 Then

                            ' The file is removed only after the database row is gone. The grid
                            ' row is then dropped and the other archive views are reloaded, so all
                            ' of them agree.
                            If System.IO.File.Exists(op_path & "\Transcipts\" & evi) = True Then
                                System.IO.File.Delete(op_path & "\Transcipts\" & evi)
                            End If

                            common.WriteEventLog("Archive remove for: " & ename, "logs_4")
                            msgnode.Delete()

                            Chat.loadMyArchive()
                            ArchiveVisitorAll.loadArvhiveXmlAll()
                            End If
                            End Using
                        Catch ex As System.Exception
                            ' Unlike loading, errors here are shown to the user rather than only
                            ' logged.
                            common.DisplayMessage(ex.Message, MessageBoxIcon.Hand)
                        End Try
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This also fires when loadArvhiveXml sets Row, so the initial transcript appears without a
    ''' click. A row whose file is missing shows an error box each time it becomes current.
    ''' </summary>
    Private Sub GridArchiveView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridArchiveView.SelectionChanged
        Dim tempRow As Janus.Windows.GridEX.GridEXRow = GridArchiveView.CurrentRow
        If tempRow IsNot Nothing AndAlso tempRow.RowType = 0 Then
            Dim evi As String = CStr(GridArchiveView.CurrentRow.Cells("pid").Value)
            If System.IO.File.Exists(common.op_path & "\Transcipts\" & evi) = True Then
                webbArchive.Navigate(common.op_path & "\Transcipts\" & evi)
            Else
                common.DisplayMessage("Error : No Archive Found", MessageBoxIcon.Hand)
            End If
        Else
            ' When there is no current row, or the row is not of RowType 0, the browser is
            ' cleared.
            webbArchive.Navigate("about:blank")
        End If
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim tempRow As Janus.Windows.GridEX.GridEXRow = GridArchiveView.CurrentRow
        If Not tempRow Is Nothing Then
            If tempRow.RowType = 0 Then
                ' Prints whatever the browser shows, which SelectionChanged keeps in step with the
                ' current row.
                webbArchive.ShowPrintPreviewDialog()
            End If
        End If
    End Sub
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim tempRow As Janus.Windows.GridEX.GridEXRow = GridArchiveView.CurrentRow
        If Not tempRow Is Nothing Then
            If tempRow.RowType = 0 Then
                Dim evi As String = CStr(GridArchiveView.CurrentRow.Cells("pid").Value)
                ' ename is used only in the event log text: the row's name, an underscore, then
                ' the current Unix timestamp.
                Dim ename As String = CStr(GridArchiveView.CurrentRow.Cells("name").Value + "_" + common.GetUnixTimestamp().ToString)
                Dim filetype As String = ""

                SaveFile.Filter = "HTML Files (*.html)|*.html|Text File (*.txt)|*.txt"
                SaveFile.RestoreDirectory = True
                SaveFile.ValidateNames = True
                If SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Try
                    Using objWriter As New System.IO.StreamWriter(SaveFile.FileName)
                    Using myStreamReader As System.IO.StreamReader = New System.IO.StreamReader(common.op_path & "\Transcipts\" & evi)
                    ' FilterIndex is 1-based. Index 1 is the HTML filter and copies each line
                    ' unchanged. Any other index is treated as text. For text, &nbsp; is replaced
                    ' by a space and each line is passed separately through
                    ' ConvertHtmlToPlainText.
                    Select Case SaveFile.FilterIndex.ToString
                        Case "1"
                            filetype = "html"
                            Dim datainone As String
                            ' Peek returns -1 at the end of the stream, which ends the copy loop.
                            While myStreamReader.Peek <> -1
                                datainone = myStreamReader.ReadLine
                                objWriter.WriteLine(datainone)
                            End While
                        Case Else
                            filetype = "txt"
                            Dim datainone As String
                            While myStreamReader.Peek <> -1
                                datainone = myStreamReader.ReadLine
                                datainone = datainone.Replace("&nbsp;", " ")
                                objWriter.WriteLine(common.ConvertHtmlToPlainText(datainone))
                            End While
                    End Select
                    objWriter.Close()
                    myStreamReader.Close()
                    End Using
                    End Using
                    ' The log entry and the success message are reached only after both streams
                    ' have closed. A missing transcript file throws when the reader opens and is
                    ' reported by the Catch instead.
                    common.WriteEventLog("Archive saved for: " & ename + " as " + filetype, "logs_4")
                    common.DisplayMessage("Your archive saved successfully.", MessageBoxIcon.Information)
                    Catch ex As Exception
                        common.DisplayMessage(ex.Message, MessageBoxIcon.Hand)
                    End Try
                End If
            End If
        End If

    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Dim tempRow As Janus.Windows.GridEX.GridEXRow = GridArchiveView.CurrentRow
        If Not tempRow Is Nothing Then
            If tempRow.RowType = 0 Then
                Dim evi As String = CStr(GridArchiveView.CurrentRow.Cells("pid").Value)
                evi = common.op_path & "\Transcipts\" & evi
                ' The whole file is read into memory and put on the clipboard as raw text, HTML
                ' markup included.
                evi = System.IO.File.ReadAllText(evi)
                System.Windows.Forms.Clipboard.SetText(evi)
            End If
        End If
    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Dim tempRow As Janus.Windows.GridEX.GridEXRow = GridArchiveView.CurrentRow
        If Not tempRow Is Nothing Then
            If tempRow.RowType = 0 Then
                Dim evi As String = CStr(GridArchiveView.CurrentRow.Cells("pid").Value)

                ' At most one MailTranscripts form with TextBox1 set to "trans" is reused. If one
                ' is found, it is brought forward and this row's pid is not passed to it.
                ' Otherwise a new form is created with the pid.
                For Each frm As Form In Application.OpenForms
                    If frm.Name = "MailTranscripts" Then
                        Dim openfrm As MailTranscripts = CType(frm, MailTranscripts)
                        If openfrm.TextBox1.Text = "trans" Then
                            openfrm.BringToFront()
                            Exit Sub
                        End If
                    End If
                Next
                Dim ForgotPassword As New MailTranscripts(evi)
                ForgotPassword.Show()
            End If
        End If
    End Sub

    Private Sub archiveVisitor_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposes the embedded browser as the form closes, so nothing may navigate it after this
        ' point.
        webbArchive.Dispose()
    End Sub
End Class
