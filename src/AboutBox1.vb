''' <summary>
''' About dialog that fills its title, labels and description from the running assembly's metadata
''' on load, and hands the website label's text on when that link is clicked.
''' </summary>
Public NotInheritable Class AboutBox1

#Region "Assembly Attribute Accessors"

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            ' The fallback strips everything after the last dot, so an assembly named "Acme.Tools"
            ' would yield the title "Acme".
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyWebsite.Text = "http://www.vendor-site.example"
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

#End Region

    Private Sub LabelCompanyWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelCompanyWebsite.LinkClicked
        ' The click target is the label's own text, so changing the shown website also changes
        ' what is passed here.
        common.openURL(LabelCompanyWebsite.Text)
    End Sub

End Class
