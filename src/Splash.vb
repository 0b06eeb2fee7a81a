Imports System
Imports System.Windows.Forms


Public NotInheritable Class Splash

    Private splashCounter As Integer
    Private Sub splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set up the dialog text at runtime according to the application's assembly information.  

        '' Application title
        If My.Application.Info.Title <> "" Then
            ' An empty title falls back to the assembly name, replacing the designer placeholder
            ' text.
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            '' If the application title is missing, use the application name, without the extension
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Version.Text = "Version: " & My.Application.Info.Version.Major.ToString() & "." & My.Application.Info.Version.Minor.ToString()

        Copyright.Text = My.Application.Info.Copyright
    End Sub

End Class
