' A check-mark selection column on the drop-down grid of a GridLookUpEdit: rows are ticked in the popup's
' check-box column, Selection holds the ticked rows (DataRowView) and SelectionChanged fires after each change.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Public Class GridCheckMarksSelection
    Private ReadOnly mView As GridView
    Private ReadOnly mSelection As New ArrayList()

    Public Event SelectionChanged As EventHandler

    Public Sub New(ByVal repository As RepositoryItemGridLookUpEdit)
        mView = repository.View
        mView.OptionsSelection.MultiSelect = True
        mView.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        AddHandler mView.SelectionChanged, AddressOf View_SelectionChanged
    End Sub

    ''' <summary>The ticked rows, in the order the grid shows them.</summary>
    Public ReadOnly Property Selection As ArrayList
        Get
            Return mSelection
        End Get
    End Property

    Private Sub View_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs)
        mSelection.Clear()
        For Each h As Integer In mView.GetSelectedRows()
            Dim row As Object = mView.GetRow(h)
            If row IsNot Nothing Then mSelection.Add(row)
        Next
        RaiseEvent SelectionChanged(Me, EventArgs.Empty)
    End Sub
End Class
