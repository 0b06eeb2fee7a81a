' Form for writing an offline message to an operator and sending it through a web service on a
' background worker. The send button checks the subject and body, locks the inputs and shows a
' busy picture, then passes the recipient, subject and body to the worker as a string array. The
' worker calls the service and keeps its reply in dataSM. The completion handler unlocks the
' inputs, then either reports the error or shows the reply, clears the fields and closes the form.
' The form cannot close while the worker is busy.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class SendOperatorMessage

    Dim dataSM As String = ""
    Dim currentRow As Janus.Windows.GridEX.GridEXRow = Nothing
    ''' <summary>
    ''' ReceiveValue is copied into both TextBox1 and noname; the text of noname becomes the
    ''' recipient argument sent to the service.
    ''' </summary>
    Sub New(ByVal ReceiveValue As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        TextBox1.Text = ReceiveValue
        noname.Text = ReceiveValue
    End Sub
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
    End Sub
    Private Sub sendOperatorMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The subject is prefilled with the shared oName value, which DoWork also sends as the
        ' sender name.
        txtsubject.Text = "Offline Message from operator " & oName
    End Sub
   
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        If Trim(txtsubject.Text) = "" Then
            DisplayMessage("Please enter subject line", MessageBoxIcon.Error)
            txtsubject.Focus()
            Exit Sub
        Else
            If Trim(txtMsg.Text) = "" Then
                DisplayMessage("Message body cannot be blank", MessageBoxIcon.Error)
                txtMsg.Focus()
                Exit Sub
            Else
                ' The worker is started only when it is idle, because calling RunWorkerAsync on a
                ' busy BackgroundWorker throws InvalidOperationException.
                If sendMailOP.IsBusy <> True And internetCurrentStatus = True Then
                    PictureBox1.Visible = True
                    txtsubject.Enabled = False
                    txtMsg.Enabled = False
                    btnSend.Enabled = False
                    ' The array order must match the indices read in DoWork: 0 is the recipient, 1
                    ' the subject and 2 the body.
                    sendMailOP.RunWorkerAsync(New String() {noname.Text, txtsubject.Text, txtMsg.Text})
                Else
                    DisplayMessage("Internet connection is unavailable", MessageBoxIcon.Error)
                    Exit Sub
                End If

            End If
        End If
    End Sub
    Private Sub sendMailOP_DoWork(ByVal sender As System.Object, ByVal e As DoWorkEventArgs) Handles sendMailOP.DoWork
        Dim objWebService As New SendOperatorMail.sendmessage()
        ' The service address is the shared siteurl value with the relative script path appended.
        objWebService.Url = siteurl & "console/server/sendmessage.php?wsdl"
        Try
            Dim op_m_id As String, sub_op As String, msg_op As String, img_op As String
            Dim args As String() = e.Argument
            op_m_id = args(0)
            sub_op = args(1)
            ' Line breaks become HTML breaks, so "Hi" CRLF "Bye" is sent as "Hi<br>Bye".
            msg_op = args(2).Replace(Environment.NewLine, "<br>")
            img_op = ""
            ' dataSM is written on the worker thread and read only in RunWorkerCompleted, which
            ' runs after DoWork has returned.
            dataSM = objWebService.sendnow(m_id, oName, op_m_id, sub_op, msg_op)
        Catch exw As System.Net.WebException
            ' These two exception types are logged and rethrown, so the completion handler
            ' sees them in e.Error.
            WriteExceptionMessage(exw.Status, exw.Message, "sendMailOP_DoWork - 1")
            Throw
        Catch exi As InvalidOperationException
            WriteExceptionMessage(exi.Source, exi.Message, "sendMailOP_DoWork - 2")
            Throw
        Finally
            ' The proxy is disposed on both success and failure.
            objWebService.Dispose()
            objWebService = Nothing
        End Try
    End Sub
    Private Sub sendMailOP_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles sendMailOP.RunWorkerCompleted
        ' The inputs are unlocked before the error check, so the user can edit and retry after a
        ' failed send.
        txtsubject.Enabled = True
        txtMsg.Enabled = True
        PictureBox1.Visible = False
        btnSend.Enabled = True
        If e.Error IsNot Nothing Then
            DisplayMessage("Message could not be sent: " & e.Error.Message, MessageBoxIcon.Error)
            Exit Sub
        End If
        txtsubject.Text = ""
        txtMsg.Text = ""
        ' dataSM holds the server's reply text, which is shown as is.
        DisplayMessage(dataSM, MessageBoxIcon.Information)

        Try
            Me.Close()
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "sendMailOP_RunWorkerCompleted")
        End Try
    End Sub
    ''' <summary>
    ''' Collapses each run of two or more spaces into one, so "a   b" becomes "a b"; tabs and line
    ''' breaks are left alone.
    ''' </summary>
    Private Function removeSpaces(ByRef str As String)

        Dim options1 As RegexOptions = RegexOptions.None
        Dim regSpaces As New Regex("[ ]{2,}", options1)
        Return regSpaces.Replace(str, " ")

    End Function
    Private Sub sendOperatorMessage_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is refused while the send runs; RunWorkerCompleted closes the form once the
        ' worker has finished successfully.
        If sendMailOP.IsBusy = True Then
            e.Cancel = True
        End If
    End Sub
    Private Sub UiButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()
    End Sub

    Private Sub EditBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsubject.KeyDown
        ' Ctrl+Backspace is swallowed here, so the key press never reaches the subject box.
        If e.KeyCode = Keys.Back And e.Control Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub EditBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMsg.KeyDown
        If e.KeyCode = Keys.Back And e.Control Then
            e.SuppressKeyPress = True
        End If
    End Sub
End Class
