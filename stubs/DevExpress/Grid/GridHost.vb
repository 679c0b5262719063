' Part of the stand-in for DevExpress.XtraGrid.GridControl: the Windows Forms DataGridView (virtual mode) that shows a
' ColumnView's rows, group rows, bands, auto filter row and footer, opens the columns' editors over the cells and
' turns mouse and keyboard use into the view's focus, selection, values and events.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid

Namespace DevExpress.XtraGrid

    ''' <summary>
    ''' Keeps a virtual-mode DataGridView in step with one ColumnView. SyncAll rebuilds the columns
    ''' from the view's visible columns and sets the row count, and the host then asks the view for
    ''' each cell's value, style and painting as the cell is shown. Display rows map to view row
    ''' handles through HandleAt and RowOf, shifted by _offset, which is 1 when the auto filter row
    ''' takes display row 0. While _syncing is above zero, the grid's current-cell, selection and
    ''' width events are not passed back to the view, so pushing the view's focus and selection into
    ''' the grid cannot loop. At most one editor control is open at a time, in _editor, and
    ''' CloseEditorInternal removes it after writing its value or discarding it.
    ''' </summary>
    Friend Class GridHost
        Inherits DataGridView

        Private ReadOnly _grid As GridControl
        Private _view As ColumnView
        Private ReadOnly _cols As New List(Of GridColumn)
        Private _syncing As Integer
        Private _postedSync, _postedLayout, _layoutPending As Boolean
        Private _offset As Integer
        Private _bandH As Integer
        Private _editor As BaseEdit
        Private _editHandle As Integer
        Private _editColumn As GridColumn
        Private _editFilter As Boolean
        Private _downHandle As Integer = GridControl.InvalidRowHandle
        Private _downColumn As GridColumn
        Private ReadOnly _textItems As New Dictionary(Of GridColumn, RepositoryItem)
        Private _groupFont As Font

        Public Sub New(grid As GridControl)
            _grid = grid
            VirtualMode = True
            [ReadOnly] = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            ' Users cannot drag column headers to new positions here, while in DevExpress
            ' OptionsCustomization.AllowColumnMoving lets them do so by default.
            AllowUserToOrderColumns = False
            AutoGenerateColumns = False
            BorderStyle = BorderStyle.None
            BackgroundColor = SystemColors.Window
            RowHeadersWidth = 30
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
            ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
            ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            RowTemplate.Height = 22
            StandardTab = True
            DoubleBuffered = True
            EnableHeadersVisualStyles = False
        End Sub

        ''' Multi-select with a check box per row (drawn in the row indicator).
        Private ReadOnly Property CheckBoxSelect As Boolean
            Get
                Return _view IsNot Nothing AndAlso _view.OptionsSelection.MultiSelect AndAlso _view.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            End Get
        End Property

        Private ReadOnly Property Banded As BandedGridView
            Get
                Dim b = TryCast(_view, BandedGridView)
                If b Is Nothing OrElse b.Bands.Count = 0 OrElse Not b.OptionsView.ShowBands Then Return Nothing
                Return b
            End Get
        End Property

        Friend Sub SetView(v As ColumnView)
            CloseEditorInternal(False)
            _view = v
            If v IsNot Nothing AndAlso v.DragSource IsNot Nothing AndAlso v.DragSource.Behavior.AllowDrop Then AllowDrop = True
            SyncAll()
        End Sub

        ' ---------------- layout ----------------
        Friend Sub PostLayout()
            If Not IsHandleCreated Then
                _layoutPending = True
                Return
            End If
            If _postedLayout Then Return
            _postedLayout = True
            BeginInvoke(New MethodInvoker(Sub()
                                              _postedLayout = False
                                              SyncAll()
                                          End Sub))
        End Sub

        ''' Applies a pending layout change now (before measuring or hit-testing).
        Private Sub FlushLayout()
            If _postedLayout OrElse _layoutPending Then
                _layoutPending = False
                SyncAll()
            End If
        End Sub

        Friend Sub PostSync()
            If Not IsHandleCreated Then
                If _view IsNot Nothing Then _view.RowsChanged()
                Return
            End If
            If _postedSync Then Return
            _postedSync = True
            BeginInvoke(New MethodInvoker(Sub()
                                              _postedSync = False
                                              If _view IsNot Nothing Then _view.RowsChanged()
                                          End Sub))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            _syncing += 1
            Try
                MyBase.OnHandleCreated(e)
            Finally
                _syncing -= 1
            End Try
            If _layoutPending Then
                _layoutPending = False
                SyncAll()
            Else
                ShowFocus()
            End If
        End Sub

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            _syncing += 1
            Try
                MyBase.OnBindingContextChanged(e)
            Finally
                _syncing -= 1
            End Try
            ShowFocus()
            PushSelection()
        End Sub

        ' The DataGridView moves its current cell when it is shown; the view's focus stays.
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            _syncing += 1
            Try
                MyBase.OnVisibleChanged(e)
            Finally
                _syncing -= 1
            End Try
            ShowFocus()
            PushSelection()
        End Sub

        Friend Sub SyncAll()
            _syncing += 1
            Try
                CloseEditorInternal(True)
                If _view Is Nothing Then
                    Rows.Clear()
                    Columns.Clear()
                    _cols.Clear()
                    Return
                End If
                _view.EnsureRows()
                SyncColumns()
                Rows.Clear()
                SyncRowsCore()
            Finally
                _syncing -= 1
            End Try
            ShowFocus()
            PushSelection()
            UpdateChrome()
            Invalidate()
        End Sub

        Private Sub SyncColumns()
            Dim ov = _view.OptionsView
            Rows.Clear()
            Columns.Clear()
            _cols.Clear()
            Dim vis = _view.GetVisibleColumns()
            If Banded Is Nothing Then
                vis = vis.Where(Function(c) c.Fixed = FixedStyle.Left).Concat(vis.Where(Function(c) c.Fixed = FixedStyle.None)).Concat(vis.Where(Function(c) c.Fixed = FixedStyle.Right)).ToList()
            End If
            Dim total = Math.Max(1, vis.Sum(Function(c) c.Width))
            Dim k = Math.Min(1.0, 60000.0 / total)
            Dim leftFixed = True
            For Each gc In vis
                Dim dc As DataGridViewColumn
                If CheckItem(gc) IsNot Nothing Then
                    dc = New DataGridViewCheckBoxColumn()
                Else
                    dc = New DataGridViewTextBoxColumn()
                    dc.ValueType = GetType(String)
                End If
                dc.HeaderText = gc.GetCaption()
                dc.Name = gc.Name
                dc.Tag = gc
                dc.SortMode = DataGridViewColumnSortMode.Programmatic
                dc.MinimumWidth = Math.Max(2, Math.Min(gc.MinWidth, gc.Width))
                dc.Width = Math.Max(dc.MinimumWidth, gc.Width)
                dc.ReadOnly = True
                If ov.ColumnAutoWidth AndAlso Not gc.OptionsColumn.FixedWidth Then
                    dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dc.FillWeight = CSng(Math.Max(1, gc.Width * k))
                Else
                    dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                End If
                leftFixed = leftFixed AndAlso (gc.Fixed = FixedStyle.Left OrElse (Banded IsNot Nothing AndAlso TryCast(gc, BandedGridColumn)?.OwnerBand?.Fixed = FixedStyle.Left))
                ' Only the leading run of left-fixed columns is frozen. Right-fixed columns are
                ' only placed last and scroll with the rest, while DevExpress keeps them docked at
                ' the right edge.
                If leftFixed Then dc.Frozen = True
                Dim hs = dc.HeaderCell.Style
                ApplyAppearance(hs, _view.Appearance.HeaderPanel)
                ApplyAppearance(hs, gc.AppearanceHeader)
                ApplyAppearance(dc.DefaultCellStyle, gc.AppearanceCell)
                If Not (gc.AppearanceCell.Options.UseTextOptions AndAlso gc.AppearanceCell.TextOptions.HAlignment <> HorzAlignment.Default) AndAlso IsNumericType(_view.GetColumnType(gc)) AndAlso gc.ColumnEdit Is Nothing Then
                    dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                If TypeOf dc Is DataGridViewCheckBoxColumn Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                If ov.RowAutoHeight Then dc.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                Columns.Add(dc)
                _cols.Add(gc)
                Select Case gc.SortOrder
                    Case DevExpress.Data.ColumnSortOrder.Ascending : dc.HeaderCell.SortGlyphDirection = SortOrder.Ascending
                    Case DevExpress.Data.ColumnSortOrder.Descending : dc.HeaderCell.SortGlyphDirection = SortOrder.Descending
                End Select
            Next
            ApplyAppearance(DefaultCellStyle, _view.Appearance.Row)
            _groupFont = Nothing
            ScrollBars = If(ov.ColumnAutoWidth AndAlso _cols.All(Function(c) Not c.OptionsColumn.FixedWidth), ScrollBars.Vertical, ScrollBars.Both)
            ColumnHeadersVisible = ov.ShowColumnHeaders OrElse Banded IsNot Nothing
            ' In this stub the CheckBoxRowSelect check boxes sit in the row indicator, so the
            ' indicator is shown for them even when ShowIndicator is off. DevExpress draws them in
            ' a separate column that has a select-all check box in its header.
            RowHeadersVisible = ov.ShowIndicator OrElse CheckBoxSelect
            RowHeadersWidth = If(_view.IndicatorWidth > 0, Math.Max(4, _view.IndicatorWidth), 30)
            ' Rows fit their font, as DevExpress sizes them: Mono's text cell draws nothing in a row lower than the line (a
            ' Vietnamese line stands 1-2 px above Font.Height) plus 4 px.
            RowTemplate.Height = If(_view.RowHeight > 0, _view.RowHeight, Math.Max(22, If(DefaultCellStyle.Font, Font).Height + 6))
            AutoSizeRowsMode = If(ov.RowAutoHeight, DataGridViewAutoSizeRowsMode.DisplayedCells, DataGridViewAutoSizeRowsMode.None)
            Dim sel = _view.OptionsSelection
            MultiSelect = sel.MultiSelect
            SelectionMode = If(sel.MultiSelect AndAlso sel.MultiSelectMode = GridMultiSelectMode.CellSelect, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            _offset = If(ov.ShowAutoFilterRow, 1, 0)
            Dim b = Banded
            _bandH = If(b Is Nothing, 0, b.BandDepth() * If(b.BandPanelRowHeight > 0, b.BandPanelRowHeight, 22))
            Dim colH = If(_view.ColumnPanelRowHeight > 0, _view.ColumnPanelRowHeight, HeaderTextHeight())
            If Not ov.ShowColumnHeaders AndAlso b IsNot Nothing Then colH = 1
            ColumnHeadersHeight = Math.Max(4, _bandH + colH)
        End Sub

        Private Function HeaderTextHeight() As Integer
            Dim h = 24
            For i = 0 To _cols.Count - 1
                Dim f = If(Columns(i).HeaderCell.Style.Font, If(ColumnHeadersDefaultCellStyle.Font, Font))
                Dim cap = _cols(i).GetCaption()
                Dim w = Math.Max(10, Columns(i).Width - 8)
                If TextRenderer.MeasureText(cap, f).Width <= w AndAlso Not cap.Contains(vbLf) Then Continue For
                Dim sz = TextRenderer.MeasureText(cap, f, New Size(w, 1000), TextFormatFlags.WordBreak)
                h = Math.Max(h, sz.Height + 8)
            Next
            Return Math.Min(h, 90)
        End Function

        Private Shared Function IsNumericType(t As Type) As Boolean
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Decimal, TypeCode.Double, TypeCode.Single, TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64, TypeCode.SByte
                    Return True
            End Select
            Return False
        End Function

        Friend Sub SyncRows()
            _syncing += 1
            Try
                SyncRowsCore()
            Finally
                _syncing -= 1
            End Try
            ShowFocus()
            PushSelection()
            Invalidate()
            _grid.UpdateFooter()
        End Sub

        Private Sub SyncRowsCore()
            If _view Is Nothing OrElse ColumnCount = 0 Then Return
            Dim n = _view.DisplayCount() + _offset
            If _editor IsNot Nothing AndAlso Not _editFilter Then CloseEditorInternal(True)
            If RowCount <> n Then
                If n < RowCount \ 2 Then Rows.Clear()
                RowCount = n
            End If
        End Sub

        Friend Sub UpdateChrome()
            _grid.UpdateChrome(_view)
        End Sub

        ' ---------------- focus and selection ----------------
        Private Function HandleAt(rowIndex As Integer) As Integer
            If _view Is Nothing OrElse rowIndex < _offset Then Return GridControl.AutoFilterRowHandle
            Return _view.DisplayToHandle(rowIndex - _offset)
        End Function

        Private Function RowOf(handle As Integer) As Integer
            If _view Is Nothing Then Return -1
            Dim i = _view.HandleToDisplay(handle)
            Return If(i < 0, -1, i + _offset)
        End Function

        Friend Sub ShowFocus()
            If _view Is Nothing OrElse ColumnCount = 0 Then Return
            Dim r = RowOf(_view.FocusedRowHandle)
            If r < 0 OrElse r >= RowCount Then Return
            Dim ci = Math.Max(0, _cols.IndexOf(_view.FocusedColumn))
            If Not Columns(ci).Visible Then Return
            _syncing += 1
            Try
                ' Columns that fill the width never scroll sideways (as in DevExpress); Mono scrolls a last column that its fill leaves
                ' a pixel too wide all the way, hiding the first column: the row is scrolled to through the first column.
                If CurrentCell Is Nothing OrElse CurrentCell.RowIndex <> r OrElse CurrentCell.ColumnIndex <> ci Then CurrentCell = Rows(r).Cells(If(ScrollBars = ScrollBars.Vertical, Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index, ci))
                If ScrollBars = ScrollBars.Vertical AndAlso CurrentCell.ColumnIndex <> ci Then SetCurrentCellAddressCore(ci, r, True, False, False)
            Catch
            Finally
                _syncing -= 1
            End Try
        End Sub

        Friend Sub PushSelection()
            If _view Is Nothing OrElse Not _view.OptionsSelection.MultiSelect OrElse ColumnCount = 0 Then Return
            _syncing += 1
            Try
                ClearSelection()
                If SelectionMode = DataGridViewSelectionMode.CellSelect Then
                    For Each kv In _view.SelectedCellMap()
                        Dim r = RowOf(kv.Key)
                        If r < 0 Then Continue For
                        For Each c In kv.Value
                            Dim ci = _cols.IndexOf(c)
                            If ci >= 0 Then Rows(r).Cells(ci).Selected = True
                        Next
                    Next
                Else
                    For Each h In _view.SelectedRowSet()
                        Dim r = RowOf(h)
                        If r >= 0 Then Rows(r).Selected = True
                    Next
                End If
            Catch
            Finally
                _syncing -= 1
            End Try
        End Sub

        Friend Sub PullSelection()
            If _view Is Nothing OrElse Not _view.OptionsSelection.MultiSelect Then Return
            Dim rows As New HashSet(Of Integer)
            Dim cells As New Dictionary(Of Integer, List(Of GridColumn))
            If SelectionMode = DataGridViewSelectionMode.CellSelect Then
                For Each c As DataGridViewCell In SelectedCells
                    If c.RowIndex < _offset Then Continue For
                    Dim h = HandleAt(c.RowIndex)
                    rows.Add(h)
                    If Not cells.ContainsKey(h) Then cells(h) = New List(Of GridColumn)
                    cells(h).Add(_cols(c.ColumnIndex))
                Next
            Else
                For Each r As DataGridViewRow In SelectedRows
                    If r.Index >= _offset Then rows.Add(HandleAt(r.Index))
                Next
            End If
            _view.SetSelectionFromHost(rows, cells)
        End Sub

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If _syncing > 0 OrElse _view Is Nothing OrElse Not _view.OptionsSelection.MultiSelect Then Return
            PullSelection()
            _view.RaiseSelectionChanged(CollectionChangeAction.Refresh, GridControl.InvalidRowHandle)
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If _syncing > 0 OrElse _view Is Nothing Then Return
            Dim cc = CurrentCell
            If cc Is Nothing Then Return
            _view.SetFocusedColumnFromHost(_cols(cc.ColumnIndex))
            If cc.RowIndex < _offset Then Return
            _view.SetFocused(HandleAt(cc.RowIndex), False)
        End Sub

        Friend Property TopRowIndex As Integer
            Get
                Return Math.Max(0, FirstDisplayedScrollingRowIndex - _offset)
            End Get
            Set(value As Integer)
                Try
                    If value + _offset < RowCount AndAlso value >= 0 Then FirstDisplayedScrollingRowIndex = value + _offset
                Catch
                End Try
            End Set
        End Property

        Friend Sub MakeVisible(displayIndex As Integer)
            Dim r = displayIndex + _offset
            If displayIndex < 0 OrElse r >= RowCount Then Return
            Try
                If Not Rows(r).Displayed Then FirstDisplayedScrollingRowIndex = r
            Catch
            End Try
        End Sub

        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            CloseEditorInternal(True)
            MyBase.OnScroll(e)
            Invalidate()
            _grid.UpdateFooter()
            If e.ScrollOrientation = ScrollOrientation.VerticalScroll AndAlso _view IsNot Nothing Then _view.OnTopRowChanged()
        End Sub

        ' ---------------- values ----------------
        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            MyBase.OnCellValueNeeded(e)
            Try
                If _view Is Nothing OrElse e.ColumnIndex >= _cols.Count Then Return
                Dim gc = _cols(e.ColumnIndex)
                Dim chk = CheckItem(gc)
                If e.RowIndex < _offset Then
                    e.Value = If(chk Is Nothing, CObj(gc.FilterText), False)
                    Return
                End If
                Dim h = HandleAt(e.RowIndex)
                If _view.IsGroupRow(h) Then
                    e.Value = If(chk Is Nothing, CObj(""), False)
                    Return
                End If
                Dim v = _view.GetRowCellValue(h, gc)
                If chk IsNot Nothing Then
                    e.Value = chk.IsChecked(v)
                Else
                    e.Value = _view.DisplayTextOf(gc, v, h)
                End If
            Catch ex As Exception
                ' a handler's error while painting must not break the grid's painting
            End Try
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            Try
                If _view Is Nothing OrElse e.RowIndex < _offset OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= _cols.Count Then Return
                Dim h = HandleAt(e.RowIndex)
                If Not _view.IsDataRow(h) Then Return
                Dim gc = _cols(e.ColumnIndex)
                Dim st = e.CellStyle
                Dim ap = _view.Appearance
                Dim disp = e.RowIndex - _offset
                If _view.OptionsView.EnableAppearanceEvenRow AndAlso disp Mod 2 = 1 Then ApplyAppearance(st, ap.EvenRow)
                If _view.OptionsView.EnableAppearanceOddRow AndAlso disp Mod 2 = 0 Then ApplyAppearance(st, ap.OddRow)
                ApplyAppearance(st, gc.AppearanceCell)
                Dim rs As New AppearanceObject()
                _view.OnRowStyle(New RowStyleEventArgs(h, rs))
                ApplyAppearance(st, rs)
                Dim cs As New AppearanceObject()
                _view.OnRowCellStyle(New RowCellStyleEventArgs(h, gc, cs))
                ApplyAppearance(st, cs)
                Dim custom = If(cs.Options.UseBackColor, cs.BackColor, If(rs.Options.UseBackColor, rs.BackColor, Color.Empty))
                Dim focused = h = _view.FocusedRowHandle
                Dim selA As AppearanceObject = Nothing
                If focused AndAlso CurrentCell IsNot Nothing AndAlso CurrentCell.ColumnIndex = e.ColumnIndex AndAlso _view.OptionsSelection.EnableAppearanceFocusedCell AndAlso _view.FocusRectStyle <> DrawFocusRectStyle.RowFocus AndAlso ap.FocusedCell.Options.UseBackColor Then
                    selA = ap.FocusedCell
                ElseIf focused AndAlso ap.FocusedRow.Options.UseBackColor AndAlso _view.OptionsSelection.EnableAppearanceFocusedRow Then
                    selA = ap.FocusedRow
                ElseIf ap.SelectedRow.Options.UseBackColor Then
                    selA = ap.SelectedRow
                End If
                If selA IsNot Nothing Then
                    st.SelectionBackColor = selA.BackColor
                    st.SelectionForeColor = selA.GetForeColor(st.ForeColor)
                ElseIf Not custom.IsEmpty Then
                    st.SelectionBackColor = Blend(custom, SystemColors.Highlight)
                    st.SelectionForeColor = st.ForeColor
                ElseIf focused AndAlso Not _view.OptionsSelection.EnableAppearanceFocusedCell AndAlso Not _view.OptionsSelection.MultiSelect Then
                    st.SelectionBackColor = SystemColors.Highlight
                End If
            Catch ex As Exception
                ' a handler's error while painting must not break the grid's painting
            End Try
        End Sub

        Private Shared Function Blend(a As Color, b As Color) As Color
            Return Color.FromArgb((CInt(a.R) * 2 + b.R) \ 3, (CInt(a.G) * 2 + b.G) \ 3, (CInt(a.B) * 2 + b.B) \ 3)
        End Function

        Friend Shared Sub ApplyAppearance(st As DataGridViewCellStyle, a As AppearanceObject)
            If a Is Nothing Then Return
            If a.Options.UseBackColor AndAlso Not a.BackColor.IsEmpty Then st.BackColor = a.BackColor
            If a.Options.UseForeColor AndAlso Not a.ForeColor.IsEmpty Then st.ForeColor = a.ForeColor
            If (a.Options.UseFont AndAlso a.Font IsNot Nothing) OrElse a.FontStyleDelta <> FontStyle.Regular OrElse a.FontSizeDelta <> 0 Then st.Font = a.GetFont(st.Font)
            If a.Options.UseTextOptions OrElse a.TextOptions.HAlignment <> HorzAlignment.Default Then
                If a.TextOptions.HAlignment <> HorzAlignment.Default OrElse a.TextOptions.VAlignment <> VertAlignment.Default Then
                    st.Alignment = CType(CInt(a.TextOptions.ToContentAlignment()), DataGridViewContentAlignment)
                End If
                If a.TextOptions.WordWrap = WordWrap.Wrap Then st.WrapMode = DataGridViewTriState.True
            End If
        End Sub

        ' ---------------- mouse and keys ----------------
        Private _mouseHandled As Boolean

        ''' Raises a mouse event on the view and the grid control (DXMouseEventArgs in the control's coordinates);
        ''' True when a handler set Handled.
        Private Function RaiseDX(kind As Integer, e As MouseEventArgs) As Boolean
            Dim p = _grid.PointToClient(PointToScreen(e.Location))
            Dim a As New DXMouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta)
            If _view IsNot Nothing Then _view.RaiseMouse(kind, a)
            _grid.RaiseMouse(kind, a)
            Return a.Handled
        End Function

        Private Function RaiseDXOther(kind As Integer) As Boolean
            Dim p = _grid.PointToClient(MousePosition)
            Dim a As New DXMouseEventArgs(MouseButtons.Left, If(kind = 1, 2, 1), p.X, p.Y, 0)
            If _view IsNot Nothing Then _view.RaiseOther(kind, a)
            _grid.RaiseOther(kind, a)
            Return a.Handled
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _mouseHandled = RaiseDX(0, e)
            If _editor IsNot Nothing AndAlso Not _editor.Bounds.Contains(e.Location) Then CloseEditorInternal(True)
            If _mouseHandled Then Return
            If _view IsNot Nothing AndAlso CheckBoxSelect AndAlso e.Button = MouseButtons.Left Then
                Dim ht = HitTest(e.X, e.Y)
                If ht.Type = DataGridViewHitTestType.RowHeader AndAlso ht.RowIndex >= _offset Then
                    Dim h = HandleAt(ht.RowIndex)
                    If _view.IsDataRow(h) Then
                        If _view.IsRowSelected(h) Then _view.UnselectRow(h) Else _view.SelectRow(h)
                        InvalidateRow(ht.RowIndex)
                        Return
                    End If
                End If
            End If
            If _view IsNot Nothing Then
                _downHandle = _view.FocusedRowHandle
                _downColumn = _view.FocusedColumn
                If e.Button = MouseButtons.Right Then
                    Dim ht = HitTest(e.X, e.Y)
                    If ht.Type = DataGridViewHitTestType.Cell AndAlso ht.RowIndex >= _offset Then
                        Dim h = HandleAt(ht.RowIndex)
                        If Not _view.GetSelectedRows().Contains(h) Then
                            _view.FocusedColumn = _cols(ht.ColumnIndex)
                            _view.FocusedRowHandle = h
                        End If
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If RaiseDX(1, e) Then Return
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If RaiseDX(2, e) OrElse _mouseHandled Then Return
            If e.Button = MouseButtons.Right AndAlso _view IsNot Nothing Then
                Dim gp = _grid.PointToClient(PointToScreen(e.Location))
                Dim hi = _view.CalcHitInfo(gp)
                Dim kind = If(hi.InColumnPanel, GridMenuType.Column, If(hi.InRow, GridMenuType.Row, GridMenuType.User))
                Dim menu As New DevExpress.XtraGrid.Menu.GridViewMenu(TryCast(_view, GridView))
                If kind = GridMenuType.Column AndAlso hi.Column IsNot Nothing AndAlso _view.OptionsMenu.EnableColumnMenu Then FillColumnMenu(menu, hi.Column)
                Dim a As New PopupMenuShowingEventArgs(kind, menu, hi, gp)
                _view.OnPopupMenuShowing(a)
                If a.Allow AndAlso a.Menu IsNot Nothing AndAlso a.Menu.Items.Count > 0 Then a.Menu.ShowPopup(_grid, gp)
            End If
        End Sub

        ''' The column header menu: sorting, grouping, best fit, auto filter row and find panel.
        Private Sub FillColumnMenu(menu As DevExpress.XtraGrid.Menu.GridViewMenu, gc As GridColumn)
            ' The DevExpress column menu also offers items such as the column chooser, the group
            ' by box and the filter editor, while this menu has only the items added below.
            Dim loc = DevExpress.XtraGrid.Localization.GridLocalizer.Active
            Dim add = Sub(id As DevExpress.XtraGrid.Localization.GridStringId, group As Boolean, act As Action)
                          menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem(loc.GetLocalizedString(id), Sub() act()) With {.BeginGroup = group})
                      End Sub
            If _view.OptionsCustomization.AllowSort AndAlso gc.OptionsColumn.AllowSort <> DefaultBoolean.False Then
                add(DevExpress.XtraGrid.Localization.GridStringId.MenuColumnSortAscending, False, Sub() SortBy(gc, DevExpress.Data.ColumnSortOrder.Ascending))
                add(DevExpress.XtraGrid.Localization.GridStringId.MenuColumnSortDescending, False, Sub() SortBy(gc, DevExpress.Data.ColumnSortOrder.Descending))
                If gc.SortOrder <> DevExpress.Data.ColumnSortOrder.None AndAlso gc.GroupIndex < 0 Then add(DevExpress.XtraGrid.Localization.GridStringId.MenuColumnClearSorting, False, Sub() gc.SortOrder = DevExpress.Data.ColumnSortOrder.None)
            End If
            ' No group panel is drawn here, so this menu item is the only way for a user to group
            ' by a column. In DevExpress, column headers can also be dragged onto the group panel,
            ' which is shown by default.
            If gc.GroupIndex >= 0 Then
                add(DevExpress.XtraGrid.Localization.GridStringId.MenuColumnUnGroup, True, Sub() gc.GroupIndex = -1)
            Else
                add(DevExpress.XtraGrid.Localization.GridStringId.MenuColumnGroup, True, Sub()
                                                                                             gc.GroupIndex = _view.GroupCount
                                                                                             _view.ExpandAllGroups()
                                                                                         End Sub)
            End If
            add(DevExpress.XtraGrid.Localization.GridStringId.MenuColumnBestFit, True, Sub() BestFit(gc))
            add(If(_view.OptionsView.ShowAutoFilterRow, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnAutoFilterRowHide, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnAutoFilterRowShow), True,
                Sub() _view.OptionsView.ShowAutoFilterRow = Not _view.OptionsView.ShowAutoFilterRow)
            add(If(_view.OptionsFind.AlwaysVisible, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnFindFilterHide, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnFindFilterShow), False,
                Sub()
                    _view.OptionsFind.AlwaysVisible = Not _view.OptionsFind.AlwaysVisible
                    If Not _view.OptionsFind.AlwaysVisible Then _view.ApplyFindFilter("")
                    UpdateChrome()
                End Sub)
        End Sub

        Private Sub SortBy(gc As GridColumn, order As DevExpress.Data.ColumnSortOrder)
            If gc.GroupIndex >= 0 Then
                gc.SortOrder = order
                Return
            End If
            Dim keep = _view.SortInfo.Take(_view.GroupCount).ToList()
            keep.Add(New GridColumnSortInfo(gc, order))
            _view.SortInfo.ClearAndAddRange(keep.ToArray(), _view.GroupCount)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            CloseEditorInternal(True)
            RaiseDX(3, e)
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If RaiseDXOther(0) Then _mouseHandled = True
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If RaiseDXOther(1) Then _mouseHandled = True
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If _view IsNot Nothing Then _view.RaiseOther(2, e)
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            If _view IsNot Nothing Then _view.RaiseOther(3, e)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            MyBase.OnDragOver(e)
            _grid.RaiseOther(2, e)
            If _view IsNot Nothing AndAlso _view.DragSource IsNot Nothing Then _view.DragSource.OnDragOver(e)
        End Sub

        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            MyBase.OnDragDrop(e)
            _grid.RaiseOther(3, e)
            If _view IsNot Nothing AndAlso _view.DragSource IsNot Nothing Then _view.DragSource.OnDragDrop(e)
        End Sub

        Protected Overrides Sub OnDragEnter(e As DragEventArgs)
            MyBase.OnDragEnter(e)
            _grid.RaiseOther(4, e)
        End Sub

        Protected Overrides Sub OnDragLeave(e As EventArgs)
            MyBase.OnDragLeave(e)
            _grid.RaiseOther(5, e)
        End Sub

        Protected Overrides Sub OnGiveFeedback(e As GiveFeedbackEventArgs)
            MyBase.OnGiveFeedback(e)
            _grid.RaiseOther(6, e)
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            If _view Is Nothing OrElse e.Button <> MouseButtons.Left OrElse e.Y < _bandH OrElse e.ColumnIndex < 0 Then Return
            Dim gc = _cols(e.ColumnIndex)
            If Not _view.OptionsCustomization.AllowSort OrElse gc.OptionsColumn.AllowSort = DefaultBoolean.False Then Return
            CloseEditorInternal(True)
            Dim order = If(gc.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, DevExpress.Data.ColumnSortOrder.Descending, DevExpress.Data.ColumnSortOrder.Ascending)
            ' Shift adds this column's sort to the existing ones, and a plain click replaces every
            ' sort that is not a group sort. Ctrl has no effect here, while in DevExpress
            ' Ctrl+click clears the column's sort.
            If (ModifierKeys And Keys.Shift) = Keys.Shift Then gc.SortOrder = order Else SortBy(gc, order)
        End Sub

        Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            If _view Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            If e.RowIndex < _offset Then
                ' the filter row takes the focus (no data row is focused) before its editor and buttons act
                If e.Button = MouseButtons.Left Then BeginInvoke(New MethodInvoker(Sub()
                                                                                        _view.SetFocused(GridControl.AutoFilterRowHandle, False)
                                                                                        If _view.FocusedRowHandle = GridControl.AutoFilterRowHandle AndAlso ShowEditorAt(e.RowIndex, e.ColumnIndex, Nothing) Then PressButtonAt(New Point(e.X, e.Y))
                                                                                    End Sub))
                Return
            End If
            Dim h = HandleAt(e.RowIndex)
            If _view.IsGroupRow(h) Then
                Dim lvl = _view.GetRowLevel(h)
                If e.ColumnIndex = 0 AndAlso e.X < lvl * 16 + 20 Then _view.SetRowExpanded(h, Not _view.GetRowExpanded(h))
                Return
            End If
            Dim gc = _cols(e.ColumnIndex)
            Dim r = GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            Dim gp = _grid.PointToClient(PointToScreen(New Point(r.X + e.X, r.Y + e.Y)))
            Dim ga As New MouseEventArgs(e.Button, e.Clicks, gp.X, gp.Y, e.Delta)
            Dim plain = Not _mouseHandled AndAlso e.Button = MouseButtons.Left AndAlso (ModifierKeys And (Keys.Control Or Keys.Shift)) = Keys.None
            ' The view acts on the click once the grid's own mouse handling is done: a handler that deletes or reloads
            ' rows (or picks a look-up's row and closes its drop-down) would otherwise take the clicked cell from under it.
            BeginInvoke(New MethodInvoker(Sub() CellClicked(h, gc, ga, plain, New Point(e.X, e.Y))))
        End Sub

        Private Sub CellClicked(h As Integer, gc As GridColumn, ga As MouseEventArgs, plain As Boolean, p As Point)
            If IsDisposed OrElse _view Is Nothing Then Return
            _view.OnRowClick(New RowClickEventArgs(ga, h))
            If _view Is Nothing Then Return
            ' a click on an editable check cell goes into its editor, which toggles it; the view raises no RowCellClick then
            If plain AndAlso CheckItem(gc) IsNot Nothing AndAlso CanEdit(gc) Then
                ToggleCheck(h, gc)
                Return
            End If
            _view.OnRowCellClick(New RowCellClickEventArgs(ga, h, gc, _view.GetRowCellValue(h, gc)))
            If _view Is Nothing OrElse Not plain OrElse CheckItem(gc) IsNot Nothing Then Return
            If Not _view.OptionsSelection.MultiSelect OrElse (_downHandle = h AndAlso _downColumn Is gc) Then
                If ShowEditorAt(RowOf(h), _cols.IndexOf(gc), Nothing) Then PressButtonAt(p)
            End If
        End Sub

        ' a click on an editor button (shown in the cell) presses it at once
        Private Sub PressButtonAt(p As Point)
            _editor.PerformLayout()
            Dim btn = TryCast(_editor.GetChildAtPoint(p, GetChildAtPointSkip.Invisible), Button)
            If btn IsNot Nothing Then btn.PerformClick()
        End Sub

        Protected Overrides Sub OnCellMouseDoubleClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseDoubleClick(e)
            If _view Is Nothing OrElse e.RowIndex < _offset Then Return
            Dim h = HandleAt(e.RowIndex)
            If _view.IsGroupRow(h) Then _view.SetRowExpanded(h, Not _view.GetRowExpanded(h))
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If _view IsNot Nothing Then _view.RaiseKey(0, e)
            _grid.RaiseKey(0, e)
            If e.Handled OrElse _view Is Nothing Then Return
            Dim cc = CurrentCell
            If cc IsNot Nothing Then
                Dim h = HandleAt(cc.RowIndex)
                If _view.IsGroupRow(h) AndAlso (e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right OrElse e.KeyCode = Keys.Add OrElse e.KeyCode = Keys.Subtract) Then
                    _view.SetRowExpanded(h, e.KeyCode = Keys.Right OrElse e.KeyCode = Keys.Add)
                    e.Handled = True
                    Return
                End If
                If (e.KeyCode = Keys.F2 OrElse e.KeyCode = Keys.Enter) AndAlso e.Modifiers = Keys.None Then
                    If CheckItem(_cols(cc.ColumnIndex)) IsNot Nothing Then
                        If _view.IsDataRow(h) Then ToggleCheck(h, _cols(cc.ColumnIndex))
                    Else
                        ShowEditorAt(cc.RowIndex, cc.ColumnIndex, Nothing)
                    End If
                    e.Handled = True
                    Return
                End If
                If e.KeyCode = Keys.Space AndAlso CheckItem(_cols(cc.ColumnIndex)) IsNot Nothing AndAlso _view.IsDataRow(h) Then
                    ToggleCheck(h, _cols(cc.ColumnIndex))
                    e.Handled = True
                    Return
                End If
                If e.KeyCode = Keys.C AndAlso e.Control Then
                    _view.CopyToClipboard()
                    e.Handled = True
                    Return
                End If
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            If _view IsNot Nothing Then _view.RaiseKey(1, e)
            _grid.RaiseKey(1, e)
            MyBase.OnKeyUp(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If _view IsNot Nothing Then _view.RaiseKey(2, e)
            _grid.RaiseKey(2, e)
            If e.Handled Then Return
            Dim cc = CurrentCell
            If cc IsNot Nothing AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> " "c Then
                If ShowEditorAt(cc.RowIndex, cc.ColumnIndex, e.KeyChar.ToString()) Then e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If _editor IsNot Nothing AndAlso _editor.ContainsFocus Then
                If keyData = Keys.Enter OrElse keyData = Keys.Tab Then
                    CloseEditorInternal(True)
                    Focus()
                    Return True
                ElseIf keyData = Keys.Escape Then
                    CloseEditorInternal(False)
                    Focus()
                    Return True
                End If
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        ' ---------------- editing ----------------
        Friend ReadOnly Property ActiveEditor As BaseEdit
            Get
                Return _editor
            End Get
        End Property

        Friend ReadOnly Property IsEditingCell As Boolean
            Get
                Return _editor IsNot Nothing
            End Get
        End Property

        Private ReadOnly _boolItem As New RepositoryItemCheckEdit()

        ''' The check box item of a column: its ColumnEdit, or a default one for a Boolean field.
        Private Function CheckItem(gc As GridColumn) As RepositoryItemCheckEdit
            If gc.ColumnEdit IsNot Nothing Then Return TryCast(gc.ColumnEdit, RepositoryItemCheckEdit)
            Return If(_view IsNot Nothing AndAlso _view.GetColumnType(gc) Is GetType(Boolean), _boolItem, Nothing)
        End Function

        Private Function CanEdit(gc As GridColumn) As Boolean
            Return _view.Editable AndAlso gc.OptionsColumn.AllowEdit AndAlso Not gc.OptionsColumn.ReadOnly AndAlso (gc.ColumnEdit Is Nothing OrElse Not gc.ColumnEdit.ReadOnly)
        End Function

        ''' A read-only view or column still opens a button editor, whose buttons act; its value is not written back.
        Private Function ButtonsOnly(gc As GridColumn) As Boolean
            Return _view.OptionsBehavior.Editable AndAlso gc.OptionsColumn.AllowEdit AndAlso TypeOf gc.ColumnEdit Is RepositoryItemButtonEdit
        End Function

        Private Sub ToggleCheck(h As Integer, gc As GridColumn)
            If Not CanEdit(gc) OrElse Not _view.OnShowingEditor() Then Return
            Dim chk = CheckItem(gc)
            Dim nv = If(chk.IsChecked(_view.GetRowCellValue(h, gc)), chk.ValueUnchecked, chk.ValueChecked)
            _view.OnCellValueChanging(h, gc, nv)
            Dim res As Object = Nothing
            If Not _view.OnValidatingEditor(nv, res) Then Return
            _view.SetRowCellValue(h, gc, res)
            _view.ModifiedRow = h
        End Sub

        Friend Sub BeginEditFocused()
            Dim cc = CurrentCell
            If cc IsNot Nothing Then ShowEditorAt(cc.RowIndex, cc.ColumnIndex, Nothing)
        End Sub

        ''' Opens the column's editor over a cell (a text editor when the column has none).
        Private Function ShowEditorAt(rowIndex As Integer, colIndex As Integer, firstChar As String) As Boolean
            If _view Is Nothing OrElse rowIndex < 0 OrElse colIndex < 0 OrElse colIndex >= _cols.Count Then Return False
            Dim gc = _cols(colIndex)
            Dim filter = rowIndex < _offset
            Dim h = HandleAt(rowIndex)
            Dim item As RepositoryItem
            If filter Then
                If CheckItem(gc) IsNot Nothing OrElse Not gc.OptionsFilter.AllowAutoFilter Then Return False
                ' a button editor keeps its buttons there, whatever its text style; other columns (spin and time editors too) filter through a text editor
                item = If(gc.ColumnEdit IsNot Nothing AndAlso gc.ColumnEdit.GetType() Is GetType(RepositoryItemButtonEdit), gc.ColumnEdit, New RepositoryItemTextEdit())
            Else
                If Not _view.IsDataRow(h) OrElse CheckItem(gc) IsNot Nothing OrElse Not (CanEdit(gc) OrElse ButtonsOnly(gc)) Then Return False
                If Not _view.OnShowingEditor() Then Return False
                item = _view.OnCustomRowCellEdit(h, gc, gc.ColumnEdit)
                If item Is Nothing Then
                    If Not _textItems.TryGetValue(gc, item) Then
                        item = New RepositoryItemTextEdit()
                        _textItems(gc) = item
                    End If
                End If
                If TypeOf item Is RepositoryItemCheckEdit Then Return False
            End If
            CloseEditorInternal(True)
            Dim ed = item.CreateEditor()
            ed.EditValue = If(filter, CObj(gc.FilterText), _view.GetRowCellValue(h, gc))
            ed.Bounds = GetCellDisplayRectangle(colIndex, rowIndex, False)
            _editor = ed
            _editHandle = h
            _editColumn = gc
            _editFilter = filter
            Controls.Add(ed)
            AddHandler ed.EditValueChanged, AddressOf EditorValueChanged
            AddHandler ed.Leave, AddressOf EditorLeave
            ed.Focus()
            If firstChar IsNot Nothing Then
                ed.Text = firstChar
                Dim tb = FindTextBox(ed)
                If tb IsNot Nothing Then tb.SelectionStart = tb.TextLength
            End If
            If Not filter Then _view.OnShownEditor()
            Return True
        End Function

        Private Shared Function FindTextBox(c As Control) As TextBoxBase
            If TypeOf c Is TextBoxBase Then Return DirectCast(c, TextBoxBase)
            For Each ch As Control In c.Controls
                Dim t = FindTextBox(ch)
                If t IsNot Nothing Then Return t
            Next
            Return Nothing
        End Function

        Private Sub EditorValueChanged(sender As Object, e As EventArgs)
            If sender IsNot _editor OrElse _editFilter Then Return
            _view.OnCellValueChanging(_editHandle, _editColumn, _editor.EditValue)
        End Sub

        Private Sub EditorLeave(sender As Object, e As EventArgs)
            If sender IsNot _editor OrElse Not IsHandleCreated Then Return
            BeginInvoke(New MethodInvoker(Sub()
                                              If sender IsNot _editor Then Return
                                              If _editor.ContainsFocus OrElse IsPopupOpen(_editor) Then Return
                                              CloseEditorInternal(True)
                                          End Sub))
        End Sub

        Private Shared Function IsPopupOpen(ed As Object) As Boolean
            Try
                Return CBool(ed.IsPopupOpen)
            Catch
                Return False
            End Try
        End Function

        Friend Sub PostEditorInternal()
            If _editor Is Nothing OrElse _editFilter Then Return
            WriteEditorValue(_editor.EditValue)
        End Sub

        Private Function WriteEditorValue(v As Object) As Boolean
            Dim old = _view.GetRowCellValue(_editHandle, _editColumn)
            If SameValue(old, v) Then Return True
            Dim res As Object = Nothing
            If Not _view.OnValidatingEditor(v, res) Then Return False
            _view.SetRowCellValue(_editHandle, _editColumn, res)
            _view.ModifiedRow = _editHandle
            Return True
        End Function

        Private Shared Function SameValue(a As Object, b As Object) As Boolean
            Dim na = a Is Nothing OrElse TypeOf a Is DBNull, nb = b Is Nothing OrElse TypeOf b Is DBNull
            If na OrElse nb Then Return na AndAlso nb
            Return a.Equals(b) OrElse a.ToString() = b.ToString()
        End Function

        Friend Sub CloseEditorInternal(commit As Boolean)
            If _editor Is Nothing Then Return
            Dim ed = _editor
            _editor = Nothing
            RemoveHandler ed.EditValueChanged, AddressOf EditorValueChanged
            RemoveHandler ed.Leave, AddressOf EditorLeave
            If commit AndAlso _view IsNot Nothing AndAlso (_editFilter OrElse CanEdit(_editColumn)) Then
                If _editFilter Then
                    Dim t = Convert.ToString(ed.EditValue)
                    Dim gc = _editColumn
                    If t <> gc.FilterText AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(Sub() gc.FilterText = t))
                Else
                    _editor = ed
                    Dim ok = WriteEditorValue(ed.EditValue)
                    _editor = Nothing
                    If Not ok Then
                        _editor = ed
                        AddHandler ed.EditValueChanged, AddressOf EditorValueChanged
                        AddHandler ed.Leave, AddressOf EditorLeave
                        Return
                    End If
                End If
            End If
            Dim hadFocus = ed.ContainsFocus
            Controls.Remove(ed)
            ed.Dispose()
            If hadFocus Then Focus()
            If Not _editFilter AndAlso _view IsNot Nothing Then _view.OnHiddenEditor()
            Invalidate()
        End Sub

        ' ---------------- painting ----------------
        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            Try
                If _view Is Nothing OrElse e.Handled Then Return
                If e.RowIndex = -1 Then
                    If e.ColumnIndex >= 0 Then PaintHeader(e)
                    Return
                End If
                If e.ColumnIndex = -1 Then
                    PaintIndicator(e)
                    Return
                End If
                If e.RowIndex < _offset Then
                    If ButtonCell(_cols(e.ColumnIndex).ColumnEdit) IsNot Nothing Then PaintButtons(e, ButtonCell(_cols(e.ColumnIndex).ColumnEdit), True)
                    If CheckItem(_cols(e.ColumnIndex)) IsNot Nothing Then
                        e.Paint(e.ClipBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border)
                        e.Handled = True
                    End If
                    Return
                End If
                Dim h = HandleAt(e.RowIndex)
                If _view.IsGroupRow(h) Then
                    Using b As New SolidBrush(_view.Appearance.GroupRow.GetBackColor(SystemColors.ControlLight))
                        e.Graphics.FillRectangle(b, e.CellBounds)
                    End Using
                    e.Graphics.DrawLine(SystemPens.ControlDark, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right, e.CellBounds.Bottom - 1)
                    e.Handled = True
                    Return
                End If
                Dim gc = _cols(e.ColumnIndex)
                Dim text = If(TypeOf e.FormattedValue Is String, CStr(e.FormattedValue), "")
                Dim merge = MergeState(e.RowIndex, gc)
                If _view.HasCustomDrawCell Then
                    Dim ap As New AppearanceObject()
                    Dim a As New RowCellCustomDrawEventArgs(e.Graphics, e.CellBounds, ap, h, gc, _view.GetRowCellValue(h, gc), text)
                    _view.OnCustomDrawCell(a)
                    If a.Handled Then
                        e.Handled = True
                        Return
                    End If
                    If ap.Options.UseBackColor OrElse ap.Options.UseForeColor OrElse a.DisplayText <> text Then
                        PaintCell(e, a.DisplayText, ap, merge)
                        Return
                    End If
                End If
                If merge <> 0 Then PaintCell(e, text, Nothing, merge)
                ' the row's own editor (CustomRowCellEdit) is drawn
                Dim ce = _view.OnCustomRowCellEdit(h, gc, gc.ColumnEdit)
                Dim be = TryCast(ce, RepositoryItemButtonEdit)
                If be IsNot Nothing AndAlso gc.ShowButtonMode = ShowButtonModeEnum.ShowAlways AndAlso be.Buttons.Count > 0 AndAlso Not TypeOf be Is RepositoryItemPopupBase Then
                    PaintButtons(e, be, False)
                ElseIf ButtonCell(ce) IsNot Nothing Then
                    PaintButtons(e, ButtonCell(ce), True)
                End If
            Catch ex As Exception
                ' a handler's error while painting must not break the grid's painting
            End Try
        End Sub

        ''' A button editor whose text box is hidden: its buttons fill the cell (the auto filter row's too).
        Private Shared Function ButtonCell(item As RepositoryItem) As RepositoryItemButtonEdit
            Dim be = TryCast(item, RepositoryItemButtonEdit)
            If be Is Nothing OrElse be.TextEditStyle <> DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor OrElse be.Buttons.Count = 0 OrElse TypeOf be Is RepositoryItemPopupBase Then Return Nothing
            Return be
        End Function

        Private Sub PaintButtons(e As DataGridViewCellPaintingEventArgs, be As RepositoryItemButtonEdit, fill As Boolean)
            If Not e.Handled Then e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim shown = be.Buttons.Where(Function(b) b.Visible).Reverse().ToList()
            Dim x = e.CellBounds.Right - 1
            For Each b In shown
                Dim cap = b.GetDisplayCaption()
                Dim w = If(fill, (x - e.CellBounds.X) \ (shown.Count - shown.IndexOf(b)), If(b.Width > 0, b.Width, Math.Max(20, TextRenderer.MeasureText(cap, e.CellStyle.Font).Width + 8)))
                x -= w
                Dim r As New Rectangle(x, e.CellBounds.Y + 1, w, e.CellBounds.Height - 3)
                Dim img = b.ImageOptions.Image
                If img Is Nothing Then
                    ButtonRenderer.DrawButton(e.Graphics, r, cap, e.CellStyle.Font, False, VisualStyles.PushButtonState.Normal)
                Else
                    ButtonRenderer.DrawButton(e.Graphics, r, cap, e.CellStyle.Font, img, New Rectangle(r.X + (r.Width - img.Width) \ 2, r.Y + (r.Height - img.Height) \ 2, img.Width, img.Height), False, VisualStyles.PushButtonState.Normal)
                End If
            Next
            e.Handled = True
        End Sub

        ''' 0: not merged; bit 1: merged with the row above; bit 2: merged with the row below.
        Private Function MergeState(rowIndex As Integer, gc As GridColumn) As Integer
            If Not _view.OptionsView.AllowCellMerge OrElse gc.OptionsColumn.AllowMerge = DefaultBoolean.False OrElse _view.GroupCount > 0 Then Return 0
            Dim h = HandleAt(rowIndex)
            Dim r = 0
            If rowIndex - 1 >= _offset AndAlso CanMerge(HandleAt(rowIndex - 1), h, gc) Then r = r Or 1
            If rowIndex + 1 < RowCount AndAlso CanMerge(h, HandleAt(rowIndex + 1), gc) Then r = r Or 2
            Return r
        End Function

        Private Function CanMerge(h1 As Integer, h2 As Integer, gc As GridColumn) As Boolean
            If Not _view.IsDataRow(h1) OrElse Not _view.IsDataRow(h2) Then Return False
            Dim v1 = _view.GetRowCellValue(h1, gc), v2 = _view.GetRowCellValue(h2, gc)
            Dim a = _view.OnCellMerge(New CellMergeEventArgs(h1, h2, gc, v1, v2))
            If a.Handled Then Return a.Merge
            If v1 Is Nothing OrElse TypeOf v1 Is DBNull Then Return False
            Return ColumnView.CompareValues(v1, v2) = 0
        End Function

        Private Sub PaintCell(e As DataGridViewCellPaintingEventArgs, text As String, ap As AppearanceObject, merge As Integer)
            Dim selected = (e.State And DataGridViewElementStates.Selected) <> 0
            Dim back = If(selected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor)
            Dim fore = If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor)
            If ap IsNot Nothing Then
                If ap.Options.UseBackColor Then back = If(selected, Blend(ap.BackColor, SystemColors.Highlight), ap.BackColor)
                If ap.Options.UseForeColor Then fore = ap.ForeColor
            End If
            Dim r = e.CellBounds
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, r)
            End Using
            Using p As New Pen(GridColor)
                e.Graphics.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                If (merge And 2) = 0 Then e.Graphics.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
            End Using
            If (merge And 1) = 0 Then
                Dim tr = New Rectangle(r.X + 2, r.Y, r.Width - 4, r.Height - 1)
                TextRenderer.DrawText(e.Graphics, text, If(ap IsNot Nothing AndAlso ap.Options.UseFont, ap.GetFont(e.CellStyle.Font), e.CellStyle.Font), tr, fore, ToFlags(e.CellStyle))
            End If
            e.Handled = True
        End Sub

        Private Shared Function ToFlags(st As DataGridViewCellStyle) As TextFormatFlags
            Dim f = TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
            Select Case st.Alignment
                Case DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter : f = f Or TextFormatFlags.HorizontalCenter
                Case DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight : f = f Or TextFormatFlags.Right
            End Select
            If st.WrapMode = DataGridViewTriState.True Then f = f Or TextFormatFlags.WordBreak Or TextFormatFlags.VerticalCenter Else f = f Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine
            Return f
        End Function

        Private Sub PaintHeader(e As DataGridViewCellPaintingEventArgs)
            Dim gc = _cols(e.ColumnIndex)
            Dim r = e.CellBounds
            Dim lower = New Rectangle(r.X, r.Y + _bandH, r.Width, r.Height - _bandH)
            Dim ap As New AppearanceObject()
            ap.Assign(gc.AppearanceHeader)
            Dim a As New ColumnHeaderCustomDrawEventArgs(e.Graphics, lower, gc, ap)
            _view.OnCustomDrawColumnHeader(a)
            If a.Handled Then
                e.Handled = True
                Return
            End If
            If _bandH = 0 AndAlso Not (a.Info.AllowColoring AndAlso ap.Options.UseBackColor) Then Return
            e.PaintBackground(r, False)
            If ap.Options.UseBackColor AndAlso (a.Info.AllowColoring OrElse _bandH > 0) Then
                Using b As Brush = If(ap.BackColor2.IsEmpty, New SolidBrush(ap.BackColor), CType(New Drawing2D.LinearGradientBrush(lower, ap.BackColor, ap.BackColor2, Drawing2D.LinearGradientMode.Vertical), Brush))
                    e.Graphics.FillRectangle(b, lower)
                End Using
            End If
            e.Graphics.DrawRectangle(SystemPens.ControlDark, lower.X, lower.Y, lower.Width - 1, lower.Height - 1)
            Dim tr = New Rectangle(lower.X + 3, lower.Y + 2, lower.Width - 6, lower.Height - 4)
            Dim st = Columns(e.ColumnIndex).HeaderCell.InheritedStyle
            TextRenderer.DrawText(e.Graphics, gc.GetCaption(), If(ap.Options.UseFont, ap.GetFont(st.Font), st.Font), tr, ap.GetForeColor(st.ForeColor), ToFlags(st) Or TextFormatFlags.WordBreak)
            e.Handled = True
        End Sub

        Private Sub PaintIndicator(e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < _offset Then Return
            Dim h = HandleAt(e.RowIndex)
            If CheckBoxSelect AndAlso _view.IsDataRow(h) Then
                e.Paint(e.ClipBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border)
                Dim sz = 13
                Dim pt = New Point(e.CellBounds.X + (e.CellBounds.Width - sz) \ 2, e.CellBounds.Y + (e.CellBounds.Height - sz) \ 2)
                CheckBoxRenderer.DrawCheckBox(e.Graphics, pt, If(_view.IsRowSelected(h), VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
                e.Handled = True
                Return
            End If
            Dim a As New RowIndicatorCustomDrawEventArgs(e.Graphics, e.CellBounds, h, New AppearanceObject())
            _view.OnCustomDrawRowIndicator(a)
            If a.Handled Then
                e.Handled = True
            ElseIf Not String.IsNullOrEmpty(a.Info.DisplayText) Then
                e.Paint(e.ClipBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border)
                TextRenderer.DrawText(e.Graphics, a.Info.DisplayText, e.CellStyle.Font, e.CellBounds, e.CellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub OnRowPostPaint(e As DataGridViewRowPostPaintEventArgs)
            MyBase.OnRowPostPaint(e)
            Try
                If _view Is Nothing OrElse e.RowIndex < _offset Then Return
                Dim h = HandleAt(e.RowIndex)
                If Not _view.IsGroupRow(h) Then Return
                Dim x0 = If(RowHeadersVisible, RowHeadersWidth, 0)
                Dim r = New Rectangle(x0, e.RowBounds.Y, Math.Max(0, DisplayRectangle.Width - x0), e.RowBounds.Height)
                Dim lvl = _view.GetRowLevel(h)
                Dim box = New Rectangle(r.X + lvl * 16 + 4, r.Y + (r.Height - 9) \ 2, 9, 9)
                e.Graphics.FillRectangle(Brushes.White, box)
                e.Graphics.DrawRectangle(SystemPens.ControlDarkDark, box)
                e.Graphics.DrawLine(SystemPens.ControlText, box.X + 2, box.Y + 4, box.Right - 2, box.Y + 4)
                If Not _view.GetRowExpanded(h) Then e.Graphics.DrawLine(SystemPens.ControlText, box.X + 4, box.Y + 2, box.X + 4, box.Bottom - 2)
                Dim tr = New Rectangle(box.Right + 6, r.Y, r.Width - (box.Right + 6 - r.X), r.Height)
                If _groupFont Is Nothing Then _groupFont = _view.Appearance.GroupRow.GetFont(New Font(If(DefaultCellStyle.Font, Font), FontStyle.Bold))
            Dim f = _groupFont
                TextRenderer.DrawText(e.Graphics, _view.GroupText(h), f, tr, _view.Appearance.GroupRow.GetForeColor(SystemColors.ControlText), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis)
            Catch ex As Exception
                ' a handler's error while painting must not break the grid's painting
            End Try
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            PaintBands(e.Graphics)
            _grid.UpdateFooter()
        End Sub

        Private Sub PaintBands(g As Graphics)
            Dim b = Banded
            If b Is Nothing OrElse _bandH = 0 OrElse Not ColumnHeadersVisible Then Return
            Dim depth = b.BandDepth()
            Dim rowH = _bandH \ Math.Max(1, depth)
            Dim spans As New Dictionary(Of GridBand, Rectangle)
            For i = 0 To _cols.Count - 1
                Dim band = TryCast(_cols(i), BandedGridColumn)?.OwnerBand
                If band Is Nothing Then Continue For
                Dim cr = GetColumnDisplayRectangle(i, False)
                If cr.Width <= 0 Then Continue For
                While band IsNot Nothing
                    Dim cur As Rectangle
                    spans(band) = If(spans.TryGetValue(band, cur), Rectangle.Union(cur, cr), cr)
                    band = band.ParentBand
                End While
            Next
            Dim hdr = If(RowHeadersVisible, RowHeadersWidth, 0)
            g.SetClip(New Rectangle(hdr, 0, Width - hdr, _bandH))
            For Each kv In spans
                Dim band = kv.Key
                Dim lvl = 0
                Dim p = band.ParentBand
                While p IsNot Nothing
                    lvl += 1
                    p = p.ParentBand
                End While
                Dim hgt = If(band.HasChildren, rowH, _bandH - lvl * rowH)
                Dim rect = New Rectangle(kv.Value.X, lvl * rowH, kv.Value.Width, hgt)
                Dim ap As New AppearanceObject()
                ap.Assign(b.Appearance.BandPanel)
                If band.AppearanceHeader.Options.UseBackColor OrElse band.AppearanceHeader.Options.UseForeColor OrElse band.AppearanceHeader.Options.UseFont OrElse band.AppearanceHeader.Options.UseTextOptions Then ap.Assign(band.AppearanceHeader)
                Dim a As New BandHeaderCustomDrawEventArgs(g, rect, band, ap)
                b.OnCustomDrawBandHeader(a)
                If a.Handled Then Continue For
                Using br As New SolidBrush(ap.GetBackColor(SystemColors.Control))
                    g.FillRectangle(br, rect)
                End Using
                g.DrawRectangle(SystemPens.ControlDark, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
                Dim fl = TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix
                fl = fl Or If(ap.Options.UseTextOptions AndAlso ap.TextOptions.HAlignment = HorzAlignment.Near, TextFormatFlags.Left, If(ap.Options.UseTextOptions AndAlso ap.TextOptions.HAlignment = HorzAlignment.Far, TextFormatFlags.Right, TextFormatFlags.HorizontalCenter))
                TextRenderer.DrawText(g, band.Caption, ap.GetFont(ColumnHeadersDefaultCellStyle.Font), New Rectangle(rect.X + 2, rect.Y, rect.Width - 4, rect.Height), ap.GetForeColor(SystemColors.ControlText), fl)
            Next
            g.ResetClip()
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            If _syncing > 0 OrElse _view Is Nothing OrElse e.Column.Index >= _cols.Count Then Return
            If e.Column.AutoSizeMode <> DataGridViewAutoSizeColumnMode.Fill Then
                _cols(e.Column.Index).SetWidthSilently(e.Column.Width)
                _view.OnColumnWidthChanged(_cols(e.Column.Index))
            End If
            Invalidate()
        End Sub

        ''' Widens columns to their caption and the text of their first rows.
        Friend Sub BestFit(only As GridColumn)
            If _view Is Nothing Then Return
            FlushLayout()
            _syncing += 1
            Try
                ' At most the first 500 display rows are measured, while DevExpress by default,
                ' with a BestFitMaxRowCount of -1, measures every row.
                Dim n = Math.Min(_view.DisplayCount(), 500)
                For i = 0 To _cols.Count - 1
                    Dim gc = _cols(i)
                    If only IsNot Nothing AndAlso gc IsNot only Then Continue For
                    Dim hf = If(Columns(i).HeaderCell.Style.Font, If(ColumnHeadersDefaultCellStyle.Font, Font))
                    Dim cf = If(Columns(i).DefaultCellStyle.Font, If(DefaultCellStyle.Font, Font))
                    Dim w = TextRenderer.MeasureText(gc.GetCaption(), hf).Width + 22
                    If CheckItem(gc) Is Nothing Then
                        For r = 0 To n - 1
                            Dim h = _view.DisplayToHandle(r)
                            If _view.IsDataRow(h) Then w = Math.Max(w, TextRenderer.MeasureText(_view.GetRowCellDisplayText(h, gc), cf).Width + 10)
                        Next
                    End If
                    w = Math.Max(w, Columns(i).MinimumWidth)
                    If gc.MaxWidth > 0 Then w = Math.Min(w, gc.MaxWidth)
                    gc.SetWidthSilently(w)
                    If Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill Then Columns(i).FillWeight = w Else Columns(i).Width = w
                Next
            Finally
                _syncing -= 1
            End Try
        End Sub

        ' ---------------- hit test ----------------
        Friend Sub FillHitInfo(hi As GridHitInfo, gridPoint As Point)
            FlushLayout()
            Dim p = PointToClient(_grid.PointToScreen(gridPoint))
            Dim ht = HitTest(p.X, p.Y)
            Select Case ht.Type
                Case DataGridViewHitTestType.Cell
                    hi.Column = _cols(ht.ColumnIndex)
                    hi.RowHandle = HandleAt(ht.RowIndex)
                    hi.HitTest = If(_view.IsGroupRow(hi.RowHandle), GridHitTest.Row, GridHitTest.RowCell)
                Case DataGridViewHitTestType.RowHeader
                    hi.RowHandle = HandleAt(ht.RowIndex)
                    hi.HitTest = GridHitTest.RowIndicator
                Case DataGridViewHitTestType.ColumnHeader
                    If p.Y < _bandH Then
                        hi.HitTest = GridHitTest.Band
                        Dim band = TryCast(_cols(ht.ColumnIndex), BandedGridColumn)?.OwnerBand
                        Dim lvl = BandLevelAt(p.Y)
                        While band IsNot Nothing AndAlso BandLevel(band) > lvl
                            band = band.ParentBand
                        End While
                        hi.Band = band
                    Else
                        hi.HitTest = GridHitTest.Column
                        hi.Column = _cols(ht.ColumnIndex)
                    End If
                Case DataGridViewHitTestType.TopLeftHeader
                    hi.HitTest = GridHitTest.ColumnPanel
                Case DataGridViewHitTestType.VerticalScrollBar
                    hi.HitTest = GridHitTest.VScrollBar
                Case DataGridViewHitTestType.HorizontalScrollBar
                    hi.HitTest = GridHitTest.HScrollBar
                ' A point over the footer panel lies below this host and gives None, while
                ' DevExpress reports a footer hit there.
                Case Else
                    hi.HitTest = If(p.Y >= 0 AndAlso p.Y < Height, GridHitTest.EmptyRow, GridHitTest.None)
            End Select
        End Sub

        Private Function BandLevelAt(y As Integer) As Integer
            Dim b = Banded
            If b Is Nothing Then Return 0
            Return y \ Math.Max(1, _bandH \ Math.Max(1, b.BandDepth()))
        End Function

        Private Shared Function BandLevel(band As GridBand) As Integer
            Dim l = 0
            Dim p = band.ParentBand
            While p IsNot Nothing
                l += 1
                p = p.ParentBand
            End While
            Return l
        End Function

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub
    End Class
End Namespace
