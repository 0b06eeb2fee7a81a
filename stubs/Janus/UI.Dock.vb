' Stand-in for the Janus UI docking panels (namespace Janus.Windows.UI.Dock), built on
' System.Windows.Forms panels. The panel manager docks the panels of its form as the dock panel
' information says (Dock = Fill, Top, Bottom, Left or Right); a panel group stacks its panels from
' top to bottom, the last one filling the rest. Floating layouts, dragging and visual styles are
' accepted and ignored. Code may move a docked panel later by setting its Dock or Visible.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Janus.Windows.UI.Dock

    Public Module DockEnums
        Public Enum PanelVisualStyle
            Office2003
            Office2007
            Office2010
            OfficeCommandBar
            OneNote2007
            ExplorerBar
            Standard
            VisualStudio2005
            WinXP
        End Enum

        Public Enum PanelDockStyle
            Fill
            Top
            Bottom
            Left
            Right
        End Enum

        Public Enum PanelGroupStyle
            [Default]
            HorizontalTiles
        End Enum

        Public Enum ActiveCaptionMode
            [Default]
            InnerCaption
        End Enum

        Public Enum CaptionDoubleClickAction
            [Default]
            DockAndAutoHide
        End Enum
    End Module

    Public Class UIPanelCollection
        Inherits Collection(Of UIPanelBase)

        Friend Added As Action(Of UIPanelBase)

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UIPanelBase)
            MyBase.InsertItem(index, item)
            If Added IsNot Nothing Then Added(item)
        End Sub
    End Class

    ''' <summary>
    ''' A panel with an optional caption bar showing its Text. Docked at a side it keeps the
    ''' thickness given by the dock panel information (height at top/bottom, width left/right).
    ''' </summary>
    Public MustInherit Class UIPanelBase
        Inherits Panel
        Implements ISupportInitialize

        Private Const CaptionHeight As Integer = 22
        Private m_caption As InheritableBoolean
        Private m_thickness As Integer

        Public Sub New()
            Padding = New Padding(0, CaptionHeight, 0, 0)
        End Sub

        Public Property Id As Guid

        Public Property CaptionVisible As InheritableBoolean
            Get
                Return m_caption
            End Get
            Set(ByVal value As InheritableBoolean)
                m_caption = value
                Padding = New Padding(0, If(value = InheritableBoolean.False, 0, CaptionHeight), 0, 0)
                Invalidate()
            End Set
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Friend Sub DockAt(ByVal style As PanelDockStyle, ByVal size As Size)
            Select Case style
                Case PanelDockStyle.Top, PanelDockStyle.Bottom
                    m_thickness = size.Height
                Case PanelDockStyle.Left, PanelDockStyle.Right
                    m_thickness = size.Width
            End Select
            Dim docks As DockStyle() = {DockStyle.Fill, DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}
            Dock = docks(style)
            ApplyThickness()
        End Sub

        Friend Sub SetThickness(ByVal value As Integer)
            m_thickness = value
            ApplyThickness()
        End Sub

        Private Sub ApplyThickness()
            If m_thickness <= 0 Then Return
            Select Case Dock
                Case DockStyle.Top, DockStyle.Bottom
                    Height = m_thickness
                Case DockStyle.Left, DockStyle.Right
                    Width = m_thickness
            End Select
        End Sub

        Protected Overrides Sub OnDockChanged(ByVal e As EventArgs)
            MyBase.OnDockChanged(e)
            ApplyThickness()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Padding.Top = 0 Then Return
            Dim r As New Rectangle(0, 0, Width, Padding.Top)
            e.Graphics.FillRectangle(SystemBrushes.ControlDark, r)
            TextRenderer.DrawText(e.Graphics, Text, Font, r, SystemColors.ControlLightLight, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UIPanelInnerContainer
        Inherits Panel
    End Class

    ''' <summary>A docking panel; its InnerContainer fills it below the caption.</summary>
    Public Class UIPanel
        Inherits UIPanelBase

        Private m_inner As UIPanelInnerContainer

        Public Property InnerContainer As UIPanelInnerContainer
            Get
                Return m_inner
            End Get
            Set(ByVal value As UIPanelInnerContainer)
                If m_inner IsNot Nothing Then Controls.Remove(m_inner)
                m_inner = value
                If value IsNot Nothing Then
                    value.Dock = DockStyle.Fill
                    Controls.Add(value)
                End If
            End Set
        End Property
    End Class

    ''' <summary>A group of panels stacked from top to bottom; the last one fills the rest.</summary>
    Public Class UIPanelGroup
        Inherits UIPanelBase

        Public Sub New()
            Panels.Added = AddressOf PanelAdded
        End Sub

        Public ReadOnly Property Panels As New UIPanelCollection
        Public Property StaticGroup As Boolean
        Public Property GroupStyle As PanelGroupStyle

        Private Sub PanelAdded(ByVal panel As UIPanelBase)
            Controls.Add(panel)
            ' Docking goes from the highest child index down, so the first panel gets the highest.
            Dim n As Integer = Panels.Count
            For i As Integer = 0 To n - 1
                Panels(i).Dock = If(i = n - 1, DockStyle.Fill, DockStyle.Top)
                Controls.SetChildIndex(Panels(i), n - 1 - i)
            Next
        End Sub
    End Class

    Public Class UIPanelSettings
        Public Property ActiveCaptionMode As ActiveCaptionMode
        Public Property CaptionDoubleClickAction As CaptionDoubleClickAction
        Public Property CaptionVisible As Boolean = True
    End Class

    ''' <summary>Knows the docking panels of a form and applies the dock panel information to them.</summary>
    Public Class UIPanelManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Panels As New UIPanelCollection
        Public ReadOnly Property DefaultPanelSettings As New UIPanelSettings
        Public Property ContainerControl As ContainerControl
        Public Property AllowPanelDrag As Boolean = True
        Public Property AllowPanelDrop As Boolean = True
        Public Property AllowPanelResize As Boolean = True
        Public Property VisualStyle As PanelVisualStyle
        Public Property VisualStyleManager As Object

        Private Function Find(ByVal id As Guid, ByVal list As UIPanelCollection) As UIPanelBase
            For Each p As UIPanelBase In list
                If p.Id = id Then Return p
                Dim g As UIPanelGroup = TryCast(p, UIPanelGroup)
                If g IsNot Nothing Then
                    Dim found As UIPanelBase = Find(id, g.Panels)
                    If found IsNot Nothing Then Return found
                End If
            Next
            Return Nothing
        End Function

        Public Sub BeginPanelInfo()
        End Sub

        Public Sub EndPanelInfo()
        End Sub

        ''' <summary>Docks a panel of the form.</summary>
        Public Sub AddDockPanelInfo(ByVal id As Guid, ByVal dockStyle As PanelDockStyle, ByVal size As Size, ByVal visible As Boolean)
            Dim p As UIPanelBase = Find(id, Panels)
            If p IsNot Nothing Then p.DockAt(dockStyle, size)
        End Sub

        ''' <summary>Docks a panel group of the form.</summary>
        Public Sub AddDockPanelInfo(ByVal id As Guid, ByVal groupStyle As PanelGroupStyle, ByVal dockStyle As PanelDockStyle, ByVal visible As Boolean, ByVal size As Size, ByVal flag As Boolean)
            Dim p As UIPanelBase = Find(id, Panels)
            If p Is Nothing Then Return
            p.DockAt(dockStyle, size)
            Dim g As UIPanelGroup = TryCast(p, UIPanelGroup)
            If g IsNot Nothing Then g.GroupStyle = groupStyle
        End Sub

        ''' <summary>Gives a panel inside a group its height.</summary>
        Public Sub AddDockPanelInfo(ByVal id As Guid, ByVal parentId As Guid, ByVal size As Integer, ByVal visible As Boolean)
            Dim p As UIPanelBase = Find(id, Panels)
            If p IsNot Nothing Then p.SetThickness(size)
        End Sub

        Public Sub AddFloatingPanelInfo(ByVal id As Guid, ByVal groupStyle As PanelGroupStyle, ByVal visible As Boolean, ByVal location As Point, ByVal size As Size, ByVal flag As Boolean)
        End Sub

        Public Sub AddFloatingPanelInfo(ByVal id As Guid, ByVal location As Point, ByVal size As Size, ByVal flag As Boolean)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
