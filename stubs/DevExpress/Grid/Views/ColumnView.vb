' Stand-in for DevExpress.XtraGrid.Views.Base.BaseView and ColumnView, written from the program's use: the data side
' of a grid view (rows of the data source after filter and sort, groups, focus, selection, values) and its events.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraGrid.Views.Base

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl
        Protected Friend Initializing As Boolean

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property DetailHeight As Integer = 350
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property ViewCaptionHeight As Integer = -1
        Private _caption As String = ""

        Public Property ViewCaption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                LayoutChanged()
            End Set
        End Property

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                _grid = value
                If value IsNot Nothing AndAlso Not value.ViewCollection.Contains(Me) Then value.ViewCollection.Add(Me)
            End Set
        End Property

        Friend Sub SetGridControl(g As GridControl)
            _grid = g
        End Sub

        Public ReadOnly Property IsFocusedView As Boolean
            Get
                Return _grid IsNot Nothing AndAlso _grid.MainView Is Me AndAlso _grid.ContainsFocus
            End Get
        End Property

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            LayoutChanged()
        End Sub

        Public Overridable Sub LayoutChanged()
        End Sub

        Friend Overridable Sub AttachHost(h As GridHost)
        End Sub

        Friend Overridable Sub DetachHost()
        End Sub

        Public Sub Focus()
            If _grid IsNot Nothing Then _grid.Host.Focus()
        End Sub

        Public Overridable Sub SaveLayoutToXml(path As String)
        End Sub

        Public Overridable Sub RestoreLayoutFromXml(path As String)
        End Sub

        Public Sub Invalidate()
            If _grid IsNot Nothing Then _grid.Host.Invalidate()
        End Sub

        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseWheel As MouseEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event GotFocus As EventHandler
        Public Event LostFocus As EventHandler
        Public Event DataSourceChanged As EventHandler

        ''' Raises a mouse event with arguments already in the grid control's coordinates.
        Friend Sub RaiseMouse(kind As Integer, a As MouseEventArgs)
            Select Case kind
                Case 0 : RaiseEvent MouseDown(Me, a)
                Case 1 : RaiseEvent MouseMove(Me, a)
                Case 2 : RaiseEvent MouseUp(Me, a)
                Case 3 : RaiseEvent MouseWheel(Me, a)
            End Select
        End Sub

        Friend Sub RaiseKey(kind As Integer, e As EventArgs)
            Select Case kind
                Case 0 : RaiseEvent KeyDown(Me, DirectCast(e, KeyEventArgs))
                Case 1 : RaiseEvent KeyUp(Me, DirectCast(e, KeyEventArgs))
                Case 2 : RaiseEvent KeyPress(Me, DirectCast(e, KeyPressEventArgs))
            End Select
        End Sub

        Friend Sub RaiseOther(kind As Integer, e As EventArgs)
            Select Case kind
                Case 0 : RaiseEvent Click(Me, e)
                Case 1 : RaiseEvent DoubleClick(Me, e)
                Case 2 : RaiseEvent GotFocus(Me, e)
                Case 3 : RaiseEvent LostFocus(Me, e)
                Case 4 : RaiseEvent DataSourceChanged(Me, e)
            End Select
        End Sub
    End Class

    ''' A group row of the view (handles -1, -2, ...).
    Friend Class GroupRowInfo
        Public Level As Integer
        Public Column As GridColumn
        Public Value As Object
        Public FirstHandle As Integer
        Public Count As Integer
        Public Key As String
        Public Expanded As Boolean
    End Class

    Public Class ColumnView
        Inherits BaseView

        ' ---- data ----
        Private _list As IList
        Private _props As PropertyDescriptorCollection
        Private _rows As New List(Of Integer)
        Private _display As List(Of Integer)
        Friend Groups As New List(Of GroupRowInfo)
        Private ReadOnly _expandState As New Dictionary(Of String, Boolean)
        Private _dirty As Boolean = True
        Private _focused As Integer = GridControl.InvalidRowHandle
        Private _focusedColumn As GridColumn
        Private _newRow As Object
        Private ReadOnly _unbound As New Dictionary(Of Object, Dictionary(Of String, Object))
        Friend IsLookUpView As Boolean
        Friend Host As GridHost
        Friend DragSource As DevExpress.XtraGrid.Extensions.ColumnViewDragDropSource
        Private _updateLock As Integer

        ' ---- columns, sort, filter ----
        Private ReadOnly _columns As GridColumnCollection
        Private ReadOnly _sortInfo As GridColumnSortInfoCollection
        Private _groupCount As Integer
        Private _filterString As String = ""
        Private _findText As String = ""
        Private ReadOnly _activeFilter As ViewFilter

        ' ---- selection ----
        Private ReadOnly _selRows As New HashSet(Of Integer)
        Private ReadOnly _selCells As New Dictionary(Of Integer, List(Of GridColumn))

        Public Sub New()
            _columns = CreateColumnCollection()
            _sortInfo = New GridColumnSortInfoCollection(Me)
            _activeFilter = New ViewFilter(Me)
        End Sub

        Public Sub New(grid As GridControl)
            Me.New()
            GridControl = grid
        End Sub

        Protected Overridable Function CreateColumnCollection() As GridColumnCollection
            Return New GridColumnCollection(Me)
        End Function

        ' ---- options and appearance (one class each, for every kind of view) ----
        Public ReadOnly Property OptionsView As New GridOptionsView(Me)
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior(Me)
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection(Me)
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization()
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail()
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu()
        Public ReadOnly Property OptionsFind As New GridOptionsFind()
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint()
        Public ReadOnly Property OptionsClipboard As New GridOptionsClipboard()
        Public ReadOnly Property OptionsFilter As New GridOptionsFilter()
        Public ReadOnly Property Appearance As New GridViewAppearances()
        Public ReadOnly Property GroupSummary As New GridGroupSummaryItemCollection()
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property GroupPanelText As String = ""
        Public Property GroupFormat As String = "{0}: [#image]{1} {2}"
        Public Property FixedLineWidth As Integer = 2
        Public Property IndicatorWidth As Integer = -1
        Public Property VertScrollVisibility As ScrollVisibility
        Public Property Images As Object
        Private _rowHeight As Integer = -1
        Private _colPanelHeight As Integer = -1

        Public Property RowHeight As Integer
            Get
                Return _rowHeight
            End Get
            Set(value As Integer)
                _rowHeight = value
                LayoutChanged()
            End Set
        End Property

        Public Property ColumnPanelRowHeight As Integer
            Get
                Return _colPanelHeight
            End Get
            Set(value As Integer)
                _colPanelHeight = value
                LayoutChanged()
            End Set
        End Property

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection
            Get
                Return _sortInfo
            End Get
        End Property

        Public ReadOnly Property SortedColumns As GridColumn()
            Get
                Return _sortInfo.Select(Function(s) s.Column).ToArray()
            End Get
        End Property

        Public ReadOnly Property GroupedColumns As GridColumn()
            Get
                Return _sortInfo.Take(_groupCount).Select(Function(s) s.Column).ToArray()
            End Get
        End Property

        Public Property GroupCount As Integer
            Get
                Return Math.Min(_groupCount, _sortInfo.Count)
            End Get
            Set(value As Integer)
                _groupCount = Math.Max(0, value)
                SortChanged()
            End Set
        End Property

        ''' Visible columns in display order.
        Public ReadOnly Property VisibleColumns As GridColumnReadOnlyCollection
            Get
                Return New GridColumnReadOnlyCollection(GetVisibleColumns())
            End Get
        End Property

        Friend Overridable Function GetVisibleColumns() As List(Of GridColumn)
            Dim l = _columns.Where(Function(c) c.Visible AndAlso Not (c.GroupIndex >= 0 AndAlso Not OptionsView.ShowGroupedColumns)).ToList()
            Return l.OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function

        ' ---- data source ----
        Public ReadOnly Property DataSource As Object
            Get
                Return _list
            End Get
        End Property


        Friend Sub SetDataSource(src As Object, member As String)
            Dim oldList = _list
            Dim bl = TryCast(_list, IBindingList)
            If bl IsNot Nothing Then RemoveHandler bl.ListChanged, AddressOf OnListChanged
            If _table IsNot Nothing Then RemoveHandler _table.ColumnChanged, AddressOf OnColumnChanged
            _table = Nothing
            _list = Nothing
            _props = Nothing
            Dim ds = TryCast(src, DataSet)
            If ds IsNot Nothing AndAlso String.IsNullOrEmpty(member) Then src = If(ds.Tables.Count > 0, CObj(ds.Tables(0)), Nothing)
            If src IsNot Nothing Then
                Try
                    _list = TryCast(ListBindingHelper.GetList(src, member), IList)
                Catch
                    _list = Nothing
                End Try
                If _list Is Nothing AndAlso TypeOf src Is IEnumerable Then
                    _list = New ArrayList()
                    For Each o In DirectCast(src, IEnumerable)
                        _list.Add(o)
                    Next
                End If
            End If
            If _list IsNot Nothing Then
                _props = ListBindingHelper.GetListItemProperties(_list)
                bl = TryCast(_list, IBindingList)
                If bl IsNot Nothing Then AddHandler bl.ListChanged, AddressOf OnListChanged
                _table = TryCast(_list, DataView)?.Table
                If _table IsNot Nothing Then AddHandler _table.ColumnChanged, AddressOf OnColumnChanged
                If _columns.Count = 0 AndAlso OptionsBehavior.AutoPopulateColumns Then PopulateColumns()
            End If
            _unbound.Clear()
            _newRow = Nothing
            ' (the list the view already shows, bound again, keeps its selected rows: a look-up's ticks as its drop-down opens again)
            If _list IsNot oldList Then
                _selRows.Clear()
                _selCells.Clear()
            End If
            _dirty = True
            Dim old = _focused
            _focused = GridControl.InvalidRowHandle
            EnsureRows()
            ' (the list the view already shows, bound again, keeps its focused row as well)
            If RowCountInternal() > 0 AndAlso Not IsLookUpView Then _focused = If(_list Is oldList AndAlso IsValidRowHandle(old), old, FirstFocusableHandle())
            If Host IsNot Nothing Then Host.SyncAll()
            RaiseOther(4, EventArgs.Empty)
            ' A new source moves focus to another row even when its number is unchanged.
            If old <> _focused OrElse (_focused <> GridControl.InvalidRowHandle AndAlso _list IsNot oldList) Then OnFocusedRowChanged(old, _focused)
        End Sub

        ''' Stops listening to the data source (the grid is disposed); raises no events.
        Friend Sub ReleaseData()
            Dim bl = TryCast(_list, IBindingList)
            If bl IsNot Nothing Then RemoveHandler bl.ListChanged, AddressOf OnListChanged
            If _table IsNot Nothing Then RemoveHandler _table.ColumnChanged, AddressOf OnColumnChanged
            _table = Nothing
            Host = Nothing
        End Sub

        Private Function FirstFocusableHandle() As Integer
            Dim d = DisplayCount()
            Return If(d > 0, DisplayToHandle(0), GridControl.InvalidRowHandle)
        End Function

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            Select Case e.ListChangedType
                Case ListChangedType.ItemChanged
                    Dim field = If(e.PropertyDescriptor IsNot Nothing, e.PropertyDescriptor.Name, _changedField)
                    _changedField = Nothing
                    If field IsNot Nothing AndAlso Not AffectsRows(field) Then
                        If Host IsNot Nothing Then Host.Invalidate()
                        Return
                    End If
                Case ListChangedType.PropertyDescriptorAdded, ListChangedType.PropertyDescriptorDeleted, ListChangedType.PropertyDescriptorChanged
                    _props = ListBindingHelper.GetListItemProperties(_list)
            End Select
            _dirty = True
            If Host IsNot Nothing Then Host.PostSync()
        End Sub

        Private _changedField As String
        Private _table As DataTable

        Private Sub OnColumnChanged(sender As Object, e As DataColumnChangeEventArgs)
            _changedField = e.Column.ColumnName
        End Sub

        ''' Whether a change of this field can move, hide or regroup rows (sort, group, filter).
        Private Function AffectsRows(field As String) As Boolean
            If Not String.IsNullOrEmpty(_findText) OrElse Not String.IsNullOrEmpty(_filterString) Then Return True
            For Each si In _sortInfo
                If String.Equals(si.Column.FieldName, field, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            For Each c In _columns
                If c.FilterText <> "" AndAlso String.Equals(c.FieldName, field, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public Sub PopulateColumns()
            _columns.Clear()
            If _props Is Nothing Then Return
            Dim i = 0
            For Each pd As PropertyDescriptor In _props
                If GetType(IList).IsAssignableFrom(pd.PropertyType) Then Continue For
                Dim c = CreateColumn()
                c.FieldName = pd.Name
                c.Caption = pd.Name
                c.Name = "col" & pd.Name
                _columns.Add(c)
                c.VisibleIndex = i
                i += 1
            Next
        End Sub

        Public Sub PopulateColumns(source As Object)
            SetDataSource(source, "")
            PopulateColumns()
        End Sub

        Protected Friend Overridable Function CreateColumn() As GridColumn
            Return New GridColumn()
        End Function

        Friend Function GetProperty(field As String) As PropertyDescriptor
            If _props Is Nothing OrElse String.IsNullOrEmpty(field) Then Return Nothing
            Return _props.Find(field, True)
        End Function

        Friend Function GetColumnType(c As GridColumn) As Type
            If c Is Nothing Then Return GetType(Object)
            If c.UnboundType <> DevExpress.Data.UnboundColumnType.Bound AndAlso GetProperty(c.FieldName) Is Nothing Then
                Select Case c.UnboundType
                    Case DevExpress.Data.UnboundColumnType.Integer : Return GetType(Integer)
                    Case DevExpress.Data.UnboundColumnType.Decimal : Return GetType(Decimal)
                    Case DevExpress.Data.UnboundColumnType.DateTime : Return GetType(DateTime)
                    Case DevExpress.Data.UnboundColumnType.Boolean : Return GetType(Boolean)
                    Case DevExpress.Data.UnboundColumnType.String : Return GetType(String)
                End Select
                Return GetType(Object)
            End If
            Dim pd = GetProperty(c.FieldName)
            If pd Is Nothing Then Return GetType(Object)
            Return If(Nullable.GetUnderlyingType(pd.PropertyType), pd.PropertyType)
        End Function

        ' ---- rows after filter, sort and grouping ----
        Friend Sub EnsureRows()
            If Not _dirty Then Return
            _dirty = False
            Dim allowed As HashSet(Of DataRow) = FilterByExpression()
            _rows = New List(Of Integer)
            If _list IsNot Nothing Then
                Dim colFilters = _columns.Where(Function(c) Not String.IsNullOrEmpty(c.FilterText)).ToList()
                Dim findCols = If(String.IsNullOrEmpty(_findText), Nothing, GetVisibleColumns())
                For i = 0 To _list.Count - 1
                    Dim item = _list(i)
                    If allowed IsNot Nothing Then
                        Dim drv = TryCast(item, DataRowView)
                        If drv IsNot Nothing AndAlso Not drv.IsNew AndAlso Not allowed.Contains(drv.Row) Then Continue For
                    End If
                    If colFilters.Count > 0 AndAlso Not colFilters.All(Function(c) MatchesColumnFilter(item, i, c)) Then Continue For
                    If findCols IsNot Nothing AndAlso Not findCols.Any(Function(c) TextOf(item, i, c).IndexOf(_findText, StringComparison.CurrentCultureIgnoreCase) >= 0) Then Continue For
                    _rows.Add(i)
                Next
            End If
            If _sortInfo.Count > 0 Then
                Dim keys = _sortInfo.ToList()
                Dim vals As New Dictionary(Of Integer, Object())
                For Each r In _rows
                    Dim item = _list(r)
                    vals(r) = keys.Select(Function(k) ValueOf(item, r, k.Column)).ToArray()
                Next
                Dim sorted = _rows.ToArray()
                Dim pos = _rows.Select(Function(r, i) New KeyValuePair(Of Integer, Integer)(r, i)).ToDictionary(Function(p) p.Key, Function(p) p.Value)
                Array.Sort(sorted, Function(a, b)
                                       Dim va = vals(a), vb = vals(b)
                                       For k = 0 To keys.Count - 1
                                           Dim c = CompareValues(va(k), vb(k))
                                           If c <> 0 Then Return If(keys(k).SortOrder = DevExpress.Data.ColumnSortOrder.Descending, -c, c)
                                       Next
                                       Return pos(a).CompareTo(pos(b))
                                   End Function)
                _rows = sorted.ToList()
            End If
            BuildGroups()
        End Sub

        Friend Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim na = a Is Nothing OrElse TypeOf a Is DBNull, nb = b Is Nothing OrElse TypeOf b Is DBNull
            If na OrElse nb Then Return If(na AndAlso nb, 0, If(na, -1, 1))
            If TypeOf a Is String AndAlso TypeOf b Is String Then Return String.Compare(CStr(a), CStr(b), StringComparison.CurrentCulture)
            If a.GetType() IsNot b.GetType() AndAlso IsNumeric(a) AndAlso IsNumeric(b) Then Return CDec(a).CompareTo(CDec(b))
            Dim ca = TryCast(a, IComparable)
            If ca IsNot Nothing Then
                Try
                    Return ca.CompareTo(b)
                Catch
                End Try
            End If
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
        End Function

        Private Sub BuildGroups()
            Groups.Clear()
            Dim gc = GroupCount
            If gc = 0 Then
                _display = Nothing
                Return
            End If
            _display = New List(Of Integer)
            Dim gcols = _sortInfo.Take(gc).Select(Function(s) s.Column).ToList()
            BuildLevel(0, _rows.Count, 0, gcols, "", True)
        End Sub

        Private Sub BuildLevel(first As Integer, count As Integer, level As Integer, gcols As List(Of GridColumn), parentKey As String, visible As Boolean)
            Dim col = gcols(level)
            Dim i = first
            While i < first + count
                Dim v = ValueOf(_list(_rows(i)), _rows(i), col)
                Dim j = i + 1
                While j < first + count AndAlso CompareValues(ValueOf(_list(_rows(j)), _rows(j), col), v) = 0
                    j += 1
                End While
                Dim g As New GroupRowInfo With {.Level = level, .Column = col, .Value = v, .FirstHandle = i, .Count = j - i}
                g.Key = parentKey & "|" & Convert.ToString(v)
                Dim st As Boolean
                g.Expanded = If(_expandState.TryGetValue(g.Key, st), st, OptionsBehavior.AutoExpandAllGroups)
                Groups.Add(g)
                Dim gh = -Groups.Count
                If visible Then _display.Add(gh)
                If level + 1 < gcols.Count Then
                    BuildLevel(i, j - i, level + 1, gcols, g.Key, visible AndAlso g.Expanded)
                ElseIf visible AndAlso g.Expanded Then
                    For k = i To j - 1
                        _display.Add(k)
                    Next
                End If
                i = j
            End While
        End Sub

        Friend Function DisplayCount() As Integer
            EnsureRows()
            Return If(_display Is Nothing, _rows.Count, _display.Count)
        End Function

        Friend Function DisplayToHandle(i As Integer) As Integer
            EnsureRows()
            If _display Is Nothing Then Return If(i >= 0 AndAlso i < _rows.Count, i, GridControl.InvalidRowHandle)
            Return If(i >= 0 AndAlso i < _display.Count, _display(i), GridControl.InvalidRowHandle)
        End Function

        Friend Function HandleToDisplay(h As Integer) As Integer
            EnsureRows()
            If h = GridControl.NewItemRowHandle Then h = NewRowHandle()
            If _display Is Nothing Then Return If(h >= 0 AndAlso h < _rows.Count, h, -1)
            Return _display.IndexOf(h)
        End Function

        Private Function RowCountInternal() As Integer
            Return DisplayCount()
        End Function

        Private Function NewRowHandle() As Integer
            If _newRow Is Nothing OrElse _list Is Nothing Then Return GridControl.InvalidRowHandle
            Dim idx = _list.IndexOf(_newRow)
            Return If(idx < 0, GridControl.InvalidRowHandle, _rows.IndexOf(idx))
        End Function

        ''' Number of visible rows (data rows and group rows).
        Public ReadOnly Property RowCount As Integer
            Get
                Return DisplayCount()
            End Get
        End Property

        ''' Number of data rows after filtering.
        Public ReadOnly Property DataRowCount As Integer
            Get
                EnsureRows()
                Return _rows.Count
            End Get
        End Property

        Public Function IsDataRow(rowHandle As Integer) As Boolean
            EnsureRows()
            Return (rowHandle >= 0 AndAlso rowHandle < _rows.Count) OrElse (rowHandle = GridControl.NewItemRowHandle AndAlso _newRow IsNot Nothing)
        End Function

        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            EnsureRows()
            Return rowHandle < 0 AndAlso rowHandle > Integer.MinValue AndAlso -rowHandle <= Groups.Count
        End Function

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return IsDataRow(rowHandle) OrElse IsGroupRow(rowHandle)
        End Function

        Public Function IsNewItemRow(rowHandle As Integer) As Boolean
            Return rowHandle = GridControl.NewItemRowHandle
        End Function

        Public Function IsFilterRow(rowHandle As Integer) As Boolean
            Return rowHandle = GridControl.AutoFilterRowHandle
        End Function

        Public Function GetRowLevel(rowHandle As Integer) As Integer
            If IsGroupRow(rowHandle) Then Return Groups(-rowHandle - 1).Level
            Return GroupCount
        End Function

        Public Function GetChildRowCount(rowHandle As Integer) As Integer
            If Not IsGroupRow(rowHandle) Then Return 0
            Dim g = Groups(-rowHandle - 1)
            If g.Level + 1 >= GroupCount Then Return g.Count
            Return Groups.Where(Function(x) x.Level = g.Level + 1 AndAlso x.FirstHandle >= g.FirstHandle AndAlso x.FirstHandle < g.FirstHandle + g.Count).Count()
        End Function

        Public Function GetChildRowHandle(rowHandle As Integer, childIndex As Integer) As Integer
            If Not IsGroupRow(rowHandle) Then Return GridControl.InvalidRowHandle
            Dim g = Groups(-rowHandle - 1)
            If g.Level + 1 >= GroupCount Then Return g.FirstHandle + childIndex
            Dim n = 0
            For i = 0 To Groups.Count - 1
                Dim x = Groups(i)
                If x.Level = g.Level + 1 AndAlso x.FirstHandle >= g.FirstHandle AndAlso x.FirstHandle < g.FirstHandle + g.Count Then
                    If n = childIndex Then Return -(i + 1)
                    n += 1
                End If
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Public Function GetDataRowHandleByGroupRowHandle(rowHandle As Integer) As Integer
            If IsGroupRow(rowHandle) Then Return Groups(-rowHandle - 1).FirstHandle
            Return rowHandle
        End Function

        Public Function GetParentRowHandle(rowHandle As Integer) As Integer
            EnsureRows()
            Dim level = GetRowLevel(rowHandle) - 1
            Dim first = If(IsGroupRow(rowHandle), Groups(-rowHandle - 1).FirstHandle, rowHandle)
            For i = 0 To Groups.Count - 1
                Dim g = Groups(i)
                If g.Level = level AndAlso first >= g.FirstHandle AndAlso first < g.FirstHandle + g.Count Then Return -(i + 1)
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Public Function GetRowExpanded(rowHandle As Integer) As Boolean
            Return IsGroupRow(rowHandle) AndAlso Groups(-rowHandle - 1).Expanded
        End Function

        Public Sub SetRowExpanded(rowHandle As Integer, expanded As Boolean)
            SetRowExpanded(rowHandle, expanded, False)
        End Sub

        Public Sub SetRowExpanded(rowHandle As Integer, expanded As Boolean, recursive As Boolean)
            If Not IsGroupRow(rowHandle) Then Return
            Dim g = Groups(-rowHandle - 1)
            If g.Expanded = expanded Then Return
            If Not expanded Then
                Dim a As New RowAllowEventArgs(rowHandle, True)
                RaiseEvent GroupRowCollapsing(Me, a)
                If Not a.Allow Then Return
            Else
                Dim a As New RowAllowEventArgs(rowHandle, True)
                RaiseEvent GroupRowExpanding(Me, a)
                If Not a.Allow Then Return
            End If
            _expandState(g.Key) = expanded
            If recursive Then
                For Each x In Groups.Where(Function(y) y.Key.StartsWith(g.Key & "|"))
                    _expandState(x.Key) = expanded
                Next
            End If
            _dirty = True
            RowsChanged()
        End Sub

        Public Sub ExpandAllGroups()
            EnsureRows()
            For Each g In Groups
                _expandState(g.Key) = True
            Next
            _dirty = True
            RowsChanged()
        End Sub

        Public Sub CollapseAllGroups()
            EnsureRows()
            For Each g In Groups
                _expandState(g.Key) = False
            Next
            _dirty = True
            RowsChanged()
        End Sub

        Public Sub ExpandGroupRow(rowHandle As Integer)
            SetRowExpanded(rowHandle, True)
        End Sub

        Public Sub CollapseGroupRow(rowHandle As Integer)
            SetRowExpanded(rowHandle, False)
        End Sub

        ''' <summary>
        ''' The text is built from the caption, the value and the summaries (or the row count)
        ''' without reading GroupFormat, which DevExpress uses to lay out group row text.
        ''' </summary>
        Friend Function GroupText(rowHandle As Integer) As String
            Dim g = Groups(-rowHandle - 1)
            Dim txt = g.Column.GetCaption() & ": " & DisplayTextOf(g.Column, g.Value, rowHandle)
            Dim parts As New List(Of String)
            For Each s As GridGroupSummaryItem In GroupSummary
                ' (an item shown under a column that has left the view, e.g. by Columns.Clear, is not shown)
                If s.ShowInGroupColumnFooter IsNot Nothing AndAlso Not _columns.Contains(s.ShowInGroupColumnFooter) Then Continue For
                Dim v = GroupSummaryValue(g, s)
                If v Is Nothing Then Continue For
                parts.Add(If(String.IsNullOrEmpty(s.DisplayFormat), Convert.ToString(v), String.Format(s.DisplayFormat, v)))
            Next
            If parts.Count = 0 Then parts.Add("(" & g.Count & ")")
            Return txt & " " & String.Join(", ", parts)
        End Function

        Private Function GroupSummaryValue(g As GroupRowInfo, s As GridSummaryItem) As Object
            Dim vals As New List(Of Object)
            Dim col = If(_columns.ColumnByFieldName(s.FieldName), Nothing)
            For h = g.FirstHandle To g.FirstHandle + g.Count - 1
                vals.Add(If(col IsNot Nothing, GetRowCellValue(h, col), GetRowCellValue(h, s.FieldName)))
            Next
            Return Summarize(s.SummaryType, vals, s, g.FirstHandle)
        End Function

        Friend Function Summarize(kind As DevExpress.Data.SummaryItemType, vals As List(Of Object), item As GridSummaryItem, firstHandle As Integer) As Object
            Dim nums = vals.Where(Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso IsNumeric(v)).Select(Function(v) CDec(v)).ToList()
            Select Case kind
                Case DevExpress.Data.SummaryItemType.Count : Return vals.Count
                Case DevExpress.Data.SummaryItemType.Sum : Return nums.Sum()
                Case DevExpress.Data.SummaryItemType.Average : Return If(nums.Count = 0, CObj(Nothing), nums.Average())
                Case DevExpress.Data.SummaryItemType.Max : Return If(nums.Count = 0, CObj(Nothing), nums.Max())
                Case DevExpress.Data.SummaryItemType.Min : Return If(nums.Count = 0, CObj(Nothing), nums.Min())
                Case DevExpress.Data.SummaryItemType.Custom
                    Dim e As New DevExpress.Data.CustomSummaryEventArgs() With {.Item = item, .SummaryProcess = DevExpress.Data.CustomSummaryProcess.Start}
                    RaiseEvent CustomSummaryCalculate(Me, e)
                    e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Calculate
                    For i = 0 To vals.Count - 1
                        e.RowHandle = firstHandle + i
                        e.FieldValue = vals(i)
                        RaiseEvent CustomSummaryCalculate(Me, e)
                    Next
                    e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Finalize
                    RaiseEvent CustomSummaryCalculate(Me, e)
                    Return e.TotalValue
            End Select
            Return Nothing
        End Function

        ''' Footer summary of a column over the filtered rows.
        Friend Function ColumnSummaryText(c As GridColumn) As String
            Dim parts As New List(Of String)
            For Each s As GridColumnSummaryItem In c.Summary
                If s.SummaryType = DevExpress.Data.SummaryItemType.None Then Continue For
                Dim col = If(String.IsNullOrEmpty(s.FieldName), c, If(_columns.ColumnByFieldName(s.FieldName), c))
                Dim vals As New List(Of Object)
                For h = 0 To DataRowCount - 1
                    vals.Add(GetRowCellValue(h, col))
                Next
                Dim v = Summarize(s.SummaryType, vals, s, 0)
                s.SummaryValue = v
                parts.Add(If(String.IsNullOrEmpty(s.DisplayFormat), Convert.ToString(v), String.Format(s.DisplayFormat, v)))
            Next
            Return String.Join(" ", parts)
        End Function

        ' ---- values ----
        Private Function ItemOf(rowHandle As Integer, ByRef listIndex As Integer) As Object
            EnsureRows()
            listIndex = -1
            If rowHandle = GridControl.NewItemRowHandle Then
                If _newRow Is Nothing Then Return Nothing
                listIndex = _list.IndexOf(_newRow)
                Return _newRow
            End If
            If rowHandle < 0 OrElse rowHandle >= _rows.Count Then Return Nothing
            listIndex = _rows(rowHandle)
            Return _list(listIndex)
        End Function

        Friend Function ValueOf(item As Object, listIndex As Integer, c As GridColumn) As Object
            If item Is Nothing OrElse c Is Nothing Then Return Nothing
            If GetProperty(c.FieldName) Is Nothing Then
                Dim key = UnboundKey(item)
                Dim d As Dictionary(Of String, Object) = Nothing
                Dim v As Object = Nothing
                If _unbound.TryGetValue(key, d) Then d.TryGetValue(c.FieldName, v)
                If c.UnboundType <> DevExpress.Data.UnboundColumnType.Bound Then
                    Dim e As New CustomColumnDataEventArgs(c, listIndex, v, True, item)
                    RaiseEvent CustomUnboundColumnData(Me, e)
                    v = e.Value
                End If
                Return v
            End If
            Return GetProperty(c.FieldName).GetValue(item)
        End Function

        Private Shared Function UnboundKey(item As Object) As Object
            Dim drv = TryCast(item, DataRowView)
            Return If(drv IsNot Nothing, CObj(drv.Row), item)
        End Function

        Friend Function TextOf(item As Object, listIndex As Integer, c As GridColumn) As String
            Return DisplayTextOf(c, ValueOf(item, listIndex, c), GridControl.InvalidRowHandle)
        End Function

        Friend Function DisplayTextOf(c As GridColumn, v As Object, rowHandle As Integer) As String
            Dim txt As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                txt = ""
            ElseIf c.ColumnEdit IsNot Nothing AndAlso Not TypeOf c.ColumnEdit Is RepositoryItemCheckEdit Then
                txt = Convert.ToString(CObj(c.ColumnEdit).GetDisplayText(v))
            ElseIf c.DisplayFormat IsNot Nothing AndAlso c.DisplayFormat.FormatType <> FormatType.None AndAlso Not String.IsNullOrEmpty(c.DisplayFormat.FormatString) Then
                txt = FormatValue(v, c.DisplayFormat.FormatString)
            ElseIf TypeOf v Is DateTime Then
                Dim d = CDate(v)
                txt = If(d.TimeOfDay = TimeSpan.Zero, d.ToShortDateString(), d.ToString())
            ElseIf TypeOf v Is Byte() Then
                txt = ""
            Else
                txt = Convert.ToString(v)
            End If
            If Host IsNot Nothing OrElse rowHandle <> GridControl.InvalidRowHandle Then
                Dim e As New CustomColumnDisplayTextEventArgs(c, v, txt, If(rowHandle >= 0, GetDataSourceRowIndex(rowHandle), -1))
                RaiseEvent CustomColumnDisplayText(Me, e)
                txt = e.DisplayText
            End If
            Return txt
        End Function

        Friend Shared Function FormatValue(v As Object, fmt As String) As String
            Try
                If fmt.Contains("{") Then Return String.Format(fmt, v)
                Dim f = TryCast(v, IFormattable)
                If f IsNot Nothing Then Return f.ToString(fmt, Nothing)
            Catch
            End Try
            Return Convert.ToString(v)
        End Function

        Public Function GetRow(rowHandle As Integer) As Object
            Dim li As Integer
            Return ItemOf(rowHandle, li)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim drv = TryCast(GetRow(rowHandle), DataRowView)
            If drv IsNot Nothing Then Return drv.Row
            Return TryCast(GetRow(rowHandle), DataRow)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetDataSourceRowIndex(rowHandle As Integer) As Integer
            Dim li As Integer
            ItemOf(rowHandle, li)
            Return li
        End Function

        Public Function GetRowHandle(dataSourceIndex As Integer) As Integer
            EnsureRows()
            Dim h = _rows.IndexOf(dataSourceIndex)
            Return If(h < 0, GridControl.InvalidRowHandle, h)
        End Function

        Public Function GetVisibleIndex(rowHandle As Integer) As Integer
            Return HandleToDisplay(rowHandle)
        End Function

        Public Function GetVisibleRowHandle(visibleIndex As Integer) As Integer
            Return DisplayToHandle(visibleIndex)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If IsGroupRow(rowHandle) Then
                Dim g = Groups(-rowHandle - 1)
                Return If(g.Column Is column, g.Value, Nothing)
            End If
            Dim li As Integer
            Dim item = ItemOf(rowHandle, li)
            Return ValueOf(item, li, column)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim c = _columns.ColumnByFieldName(fieldName)
            If c IsNot Nothing Then Return GetRowCellValue(rowHandle, c)
            Dim li As Integer
            Dim item = ItemOf(rowHandle, li)
            Dim pd = GetProperty(fieldName)
            If item Is Nothing OrElse pd Is Nothing Then Return Nothing
            Return pd.GetValue(item)
        End Function

        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, fieldName)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            If column Is Nothing Then Return ""
            Return DisplayTextOf(column, GetRowCellValue(rowHandle, column), rowHandle)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Dim c = _columns.ColumnByFieldName(fieldName)
            If c Is Nothing Then Return Convert.ToString(GetRowCellValue(rowHandle, fieldName))
            Return GetRowCellDisplayText(rowHandle, c)
        End Function

        Public Function GetFocusedRowCellDisplayText(column As GridColumn) As String
            Return GetRowCellDisplayText(FocusedRowHandle, column)
        End Function

        Public Function GetFocusedRowCellDisplayText(fieldName As String) As String
            Return GetRowCellDisplayText(FocusedRowHandle, fieldName)
        End Function

        Public Function GetFocusedValue() As Object
            If Host IsNot Nothing AndAlso Host.ActiveEditor IsNot Nothing Then Return Host.ActiveEditor.EditValue
            Return GetRowCellValue(FocusedRowHandle, FocusedColumn)
        End Function

        Public Function GetFocusedDisplayText() As String
            Return GetRowCellDisplayText(FocusedRowHandle, FocusedColumn)
        End Function

        Public ReadOnly Property FocusedValue As Object
            Get
                Return GetFocusedValue()
            End Get
        End Property

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column Is Nothing Then Return
            Dim li As Integer
            Dim item = ItemOf(rowHandle, li)
            If item Is Nothing Then Return
            WriteValue(item, column.FieldName, column, value)
            OnCellValueChanged(rowHandle, column, value)
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim c = _columns.ColumnByFieldName(fieldName)
            If c IsNot Nothing Then
                SetRowCellValue(rowHandle, c, value)
                Return
            End If
            Dim li As Integer
            Dim item = ItemOf(rowHandle, li)
            If item IsNot Nothing Then WriteValue(item, fieldName, Nothing, value)
        End Sub

        Public Sub SetFocusedRowCellValue(column As GridColumn, value As Object)
            SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        Public Sub SetFocusedRowCellValue(fieldName As String, value As Object)
            SetRowCellValue(FocusedRowHandle, fieldName, value)
        End Sub

        Public Sub SetFocusedValue(value As Object)
            SetRowCellValue(FocusedRowHandle, FocusedColumn, value)
        End Sub

        Private Sub WriteValue(item As Object, field As String, c As GridColumn, value As Object)
            Dim pd = GetProperty(field)
            If pd Is Nothing Then
                Dim key = UnboundKey(item)
                If Not _unbound.ContainsKey(key) Then _unbound(key) = New Dictionary(Of String, Object)
                _unbound(key)(field) = value
                If c IsNot Nothing AndAlso c.UnboundType <> DevExpress.Data.UnboundColumnType.Bound Then
                    RaiseEvent CustomUnboundColumnData(Me, New CustomColumnDataEventArgs(c, _list.IndexOf(item), value, False, item))
                End If
                If Host IsNot Nothing Then Host.Invalidate()
                Return
            End If
            _changedField = pd.Name
            Dim drv = TryCast(item, DataRowView)
            If drv IsNot Nothing Then
                Dim dc = drv.Row.Table.Columns(pd.Name)
                Dim v = ConvertTo(value, dc.DataType)
                If drv.IsNew Then
                    drv(pd.Name) = v
                Else
                    drv.Row(dc) = v
                End If
            Else
                pd.SetValue(item, ConvertTo(value, If(Nullable.GetUnderlyingType(pd.PropertyType), pd.PropertyType)))
            End If
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub

        Friend Shared Function ConvertTo(value As Object, t As Type) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            If t Is Nothing OrElse t Is GetType(Object) OrElse t.IsInstanceOfType(value) Then Return value
            If TypeOf value Is String AndAlso CStr(value).Trim() = "" AndAlso t IsNot GetType(String) Then Return DBNull.Value
            Try
                If t Is GetType(Boolean) AndAlso TypeOf value Is String Then Return CBool(value)
                If t Is GetType(Guid) Then Return New Guid(value.ToString())
                Return Convert.ChangeType(value, t)
            Catch
                Return value
            End Try
        End Function

        ' ---- focus ----
        Public Property FocusedRowHandle As Integer
            Get
                EnsureRows()
                If _focused >= 0 AndAlso _focused >= _rows.Count Then _focused = If(_rows.Count > 0, _rows.Count - 1, GridControl.InvalidRowHandle)
                If _focused = GridControl.InvalidRowHandle AndAlso DisplayCount() > 0 AndAlso Not IsLookUpView Then _focused = FirstFocusableHandle()
                Return _focused
            End Get
            Set(value As Integer)
                EnsureRows()
                If value = GridControl.NewItemRowHandle AndAlso _newRow IsNot Nothing Then value = NewRowHandle()
                If Not IsValidRowHandle(value) Then
                    If value >= 0 AndAlso _rows.Count > 0 Then value = _rows.Count - 1 Else If value <> GridControl.InvalidRowHandle Then Return
                End If
                SetFocused(value, True)
            End Set
        End Property

        Friend Sub SetFocused(value As Integer, moveHost As Boolean)
            Dim old = _focused
            If old = value Then
                If moveHost AndAlso Host IsNot Nothing Then Host.ShowFocus()
                Return
            End If
            If _rejecting Then Return
            If Host IsNot Nothing Then Host.CloseEditorInternal(True)
            ' a row edited by the user is validated before the focus leaves it
            If ModifiedRow = old AndAlso IsDataRow(old) AndAlso Not ValidateFocusedRow() Then
                ModifiedRow = old
                If Host IsNot Nothing AndAlso Host.IsHandleCreated Then
                    _rejecting = True
                    Host.BeginInvoke(New MethodInvoker(Sub()
                                                           _rejecting = False
                                                           Host?.ShowFocus()
                                                       End Sub))
                End If
                Return
            End If
            CommitNewRow()
            _focused = value
            ' (rows ticked in a check-box column stay ticked as the focus moves)
            If Not OptionsSelection.MultiSelect OrElse (moveHost AndAlso OptionsSelection.MultiSelectMode <> GridMultiSelectMode.CheckBoxRowSelect) Then
                _selRows.Clear()
                _selCells.Clear()
                If OptionsSelection.MultiSelect AndAlso IsValidRowHandle(value) Then
                    _selRows.Add(value)
                    If OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect AndAlso FocusedColumn IsNot Nothing Then _selCells(value) = New List(Of GridColumn) From {FocusedColumn}
                End If
            End If
            If moveHost AndAlso Host IsNot Nothing Then
                Host.ShowFocus()
                Host.PushSelection()
            End If
            OnFocusedRowChanged(old, value)
        End Sub

        Protected Overridable Sub OnFocusedRowChanged(prev As Integer, focused As Integer)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, focused))
        End Sub

        Public Property FocusedColumn As GridColumn
            Get
                If _focusedColumn Is Nothing OrElse Not _focusedColumn.Visible Then
                    Dim v = GetVisibleColumns()
                    If _focusedColumn Is Nothing OrElse v.Count > 0 Then _focusedColumn = v.FirstOrDefault()
                End If
                Return _focusedColumn
            End Get
            Set(value As GridColumn)
                If value Is _focusedColumn Then Return
                Dim old = _focusedColumn
                _focusedColumn = value
                If Host IsNot Nothing Then Host.ShowFocus()
                RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(old, value))
            End Set
        End Property

        Friend Sub SetFocusedColumnFromHost(c As GridColumn)
            If c Is _focusedColumn Then Return
            Dim old = _focusedColumn
            _focusedColumn = c
            RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(old, c))
        End Sub

        Public Property TopRowIndex As Integer
            Get
                If Host IsNot Nothing Then Return Host.TopRowIndex
                Return 0
            End Get
            Set(value As Integer)
                If Host IsNot Nothing Then Host.TopRowIndex = value
            End Set
        End Property

        Public Sub MoveFirst()
            If DisplayCount() > 0 Then FocusedRowHandle = DisplayToHandle(0)
        End Sub

        Public Sub MoveLast()
            If DisplayCount() > 0 Then FocusedRowHandle = DisplayToHandle(DisplayCount() - 1)
        End Sub

        Public Sub MoveNext()
            MoveBy(1)
        End Sub

        Public Sub MovePrev()
            MoveBy(-1)
        End Sub

        Public Sub MoveBy(delta As Integer)
            Dim i = HandleToDisplay(FocusedRowHandle) + delta
            i = Math.Max(0, Math.Min(DisplayCount() - 1, i))
            If i >= 0 Then FocusedRowHandle = DisplayToHandle(i)
        End Sub

        Public ReadOnly Property IsFirstRow As Boolean
            Get
                Return HandleToDisplay(FocusedRowHandle) <= 0
            End Get
        End Property

        Public ReadOnly Property IsLastRow As Boolean
            Get
                Return HandleToDisplay(FocusedRowHandle) >= DisplayCount() - 1
            End Get
        End Property

        Public Sub MakeRowVisible(rowHandle As Integer)
            If Host IsNot Nothing Then Host.MakeVisible(HandleToDisplay(rowHandle))
        End Sub

        ''' <summary>
        ''' The invalidate argument is ignored here; in DevExpress, True also repaints the row.
        ''' </summary>
        Public Sub MakeRowVisible(rowHandle As Integer, invalidate As Boolean)
            MakeRowVisible(rowHandle)
        End Sub

        ' ---- selection ----
        Public Sub SelectRow(rowHandle As Integer)
            If Not IsValidRowHandle(rowHandle) Then Return
            If Not OptionsSelection.MultiSelect Then
                FocusedRowHandle = rowHandle
                Return
            End If
            If OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect Then
                _selCells(rowHandle) = GetVisibleColumns()
            End If
            _selRows.Add(rowHandle)
            SelectionChangedInternal(CollectionChangeAction.Add, rowHandle)
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            _selRows.Remove(rowHandle)
            _selCells.Remove(rowHandle)
            SelectionChangedInternal(CollectionChangeAction.Remove, rowHandle)
        End Sub

        Public Sub SelectRange(startRowHandle As Integer, endRowHandle As Integer)
            Dim a = HandleToDisplay(startRowHandle), b = HandleToDisplay(endRowHandle)
            For i = Math.Min(a, b) To Math.Max(a, b)
                If i >= 0 Then
                    Dim h = DisplayToHandle(i)
                    _selRows.Add(h)
                    If OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect Then _selCells(h) = GetVisibleColumns()
                End If
            Next
            SelectionChangedInternal(CollectionChangeAction.Refresh, GridControl.InvalidRowHandle)
        End Sub

        Public Sub SelectAll()
            SelectRange(DisplayToHandle(0), DisplayToHandle(DisplayCount() - 1))
        End Sub

        Public Sub ClearSelection()
            ' nothing selected: no change, no event
            If _selRows.Count = 0 AndAlso _selCells.Count = 0 Then Return
            _selRows.Clear()
            _selCells.Clear()
            SelectionChangedInternal(CollectionChangeAction.Refresh, GridControl.InvalidRowHandle)
        End Sub

        Public Sub SelectCell(rowHandle As Integer, column As GridColumn)
            If Not _selCells.ContainsKey(rowHandle) Then _selCells(rowHandle) = New List(Of GridColumn)
            If Not _selCells(rowHandle).Contains(column) Then _selCells(rowHandle).Add(column)
            _selRows.Add(rowHandle)
            SelectionChangedInternal(CollectionChangeAction.Add, rowHandle)
        End Sub

        Public Sub SelectCell(cell As GridCell)
            SelectCell(cell.RowHandle, cell.Column)
        End Sub

        Public Sub UnselectCell(rowHandle As Integer, column As GridColumn)
            If _selCells.ContainsKey(rowHandle) Then
                _selCells(rowHandle).Remove(column)
                If _selCells(rowHandle).Count = 0 Then _selCells.Remove(rowHandle) : _selRows.Remove(rowHandle)
            End If
            SelectionChangedInternal(CollectionChangeAction.Remove, rowHandle)
        End Sub

        Public Function IsRowSelected(rowHandle As Integer) As Boolean
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Public Function IsCellSelected(rowHandle As Integer, column As GridColumn) As Boolean
            Return GetSelectedCells(rowHandle).Contains(column)
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        ''' Handles of the selected rows in display order; without multi-select, the focused row.
        Public Function GetSelectedRows() As Integer()
            If Not OptionsSelection.MultiSelect Then
                Dim f = FocusedRowHandle
                Return If(IsValidRowHandle(f), {f}, New Integer() {})
            End If
            Return _selRows.Where(Function(h) IsValidRowHandle(h)).OrderBy(Function(h) HandleToDisplay(h)).ToArray()
        End Function

        Public Function GetSelectedCells(rowHandle As Integer) As GridColumn()
            If Not OptionsSelection.MultiSelect OrElse OptionsSelection.MultiSelectMode <> GridMultiSelectMode.CellSelect Then
                If GetSelectedRows().Contains(rowHandle) Then Return GetVisibleColumns().ToArray()
                Return New GridColumn() {}
            End If
            Dim l As List(Of GridColumn) = Nothing
            If _selCells.TryGetValue(rowHandle, l) Then Return l.OrderBy(Function(c) GetVisibleColumns().IndexOf(c)).ToArray()
            Return New GridColumn() {}
        End Function

        Public Function GetSelectedCells() As GridCell()
            Dim r As New List(Of GridCell)
            For Each h In GetSelectedRows()
                For Each c In GetSelectedCells(h)
                    r.Add(New GridCell(h, c))
                Next
            Next
            Return r.ToArray()
        End Function

        Friend Sub SetSelectionFromHost(rows As IEnumerable(Of Integer), cells As Dictionary(Of Integer, List(Of GridColumn)))
            _selRows.Clear()
            _selCells.Clear()
            For Each h In rows
                _selRows.Add(h)
            Next
            If cells IsNot Nothing Then
                For Each kv In cells
                    _selCells(kv.Key) = kv.Value
                Next
            End If
        End Sub

        Friend Function SelectedRowSet() As HashSet(Of Integer)
            Return _selRows
        End Function

        Friend Function SelectedCellMap() As Dictionary(Of Integer, List(Of GridColumn))
            Return _selCells
        End Function

        Friend Sub SelectionChangedInternal(action As CollectionChangeAction, rowHandle As Integer)
            If Host IsNot Nothing Then Host.PushSelection()
            RaiseSelectionChanged(action, rowHandle)
        End Sub

        Friend Sub RaiseSelectionChanged(action As CollectionChangeAction, rowHandle As Integer)
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs(action, rowHandle))
        End Sub

        ' ---- editing ----
        Public ReadOnly Property ActiveEditor As DevExpress.XtraEditors.BaseEdit
            Get
                Return If(Host Is Nothing, Nothing, Host.ActiveEditor)
            End Get
        End Property

        Public Property EditingValue As Object
            Get
                Return If(ActiveEditor Is Nothing, Nothing, ActiveEditor.EditValue)
            End Get
            Set(value As Object)
                If ActiveEditor IsNot Nothing Then ActiveEditor.EditValue = value
            End Set
        End Property

        Public ReadOnly Property IsEditing As Boolean
            Get
                Return Host IsNot Nothing AndAlso Host.IsEditingCell
            End Get
        End Property

        Public ReadOnly Property Editable As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property

        Public Sub ShowEditor()
            If Host IsNot Nothing Then Host.BeginEditFocused()
        End Sub

        Public Sub HideEditor()
            If Host IsNot Nothing Then Host.CloseEditorInternal(False)
        End Sub

        Public Sub CloseEditor()
            If Host IsNot Nothing Then Host.CloseEditorInternal(True)
        End Sub

        ''' <summary>
        ''' This returns True whatever PostEditorInternal does; DevExpress's PostEditor returns
        ''' False when the editor's value could not be saved to the cell.
        ''' </summary>
        Public Function PostEditor() As Boolean
            If Host IsNot Nothing Then Host.PostEditorInternal()
            Return True
        End Function

        Public Function UpdateCurrentRow() As Boolean
            CloseEditor()
            Return ValidateFocusedRow() AndAlso CommitNewRow()
        End Function

        ''' <summary>
        ''' Only a row being added is cancelled here, and edits already written to an existing row
        ''' stay; DevExpress also discards the changes made to the focused row.
        ''' </summary>
        Public Sub CancelUpdateCurrentRow()
            HideEditor()
            Dim drv = TryCast(_newRow, DataRowView)
            If drv IsNot Nothing Then drv.CancelEdit()
            _newRow = Nothing
        End Sub

        Friend ModifiedRow As Integer = GridControl.InvalidRowHandle
        Private _rejecting As Boolean

        Friend Function ValidateFocusedRow() As Boolean
            Dim h = FocusedRowHandle
            ModifiedRow = GridControl.InvalidRowHandle
            If Not IsDataRow(h) Then Return True
            Dim e As New ValidateRowEventArgs(h, GetRow(h))
            RaiseEvent ValidateRow(Me, e)
            If Not e.Valid AndAlso Not String.IsNullOrEmpty(e.ErrorText) Then MessageBox.Show(e.ErrorText)
            Return e.Valid
        End Function

        Private Function CommitNewRow() As Boolean
            If _newRow Is Nothing Then Return True
            Dim n = _newRow
            _newRow = Nothing
            Try
                Dim ie = TryCast(n, IEditableObject)
                If ie IsNot Nothing Then ie.EndEdit()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return False
            End Try
            Return True
        End Function

        Public Sub AddNewRow()
            If _list Is Nothing Then Return
            CloseEditor()
            CommitNewRow()
            Dim bl = TryCast(_list, IBindingList)
            Dim item As Object
            If bl IsNot Nothing AndAlso bl.AllowNew Then
                item = bl.AddNew()
            Else
                Dim t = ListBindingHelper.GetListItemType(_list)
                item = Activator.CreateInstance(t)
                _list.Add(item)
            End If
            _dirty = True
            EnsureRows()
            Dim li = _list.IndexOf(item)
            Dim h = If(li < 0, GridControl.InvalidRowHandle, _rows.IndexOf(li))
            If Host IsNot Nothing Then Host.SyncRows()
            SetFocused(h, True)
            _newRow = item
            RaiseEvent InitNewRow(Me, New InitNewRowEventArgs(h))
            ' the caller fills the new row now; it is added to the data source once that code is done
            If Host IsNot Nothing AndAlso Host.IsHandleCreated Then
                Host.BeginInvoke(New MethodInvoker(Sub()
                                                       If _newRow Is item Then CommitNewRow()
                                                   End Sub))
            End If
        End Sub

        Public Sub DeleteRow(rowHandle As Integer)
            Dim li As Integer
            Dim item = ItemOf(rowHandle, li)
            If item Is Nothing Then Return
            If item Is _newRow Then _newRow = Nothing
            Dim drv = TryCast(item, DataRowView)
            If drv IsNot Nothing Then
                drv.Delete()
            Else
                _list.RemoveAt(li)
            End If
            _dirty = True
            RowsChanged()
        End Sub

        Public Sub DeleteSelectedRows()
            CloseEditor()
            Dim items = GetSelectedRows().Where(Function(h) IsDataRow(h)).Select(Function(h) GetRow(h)).ToList()
            For Each item In items
                Dim drv = TryCast(item, DataRowView)
                If drv IsNot Nothing Then drv.Delete() Else _list.Remove(item)
            Next
            _selRows.Clear()
            _selCells.Clear()
            _dirty = True
            RowsChanged()
        End Sub

        ' ---- refresh ----
        Public Sub RefreshData()
            _dirty = True
            RowsChanged()
        End Sub

        ''' <summary>
        ''' Each of these refresh and invalidate methods repaints the whole grid control and never
        ''' reads its row or column argument; DevExpress repaints only the given row or cell.
        ''' </summary>
        Public Sub RefreshRow(rowHandle As Integer)
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub

        Public Sub RefreshRowCell(rowHandle As Integer, column As GridColumn)
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub

        Public Sub InvalidateRow(rowHandle As Integer)
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub

        Public Sub InvalidateRowCell(rowHandle As Integer, column As GridColumn)
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub

        Public Sub InvalidateRows()
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub

        Friend Sub RowsChanged()
            If _updateLock > 0 Then Return
            Dim old = _focused
            EnsureRows()
            If _focused >= _rows.Count OrElse (_focused < 0 AndAlso _focused <> GridControl.InvalidRowHandle AndAlso Not IsGroupRow(_focused)) Then
                _focused = If(DisplayCount() > 0, DisplayToHandle(Math.Min(DisplayCount() - 1, Math.Max(0, HandleToDisplay(_rows.Count - 1)))), GridControl.InvalidRowHandle)
            ElseIf _focused = GridControl.InvalidRowHandle AndAlso DisplayCount() > 0 AndAlso Not IsLookUpView Then
                _focused = FirstFocusableHandle()
            End If
            If Host IsNot Nothing Then Host.SyncRows()
            If old <> _focused Then OnFocusedRowChanged(old, _focused)
        End Sub

        Public Overrides Sub LayoutChanged()
            If Initializing OrElse _updateLock > 0 Then Return
            If Host IsNot Nothing Then Host.PostLayout()
        End Sub

        Friend Sub SortChanged()
            If Initializing Then
                _dirty = True
                Return
            End If
            _dirty = True
            RowsChanged()
            LayoutChanged()
            RaiseEvent EndSorting(Me, EventArgs.Empty)
            If GroupCount > 0 Then RaiseEvent EndGrouping(Me, EventArgs.Empty)
        End Sub

        Friend Sub FilterChanged()
            _dirty = True
            RowsChanged()
            RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginUpdate()
            _updateLock += 1
        End Sub

        Public Sub EndUpdate()
            _updateLock = Math.Max(0, _updateLock - 1)
            If _updateLock = 0 Then
                _dirty = True
                RowsChanged()
                LayoutChanged()
            End If
        End Sub

        Public Sub BeginDataUpdate()
            BeginUpdate()
        End Sub

        Public Sub EndDataUpdate()
            EndUpdate()
        End Sub

        Public Sub BeginSort()
            BeginUpdate()
        End Sub

        Public Sub EndSort()
            EndUpdate()
        End Sub

        ''' <summary>
        ''' BeginSelection and EndSelection do nothing here, so SelectionChanged is raised for every
        ''' SelectRow, SelectRange or similar call made between them; in DevExpress those changes
        ''' are held until EndSelection, which then raises one notification.
        ''' </summary>
        Public Sub BeginSelection()
        End Sub

        Public Sub EndSelection()
        End Sub

        Public Overrides Sub EndInit()
            Initializing = False
            _columns.NormalizeVisibleIndexes()
            _dirty = True
            If Host IsNot Nothing Then Host.SyncAll()
        End Sub

        ''' Saves the columns' visibility, order, width, sorting and grouping.
        Public Overrides Sub SaveLayoutToXml(path As String)
            Dim root As New XElement("Layout")
            For Each c In _columns
                root.Add(New XElement("Column", New XAttribute("Name", c.Name), New XAttribute("FieldName", c.FieldName),
                                      New XAttribute("VisibleIndex", c.VisibleIndex), New XAttribute("Width", c.Width),
                                      New XAttribute("SortOrder", CInt(c.SortOrder)), New XAttribute("SortIndex", _sortInfo.IndexOf(c))))
            Next
            root.Add(New XAttribute("GroupCount", GroupCount))
            root.Save(path)
        End Sub

        ''' <summary>
        ''' Only the Column elements and the GroupCount attribute that SaveLayoutToXml writes here
        ''' are read; a layout file saved by DevExpress has another structure, so its column
        ''' settings are not applied.
        ''' </summary>
        Public Overrides Sub RestoreLayoutFromXml(path As String)
            Dim root = XElement.Load(path)
            BeginUpdate()
            Try
                Dim sorts As New List(Of KeyValuePair(Of Integer, GridColumnSortInfo))
                For Each x In root.Elements("Column")
                    Dim c = If(_columns.ColumnByName(CStr(x.@Name)), _columns.ColumnByFieldName(CStr(x.@FieldName)))
                    If c Is Nothing Then Continue For
                    c.SetWidthSilently(CInt(x.@Width))
                    c.RawVisibleIndex = CInt(x.@VisibleIndex)
                    If CInt(x.@SortIndex) >= 0 Then sorts.Add(New KeyValuePair(Of Integer, GridColumnSortInfo)(CInt(x.@SortIndex), New GridColumnSortInfo(c, CType(CInt(x.@SortOrder), DevExpress.Data.ColumnSortOrder))))
                Next
                _columns.NormalizeVisibleIndexes()
                _sortInfo.ClearAndAddRange(sorts.OrderBy(Function(k) k.Key).Select(Function(k) k.Value).ToArray(), CInt(If(root.@GroupCount, "0")))
            Finally
                EndUpdate()
            End Try
        End Sub

        ' ---- sort, group ----
        Public Sub ClearSorting()
            Dim keep = _sortInfo.Take(GroupCount).ToList()
            _sortInfo.ClearAndAddRange(keep.ToArray(), keep.Count)
        End Sub

        Public Sub ClearGrouping()
            _groupCount = 0
            SortChanged()
        End Sub

        ' ---- filter ----
        Public ReadOnly Property ActiveFilter As ViewFilter
            Get
                Return _activeFilter
            End Get
        End Property

        ''' <summary>
        ''' False turns off only the expression set through ActiveFilterString (see
        ''' FilterByExpression); column FilterText filters and the find text still hide rows. In
        ''' DevExpress, False turns off the whole active filter, column filters included.
        ''' </summary>
        Public Property ActiveFilterEnabled As Boolean = True

        Public Property ActiveFilterString As String
            Get
                Dim parts As New List(Of String)
                If Not String.IsNullOrEmpty(_filterString) Then parts.Add(_filterString)
                For Each c In _columns
                    If Not String.IsNullOrEmpty(c.FilterText) Then parts.Add(ColumnFilterCriteria(c))
                Next
                If parts.Count = 1 Then Return parts(0)
                Return String.Join(" And ", parts.Select(Function(p) "(" & p & ")"))
            End Get
            Set(value As String)
                _filterString = If(value, "")
                For Each c In _columns
                    c.SetFilterText("")
                Next
                FilterChanged()
            End Set
        End Property

        Public Property ActiveFilterCriteria As DevExpress.Data.Filtering.CriteriaOperator
            Get
                Dim s = ActiveFilterString
                If String.IsNullOrEmpty(s) Then Return Nothing
                Return New DevExpress.Data.Filtering.CriteriaOperator(ToRowFilter(s))
            End Get
            Set(value As DevExpress.Data.Filtering.CriteriaOperator)
                ActiveFilterString = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Public Sub ClearColumnsFilter()
            ActiveFilterString = ""
        End Sub

        Public Property FindFilterText As String
            Get
                Return _findText
            End Get
            Set(value As String)
                ApplyFindFilter(value)
            End Set
        End Property

        ''' Keeps the rows in which a visible column's text contains the given text.
        Public Sub ApplyFindFilter(text As String)
            ' The whole text is matched as one case-insensitive substring of any visible column's
            ' display text; the DevExpress find panel treats words separated by spaces as separate
            ' search terms.
            _findText = If(text, "")
            FilterChanged()
        End Sub

        Friend Function ColumnFilterCount() As Integer
            Return _columns.Where(Function(c) Not String.IsNullOrEmpty(c.FilterText)).Count()
        End Function

        Private Function ColumnFilterCriteria(c As GridColumn) As String
            Dim t = GetColumnType(c)
            Dim txt = c.FilterText.Replace("'", "''")
            If t Is GetType(String) OrElse t Is GetType(Object) Then Return "Contains([" & c.FieldName & "], '" & txt & "')"
            Return "[" & c.FieldName & "] = '" & txt & "'"
        End Function

        Private Function MatchesColumnFilter(item As Object, listIndex As Integer, c As GridColumn) As Boolean
            Dim t = GetColumnType(c)
            Dim v = ValueOf(item, listIndex, c)
            If t Is GetType(String) OrElse t Is GetType(Object) Then
                Return TextOf(item, listIndex, c).IndexOf(c.FilterText, StringComparison.CurrentCultureIgnoreCase) >= 0 OrElse
                    Convert.ToString(v).IndexOf(c.FilterText, StringComparison.CurrentCultureIgnoreCase) >= 0
            End If
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            Dim fv = ConvertTo(c.FilterText, t)
            If TypeOf fv Is DBNull Then Return True
            Return CompareValues(v, fv) = 0 OrElse TextOf(item, listIndex, c).StartsWith(c.FilterText, StringComparison.CurrentCultureIgnoreCase)
        End Function

        ''' Rows of the underlying table that the filter expression keeps (Nothing: no expression).
        Private Function FilterByExpression() As HashSet(Of DataRow)
            ' The expression hides rows only when the data source is a DataView with a table. For
            ' any other list, or when DataView rejects the translated expression, every row is
            ' kept; DevExpress applies its filter criteria to any kind of list.
            If String.IsNullOrEmpty(_filterString) OrElse Not ActiveFilterEnabled Then Return Nothing
            Dim dv = TryCast(_list, DataView)
            If dv Is Nothing OrElse dv.Table Is Nothing Then Return Nothing
            Try
                Dim f = New DataView(dv.Table, ToRowFilter(_filterString), "", dv.RowStateFilter)
                Return New HashSet(Of DataRow)(f.Cast(Of DataRowView)().Select(Function(r) r.Row))
            Catch
                Return Nothing
            End Try
        End Function

        ''' Turns the criteria language's functions into DataView filter syntax.
        Friend Shared Function ToRowFilter(s As String) As String
            Dim r = s
            r = System.Text.RegularExpressions.Regex.Replace(r, "Contains\(\s*(\[[^\]]+\])\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '%$2%'", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            r = System.Text.RegularExpressions.Regex.Replace(r, "StartsWith\(\s*(\[[^\]]+\])\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '$2%'", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            r = System.Text.RegularExpressions.Regex.Replace(r, "EndsWith\(\s*(\[[^\]]+\])\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '%$2'", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            r = System.Text.RegularExpressions.Regex.Replace(r, "IsNullOrEmpty\(\s*(\[[^\]]+\])\s*\)", "($1 IS NULL OR $1 = '')", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            r = System.Text.RegularExpressions.Regex.Replace(r, "IsNull\(\s*(\[[^\]]+\])\s*\)", "$1 IS NULL", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Return r
        End Function

        ' ---- layout helpers ----
        Public Sub BestFitColumns()
            If Host IsNot Nothing Then Host.BestFit(Nothing)
        End Sub

        Public Sub BestFitColumns(visibleRowsOnly As Boolean)
            BestFitColumns()
        End Sub

        Public Function GetColumnByFieldName(fieldName As String) As GridColumn
            Return _columns.ColumnByFieldName(fieldName)
        End Function

        Public Sub CopyToClipboard()
            Dim sb As New System.Text.StringBuilder()
            For Each h In GetSelectedRows()
                sb.AppendLine(String.Join(vbTab, GetSelectedCells(h).Select(Function(c) GetRowCellDisplayText(h, c))))
            Next
            If sb.Length > 0 Then Clipboard.SetText(sb.ToString())
        End Sub

        ''' Hit information for a point in the grid control's client coordinates.
        Public Function CalcHitInfo(pt As Point) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Dim hi As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo() With {.HitPoint = pt, .View = Me}
            If Host IsNot Nothing Then Host.FillHitInfo(hi, pt)
            Return hi
        End Function

        Public Function CalcHitInfo(x As Integer, y As Integer) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        ' ---- export and print: visible columns and rows ----
        Friend Function ExportTable() As DataTable
            Dim t As New DataTable("Grid")
            Dim cols = GetVisibleColumns()
            For Each c In cols
                ' columns may share a caption: the name is made unique, the caption kept
                Dim nm = c.GetCaption(), n = 1
                While t.Columns.Contains(nm)
                    nm = c.GetCaption() & n : n += 1
                End While
                t.Columns.Add(nm, GetType(Object)).Caption = c.GetCaption()
            Next
            For h = 0 To DataRowCount - 1
                t.Rows.Add(cols.Select(Function(c)
                                           Dim v = GetRowCellValue(h, c)
                                           If c.ColumnEdit IsNot Nothing OrElse (c.DisplayFormat IsNot Nothing AndAlso c.DisplayFormat.FormatType = FormatType.Custom) Then Return CObj(GetRowCellDisplayText(h, c))
                                           Return v
                                       End Function).ToArray())
            Next
            Return t
        End Function

        Public Sub ExportToXlsx(filePath As String)
            Using fs As New FileStream(filePath, FileMode.Create, FileAccess.Write)
                ExportToXlsx(fs)
            End Using
        End Sub

        ''' <summary>
        ''' The options argument is ignored in both overloads that take it; DevExpress applies the
        ''' export options passed in.
        ''' </summary>
        Public Sub ExportToXlsx(filePath As String, options As Object)
            ExportToXlsx(filePath)
        End Sub

        Public Sub ExportToXlsx(stream As Stream, options As Object)
            ExportToXlsx(stream)
        End Sub

        Public Sub ExportToXlsx(stream As Stream)
            Dim t = ExportTable()
            Using p As New OfficeOpenXml.ExcelPackage()
                Dim ws = p.Workbook.Worksheets.Add(If(String.IsNullOrEmpty(Name), "Sheet1", Name))
                Dim cols = GetVisibleColumns()
                For j = 0 To t.Columns.Count - 1
                    ws.Cells(1, j + 1).Value = t.Columns(j).Caption
                    ws.Cells(1, j + 1).Style.Font.Bold = True
                Next
                For i = 0 To t.Rows.Count - 1
                    For j = 0 To t.Columns.Count - 1
                        Dim v = t.Rows(i)(j)
                        Dim cell = ws.Cells(i + 2, j + 1)
                        cell.Value = If(TypeOf v Is DBNull, Nothing, v)
                        If TypeOf v Is DateTime Then cell.Style.Numberformat.Format = "dd/MM/yyyy"
                        Dim df = cols(j).DisplayFormat
                        If df IsNot Nothing AndAlso df.FormatType = FormatType.Numeric AndAlso Not String.IsNullOrEmpty(df.FormatString) AndAlso Not df.FormatString.Contains("{") Then
                            If df.FormatString.StartsWith("n", StringComparison.OrdinalIgnoreCase) Then cell.Style.Numberformat.Format = "#,##0" & If(df.FormatString.Length > 1 AndAlso Val(df.FormatString.Substring(1)) > 0, "." & New String("0"c, CInt(Val(df.FormatString.Substring(1)))), "")
                        End If
                    Next
                Next
                If t.Columns.Count > 0 Then
                    ws.Cells(1, 1, Math.Max(1, t.Rows.Count + 1), t.Columns.Count).Style.Border.Top.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                    ws.Cells(1, 1, Math.Max(1, t.Rows.Count + 1), t.Columns.Count).AutoFitColumns()
                End If
                p.SaveAs(stream)
            End Using
        End Sub

        ''' <summary>
        ''' All three ExportToXls overloads write the same XLSX (Office Open XML) content as
        ''' ExportToXlsx, whatever the file name, and ignore any options; DevExpress writes the
        ''' older binary XLS format.
        ''' </summary>
        Public Sub ExportToXls(filePath As String)
            ExportToXlsx(filePath)
        End Sub

        Public Sub ExportToXls(filePath As String, options As Object)
            ExportToXlsx(filePath)
        End Sub

        Public Sub ExportToXls(stream As Stream, options As Object)
            ExportToXlsx(stream)
        End Sub

        Public Sub ExportToPdf(filePath As String)
            Dim link = MakeLink()
            link.ExportToPdf(filePath)
        End Sub

        Public Sub ShowPrintPreview()
            MakeLink().ShowPreview()
        End Sub

        ''' <summary>
        ''' This shows the same preview as ShowPrintPreview; DevExpress opens a preview window with
        ''' a ribbon toolbar.
        ''' </summary>
        Public Sub ShowRibbonPrintPreview()
            ShowPrintPreview()
        End Sub

        Public Sub Print()
            MakeLink().Print()
        End Sub

        Private Function MakeLink() As GridPrintDocument
            Return New GridPrintDocument(Me)
        End Function

        ' ---- events ----
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedColumnChanged As FocusedColumnChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CellValueChanging As CellValueChangedEventHandler
        Public Event ShowingEditor As CancelEventHandler
        Public Event ShownEditor As EventHandler
        Public Event HiddenEditor As EventHandler
        Public Event ValidateRow As ValidateRowEventHandler
        Public Event ValidatingEditor As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event CustomUnboundColumnData As CustomColumnDataEventHandler
        Public Event SelectionChanged As DevExpress.Data.SelectionChangedEventHandler
        Public Event ColumnFilterChanged As EventHandler
        Public Event EndSorting As EventHandler
        Public Event EndGrouping As EventHandler
        Public Event GroupRowCollapsing As RowAllowEventHandler
        Public Event GroupRowExpanding As RowAllowEventHandler
        Public Event InitNewRow As InitNewRowEventHandler
        Public Event CustomSummaryCalculate As DevExpress.Data.CustomSummaryEventHandler
        Public Event RowCellClick As RowCellClickEventHandler
        Public Event RowClick As RowClickEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event RowStyle As RowStyleEventHandler
        Public Event CustomDrawCell As RowCellCustomDrawEventHandler
        Public Event CustomDrawColumnHeader As ColumnHeaderCustomDrawEventHandler
        Public Event CustomDrawRowIndicator As RowIndicatorCustomDrawEventHandler
        Public Event CellMerge As CellMergeEventHandler
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event ColumnWidthChanged As ColumnEventHandler
        Public Event TopRowChanged As EventHandler

        Friend Sub OnCellValueChanged(rowHandle As Integer, c As GridColumn, value As Object)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, c, value))
        End Sub

        Friend Sub OnCellValueChanging(rowHandle As Integer, c As GridColumn, value As Object)
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(rowHandle, c, value))
        End Sub

        Friend Function OnShowingEditor() As Boolean
            Dim e As New CancelEventArgs()
            RaiseEvent ShowingEditor(Me, e)
            Return Not e.Cancel
        End Function

        Friend Sub OnShownEditor()
            RaiseEvent ShownEditor(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnHiddenEditor()
            RaiseEvent HiddenEditor(Me, EventArgs.Empty)
        End Sub

        Friend Function OnValidatingEditor(value As Object, ByRef result As Object) As Boolean
            Dim e As New DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs(value)
            RaiseEvent ValidatingEditor(Me, e)
            result = e.Value
            If Not e.Valid AndAlso Not String.IsNullOrEmpty(e.ErrorText) Then MessageBox.Show(e.ErrorText)
            Return e.Valid
        End Function

        Friend Function OnCustomRowCellEdit(rowHandle As Integer, c As GridColumn, item As RepositoryItem) As RepositoryItem
            Dim e As New CustomRowCellEditEventArgs(rowHandle, c, item)
            RaiseEvent CustomRowCellEdit(Me, e)
            Return e.RepositoryItem
        End Function

        Friend Sub OnRowCellClick(e As RowCellClickEventArgs)
            RaiseEvent RowCellClick(Me, e)
        End Sub

        Friend Sub OnRowClick(e As RowClickEventArgs)
            RaiseEvent RowClick(Me, e)
        End Sub

        Friend Sub OnRowCellStyle(e As RowCellStyleEventArgs)
            RaiseEvent RowCellStyle(Me, e)
        End Sub

        Friend Sub OnRowStyle(e As RowStyleEventArgs)
            RaiseEvent RowStyle(Me, e)
        End Sub

        Friend ReadOnly Property HasCustomDrawCell As Boolean
            Get
                Return CustomDrawCellEvent IsNot Nothing
            End Get
        End Property

        Friend Sub OnCustomDrawCell(e As RowCellCustomDrawEventArgs)
            RaiseEvent CustomDrawCell(Me, e)
        End Sub

        Friend Sub OnCustomDrawColumnHeader(e As ColumnHeaderCustomDrawEventArgs)
            RaiseEvent CustomDrawColumnHeader(Me, e)
        End Sub

        Friend Sub OnCustomDrawRowIndicator(e As RowIndicatorCustomDrawEventArgs)
            RaiseEvent CustomDrawRowIndicator(Me, e)
        End Sub

        Friend Function OnCellMerge(e As CellMergeEventArgs) As CellMergeEventArgs
            RaiseEvent CellMerge(Me, e)
            Return e
        End Function

        Friend Sub OnPopupMenuShowing(e As PopupMenuShowingEventArgs)
            RaiseEvent PopupMenuShowing(Me, e)
        End Sub

        Friend Sub OnColumnWidthChanged(c As GridColumn)
            RaiseEvent ColumnWidthChanged(Me, New ColumnEventArgs(c))
        End Sub

        Friend Sub OnTopRowChanged()
            RaiseEvent TopRowChanged(Me, EventArgs.Empty)
        End Sub

        Friend Overrides Sub AttachHost(h As GridHost)
            Host = h
            h.SetView(Me)
        End Sub

        Friend Overrides Sub DetachHost()
            If Host IsNot Nothing Then Host.SetView(Nothing)
            Host = Nothing
        End Sub
    End Class

    ''' The view's active filter (ActiveFilter.Expression).
    Public Class ViewFilter
        Private ReadOnly _view As ColumnView

        Friend Sub New(v As ColumnView)
            _view = v
        End Sub

        Public ReadOnly Property Expression As String
            Get
                Return _view.ActiveFilterString
            End Get
        End Property


        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return String.IsNullOrEmpty(Expression)
            End Get
        End Property

        ''' <summary>
        ''' Count is 0 or 1 here, whatever the number of filtered columns; the DevExpress ViewFilter
        ''' counts its column filters one by one.
        ''' </summary>
        Public ReadOnly Property Count As Integer
            Get
                Return If(IsEmpty, 0, 1)
            End Get
        End Property

        Public Sub Clear()
            _view.ActiveFilterString = ""
        End Sub

        Public Overrides Function ToString() As String
            Return Expression
        End Function
    End Class

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    Public Enum ScrollVisibility
        Auto
        Always
        Never
        Horizontal
        Vertical
    End Enum
End Namespace
