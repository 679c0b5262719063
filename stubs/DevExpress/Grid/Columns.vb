' Stand-in for DevExpress.XtraGrid.Columns (GridColumn, GridColumnCollection, OptionsColumn, OptionsColumnFilter,
' GridColumnSortInfo and its collection, GridMergedColumnSortInfo, FixedStyle, FilterPopupMode), written from the program's use.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Columns

    Public Enum FixedStyle
        None
        Left
        Right
    End Enum

    Public Enum FilterPopupMode
        [Default]
        List
        CheckedList
        DateSmart
        [Date]
        Excel
    End Enum

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowMerge As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowSize As Boolean = True
        Public Property FixedWidth As Boolean
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property FilterPopupMode As FilterPopupMode
        Public Property ShowEmptyDateFilter As Boolean = True
    End Class

    Public Class GridColumnImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property Alignment As StringAlignment
        Public Property SvgImage As Object
    End Class

    ''' A column of a view: a field of the data source (or an unbound column) and how it shows.
    Public Class GridColumn
        Inherits Component

        Friend View As ColumnView
        Friend RawVisibleIndex As Integer = -1
        Friend VisibleStamp As Integer
        Private Shared _stamp As Integer
        Private _caption As String = ""
        Private _fieldName As String = ""
        Private _width As Integer = 75
        Private _filterText As String = ""
        Private _columnEdit As RepositoryItem
        Private _fixed As FixedStyle

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property ToolTip As String = ""
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public Property ShowButtonMode As ShowButtonModeEnum
        Public Property SortMode As ColumnSortMode
        Public Property ImageIndex As Integer = -1
        Public Property ImageAlignment As StringAlignment
        Public Property AppearanceHeader As New AppearanceObject()
        Public Property AppearanceCell As New AppearanceObject()
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter()
        ''' <summary>
        ''' This is a plain Object with no settings. In DevExpress, the property holds an options
        ''' object that controls how the column appears in the edit form.
        ''' </summary>
        Public ReadOnly Property OptionsEditForm As New Object()
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public ReadOnly Property GroupFormat As New FormatInfo()
        Public ReadOnly Property ImageOptions As New GridColumnImageOptions()
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection(Me)

        Public Sub New()
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                Changed()
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = Math.Max(value, 1)
                Changed()
            End Set
        End Property

        Public Property ColumnEdit As RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As RepositoryItem)
                _columnEdit = value
                Changed()
            End Set
        End Property

        Friend Sub SetWidthSilently(w As Integer)
            _width = Math.Max(w, 1)
        End Sub

        ''' <summary>
        ''' This gives only the column's own ColumnEdit, so it is Nothing when none was set. In
        ''' DevExpress, the property falls back to the default editor the view uses for the column's
        ''' type.
        ''' </summary>
        Public ReadOnly Property RealColumnEdit As RepositoryItem
            Get
                Return _columnEdit
            End Get
        End Property

        Public Property Fixed As FixedStyle
            Get
                Return _fixed
            End Get
            Set(value As FixedStyle)
                _fixed = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return RawVisibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                If Not value Then
                    RawVisibleIndex = -1
                    If View IsNot Nothing AndAlso Not View.Initializing Then View.Columns.NormalizeVisibleIndexes()
                ElseIf View Is Nothing OrElse View.Initializing Then
                    RawVisibleIndex = 100000
                    _stamp += 1
                    VisibleStamp = _stamp
                Else
                    RawVisibleIndex = View.Columns.VisibleCountInGroup(Me)
                End If
                Changed()
            End Set
        End Property

        ''' Position among the visible columns (of its band, in a banded view); -1 hides the column.
        Public Property VisibleIndex As Integer
            Get
                Return RawVisibleIndex
            End Get
            Set(value As Integer)
                If View Is Nothing OrElse View.Initializing Then
                    RawVisibleIndex = value
                    _stamp += 1
                    VisibleStamp = _stamp
                Else
                    View.Columns.MoveTo(Me, value)
                End If
                Changed()
            End Set
        End Property

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return If(View Is Nothing, -1, View.Columns.IndexOf(Me))
            End Get
        End Property

        Public ReadOnly Property ColumnType As Type
            Get
                Return If(View Is Nothing, GetType(Object), View.GetColumnType(Me))
            End Get
        End Property


        ''' <summary>
        ''' This is always Nothing in this stub. In DevExpress, it returns the image source that the
        ''' column's ImageIndex picks header images from.
        ''' </summary>
        Public ReadOnly Property Images As Object
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property IsUnbound As Boolean
            Get
                Return UnboundType <> DevExpress.Data.UnboundColumnType.Bound
            End Get
        End Property

        ''' The text typed in the auto filter row for this column.
        Public Property FilterText As String
            Get
                Return _filterText
            End Get
            Set(value As String)
                _filterText = If(value, "")
                If View IsNot Nothing Then View.FilterChanged()
            End Set
        End Property

        Friend Sub SetFilterText(v As String)
            _filterText = v
        End Sub

        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
            Get
                If View Is Nothing Then Return DevExpress.Data.ColumnSortOrder.None
                Dim s = View.SortInfo.Item(Me)
                Return If(s Is Nothing, DevExpress.Data.ColumnSortOrder.None, s.SortOrder)
            End Get
            Set(value As DevExpress.Data.ColumnSortOrder)
                If View Is Nothing Then Return
                View.SortInfo.SetOrder(Me, value)
            End Set
        End Property

        Public Property SortIndex As Integer
            Get
                If View Is Nothing Then Return -1
                Dim i = View.SortInfo.IndexOf(Me)
                Return If(i < View.GroupCount, -1, i - View.GroupCount)
            End Get
            Set(value As Integer)
                ' Only the sign of the value counts here. A negative value clears the sort. Any
                ' other value adds an unsorted column at the end of the sort list as ascending,
                ' and leaves an already sorted column where it is. In DevExpress, the value sets
                ' the column's position among the sorted columns.
                If View Is Nothing Then Return
                If value < 0 Then
                    SortOrder = DevExpress.Data.ColumnSortOrder.None
                ElseIf SortOrder = DevExpress.Data.ColumnSortOrder.None Then
                    View.SortInfo.SetOrder(Me, DevExpress.Data.ColumnSortOrder.Ascending)
                End If
            End Set
        End Property

        ''' <summary>Groups the view by this column, after the columns that already group it.</summary>
        Public Sub Group()
            If View IsNot Nothing AndAlso GroupIndex < 0 Then GroupIndex = View.GroupCount
        End Sub

        ''' Position among the grouped columns; -1 when the column doesn't group.
        Public Property GroupIndex As Integer
            Get
                If View Is Nothing Then Return -1
                Dim i = View.SortInfo.IndexOf(Me)
                Return If(i >= 0 AndAlso i < View.GroupCount, i, -1)
            End Get
            Set(value As Integer)
                If View Is Nothing Then Return
                View.SortInfo.SetGroupIndex(Me, value)
            End Set
        End Property

        Public Property SummaryItem As GridColumnSummaryItem
            Get
                If Summary.Count = 0 Then Summary.Add(New GridColumnSummaryItem())
                Return Summary(0)
            End Get
            Set(value As GridColumnSummaryItem)
                Summary.Clear()
                If value IsNot Nothing Then Summary.Add(value)
            End Set
        End Property

        Public Function GetCaption() As String
            If Not String.IsNullOrEmpty(_caption) Then Return _caption
            Return _fieldName
        End Function

        Public Function GetTextCaption() As String
            Return GetCaption()
        End Function

        Public Sub BestFit()
            If View IsNot Nothing AndAlso View.Host IsNot Nothing Then View.Host.BestFit(Me)
        End Sub

        Public Sub ClearFilter()
            FilterText = ""
        End Sub

        Protected Sub Changed()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function
    End Class

    ''' Columns of a view, reached by position or by field name.
    Public Class GridColumnCollection
        Implements IEnumerable(Of GridColumn)

        Friend ReadOnly List As New List(Of GridColumn)
        Protected ReadOnly View As ColumnView

        Public Sub New(view As ColumnView)
            Me.View = view
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As GridColumn
            Get
                Return List(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            If fieldName Is Nothing Then Return Nothing
            For Each c In List
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Function ColumnByName(name As String) As GridColumn
            For Each c In List
                If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Overridable Function Add() As GridColumn
            Dim c = View.CreateColumn()
            Add(c)
            Return c
        End Function

        Public Sub Add(column As GridColumn)
            If column Is Nothing OrElse List.Contains(column) Then Return
            If column.View IsNot Nothing AndAlso column.View IsNot View Then column.View.Columns.Remove(column)
            List.Add(column)
            column.View = View
            If Not View.Initializing AndAlso column.RawVisibleIndex >= 0 Then NormalizeVisibleIndexes()
            View.LayoutChanged()
        End Sub

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Public Function AddField(fieldName As String) As GridColumn
            Dim c = View.CreateColumn()
            c.FieldName = fieldName
            c.Caption = fieldName
            Add(c)
            Return c
        End Function

        Public Function AddVisible(fieldName As String) As GridColumn
            Return AddVisible(fieldName, fieldName)
        End Function

        Public Function AddVisible(fieldName As String, caption As String) As GridColumn
            Dim c = AddField(fieldName)
            c.Caption = caption
            c.Visible = True
            Return c
        End Function

        Public Sub Insert(index As Integer, column As GridColumn)
            Add(column)
            List.Remove(column)
            List.Insert(Math.Min(index, List.Count), column)
        End Sub

        Public Sub Remove(column As GridColumn)
            If List.Remove(column) Then
                column.View = Nothing
                NormalizeVisibleIndexes()
                View.LayoutChanged()
            End If
        End Sub

        Public Sub RemoveAt(index As Integer)
            Remove(List(index))
        End Sub

        Public Sub Clear()
            View.SortInfo.RemoveColumns(List)
            For Each c In List
                c.View = Nothing
            Next
            List.Clear()
            View.LayoutChanged()
        End Sub

        Public Function Contains(column As GridColumn) As Boolean
            Return List.Contains(column)
        End Function

        Public Function IndexOf(column As GridColumn) As Integer
            Return List.IndexOf(column)
        End Function

        ''' Columns that share a visible order with c (the view's, or the band's in a banded view).
        Friend Overridable Function OrderGroup(c As GridColumn) As List(Of GridColumn)
            Return List
        End Function

        Friend Function VisibleCountInGroup(c As GridColumn) As Integer
            Return OrderGroup(c).Where(Function(x) x IsNot c AndAlso x.RawVisibleIndex >= 0).Count()
        End Function

        Friend Sub MoveTo(c As GridColumn, index As Integer)
            Dim grp = OrderGroup(c).Where(Function(x) x IsNot c AndAlso x.RawVisibleIndex >= 0).OrderBy(Function(x) x.RawVisibleIndex).ToList()
            If index >= 0 Then grp.Insert(Math.Min(index, grp.Count), c) Else c.RawVisibleIndex = -1
            For i = 0 To grp.Count - 1
                grp(i).RawVisibleIndex = i
            Next
        End Sub

        ''' Renumbers visible columns 0..n-1 in the order their indexes were given.
        Friend Overridable Sub NormalizeVisibleIndexes()
            Dim groups = List.GroupBy(Function(c) OrderGroupKey(c))
            For Each g In groups
                Dim vis = g.Where(Function(c) c.RawVisibleIndex >= 0).OrderBy(Function(c) c.RawVisibleIndex).ThenBy(Function(c) c.VisibleStamp).ToList()
                For i = 0 To vis.Count - 1
                    vis(i).RawVisibleIndex = i
                Next
            Next
        End Sub

        Friend Overridable Function OrderGroupKey(c As GridColumn) As Object
            Return Me
        End Function

        Public Function GetEnumerator() As IEnumerator(Of GridColumn) Implements IEnumerable(Of GridColumn).GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' A read-only list of columns (VisibleColumns).
    Public Class GridColumnReadOnlyCollection
        Implements IEnumerable(Of GridColumn)

        Private ReadOnly _l As List(Of GridColumn)

        Friend Sub New(l As List(Of GridColumn))
            _l = l
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As GridColumn
            Get
                Return If(index >= 0 AndAlso index < _l.Count, _l(index), Nothing)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _l.Count
            End Get
        End Property

        Public Function IndexOf(c As GridColumn) As Integer
            Return _l.IndexOf(c)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of GridColumn) Implements IEnumerable(Of GridColumn).GetEnumerator
            Return _l.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _l.GetEnumerator()
        End Function
    End Class

    Public Class GridColumnSortInfo
        Public Property Column As GridColumn
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
        Friend Merged As GridColumn()

        Public Sub New(column As GridColumn, sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
    End Class

    ''' Several columns grouped as one (the stand-in groups by the first and sorts by the others).
    Public Class GridMergedColumnSortInfo
        Inherits GridColumnSortInfo

        Public Sub New(columns As GridColumn(), sortOrders As DevExpress.Data.ColumnSortOrder())
            MyBase.New(columns(0), If(sortOrders.Length > 0, sortOrders(0), DevExpress.Data.ColumnSortOrder.Ascending))
            Merged = columns
            If SortOrder = DevExpress.Data.ColumnSortOrder.None Then SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
        End Sub
    End Class

    ''' Sorted columns of a view; the first GroupCount of them group the rows.
    Public Class GridColumnSortInfoCollection
        Implements IEnumerable(Of GridColumnSortInfo)

        Private ReadOnly _l As New List(Of GridColumnSortInfo)
        Private ReadOnly _view As ColumnView

        Friend Sub New(v As ColumnView)
            _view = v
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _l.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GridColumnSortInfo
            Get
                Return _l(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(column As GridColumn) As GridColumnSortInfo
            Get
                Return _l.FirstOrDefault(Function(s) s.Column Is column)
            End Get
        End Property

        Public Function IndexOf(column As GridColumn) As Integer
            Return _l.FindIndex(Function(s) s.Column Is column)
        End Function

        Public Sub Add(info As GridColumnSortInfo)
            Dim i = IndexOf(info.Column)
            If i >= 0 Then _l(i) = info Else _l.Add(info)
            ExpandMerged(info)
            _view.SortChanged()
        End Sub

        Public Sub Add(column As GridColumn, order As DevExpress.Data.ColumnSortOrder)
            Add(New GridColumnSortInfo(column, order))
        End Sub

        Public Sub AddRange(infos As GridColumnSortInfo())
            For Each s In infos
                Dim i = IndexOf(s.Column)
                If i >= 0 Then _l(i) = s Else _l.Add(s)
                ExpandMerged(s)
            Next
            _view.SortChanged()
        End Sub

        Private Sub ExpandMerged(s As GridColumnSortInfo)
            If s.Merged Is Nothing Then Return
            For Each c In s.Merged.Skip(1)
                If IndexOf(c) < 0 Then _l.Add(New GridColumnSortInfo(c, s.SortOrder))
            Next
        End Sub

        Public Sub ClearAndAddRange(infos As GridColumnSortInfo())
            ClearAndAddRange(infos, 0)
        End Sub

        Public Sub ClearAndAddRange(infos As GridColumnSortInfo(), groupCount As Integer)
            _l.Clear()
            For Each s In infos
                If IndexOf(s.Column) < 0 Then _l.Add(s)
            Next
            For Each s In infos
                ExpandMerged(s)
            Next
            _view.GroupCount = groupCount
        End Sub

        Public Sub Clear()
            _l.Clear()
            _view.SortChanged()
        End Sub

        Public Sub Remove(info As GridColumnSortInfo)
            _l.Remove(info)
            _view.SortChanged()
        End Sub

        ''' Drops the sort and group entries of columns that leave the view.
        Friend Sub RemoveColumns(columns As List(Of GridColumn))
            If Not _l.Any(Function(s) columns.Contains(s.Column)) Then Return
            Dim gc = _view.GroupCount
            For i = _l.Count - 1 To 0 Step -1
                If Not columns.Contains(_l(i).Column) Then Continue For
                _l.RemoveAt(i)
                If i < gc Then gc -= 1
            Next
            _view.GroupCount = gc
        End Sub

        Friend Sub SetOrder(c As GridColumn, order As DevExpress.Data.ColumnSortOrder)
            Dim i = IndexOf(c)
            If order = DevExpress.Data.ColumnSortOrder.None Then
                If i >= 0 AndAlso i >= _view.GroupCount Then _l.RemoveAt(i)
            ElseIf i >= 0 Then
                _l(i).SortOrder = order
            Else
                _l.Add(New GridColumnSortInfo(c, order))
            End If
            _view.SortChanged()
        End Sub

        Friend Sub SetGroupIndex(c As GridColumn, index As Integer)
            Dim gc = _view.GroupCount
            Dim i = IndexOf(c)
            Dim info = If(i >= 0, _l(i), New GridColumnSortInfo(c, DevExpress.Data.ColumnSortOrder.Ascending))
            If info.SortOrder = DevExpress.Data.ColumnSortOrder.None Then info.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            If i >= 0 Then
                _l.RemoveAt(i)
                If i < gc Then gc -= 1
            End If
            If index >= 0 Then
                _l.Insert(Math.Min(index, gc), info)
                gc += 1
            End If
            _view.GroupCount = gc
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of GridColumnSortInfo) Implements IEnumerable(Of GridColumnSortInfo).GetEnumerator
            Return _l.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
