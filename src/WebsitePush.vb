' Writes a target URL and welcome message for the visitor selected in the visitors grid into the
' websitepush table. Load stores the selected row's sid in snid. The OK handler validates input,
' prepares texttosend and starts webPushBg. Its DoWork writes the row, and its completion handler
' unlocks the form and reports the result. The form cannot close while the worker runs.
Imports MySql.Data.MySqlClient

Public Class WebsitePush

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Stays empty when no record row is selected at load, and that empty value is then written as
    ''' sid.
    ''' </summary>
    Dim snid As String = ""
    Dim texttosend As String = ""
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)

        MyBase.OnLoad(e)

        Chat.VSManager.AddControl(Me, True)

    End Sub
    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)

    End Sub

    Private Sub websitePush_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try

            Dim fr As Janus.Windows.GridEX.GridEXRow = Chat.VisitorsGrid.CurrentRow
            If Not fr Is Nothing Then
                If fr.RowType = Janus.Windows.GridEX.RowType.Record Then
                    snid = Chat.VisitorsGrid.CurrentRow.Cells("sid").Value
                End If
            End If

        Catch ex As Exception
            DisplayMessage(ex.Message, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        If Trim(Me.txturl.Text) = "" Then
            DisplayMessage("Please provide target URL", MessageBoxIcon.Error)
            Me.txturl.Focus()
            Exit Sub
        End If
        If WebsiteCheck(Me.txturl.Text) = False Then
            DisplayMessage("Please provide valid target URL", MessageBoxIcon.Error)
            Me.txturl.Focus()
            Exit Sub
        End If

        If Trim(Me.txtmsg.Text) = "" Then
            DisplayMessage("Welcome message can not blank", MessageBoxIcon.Error)
            Me.txtmsg.Focus()
            Exit Sub
        End If
        texttosend = Me.txtmsg.Text
        ' Only CR-LF pairs are replaced: "Hi" & vbCrLf & "there" becomes "Hi<br>there", while a
        ' lone LF is kept.
        texttosend = texttosend.Replace(vbCrLf, "<br>")
        ' Inputs and buttons stay locked while the worker is busy, so the values cannot change and
        ' OK cannot start a second run.
        Me.PictureBox1.Visible = True
        Me.txturl.Enabled = False
        Me.txtmsg.Enabled = False
        Me.btnOk.Enabled = False
        Me.btnCancel.Enabled = False
        Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        If webPushBg.IsBusy <> True Then
            webPushBg.RunWorkerAsync()
        End If
    End Sub

    Private Sub webPushBg_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles webPushBg.DoWork
        Dim connection As MySqlConnection = New MySqlConnection(connString_Server)
        Dim data_adapter As MySqlDataAdapter = New MySqlDataAdapter
        Try
            connection.Open()

        Catch ex As Exception
            ' The exception is logged, the connection disposed and the exception rethrown, so
            ' RunWorkerCompleted receives it in e.Error.
            WriteErrorMessage("", ex.Message, "loadingDP_DoWork")
            connection.Dispose()
            Throw
        End Try
        Dim str As String = ""
        ' Deleting first means a repeated push for the same mid and sid replaces the stored row
        ' instead of adding another.
        str = "delete from websitepush where mid = @mid and sid = @sid;"
        str = str & "insert into websitepush set mid = @mid, sid = @sid, targeturl = @targeturl, welcomemessage = @welcomemessage"

        Dim cmds As MySqlCommand = New MySqlCommand(str, connection)
        cmds.Parameters.AddWithValue("@mid", common.m_id)
        cmds.Parameters.AddWithValue("@sid", snid)
        cmds.Parameters.AddWithValue("@targeturl", Me.txturl.Text)
        cmds.Parameters.AddWithValue("@welcomemessage", texttosend)
        Try
            cmds.ExecuteNonQuery()
        Finally
            connection.Close()
            connection.Dispose()
        End Try
    End Sub

    Private Sub webPushBg_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles webPushBg.RunWorkerCompleted
        Me.PictureBox1.Visible = False
        Me.txturl.Enabled = True
        ' The URL box is cleared even when the write failed, while the message text is kept.
        Me.txturl.Text = ""
        Me.txtmsg.Enabled = True
        Me.btnOk.Enabled = True
        Me.btnCancel.Enabled = True
        If e.Error IsNot Nothing Then
            DisplayMessage(e.Error.Message, MessageBoxIcon.Error)
            Exit Sub
        End If
        DisplayMessage("Your request for Website Push has been sent", MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub websitePush_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is cancelled while the worker runs; IsBusy is already false when
        ' RunWorkerCompleted calls Close, so that close goes through.
        If webPushBg.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If
        If webPushBg.IsBusy <> True Then webPushBg.CancelAsync()
        Me.Dispose()
    End Sub

    Private Sub EditBox1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txturl.KeyDown
        ' Ctrl+Backspace is suppressed so the box receives no character for it; the message box
        ' below follows the same rule.
        If e.KeyCode = Keys.Back And e.Control Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub EditBox2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtmsg.KeyDown
        If e.KeyCode = Keys.Back And e.Control Then
            e.SuppressKeyPress = True
        End If
    End Sub

End Class
