Imports System.IO
Imports System.Net
Public Class CheckForUpdate

    ''' <summary>
    ''' Built once when the form is created, from the shared siteurl and latestVersion values, so
    ''' later changes to those values do not affect this instance.
    ''' </summary>
    Dim URL_MESSAGE_VERSION As String = siteurl + "updates/" + latestVersion

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind its download progress and
    ''' completion events.
    ''' </summary>
    Private WithEvents WC As New WebClient
    Dim defaultVersion As String = My.Application.Info.Version.ToString
    ''' <summary>
    ''' Written by the background check thread and read on the UI thread only after Invoke has
    ''' marshalled control back.
    ''' </summary>
    Dim newVersion As String = ""

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' // Style Form
        Chat.VSManager.AddControl(Me, True)

    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub checkForUpdate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Searching for Update(s)"
        Label2.Text = ""

        Label5.Text = Label5.Text + My.Application.Info.Version.ToString

        ' A finished download left from an earlier run skips the online check and shows the
        ' restart button at once.
        If System.IO.File.Exists(appPath + "/latest/mivaRix.exe") Then
            Label3.Text = "Restart required"
            fileDownload.Value = 100
            Panel3.Dock = DockStyle.Fill
            SimpleButton2.Visible = True
        Else
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            fileProgress.Style = ProgressBarStyle.Marquee
            StartCheckForUpdate()
        End If

    End Sub

    ''' <summary>
    ''' Closing during a download asks first; Yes cancels and disposes the client, No keeps the form
    ''' open.
    ''' </summary>
    Private Sub CheckForUpdate_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If WC.IsBusy Then
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to cancel the downloading?", "Downlaod Latest Version", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                WC.CancelAsync()
                WC.Dispose()
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ' // check for update
    Dim _worker_check_update As System.Threading.Thread
    ''' <summary>
    ''' The thread is created at most once, because the field is never reset, so repeated calls do
    ''' nothing.
    ''' </summary>
    Private Sub StartCheckForUpdate()
        If _worker_check_update Is Nothing Then
            _worker_check_update = New System.Threading.Thread(AddressOf CheckForUpdateDo)
            _worker_check_update.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread with a blocking request; the whole response body becomes
    ''' newVersion, and the UI is then updated through Invoke.
    ''' </summary>
    Private Sub CheckForUpdateDo()
        Try
            Dim Request As System.Net.WebRequest = WebRequest.Create(URL_MESSAGE_VERSION)
            Using Response As System.Net.WebResponse = Request.GetResponse()
                Using myStream As Stream = Response.GetResponseStream()
                    Using Reader As New StreamReader(myStream)
                        newVersion = Reader.ReadToEnd()
                    End Using
                End Using
            End Using

            Dim d As New CheckForUpdateDo_del(AddressOf CheckForUpdateDo_sub)
            Me.Invoke(d)
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "checkVersionBG_DoWork")
            ' The failure update is itself wrapped so an Invoke error is ignored rather than
            ' escaping the thread.
            Try
                Me.Invoke(New CheckForUpdateDo_del(AddressOf CheckForUpdateFailed_sub))
            Catch
            End Try
        End Try
    End Sub
    Private Sub CheckForUpdateFailed_sub()
        fileProgress.Value = 0
        fileProgress.Style = ProgressBarStyle.Blocks
        fileProgress.Visible = False
        Label1.Text = "Unable to check for update(s)"
        Label2.Text = ""
    End Sub
    Private Delegate Sub CheckForUpdateDo_del()
    Private Sub CheckForUpdateDo_sub()
        fileProgress.Value = 0
        fileProgress.Style = ProgressBarStyle.Blocks
        fileProgress.Visible = False

        If defaultVersion <> newVersion Then
            Label1.Text = "New Version [" + newVersion + "] Available"
            Label2.Text = ""
            btnDownLoadLatest.Visible = True
        Else
            Label1.Text = "No Update(s) Available"
            Label2.Text = "The product is up to date. Thank you for using our software."
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles btnDownLoadLatest.Click
        Panel3.Dock = DockStyle.Fill

        Dim dir As New DirectoryInfo(appPath + "/latest")
        If Not dir.Exists Then
            dir.Create()
        End If

        ' Downloads under a temporary name so mivaRix.exe, which Load looks for, exists only after
        ' a completed rename.
        WC.DownloadFileAsync(New Uri(siteurl + "downloads/mivaRix.exe"), appPath + "/latest/mivaRix_Latest.exe")

        ' Advances the bar by its Step at once; progress events then overwrite Value with the real
        ' percentage.
        fileDownload.PerformStep()
    End Sub
    Private Sub WC_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles WC.DownloadProgressChanged
        Try
            ' Exceptions from updating the controls are swallowed so a failed refresh does not
            ' interrupt the download.
            Label3.Text = "Downloading (" + e.ProgressPercentage.ToString() + "%)"
            fileDownload.Value = e.ProgressPercentage
        Catch ex As Exception

        End Try
    End Sub
    Private Sub WC_DownloadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles WC.DownloadFileCompleted
        Try
            ' Success is judged only by the bar reaching 100; otherwise, for example after a
            ' cancel at 40%, the partial file is deleted.
            If fileDownload.Value <> 100 Then
                If System.IO.File.Exists(appPath + "/latest/mivaRix_Latest.exe") Then
                    IO.File.Delete(appPath + "/latest/mivaRix_Latest.exe")
                End If

            Else
                ' Renaming to mivaRix.exe marks the download as ready for the restart button and
                ' for the check in Load.
                My.Computer.FileSystem.RenameFile(appPath + "/latest/mivaRix_Latest.exe", "mivaRix.exe")

                SimpleButton2.Visible = True

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moves the new executable into the Temp folder, replacing any earlier copy, starts it from
    ''' there, then sets closeMyApplication to "force" before exiting.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Dim tp As String = Environment.GetEnvironmentVariable("Temp")

        If File.Exists(tp + "/mivaRix.exe") Then
            File.Delete(tp + "/mivaRix.exe")
        End If
        File.Move(appPath + "/latest/mivaRix.exe", tp + "/mivaRix.exe")
        Process.Start(tp + "/mivaRix.exe")


        closeMyApplication = "force"
        Application.Exit()
    End Sub


End Class
