' Stand-in for the Janus Ribbon library (namespace Janus.Windows.Ribbon), built on
' System.Windows.Forms. The ribbon is shown as a menu strip: a "File" menu for the control box
' commands and one menu per ribbon tab, its groups separated by separator lines. The status bar is
' a status strip. Visual styles are accepted and ignored.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Janus.Windows.Ribbon

    ' The enums live in a module so that the unqualified VisualStyle of Janus.Windows.Common still
    ' wins in files that import both namespaces.
    Public Module RibbonEnums
        Public Enum VisualStyle
            Office2003
            Office2007
            Office2010
            VistaBlend
        End Enum

        Public Enum CommandSizeStyle
            [Default]
            Big
        End Enum

        Public Enum ControlBoxMode
            [Default]
            MenuAndForm
        End Enum
    End Module

    Public Delegate Sub CommandEventHandler(ByVal sender As Object, ByVal e As CommandEventArgs)

    Public Class CommandEventArgs
        Inherits EventArgs

        Public Sub New(ByVal command As CommandBase)
            Me.Command = command
        End Sub

        Public ReadOnly Property Command As CommandBase
    End Class

    ''' <summary>A list that tells its owner when it changes, so the strips can be rebuilt.</summary>
    Public Class RibbonCollection(Of T)
        Inherits Collection(Of T)

        Friend Changed As Action
        Private m_batch As Boolean

        Public Sub AddRange(ByVal items As T())
            m_batch = True
            Try
                For Each item As T In items
                    Add(item)
                Next
            Finally
                m_batch = False
            End Try
            OnChanged()
        End Sub

        Private Sub OnChanged()
            If Not m_batch AndAlso Changed IsNot Nothing Then Changed()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub
    End Class

    ''' <summary>
    ''' Base of every command. A command can be shown by several strip items; each change of Text,
    ''' Image, Enabled or Checked is copied to all of them.
    ''' </summary>
    Public MustInherit Class CommandBase
        Inherits Component

        Private ReadOnly m_items As New List(Of ToolStripItem)
        Private m_text As String = ""
        Private m_image As Image
        Private m_enabled As Boolean = True
        Private m_checked As Boolean

        ' The ribbon whose menus show this command; it raises CommandClick.
        Friend Owner As Ribbon

        Public Event Click As CommandEventHandler

        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property AllowAddToQuickAccessBar As Boolean = True

        Public Property Text As String
            Get
                Return m_text
            End Get
            Set(ByVal value As String)
                m_text = If(value, "")
                RefreshItems()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return m_image
            End Get
            Set(ByVal value As Image)
                m_image = value
                RefreshItems()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_enabled
            End Get
            Set(ByVal value As Boolean)
                m_enabled = value
                RefreshItems()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return m_checked
            End Get
            Set(ByVal value As Boolean)
                m_checked = value
                RefreshItems()
            End Set
        End Property

        ''' <summary>Raises Click and then the ribbon's CommandClick, as a click on screen does.</summary>
        Public Sub InvokeOnClick()
            RaiseEvent Click(Me, New CommandEventArgs(Me))
            If Owner IsNot Nothing Then Owner.RaiseCommandClick(Me)
        End Sub

        Protected Sub ItemClicked(ByVal sender As Object, ByVal e As EventArgs)
            If m_enabled Then InvokeOnClick()
        End Sub

        ''' <summary>A new strip item for this command (inBar: on a bar rather than in a menu), or Nothing.</summary>
        Friend Overridable Function NewItem(ByVal inBar As Boolean) As ToolStripItem
            Return Nothing
        End Function

        Friend Overridable Sub Attach(ByVal ribbon As Ribbon)
            Owner = ribbon
        End Sub

        Protected ReadOnly Property Items As List(Of ToolStripItem)
            Get
                Return m_items
            End Get
        End Property

        Friend Function MakeItem(ByVal inBar As Boolean) As ToolStripItem
            Dim item As ToolStripItem = NewItem(inBar)
            If item Is Nothing Then Return Nothing
            m_items.Add(item)
            AddHandler item.Disposed, Sub() m_items.Remove(item)
            ApplyTo(item)
            Return item
        End Function

        Private Sub RefreshItems()
            For Each item As ToolStripItem In m_items.ToArray()
                ApplyTo(item)
            Next
        End Sub

        Private Sub ApplyTo(ByVal item As ToolStripItem)
            If Not TypeOf item Is ToolStripSeparator Then
                item.Text = m_text
                item.Image = m_image
            End If
            item.Enabled = m_enabled
            If TypeOf item Is ToolStripMenuItem Then DirectCast(item, ToolStripMenuItem).Checked = m_checked
            If TypeOf item Is ToolStripButton Then DirectCast(item, ToolStripButton).Checked = m_checked
        End Sub
    End Class

    Public Class ButtonCommand
        Inherits CommandBase

        ''' <summary>
        ''' SizeStyle is stored but never read, so Big and Default buttons look the same here; in
        ''' the Janus ribbon, Big draws the command as a large button in its group.
        ''' </summary>
        Public Property SizeStyle As CommandSizeStyle

        Friend Overrides Function NewItem(ByVal inBar As Boolean) As ToolStripItem
            Dim item As ToolStripItem
            If inBar Then item = New ToolStripButton() Else item = New ToolStripMenuItem()
            AddHandler item.Click, AddressOf ItemClicked
            Return item
        End Function
    End Class

    Public Class DropDownCommand
        Inherits CommandBase

        Public ReadOnly Property Commands As New RibbonCollection(Of CommandBase)

        Friend Overrides Sub Attach(ByVal ribbon As Ribbon)
            MyBase.Attach(ribbon)
            Commands.Changed = AddressOf ribbon.Rebuild
            For Each c As CommandBase In Commands
                c.Attach(ribbon)
            Next
        End Sub

        Friend Overrides Function NewItem(ByVal inBar As Boolean) As ToolStripItem
            Dim item As ToolStripDropDownItem
            If inBar Then item = New ToolStripDropDownButton() Else item = New ToolStripMenuItem()
            For Each c As CommandBase In Commands
                Dim child As ToolStripItem = c.MakeItem(False)
                If child IsNot Nothing Then item.DropDownItems.Add(child)
            Next
            Return item
        End Function
    End Class

    Public Class SeparatorCommand
        Inherits CommandBase

        Friend Overrides Function NewItem(ByVal inBar As Boolean) As ToolStripItem
            Return New ToolStripSeparator()
        End Function
    End Class

    Public Class LabelCommand
        Inherits CommandBase

        Friend Overrides Function NewItem(ByVal inBar As Boolean) As ToolStripItem
            Return New ToolStripStatusLabel()
        End Function
    End Class

    ''' <summary>A status bar cell; AutoSize Spring makes it take the free width.</summary>
    Public Class StatusBarPanel
        Inherits CommandBase

        Private m_autoSize As StatusBarPanelAutoSize = StatusBarPanelAutoSize.None

        Public Property AutoSize As StatusBarPanelAutoSize
            Get
                Return m_autoSize
            End Get
            Set(ByVal value As StatusBarPanelAutoSize)
                m_autoSize = value
                For Each item As ToolStripItem In Items
                    DirectCast(item, ToolStripStatusLabel).Spring = (value = StatusBarPanelAutoSize.Spring)
                Next
            End Set
        End Property

        Friend Overrides Function NewItem(ByVal inBar As Boolean) As ToolStripItem
            Return New ToolStripStatusLabel() With {.Spring = (m_autoSize = StatusBarPanelAutoSize.Spring)}
        End Function
    End Class

    ''' <summary>Accepted; a gallery shows no items of its own.</summary>
    Public Class Gallery
        Inherits CommandBase

        Public Property ImageSize As Size
        Public Property ItemsBackColor As Color
    End Class

    ''' <summary>Accepted; the backstage view is not shown.</summary>
    Public Class BackstageTab
        Inherits CommandBase

        Public Property Font As Font
        Public Property TabPage As BackstageTabControl
    End Class

    Public Class BackstageTabControl
        Inherits Panel
    End Class

    Public Class RibbonDialogButtonSettings
        Public Property ImageListProvider As Object
    End Class

    Public Class RibbonSuperTip
        Public Property AutoPopDelay As Integer
        Public Property Font As Font
        Public Property ImageList As ImageList
    End Class

    Public Class RibbonControlBoxMenu
        Public ReadOnly Property LeftCommands As New RibbonCollection(Of CommandBase)
        Public ReadOnly Property BottomCommands As New RibbonCollection(Of CommandBase)
    End Class

    Public Class RibbonGroup
        Inherits Component

        Public ReadOnly Property Commands As New RibbonCollection(Of CommandBase)
        Public ReadOnly Property DialogButtonSuperTipSettings As New RibbonDialogButtonSettings
        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property Image As Image
        Public Property ImageKey As String = ""
        Public Property AllowAddToQuickAccessBar As Boolean = True
    End Class

    Public Class RibbonTab
        Inherits Component

        Public ReadOnly Property Groups As New RibbonCollection(Of RibbonGroup)
        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property Text As String = ""
    End Class

    Friend NotInheritable Class StripItems
        ''' <summary>Disposes the items (and their drop-down items) and empties the collection.</summary>
        Public Shared Sub DisposeAll(ByVal items As ToolStripItemCollection)
            Dim list(items.Count - 1) As ToolStripItem
            items.CopyTo(list, 0)
            items.Clear()
            For Each item As ToolStripItem In list
                Dim dd As ToolStripDropDownItem = TryCast(item, ToolStripDropDownItem)
                If dd IsNot Nothing Then DisposeAll(dd.DropDownItems)
                item.Dispose()
            Next
        End Sub
    End Class

    ''' <summary>The ribbon, shown as a menu strip docked at the top of the form.</summary>
    Public Class Ribbon
        Inherits MenuStrip
        Implements ISupportInitialize

        Private m_initializing As Boolean

        Public Event CommandClick As CommandEventHandler

        Public Sub New()
            Tabs.Changed = AddressOf Rebuild
            ControlBoxMenu.LeftCommands.Changed = AddressOf Rebuild
            ControlBoxMenu.BottomCommands.Changed = AddressOf Rebuild
        End Sub

        Public ReadOnly Property Tabs As New RibbonCollection(Of RibbonTab)
        Public ReadOnly Property BackstageCommands As New RibbonCollection(Of CommandBase)
        ''' <summary>
        ''' Quick access commands are stored but get no Changed handler, and Rebuild never reads
        ''' them, so commands added here appear nowhere; the Janus ribbon shows them on its quick
        ''' access toolbar.
        ''' </summary>
        Public ReadOnly Property QuickAccessCommands As New RibbonCollection(Of CommandBase)
        Public ReadOnly Property ControlBoxMenu As New RibbonControlBoxMenu
        Public ReadOnly Property HelpButton As New ButtonCommand
        Public ReadOnly Property SuperTipComponent As New RibbonSuperTip
        Public Property BackstageMenuData As String
        Public Property ControlBoxIcon As Icon
        Public Property ControlBoxMode As ControlBoxMode
        Public Property VisualStyle As VisualStyle

        Friend Sub RaiseCommandClick(ByVal command As CommandBase)
            RaiseEvent CommandClick(Me, New CommandEventArgs(command))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_initializing = False
            Rebuild()
        End Sub

        ''' <summary>Recreates the menus from the tabs, groups and control box commands.</summary>
        Friend Sub Rebuild()
            If m_initializing Then Return
            SuspendLayout()
            StripItems.DisposeAll(Items)
            Dim file As New ToolStripMenuItem("File")
            AddCommands(file.DropDownItems, ControlBoxMenu.LeftCommands)
            If ControlBoxMenu.BottomCommands.Count > 0 Then
                If file.DropDownItems.Count > 0 Then file.DropDownItems.Add(New ToolStripSeparator())
                AddCommands(file.DropDownItems, ControlBoxMenu.BottomCommands)
            End If
            If file.DropDownItems.Count > 0 Then Items.Add(file) Else file.Dispose()
            For Each tab As RibbonTab In Tabs
                tab.Groups.Changed = AddressOf Rebuild
                Dim menu As New ToolStripMenuItem(tab.Text)
                For Each group As RibbonGroup In tab.Groups
                    group.Commands.Changed = AddressOf Rebuild
                    Dim before As Integer = menu.DropDownItems.Count
                    If before > 0 Then menu.DropDownItems.Add(New ToolStripSeparator())
                    AddCommands(menu.DropDownItems, group.Commands)
                    ' A group that shows nothing leaves no separator behind.
                    If before > 0 AndAlso menu.DropDownItems.Count = before + 1 Then
                        Dim sep As ToolStripItem = menu.DropDownItems(before)
                        menu.DropDownItems.RemoveAt(before)
                        sep.Dispose()
                    End If
                Next
                Items.Add(menu)
            Next
            ResumeLayout()
        End Sub

        Private Sub AddCommands(ByVal target As ToolStripItemCollection, ByVal commands As IEnumerable(Of CommandBase))
            For Each c As CommandBase In commands
                c.Attach(Me)
                Dim item As ToolStripItem = c.MakeItem(False)
                If item IsNot Nothing Then target.Add(item)
            Next
        End Sub
    End Class

    ''' <summary>The ribbon status bar, shown as a status strip docked at the bottom.</summary>
    Public Class RibbonStatusBar
        Inherits StatusStrip

        Public Sub New()
            LeftPanelCommands.Changed = AddressOf Rebuild
        End Sub

        Public ReadOnly Property LeftPanelCommands As New RibbonCollection(Of CommandBase)
        Public ReadOnly Property SuperTipComponent As New RibbonSuperTip
        Public Property VisualStyle As VisualStyle

        Private Sub Rebuild()
            StripItems.DisposeAll(Items)
            For Each c As CommandBase In LeftPanelCommands
                Dim item As ToolStripItem = c.MakeItem(True)
                If item IsNot Nothing Then Items.Add(item)
            Next
        End Sub
    End Class

End Namespace
