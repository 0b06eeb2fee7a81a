' Stand-in for the Janus calendar combo library (namespace Janus.Windows.CalendarCombo), built on
' the System.Windows.Forms DateTimePicker. Colour schemes and visual styles are accepted and ignored.
Imports System.Windows.Forms

Namespace Janus.Windows.CalendarCombo

    ' In a module, so that these names never hide Janus.Windows.Common's or
    ' Microsoft.VisualBasic.DateFormat in files that import this namespace.
    Public Module CalendarComboEnums
        Public Enum DateFormat
            [Default]
            Custom
        End Enum

        Public Enum OfficeColorScheme
            [Default]
            Silver
        End Enum

        Public Enum VisualStyle
            Office2003
            Office2007
        End Enum
    End Module

    Public Class CalendarDropDownSettings
        Public Property OfficeColorScheme As OfficeColorScheme
        Public Property VisualStyle As VisualStyle
    End Class

    ''' <summary>
    ''' A date picker. A CustomFormat switches it to that format. ValueChanged is raised only when
    ''' the value really changes.
    ''' </summary>
    Public Class CalendarCombo
        Inherits DateTimePicker

        Public ReadOnly Property DropDownCalendar As New CalendarDropDownSettings
        Public Property DateFormat As DateFormat
        Public Property OfficeColorScheme As OfficeColorScheme
        Public Property VisualStyle As VisualStyle

        Public Shadows Property CustomFormat As String
            Get
                Return MyBase.CustomFormat
            End Get
            Set(ByVal value As String)
                MyBase.CustomFormat = value
                Format = DateTimePickerFormat.Custom
            End Set
        End Property

        Public Shadows Property Value As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Date)
                If value <> MyBase.Value Then MyBase.Value = value
            End Set
        End Property
    End Class

End Namespace
