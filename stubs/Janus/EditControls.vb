' Stand-in for the Janus edit controls library (namespace Janus.Windows.EditControls), built on
' the System.Windows.Forms group box, check box, radio button, combo box and button. Visual
' styles, background styles and focus rectangles are accepted and ignored.
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace Janus.Windows.EditControls

    ' In a module, so that FrameStyle and the others never hide the System.Windows.Forms names in
    ' files that import this namespace.
    Public Module EditControlsEnums
        Public Enum BackgroundStyle
            Panel
            ControlLight
            ControlContainer
            ExplorerBar
            Borderless
            Office2003
            Gradient2007
            GradientVertical
            PanelInherit
        End Enum

        ' Any value other than None (0 is the default) draws the frame and the caption.
        Public Enum FrameStyle
            None = 1
        End Enum

        Public Enum ComboStyle
            Combo
            DropDownList
        End Enum

        Public Enum TextAlignment
            Near
        End Enum
    End Module

    ''' <summary>A panel that draws a group-box frame with its Text, unless FrameStyle is None.</summary>
    Public Class UIGroupBox
        Inherits Panel
        Implements ISupportInitialize

        Private m_frame As FrameStyle

        Public Property BackgroundStyle As BackgroundStyle
        Public Property VisualStyle As Janus.Windows.UI.Dock.PanelVisualStyle
        Public Property VisualStyleManager As Object

        Public Property FrameStyle As FrameStyle
            Get
                Return m_frame
            End Get
            Set(ByVal value As FrameStyle)
                m_frame = value
                PerformLayout()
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

        Private ReadOnly Property Framed As Boolean
            Get
                Return m_frame <> FrameStyle.None
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r As Rectangle = MyBase.DisplayRectangle
                If Not Framed Then Return r
                Dim top As Integer = Font.Height
                Return New Rectangle(r.X + 3, r.Y + top, Math.Max(0, r.Width - 6), Math.Max(0, r.Height - top - 3))
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not Framed Then Return
            Dim half As Integer = Font.Height \ 2
            ControlPaint.DrawBorder(e.Graphics, New Rectangle(0, half, Width, Height - half), SystemColors.ControlDark, ButtonBorderStyle.Solid)
            If Text <> "" Then
                Dim size As Size = TextRenderer.MeasureText(Text, Font)
                Dim r As New Rectangle(6, 0, size.Width, Font.Height)
                If BackColor.A = 255 Then
                    Using b As New SolidBrush(BackColor)
                        e.Graphics.FillRectangle(b, r)
                    End Using
                End If
                TextRenderer.DrawText(e.Graphics, Text, Font, r, ForeColor, TextFormatFlags.Left)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UICheckBox
        Inherits CheckBox

        Public Property ShowFocusRectangle As Boolean = True
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
    End Class

    Public Class UIRadioButton
        Inherits RadioButton

        Public Property ShowFocusRectangle As Boolean = True
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
    End Class

    Public Class UIComboBoxItemStyle
        Public Property Alpha As Integer
    End Class

    ''' <summary>One entry of a UIComboBox: the Text shown and the Value behind it.</summary>
    Public Class UIComboBoxItem
        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String, ByVal value As Object)
            Me.Text = text
            Me.Value = value
        End Sub

        Public Property Text As String = ""
        Public Property Value As Object
        ''' <summary>
        ''' Stored only: a separator item is listed and selectable like any other entry, where Janus
        ''' draws it as a dividing line.
        ''' </summary>
        Public Property IsSeparator As Boolean
        Public ReadOnly Property FormatStyle As New UIComboBoxItemStyle

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The items of a UIComboBox, kept in the combo box's own item list.</summary>
    Public Class UIComboBoxItemCollection
        Implements IEnumerable

        Private ReadOnly m_list As ComboBox.ObjectCollection

        Friend Sub New(ByVal list As ComboBox.ObjectCollection)
            m_list = list
        End Sub

        ''' <summary>Adds an item; a value that is not a UIComboBoxItem is both its text and its value.</summary>
        Public Function Add(ByVal value As Object) As Integer
            Dim item As UIComboBoxItem = TryCast(value, UIComboBoxItem)
            If item Is Nothing Then item = New UIComboBoxItem(Convert.ToString(value, CultureInfo.InvariantCulture), value)
            Return m_list.Add(item)
        End Function

        Public Function Add(ByVal text As String, ByVal value As Object) As Integer
            Return m_list.Add(New UIComboBoxItem(text, value))
        End Function

        Public Sub AddRange(ByVal items As UIComboBoxItem())
            For Each item As UIComboBoxItem In items
                m_list.Add(item)
            Next
        End Sub

        Public Sub Clear()
            m_list.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UIComboBoxItem
            Get
                Return DirectCast(m_list(index), UIComboBoxItem)
            End Get
        End Property

        ''' <summary>
        ''' Index of the first item whose value matches. Values are compared loosely, by their
        ''' invariant text, so Integer 0 matches a Short 0 and the String "5" matches the number 5.
        ''' </summary>
        Friend Function IndexOfValue(ByVal value As Object) As Integer
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return -1
            Dim wanted As String = Convert.ToString(value, CultureInfo.InvariantCulture)
            For i As Integer = 0 To m_list.Count - 1
                Dim v As Object = Item(i).Value
                If v IsNot Nothing AndAlso (v.Equals(value) OrElse Convert.ToString(v, CultureInfo.InvariantCulture) = wanted) Then Return i
            Next
            Return -1
        End Function

        Friend Function IndexOfText(ByVal text As String) As Integer
            For i As Integer = 0 To m_list.Count - 1
                If Item(i).Text = text Then Return i
            Next
            Return -1
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_list.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' A combo box of UIComboBoxItems. SelectedValue selects by value; Text selects by text, and on a
    ''' DropDownList with nothing selected it keeps and returns the text last assigned (a prompt).
    ''' </summary>
    Public Class UIComboBox
        Inherits ComboBox

        Private ReadOnly m_items As UIComboBoxItemCollection
        Private m_style As ComboStyle
        Private m_prompt As String = ""

        Public Shadows Event SelectedValueChanged As EventHandler

        Public Sub New()
            m_items = New UIComboBoxItemCollection(MyBase.Items)
        End Sub

        Public Shadows ReadOnly Property Items As UIComboBoxItemCollection
            Get
                Return m_items
            End Get
        End Property

        ''' <summary>
        ''' Stored only and never passed to the base AutoCompleteMode, so typed text is not
        ''' completed from the items as the Janus combo does.
        ''' </summary>
        Public Property AutoComplete As Boolean = True
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle

        Public Property ComboStyle As ComboStyle
            Get
                Return m_style
            End Get
            Set(ByVal value As ComboStyle)
                m_style = value
                DropDownStyle = If(value = ComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Shadows ReadOnly Property SelectedItem As UIComboBoxItem
            Get
                Return TryCast(MyBase.SelectedItem, UIComboBoxItem)
            End Get
        End Property

        Public Shadows Property SelectedValue As Object
            Get
                Dim item As UIComboBoxItem = SelectedItem
                If item Is Nothing Then Return Nothing
                Return item.Value
            End Get
            Set(ByVal value As Object)
                SelectedIndex = m_items.IndexOfValue(value)
            End Set
        End Property

        Public Shadows Property Text As String
            Get
                If m_style = ComboStyle.DropDownList AndAlso SelectedIndex < 0 Then Return m_prompt
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                Dim i As Integer = m_items.IndexOfText(value)
                If i >= 0 Then
                    SelectedIndex = i
                ElseIf m_style = ComboStyle.DropDownList Then
                    m_prompt = value
                    SelectedIndex = -1
                Else
                    MyBase.Text = value
                End If
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down list of the installed font families. SelectedValue is a FontFamily; it can be set
    ''' with a FontFamily or a family name and matches by name.
    ''' </summary>
    Public Class UIFontPicker
        Inherits ComboBox

        Private Shared s_families As FontFamily()

        Public Shadows Event SelectedValueChanged As EventHandler

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            If s_families Is Nothing Then s_families = FontFamily.Families
            For Each f As FontFamily In s_families
                MyBase.Items.Add(f.Name)
            Next
        End Sub

        Public Property ComboStyle As ComboStyle = ComboStyle.DropDownList
        ''' <summary>
        ''' Stored only: no recently used fonts are listed ahead of the others, where Janus keeps up
        ''' to this many at the top.
        ''' </summary>
        Public Property MaxRecentItems As Integer
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle

        Public Shadows Property SelectedValue As Object
            Get
                If SelectedIndex < 0 Then Return Nothing
                Return s_families(SelectedIndex)
            End Get
            Set(ByVal value As Object)
                Dim name As String
                If TypeOf value Is FontFamily Then
                    name = DirectCast(value, FontFamily).Name
                Else
                    ' Also takes the "[FontFamily: Name=X]" text of FontFamily.ToString.
                    name = Convert.ToString(value).Replace("[FontFamily: Name=", "").Replace("]", "")
                End If
                Dim i As Integer = IndexOfName(name)
                If i < 0 Then
                    ' A name that is not installed selects the family the system puts in its place.
                    Try
                        Using f As New FontFamily(name)
                            i = IndexOfName(f.Name)
                        End Using
                    Catch ex As ArgumentException
                    End Try
                End If
                If i >= 0 Then SelectedIndex = i
            End Set
        End Property

        Private Shared Function IndexOfName(ByVal name As String) As Integer
            For i As Integer = 0 To s_families.Length - 1
                If String.Equals(s_families(i).Name, name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class UIColorPickerSettings
        Public Property BorderStyle As Janus.Windows.UI.BorderStyle
        Public Property Location As Point
        Public Property Name As String = ""
        Public Property ShowMoreColorsButton As Boolean = True
        Public Property Size As Size
        Public Property TabIndex As Integer
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
    End Class

    ''' <summary>A button showing SelectedColor; a click picks another colour in a colour dialog.</summary>
    Public Class UIColorButton
        Inherits Button

        Private m_color As Color = Color.Black
        Private m_align As TextAlignment

        Public Event SelectedColorChanged As EventHandler

        Public ReadOnly Property ColorPicker As New UIColorPickerSettings
        Public Property UseColorName As Boolean
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle

        Public Property TextHorizontalAlignment As TextAlignment
            Get
                Return m_align
            End Get
            Set(ByVal value As TextAlignment)
                m_align = value
                TextAlign = ContentAlignment.MiddleLeft
            End Set
        End Property

        Public Property SelectedColor As Color
            Get
                Return m_color
            End Get
            Set(ByVal value As Color)
                If value = m_color Then Return
                m_color = value
                Invalidate()
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            ' Opens the standard colour dialog at once, where the Janus button drops down a colour
            ' palette; of the ColorPicker settings only ShowMoreColorsButton is used, as
            ' AllowFullOpen.
            Using dlg As New ColorDialog()
                dlg.Color = m_color
                dlg.AllowFullOpen = ColorPicker.ShowMoreColorsButton
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then SelectedColor = dlg.Color
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            Dim s As Integer = Math.Max(2, Height - 10)
            Dim r As Rectangle
            If String.IsNullOrEmpty(Text) Then
                r = New Rectangle(5, 5, Math.Max(2, Width - 10), s)
            Else
                r = New Rectangle(Width - s - 6, 5, s, s)
            End If
            Using b As New SolidBrush(m_color)
                pevent.Graphics.FillRectangle(b, r)
            End Using
            pevent.Graphics.DrawRectangle(SystemPens.ControlDark, r)
        End Sub
    End Class

End Namespace
