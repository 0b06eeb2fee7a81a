' Attaches one SpellCheckTextBox to each text box on demand through the SpellCheck extension,
' keeping them in a shared dictionary keyed by the box. Disposing the box removes its entry and
' raises the removed event, matching the added event raised on first attach.
Imports System.Windows.Forms
Public Module SpellCheckTextBoxExtension

#Region "SpellCheckTextBox"
    Public Class TextBoxAddedRemovedEventArgs
        Inherits EventArgs
        Public TextBoxBase As TextBoxBase
    End Class

    Public Event SpellCheckTextBoxAdded(sender As Object, e As TextBoxAddedRemovedEventArgs)
    Public Event SpellCheckTextBoxRemoved(sender As Object, e As TextBoxAddedRemovedEventArgs)

    Public SpellCheckTextBoxes As New Dictionary(Of TextBoxBase, SpellCheckTextBox)

    <System.Runtime.CompilerServices.Extension()>
    Public Function SpellCheck(sender As TextBoxBase) As SpellCheckTextBox
        ' An empty Then branch means a repeat call just returns the existing wrapper, so the added
        ' event and the Disposed handler are set up only on the first call.
        If SpellCheckTextBoxes.ContainsKey(sender) Then
        Else
            Dim scTextBox As New SpellCheckTextBox(sender, Nothing)
            AddHandler sender.Disposed, AddressOf TextBox_Disposed
            SpellCheckTextBoxes.Add(sender, scTextBox)
            RaiseEvent SpellCheckTextBoxAdded(Nothing, New TextBoxAddedRemovedEventArgs With {.TextBoxBase = sender})
        End If
        Return SpellCheckTextBoxes(sender)
    End Function

    Private Sub TextBox_Disposed(sender As Object, e As EventArgs)
        Dim textBox As TextBoxBase = TryCast(sender, TextBoxBase)
        If textBox IsNot Nothing Then
            ' Raised before removal, so handlers can still find the box in the dictionary.
            RaiseEvent SpellCheckTextBoxRemoved(Nothing, New TextBoxAddedRemovedEventArgs With {.TextBoxBase = textBox})
            SpellCheckTextBoxes.Remove(textBox)
        End If
    End Sub

#End Region
End Module
