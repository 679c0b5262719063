' Stand-in for DevExpress.XtraGrid.Views.BandedGrid (BandedGridView, AdvBandedGridView, GridBand, GridBandCollection,
' BandedGridColumn and its collections, band header draw args), written from the program's use. Bands are drawn as
' header cells above the columns they hold.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Public Class BandedGridView
        Inherits GridView

        Private ReadOnly _bands As GridBandCollection

        Public Sub New()
            _bands = New GridBandCollection(Me, Nothing)
        End Sub

        Public Sub New(grid As GridControl)
            Me.New()
            GridControl = grid
        End Sub

        Protected Overrides Function CreateColumnCollection() As GridColumnCollection
            Return New BandedGridColumnCollection(Me)
        End Function

        Protected Friend Overrides Function CreateColumn() As GridColumn
            Return New BandedGridColumn()
        End Function

        Public Shadows ReadOnly Property Columns As BandedGridColumnCollection
            Get
                Return DirectCast(MyBase.Columns, BandedGridColumnCollection)
            End Get
        End Property

        Public ReadOnly Property Bands As GridBandCollection
            Get
                Return _bands
            End Get
        End Property

        Public Property BandPanelRowHeight As Integer = -1

        Public Event CustomDrawBandHeader As BandHeaderCustomDrawEventHandler

        Friend Sub OnCustomDrawBandHeader(e As BandHeaderCustomDrawEventArgs)
            RaiseEvent CustomDrawBandHeader(Me, e)
        End Sub

        ''' Visible bands in display order, depth first.
        Friend Function VisibleLeafBands() As List(Of GridBand)
            Dim r As New List(Of GridBand)
            AddLeaves(_bands, r)
            Return r
        End Function

        Private Sub AddLeaves(bands As GridBandCollection, r As List(Of GridBand))
            For Each b In bands.VisibleOrdered()
                If b.Children.Count > 0 Then AddLeaves(b.Children, r) Else r.Add(b)
            Next
        End Sub

        Friend Function BandDepth() As Integer
            Return Depth(_bands)
        End Function

        Private Function Depth(bands As GridBandCollection) As Integer
            Dim d = 0
            For Each b In bands.VisibleOrdered()
                d = Math.Max(d, 1 + Depth(b.Children))
            Next
            Return d
        End Function

        Friend Overrides Function GetVisibleColumns() As List(Of GridColumn)
            If _bands.Count = 0 Then Return MyBase.GetVisibleColumns()
            Dim r As New List(Of GridColumn)
            For Each b In VisibleLeafBands()
                r.AddRange(MyBase.Columns.Where(Function(c) TryCast(c, BandedGridColumn)?.OwnerBand Is b AndAlso c.Visible).OrderBy(Function(c) DirectCast(c, BandedGridColumn).RowIndex).ThenBy(Function(c) c.VisibleIndex))
            Next
            Return r
        End Function

        Public Function GetVisibleBands() As GridBand()
            Return VisibleLeafBands().ToArray()
        End Function
    End Class

    Public Class AdvBandedGridView
        Inherits BandedGridView

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            MyBase.New(grid)
        End Sub
    End Class

    Public Class BandedGridColumn
        Inherits GridColumn

        Private _owner As GridBand

        Public Property RowIndex As Integer
        Public Property AutoFillDown As Boolean
        Public Property RowCount As Integer = 1

        ''' The band that shows the column.
        Public Property OwnerBand As GridBand
            Get
                Return _owner
            End Get
            Set(value As GridBand)
                If value Is _owner Then Return
                _owner = value
                If View IsNot Nothing AndAlso Not View.Initializing AndAlso Visible Then RawVisibleIndex = View.Columns.VisibleCountInGroup(Me)
                Changed()
            End Set
        End Property
    End Class

    Public Class BandedGridColumnCollection
        Inherits GridColumnCollection

        Public Sub New(view As ColumnView)
            MyBase.New(view)
        End Sub

        Default Public Shadows ReadOnly Property Item(index As Integer) As BandedGridColumn
            Get
                Return DirectCast(List(index), BandedGridColumn)
            End Get
        End Property

        Default Public Shadows ReadOnly Property Item(fieldName As String) As BandedGridColumn
            Get
                Return TryCast(ColumnByFieldName(fieldName), BandedGridColumn)
            End Get
        End Property

        Public Shadows Function ColumnByFieldName(fieldName As String) As BandedGridColumn
            Return TryCast(MyBase.ColumnByFieldName(fieldName), BandedGridColumn)
        End Function

        Public Shadows Function ColumnByName(name As String) As BandedGridColumn
            Return TryCast(MyBase.ColumnByName(name), BandedGridColumn)
        End Function

        Public Shadows Function Add() As BandedGridColumn
            Return DirectCast(MyBase.Add(), BandedGridColumn)
        End Function

        Public Shadows Sub Add(column As GridColumn)
            MyBase.Add(column)
        End Sub

        Public Shadows Function AddField(fieldName As String) As BandedGridColumn
            Return DirectCast(MyBase.AddField(fieldName), BandedGridColumn)
        End Function

        Public Shadows Function AddVisible(fieldName As String, caption As String) As BandedGridColumn
            Return DirectCast(MyBase.AddVisible(fieldName, caption), BandedGridColumn)
        End Function

        Public Shadows Function AddVisible(fieldName As String) As BandedGridColumn
            Return DirectCast(MyBase.AddVisible(fieldName), BandedGridColumn)
        End Function

        Friend Overrides Function OrderGroup(c As GridColumn) As List(Of GridColumn)
            Dim b = TryCast(c, BandedGridColumn)?.OwnerBand
            Return List.Where(Function(x) TryCast(x, BandedGridColumn)?.OwnerBand Is b).ToList()
        End Function

        Friend Overrides Function OrderGroupKey(c As GridColumn) As Object
            Return If(CObj(TryCast(c, BandedGridColumn)?.OwnerBand), Me)
        End Function
    End Class

    Public Class OptionsBand
        Public Property AllowSize As Boolean = True
        Public Property FixedWidth As Boolean
    End Class

    ''' A band: a caption over a run of columns, or over child bands.
    Public Class GridBand
        Inherits System.ComponentModel.Component

        Friend Collection As GridBandCollection
        Private _children As GridBandCollection
        Private _columns As GridBandColumnCollection
        Private _caption As String = ""
        Private _visible As Boolean = True
        Private _visibleIndex As Integer = Integer.MaxValue
        Private _width As Integer = 75

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property MinWidth As Integer = 10
        Public Property RowCount As Integer = 1
        Public Property Fixed As FixedStyle
        Public Property ImageAlignment As StringAlignment
        Public Property ImageIndex As Integer = -1
        Public Property ToolTip As String = ""
        Public Property AutoFillDown As Boolean = True
        Public ReadOnly Property AppearanceHeader As New AppearanceObject()
        Public ReadOnly Property OptionsBand As New OptionsBand()
        Public ReadOnly Property ImageOptions As New GridColumnImageOptions()

        Public Sub New()
        End Sub

        Friend ReadOnly Property View As BandedGridView
            Get
                Return If(Collection Is Nothing, Nothing, Collection.View)
            End Get
        End Property

        Public ReadOnly Property ParentBand As GridBand
            Get
                Return If(Collection Is Nothing, Nothing, Collection.Owner)
            End Get
        End Property

        Public ReadOnly Property Children As GridBandCollection
            Get
                If _children Is Nothing Then _children = New GridBandCollection(View, Me)
                Return _children
            End Get
        End Property

        Public ReadOnly Property Columns As GridBandColumnCollection
            Get
                If _columns Is Nothing Then _columns = New GridBandColumnCollection(Me)
                Return _columns
            End Get
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return _children IsNot Nothing AndAlso _children.Count > 0
            End Get
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible AndAlso _visibleIndex >= 0
            End Get
            Set(value As Boolean)
                _visible = value
                If value AndAlso _visibleIndex < 0 Then _visibleIndex = Integer.MaxValue
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                If Not Visible OrElse Collection Is Nothing Then Return -1
                Return Collection.VisibleOrdered().IndexOf(Me)
            End Get
            Set(value As Integer)
                _visibleIndex = value
                If value >= 0 Then _visible = True
                Changed()
            End Set
        End Property

        Friend ReadOnly Property RawVisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
        End Property

        ''' <summary>
        ''' A band with child bands or visible columns reports their summed width, and a value set
        ''' here is stored but not returned; in DevExpress, setting a band's width resizes its
        ''' columns to fill it.
        ''' </summary>
        Public Property Width As Integer
            Get
                If HasChildren Then Return _children.VisibleOrdered().Sum(Function(b) b.Width)
                Dim cols = Columns.VisibleColumns()
                If cols.Count > 0 Then Return cols.Sum(Function(c) c.Width)
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub

        Friend Sub ReattachChildren()
            If _children IsNot Nothing Then _children.SetView(View)
        End Sub

        Public Overrides Function ToString() As String
            Return _caption
        End Function
    End Class

    Public Class GridBandCollection
        Implements IEnumerable(Of GridBand)

        Private ReadOnly _l As New List(Of GridBand)
        Friend View As BandedGridView
        Friend ReadOnly Owner As GridBand

        Friend Sub New(view As BandedGridView, owner As GridBand)
            Me.View = view
            Me.Owner = owner
        End Sub

        Friend Sub SetView(v As BandedGridView)
            View = v
            For Each b In _l
                b.ReattachChildren()
            Next
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As GridBand
            Get
                Return _l(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As GridBand
            Get
                Return _l.FirstOrDefault(Function(b) b.Name = name OrElse b.Caption = name)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _l.Count
            End Get
        End Property


        Public Function Add(band As GridBand) As GridBand
            If band.Collection IsNot Nothing Then band.Collection.Remove(band)
            _l.Add(band)
            band.Collection = Me
            band.ReattachChildren()
            If View IsNot Nothing Then View.LayoutChanged()
            Return band
        End Function

        Public Function Add() As GridBand
            Return Add(New GridBand())
        End Function

        Public Function AddBand(caption As String) As GridBand
            Return Add(New GridBand() With {.Caption = caption})
        End Function

        Public Sub AddRange(bands As GridBand())
            For Each b In bands
                Add(b)
            Next
        End Sub

        Public Sub Insert(index As Integer, band As GridBand)
            Add(band)
            _l.Remove(band)
            _l.Insert(Math.Min(index, _l.Count), band)
        End Sub

        Public Sub Remove(band As GridBand)
            If _l.Remove(band) Then
                band.Collection = Nothing
                If View IsNot Nothing Then View.LayoutChanged()
            End If
        End Sub

        Public Sub Clear()
            For Each b In _l
                b.Collection = Nothing
            Next
            _l.Clear()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub

        Public Function Contains(band As GridBand) As Boolean
            Return _l.Contains(band)
        End Function

        Public Function IndexOf(band As GridBand) As Integer
            Return _l.IndexOf(band)
        End Function

        Friend Function VisibleOrdered() As List(Of GridBand)
            Return _l.Where(Function(b) b.Visible).Select(Function(b, i) New With {b, i}).OrderBy(Function(x) x.b.RawVisibleIndex).ThenBy(Function(x) x.i).Select(Function(x) x.b).ToList()
        End Function

        Public Function GetEnumerator() As IEnumerator(Of GridBand) Implements IEnumerable(Of GridBand).GetEnumerator
            Return _l.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' The columns a band shows (adding one makes the band its OwnerBand).
    Public Class GridBandColumnCollection
        Implements IEnumerable(Of BandedGridColumn)

        Private ReadOnly _band As GridBand

        Friend Sub New(band As GridBand)
            _band = band
        End Sub

        Private Function Items() As List(Of BandedGridColumn)
            Dim v = _band.View
            If v Is Nothing Then Return _pending
            Return v.Columns.List.OfType(Of BandedGridColumn)().Where(Function(c) c.OwnerBand Is _band).Union(_pending).ToList()
        End Function

        Private ReadOnly _pending As New List(Of BandedGridColumn)

        Friend Function VisibleColumns() As List(Of BandedGridColumn)
            Return Items().Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function

        Default Public ReadOnly Property Item(index As Integer) As BandedGridColumn
            Get
                Return Items()(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items().Count
            End Get
        End Property


        Public Sub Add(column As BandedGridColumn)
            column.OwnerBand = _band
            Dim v = _band.View
            If v Is Nothing Then
                If Not _pending.Contains(column) Then _pending.Add(column)
            ElseIf Not v.Columns.Contains(column) Then
                v.Columns.Add(column)
            End If
        End Sub

        Public Sub AddRange(columns As BandedGridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Public Sub Remove(column As BandedGridColumn)
            If column.OwnerBand Is _band Then column.OwnerBand = Nothing
            _pending.Remove(column)
        End Sub

        Public Sub Clear()
            For Each c In Items()
                c.OwnerBand = Nothing
            Next
            _pending.Clear()
        End Sub

        Public Function Contains(column As BandedGridColumn) As Boolean
            Return Items().Contains(column)
        End Function

        Public Function IndexOf(column As BandedGridColumn) As Integer
            Return Items().IndexOf(column)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of BandedGridColumn) Implements IEnumerable(Of BandedGridColumn).GetEnumerator
            Return Items().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class BandHeaderCustomDrawEventArgs
        Inherits EventArgs

        Public Sub New(g As Graphics, bounds As Rectangle, band As GridBand, appearance As AppearanceObject)
            Me.Graphics = g
            Me.Bounds = bounds
            Me.Band = band
            Me.Appearance = appearance
            Cache = New DevExpress.Utils.Drawing.GraphicsCache(g)
            Info = New DevExpress.Utils.Drawing.HeaderObjectInfoArgs()
            Info.Caption = band.Caption
            Info.Bounds = bounds
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Cache As DevExpress.Utils.Drawing.GraphicsCache
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Band As GridBand
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property Info As DevExpress.Utils.Drawing.HeaderObjectInfoArgs
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub BandHeaderCustomDrawEventHandler(sender As Object, e As BandHeaderCustomDrawEventArgs)
End Namespace
