' Colors timetable cells by conflict flags, shows a conflict tooltip over the timetable grid, and
' starts drag-and-drop of data rows between the list grids and the timetable. A mouse press stores
' the row under the pointer in the shared field downHitInfo. A MouseMove handler then starts
' DoDragDrop with that row's DataRow once the pointer leaves the system drag box. DragOver decides
' the cursor effect on every grid by checking only whether the payload is a DataRow. The cell
' colors and the tooltip both read companion columns whose names come from the hovered or painted
' "_show" column.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraCharts


Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' check lịch giáo viên , phòng học
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grvTKB_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvTKB.RowCellStyle
        Try
            Dim grv As GridView = CType(sender, GridView)
            ' Only visible columns whose field name contains "show" are styled. For a column
            ' "X_show", the companion columns X_checktiet, X_checkphong, X, X_checkngaynghi and
            ' X_checkphamvi are read.
            If e.Column.FieldName <> "Tiet" And e.Column.Visible And e.Column.FieldName.Contains("show") Then
                ' The checks run in a fixed order, and each match overwrites the color of the one
                ' before it. So the later flags win, and DeepPink from _checkphamvi has the
                ' highest priority. This first check matches the display text "true", while the
                ' later ones match "checked".
                Dim check As String = grv.GetRowCellDisplayText(e.RowHandle, grv.Columns(e.Column.FieldName.ToString.Replace("_show", "_checktiet")))
                If check.ToLower = "true" Then
                    e.Appearance.BackColor = Color.LightGray
                    e.Appearance.BackColor2 = Color.LightGray
                End If
                check = grv.GetRowCellDisplayText(e.RowHandle, grv.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkphong")))
                If check.ToLower = "checked" Then
                    e.Appearance.BackColor = Color.LightSalmon
                    e.Appearance.BackColor2 = Color.LightSalmon
                End If
                check = grv.GetRowCellDisplayText(e.RowHandle, grv.Columns(e.Column.FieldName.ToString.Replace("_show", "")))
                If check.ToLower = "checked" Then
                    e.Appearance.BackColor = Color.LightPink
                    e.Appearance.BackColor2 = Color.LightPink
                End If
                check = grv.GetRowCellDisplayText(e.RowHandle, grv.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkngaynghi")))
                If check.ToLower = "checked" Then
                    e.Appearance.BackColor = Color.LightSteelBlue
                    e.Appearance.BackColor2 = Color.LightSteelBlue
                End If
                check = grv.GetRowCellDisplayText(e.RowHandle, grv.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkphamvi")))
                If check.ToLower = "checked" Then
                    e.Appearance.BackColor = Color.DeepPink
                    e.Appearance.BackColor2 = Color.DeepPink
                End If
            End If

        Catch ex As Exception
            ' Any exception raised while styling a cell is reported through Thongbao with an
            ' information style.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvHinhThuc_MouseDown(sender As Object, e As MouseEventArgs) Handles grvSuKien.MouseDown, grvGiaoVien.MouseDown, grvPhongHoc.MouseDown, grvLichBanCua1Phong.MouseDown, grvTKB.MouseDown
        Dim grv As GridView = TryCast(sender, GridView)
        ' The stored hit is cleared on every press, so a press that doesn't qualify below can't
        ' reuse an older row.
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = grv.CalcHitInfo(New Point(e.X, e.Y))
        ' No drag is armed while Ctrl, Shift or Alt is held.
        If Control.ModifierKeys <> Keys.None Then
            Return
        End If
        ' Only a left press on a data row (non-negative handle) arms a drag. Group rows and
        ' headers never start one.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub

    ''' <summary>
    ''' The four list grids share this handler. grvTKB has its own MouseMove that adds tooltip
    ''' logic.
    ''' </summary>
    Private Sub grvHinhThuc_MouseMove(sender As Object, e As MouseEventArgs) Handles grvSuKien.MouseMove, grvGiaoVien.MouseMove, grvPhongHoc.MouseMove, grvLichBanCua1Phong.MouseMove
        Dim grv As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragRect As Size = SystemInformation.DragSize
            ' The box is centered on the press point. With a 4x4 DragSize and a press at (100,50),
            ' it spans x 98–101 and y 48–51. A move to (103,50) falls outside it and starts the
            ' drag.
            Dim dragBox As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragRect.Width / 2), CInt(downHitInfo.HitPoint.Y - dragRect.Height / 2)), dragRect)
            If Not dragBox.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = grv.GetDataRow(downHitInfo.RowHandle)
                ' The payload is the DataRow itself, which is the type DragOver looks for.
                ' DoDragDrop returns only when the drop finishes or is cancelled.
                grv.GridControl.DoDragDrop(row, DragDropEffects.Move)
                ' Clearing the stored hit prevents a second drag during the same press. Marking
                ' the event handled keeps the grid from also acting on this move.
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' KÉO THẢ Ở THỜI KHÓA BIỂU
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grvThoiKhoaBieu_MouseMove(sender As Object, e As MouseEventArgs) Handles grvTKB.MouseMove
        ' Drag start works the same as in the shared list-grid handler. Tooltip logic follows
        ' below.
        Dim grv As GridView = TryCast(sender, GridView)

        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragRect As Size = SystemInformation.DragSize
            Dim dragBox As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragRect.Width / 2), CInt(downHitInfo.HitPoint.Y - dragRect.Height / 2)), dragRect)
            If Not dragBox.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = grv.GetDataRow(downHitInfo.RowHandle)
                grv.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
        'kiểm tra tooltip
        Try
            ' The tooltip belongs to the whole grcTKB control, so its text is swapped as the
            ' pointer moves between cells. Every branch compares before calling SetToolTip, so the
            ' text isn't reset on each mouse move.
            Dim hi As GridHitInfo = grv.CalcHitInfo(New Point(e.X, e.Y))
            If Not IsNothing(hi) Then
                If Not IsNothing(hi.Column) Then
                    ' A Nothing value in the base column (the field name without "_show") clears
                    ' the tooltip. Otherwise its "true" value means a teacher clash, and that has
                    ' the highest priority.
                    If Not IsNothing(grvTKB.GetRowCellValue(hi.RowHandle, hi.Column.FieldName.Replace("_show", ""))) Then
                        Dim kq As String = grvTKB.GetRowCellValue(hi.RowHandle, hi.Column.FieldName.Replace("_show", "")).ToString
                        If kq.ToLower = "true" Then
                            Dim tip As String = "Trùng lịch giáo viên."
                            tip = tip & vbNewLine & "Giáo viên này đã bận tại thời điểm này."
                            If tip <> ttTKB.GetToolTip(grcTKB) Then
                                ttTKB.SetToolTip(grcTKB, tip)
                            End If

                        Else
                            ' The remaining flags are tested in this order: room, periods, school
                            ' holiday, scope. The first one equal to "true" decides the text. If a
                            ' companion value is Nothing, ToString throws and the empty Catch
                            ' leaves the current tooltip unchanged.
                            kq = grvTKB.GetRowCellValue(hi.RowHandle, hi.Column.FieldName.Replace("show", "checkphong")).ToString
                            If kq.ToString.ToLower = "true" Then
                                Dim tip As String = "Trùng lịch phòng học."
                                tip = tip & vbNewLine & "Phòng học này đã bận tại thời điểm này."
                                If tip <> ttTKB.GetToolTip(grcTKB) Then
                                    ttTKB.SetToolTip(grcTKB, tip)
                                End If
                            Else
                                kq = grvTKB.GetRowCellValue(hi.RowHandle, hi.Column.FieldName.Replace("show", "checktiet")).ToString
                                If kq.ToString.ToLower = "true" Then
                                    Dim tip As String = "Vượt quá số tiết."
                                    tip = tip & vbNewLine & "Hãy xếp vào tiết khác để đảm bảo tất cả các tiết học của môn này trong cùng 1 buổi (sáng,chiều,tối)."
                                    If tip <> ttTKB.GetToolTip(grcTKB) Then
                                        ttTKB.SetToolTip(grcTKB, tip)
                                    End If
                                Else '' kiểm tra ngày nghỉ lễ toàn trường
                                    kq = grvTKB.GetRowCellValue(hi.RowHandle, hi.Column.FieldName.Replace("show", "checkngaynghi")).ToString
                                    If kq.ToString.ToLower = "true" Then
                                        Dim tip As String = "Ngày nghỉ lễ."
                                        tip = tip & vbNewLine & "Ngày hôm nay trùng ngày nghỉ toàn trường"
                                        If tip <> ttTKB.GetToolTip(grcTKB) Then
                                            ttTKB.SetToolTip(grcTKB, tip)
                                        End If
                                    Else
                                        kq = grvTKB.GetRowCellValue(hi.RowHandle, hi.Column.FieldName.Replace("show", "checkphamvi")).ToString
                                        If kq.ToString.ToLower = "true" Then
                                            Dim tip As String = "Phạm vi."
                                            tip = tip & vbNewLine & "Trùng phạm vi"
                                            If tip <> ttTKB.GetToolTip(grcTKB) Then
                                                ttTKB.SetToolTip(grcTKB, tip)
                                            End If
                                        Else '' xét các trường hợp còn lại
                                            ' When no flag is set, the tooltip is set to an empty
                                            ' string.
                                            Dim tip As String = String.Empty
                                            If tip <> ttTKB.GetToolTip(grcTKB) Then
                                                ttTKB.SetToolTip(grcTKB, tip)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If String.Empty <> ttTKB.GetToolTip(grcTKB) Then
                            ttTKB.SetToolTip(grcTKB, String.Empty)
                        End If
                    End If
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub grcDanhSach_DragOver(sender As Object, e As DragEventArgs) Handles grcSuKien.DragOver, grcGiaoVien.DragOver, grcPhongHoc.DragOver, grcLichBanCua1Phong.DragOver, grcTKB.DragOver
        ' The effect is Move only when the dragged data carries a DataRow. Anything else, such as
        ' files or text, gets None, which shows the no-drop cursor.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

End Class
