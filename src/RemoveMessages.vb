' Lets the user delete rows from one of three local SQL Server Compact tables (eventlogs, archive
' or messages) for a chosen span of days, with the table picked by the text in TextBox1. The radio
' buttons and the updown box write a day code into txtdays. The remove button routes to a builder
' that turns that code into a select and a delete statement sharing one WHERE clause. startRemove
' counts the rows the select returns, asks for confirmation, runs the delete on the same
' connection and then clicks the matching Chat toolbar item. The str field carries the table
' choice through all of these steps.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors

Public Class RemoveMessages
    ''' <summary>
    ''' Holds TextBox1's text. Only "Logs", "Archive" and "Messages" lead to any removal, and the
    ''' same value also picks which Chat item is clicked after a delete.
    ''' </summary>
    Dim str As String = ""
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Registers this form with Chat.VSManager once the base load handling has run.
        Chat.VSManager.AddControl(Me, True)
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
    End Sub
    Private Sub removeMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TextBox1 must be filled before the form loads for str to be set here; the TextChanged
        ' handler keeps str and the caption in step afterwards.
        str = TextBox1.Text
        Me.Text = "Remove " & str
    End Sub
    ''' <summary>
    ''' Day codes written to txtdays: 0 means today only, a positive n means the n days before
    ''' today, -2 means the single day in dateRange, and -1 means every row.
    ''' </summary>
    Private Sub UiRadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdToday.CheckedChanged
        If (rdToday.Checked = True) Then
            txtdays.Text = "0"
        End If
    End Sub
    Private Sub UiRadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdYesterday.CheckedChanged
        If (rdYesterday.Checked = True) Then
            txtdays.Text = "1"
        End If
    End Sub
    Private Sub UiRadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdLast7.CheckedChanged
        If (rdLast7.Checked = True) Then
            txtdays.Text = "7"
        End If
    End Sub
    Private Sub UiRadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdLast15.CheckedChanged
        If (rdLast15.Checked = True) Then
            txtdays.Text = "15"
        End If
    End Sub
    ''' <summary>
    ''' The custom-days box is enabled only while this option is checked. updown's current value
    ''' is written, so the code matches what the box shows.
    ''' </summary>
    Private Sub UiRadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdCustomdate.CheckedChanged
        If (rdCustomdate.Checked = True) Then
            UiGroupBox3.Enabled = True
            txtdays.Text = updown.Value
        Else
            UiGroupBox3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The -2 code makes each builder use dateRange.Value as one exact day. UiGroupBox4 is enabled
    ''' only while this option is checked.
    ''' </summary>
    Private Sub UiRadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiRadioButton6.CheckedChanged
        If (UiRadioButton6.Checked = True) Then
            UiGroupBox4.Enabled = True
            txtdays.Text = "-2"
        Else
            UiGroupBox4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The -1 code drops the WHERE clause, so every row of the chosen table is counted and then
    ''' deleted.
    ''' </summary>
    Private Sub UiRadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiRadioButton7.CheckedChanged
        If (UiRadioButton7.Checked = True) Then
            txtdays.Text = "-1"
        End If
    End Sub

    Private Sub updown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updown.ValueChanged
        ' An empty updown text disables the remove button, but txtdays still receives updown.Value
        ' below.
        If (updown.TextBox.Text = "") Then
            btnRemove.Enabled = False
        Else
            btnRemove.Enabled = True
        End If

        txtdays.Text = updown.Value
    End Sub
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' The checks are independent, but str holds one value, so at most one builder runs; any
        ' other text makes the button do nothing.
        If str = "Logs" Then
            removeLogs()
        End If
        If str = "Archive" Then
            removeArchives()
        End If
        If str = "Messages" Then
            removeMessages()
        End If
    End Sub
    Private Sub removeLogs()
        Dim sql_insert As String = ""
        Dim sql_delete As String = ""
        ' Dates are compared as MM-dd-yyyy string literals against the dates column. Because the
        ' select and delete share each WHERE clause, the count the user confirms matches the rows
        ' removed.
        If txtdays.Text = "0" Then
            ' system_date must return a string in MM-dd-yyyy form, or convert_date throws.
            Dim dates As Date = convert_date(system_date("short", ""))
            sql_insert = "select * from eventlogs where dates = '" & dates.ToString("MM-dd-yyyy") & "'"
            sql_delete = "delete from eventlogs where dates = '" & dates.ToString("MM-dd-yyyy") & "'"
        ElseIf txtdays.Text = "-1" Then
            sql_insert = "select * from eventlogs"
            sql_delete = "delete from eventlogs"
        ElseIf txtdays.Text = "-2" Then
            Dim dates As Date = dateRange.Value
            sql_insert = "select * from eventlogs where dates = '" & dates.ToString("MM-dd-yyyy") & "'"
            sql_delete = "delete from eventlogs where dates = '" & dates.ToString("MM-dd-yyyy") & "'"
        Else
            Dim dates As Date = convert_date(system_date("short", ""))
            ' Negating the text relies on an implicit string-to-number conversion, so txtdays must
            ' hold digits here. With 7, dates2 is seven days before today.
            Dim dates2 As Date = dates.AddDays(-txtdays.Text)
            ' Formatting and parsing back drops any time of day from dates2, so the lower bound is
            ' a whole day.
            Dim dates3 As Date = convert_date(dates2.ToString("MM-dd-yyyy"))
            ' BETWEEN includes both ends and the <> test removes today. So with 1 only yesterday
            ' matches, and with 7 the seven days before today match.
            sql_insert = "select * from eventlogs where dates BETWEEN '" & dates3.ToString("MM-dd-yyyy") & "' and '" & dates.ToString("MM-dd-yyyy") & "' and dates <> '" & dates.ToString("MM-dd-yyyy") & "'"
            sql_delete = "delete from eventlogs where dates BETWEEN '" & dates3.ToString("MM-dd-yyyy") & "' and '" & dates.ToString("MM-dd-yyyy") & "' and dates <> '" & dates.ToString("MM-dd-yyyy") & "'"
        End If
        startRemove("eventlogs", sql_insert, sql_delete)
    End Sub
    Private Sub removeArchives()
        Dim sql_insert As String = ""
        Dim sql_delete As String = ""
        ' Uses the same day codes and range rules as removeLogs, applied to the date column of
        ' archive.
        If txtdays.Text = "0" Then
            Dim dates As Date = convert_date(system_date("short", ""))
            sql_insert = "select * from archive where date = '" & dates.ToString("MM-dd-yyyy") & "'"
            sql_delete = "delete from archive where date = '" & dates.ToString("MM-dd-yyyy") & "'"
        ElseIf txtdays.Text = "-1" Then
            sql_insert = "select * from archive"
            sql_delete = "delete from archive"
        ElseIf txtdays.Text = "-2" Then
            Dim dates As Date = dateRange.Value
            sql_insert = "select * from archive where date = '" & dates.ToString("MM-dd-yyyy") & "'"
            sql_delete = "delete from archive where date = '" & dates.ToString("MM-dd-yyyy") & "'"
        Else
            Dim dates As Date = convert_date(system_date("short", ""))
            Dim dates2 As Date = dates.AddDays(-txtdays.Text)
            Dim dates3 As Date = convert_date(dates2.ToString("MM-dd-yyyy"))
            sql_insert = "select * from archive where date BETWEEN '" & dates3.ToString("MM-dd-yyyy") & "' and '" & dates.ToString("MM-dd-yyyy") & "' and date <> '" & dates.ToString("MM-dd-yyyy") & "'"
            sql_delete = "delete from archive where date BETWEEN '" & dates3.ToString("MM-dd-yyyy") & "' and '" & dates.ToString("MM-dd-yyyy") & "' and date <> '" & dates.ToString("MM-dd-yyyy") & "'"
        End If
        startRemove("archive", sql_insert, sql_delete)
    End Sub
    Private Sub removeMessages()
        Dim sql_insert As String = ""
        Dim sql_delete As String = ""
        ' Uses the same logic again, applied to the dated column of messages.
        If txtdays.Text = "0" Then
            Dim dates As Date = convert_date(system_date("short", ""))
            sql_insert = "select * from messages where dated = '" & dates.ToString("MM-dd-yyyy") & "'"
            sql_delete = "delete from messages where dated = '" & dates.ToString("MM-dd-yyyy") & "'"
        ElseIf txtdays.Text = "-1" Then
            sql_insert = "select * from messages"
            sql_delete = "delete from messages"
        ElseIf txtdays.Text = "-2" Then
            Dim dates As Date = dateRange.Value
            sql_insert = "select * from messages where dated = '" & dates.ToString("MM-dd-yyyy") & "'"
            sql_delete = "delete from messages where dated = '" & dates.ToString("MM-dd-yyyy") & "'"
        Else
            Dim dates As Date = convert_date(system_date("short", ""))
            Dim dates2 As Date = dates.AddDays(-txtdays.Text)
            Dim dates3 As Date = convert_date(dates2.ToString("MM-dd-yyyy"))
            sql_insert = "select * from messages where dated BETWEEN '" & dates3.ToString("MM-dd-yyyy") & "' and '" & dates.ToString("MM-dd-yyyy") & "' and dated <> '" & dates.ToString("MM-dd-yyyy") & "'"
            sql_delete = "delete from messages where dated BETWEEN '" & dates3.ToString("MM-dd-yyyy") & "' and '" & dates.ToString("MM-dd-yyyy") & "' and dated <> '" & dates.ToString("MM-dd-yyyy") & "'"
        End If
        startRemove("messages", sql_insert, sql_delete)
    End Sub
    Private Sub startRemove(ByVal dataTableName As String, ByVal sql_insert As String, ByVal sql_delete As String)
        ' A single open connection serves both the count query and the later delete.
        Dim conn As SqlCeConnection = New SqlCeConnection(connString)
        conn.Open()
        Dim sql As String = sql_insert
        Dim cmd As New SqlCeCommand(sql, conn)
        Dim da As New SqlCeDataAdapter(cmd)
        Dim ds As New DataSet
        ' The DataSet starts empty, so Tables(0) is the table just filled under dataTableName.
        da.Fill(ds, dataTableName)
        If ds.Tables(0).Rows.Count > 0 Then
            ' The delete runs only when the user answers Yes; No leaves every row in place and
            ' shows nothing further.
            If DevExpress.XtraEditors.XtraMessageBox.Show("'" & ds.Tables(0).Rows.Count.ToString & "' record(s) found. Do you want to remove?", "Remove " & str, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim sqlP As String = sql_delete
                Dim cmdD As New SqlCeCommand(sqlP, conn)
                cmdD.ExecuteNonQuery()
                ' After the delete, the Chat toolbar item that matches str is clicked.
                If str = "Logs" Then
                    Chat.ToolStripTodayLog.PerformClick()
                End If
                If str = "Archive" Then
                    Chat.ToolStripTodayArchive.PerformClick()
                End If
                If str = "Messages" Then
                    Chat.ToolStripTodayMessage.PerformClick()
                End If
                Call DisplayMessage("Selected Record(s) Removed", MessageBoxIcon.Information)
            End If
        Else
            ' No rows matched, so nothing is deleted and the user is not asked.
            Call DisplayMessage("'0' " & str & " Found", MessageBoxIcon.Information)
        End If
        conn.Close()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        str = TextBox1.Text
        Me.Text = "Remove " & str
    End Sub

    Private Sub updown_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles updown.KeyDown
        ' Pressing Enter in the updown box acts as a click on the remove button.
        If e.KeyCode = Keys.Enter Then
            btnRemove.PerformClick()
        End If
    End Sub
    Function convert_date(ByVal dates As String) As Date
        ' Passing Nothing uses the current culture. Input that is not exactly in MM-dd-yyyy form
        ' throws a FormatException.
        Dim fDate As DateTime = DateTime.ParseExact(dates, "MM-dd-yyyy", Nothing)
        Return fDate
    End Function
End Class
