' Stand-in for DevExpress.Data (ColumnSortOrder, UnboundColumnType, SummaryItemType, CustomSummaryProcess,
' CustomSummaryEventArgs, SelectionChangedEventArgs), written from the program's use.
Namespace DevExpress.Data

    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum UnboundColumnType
        Bound = 0
        [Integer] = 1
        [Decimal] = 2
        [DateTime] = 3
        [String] = 4
        [Boolean] = 5
        [Object] = 6
    End Enum

    Public Enum SummaryItemType
        Sum = 0
        Min = 1
        Max = 2
        Count = 3
        Average = 4
        Custom = 5
        None = 6
    End Enum

    Public Enum CustomSummaryProcess
        Start = 0
        Calculate = 1
        Finalize = 2
    End Enum

    ''' <summary>Arguments of a custom summary: raised once at Start, once per row at Calculate, once at Finalize.</summary>
    Public Class CustomSummaryEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Unlike DevExpress, whose arguments also tell whether the summary is a group or a total
        ''' summary (IsGroupSummary, IsTotalSummary), this stub carries only the stage, the values,
        ''' the row handle, the item and the row.
        ''' </summary>
        Public Property SummaryProcess As CustomSummaryProcess
        Public Property TotalValue As Object
        Public Property FieldValue As Object
        Public Property RowHandle As Integer
        Public Property Item As Object
        Public Property Row As Object
        Public Sub New()
        End Sub
        Public Sub New(process As CustomSummaryProcess, rowHandle As Integer, fieldValue As Object, item As Object, row As Object)
            SummaryProcess = process : Me.RowHandle = rowHandle : Me.FieldValue = fieldValue : Me.Item = item : Me.Row = row
        End Sub
    End Class

    Public Delegate Sub CustomSummaryEventHandler(sender As Object, e As CustomSummaryEventArgs)

    ''' <summary>Arguments raised when a view's selection changes.</summary>
    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Action As System.ComponentModel.CollectionChangeAction
        Public ReadOnly Property ControllerRow As Integer
        Public Sub New()
            Me.New(System.ComponentModel.CollectionChangeAction.Refresh, Integer.MinValue)
        End Sub
        Public Sub New(action As System.ComponentModel.CollectionChangeAction, controllerRow As Integer)
            Me.Action = action : Me.ControllerRow = controllerRow
        End Sub
    End Class

    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)

End Namespace
