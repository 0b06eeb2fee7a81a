' Stand-in for the Janus WinForms control library (Janus.Windows.Common): visual style
' settings are kept so they read back, but they change nothing on screen.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Janus.Windows.Common

    Public Enum VisualStyle
        Standard = 0
        Office2007 = 2
        Office2010 = 3
    End Enum

    Public Enum OfficeColorScheme
        [Default] = 0
        Blue = 1
        Silver = 2
        Black = 3
        Custom = 4
    End Enum

    Public Class JanusColorScheme
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
        Public Property Name As String = ""
        Public Property VisualStyle As VisualStyle = VisualStyle.Office2007
        Public Property UseThemes As Boolean
        Public Property OfficeColorScheme As OfficeColorScheme
        Public Property OfficeCustomColor As Color = Color.Empty
        Public Property HighlightTextColor As Color = SystemColors.HighlightText
    End Class

    ''' <summary>Holds the colour schemes; the controls it is given keep their own look.</summary>
    Public Class VisualStyleManager
        Inherits Component

        Public Shared Property DefaultOfficeColorScheme As OfficeColorScheme = OfficeColorScheme.Silver
        Public Shared Property DefaultOfficeCustomColor As Color = Color.Empty

        Public ReadOnly Property ColorSchemes As New List(Of JanusColorScheme)
        Public Property DefaultColorScheme As String = ""

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub AddControl(ByVal control As Control, ByVal includeChildren As Boolean)
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.Common.Layouts

    ''' <summary>An object a layout string refers to by path (images of layout columns).</summary>
    Public Class JanusLayoutReference
        Public Sub New(ByVal path As String)
            Me.Path = path
        End Sub
        Public ReadOnly Property Path As String
        Public Property Instance As Object
    End Class

End Namespace

Namespace Janus.Windows.Ribbon

    ''' <summary>Office frame for a form: accepted and ignored, the form keeps its own frame.</summary>
    Public Class OfficeFormAdorner
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Form As Form
        ' Typed Object: the Ribbon enum of the same name lives in the Ribbon stand-in.
        Public Property VisualStyle As Object

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
