' Stand-in for the Janus UI tab control (namespace Janus.Windows.UI.Tab), built on the
' System.Windows.Forms TabControl. Borders, offsets and visual styles are accepted and ignored.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Janus.Windows.UI.Tab

    Public Module TabEnums
        Public Enum PageBorder
            [Default]
            [Single]
        End Enum

        Public Enum TextOrientation
            Horizontal
        End Enum

        Public Enum TabVisualStyle
            [Default]
        End Enum
    End Module

    ''' <summary>A tab control; with ShowTabs False the pages cover the whole control (no headers).</summary>
    Public Class UITab
        Inherits TabControl
        Implements ISupportInitialize

        Private m_showTabs As Boolean = True

        Public Property ShowTabs As Boolean
            Get
                Return m_showTabs
            End Get
            Set(ByVal value As Boolean)
                m_showTabs = value
                PerformLayout()
                For Each page As TabPage In TabPages
                    page.Bounds = DisplayRectangle
                Next
                Invalidate()
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                If m_showTabs Then Return MyBase.DisplayRectangle
                Return ClientRectangle
            End Get
        End Property

        ' Kept only; a tab control has no background of its own to colour.
        Public Shadows Property BackColor As Color
        Public Property FirstTabOffset As Integer
        Public Property FocusOnClick As Boolean = True
        Public Property ImageSize As Size
        Public Property PageBorder As PageBorder
        Public Property TextOrientation As TextOrientation
        Public Property UseCompatibleTextRendering As Boolean
        Public Property VisualStyle As TabVisualStyle
        Public Property VisualStyleManager As Object

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A tab page; TabVisible False takes it out of its tab control until set True again.</summary>
    Public Class UITabPage
        Inherits TabPage

        Private m_tabVisible As Boolean = True
        Private m_owner As TabControl

        Public Property Image As Image

        Public Property TabVisible As Boolean
            Get
                Return m_tabVisible
            End Get
            Set(ByVal value As Boolean)
                If value = m_tabVisible Then Return
                m_tabVisible = value
                If Not value Then
                    m_owner = TryCast(Parent, TabControl)
                    If m_owner IsNot Nothing Then m_owner.TabPages.Remove(Me)
                ElseIf m_owner IsNot Nothing Then
                    m_owner.TabPages.Add(Me)
                End If
            End Set
        End Property
    End Class

End Namespace
