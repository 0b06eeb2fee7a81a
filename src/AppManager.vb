''' <summary>
''' Shared helpers of the chat windows' browser menus.
''' </summary>
Public NotInheritable Class AppManager
    ''' <summary>
    ''' The browser of the chat window that was opened last (set by StartOperatorChat on load).
    ''' </summary>
    Public Shared Property CurrentBrowser As WebBrowser

    ''' <summary>
    ''' Downloads the image at url (http, https or file) into pb.Image. Errors (bad address, not an
    ''' image) are thrown to the caller.
    ''' </summary>
    Public Shared Sub LoadWebImageToPictureBox(ByVal pb As PictureBox, ByVal url As String)
        Using client As New System.Net.WebClient
            ' The stream stays open with the image: GDI+ may read it again when the image is saved.
            pb.Image = Image.FromStream(New System.IO.MemoryStream(client.DownloadData(url)))
        End Using
    End Sub
End Class
