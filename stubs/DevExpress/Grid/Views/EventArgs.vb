' Stand-in for the event argument types of DevExpress.XtraGrid views (Views.Base, Views.Grid),
' written from the program's use.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraGrid.Views.Base

    Public Class RowEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub

        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Class RowAllowEventArgs
        Inherits RowEventArgs

        Public Sub New(rowHandle As Integer, allow As Boolean)
            MyBase.New(rowHandle)
            Me.Allow = allow
        End Sub

        Public Property Allow As Boolean
    End Class

    Public Delegate Sub RowAllowEventHandler(sender As Object, e As RowAllowEventArgs)

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs

        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub

        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs

        Public Sub New(prevFocusedColumn As GridColumn, focusedColumn As GridColumn)
            Me.PrevFocusedColumn = prevFocusedColumn
            Me.FocusedColumn = focusedColumn
        End Sub

        Public ReadOnly Property PrevFocusedColumn As GridColumn
        Public ReadOnly Property FocusedColumn As GridColumn
    End Class

    Public Delegate Sub FocusedColumnChangedEventHandler(sender As Object, e As FocusedColumnChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs

        Public Sub New(column As GridColumn, value As Object, displayText As String, rowHandle As Integer)
            Me.Column = column
            Me.Value = value
            Me.DisplayText = displayText
            Me.ListSourceRowIndex = rowHandle
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public ReadOnly Property ListSourceRowIndex As Integer
    End Class

    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)

    Public Class CustomColumnDataEventArgs
        Inherits EventArgs

        Public Sub New(column As GridColumn, listSourceRowIndex As Integer, value As Object, isGetData As Boolean, row As Object)
            Me.Column = column
            Me.ListSourceRowIndex = listSourceRowIndex
            Me.Value = value
            Me.IsGetData = isGetData
            Me.Row = row
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public Property Value As Object
        Public ReadOnly Property IsGetData As Boolean
        Public ReadOnly Property Row As Object

    End Class

    Public Delegate Sub CustomColumnDataEventHandler(sender As Object, e As CustomColumnDataEventArgs)

    Public Class ValidateRowEventArgs
        Inherits RowEventArgs

        Public Sub New(rowHandle As Integer, row As Object)
            MyBase.New(rowHandle)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
    End Class

    Public Delegate Sub ValidateRowEventHandler(sender As Object, e As ValidateRowEventArgs)

    Public Class InitNewRowEventArgs
        Inherits RowEventArgs

        Public Sub New(rowHandle As Integer)
            MyBase.New(rowHandle)
        End Sub
    End Class

    Public Delegate Sub InitNewRowEventHandler(sender As Object, e As InitNewRowEventArgs)

    ''' Paint arguments of a cell; Handled = True keeps the grid from drawing it.
    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs

        Public Sub New(g As Graphics, bounds As Rectangle, appearance As AppearanceObject, rowHandle As Integer, column As GridColumn, cellValue As Object, displayText As String)
            Me.Graphics = g
            Me.Bounds = bounds
            Me.Appearance = appearance
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.DisplayText = displayText
            Cache = New DevExpress.Utils.Drawing.GraphicsCache(g)
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Cache As DevExpress.Utils.Drawing.GraphicsCache
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property CellValue As Object
        Public Property DisplayText As String
        Public Property Handled As Boolean

        ''' <summary>
        ''' DefaultDraw has an empty body in this stub, so a handler that calls it gets no painting
        ''' at all. In DevExpress it paints the cell with the grid's default look, and handlers
        ''' often call it before drawing extra content on top.
        ''' </summary>
        Public Sub DefaultDraw()
        End Sub
    End Class

    Public Delegate Sub RowCellCustomDrawEventHandler(sender As Object, e As RowCellCustomDrawEventArgs)

    Public Class GridCell
        Public Sub New(rowHandle As Integer, column As GridColumn)
            Me.RowHandle = rowHandle
            Me.Column = column
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
    End Class

    Public Class ColumnEventArgs
        Inherits EventArgs

        Public Sub New(column As GridColumn)
            Me.Column = column
        End Sub

        Public ReadOnly Property Column As GridColumn
    End Class

    Public Delegate Sub ColumnEventHandler(sender As Object, e As ColumnEventArgs)
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class RowCellStyleEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Appearance = appearance
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property CellValue As Object
        ''' <summary>
        ''' State is a plain Integer that is never assigned here, so it always reads 0. In
        ''' DevExpress, State reports GridRowCellState flags such as focused or selected, so style
        ''' handlers that test it behave differently under this stub.
        ''' </summary>
        Public ReadOnly Property State As Integer
    End Class

    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    Public Class RowStyleEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property HighPriority As Boolean
        ''' <summary>
        ''' As with RowCellStyleEventArgs, State is an Integer that stays 0 in this stub. The
        ''' DevExpress property carries GridRowCellState flags describing the row.
        ''' </summary>
        Public ReadOnly Property State As Integer
    End Class

    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    Public Class RowClickEventArgs
        Inherits MouseEventArgs

        Public Sub New(e As MouseEventArgs, rowHandle As Integer)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public Property Handled As Boolean
        ''' <summary>
        ''' HitInfo is never set by the constructor, so it is always Nothing in this stub. In
        ''' DevExpress it describes what was clicked.
        ''' </summary>
        Public ReadOnly Property HitInfo As ViewInfo.GridHitInfo
    End Class

    Public Delegate Sub RowClickEventHandler(sender As Object, e As RowClickEventArgs)

    Public Class RowCellClickEventArgs
        Inherits MouseEventArgs

        Public Sub New(e As MouseEventArgs, rowHandle As Integer, column As GridColumn, cellValue As Object)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub RowCellClickEventHandler(sender As Object, e As RowCellClickEventArgs)

    Public Class CellMergeEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle1 As Integer, rowHandle2 As Integer, column As GridColumn, cellValue1 As Object, cellValue2 As Object)
            Me.RowHandle1 = rowHandle1
            Me.RowHandle2 = rowHandle2
            Me.Column = column
            Me.CellValue1 = cellValue1
            Me.CellValue2 = cellValue2
        End Sub

        Public ReadOnly Property RowHandle1 As Integer
        Public ReadOnly Property RowHandle2 As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue1 As Object
        Public ReadOnly Property CellValue2 As Object
        Public Property Merge As Boolean
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub CellMergeEventHandler(sender As Object, e As CellMergeEventArgs)

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, repositoryItem As RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.RepositoryItem = repositoryItem
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As RepositoryItem
    End Class

    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)

    Public Class ColumnHeaderCustomDrawEventArgs
        Inherits EventArgs

        Public Sub New(g As Graphics, bounds As Rectangle, column As GridColumn, appearance As AppearanceObject)
            Me.Graphics = g
            Me.Bounds = bounds
            Me.Column = column
            Me.Appearance = appearance
            Cache = New DevExpress.Utils.Drawing.GraphicsCache(g)
            Info = New DevExpress.Utils.Drawing.HeaderObjectInfoArgs()
            Info.Caption = If(column Is Nothing, "", column.GetCaption())
            Info.Bounds = bounds
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Cache As DevExpress.Utils.Drawing.GraphicsCache
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property Info As DevExpress.Utils.Drawing.HeaderObjectInfoArgs
        Public Property Handled As Boolean

        ''' <summary>
        ''' DefaultDraw is empty here, so the header is not painted when a handler calls it.
        ''' DevExpress draws the standard column header in that call.
        ''' </summary>
        Public Sub DefaultDraw()
        End Sub
    End Class

    Public Delegate Sub ColumnHeaderCustomDrawEventHandler(sender As Object, e As ColumnHeaderCustomDrawEventArgs)

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs

        Public Sub New(g As Graphics, bounds As Rectangle, rowHandle As Integer, appearance As AppearanceObject)
            Me.Graphics = g
            Me.Bounds = bounds
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
            Cache = New DevExpress.Utils.Drawing.GraphicsCache(g)
            Info = New IndicatorObjectInfoArgs() With {.Bounds = bounds, .IsRowIndicator = rowHandle >= 0}
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Cache As DevExpress.Utils.Drawing.GraphicsCache
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property Info As IndicatorObjectInfoArgs
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub RowIndicatorCustomDrawEventHandler(sender As Object, e As RowIndicatorCustomDrawEventArgs)

    Public Enum GridMenuType
        User
        Summary
        Column
        Group
        Row
    End Enum

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs

        Public Sub New(menuType As GridMenuType, menu As DevExpress.XtraGrid.Menu.GridViewMenu, hitInfo As ViewInfo.GridHitInfo, point As Point)
            Me.MenuType = menuType
            Me.Menu = menu
            Me.HitInfo = hitInfo
            Me.Point = point
        End Sub

        Public ReadOnly Property MenuType As GridMenuType
        Public Property Menu As DevExpress.XtraGrid.Menu.GridViewMenu
        Public ReadOnly Property HitInfo As ViewInfo.GridHitInfo
        Public ReadOnly Property Point As Point
        Public Property Allow As Boolean = True
    End Class

    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)

    ''' Where rows dragged over a grid view would go: the row under the pointer, before or after it.
    Public Class DragOverGridEventArgs
        Inherits EventArgs

        Public Property Handled As Boolean
        Public Property Cursor As Cursor = Cursors.Default
        Public Property Action As DevExpress.Utils.DragDrop.DragDropActions
        Public Property InsertIndicatorLocation As Object
        Public Property InsertType As DevExpress.Utils.DragDrop.InsertType
        Public Property Source As Object
        Public Property DataRow As Object
        Public Property HitInfo As ViewInfo.GridHitInfo

        ''' <summary>
        ''' The placement comes only from the row under the pointer. Over a data row the result is
        ''' always Before that row. Anywhere else it is After, with the location set to RowCount -
        ''' 1; for example, with 5 rows the location is 4. DevExpress also chooses between Before
        ''' and After from where the pointer sits within the hovered row, so a drop in the lower
        ''' part of a row can land after it there but lands before it in this stub.
        ''' </summary>
        Public Shared Function GetDragOverGridEventArgs(e As DevExpress.Utils.DragDrop.DragOverEventArgs) As DragOverGridEventArgs
            Dim r As New DragOverGridEventArgs() With {.Action = e.Action, .Source = e.Source}
            Dim v = TryCast(e.Target, ColumnView)
            If v Is Nothing OrElse v.GridControl Is Nothing Then Return r
            Dim pt = v.GridControl.PointToClient(e.Location)
            Dim hi = v.CalcHitInfo(pt)
            r.HitInfo = hi
            If v.IsDataRow(hi.RowHandle) Then
                r.DataRow = v.GetRow(hi.RowHandle)
                r.InsertIndicatorLocation = hi.RowHandle
                r.InsertType = DevExpress.Utils.DragDrop.InsertType.Before
            Else
                r.InsertType = DevExpress.Utils.DragDrop.InsertType.After
                r.InsertIndicatorLocation = v.RowCount - 1
            End If
            r.Cursor = If(e.Action = DevExpress.Utils.DragDrop.DragDropActions.None, Cursors.No, Cursors.Default)
            Return r
        End Function
    End Class

    Public Class EditFormValidateEditorEventArgs
        Inherits DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs

        Public Sub New(value As Object, column As GridColumn)
            MyBase.New(value)
            Me.Column = column
        End Sub

        Public ReadOnly Property Column As GridColumn
    End Class

    Public Class IndicatorObjectInfoArgs
        Public Property Bounds As Rectangle
        Public Property DisplayText As String = ""
        Public Property IsRowIndicator As Boolean
        Public Property ImageIndex As Integer = -1
    End Class
End Namespace
