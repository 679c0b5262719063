' Stand-in for DevExpress.XtraEditors.GridLookUpEdit, SearchLookUpEdit and their repository items
' (RepositoryItemGridLookUpEdit, RepositoryItemSearchLookUpEdit), written from the program's use. The drop-down is a
' GridControl that shows the data source through the Properties' View; the chosen row's ValueMember is the EditValue.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItemGridLookUpEditBase
        Inherits RepositoryItemLookUpEditBase

        Private _view As ColumnView

        ''' The view of the drop-down grid.
        Public Property View As GridView
            Get
                Return TryCast(PopupView, GridView)
            End Get
            Set(value As GridView)
                PopupView = value
            End Set
        End Property

        Public Property PopupView As ColumnView
            Get
                If _view Is Nothing Then
                    _view = New GridView() With {.IsLookUpView = True}
                    If DataSource IsNot Nothing Then _view.SetDataSource(DataSource, "")
                End If
                Return _view
            End Get
            Set(value As ColumnView)
                _view = value
                If value IsNot Nothing Then value.IsLookUpView = True
                OnPropertiesChanged()
            End Set
        End Property

        Public Property AutoComplete As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property ViewType As Integer
        Public Property AllowMultiSelect As Boolean

        ''' Fills the view's columns from the data source's fields.
        Public Sub PopulateViewColumns()
            PopupView.SetDataSource(DataSource, "")
            PopupView.PopulateColumns()
        End Sub

        Protected Overrides Sub OnDataSourceChanged()
            If _view IsNot Nothing Then _view.SetDataSource(DataSource, "")
            MyBase.OnDataSourceChanged()
        End Sub

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim g = TryCast(item, RepositoryItemGridLookUpEditBase)
            ' The copy takes this item's view object itself, so every editor made from either item
            ' shows and changes one GridView, including its columns, find text and selection; in
            ' DevExpress, Assign gives the copy a view of its own with the settings copied into
            ' it.
            If g IsNot Nothing Then _view = g._view
        End Sub
    End Class

    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemGridLookUpEditBase

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "GridLookUpEdit"
            End Get
        End Property

        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New DevExpress.XtraEditors.GridLookUpEdit()
        End Function
    End Class

    Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemGridLookUpEditBase

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "SearchLookUpEdit"
            End Get
        End Property

        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New DevExpress.XtraEditors.SearchLookUpEdit()
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors

    Public Class GridLookUpEditBase
        Inherits LookUpEditBase

        Private _grid As GridControl
        Private _find As TextBox

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemGridLookUpEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemGridLookUpEditBase
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemGridLookUpEditBase)
            End Get
        End Property

        Protected Overridable ReadOnly Property ShowSearchBox As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Function CreatePopupContent() As Control
            Dim v = Properties.PopupView
            Dim panel As New Panel()
            _grid = New GridControl() With {.Dock = DockStyle.Fill}
            panel.Controls.Add(_grid)
            If ShowSearchBox Then
                ' The search box here is a plain TextBox that calls ApplyFindFilter on every
                ' change of its text; DevExpress shows its find panel, with Find and Clear
                ' buttons, in this place.
                _find = New TextBox() With {.Dock = DockStyle.Top}
                panel.Controls.Add(_find)
                AddHandler _find.TextChanged, Sub() v.ApplyFindFilter(_find.Text)
                AddHandler _find.KeyDown, Sub(s, e) OnPopupKey(e)
            End If
            v.ApplyFindFilter(If(SearchText, ""))
            _grid.DataSource = Properties.DataSource
            _grid.MainView = v
            Dim w = Math.Max(Width, If(Properties.PopupFormSize.Width > 0, Properties.PopupFormSize.Width, Math.Min(700, v.GetVisibleColumns().Sum(Function(c) c.Width) + 50)))
            Dim h = If(Properties.PopupFormSize.Height > 0, Properties.PopupFormSize.Height, 260)
            panel.Size = New Size(w, h)
            Dim idx = Properties.GetRowIndexByKeyValue(EditValue)
            Dim rh = If(idx >= 0, v.GetRowHandle(idx), GridControl.InvalidRowHandle)
            If rh <> GridControl.InvalidRowHandle Then v.FocusedRowHandle = rh Else If v.RowCount > 0 Then v.FocusedRowHandle = v.GetVisibleRowHandle(0)
            v.MakeRowVisible(v.FocusedRowHandle)
            AddHandler v.RowClick, AddressOf PopupRowClick
            AddHandler v.SelectionChanged, AddressOf PopupSelectionChanged
            Return panel
        End Function

        ' Rows ticked in a check-box column make the text (the caller's CustomDisplayText reads the ticks): shown at each tick.
        Private Sub PopupSelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs)
            UpdateDisplay()
        End Sub

        Private Sub PopupRowClick(sender As Object, e As RowClickEventArgs)
            Dim v = Properties.PopupView
            If v.OptionsSelection.MultiSelect AndAlso v.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect Then Return
            If e.Button = MouseButtons.Left AndAlso v.IsDataRow(e.RowHandle) Then PickFocused()
        End Sub

        Private Sub PickFocused()
            Dim v = Properties.PopupView
            Dim row = v.GetRow(v.FocusedRowHandle)
            If row Is Nothing Then Return
            ClosePopup()
            ChooseRow(row)
            Focus()
        End Sub

        Protected Overrides Sub RefreshPopup()
            Properties.PopupView.ApplyFindFilter(If(SearchText, ""))
        End Sub

        Protected Overrides Sub OnPopupKey(e As KeyEventArgs)
            Dim v = Properties.PopupView
            Select Case e.KeyCode
                Case Keys.Down : v.MoveNext()
                Case Keys.Up : v.MovePrev()
                Case Keys.PageDown : v.MoveBy(10)
                Case Keys.PageUp : v.MoveBy(-10)
                Case Keys.Enter
                    PickFocused()
                    e.SuppressKeyPress = True
                Case Else : Return
            End Select
            v.MakeRowVisible(v.FocusedRowHandle)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnPopupClosing(content As Control)
            Dim v = Properties.PopupView
            RemoveHandler v.RowClick, AddressOf PopupRowClick
            RemoveHandler v.SelectionChanged, AddressOf PopupSelectionChanged
            If _grid IsNot Nothing Then
                _grid.MainView = Nothing
                _grid.ViewCollection.Remove(v)
            End If
            _grid = Nothing
            _find = Nothing
            ' The text is shown again as the drop-down closes: rows ticked in a check-box column change it.
            UpdateDisplay()
        End Sub
    End Class

    ''' A lookup editor whose drop-down is a grid view.
    Public Class GridLookUpEdit
        Inherits GridLookUpEditBase

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemGridLookUpEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemGridLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemGridLookUpEdit)
            End Get
        End Property

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "GridLookUpEdit"
            End Get
        End Property
    End Class

    ''' A grid lookup whose drop-down has a search box that filters its rows.
    Public Class SearchLookUpEdit
        Inherits GridLookUpEditBase

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemSearchLookUpEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSearchLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemSearchLookUpEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property ShowSearchBox As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "SearchLookUpEdit"
            End Get
        End Property
    End Class
End Namespace
