' Stands in for C1.Win.C1FlexGrid.C1FlexGrid: the cell grid of the timetable and schedule screens (frmTKB_*,
' frmLich_*, ...). It holds rows, columns and cells (values, styles, images), fixed header rows/cols, merges
' equal neighbouring cells (AllowMerging with Row/Column.AllowMerging) or given ranges, selection, mouse
' hit-testing, in-place editing and binding to a DataTable/DataView, and draws all of it itself.
Imports System.ComponentModel

Namespace C1.Win.C1FlexGrid

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private _rows As RowCollection
        Private _cols As ColumnCollection
        Private _styles As CellStyleCollection
        Private ReadOnly _hs As New HScrollBar()
        Private ReadOnly _vs As New VScrollBar()
        Private _row As Integer = -1, _col As Integer = -1, _rowSel As Integer = -1, _colSel As Integer = -1
        Private _mouseRow As Integer = -1, _mouseCol As Integer = -1
        Private _dataSource As Object
        Private _view As DataView
        Private _editor As TextBox
        Private _editRow As Integer, _editCol As Integer
        Private _updating As Integer
        Private _selecting As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            _styles = New CellStyleCollection()
            _rows = New RowCollection()
            _cols = New ColumnCollection()
            _rows.Count = 50 : _rows.Fixed = 1
            _cols.Count = 10 : _cols.Fixed = 1
            _rows.Attach(Me) : _cols.Attach(Me)
            _hs.Dock = DockStyle.Bottom : _vs.Dock = DockStyle.Right
            _hs.Visible = False : _vs.Visible = False
            AddHandler _hs.ValueChanged, Sub() Invalidate()
            AddHandler _vs.ValueChanged, Sub() Invalidate()
            Controls.Add(_hs) : Controls.Add(_vs)
            BackColor = SystemColors.Window
            _row = If(_rows.Count > _rows.Fixed, _rows.Fixed, -1)
            _col = If(_cols.Count > _cols.Fixed, _cols.Fixed, -1)
            _rowSel = _row : _colSel = _col
        End Sub

#Region "Settings the designer gives"
        Public Property AllowEditing As Boolean = True
        Public Property AllowMerging As AllowMergingEnum
        Public Property AllowResizing As AllowResizingEnum = AllowResizingEnum.Columns
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.SingleColumn
        ''' <summary>
        ''' AllowFreezing and AllowDragging are only stored here; the user can never freeze or drag
        ''' columns with the mouse, which C1FlexGrid allows when they are set.
        ''' </summary>
        Public Property AllowFreezing As AllowFreezingEnum
        Public Property AllowDragging As AllowDraggingEnum = AllowDraggingEnum.Columns
        Private _dropMode As DropModeEnum

        ''' <summary>Manual lets the program handle drops (the control accepts dragged data).</summary>
        Public Property DropMode As DropModeEnum
            Get
                Return _dropMode
            End Get
            Set(value As DropModeEnum)
                _dropMode = value
                AllowDrop = value <> DropModeEnum.None
            End Set
        End Property
        ''' <summary>
        ''' DrawMode is only stored: no OwnerDrawCell event is raised here, while C1FlexGrid raises
        ''' it for each cell when DrawMode is OwnerDraw.
        ''' </summary>
        Public Property DrawMode As DrawModeEnum
        ''' <summary>
        ''' AutoSearch is only stored; typing never searches the column here, as C1FlexGrid does
        ''' when AutoSearch is set.
        ''' </summary>
        Public Property AutoSearch As AutoSearchEnum
        Public Property SelectionMode As SelectionModeEnum
        ''' <summary>
        ''' BorderStyle is only stored; no control border is drawn here, unlike C1FlexGrid, which
        ''' draws the border it names.
        ''' </summary>
        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.Fixed3D

        ''' <summary>Columns as "count,fixed,frozen,min,max,default,..." (the designer's short form).</summary>
        Public Property ColumnInfo As String
            Get
                Return String.Format("{0},{1},{2},{3},{4},{5},", _cols.Count, _cols.Fixed, _cols.Frozen, _cols.MinSize, _cols.MaxSize, _cols.DefaultSize)
            End Get
            Set(value As String)
                Dim p = (value & ",,,,,,").Split(","c)
                Dim n As Integer
                If Integer.TryParse(p(0), n) Then _cols.Count = n
                If Integer.TryParse(p(1), n) Then _cols.Fixed = n
                If Integer.TryParse(p(2), n) Then _cols.Frozen = n
                If Integer.TryParse(p(5), n) Then _cols.DefaultSize = n
            End Set
        End Property

        ''' <summary>Styles in the designer's resource-string form.</summary>
        Public Property StyleInfo As String
            Get
                ' Always an empty string here, unlike C1FlexGrid, which gives back the styles'
                ' description.
                Return ""
            End Get
            Set(value As String)
                _styles.ParseInfo(value)
                Invalidate()
            End Set
        End Property

        Public Property Rows As RowCollection
            Get
                Return _rows
            End Get
            Set(value As RowCollection)
                _rows = value
                _rows.Attach(Me)
            End Set
        End Property

        Public Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
            Set(value As ColumnCollection)
                _cols = value
                _cols.Attach(Me)
            End Set
        End Property

        Public Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
            Set(value As CellStyleCollection)
                _styles = If(value, New CellStyleCollection())
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _updating += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _updating = Math.Max(0, _updating - 1)
            LayoutChanged()
        End Sub

#End Region

#Region "Cells"
        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property

        Default Public Property Item(row As Integer, colName As String) As Object
            Get
                Return GetData(row, _cols.IndexOf(colName))
            End Get
            Set(value As Object)
                SetData(row, _cols.IndexOf(colName), value)
            End Set
        End Property

        Friend Function BoundRow(row As Integer) As DataRowView
            If _view Is Nothing Then Return Nothing
            Dim i = row - _rows.Fixed
            If i < 0 OrElse i >= _view.Count Then Return Nothing
            Return _view(i)
        End Function

        Private Function BoundField(col As Integer) As String
            If _view Is Nothing Then Return Nothing
            Dim f = _cols(col).ID
            If String.IsNullOrEmpty(f) OrElse Not _view.Table.Columns.Contains(f) Then Return Nothing
            Return f
        End Function

        Public Function GetData(row As Integer, col As Integer) As Object
            If row < 0 OrElse col < 0 OrElse row >= _rows.Count OrElse col >= _cols.Count Then Throw New IndexOutOfRangeException("Cell (" & row & "," & col & ") is outside the grid.")
            Dim drv = BoundRow(row)
            If drv IsNot Nothing Then
                Dim f = BoundField(col)
                If f IsNot Nothing Then Return drv(f)
            End If
            Dim o As Object = Nothing
            ' a bound grid shows its field captions in the first fixed row
            If Not _rows(row).Data.TryGetValue(_cols(col), o) AndAlso row = 0 AndAlso _rows.Fixed > 0 AndAlso BoundField(col) IsNot Nothing Then
                Dim fc = _view.Table.Columns(BoundField(col))
                Return If(String.IsNullOrEmpty(fc.Caption), fc.ColumnName, fc.Caption)
            End If
            Return o
        End Function

        Public Function GetData(row As Integer, colName As String) As Object
            Return GetData(row, _cols.IndexOf(colName))
        End Function

        ''' <summary>Puts a value in a cell (into the bound row's field when the grid is bound).</summary>
        Public Function SetData(row As Integer, col As Integer, value As Object) As Boolean
            If row < 0 OrElse col < 0 OrElse row >= _rows.Count OrElse col >= _cols.Count Then Throw New IndexOutOfRangeException("Cell (" & row & "," & col & ") is outside the grid.")
            Dim drv = BoundRow(row)
            If drv IsNot Nothing Then
                Dim f = BoundField(col)
                If f IsNot Nothing Then
                    drv.Row(f) = If(value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso drv.Row.Table.Columns(f).DataType IsNot GetType(String)), DBNull.Value, value)
                    InvalidateCell()
                    Return True
                End If
            End If
            Dim c = _cols(col)
            ' Fixed (header) rows hold captions as they are; only the data rows take the column's type.
            If row >= _rows.Fixed AndAlso c.DataType IsNot Nothing AndAlso value IsNot Nothing AndAlso Not c.DataType.IsInstanceOfType(value) Then
                Try
                    value = Convert.ChangeType(value, c.DataType)
                Catch ex As Exception
                    Return False
                End Try
            End If
            If value Is Nothing Then _rows(row).Data.Remove(c) Else _rows(row).Data(c) = value
            InvalidateCell()
            Return True
        End Function

        Public Function SetData(row As Integer, colName As String, value As Object) As Boolean
            Return SetData(row, _cols.IndexOf(colName), value)
        End Function

        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Dim v = GetData(row, col)
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            Return v.ToString()
        End Function

        Public Function GetCellRange(row As Integer, col As Integer) As CellRange
            Return New CellRange(Me, row, col, row, col)
        End Function

        Public Function GetCellRange(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As CellRange
            Return New CellRange(Me, row1, col1, row2, col2)
        End Function

        Public Function GetCellStyle(row As Integer, col As Integer) As CellStyle
            Dim s As CellStyle = Nothing
            _rows(row).CellStyles.TryGetValue(_cols(col), s)
            Return s
        End Function

        Public Sub SetCellStyle(row As Integer, col As Integer, style As CellStyle)
            If style Is Nothing Then _rows(row).CellStyles.Remove(_cols(col)) Else _rows(row).CellStyles(_cols(col)) = style
            InvalidateCell()
        End Sub

        Public Sub SetCellStyle(row As Integer, col As Integer, styleName As String)
            SetCellStyle(row, col, _styles(styleName))
        End Sub

        Public Function GetCellImage(row As Integer, col As Integer) As Image
            Dim i As Image = Nothing
            _rows(row).Images.TryGetValue(_cols(col), i)
            Return i
        End Function

        Public Sub SetCellImage(row As Integer, col As Integer, image As Image)
            If image Is Nothing Then _rows(row).Images.Remove(_cols(col)) Else _rows(row).Images(_cols(col)) = image
            InvalidateCell()
        End Sub

        ''' <summary>The style a cell is shown with: its own, over its row's, over its column's, over Normal or Fixed.</summary>
        Public Function GetStyleDisplay(row As Integer, col As Integer) As CellStyle
            Dim fixedCell = row < _rows.Fixed OrElse col < _cols.Fixed
            Dim s = If(fixedCell, _styles.Fixed, _styles.Normal)
            Dim cs = _cols(col).StyleOrNothing
            If cs IsNot Nothing AndAlso Not fixedCell Then s = cs.Over(s)
            Dim rs = _rows(row).StyleOrNothing
            If rs IsNot Nothing Then s = rs.Over(s)
            Dim own = GetCellStyle(row, col)
            If own IsNot Nothing Then s = own.Over(s)
            Return s
        End Function

        Friend Function StyleInEffect(row As Integer, col As Integer) As CellStyle
            Dim fixedCell = row < _rows.Fixed OrElse col < _cols.Fixed
            Return If(GetCellStyle(row, col), If(_rows(row).StyleOrNothing, If(If(fixedCell, Nothing, _cols(col).StyleOrNothing), If(fixedCell, _styles.Fixed, _styles.Normal))))
        End Function

#End Region

#Region "Binding"
        ''' <summary>A DataTable or DataView whose rows fill the grid below its fixed rows, one column per field.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf OnViewChanged
                ' Another source makes the bound columns and data rows afresh (the same one again keeps their settings).
                Dim fresh = value IsNot _dataSource
                _dataSource = value
                _view = Nothing
                If TypeOf value Is DataView Then
                    _view = DirectCast(value, DataView)
                ElseIf TypeOf value Is DataTable Then
                    _view = DirectCast(value, DataTable).DefaultView
                ElseIf TypeOf value Is DataSet AndAlso DirectCast(value, DataSet).Tables.Count > 0 Then
                    _view = DirectCast(value, DataSet).Tables(0).DefaultView
                End If
                If _view Is Nothing Then
                    If value Is Nothing Then _rows.Count = _rows.Fixed
                    LayoutChanged()
                    Return
                End If
                AddHandler _view.ListChanged, AddressOf OnViewChanged
                _updating += 1
                Dim fields = _view.Table.Columns
                If fresh Then _cols.Count = _cols.Fixed : _rows.Count = _rows.Fixed
                _cols.Count = _cols.Fixed + fields.Count
                For i = 0 To fields.Count - 1
                    Dim c = _cols(_cols.Fixed + i)
                    c.Name = fields(i).ColumnName
                    c.ID = fields(i).ColumnName
                    c.DataType = fields(i).DataType
                    If _rows.Fixed > 0 Then _rows(0).Data(c) = If(String.IsNullOrEmpty(fields(i).Caption), fields(i).ColumnName, fields(i).Caption)
                Next
                _rows.Count = _rows.Fixed + _view.Count
                _updating -= 1
                If Math.Min(_row, _rowSel) < _rows.Fixed OrElse Math.Max(_row, _rowSel) >= _rows.Count Then _row = If(_rows.Count > _rows.Fixed, _rows.Fixed, -1) : _rowSel = _row
                If Math.Max(_col, _colSel) >= _cols.Count Then _col = If(_cols.Count > _cols.Fixed, _cols.Fixed, -1) : _colSel = _col
                LayoutChanged()
            End Set
        End Property

        ''' <summary>On a bound grid the fixed columns stand before the fields: more of them are put in front, fewer taken away.</summary>
        Friend Sub FixedColsChanging(oldFixed As Integer, newFixed As Integer)
            If _view Is Nothing Then Return
            For i = oldFixed To newFixed - 1
                _cols.Insert(oldFixed)
            Next
            For i = newFixed To oldFixed - 1
                If _cols.Count > newFixed Then _cols.Remove(newFixed)
            Next
        End Sub

        Private Sub OnViewChanged(sender As Object, e As ListChangedEventArgs)
            If _view Is Nothing Then Return
            If e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ListChangedType.PropertyDescriptorDeleted Then
                DataSource = _dataSource
                Return
            End If
            If _rows.Count <> _rows.Fixed + _view.Count Then _rows.Count = _rows.Fixed + _view.Count
            If _row >= _rows.Count Then _row = _rows.Count - 1 : _rowSel = _row
            Invalidate()
        End Sub
#End Region

#Region "Selection"
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                [Select](value, _col)
            End Set
        End Property
        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(value As Integer)
                [Select](_row, value)
            End Set
        End Property
        Public Property RowSel As Integer
            Get
                Return _rowSel
            End Get
            Set(value As Integer)
                [Select](_row, _col, value, _colSel)
            End Set
        End Property
        Public Property ColSel As Integer
            Get
                Return _colSel
            End Get
            Set(value As Integer)
                [Select](_row, _col, _rowSel, value)
            End Set
        End Property

        Public ReadOnly Property MouseRow As Integer
            Get
                Return _mouseRow
            End Get
        End Property
        Public ReadOnly Property MouseCol As Integer
            Get
                Return _mouseCol
            End Get
        End Property

        ''' <summary>The selected block, from the cursor cell (Row, Col) to (RowSel, ColSel).</summary>
        Public ReadOnly Property Selection As CellRange
            Get
                ' ListBox is treated as one contiguous row range here, while in C1FlexGrid it lets
                ' separate rows be selected one by one.
                If SelectionMode = SelectionModeEnum.Row OrElse SelectionMode = SelectionModeEnum.RowRange OrElse SelectionMode = SelectionModeEnum.ListBox Then
                    Return New CellRange(Me, _row, _cols.Fixed, _rowSel, _cols.Count - 1)
                End If
                Return New CellRange(Me, _row, _col, _rowSel, _colSel)
            End Get
        End Property

        Public Sub [Select](row As Integer, col As Integer)
            [Select](row, col, row, col, True)
        End Sub

        Public Sub [Select](row As Integer, col As Integer, show As Boolean)
            [Select](row, col, row, col, show)
        End Sub

        Public Sub [Select](row As Integer, col As Integer, rowSel As Integer, colSel As Integer)
            [Select](row, col, rowSel, colSel, True)
        End Sub

        ''' <summary>
        ''' No BeforeRowColChange, AfterRowColChange or SelChange event is raised here, unlike
        ''' C1FlexGrid.
        ''' </summary>
        Public Sub [Select](row As Integer, col As Integer, rowSel As Integer, colSel As Integer, show As Boolean)
            Dim oneCell = SelectionMode = SelectionModeEnum.Cell
            If oneCell Then rowSel = row : colSel = col
            _row = Clamp(row, _rows.Count) : _col = Clamp(col, _cols.Count)
            _rowSel = Clamp(rowSel, _rows.Count) : _colSel = Clamp(colSel, _cols.Count)
            If show Then ShowCell(_rowSel, _colSel)
            Invalidate()
        End Sub

        Private Shared Function Clamp(v As Integer, count As Integer) As Integer
            Return Math.Max(-1, Math.Min(v, count - 1))
        End Function
#End Region

#Region "Layout and hit-testing"
        Private _rowPos As Integer(), _colPos As Integer()

        Friend Sub LayoutChanged()
            _rowPos = Nothing : _colPos = Nothing
            If _updating > 0 Then Return
            If _view IsNot Nothing AndAlso _rows.Count <> _rows.Fixed + _view.Count Then
                _rows.Count = _rows.Fixed + _view.Count
                Return
            End If
            UpdateScrollBars()
            Invalidate()
        End Sub

        Private Sub InvalidateCell()
            If _updating = 0 Then Invalidate()
        End Sub

        ''' <summary>Start of each row (and of the end) in grid pixels, fixed rows included.</summary>
        Private Function RowPositions() As Integer()
            If _rowPos Is Nothing OrElse _rowPos.Length <> _rows.Count + 1 Then
                Dim p(_rows.Count) As Integer
                For i = 0 To _rows.Count - 1
                    p(i + 1) = p(i) + _rows(i).HeightDisplay
                Next
                _rowPos = p
            End If
            Return _rowPos
        End Function

        Private Function ColPositions() As Integer()
            If _colPos Is Nothing OrElse _colPos.Length <> _cols.Count + 1 Then
                Dim p(_cols.Count) As Integer
                For i = 0 To _cols.Count - 1
                    p(i + 1) = p(i) + _cols(i).WidthDisplay
                Next
                _colPos = p
            End If
            Return _colPos
        End Function

        Private ReadOnly Property FixedHeight As Integer
            Get
                Return RowPositions()(Math.Min(_rows.Fixed + _rows.Frozen, _rows.Count))
            End Get
        End Property
        Private ReadOnly Property FixedWidth As Integer
            Get
                Return ColPositions()(Math.Min(_cols.Fixed + _cols.Frozen, _cols.Count))
            End Get
        End Property

        Private ReadOnly Property DataArea As Size
            Get
                Return New Size(ClientSize.Width - If(_vs.Visible, _vs.Width, 0), ClientSize.Height - If(_hs.Visible, _hs.Height, 0))
            End Get
        End Property

        Private Sub UpdateScrollBars()
            Dim totalW = ColPositions()(_cols.Count), totalH = RowPositions()(_rows.Count)
            Dim needV = totalH > ClientSize.Height
            Dim needH = totalW > ClientSize.Width - If(needV, _vs.Width, 0)
            If needH AndAlso Not needV Then needV = totalH > ClientSize.Height - _hs.Height
            _vs.Visible = needV : _hs.Visible = needH
            Dim area = DataArea
            SetBar(_vs, totalH - FixedHeight, area.Height - FixedHeight)
            SetBar(_hs, totalW - FixedWidth, area.Width - FixedWidth)
        End Sub

        Private Shared Sub SetBar(bar As ScrollBar, content As Integer, view As Integer)
            view = Math.Max(1, view)
            bar.Minimum = 0
            bar.LargeChange = view
            bar.SmallChange = 20
            bar.Maximum = Math.Max(0, content)
            If bar.Value > Math.Max(0, content - view + 1) Then bar.Value = Math.Max(0, content - view + 1)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBars()
        End Sub

        ''' <summary>Scroll offset in pixels, negative as the grid gives it (-x scrolled, -y scrolled).</summary>
        Public Property ScrollPosition As Point
            Get
                Return New Point(-_hs.Value, -_vs.Value)
            End Get
            Set(value As Point)
                _hs.Value = Math.Max(_hs.Minimum, Math.Min(_hs.Maximum, -value.X))
                _vs.Value = Math.Max(_vs.Minimum, Math.Min(_vs.Maximum, -value.Y))
            End Set
        End Property

        Private Function RowTop(r As Integer) As Integer
            Dim p = RowPositions()
            Dim frozen = Math.Min(_rows.Fixed + _rows.Frozen, _rows.Count)
            Return If(r < frozen, p(r), p(r) - _vs.Value)
        End Function

        Private Function ColLeft(c As Integer) As Integer
            Dim p = ColPositions()
            Dim frozen = Math.Min(_cols.Fixed + _cols.Frozen, _cols.Count)
            Return If(c < frozen, p(c), p(c) - _hs.Value)
        End Function

        ''' <summary>A cell's rectangle in client pixels (as it stands now; show scrolls it into view first).</summary>
        Public Function GetCellRect(row As Integer, col As Integer, show As Boolean) As Rectangle
            If show Then ShowCell(row, col)
            Return New Rectangle(ColLeft(col), RowTop(row), _cols(col).WidthDisplay, _rows(row).HeightDisplay)
        End Function

        Public Sub ShowCell(row As Integer, col As Integer)
            If row >= _rows.Fixed AndAlso row < _rows.Count Then
                Dim top = RowTop(row), h = _rows(row).HeightDisplay, area = DataArea
                If top < FixedHeight Then
                    _vs.Value = Math.Max(0, _vs.Value - (FixedHeight - top))
                ElseIf top + h > area.Height Then
                    _vs.Value = Math.Min(_vs.Maximum, _vs.Value + (top + h - area.Height))
                End If
            End If
            If col >= _cols.Fixed AndAlso col < _cols.Count Then
                Dim left = ColLeft(col), w = _cols(col).WidthDisplay, area = DataArea
                If left < FixedWidth Then
                    _hs.Value = Math.Max(0, _hs.Value - (FixedWidth - left))
                ElseIf left + w > area.Width Then
                    _hs.Value = Math.Min(_hs.Maximum, _hs.Value + (left + w - area.Width))
                End If
            End If
        End Sub

        Private Function RowAt(y As Integer) As Integer
            Dim frozen = Math.Min(_rows.Fixed + _rows.Frozen, _rows.Count)
            For r = 0 To _rows.Count - 1
                If r >= frozen AndAlso RowTop(r) < FixedHeight AndAlso RowTop(r) + _rows(r).HeightDisplay <= FixedHeight Then Continue For
                Dim t = RowTop(r)
                If y >= t AndAlso y < t + _rows(r).HeightDisplay Then Return r
            Next
            Return -1
        End Function

        Private Function ColAt(x As Integer) As Integer
            Dim frozen = Math.Min(_cols.Fixed + _cols.Frozen, _cols.Count)
            For c = 0 To _cols.Count - 1
                If c >= frozen AndAlso ColLeft(c) + _cols(c).WidthDisplay <= FixedWidth Then Continue For
                Dim l = ColLeft(c)
                If x >= l AndAlso x < l + _cols(c).WidthDisplay Then Return c
            Next
            Return -1
        End Function

        Public Function HitTest(x As Integer, y As Integer) As HitTestInfo
            Dim area = DataArea
            Dim r = -1, c = -1
            If x >= 0 AndAlso y >= 0 AndAlso x < area.Width AndAlso y < area.Height Then
                r = RowAt(y) : c = ColAt(x)
            End If
            ' Only None, ColumnHeader, RowHeader and Cell come back here; C1FlexGrid also reports
            ' resize edges such as ColumnResize and RowResize.
            Dim t = HitTestTypeEnum.None
            If r >= 0 AndAlso c >= 0 Then
                If r < _rows.Fixed Then
                    t = HitTestTypeEnum.ColumnHeader
                ElseIf c < _cols.Fixed Then
                    t = HitTestTypeEnum.RowHeader
                Else
                    t = HitTestTypeEnum.Cell
                End If
            End If
            Return New HitTestInfo(r, c, t)
        End Function

        Private Function HitTest(pt As Point) As HitTestInfo
            Return HitTest(pt.X, pt.Y)
        End Function

        Private Function HitTest() As HitTestInfo
            Return HitTest(PointToClient(MousePosition))
        End Function
#End Region

#Region "Merging"
        Private Function MergeAllowed(row As Integer, col As Integer) As Boolean
            Select Case AllowMerging
                ' Custom merges nothing here, while C1FlexGrid merges the ranges listed in its
                ' MergedRanges.
                Case AllowMergingEnum.None, AllowMergingEnum.Custom
                    Return False
                Case AllowMergingEnum.FixedOnly
                    Return row < _rows.Fixed OrElse col < _cols.Fixed
                Case Else
                    Return True
            End Select
        End Function

        Private Function SameText(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Boolean
            If Not _rows(r2).Visible OrElse Not _cols(c2).Visible Then Return False
            If (r1 < _rows.Fixed) <> (r2 < _rows.Fixed) OrElse (c1 < _cols.Fixed) <> (c2 < _cols.Fixed) Then Return False
            Dim a = GetDataDisplay(r1, c1)
            Return a <> "" AndAlso a = GetDataDisplay(r2, c2)
        End Function

        ''' <summary>The block of cells shown as one with the given cell.</summary>
        Public Function GetMergedRange(row As Integer, col As Integer) As CellRange
            If AllowMerging = AllowMergingEnum.Spill AndAlso GetDataDisplay(row, col) <> "" Then
                Dim e = col
                While e + 1 < _cols.Count AndAlso GetDataDisplay(row, e + 1) = ""
                    e += 1
                End While
                Return GetCellRange(row, col, row, e)
            End If
            If Not MergeAllowed(row, col) Then Return GetCellRange(row, col)
            Dim l = col, r = col, t = row, b = row
            If _rows(row).AllowMerging Then
                While l - 1 >= 0 AndAlso SameText(row, col, row, l - 1)
                    l -= 1
                End While
                While r + 1 < _cols.Count AndAlso SameText(row, col, row, r + 1)
                    r += 1
                End While
            End If
            If l = r AndAlso _cols(col).AllowMerging Then
                While t - 1 >= 0 AndAlso SameText(row, col, t - 1, col) AndAlso RowMergeOk(t - 1, col)
                    t -= 1
                End While
                While b + 1 < _rows.Count AndAlso SameText(row, col, b + 1, col) AndAlso RowMergeOk(b + 1, col)
                    b += 1
                End While
            End If
            Return GetCellRange(t, l, b, r)
        End Function

        ''' <summary>With RestrictRows/RestrictAll a cell merges down only where the cell on its left merges too.</summary>
        Private Function RowMergeOk(r As Integer, c As Integer) As Boolean
            If AllowMerging <> AllowMergingEnum.RestrictRows AndAlso AllowMerging <> AllowMergingEnum.RestrictAll Then Return True
            If c = 0 OrElse Not _cols(c - 1).AllowMerging Then Return True
            Dim m = GetMergedRange(r, c - 1)
            Return m.TopRow < m.BottomRow
        End Function
#End Region

#Region "Drawing"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(_styles.EmptyArea.BackColor)
            If _rows.Count = 0 OrElse _cols.Count = 0 Then
                MyBase.OnPaint(e)
                Return
            End If
            Dim area = DataArea
            Dim frozenR = Math.Min(_rows.Fixed + _rows.Frozen, _rows.Count), frozenC = Math.Min(_cols.Fixed + _cols.Frozen, _cols.Count)
            Dim fh = FixedHeight, fw = FixedWidth
            ' four panes: scrolling cells, frozen columns, frozen rows, and the corner, each clipped to its place
            DrawPane(g, New Rectangle(fw, fh, area.Width - fw, area.Height - fh), frozenR, _rows.Count - 1, frozenC, _cols.Count - 1)
            DrawPane(g, New Rectangle(0, fh, fw, area.Height - fh), frozenR, _rows.Count - 1, 0, frozenC - 1)
            DrawPane(g, New Rectangle(fw, 0, area.Width - fw, fh), 0, frozenR - 1, frozenC, _cols.Count - 1)
            DrawPane(g, New Rectangle(0, 0, fw, fh), 0, frozenR - 1, 0, frozenC - 1)
            If _hs.Visible AndAlso _vs.Visible Then g.FillRectangle(SystemBrushes.Control, area.Width, area.Height, _vs.Width, _hs.Height)
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawPane(g As Graphics, clip As Rectangle, r0 As Integer, r1 As Integer, c0 As Integer, c1 As Integer)
            If clip.Width <= 0 OrElse clip.Height <= 0 OrElse r1 < r0 OrElse c1 < c0 Then Return
            Dim state = g.Save()
            g.SetClip(clip)
            Dim done As New HashSet(Of Long)
            Dim sel = Selection
            For r = r0 To r1
                Dim h = _rows(r).HeightDisplay
                If h = 0 Then Continue For
                Dim y = RowTop(r)
                If y >= clip.Bottom Then Exit For
                If y + h <= clip.Top Then Continue For
                For c = c0 To c1
                    Dim w = _cols(c).WidthDisplay
                    If w = 0 Then Continue For
                    Dim x = ColLeft(c)
                    If x >= clip.Right Then Exit For
                    If x + w <= clip.Left Then Continue For
                    Dim m = GetMergedRange(r, c)
                    Dim key = CLng(m.TopRow) * 100000 + m.LeftCol
                    If Not done.Add(key) Then Continue For
                    Dim rc As New Rectangle(ColLeft(m.LeftCol), RowTop(m.TopRow), 0, 0)
                    For cc = m.LeftCol To m.RightCol
                        rc.Width += _cols(cc).WidthDisplay
                    Next
                    For rr = m.TopRow To m.BottomRow
                        rc.Height += _rows(rr).HeightDisplay
                    Next
                    DrawCell(g, m.TopRow, m.LeftCol, rc, sel)
                Next
            Next
            g.Restore(state)
        End Sub

        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, rc As Rectangle, sel As CellRange)
            Dim style = GetStyleDisplay(r, c)
            Dim isFixed = r < _rows.Fixed OrElse c < _cols.Fixed
            Dim selected = Not isFixed AndAlso sel.Contains(r, c) AndAlso Not (r = _row AndAlso c = _col AndAlso sel.IsSingleCell AndAlso Not Focused)
            If selected Then style = _styles.Highlight.Over(style)
            Using b As New SolidBrush(style.BackColor)
                g.FillRectangle(b, rc)
            End Using
            Dim inner = Rectangle.Inflate(rc, -2, -1)
            Dim img = GetCellImage(r, c)
            If img IsNot Nothing Then
                Dim ir = AlignImage(img.Size, inner, style.ImageAlign)
                If style.ImageAlign <> ImageAlignEnum.Hide Then g.DrawImage(img, ir)
            End If
            ' A Boolean value is drawn as the text True or False here, where C1FlexGrid shows a
            ' check box.
            Dim text = GetDataDisplay(r, c)
            If text <> "" Then
                Dim v = GetData(r, c)
                Dim flags = TextFlags(style.TextAlign, IsNumeric(v) AndAlso Not TypeOf v Is String) Or TextFormatFlags.NoPrefix
                flags = flags Or If(style.WordWrap, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
                TextRenderer.DrawText(g, text, style.Font, inner, style.ForeColor, flags)
            End If
            DrawBorder(g, rc, style, isFixed)
            If r = _row AndAlso c = _col AndAlso Focused AndAlso Not isFixed Then ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(rc, -1, -1))
        End Sub

        Private Shared Sub DrawBorder(g As Graphics, rc As Rectangle, style As CellStyle, isFixed As Boolean)
            Dim b = style.Border
            Select Case b.Style
                Case BorderStyleEnum.None
                    Return
                Case BorderStyleEnum.Raised, BorderStyleEnum.Inset
                    ControlPaint.DrawBorder3D(g, rc, If(b.Style = BorderStyleEnum.Raised, Border3DStyle.RaisedInner, Border3DStyle.SunkenOuter))
                    Return
            End Select
            Using p As New Pen(b.Color, Math.Max(1, b.Width))
                If b.Style = BorderStyleEnum.Dotted Then p.DashStyle = Drawing2D.DashStyle.Dot
                If b.Direction <> BorderDirEnum.Vertical Then g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                If b.Direction <> BorderDirEnum.Horizontal Then g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
            End Using
        End Sub

        Private Shared Function TextFlags(a As TextAlignEnum, numeric As Boolean) As TextFormatFlags
            Dim f As TextFormatFlags
            Select Case a
                Case TextAlignEnum.LeftTop, TextAlignEnum.CenterTop, TextAlignEnum.RightTop, TextAlignEnum.GeneralTop
                    f = TextFormatFlags.Top
                Case TextAlignEnum.LeftBottom, TextAlignEnum.CenterBottom, TextAlignEnum.RightBottom, TextAlignEnum.GeneralBottom
                    f = TextFormatFlags.Bottom
                Case Else
                    f = TextFormatFlags.VerticalCenter
            End Select
            Select Case a
                Case TextAlignEnum.CenterTop, TextAlignEnum.CenterCenter, TextAlignEnum.CenterBottom
                    f = f Or TextFormatFlags.HorizontalCenter
                Case TextAlignEnum.RightTop, TextAlignEnum.RightCenter, TextAlignEnum.RightBottom
                    f = f Or TextFormatFlags.Right
                Case TextAlignEnum.GeneralTop, TextAlignEnum.GeneralCenter, TextAlignEnum.GeneralBottom
                    If numeric Then f = f Or TextFormatFlags.Right
            End Select
            Return f
        End Function

        Private Shared Function AlignImage(sz As Size, rc As Rectangle, a As ImageAlignEnum) As Rectangle
            Select Case a
                ' Tile is stretched over the cell here instead of being repeated as in C1FlexGrid.
                Case ImageAlignEnum.Stretch, ImageAlignEnum.Tile, ImageAlignEnum.TileStretch
                    Return rc
                Case ImageAlignEnum.Scale
                    Dim k = Math.Min(rc.Width / Math.Max(1, sz.Width), rc.Height / Math.Max(1, sz.Height))
                    sz = New Size(CInt(sz.Width * k), CInt(sz.Height * k))
                    Return New Rectangle(rc.Left + (rc.Width - sz.Width) \ 2, rc.Top + (rc.Height - sz.Height) \ 2, sz.Width, sz.Height)
            End Select
            Dim n = CInt(a)
            Dim x = If(n < 3, rc.Left, If(n < 6, rc.Left + (rc.Width - sz.Width) \ 2, rc.Right - sz.Width))
            Dim m = n Mod 3
            Dim y = If(m = 0, rc.Top, If(m = 1, rc.Top + (rc.Height - sz.Height) \ 2, rc.Bottom - sz.Height))
            Return New Rectangle(x, y, sz.Width, sz.Height)
        End Function
#End Region

#Region "Mouse, keys and editing"
        Private _sizingCol As Integer = -1, _sizingRow As Integer = -1, _sizeStart As Integer, _sizeOrig As Integer
        Private _sortCol As Integer = -1, _sortAsc As Boolean

        ''' <summary>The column whose right edge (or row whose bottom edge) is under the mouse in a fixed cell, if resizing allows.</summary>
        Private Function SizingTarget(x As Integer, y As Integer, ByRef isCol As Boolean) As Integer
            Dim ht = HitTest(x, y)
            If ht.Row < 0 OrElse ht.Column < 0 Then Return -1
            If ht.Row < _rows.Fixed AndAlso (AllowResizing = AllowResizingEnum.Columns OrElse AllowResizing = AllowResizingEnum.Both OrElse AllowResizing = AllowResizingEnum.ColumnsUniform OrElse AllowResizing = AllowResizingEnum.BothUniform) Then
                Dim l = ColLeft(ht.Column), r = l + _cols(ht.Column).WidthDisplay
                isCol = True
                If r - x <= 3 Then Return ht.Column
                If x - l <= 3 AndAlso ht.Column > 0 Then Return ht.Column - 1
            End If
            If ht.Column < _cols.Fixed AndAlso (AllowResizing = AllowResizingEnum.Rows OrElse AllowResizing = AllowResizingEnum.Both OrElse AllowResizing = AllowResizingEnum.RowsUniform OrElse AllowResizing = AllowResizingEnum.BothUniform) Then
                Dim t = RowTop(ht.Row), b = t + _rows(ht.Row).HeightDisplay
                isCol = False
                If b - y <= 3 Then Return ht.Row
                If y - t <= 3 AndAlso ht.Row > 0 Then Return ht.Row - 1
            End If
            Return -1
        End Function

        ''' <summary>A click on a column header of a bound grid sorts its rows by that column, again to reverse.</summary>
        Private Sub SortBy(col As Integer)
            ' Only a bound grid sorts here, and no BeforeSort or AfterSort is raised; C1FlexGrid
            ' also sorts unbound rows and raises both.
            If AllowSorting = AllowSortingEnum.None OrElse _view Is Nothing OrElse col < _cols.Fixed Then Return
            Dim f = BoundField(col)
            If f Is Nothing Then Return
            _sortAsc = Not (_sortCol = col AndAlso _sortAsc)
            _sortCol = col
            _view.Sort = "[" & f & "]" & If(_sortAsc, " ASC", " DESC")
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            FinishEditing(True)
            If Not Focused Then Focus()
            Dim ht = HitTest(e.X, e.Y)
            _mouseRow = ht.Row : _mouseCol = ht.Column
            If e.Button = MouseButtons.Left Then
                Dim isCol As Boolean
                Dim t = SizingTarget(e.X, e.Y, isCol)
                If t >= 0 Then
                    If isCol Then _sizingCol = t Else _sizingRow = t
                    _sizeStart = If(isCol, e.X, e.Y)
                    _sizeOrig = If(isCol, _cols(t).WidthDisplay, _rows(t).HeightDisplay)
                    MyBase.OnMouseDown(e)
                    Return
                End If
                If ht.Type = HitTestTypeEnum.ColumnHeader AndAlso e.Clicks = 1 Then SortBy(ht.Column)
            End If
            If e.Button = MouseButtons.Left AndAlso ht.Row >= 0 AndAlso ht.Column >= 0 Then
                If ht.Type = HitTestTypeEnum.Cell Then
                    If (ModifierKeys And Keys.Shift) = Keys.Shift AndAlso SelectionMode <> SelectionModeEnum.Cell Then
                        [Select](_row, _col, ht.Row, ht.Column, False)
                    Else
                        [Select](ht.Row, ht.Column, False)
                    End If
                    _selecting = True
                ElseIf ht.Type = HitTestTypeEnum.RowHeader AndAlso _cols.Count > _cols.Fixed Then
                    [Select](ht.Row, _cols.Fixed, ht.Row, _cols.Count - 1, False)
                ElseIf ht.Type = HitTestTypeEnum.ColumnHeader AndAlso _rows.Count > _rows.Fixed Then
                    [Select](_rows.Fixed, ht.Column, _rows.Count - 1, ht.Column, False)
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _sizingCol >= 0 Then
                ' Only the dragged column or row changes size, even with the Uniform settings,
                ' which in C1FlexGrid resize all of them together.
                _cols(_sizingCol).Width = Math.Max(2, _sizeOrig + e.X - _sizeStart)
                Return
            ElseIf _sizingRow >= 0 Then
                _rows(_sizingRow).Height = Math.Max(2, _sizeOrig + e.Y - _sizeStart)
                Return
            End If
            If e.Button = MouseButtons.None Then
                Dim isCol As Boolean
                Dim t = SizingTarget(e.X, e.Y, isCol)
                Cursor = If(t < 0, Cursors.Default, If(isCol, Cursors.VSplit, Cursors.HSplit))
            End If
            Dim ht = HitTest(e.X, e.Y)
            _mouseRow = ht.Row : _mouseCol = ht.Column
            If _selecting AndAlso e.Button = MouseButtons.Left AndAlso ht.Type = HitTestTypeEnum.Cell AndAlso SelectionMode <> SelectionModeEnum.Cell AndAlso (ht.Row <> _rowSel OrElse ht.Column <> _colSel) Then
                [Select](_row, _col, ht.Row, ht.Column, False)
            End If
            MyBase.OnMouseMove(e)
        End Sub

        ''' <summary>During a drag the cell under the mouse is the drop target that MouseRow/MouseCol give.</summary>
        Private Sub TrackDrag(e As DragEventArgs)
            Dim ht = HitTest(PointToClient(New Point(e.X, e.Y)))
            _mouseRow = ht.Row : _mouseCol = ht.Column
        End Sub

        Protected Overrides Sub OnDragEnter(e As DragEventArgs)
            TrackDrag(e)
            MyBase.OnDragEnter(e)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            TrackDrag(e)
            MyBase.OnDragOver(e)
        End Sub

        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            TrackDrag(e)
            MyBase.OnDragDrop(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            _selecting = False
            _sizingCol = -1 : _sizingRow = -1
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _mouseRow = -1 : _mouseCol = -1
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If _vs.Visible Then _vs.Value = Math.Max(0, Math.Min(_vs.Maximum - _vs.LargeChange + 1, _vs.Value - Math.Sign(e.Delta) * 3 * Rows.DefaultSize))
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            Dim ht = HitTest()
            If ht.Type = HitTestTypeEnum.Cell Then StartEditing(ht.Row, ht.Column, Nothing)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse _row < 0 OrElse _col < 0 Then Return
            Dim r = _row, c = _col
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                ' PageUp and PageDown move a fixed 10 rows here, not one visible page as in
                ' C1FlexGrid.
                Case Keys.PageUp : r -= 10
                Case Keys.PageDown : r += 10
                Case Keys.Home : c = _cols.Fixed
                Case Keys.End : c = _cols.Count - 1
                Case Keys.F2 : StartEditing(_row, _col, Nothing) : Return
                Case Else : Return
            End Select
            r = Math.Max(_rows.Fixed, Math.Min(_rows.Count - 1, r))
            c = Math.Max(_cols.Fixed, Math.Min(_cols.Count - 1, c))
            If e.Shift AndAlso SelectionMode <> SelectionModeEnum.Cell Then [Select](_row, _col, r, c) Else [Select](r, c)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            If StartEditing(_row, _col, e.KeyChar.ToString()) Then e.Handled = True
        End Sub

        ''' <summary>Opens a text box over an editable cell; Enter keeps the text, Escape drops it.</summary>
        Private Function StartEditing(row As Integer, col As Integer, Optional firstText As String = Nothing) As Boolean
            ' Every cell is edited in a plain TextBox here, with no BeforeEdit or StartEdit event;
            ' C1FlexGrid raises these and gives Boolean columns a check box.
            If Not AllowEditing OrElse row < _rows.Fixed OrElse col < _cols.Fixed OrElse row >= _rows.Count OrElse col >= _cols.Count Then Return False
            If Not _cols(col).AllowEditing OrElse Not _rows(row).AllowEditing Then Return False
            FinishEditing(True)
            _editRow = row : _editCol = col
            Dim m = GetMergedRange(row, col)
            Dim rc = GetCellRect(m.TopRow, m.LeftCol, True)
            rc.Width = Enumerable.Range(m.LeftCol, m.RightCol - m.LeftCol + 1).Sum(Function(i) _cols(i).WidthDisplay)
            _editor = New TextBox() With {.BorderStyle = Windows.Forms.BorderStyle.None, .Bounds = rc, .Font = GetStyleDisplay(row, col).Font}
            _editor.Text = If(firstText, GetDataDisplay(row, col))
            AddHandler _editor.KeyDown, Sub(s, k)
                                            If k.KeyCode = Keys.Enter Then FinishEditing(True) : k.Handled = True : k.SuppressKeyPress = True
                                            If k.KeyCode = Keys.Escape Then FinishEditing(False) : k.Handled = True : k.SuppressKeyPress = True
                                        End Sub
            AddHandler _editor.LostFocus, Sub() FinishEditing(True)
            Controls.Add(_editor)
            _editor.Focus()
            _editor.SelectionStart = _editor.Text.Length
            Return True
        End Function

        Private Function FinishEditing(keep As Boolean) As Boolean
            If _editor Is Nothing Then Return True
            Dim ed = _editor
            _editor = Nothing
            ' The text goes straight to SetData, with no ValidateEdit or AfterEdit event, which
            ' C1FlexGrid raises around this step.
            If keep Then SetData(_editRow, _editCol, ed.Text)
            Controls.Remove(ed)
            ed.Dispose()
            Focus()
            Return True
        End Function

#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf OnViewChanged
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
