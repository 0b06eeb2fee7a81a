' A ToolStripSeparator with a settable text, drawn at a fixed 14-pixel height with the system dark
' and light control colours. Setting the text invalidates the item so it repaints, and painting is
' routed through MenuTextSeperator_Paint.
Imports System.ComponentModel

<DesignerCategory("")> _
Public Class MenuTextSeperator
    Inherits ToolStripSeparator

    Private mc_SeperatorText As String = ""
    Public Function FontSetNewSize(ByVal theFont As Font, ByVal NewSize As Single) As Font
        ' Builds a new Font with the same family and style at the given size, leaving the passed
        ' font unchanged.
        Return New Font(theFont.Name, NewSize, theFont.Style)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MenuTextSeperator_Paint(Me, e)
    End Sub

    Private Sub MenuTextSeperator_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Public Sub New(ByVal Text As String)
        MyClass.New()
        Me.SeperatorText = Text
    End Sub

    Public Property SeperatorText() As String
        Get
            Return mc_SeperatorText
        End Get

        Set(ByVal value As String)
            mc_SeperatorText = value
            Me.Invalidate()
        End Set
    End Property

    Public Sub New()
        ' AutoSize is off so the fixed 14-pixel height is kept.
        Me.AutoSize = False
        Me.Height = 14

        MyBase.BackColor = Color.FromKnownColor(KnownColor.ControlDark)
        MyBase.ForeColor = Color.FromKnownColor(KnownColor.ControlLight)
    End Sub
End Class
