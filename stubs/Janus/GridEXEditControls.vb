' Stand-in for the Janus WinForms control library (Janus.Windows.GridEX.EditControls): a text
' box and an integer up-down built on the WinForms controls; visual styles are ignored.
Imports System.Windows.Forms

Namespace Janus.Windows.GridEX.EditControls

    Public Class EditBox
        Inherits TextBox

        Public Property VisualStyle As Global.Janus.Windows.GridEX.VisualStyle

        Public Shadows Property BorderStyle As Global.Janus.Windows.GridEX.BorderStyle
            Get
                Return CType(CInt(MyBase.BorderStyle), Global.Janus.Windows.GridEX.BorderStyle)
            End Get
            Set(ByVal value As Global.Janus.Windows.GridEX.BorderStyle)
                MyBase.BorderStyle = CType(CInt(value), System.Windows.Forms.BorderStyle)
            End Set
        End Property
    End Class

    Public Class IntegerUpDown
        Inherits NumericUpDown

        Public Sub New()
            Maximum = Integer.MaxValue
        End Sub

        Public Property VisualStyle As Global.Janus.Windows.GridEX.VisualStyle
        Public Property UseCompatibleTextRendering As Boolean

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(ByVal value As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property

        ''' <summary>The text box inside the up-down (empty while the user has cleared it).</summary>
        Public ReadOnly Property TextBox As TextBox
            Get
                For Each c As Control In Controls
                    If TypeOf c Is TextBox Then Return DirectCast(c, TextBox)
                Next
                Return Nothing
            End Get
        End Property
    End Class

End Namespace
