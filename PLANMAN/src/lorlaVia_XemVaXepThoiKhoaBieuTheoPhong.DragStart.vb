' Drag-and-drop and cell-feedback handlers for the timetable grids: MouseDown records where a
' plain left click landed on a data row, and MouseMove turns that record into a drag of the row's
' DataRow once the pointer leaves the system drag threshold. The shared field downHitInfo carries
' that state between the two events, so MouseDown must run first and the field is cleared after
' each drag. DragOver on the three grid controls accepts only DataRow payloads. Separately, grvTKB
' cells are shaded from a per-slot flag column, and a MouseMove variant shows a tooltip naming the
' first conflict flag set for the hovered slot.
Imports API
Imports DevExpress.Utils
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each visible "_show" cell reads its sibling flag column in the same row, e.g. "T2_show"
    ''' reads "T2_checktiet", and turns light gray when that value is True; a value CBool cannot
    ''' convert throws and is reported through Thongbao.
    ''' </summary>
    Private Sub grvTKB_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvTKB.RowCellStyle
        Try
            Dim view As GridView = CType(sender, GridView)
            If e.Column.Visible = True And e.Column.FieldName.Contains("_show") = True Then
                Dim val = view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_show", "_checktiet")))
                If Not IsNothing(val) Then
                    If Not String.IsNullOrEmpty(val.ToString) Then
                        If CBool(val) Then
                            e.Appearance.BackColor = Color.LightGray
                            e.Appearance.BackColor2 = Color.LightGray
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grvHinhThuc_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvSuKien.MouseDown, grvGiaoVien.MouseDown, grvTKB.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        ' Cleared first so a click that does not qualify can never reuse an older hit to start a
        ' drag.
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' Any held modifier key, such as Ctrl or Shift, leaves the click to the grid and records
        ' nothing.
        If (Control.ModifierKeys <> Keys.None) Then
            Return
        End If
        ' Only non-negative handles are data rows; group rows and other special rows have negative
        ' handles and are never dragged.
        If (e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0) Then
            downHitInfo = hitInfo
        End If
    End Sub
    Private Sub grvHinhThuc_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvSuKien.MouseMove, grvGiaoVien.MouseMove, grvTKB.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If (e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing) Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The threshold box is centred on the press point: with a 4x4 DragSize and a press at
            ' (100,50) it spans x 98 to 101 and y 48 to 51, so a move to (102,50) falls outside it
            ' and starts the drag.
            Dim dragRegion As Rectangle = New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - (dragSize.Width / 2)), CInt(downHitInfo.HitPoint.Y - (dragSize.Height / 2))), dragSize)
            If (Not dragRegion.Contains(New Point(e.X, e.Y))) Then
                ' Get the row to be dragged. 
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)

                ' DoDragDrop does not return until the drop finishes or is cancelled; the DataRow
                ' payload is what the DragOver handler looks for.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move) '' bắt đầu drap drop

                ' Reset DownHitInfo. 
                downHitInfo = Nothing
                ' Marking the mouse event handled keeps the grid from also treating this move as
                ' its own selection drag.
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same drag start as the handler above, followed on every move by a conflict tooltip for the
    ''' cell under the pointer.
    ''' </summary>
    Private Sub grvThoiKhoaBieu_MouseMove(sender As Object, e As MouseEventArgs)
        Dim view As GridView = TryCast(sender, GridView)
        ' ---------> kiểm tra điều kiện chuột đang được giữ dưới dạng button
        If (e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing) Then

            ' ---------> Kiểm tra nếu chuột không click vào 1 ô tương tự như khi trước đó
            ' mà chỉ đang di chuyển quanh vùng đó thì không thực hiện gì cả.
            Dim dragSize As Size = SystemInformation.DragSize

            Dim dragRegion As Rectangle = New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - (dragSize.Width / 2)), CInt(downHitInfo.HitPoint.Y - (dragSize.Height / 2))), dragSize)
            If (Not dragRegion.Contains(New Point(e.X, e.Y))) Then

                ' ---------> Lấy hàng ngang dataRow đang được di chuyển.
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)

                view.GridControl.DoDragDrop(row, DragDropEffects.Move) '' bắt đầu drap drop

                ' ---------> reset lại downHitInfo. 
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If

        ' The tooltip part runs whether or not a drag was started, and it always reads the hovered
        ' cell from grvTKB.
        Try
            Dim Value As String
            ' ---------> Lấy ra ô đang được chọn
            Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
            ' Hovering outside any column leaves the tooltip unchanged.
            If Not IsNothing(hitInfo) Then
                If Not IsNothing(hitInfo.Column) Then


                    ' ---------> kiểm tra bị trùng lịch giáo viên
                    If Not IsNothing(grvTKB.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("_show", ""))) Then
                        Value = CType(grvTKB.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("_show", "")), Object).ToString
                        If Value.ToLower = "true" Then
                            Dim Warning As String = "Trùng lịch giáo viên."
                            Warning += vbCrLf & "Giáo viên này đã bận tại thời điểm này."
                            ' The tooltip is only reset when its text changes, so repeated mouse
                            ' moves over the same cell do not keep re-setting it.
                            If Warning <> ttTKB.GetToolTip(grcTKB) Then
                                ttTKB.SetToolTip(grcTKB, Warning)
                            End If
                        Else
                            ' ---------> kiểm tra trùng lịch phòng học 
                            Value = CType(grvTKB.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("show", "checkphong")), Object).ToString
                            If Value.ToString.ToLower = "true" Then
                                Dim Warning As String = "Trùng lịch phòng học."
                                Warning += vbCrLf & "Phòng học này đã bận tại thời điểm này."
                                If Warning <> ttTKB.GetToolTip(grcTKB) Then
                                    ttTKB.SetToolTip(grcTKB, Warning)
                                End If
                                ' ---------> kiểm tra trượt số tiết
                            Else
                                Value = CType(grvTKB.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("show", "checktiet")), Object).ToString
                                If Value.ToString.ToLower = "true" Then
                                    Dim Warning As String = "Vượt quá số tiết."
                                    Warning += vbCrLf & "Hãy xếp vào tiết khác để đảm bảo tất cả các tiết học của môn này trong cùng 1 buổi (sáng,chiều,tối)."
                                    If Warning <> ttTKB.GetToolTip(grcTKB) Then
                                        ttTKB.SetToolTip(grcTKB, Warning)
                                    End If
                                Else
                                    Value = CType(grvTKB.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("show", "checkngaynghi")), Object).ToString
                                    If Value.ToString.ToLower = "true" Then
                                        Dim Warning As String = "Ngày nghỉ lễ."
                                        Warning += vbCrLf & "Ngày hôm nay trùng ngày nghỉ toàn trường"
                                        If Warning <> ttTKB.GetToolTip(grcTKB) Then
                                            ttTKB.SetToolTip(grcTKB, Warning)
                                        End If
                                    Else
                                        Value = CType(grvTKB.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("show", "checkphamvi")), Object).ToString
                                        If Value.ToString.ToLower = "true" Then
                                            Dim Warning As String = "Phạm vi."
                                            Warning += vbCrLf & "Trùng phạm vi"
                                            If Warning <> ttTKB.GetToolTip(grcTKB) Then
                                                ttTKB.SetToolTip(grcTKB, Warning)
                                            End If
                                        Else
                                            ' No flag set, so the tooltip text is cleared.
                                            Dim Warning As String = String.Empty
                                            If Warning <> ttTKB.GetToolTip(grcTKB) Then
                                                ttTKB.SetToolTip(grcTKB, Warning)
                                            End If
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only DataRow payloads, as produced by the MouseMove handlers, get a Move effect; any other
    ''' data gets None, so the drop is refused.
    ''' </summary>
    Private Sub grcDanhSach_DragOver(sender As Object, e As DragEventArgs) Handles grcTKB.DragOver, grcGiaoVien.DragOver, grcSuKien.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else

            ''Stop here, effect is already set to ''DragDropEffects.None''. 
            e.Effect = DragDropEffects.None
        End If
    End Sub
End Class
