' Stand-in for the Janus WinForms control library (Janus.Windows.GridEX): a grid that hosts a
' DataGridView and shows the rows of a DataTable, DataView or DataSet. Grouping only sorts
' by the group columns (a row's RowIndex stays its DataRow's index in the table); visual styles
' are accepted and ignored, but a cell's back colour shows, on a selected row too.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Janus.Windows.GridEX

    Public Enum InheritableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum BoundMode
        Bound = 0
        Unbound = 1
    End Enum

    Public Enum RowType
        Record = 0
    End Enum

    Public Enum GridArea
        None = 0
        ColumnHeader = 1
        Cell = 9
    End Enum

    Public Enum SortOrder
        Ascending = 0
        Descending = 1
    End Enum

    Public Enum ColumnType
        Text = 0
        Link = 1
        Button = 2
    End Enum

    Public Enum FocusStyle
        None
        Dotted
        Solid
    End Enum

    Public Enum FocusCellDisplayMode
        Always
        Highlighted
        Hybrid
        UseFormatStyle
        UseSelectedFormatting
    End Enum

    Public Enum EnterKeyBehavior
        None
        NextCell
        NextControl
        NextControlOnLastCell
    End Enum

    Public Enum NewRowEnterKeyBehavior
        WithDefault
        EnterKeyAddsNewRow
        AddNewRowOnLastRowColumn
    End Enum

    Public Enum NewRowPosition
        BottomRow
    End Enum

    Public Enum ThemedArea
        None
    End Enum

    Public Enum CellToolTip
        AllCells
        ColumnCaption
        RowCellOnMouseOver
    End Enum

    Public Enum UpdateMode
        CellUpdate
        Manual
    End Enum

    Public Enum HideSelection
        [False]
        Highlight
    End Enum

    ''' <summary>Enums named like WinForms/VB or Common types: nested here so that an
    ''' unqualified name in a file importing this namespace still binds to the other type.</summary>
    Public Module GridEXEnums
        Public Enum VisualStyle
            Standard = 0
            Office2007 = 2
            Office2010 = 3
        End Enum

        Public Enum OfficeColorScheme
            Blue
            Silver
            Black
            Gray
        End Enum

        Public Enum BorderStyle
            None
            FixedSingle
            Fixed3D
        End Enum

        Public Enum TriState
            [Default]
            [True]
            [False]
        End Enum
    End Module

    ''' <summary>Column layout. LayoutString holds one column per line (or per ';'):
    ''' key|Caption|Text, Link or Button|Width|True or False (visible); all but key optional.
    ''' A listed key missing from the data makes an unbound column showing its caption.</summary>
    Public Class GridEXLayout
        Public Property LayoutString As String
        Public ReadOnly Property LayoutReferences As New List(Of Janus.Windows.Common.Layouts.JanusLayoutReference)
    End Class

    Public Class GridEXColumn
        Friend Owner As GridEX
        Friend Bound As Boolean
        Private _caption As String
        Private _visible As Boolean = True
        Private _width As Integer

        Friend Sub New(ByVal owner As GridEX, ByVal key As String)
            Me.Owner = owner
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
        Public Property ColumnType As ColumnType

        Public ReadOnly Property Index As Integer
            Get
                Return Owner.RootTable.Columns.IndexOf(Me)
            End Get
        End Property

        Public Property Caption As String
            Get
                Return If(_caption, Key)
            End Get
            Set(ByVal value As String)
                _caption = value
                Owner.ApplyColumn(Me)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Owner.ApplyColumn(Me)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                Owner.ApplyColumn(Me)
            End Set
        End Property
    End Class

    Public Class GridEXColumnCollection
        Implements IEnumerable(Of GridEXColumn)
        Private ReadOnly _owner As GridEX
        Friend ReadOnly List As New List(Of GridEXColumn)

        Friend Sub New(ByVal owner As GridEX)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As GridEXColumn
            Get
                Return List(index)
            End Get
        End Property

        ''' <summary>The column with this key; created on first use, so it can be set up before
        ''' the grid is bound.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As GridEXColumn
            Get
                Dim c As GridEXColumn = Find(key)
                If c Is Nothing Then
                    c = New GridEXColumn(_owner, key)
                    List.Add(c)
                End If
                Return c
            End Get
        End Property

        Public Function IndexOf(ByVal column As GridEXColumn) As Integer
            Return List.IndexOf(column)
        End Function

        Friend Function Find(ByVal key As String) As GridEXColumn
            For Each c As GridEXColumn In List
                If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Function GetEnumerator() As IEnumerator(Of GridEXColumn) Implements IEnumerable(Of GridEXColumn).GetEnumerator
            Return List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class GridEXGroup
        Public Sub New(ByVal column As GridEXColumn, ByVal sortOrder As SortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
        Public ReadOnly Property Column As GridEXColumn
        Public ReadOnly Property SortOrder As SortOrder
    End Class

    Public Class GridEXGroupCollection
        Inherits List(Of GridEXGroup)
    End Class

    Public Class GridEXTable
        Friend Sub New(ByVal owner As GridEX)
            Columns = New GridEXColumnCollection(owner)
        End Sub
        Public ReadOnly Property Columns As GridEXColumnCollection
        Public ReadOnly Property Groups As New GridEXGroupCollection
    End Class

    Public Class GridEXFormatStyle
        Public Property FontBold As TriState = TriState.Default
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class GridEXSelectedItem
        Friend Sub New(ByVal position As Integer)
            Me.Position = position
        End Sub
        Public ReadOnly Property Position As Integer
    End Class

    ''' <summary>What the grid keeps per cell besides the value (in the cell's Tag).</summary>
    Friend Class CellInfo
        Public Image As Image
        Public FormatStyle As GridEXFormatStyle
    End Class

    Public Class GridEXCell
        Private ReadOnly _row As GridEXRow

        Friend Sub New(ByVal row As GridEXRow, ByVal column As GridEXColumn)
            _row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Column As GridEXColumn

        Private ReadOnly Property Cell As DataGridViewCell
            Get
                Return _row.DgvRow.Cells(Column.Index)
            End Get
        End Property

        Private ReadOnly Property Info As CellInfo
            Get
                If Cell.Tag Is Nothing Then Cell.Tag = New CellInfo()
                Return DirectCast(Cell.Tag, CellInfo)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return If(Cell.Value, DBNull.Value)
            End Get
            Set(ByVal value As Object)
                Cell.Value = value
                Dim dr As DataRow = TryCast(_row.DgvRow.Tag, DataRow)
                If Column.Bound AndAlso dr IsNot Nothing AndAlso dr.RowState <> DataRowState.Deleted AndAlso dr.RowState <> DataRowState.Detached Then
                    dr(Column.Key) = If(value, DBNull.Value)
                End If
                Column.Owner.OnRowChanged(_row.DgvRow)
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return Convert.ToString(Value)
            End Get
        End Property

        Public Property Image As Image
            Get
                Return Info.Image
            End Get
            Set(ByVal value As Image)
                Info.Image = value
                Cell.Style.Padding = If(value Is Nothing, Padding.Empty, New Padding(20, 0, 0, 0))
            End Set
        End Property

        Public Property FormatStyle As GridEXFormatStyle
            Get
                Return Info.FormatStyle
            End Get
            Set(ByVal value As GridEXFormatStyle)
                Info.FormatStyle = value
                Column.Owner.ApplyStyle(Cell.Style, value)
            End Set
        End Property
    End Class

    Public Class GridEXCellCollection
        Implements IEnumerable(Of GridEXCell)
        Private ReadOnly _row As GridEXRow

        Friend Sub New(ByVal row As GridEXRow)
            _row = row
        End Sub

        ''' <summary>The cell of the column with this key, or Nothing when there is none.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As GridEXCell
            Get
                Dim c As GridEXColumn = _row.Grid.RootTable.Columns.Find(key)
                If c Is Nothing OrElse c.Index >= _row.DgvRow.Cells.Count Then Return Nothing
                Return New GridEXCell(_row, c)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal column As GridEXColumn) As GridEXCell
            Get
                If column Is Nothing Then Return Nothing
                Return Item(column.Key)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _row.DgvRow.Cells.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of GridEXCell) Implements IEnumerable(Of GridEXCell).GetEnumerator
            Dim cells As New List(Of GridEXCell)
            For i As Integer = 0 To Count - 1
                cells.Add(New GridEXCell(_row, _row.Grid.RootTable.Columns(i)))
            Next
            Return cells.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class GridEXRow
        Friend ReadOnly Grid As GridEX
        Friend ReadOnly DgvRow As DataGridViewRow

        Friend Sub New(ByVal grid As GridEX, ByVal row As DataGridViewRow)
            Me.Grid = grid
            DgvRow = row
        End Sub

        Public ReadOnly Property RowType As RowType
            Get
                Return RowType.Record
            End Get
        End Property

        ''' <summary>Index of the row's DataRow in its table, as Janus gives the row's index in the
        ''' data source (grouping moves the row in the grid, not there); -1 once it is removed.</summary>
        Public ReadOnly Property RowIndex As Integer
            Get
                Dim dr As DataRow = TryCast(DgvRow.Tag, DataRow)
                If DgvRow.Index < 0 OrElse dr Is Nothing Then Return DgvRow.Index
                Return dr.Table.Rows.IndexOf(dr)
            End Get
        End Property

        Public ReadOnly Property Cells As New GridEXCellCollection(Me)

        Public Property RowStyle As GridEXFormatStyle
            Get
                Return TryCast(DgvRow.DefaultCellStyle.Tag, GridEXFormatStyle)
            End Get
            Set(ByVal value As GridEXFormatStyle)
                DgvRow.DefaultCellStyle.Tag = value
                Grid.ApplyStyle(DgvRow.DefaultCellStyle, value)
            End Set
        End Property

        ''' <summary>Removes the row from the grid and deletes its DataRow.</summary>
        Public Sub Delete()
            Dim dr As DataRow = TryCast(DgvRow.Tag, DataRow)
            If dr IsNot Nothing AndAlso dr.RowState <> DataRowState.Deleted AndAlso dr.RowState <> DataRowState.Detached Then dr.Delete()
            Grid.RemoveRow(DgvRow)
        End Sub
    End Class

    ''' <summary>
    ''' Carries no row here, unlike Janus's, which exposes the row acted on. The double click makes
    ''' that row current first, so handlers can read CurrentRow.
    ''' </summary>
    Public Class RowActionEventArgs
        Inherits EventArgs
    End Class

    Public Class RowLoadEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As GridEXRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class ColumnActionEventArgs
        Inherits EventArgs
        Public Sub New(ByVal column As GridEXColumn)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridEXColumn
    End Class

    Public Class FetchCellToolTipTextEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As GridEXRow, ByVal column As GridEXColumn)
            Me.Row = row
            Me.Column = column
        End Sub
        Public ReadOnly Property Row As GridEXRow
        Public ReadOnly Property Column As GridEXColumn
        Public Property ToolTipText As String = ""
    End Class

End Namespace
