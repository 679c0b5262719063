' Stands in for C1.Win.C1FlexGrid's Row, Column, RowCollection, ColumnCollection, CellRange and HitTestInfo:
' the rows and columns of a flex grid (fixed header rows/cols, sizes, captions, names, alignment, merging
' flags, visibility) and rectangular blocks of cells that the program fills and styles (GetCellRange(...).Data).
Namespace C1.Win.C1FlexGrid

    Public MustInherit Class RowCol
        Friend Grid As C1FlexGrid
        Friend _index As Integer
        Private _visible As Boolean = True
        Private _allowMerging As Boolean
        Private _style As CellStyle

        Public ReadOnly Property Index As Integer
            Get
                Return _index
            End Get
        End Property
        Public Property AllowEditing As Boolean = True
        Public Property DataType As Type

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property
        Public Property AllowMerging As Boolean
            Get
                Return _allowMerging
            End Get
            Set(value As Boolean)
                _allowMerging = value
                Changed()
            End Set
        End Property

        ''' <summary>The style of the whole row or column, made on first use from Normal.</summary>
        Public Property Style As CellStyle
            Get
                ' Reading Style creates an empty style with no base on first use and does not
                ' report a layout change. In C1FlexGrid, a row's or column's Style gives null
                ' until one is assigned, and StyleNew is what creates it.
                If _style Is Nothing Then _style = New CellStyle("", Nothing)
                Return _style
            End Get
            Set(value As CellStyle)
                _style = value
                Changed()
            End Set
        End Property
        Friend ReadOnly Property StyleOrNothing As CellStyle
            Get
                Return _style
            End Get
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return If(_style Is Nothing, TextAlignEnum.GeneralCenter, _style.TextAlign)
            End Get
            Set(value As TextAlignEnum)
                Style.TextAlign = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            If Grid IsNot Nothing Then Grid.LayoutChanged()
        End Sub
    End Class

    Public Class Row
        Inherits RowCol
        Private _height As Integer = -1
        Friend ReadOnly Data As New Dictionary(Of Column, Object)
        Friend ReadOnly CellStyles As New Dictionary(Of Column, CellStyle)
        Friend ReadOnly Images As New Dictionary(Of Column, Image)

        ''' <summary>Height in pixels; -1 means the collection's DefaultSize.</summary>
        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(value As Integer)
                _height = value
                Changed()
            End Set
        End Property
        Public ReadOnly Property HeightDisplay As Integer
            Get
                If Not Visible Then Return 0
                Return If(_height >= 0, _height, If(Grid Is Nothing, 20, Grid.Rows.DefaultSize))
            End Get
        End Property

        Default Public Property Item(col As Integer) As Object
            Get
                Return Grid(_index, col)
            End Get
            Set(value As Object)
                Grid(_index, col) = value
            End Set
        End Property
    End Class

    Public Class Column
        Inherits RowCol
        Private _width As Integer = -1
        Private _name As String = ""

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Changed()
            End Set
        End Property
        Public ReadOnly Property WidthDisplay As Integer
            Get
                If Not Visible Then Return 0
                Return If(_width >= 0, _width, If(Grid Is Nothing, 75, Grid.Cols.DefaultSize))
            End Get
        End Property

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = If(value, "")
            End Set
        End Property

        ''' <summary>The name of the bound field (set when the grid is bound; the program may set it too).</summary>
        Public Property ID As String

        ''' <summary>The text of the column's first fixed row.</summary>
        Public Property Caption As String
            Get
                If Grid Is Nothing OrElse Grid.Rows.Fixed = 0 Then Return _name
                Return CStr(If(Grid.GetData(0, _index), ""))
            End Get
            Set(value As String)
                If Grid IsNot Nothing AndAlso Grid.Rows.Fixed > 0 Then Grid.SetData(0, _index, value)
            End Set
        End Property

        Default Public Property Item(row As Integer) As Object
            Get
                Return Grid(row, _index)
            End Get
            Set(value As Object)
                Grid(row, _index) = value
            End Set
        End Property
    End Class

    ''' <summary>Common part of the row and column collections: count, fixed and frozen counts, default size.</summary>
    Public MustInherit Class RowColCollection(Of T As {RowCol, New})
        Implements IEnumerable(Of T)

        Friend ReadOnly Items As New List(Of T)
        Friend Grid As C1FlexGrid
        Private _fixed As Integer
        Private _default As Integer

        Protected Sub New(defaultSize As Integer)
            _default = defaultSize
        End Sub

        Friend Sub Attach(g As C1FlexGrid)
            Grid = g
            For Each it In Items
                it.Grid = g
            Next
            Renumber()
        End Sub

        Public Property Count As Integer
            Get
                Return Items.Count
            End Get
            Set(value As Integer)
                If value < 0 Then value = 0
                While Items.Count > value
                    Items(Items.Count - 1)._index = -1
                    Items.RemoveAt(Items.Count - 1)
                End While
                While Items.Count < value
                    Items.Add(NewItem())
                End While
                Renumber()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If TypeOf CObj(Me) Is ColumnCollection AndAlso Grid IsNot Nothing Then Grid.FixedColsChanging(_fixed, value)
                _fixed = value
                If Count < _fixed Then Count = _fixed Else Changed()
            End Set
        End Property

        Public Property Frozen As Integer
        Public Property MinSize As Integer
        Public Property MaxSize As Integer

        Public Property DefaultSize As Integer
            Get
                Return _default
            End Get
            Set(value As Integer)
                _default = value
                Changed()
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return Items(index)
            End Get
        End Property

        Private Function NewItem() As T
            Dim it As New T()
            it.Grid = Grid
            Return it
        End Function

        Public Function Add() As T
            Dim it = NewItem()
            Items.Add(it)
            Renumber()
            Return it
        End Function

        Public Function Insert(index As Integer) As T
            Dim it = NewItem()
            Items.Insert(index, it)
            Renumber()
            Return it
        End Function

        Public Sub Remove(index As Integer)
            Items(index)._index = -1
            Items.RemoveAt(index)
            Renumber()
        End Sub

        Public Sub Remove(item As T)
            item._index = -1
            Items.Remove(item)
            Renumber()
        End Sub

        Public Sub Clear()
            For Each it In Items
                it._index = -1
            Next
            Items.Clear()
            Renumber()
        End Sub

        Public Function IndexOf(item As T) As Integer
            Return Items.IndexOf(item)
        End Function

        Friend Sub Renumber()
            For i = 0 To Items.Count - 1
                Items(i)._index = i
            Next
            Changed()
        End Sub

        Private Sub Changed()
            If Grid IsNot Nothing Then Grid.LayoutChanged()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class RowCollection
        Inherits RowColCollection(Of Row)
        Public Sub New()
            MyBase.New(20)
        End Sub
    End Class

    Public Class ColumnCollection
        Inherits RowColCollection(Of Column)
        Public Sub New()
            MyBase.New(75)
        End Sub

        ''' <summary>Columns as the designer writes them: count, fixed, frozen, min and max width, default width, layout.</summary>
        Public Sub New(count As Integer, fixed As Integer, frozen As Integer, minSize As Integer, maxSize As Integer, defaultSize As Integer, info As String)
            MyBase.New(defaultSize)
            Me.Count = count
            Me.Fixed = fixed
            Me.Frozen = frozen
            Me.MinSize = minSize
            Me.MaxSize = maxSize
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Column
            Get
                Dim i = IndexOf(name)
                If i < 0 Then Throw New ArgumentException("Column '" & name & "' not found.")
                Return Items(i)
            End Get
        End Property

        Public Overloads Function IndexOf(name As String) As Integer
            For i = 0 To Items.Count - 1
                If String.Equals(Items(i).Name, name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

    End Class

    ''' <summary>A block of cells (r1,c1)-(r2,c2) of a grid; setting Data or Style sets every cell in it.</summary>
    Public Class CellRange
        Private ReadOnly _grid As C1FlexGrid
        Public r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer

        Public Sub New()
            r1 = -1 : c1 = -1 : r2 = -1 : c2 = -1
        End Sub

        Friend Sub New(grid As C1FlexGrid, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            _grid = grid
            r1 = row1 : c1 = col1 : r2 = row2 : c2 = col2
        End Sub

        Public ReadOnly Property TopRow As Integer
            Get
                Return Math.Min(r1, r2)
            End Get
        End Property
        Public ReadOnly Property BottomRow As Integer
            Get
                Return Math.Max(r1, r2)
            End Get
        End Property
        Public ReadOnly Property LeftCol As Integer
            Get
                Return Math.Min(c1, c2)
            End Get
        End Property
        Public ReadOnly Property RightCol As Integer
            Get
                Return Math.Max(c1, c2)
            End Get
        End Property
        Friend ReadOnly Property IsSingleCell As Boolean
            Get
                Return r1 = r2 AndAlso c1 = c2
            End Get
        End Property
        Friend Function Contains(row As Integer, col As Integer) As Boolean
            Return row >= TopRow AndAlso row <= BottomRow AndAlso col >= LeftCol AndAlso col <= RightCol
        End Function

        Private Sub ForEachCell(action As Action(Of Integer, Integer))
            For r = TopRow To BottomRow
                For c = LeftCol To RightCol
                    action(r, c)
                Next
            Next
        End Sub

        ''' <summary>The top-left cell's value; setting it puts the value into every cell of the range.</summary>
        Public Property Data As Object
            Get
                Return _grid.GetData(TopRow, LeftCol)
            End Get
            Set(value As Object)
                ForEachCell(Sub(r, c) _grid.SetData(r, c, value))
            End Set
        End Property

        ''' <summary>The style object the top-left cell is shown with (its own, else its row's or column's, else
        ''' Fixed or Normal); a change to it shows on every cell that uses it.</summary>
        Public ReadOnly Property StyleDisplay As CellStyle
            Get
                Return _grid.StyleInEffect(TopRow, LeftCol)
            End Get
        End Property

    End Class

    Public Class HitTestInfo
        Friend Sub New(row As Integer, col As Integer, type As HitTestTypeEnum)
            Me.Row = row
            Me.Column = col
            Me.Type = type
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Type As HitTestTypeEnum
    End Class

End Namespace
