' Stand-in for the DevExpress WinForms library (DevExpress.XtraTab): a tab control built on
' System.Windows.Forms.TabControl. Right-clicking a tab header opens a menu with the page's close
' command and the custom header buttons.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab.Buttons

Namespace DevExpress.XtraTab.Buttons
    Public Class CustomHeaderButton
        Public Property Caption As String = ""
        Public Property Image As Image
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Enum ClosePageButtonShowMode
        [Default]
        InAllTabPageHeaders
    End Enum

    Public Enum TabOrientation
        [Default]
        Horizontal
    End Enum

    Public Enum TabHeaderLocation
        Top
        Bottom
        Left
        Right
    End Enum

    ''' <summary>
    ''' Carries only Cancel; the DevExpress arguments also name the page being left and the page
    ''' being entered (PrevPage and Page), which handlers here cannot read from the arguments.
    ''' </summary>
    Public Class TabPageChangingEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    Public Class ClosePageButtonEventArgs
        Inherits EventArgs
        Public ReadOnly Property Page As XtraTabPage

        Public Sub New(page As XtraTabPage)
            Me.Page = page
        End Sub
    End Class

    ''' <summary>
    ''' Has no members, so a handler cannot tell which custom header button was clicked, unlike
    ''' DevExpress, whose arguments carry the Button.
    ''' </summary>
    Public Class CustomHeaderButtonEventArgs
        Inherits EventArgs
    End Class

    Public Class PageAppearance
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    ''' <summary>A tab page; Tooltip and TooltipTitle are plain strings that read back what was set.</summary>
    Public Class XtraTabPage
        Inherits TabPage

        Private _image As Image
        Private _visible As Boolean = True
        Friend Owner As XtraTabControl

        ''' <summary>
        ''' Kept only: nothing copies it to the base ToolTipText, so no hint appears over the
        ''' header, unlike DevExpress, which shows Tooltip and TooltipTitle as a header hint.
        ''' </summary>
        Public Property Tooltip As String = ""
        Public Property TooltipTitle As String = ""
        Public ReadOnly Property Appearance As New PageAppearance

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                If Owner IsNot Nothing Then Owner.ShowImage(Me)
            End Set
        End Property

        ''' <summary>False takes the page off its tab control; True puts it back at the end.</summary>
        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If value = _visible Then Return
                _visible = value
                If Owner Is Nothing Then Return
                If value Then Owner.BasePages.Add(Me) Else Owner.BasePages.Remove(Me)
            End Set
        End Property
    End Class

    ''' <summary>The pages of an XtraTabControl, typed as XtraTabPage.</summary>
    Public Class XtraTabPageCollection
        Implements IEnumerable

        Private ReadOnly owner As XtraTabControl

        Friend Sub New(owner As XtraTabControl)
            Me.owner = owner
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As XtraTabPage
            Get
                Return CType(owner.BasePages(index), XtraTabPage)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                ' Counts and indexes only visible pages, because a hidden page is taken out of the
                ' base collection; in DevExpress a hidden page stays in TabPages at its index.
                Return owner.BasePages.Count
            End Get
        End Property

        Public Sub Add(page As XtraTabPage)
            page.Owner = owner
            If page.PageVisible Then owner.BasePages.Add(page)
            owner.CheckSelection()
        End Sub

        Public Sub AddRange(pages As XtraTabPage())
            For Each page As XtraTabPage In pages
                Add(page)
            Next
        End Sub

        Public Sub Remove(page As XtraTabPage)
            owner.BasePages.Remove(page)
            owner.CheckSelection()
        End Sub

        Public Sub RemoveAt(index As Integer)
            owner.BasePages.RemoveAt(index)
            owner.CheckSelection()
        End Sub

        ''' <summary>Walks a copy, so pages may be removed or disposed inside the loop.</summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim pages As New List(Of XtraTabPage)
            For Each page As TabPage In owner.BasePages
                pages.Add(CType(page, XtraTabPage))
            Next
            Return pages.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' SelectedPageChanging is raised on a switch between two pages, SelectedPageChanged whenever
    ''' the selected page has become another one (also when pages are added or removed).
    ''' </summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly _pages As XtraTabPageCollection
        Private ReadOnly _images As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
        Private ReadOnly _menu As New ContextMenuStrip
        Private _lastPage As XtraTabPage
        Private _changing As Boolean
        Private _showHeader As DefaultBoolean
        Private _location As TabHeaderLocation

        Public Event SelectedPageChanging(sender As Object, e As TabPageChangingEventArgs)
        Public Event SelectedPageChanged(sender As Object, e As EventArgs)
        Public Event CloseButtonClick(sender As Object, e As ClosePageButtonEventArgs)
        Public Event CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs)

        Public Sub New()
            _pages = New XtraTabPageCollection(Me)
            ImageList = _images
        End Sub

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
            Get
                Return _pages
            End Get
        End Property

        Friend ReadOnly Property BasePages As TabPageCollection
            Get
                Return MyBase.TabPages
            End Get
        End Property

        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeelSettings
        Public ReadOnly Property CustomHeaderButtons As New List(Of CustomHeaderButton)
        ''' <summary>
        ''' From here through TabPageWidth the values are only stored and change nothing on screen,
        ''' whereas DevExpress applies them to how the headers and borders are drawn.
        ''' </summary>
        Public Property PaintStyleName As String = ""
        Public Property BorderStyle As BorderStyles
        Public Property BorderStylePage As BorderStyles
        Public Property ClosePageButtonShowMode As ClosePageButtonShowMode
        Public Property HeaderAutoFill As DefaultBoolean
        Public Property HeaderOrientation As TabOrientation
        Public Property TabPageWidth As Integer

        Public Property HeaderLocation As TabHeaderLocation
            Get
                Return _location
            End Get
            Set(value As TabHeaderLocation)
                _location = value
                Select Case value
                    Case TabHeaderLocation.Bottom : Alignment = TabAlignment.Bottom
                    Case TabHeaderLocation.Left : Alignment = TabAlignment.Left
                    Case TabHeaderLocation.Right : Alignment = TabAlignment.Right
                    Case Else : Alignment = TabAlignment.Top
                End Select
            End Set
        End Property

        Public Shadows Property ShowToolTips As DefaultBoolean
            Get
                Return If(MyBase.ShowToolTips, DefaultBoolean.True, DefaultBoolean.False)
            End Get
            Set(value As DefaultBoolean)
                MyBase.ShowToolTips = (value = DefaultBoolean.True)
            End Set
        End Property

        ''' <summary>False hides the headers; pages are then chosen in code only.</summary>
        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return _showHeader
            End Get
            Set(value As DefaultBoolean)
                _showHeader = value
                If value = DefaultBoolean.False Then
                    MyBase.Appearance = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                End If
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                If _changing Then Return _lastPage
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                ' The designers set it before the pages are added; a page not on this control is ignored.
                If value IsNot Nothing AndAlso BasePages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                If _changing Then Return BasePages.IndexOf(_lastPage)
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        ''' <summary>
        ''' Removing the page that holds the focus moves the focus here before Mono's TabControl has
        ''' moved its selection off the removed page; reading the selected page then would fail.
        ''' </summary>
        Protected Overrides Sub OnEnter(e As EventArgs)
            If SelectedIndex < BasePages.Count Then MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckSelection()
        End Sub

        ''' <summary>
        ''' Reports a change of the selected page. While SelectedPageChanging runs, SelectedTabPage and
        ''' SelectedTabPageIndex still answer the page being left (the base control has already
        ''' switched); Cancel switches back.
        ''' </summary>
        Friend Sub CheckSelection()
            Dim page As XtraTabPage = TryCast(SelectedTab, XtraTabPage)
            ' Mono keeps the index of a removed selected page and leaves hidden the page that moved into it.
            If page IsNot Nothing Then page.Show()
            If page Is _lastPage OrElse _changing Then Return
            If _lastPage IsNot Nothing AndAlso BasePages.Contains(_lastPage) Then
                Dim args As New TabPageChangingEventArgs()
                _changing = True
                Try
                    RaiseEvent SelectedPageChanging(Me, args)
                Finally
                    _changing = False
                End Try
                If args.Cancel Then
                    SelectedTab = _lastPage
                    Return
                End If
            End If
            _lastPage = page
            RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page As XtraTabPage = TryCast(e.Control, XtraTabPage)
            If page IsNot Nothing Then
                page.Owner = Me
                ShowImage(page)
            End If
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim key As String = ImageKeyOf(e.Control)
            If _images.Images.ContainsKey(key) Then _images.Images.RemoveByKey(key)
            ' A page disposed by the caller leaves without passing through TabPages.
            If IsHandleCreated Then BeginInvoke(New Action(AddressOf CheckSelection))
        End Sub

        Private Shared Function ImageKeyOf(page As Control) As String
            Return "page" & page.GetHashCode().ToString()
        End Function

        Friend Sub ShowImage(page As XtraTabPage)
            If Not BasePages.Contains(page) Then Return
            Dim key As String = ImageKeyOf(page)
            If _images.Images.ContainsKey(key) Then _images.Images.RemoveByKey(key)
            If page.Image Is Nothing Then
                page.ImageKey = ""
            Else
                _images.Images.Add(key, page.Image)
                page.ImageKey = key
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Right Then Return
            For i As Integer = 0 To BasePages.Count - 1
                If GetTabRect(i).Contains(e.Location) Then
                    ShowHeaderMenu(CType(BasePages(i), XtraTabPage), e.Location)
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>The header menu: Close (when close buttons are on) and the custom header buttons.</summary>
        Private Sub ShowHeaderMenu(page As XtraTabPage, location As Point)
            _menu.Items.Clear()
            If ClosePageButtonShowMode <> ClosePageButtonShowMode.Default Then
                ' Close and the custom buttons appear only in this right-click menu; DevExpress
                ' draws them as buttons in the tab header itself.
                _menu.Items.Add("Close", Nothing, Sub() RaiseEvent CloseButtonClick(Me, New ClosePageButtonEventArgs(page)))
            End If
            For Each button As CustomHeaderButton In CustomHeaderButtons
                Dim b As CustomHeaderButton = button
                _menu.Items.Add(b.Caption, b.Image, Sub() RaiseEvent CustomHeaderButtonClick(Me, New CustomHeaderButtonEventArgs()))
            Next
            If _menu.Items.Count > 0 Then _menu.Show(Me, location)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
