''' <summary>
''' Lists downloadable spell-check dictionaries in a grid, one row per language, whose action cell
''' reads Download or Remove depending on whether that language's .dic file exists under appPath's
''' dictionary folder. A Download click starts an asynchronous fetch from siteurl through the one
''' shared WebClient and stores the clicked cell in r_index and c_index. Those two fields act as a
''' one-download-at-a-time lock and tell the progress and completion handlers which cell to rewrite.
''' Completion turns the cell to Remove on success, or deletes the partial file and restores
''' Download on failure. Either way it releases the lock. A Remove click deletes the file, except
''' for en_US, and resets the default dictionary if it pointed there. Closing the form cancels a
''' running download.
''' </summary>
Public Class Dictionaries

    Private WithEvents WC As New Net.WebClient
    ''' <summary>
    ''' The row and column of the cell whose download is running; -1 in both means none is running.
    ''' They are set together when a download starts and reset together only in the completion
    ''' handler's Finally block.
    ''' </summary>
    Dim r_index As Integer = -1
    Dim c_index As Integer = -1

    Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call. 

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub Dictionaries_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Mono leaves the rows at the template's height, padding left out, and draws no text in what
        ' the padding leaves of a row: the template makes room for the padding, as in ChatReport.
        DataGridView1.RowTemplate.Height += DataGridView1.DefaultCellStyle.Padding.Vertical
        '' Add items 
        If Not IO.File.Exists(appPath & "/dictionary/cs_CZ.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Czech (Czech Republic)", "cs_CZ", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Czech (Czech Republic)", "cs_CZ", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/nl_NL.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Dutch (Netherlands)", "nl_NL", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Dutch (Netherlands)", "nl_NL", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/en_AU.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"English (Australia)", "en_AU", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"English (Australia)", "en_AU", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/en_CA.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"English (Canada)", "en_CA", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"English (Canada)", "en_CA", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/en_GB.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"English (United Kingdom)", "en_GB", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"English (United Kingdom)", "en_GB", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/en_US.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"English (United States)", "en_US", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"English (United States)", "en_US", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/fr.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"French (France)", "fr", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"French (France)", "fr", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/gsc_FR.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"French (Gascon)", "gsc_FR", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"French (Gascon)", "gsc_FR", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/de_AT_frami.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"German (Austria)", "de_AT_frami", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"German (Austria)", "de_AT_frami", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/de_DE_frami.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"German (Germany)", "de_DE_frami", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"German (Germany)", "de_DE_frami", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/de_CH_frami.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"German (Switzerland)", "de_CH_frami", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"German (Switzerland)", "de_CH_frami", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/el_GR.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Greek (Greece)", "el_GR", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Greek (Greece)", "el_GR", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/he_IL.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Hebrew (Israel)", "he_IL", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Hebrew (Israel)", "he_IL", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/it_IT.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Italian (Italy)", "it_IT", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Italian (Italy)", "it_IT", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/ca_ES.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Spanish (Catalan)", "ca_ES", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Spanish (Catalan)", "ca_ES", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/gl_ES.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Spanish (Galician)", "gl_ES", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Spanish (Galician)", "gl_ES", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/es_MX.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Spanish (Mexico)", "es_MX", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Spanish (Mexico)", "es_MX", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/es_ES.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Spanish (Spain)", "es_ES", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Spanish (Spain)", "es_ES", "Remove"})
        End If
        If Not IO.File.Exists(appPath & "/dictionary/uk_UA.dic") Then
            Me.DataGridView1.Rows.Add(New Object() {"Ukrainian", "uk_UA", "Download"})
        Else
            Me.DataGridView1.Rows.Add(New Object() {"Ukrainian", "uk_UA", "Remove"})
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Columns are matched by name, so only clicks on the action column do anything; clicks
        ' elsewhere fall through with no effect.
        Dim colName As String = DataGridView1.Columns(e.ColumnIndex).Name
        If colName = "ValueColumn" Then
            Dim val As String = CStr(DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value)
            ' The language code is read from column 1 of the clicked row, whatever column was
            ' clicked.
            Dim lang As String = CStr(DataGridView1.Item(1, e.RowIndex).Value)
            If val = "Download" Then
                ' A download starts only while no other is recorded. The WebClient does not allow
                ' a second asynchronous operation while one is busy.
                If r_index = -1 And c_index = -1 Then
                    r_index = e.RowIndex
                    c_index = e.ColumnIndex
                    ' This returns at once, and progress and completion arrive later as WebClient
                    ' events. The file is written straight to its final path, which is why a
                    ' failed download has to be deleted in the completion handler.
                    WC.DownloadFileAsync(New Uri(siteurl & "dictionary/" & lang & ".dic"), appPath & "/dictionary/" & lang & ".dic")
                Else
                    DisplayMessage("Downloading is in progress. Please wait while the download complete", MessageBoxIcon.Hand)
                End If
            End If
            If val = "Remove" Then
                ' en_US is always kept, because it is the value the default setting falls back to
                ' just below.
                If lang = "en_US" Then
                    DisplayMessage("You can not delete 'English (United States)' language.", MessageBoxIcon.Hand)
                Else
                    ' Clears the loaded dictionary and resets the setting before deleting when the
                    ' removed language is the default, so it does not stay selected as the default.
                    If My.Settings.default_dictionary = lang Then
                        SpellCheckTextBox.DefaultDictionary = Nothing
                        My.Settings.default_dictionary = "en_US"
                    End If
                    IO.File.Delete(appPath & "/dictionary/" & lang & ".dic")
                    ' The cell is rewritten directly rather than by reloading the grid, so the row
                    ' can be downloaded again in place.
                    Me.DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value = "Download"
                End If
            End If
        End If
    End Sub
    Private Sub WC_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles WC.DownloadProgressChanged
        Try
            ' Progress events that arrive with no recorded cell are ignored. At 42 percent, the
            ' cell reads "Downloading 42%".
            If c_index <> -1 And r_index <> -1 Then
                DataGridView1.Item(c_index, r_index).Value = "Downloading " & e.ProgressPercentage.ToString & "%"
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub WC_DownloadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles WC.DownloadFileCompleted
        Try
            ' On cancel or error the partly written file is deleted, so the next time the form
            ' loads it does not show that language as Remove. The file name is rebuilt from column
            ' 1 of the stored row.
            If e.Cancelled OrElse e.Error IsNot Nothing Then
                DataGridView1.Item(c_index, r_index).Value = "Download"
                IO.File.Delete(appPath & "/dictionary/" & CStr(DataGridView1.Item(1, r_index).Value) & ".dic")
            Else
                DataGridView1.Item(c_index, r_index).Value = "Remove"
            End If
        Catch ex As Exception
        Finally
            ' Reset in Finally so the lock is released even if updating the grid or deleting the
            ' file throws; otherwise no further download could start.
            r_index = -1
            c_index = -1
        End Try
    End Sub

    Private Sub Dictionaries_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If WC.IsBusy Then
            ' Cancelling makes the WebClient raise DownloadFileCompleted with Cancelled set, which
            ' sends the handler down its delete-the-partial-file branch.
            WC.CancelAsync()
        End If
        Me.Dispose()
    End Sub
End Class
