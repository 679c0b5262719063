' Stand-in for DevExpress.XtraGrid.Views.Grid (GridView, its Options* classes, GridViewAppearances, DetailMode,
' DrawFocusRectStyle, GridMultiSelectMode, GroupFooterShowMode), GridHitInfo, summary items, the grid menu and
' GridLocalizer, written from the program's use.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridView
        Inherits ColumnView

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            MyBase.New(grid)
        End Sub
    End Class

    Public Enum DetailMode
        [Default]
        Classic
        Embedded
    End Enum

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
        CheckBoxRowSelect
    End Enum

    Public Enum GroupFooterShowMode
        Hidden
        VisibleIfExpanded
        VisibleAlways
    End Enum

    Public Class GridOptionsView
        Private ReadOnly _view As ColumnView
        Private _showAutoFilterRow, _showFooter, _showViewCaption As Boolean
        Private _showColumnHeaders As Boolean = True
        Private _showIndicator As Boolean = True
        Private _columnAutoWidth As Boolean = True
        Private _rowAutoHeight As Boolean
        Private _showGroupedColumns As Boolean
        Private _showBands As Boolean = True

        Friend Sub New(v As ColumnView)
            _view = v
        End Sub

        Private Sub Changed()
            If _view IsNot Nothing Then _view.LayoutChanged()
        End Sub

        Public Property ShowAutoFilterRow As Boolean
            Get
                Return _showAutoFilterRow
            End Get
            Set(value As Boolean)
                _showAutoFilterRow = value
                Changed()
            End Set
        End Property

        Public Property ShowFooter As Boolean
            Get
                Return _showFooter
            End Get
            Set(value As Boolean)
                _showFooter = value
                Changed()
            End Set
        End Property

        Public Property ShowViewCaption As Boolean
            Get
                Return _showViewCaption
            End Get
            Set(value As Boolean)
                _showViewCaption = value
                Changed()
            End Set
        End Property

        Public Property ShowColumnHeaders As Boolean
            Get
                Return _showColumnHeaders
            End Get
            Set(value As Boolean)
                _showColumnHeaders = value
                Changed()
            End Set
        End Property

        Public Property ShowIndicator As Boolean
            Get
                Return _showIndicator
            End Get
            Set(value As Boolean)
                _showIndicator = value
                Changed()
            End Set
        End Property

        Public Property ColumnAutoWidth As Boolean
            Get
                Return _columnAutoWidth
            End Get
            Set(value As Boolean)
                _columnAutoWidth = value
                Changed()
            End Set
        End Property

        Public Property RowAutoHeight As Boolean
            Get
                Return _rowAutoHeight
            End Get
            Set(value As Boolean)
                _rowAutoHeight = value
                Changed()
            End Set
        End Property

        Public Property ShowGroupedColumns As Boolean
            Get
                Return _showGroupedColumns
            End Get
            Set(value As Boolean)
                _showGroupedColumns = value
                Changed()
            End Set
        End Property

        Public Property ShowBands As Boolean
            Get
                Return _showBands
            End Get
            Set(value As Boolean)
                _showBands = value
                Changed()
            End Set
        End Property

        Public Property ShowGroupPanel As Boolean = True
        Public Property AllowCellMerge As Boolean
        Public Property ColumnHeaderAutoHeight As DefaultBoolean = DefaultBoolean.Default
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ShowHorizontalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property GroupFooterShowMode As GroupFooterShowMode = GroupFooterShowMode.VisibleIfExpanded
        Public Property ShowGroupPanelColumnsAsSingleRow As Boolean
        Public Property HeaderFilterButtonShowMode As Integer
        Public Property WaitAnimationOptions As Integer
    End Class

    Public Class GridOptionsBehavior
        Private ReadOnly _view As ColumnView
        Private _editable As Boolean = True
        Private _readOnly As Boolean

        Friend Sub New(v As ColumnView)
            _view = v
        End Sub

        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value
                _view.LayoutChanged()
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                _view.LayoutChanged()
            End Set
        End Property

        Public Property AutoExpandAllGroups As Boolean
        Public Property AllowGroupExpandAnimation As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowPixelScrolling As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowFixedGroups As DefaultBoolean = DefaultBoolean.Default
        Public Property AutoPopulateColumns As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Private ReadOnly _view As ColumnView
        Private _multi As Boolean
        Private _mode As GridMultiSelectMode

        Friend Sub New(v As ColumnView)
            _view = v
        End Sub

        Public Property MultiSelect As Boolean
            Get
                Return _multi
            End Get
            Set(value As Boolean)
                _multi = value
                _view.LayoutChanged()
            End Set
        End Property

        Public Property MultiSelectMode As GridMultiSelectMode
            Get
                Return _mode
            End Get
            Set(value As GridMultiSelectMode)
                _mode = value
                _view.LayoutChanged()
            End Set
        End Property

        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHotTrackedRow As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowSort As Boolean = True
        Public Property AllowRowSizing As Boolean
        Public Property AllowMergedGrouping As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class GridOptionsDetail
        Public Property DetailMode As DetailMode
        Public Property EnableMasterViewMode As Boolean = True
        Public Property AllowExpandEmptyDetails As Boolean
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property ShowGroupSummaryEditorItem As Boolean
        Public Property ShowFooterItem As Boolean
    End Class

    Public Class GridOptionsFind
        Public Property AlwaysVisible As Boolean
        Public Property AllowFindPanel As Boolean = True
        Public Property FindNullPrompt As String = ""
        Public Property SearchInPreview As Boolean
        Public Property FindDelay As Integer = 1000
    End Class

    Public Class GridOptionsPrint
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
    End Class

    Public Class GridOptionsClipboard
        Public Property AllowCopy As DefaultBoolean = DefaultBoolean.Default
        Public Property CopyColumnHeaders As DefaultBoolean = DefaultBoolean.Default
    End Class

    ''' <summary>
    ''' This class has no members here, whereas the DevExpress GridOptionsFilter carries the view's
    ''' filtering settings.
    ''' </summary>
    Public Class GridOptionsFilter
    End Class

    ''' Appearances of a view's elements.
    Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject()
        Public ReadOnly Property EvenRow As New AppearanceObject()
        Public ReadOnly Property OddRow As New AppearanceObject()
        Public ReadOnly Property FocusedRow As New AppearanceObject()
        Public ReadOnly Property FocusedCell As New AppearanceObject()
        Public ReadOnly Property SelectedRow As New AppearanceObject()
        Public ReadOnly Property HideSelectionRow As New AppearanceObject()
        Public ReadOnly Property HeaderPanel As New AppearanceObject()
        Public ReadOnly Property BandPanel As New AppearanceObject()
        Public ReadOnly Property FooterPanel As New AppearanceObject()
        Public ReadOnly Property GroupRow As New AppearanceObject()
        Public ReadOnly Property GroupFooter As New AppearanceObject()
        Public ReadOnly Property GroupButton As New AppearanceObject()
        Public ReadOnly Property GroupPanel As New AppearanceObject()
        Public ReadOnly Property Preview As New AppearanceObject()
        Public ReadOnly Property ViewCaption As New AppearanceObject()
        Public ReadOnly Property FilterPanel As New AppearanceObject()
        Public ReadOnly Property FilterCloseButton As New AppearanceObject()
        Public ReadOnly Property ColumnFilterButton As New AppearanceObject()
        Public ReadOnly Property ColumnFilterButtonActive As New AppearanceObject()
        Public ReadOnly Property FixedLine As New AppearanceObject()
        Public ReadOnly Property Empty As New AppearanceObject()
        Public ReadOnly Property VertLine As New AppearanceObject()
        Public ReadOnly Property HorzLine As New AppearanceObject()
        Public ReadOnly Property RowSeparator As New AppearanceObject()
        Public ReadOnly Property Card As New AppearanceObject()
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Public Enum GridHitTest
        None
        RowCell
        Row
        RowIndicator
        GroupPanel
        Column
        ColumnPanel
        ColumnButton
        RowGroupButton
        EmptyRow
        Footer
        FilterPanel
        Band
        BandPanel
        VScrollBar
        HScrollBar
        ViewCaption
        ColumnEdge
        RowEdge
    End Enum

    ''' What is at a point of the grid: row handle, column, kind.
    Public Class GridHitInfo
        Public Property HitPoint As Point
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Public Property Band As DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Public Property HitTest As GridHitTest
        Public Property View As ColumnView

        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.Row OrElse HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator OrElse HitTest = GridHitTest.RowGroupButton
            End Get
        End Property

        Public ReadOnly Property InRowCell As Boolean
            Get
                Return HitTest = GridHitTest.RowCell
            End Get
        End Property

        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property

        Public ReadOnly Property InColumnPanel As Boolean
            Get
                Return HitTest = GridHitTest.Column OrElse HitTest = GridHitTest.ColumnPanel
            End Get
        End Property

        Public ReadOnly Property InGroupRow As Boolean
            Get
                Return InRow AndAlso RowHandle < 0 AndAlso RowHandle <> GridControl.InvalidRowHandle AndAlso View IsNot Nothing AndAlso View.IsGroupRow(RowHandle)
            End Get
        End Property

        Public ReadOnly Property InDataRow As Boolean
            Get
                Return InRow AndAlso View IsNot Nothing AndAlso View.IsDataRow(RowHandle)
            End Get
        End Property

        Public ReadOnly Property IsValid As Boolean
            Get
                Return HitTest <> GridHitTest.None
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid

    ''' A summary of a field (footer or group row).
    Public Class GridSummaryItem
        Public Sub New()
        End Sub

        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub

        Public Property SummaryType As DevExpress.Data.SummaryItemType
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object
        Public Property Mode As Integer
        ''' <summary>
        ''' In this stub this is a plain stored value that nothing computes, whereas in DevExpress
        ''' the view calculates the summary result from its rows.
        ''' </summary>
        Public Property SummaryValue As Object
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub

        Public Sub New(summaryType As DevExpress.Data.SummaryItemType)
            Me.SummaryType = summaryType
        End Sub
    End Class

    Public Class GridGroupSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, showInGroupColumnFooter As GridColumn, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
            Me.ShowInGroupColumnFooter = showInGroupColumnFooter
        End Sub

        Public Property ShowInGroupColumnFooter As GridColumn
    End Class

    Public Class GridGroupSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridGroupSummaryItem)

        Public Sub AddRange(items As GridSummaryItem())
            For Each i In items
                Add(DirectCast(i, GridGroupSummaryItem))
            Next
        End Sub

        Public Overloads Function Add(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, showInColumn As GridColumn, displayFormat As String) As GridGroupSummaryItem
            Dim g As New GridGroupSummaryItem(summaryType, fieldName, showInColumn, displayFormat)
            Add(g)
            Return g
        End Function
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSummaryItem)

        Private ReadOnly _column As GridColumn

        Friend Sub New(c As GridColumn)
            _column = c
        End Sub

        Public Sub AddRange(items As GridSummaryItem())
            For Each i In items
                Add(DirectCast(i, GridColumnSummaryItem))
            Next
        End Sub

        Public Overloads Function Add() As GridColumnSummaryItem
            Dim g As New GridColumnSummaryItem()
            Add(g)
            Return g
        End Function

        Public Overloads Function Add(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String) As GridColumnSummaryItem
            Dim g As New GridColumnSummaryItem(summaryType, fieldName, displayFormat)
            Add(g)
            Return g
        End Function

        Public Overloads Function Add(summaryType As DevExpress.Data.SummaryItemType) As GridColumnSummaryItem
            Return Add(summaryType, _column.FieldName, "")
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Menu
    ''' The grid's context menu (a DXPopupMenu with the view it belongs to).
    Public Class GridViewMenu
        Inherits DevExpress.Utils.Menu.DXPopupMenu

        Public Sub New(view As DevExpress.XtraGrid.Views.Grid.GridView)
            Me.View = view
        End Sub

        Public ReadOnly Property View As DevExpress.XtraGrid.Views.Grid.GridView
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Localization
    ''' Grid strings; the program sets Active to its own localizer.
    Public Class GridLocalizer
        Public Shared Property Active As GridLocalizer = New GridLocalizer()

        ''' <summary>
        ''' Only these ten ids get text, and any other id, such as FindControlFindButton, returns
        ''' its enum name. The DevExpress localizer, by contrast, supplies English text for every
        ''' id.
        ''' </summary>
        Public Overridable Function GetLocalizedString(id As GridStringId) As String
            Select Case id
                Case GridStringId.MenuColumnSortAscending : Return "Sort Ascending"
                Case GridStringId.MenuColumnSortDescending : Return "Sort Descending"
                Case GridStringId.MenuColumnClearSorting : Return "Clear Sorting"
                Case GridStringId.MenuColumnGroup : Return "Group By This Column"
                Case GridStringId.MenuColumnUnGroup : Return "Ungroup"
                Case GridStringId.MenuColumnBestFit : Return "Best Fit"
                Case GridStringId.MenuColumnAutoFilterRowShow : Return "Show Auto Filter Row"
                Case GridStringId.MenuColumnAutoFilterRowHide : Return "Hide Auto Filter Row"
                Case GridStringId.MenuColumnFindFilterShow : Return "Show Find Panel"
                Case GridStringId.MenuColumnFindFilterHide : Return "Hide Find Panel"
            End Select
            Return id.ToString()
        End Function
    End Class

    ''' <summary>
    ''' This enum has far fewer members than the DevExpress one, so the numeric values of its ids
    ''' need not match the library's.
    ''' </summary>
    Public Enum GridStringId
        FindControlFindButton
        FindControlClearButton
        MenuColumnSortAscending
        MenuColumnSortDescending
        MenuColumnClearSorting
        MenuColumnGroup
        MenuColumnUnGroup
        MenuColumnBestFit
        MenuColumnFilterEditor
        MenuColumnAutoFilterRowShow
        MenuColumnAutoFilterRowHide
        MenuColumnFindFilterShow
        MenuColumnFindFilterHide
        MenuGroupPanelShow
        MenuGroupPanelHide
        MenuGroupPanelFullExpand
        MenuGroupPanelFullCollapse
        MenuGroupPanelClearGrouping
        GridGroupPanelText
        GridNewRowText
        FilterPanelCustomizeButton
        MenuColumnColumnCustomization
        MenuColumnRemoveColumn
        MenuFooterSum
        MenuFooterCount
        MenuFooterNone
    End Enum
End Namespace
