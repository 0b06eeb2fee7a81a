' Stand-in for the Janus WinForms control library (Janus.Windows.GridEX.GridEX): a UserControl
' hosting a DataGridView. The rows are copied from the data source (DataTable row order, or the
' DataView's order), sorted by the group columns, and each grid row keeps its DataRow.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Janus.Windows.GridEX

    ''' <summary>
    ''' A grid control that shows the rows of a DataTable, DataView or DataSet in a hosted
    ''' DataGridView. Setting DataSource, Refetch and ClearItems all go through Bind. Bind resolves
    ''' a DataSet to one table, refreshes the columns and rebuilds the DataGridView columns only
    ''' when the key, type and bound signature changes. It then sorts the rows by the groups, adds
    ''' each row tagged with its DataRow and raises FormattingRow for every row. Finally it makes
    ''' the first row current and raises RowCountChanged if the count changed. SelectionChanged
    ''' fires only when the current position differs from the last one reported, and not while
    ''' binding or while InnerGrid is keeping the row.
    ''' </summary>
    Public Class GridEX
        Inherits UserControl
        Implements ISupportInitialize

        Private WithEvents dgv As New InnerGrid
        Private _keeping As Integer
        Private _source As Object
        Private _layout As GridEXLayout
        Private _columnsSignature As String = ""
        Private _binding As Boolean
        Private _lastRow As Integer = -1
        Private _lastCount As Integer
        Private _boldFont, _plainFont As Font

        Public Event RowDoubleClick As EventHandler(Of RowActionEventArgs)
        Public Event LinkClicked As EventHandler(Of ColumnActionEventArgs)
        Public Event ColumnButtonClick As EventHandler(Of ColumnActionEventArgs)
        Public Event FormattingRow As EventHandler(Of RowLoadEventArgs)
        Public Event FetchCellToolTipText As EventHandler(Of FetchCellToolTipTextEventArgs)
        Public Event RowCountChanged As EventHandler
        Public Event SelectionChanged As EventHandler

        Public Sub New()
            RootTable = New GridEXTable(Me)
            dgv.Owner = Me
            dgv.Dock = DockStyle.Fill
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            dgv.AllowUserToResizeRows = False
            dgv.ReadOnly = True
            dgv.RowHeadersVisible = False
            dgv.MultiSelect = False
            dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgv.BackgroundColor = SystemColors.Window
            dgv.ShowCellToolTips = True
            Controls.Add(dgv)
        End Sub

#Region "Appearance settings (kept, not drawn)"
        Public Property AllowCardSizing As Boolean
        Public Property AllowColumnDrag As Boolean
        Public Property AllowEdit As InheritableBoolean
        Public Property CellToolTip As CellToolTip
        Public Property EnterKeyBehavior As EnterKeyBehavior
        Public Property FocusCellDisplayMode As FocusCellDisplayMode
        Public Property FocusStyle As FocusStyle
        Public Property GroupByBoxVisible As Boolean
        Public Property HideColumnsWhenGrouped As InheritableBoolean
        Public Property HideSelection As HideSelection
        Public Property Hierarchical As Boolean
        Public Property KeepRowSettings As Boolean
        Public Property NewRowEnterKeyBehavior As NewRowEnterKeyBehavior
        Public Property NewRowPosition As NewRowPosition
        Public Property OfficeColorScheme As OfficeColorScheme
        Public Property ThemedAreas As ThemedArea
        Public Property UpdateMode As UpdateMode
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager

        Public Property AlternatingColors As Boolean
            Get
                Return Not dgv.AlternatingRowsDefaultCellStyle.BackColor.IsEmpty
            End Get
            Set(ByVal value As Boolean)
                dgv.AlternatingRowsDefaultCellStyle.BackColor = If(value, Color.FromArgb(242, 245, 250), Color.Empty)
            End Set
        End Property

        Public Property ColumnAutoResize As Boolean
            Get
                Return dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End Get
            Set(ByVal value As Boolean)
                dgv.AutoSizeColumnsMode = If(value, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            End Set
        End Property
#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property RootTable As GridEXTable

        ''' <summary>
        ''' Always holds just the root table. Child tables of a hierarchical Janus grid are never
        ''' built here, whatever Hierarchical is set to.
        ''' </summary>
        Public ReadOnly Property Tables As GridEXTable()
            Get
                Return New GridEXTable() {RootTable}
            End Get
        End Property

        Public Property BoundMode As BoundMode

        ''' <summary>Sets up the columns listed in the layout string (see GridEXLayout); listed
        ''' columns missing from the data become unbound columns after the data columns.</summary>
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return _layout
            End Get
            Set(ByVal value As GridEXLayout)
                _layout = value
                If value Is Nothing OrElse String.IsNullOrEmpty(value.LayoutString) Then Return
                For Each line As String In value.LayoutString.Split(New Char() {";"c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                    Dim f As String() = line.Split("|"c)
                    If f(0).Trim() = "" Then Continue For
                    Dim c As GridEXColumn = RootTable.Columns(f(0).Trim())
                    If f.Length > 1 AndAlso f(1) <> "" Then c.Caption = f(1)
                    If f.Length > 2 AndAlso f(2).Trim() <> "" Then c.ColumnType = CType([Enum].Parse(GetType(ColumnType), f(2).Trim(), True), ColumnType)
                    If f.Length > 3 AndAlso IsNumeric(f(3)) Then c.Width = CInt(f(3))
                    If f.Length > 4 AndAlso f(4).Trim() <> "" Then c.Visible = CBool(f(4).Trim())
                Next
            End Set
        End Property

        Public Property DataMember As String = ""

        ''' <summary>A DataTable, DataView or DataSet; reading it back gives the very object set.</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                _source = value
                ' The rows are copied at this point, so rows added to or removed from the source
                ' later appear only after Refetch. The real grid follows the source's change
                ' notifications instead.
                Bind()
            End Set
        End Property

        ''' <summary>Reloads the rows from the data source (drops images and highlights).</summary>
        Public Sub Refetch()
            Bind()
        End Sub

        Public Sub ClearItems()
            _source = Nothing
            Bind()
        End Sub

        Private Sub Bind()
            Dim rows As New List(Of DataRow)
            Dim table As DataTable = Nothing
            Dim src As Object = _source
            If TypeOf src Is DataSet Then
                Dim ds As DataSet = DirectCast(src, DataSet)
                If DataMember <> "" AndAlso ds.Tables.Contains(DataMember) Then
                    src = ds.Tables(DataMember)
                ElseIf ds.Tables.Count > 0 Then
                    src = ds.Tables(0)
                End If
            End If
            If TypeOf src Is DataView Then
                table = DirectCast(src, DataView).Table
                For Each rv As DataRowView In DirectCast(src, DataView)
                    rows.Add(rv.Row)
                Next
            ElseIf TypeOf src Is DataTable Then
                table = DirectCast(src, DataTable)
                For Each r As DataRow In table.Rows
                    If r.RowState <> DataRowState.Deleted AndAlso r.RowState <> DataRowState.Detached Then rows.Add(r)
                Next
            End If

            _binding = True
            Try
                dgv.Rows.Clear()
                If table IsNot Nothing Then
                    BuildColumns(table)
                    For Each g As GridEXGroup In Enumerable.Reverse(RootTable.Groups)
                        Dim key As String = g.Column.Key
                        If Not table.Columns.Contains(key) Then Continue For
                        Dim sorted As IEnumerable(Of DataRow) = If(g.SortOrder = SortOrder.Descending,
                            rows.OrderByDescending(Function(r) r(key), ValueComparer.Instance),
                            rows.OrderBy(Function(r) r(key), ValueComparer.Instance))
                        rows = sorted.ToList()
                    Next
                    Dim cols As List(Of GridEXColumn) = RootTable.Columns.List
                    For Each r As DataRow In rows
                        Dim values(cols.Count - 1) As Object
                        For i As Integer = 0 To cols.Count - 1
                            If cols(i).Bound Then
                                values(i) = r(cols(i).Key)
                            ElseIf cols(i).ColumnType <> ColumnType.Text Then
                                values(i) = cols(i).Caption ' unbound link/button: shows its caption
                            End If
                        Next
                        Dim n As Integer = dgv.Rows.Add(values)
                        dgv.Rows(n).Tag = r
                    Next
                End If
            Finally
                _binding = False
            End Try
            For i As Integer = 0 To dgv.Rows.Count - 1
                RaiseEvent FormattingRow(Me, New RowLoadEventArgs(New GridEXRow(Me, dgv.Rows(i))))
            Next
            _lastRow = -2
            Row = If(dgv.Rows.Count > 0, 0, -1)
            CheckCount()
        End Sub

        ''' <summary>Makes a column for each data column and rebuilds the grid's columns when the
        ''' set of columns has changed.</summary>
        Private Sub BuildColumns(ByVal table As DataTable)
            Dim list As List(Of GridEXColumn) = RootTable.Columns.List
            For Each c As GridEXColumn In list
                c.Bound = table.Columns.Contains(c.Key)
            Next
            Dim ordered As New List(Of GridEXColumn)
            For Each dc As DataColumn In table.Columns
                Dim c As GridEXColumn = RootTable.Columns(dc.ColumnName)
                c.Bound = True
                ordered.Add(c)
            Next
            For Each c As GridEXColumn In list
                If Not ordered.Contains(c) Then ordered.Add(c)
            Next
            list.Clear()
            list.AddRange(ordered)

            Dim sig As New System.Text.StringBuilder
            For Each c As GridEXColumn In list
                sig.Append(c.Key).Append("|").Append(c.ColumnType).Append("|").Append(c.Bound).Append(";")
            Next
            If sig.ToString() = _columnsSignature Then Return
            _columnsSignature = sig.ToString()
            dgv.Columns.Clear()
            For Each c As GridEXColumn In list
                Dim col As DataGridViewColumn
                Select Case c.ColumnType
                    Case ColumnType.Link
                        col = New DataGridViewLinkColumn()
                    Case ColumnType.Button
                        col = New DataGridViewButtonColumn()
                    Case Else
                        col = New DataGridViewTextBoxColumn()
                End Select
                col.Name = c.Key
                col.SortMode = DataGridViewColumnSortMode.NotSortable
                dgv.Columns.Add(col)
                ApplyColumn(c)
            Next
        End Sub

        Friend Sub ApplyColumn(ByVal c As GridEXColumn)
            Dim i As Integer = c.Index
            If i < 0 OrElse i >= dgv.Columns.Count OrElse dgv.Columns(i).Name <> c.Key Then Return
            dgv.Columns(i).HeaderText = c.Caption
            ' A column that is neither in the data nor a link/button would only show empty cells.
            dgv.Columns(i).Visible = c.Visible AndAlso (c.Bound OrElse c.ColumnType <> ColumnType.Text)
            If c.Width > 0 Then dgv.Columns(i).Width = c.Width
        End Sub

        Friend Sub ApplyStyle(ByVal style As DataGridViewCellStyle, ByVal fs As GridEXFormatStyle)
            If fs Is Nothing Then Return
            style.BackColor = fs.BackColor
            ' A back colour of its own shows on a selected row too, with the text in its usual colour.
            style.SelectionBackColor = fs.BackColor
            style.SelectionForeColor = If(fs.BackColor.IsEmpty, Color.Empty, dgv.DefaultCellStyle.ForeColor)
            If fs.FontBold = TriState.Default Then
                style.Font = Nothing
            Else
                If _plainFont Is Nothing OrElse _plainFont.FontFamily.Name <> dgv.Font.FontFamily.Name OrElse _plainFont.Size <> dgv.Font.Size Then
                    _plainFont = New Font(dgv.Font, FontStyle.Regular)
                    _boldFont = New Font(dgv.Font, FontStyle.Bold)
                End If
                style.Font = If(fs.FontBold = TriState.True, _boldFont, _plainFont)
            End If
        End Sub

        Friend Sub OnRowChanged(ByVal r As DataGridViewRow)
            If Not _binding AndAlso r.Index >= 0 Then RaiseEvent FormattingRow(Me, New RowLoadEventArgs(New GridEXRow(Me, r)))
        End Sub

        Friend Sub RemoveRow(ByVal r As DataGridViewRow)
            If r.Index >= 0 Then dgv.Rows.Remove(r)
            CheckCount()
        End Sub

        Private Sub CheckCount()
            If dgv.Rows.Count <> _lastCount Then
                _lastCount = dgv.Rows.Count
                RaiseEvent RowCountChanged(Me, EventArgs.Empty)
            End If
        End Sub

#Region "Rows"
        Public ReadOnly Property RowCount As Integer
            Get
                Return dgv.Rows.Count
            End Get
        End Property

        ''' <summary>Position of the current row, -1 when there is none.</summary>
        Public Property Row As Integer
            Get
                If dgv.CurrentCell Is Nothing Then Return -1
                Return dgv.CurrentCell.RowIndex
            End Get
            Set(ByVal value As Integer)
                SetCurrent(value)
                CheckSelection()
            End Set
        End Property

        Private Sub SetCurrent(ByVal value As Integer)
            Try
                If value < 0 OrElse value >= dgv.Rows.Count Then
                    dgv.CurrentCell = Nothing
                Else
                    For Each col As DataGridViewColumn In dgv.Columns
                        If col.Visible Then
                            dgv.CurrentCell = dgv.Rows(value).Cells(col.Index)
                            Exit For
                        End If
                    Next
                    dgv.ClearSelection()
                    dgv.Rows(value).Selected = True
                End If
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Public Sub MoveToRowIndex(ByVal index As Integer)
            Row = index
        End Sub

        Public ReadOnly Property CurrentRow As GridEXRow
            Get
                Return GetRow(Row)
            End Get
        End Property

        Public Function GetRow() As GridEXRow
            Return GetRow(Row)
        End Function

        Public Function GetRow(ByVal position As Integer) As GridEXRow
            If position < 0 OrElse position >= dgv.Rows.Count Then Return Nothing
            Return New GridEXRow(Me, dgv.Rows(position))
        End Function

        ''' <summary>The grid row showing this DataRow, or Nothing.</summary>
        Public Function GetRow(ByVal dataRow As DataRow) As GridEXRow
            For Each r As DataGridViewRow In dgv.Rows
                If r.Tag Is dataRow Then Return New GridEXRow(Me, r)
            Next
            Return Nothing
        End Function

        Public Function GetRows() As GridEXRow()
            Dim list As New List(Of GridEXRow)
            For Each r As DataGridViewRow In dgv.Rows
                list.Add(New GridEXRow(Me, r))
            Next
            Return list.ToArray()
        End Function

        ''' <summary>Value of a column in the current row.</summary>
        Public Function GetValue(ByVal column As GridEXColumn) As Object
            Dim r As GridEXRow = CurrentRow
            If r Is Nothing OrElse r.Cells(column) Is Nothing Then Return Nothing
            Return r.Cells(column).Value
        End Function

        Public ReadOnly Property SelectedItems As List(Of GridEXSelectedItem)
            Get
                Dim list As New List(Of GridEXSelectedItem)
                For Each r As DataGridViewRow In dgv.SelectedRows
                    list.Add(New GridEXSelectedItem(r.Index))
                Next
                list.Sort(Function(a, b) a.Position.CompareTo(b.Position))
                Return list
            End Get
        End Property

        ''' <summary>Position of the first row shown.</summary>
        Public Property VerticalScrollPosition As Integer
            Get
                Return Math.Max(0, dgv.FirstDisplayedScrollingRowIndex)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < dgv.Rows.Count Then
                    Try
                        dgv.FirstDisplayedScrollingRowIndex = value
                    Catch ex As InvalidOperationException
                    End Try
                End If
            End Set
        End Property

        Public Function HitTest() As GridArea
            Dim p As Point = PointToClient(Control.MousePosition)
            Return HitTest(p.X, p.Y)
        End Function

        ''' <summary>
        ''' Only cells and column headers are told apart here. Every other area that Janus names,
        ''' such as the group-by box or row selectors, gives None.
        ''' </summary>
        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As GridArea
            Select Case dgv.HitTest(x, y).Type
                Case DataGridViewHitTestType.Cell
                    Return GridArea.Cell
                Case DataGridViewHitTestType.ColumnHeader
                    Return GridArea.ColumnHeader
                Case Else
                    Return GridArea.None
            End Select
        End Function
#End Region

#Region "Events of the inner grid"
        Private Sub CheckSelection()
            Dim r As Integer = Row
            If r <> _lastRow AndAlso Not _binding AndAlso _keeping = 0 Then
                _lastRow = r
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.CurrentCellChanged
            CheckSelection()
        End Sub

        Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
            If e.RowIndex < 0 Then Return
            Row = e.RowIndex
            RaiseEvent RowDoubleClick(Me, New RowActionEventArgs())
        End Sub

        Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellClick
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim c As GridEXColumn = RootTable.Columns(e.ColumnIndex)
            If c.ColumnType = ColumnType.Text Then Return
            Row = e.RowIndex
            If c.ColumnType = ColumnType.Link Then
                RaiseEvent LinkClicked(Me, New ColumnActionEventArgs(c))
            Else
                RaiseEvent ColumnButtonClick(Me, New ColumnActionEventArgs(c))
            End If
        End Sub

        Private Sub dgv_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDown
            ' A right click makes the row under the mouse current, for the context menus.
            If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then Row = e.RowIndex
        End Sub

        Private Sub dgv_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellMouseEnter
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim args As New FetchCellToolTipTextEventArgs(GetRow(e.RowIndex), RootTable.Columns(e.ColumnIndex))
            RaiseEvent FetchCellToolTipText(Me, args)
            dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = args.ToolTipText
        End Sub

        Private Sub dgv_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgv.MouseUp
            OnMouseUp(e)
        End Sub

        Private Sub dgv_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgv.CellPainting
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim info As CellInfo = TryCast(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag, CellInfo)
            If info Is Nothing OrElse info.Image Is Nothing Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim size As Integer = Math.Min(16, e.CellBounds.Height - 2)
            e.Graphics.DrawImage(info.Image, e.CellBounds.X + 2, e.CellBounds.Y + (e.CellBounds.Height - size) \ 2, size, size)
            e.Handled = True
        End Sub
#End Region

        ''' <summary>Keeps the current row while the inner grid creates its handle or gets a new
        ''' binding context (Mono's grid moves its current cell then).</summary>
        Private Class InnerGrid
            Inherits DataGridView
            Friend Owner As GridEX

            Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
                Dim r As Integer = Owner.Row
                Owner._keeping += 1
                Try
                    MyBase.OnHandleCreated(e)
                Finally
                    Owner.EndKeepRow(r)
                End Try
            End Sub

            Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
                Dim r As Integer = Owner.Row
                Owner._keeping += 1
                Try
                    MyBase.OnBindingContextChanged(e)
                Finally
                    Owner.EndKeepRow(r)
                End Try
            End Sub
        End Class

        Private Sub EndKeepRow(ByVal r As Integer)
            _keeping -= 1
            If _keeping = 0 AndAlso Row <> r Then SetCurrent(r)
        End Sub

        ''' <summary>Orders cell values: empty first, then by value, text when types differ.</summary>
        Private Class ValueComparer
            Implements IComparer(Of Object)
            Public Shared ReadOnly Instance As New ValueComparer

            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer(Of Object).Compare
                Dim xn As Boolean = x Is Nothing OrElse IsDBNull(x)
                Dim yn As Boolean = y Is Nothing OrElse IsDBNull(y)
                If xn OrElse yn Then Return If(xn, 0, 1) - If(yn, 0, 1)
                If x.GetType() Is y.GetType() AndAlso TypeOf x Is IComparable Then Return DirectCast(x, IComparable).CompareTo(y)
                Return String.Compare(Convert.ToString(x), Convert.ToString(y), StringComparison.CurrentCultureIgnoreCase)
            End Function
        End Class

    End Class

End Namespace
