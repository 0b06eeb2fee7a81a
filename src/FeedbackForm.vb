' Collects three software ratings and a comment, checks them on submit, shows a summary panel and
' saves the feedback to a MySQL table on a background worker. The rating change handlers keep
' rating1 to rating3 current as strings. Both the summary label and the worker read the ratings
' from those fields. The submit click starts the worker with the comment text, and the completion
' handler reports the outcome and closes the form.
Imports MySql.Data.MySqlClient

Public Class FeedbackForm
    Dim dataFB As String
    ''' <summary>
    ''' Each holds the matching control's CurrentRating as text and stays empty until that control
    ''' raises CurrentRatingChanged.
    ''' </summary>
    Dim rating1 As String = ""
    Dim rating2 As String = ""
    Dim rating3 As String = ""

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)

    End Sub
    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e) 'since we override this method, consider allowing the base implementation to run

    End Sub


    Private Sub feedbackForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Blank or whitespace text gives False. When str is "email" or "website", that format check's
    ''' result replaces the blank test. Any other str leaves only the blank test.
    ''' </summary>
    Private Function checkText(ByRef ctl As Control, ByRef str As String)
        Dim chkValidity As Boolean = False
        If Trim(ctl.Text) = "" Then
            chkValidity = False
        Else
            chkValidity = True
        End If

        If str <> "" Then
            If str = "email" Then
                If EmailAddressCheck(ctl.Text) = False Then
                    chkValidity = False
                Else
                    chkValidity = True
                End If
            End If
        End If

        If str = "website" Then
            If WebsiteCheck(ctl.Text) = False Then
                chkValidity = False
            Else
                chkValidity = True
            End If
        End If

        Return chkValidity
    End Function

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmit.Click
        ' A zero on any control means that rating was never picked, so nothing is shown or saved.
        If RatingControl1.CurrentRating = 0 Or RatingControl2.CurrentRating = 0 Or RatingControl3.CurrentRating = 0 Then
            DisplayMessage("Please provide software ratings", MessageBoxIcon.Error)
            Exit Sub
        End If

        If checkText(EditBox4, "") = False Then
            DisplayMessage("Please enter comments / feedback", MessageBoxIcon.Error)
            EditBox4.Focus()
            Exit Sub
        End If

        ' Fills the form with the summary group; ratings 4, 3 and 5 read "Overall - 4, Stability -
        ' 3, Scope of Features - 5".
        UiGroupBox2.Dock = DockStyle.Fill
        Label4.Text = "Overall - " & rating1 & ", Stability - " & rating2 & ", Scope of Features - " & rating3
        EditBox7.Text = EditBox4.Text

        ' A worker still busy from an earlier click is not restarted, so a second click saves no
        ' second row. The comment is passed as the argument that DoWork reads from e.Argument.
        If ratingBG.IsBusy <> True Then
            ratingBG.RunWorkerAsync(EditBox4.Text)
        End If
    End Sub
    
    Private Sub RatingControl1_CurrentRatingChanged(sender As System.Object, e As System.EventArgs) Handles RatingControl1.CurrentRatingChanged
        rating1 = RatingControl1.CurrentRating
    End Sub
    Private Sub RatingControl2_CurrentRatingChanged(sender As System.Object, e As System.EventArgs) Handles RatingControl2.CurrentRatingChanged
        rating2 = RatingControl2.CurrentRating
    End Sub
    Private Sub RatingControl3_CurrentRatingChanged(sender As System.Object, e As System.EventArgs) Handles RatingControl3.CurrentRatingChanged
        rating3 = RatingControl3.CurrentRating
    End Sub

    Private Sub ratingBG_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles ratingBG.DoWork
        ' Joins the ratings with "::", so 4, 3 and 5 are stored as "4::3::5".
        Dim ratings = rating1 & "::" & rating2 & "::" & rating3
        Dim sqlConnection As New MySqlConnection(common.connString_Server)
        ' The row's time comes from the server's UNIX_TIMESTAMP(), not the client clock.
        Dim cmd As MySqlCommand = New MySqlCommand("insert into feedback set mid = @mid, op_id = @op_id, ratings = @ratings, feedback = @feedback, dated = UNIX_TIMESTAMP()", sqlConnection)
        cmd.Parameters.AddWithValue("@mid", common.m_id)
        cmd.Parameters.AddWithValue("@op_id", common.op_id)
        cmd.Parameters.AddWithValue("@ratings", ratings)
        cmd.Parameters.AddWithValue("@feedback", e.Argument)

        ' A failed open is logged and passed on, so the worker ends with an error.
        Try
            Try
                sqlConnection.Open()
            Catch ex As Exception
                WriteErrorMessage("", ex.Message, "ratingBG_DoWork")
                Throw
            End Try

            ' An insert failure is not logged here, but it still reaches RunWorkerCompleted
            ' through e.Error.
            cmd.ExecuteNonQuery()
        Finally
            ' Runs whether the open or the insert threw, so the command and connection are
            ' released either way.
            cmd.Dispose()
            sqlConnection.Close()
            sqlConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork, whether the insert succeeded, threw or was skipped.
    ''' e.Error decides which message is shown.
    ''' </summary>
    Private Sub ratingBG_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ratingBG.RunWorkerCompleted
        ' Any exception while showing the message or closing is swallowed.
        Try
            Label6.Visible = False
            Label7.Visible = False
            PictureBox1.Visible = False

            If e.Error IsNot Nothing Then
                DisplayMessage("Your feedback could not be saved. Please try again later.", MessageBoxIcon.Error)
            Else
                DisplayMessage("Thank You for your feedback", MessageBoxIcon.Information)
            End If
            Me.Close()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub EditBox4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles EditBox4.KeyDown
        ' Ctrl+Backspace is dropped before it reaches the comment box.
        If e.KeyCode = Keys.Back And e.Control = True Then
            e.SuppressKeyPress = True
        End If
    End Sub
End Class
