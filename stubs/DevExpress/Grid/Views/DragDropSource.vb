' Stand-in for DevExpress.XtraGrid.Extensions.ColumnViewDragDropSource (the grid's source for the DragDropBehavior of
' DevExpress.Utils.DragDrop) and the computing part of DragOverGridEventArgs, written from the program's use: rows dragged
' from a view raise the behavior's DragOver/DragDrop events over the target grid.
Imports DevExpress.Utils.DragDrop
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Extensions

    Public Class ColumnViewDragDropSource
        Implements IDragDropSource

        Friend ReadOnly View As ColumnView
        Friend Behavior As DragDropBehavior
        Private _down As Point
        Private _downHandle As Integer = GridControl.InvalidRowHandle

        Public Sub New(target As Object)
            View = TryCast(target, ColumnView)
        End Sub

        Public Sub Initialize(behavior As DragDropBehavior) Implements IDragDropSource.Initialize
            Me.Behavior = behavior
            If View Is Nothing Then Return
            View.DragSource = Me
            AddHandler View.MouseDown, AddressOf ViewMouseDown
            AddHandler View.MouseMove, AddressOf ViewMouseMove
            If View.Host IsNot Nothing AndAlso behavior.AllowDrop Then View.Host.AllowDrop = True
        End Sub

        Private Sub ViewMouseDown(sender As Object, e As MouseEventArgs)
            Dim hi = View.CalcHitInfo(e.Location)
            _downHandle = If(e.Button = MouseButtons.Left AndAlso View.IsDataRow(hi.RowHandle), hi.RowHandle, GridControl.InvalidRowHandle)
            _down = e.Location
        End Sub

        Private Sub ViewMouseMove(sender As Object, e As MouseEventArgs)
            If Behavior Is Nothing OrElse Not Behavior.AllowDrag OrElse _downHandle = GridControl.InvalidRowHandle Then Return
            If TypeOf e Is DevExpress.Utils.DXMouseEventArgs AndAlso DirectCast(e, DevExpress.Utils.DXMouseEventArgs).Handled Then
                _downHandle = GridControl.InvalidRowHandle
                Return
            End If
            If Control.MouseButtons <> MouseButtons.Left Then
                _downHandle = GridControl.InvalidRowHandle
                Return
            End If
            Dim r = New Rectangle(_down.X - SystemInformation.DragSize.Width \ 2, _down.Y - SystemInformation.DragSize.Height \ 2, SystemInformation.DragSize.Width, SystemInformation.DragSize.Height)
            If r.Contains(e.Location) Then Return
            Dim rowHandles = View.GetSelectedRows()
            If Not rowHandles.Contains(_downHandle) Then rowHandles = {_downHandle}
            _downHandle = GridControl.InvalidRowHandle
            Dim data As New DataObject()
            data.SetData(GetType(Integer()), rowHandles)
            data.SetData(GetType(ColumnViewDragDropSource), Me)
            Dim dr = View.GetDataRow(rowHandles(0))
            If dr IsNot Nothing Then data.SetData(GetType(DataRow), dr)
            View.GridControl.DoDragDrop(data, DragDropEffects.Move Or DragDropEffects.Copy)
        End Sub

        Private Function MakeArgs(Of T As {DragOverEventArgs, New})(e As DragEventArgs) As T
            Dim src = TryCast(e.Data.GetData(GetType(ColumnViewDragDropSource)), ColumnViewDragDropSource)
            Dim a As New T()
            a.Data = e.Data.GetData(GetType(Integer()))
            a.Source = If(src Is Nothing, Nothing, src.View)
            a.Target = View
            a.Location = New Point(e.X, e.Y)
            a.DragEventArgs = e
            a.Action = If(src Is Nothing, DragDropActions.None, DragDropActions.Move)
            a.Default = a.Action
            Return a
        End Function

        Private Shared Function ToEffect(a As DragDropActions) As DragDropEffects
            Select Case a
                Case DragDropActions.Move : Return DragDropEffects.Move
                Case DragDropActions.Copy : Return DragDropEffects.Copy
                Case DragDropActions.None : Return DragDropEffects.None
            End Select
            Return DragDropEffects.Move
        End Function

        ''' Called by the target grid while something is dragged over it.
        Friend Sub OnDragOver(e As DragEventArgs)
            If Behavior Is Nothing OrElse Behavior.Events Is Nothing OrElse Not Behavior.AllowDrop Then Return
            If Not e.Data.GetDataPresent(GetType(ColumnViewDragDropSource)) Then Return
            Dim a = MakeArgs(Of DragOverEventArgs)(e)
            Behavior.Events.RaiseDragOver(Behavior, a)
            ' Only the drop effect is taken from the handler's Action here. This stub draws no
            ' drag preview image and no insert indicator, whereas the DevExpress DragDropBehavior
            ' shows both while grid rows are dragged.
            e.Effect = ToEffect(a.Action)
        End Sub

        Friend Sub OnDragDrop(e As DragEventArgs)
            If Behavior Is Nothing OrElse Behavior.Events Is Nothing OrElse Not Behavior.AllowDrop Then Return
            If Not e.Data.GetDataPresent(GetType(ColumnViewDragDropSource)) Then Return
            Behavior.Events.RaiseDragDrop(Behavior, MakeArgs(Of DragDropEventArgs)(e))
        End Sub
    End Class
End Namespace
