' Loads and decorates the schedule grids of a manual scheduling form. Focusing an event row loads
' the room and teacher schedules for the chosen week and rebuilds the timetable grid. Timetable
' cells are coloured from Boolean conflict flags kept in sibling columns, and a tooltip names the
' conflict under the pointer. Rows of six grids can be dragged as DataRows: MouseDown records a
' left-button press on a data row in the shared field downHitInfo, a MouseMove handler starts
' DoDragDrop once the pointer leaves the system drag rectangle and then clears it, and DragOver on
' every grid accepts only DataRow payloads.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils

Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Sự kiện grv focus thay đổi trong sự kiện"
    ''' <summary>
    ''' Runs only while loader is set and a data row has focus. It copies the event's ids, week
    ''' range and date range into form fields, then reloads the room schedule, the teacher schedule
    ''' and the timetable, in that order, behind a wait form.
    ''' </summary>
    Private Sub crdSuKien_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvSuKien.FocusedRowChanged
        Try
            If loader Then
                If IsNothing(grvSuKien.GetFocusedDataRow()) Then Exit Sub
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                mID = grvSuKien.GetFocusedDataRow()("ID")
                mID_lop_tc = grvSuKien.GetFocusedDataRow()("ID_lop_tc")
                ' A missing or non-numeric room id, or a missing teacher id, falls back to 0.
                Dim mID_phong As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("ID_phong")), grvSuKien.GetFocusedDataRow()("ID_phong"), 0)
                Dim mID_cb As String = IIf(String.IsNullOrEmpty(grvSuKien.GetFocusedDataRow()("ID_cb").ToString), 0, grvSuKien.GetFocusedDataRow()("ID_cb"))
                ' The week bounds fall back to mMinWeek and mMaxWeek when the stored value is not
                ' numeric, so an event with no week range covers the whole span those fields hold.
                If IsNumeric(grvSuKien.GetFocusedDataRow()("Tu_tuan")) Then
                    mTu_tuan = grvSuKien.GetFocusedDataRow()("Tu_tuan").ToString
                Else
                    mTu_tuan = mMinWeek
                End If
                If IsNumeric(grvSuKien.GetFocusedDataRow()("Den_tuan")) Then
                    mDen_tuan = grvSuKien.GetFocusedDataRow()("Den_tuan").ToString
                Else
                    mDen_tuan = mMaxWeek
                End If
                ' The date bounds are gated by the numeric test on the week columns, not the date
                ' columns: Tu_ngay is read only when Tu_tuan is numeric, otherwise mMinDate is
                ' used, and Den_ngay likewise follows Den_tuan.
                If IsNumeric(grvSuKien.GetFocusedDataRow()("Tu_tuan")) Then
                    mTu_ngay = grvSuKien.GetFocusedDataRow()("Tu_ngay").ToString
                Else
                    mTu_ngay = mMinDate
                End If
                If IsNumeric(grvSuKien.GetFocusedDataRow()("Den_tuan")) Then
                    mDen_ngay = grvSuKien.GetFocusedDataRow()("Den_ngay").ToString
                Else
                    mDen_ngay = mMaxDate
                End If
                ' Both schedules are loaded for the week that GetTuanThuByID_kh returns for the
                ' value selected in cmbTuanHienTai, not for the event's own week range.
                LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), mID_phong)
                LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), mID_cb)
                LoadLich()
            End If
        Catch ex As Exception
            ' On failure the timetable grid is emptied and the wait form is closed before the
            ' message box appears. Finally closes it again, which is harmless because
            ' CloseForm(False) does not throw when no wait form is open.
            grcTKB.DataSource = Nothing
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

#End Region
    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub


#Region "Tô màu"
    ''' <summary>
    ''' Styles visible timetable cells whose column name contains show, except Tiet, from five
    ''' Boolean sibling columns found by replacing the _show suffix. For a column X_show it reads
    ''' X_checktiet, X_checkphong, X, X_checkngaynghi and X_checkphamvi, in that order. Each true
    ''' flag overwrites the colours set before it, so the last true flag decides: with both the room
    ''' and holiday flags true, the cell is light yellow.
    ''' </summary>
    Private Sub grvTKB_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvTKB.RowCellStyle
        Try
            Dim view As GridView = CType(sender, GridView)
            If e.Column.FieldName <> "Tiet" And e.Column.Visible = True And e.Column.FieldName.Contains("show") Then
                Dim _check As Boolean
                '***********************Tô màu xám nếu trùng tiết***************************
                _check = view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_show", "_checktiet"))) ' Lấy giá trị ra xem cái cột design có dc tick nhận hay k
                If _check Then
                    e.Appearance.BackColor = Color.LightGray
                    e.Appearance.BackColor2 = Color.LightGray
                End If
                '***********************Tô màu 1 nếu trùng phòng***************************
                Dim _checkphong As Boolean
                _checkphong = view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkphong"))) ' Lấy giá trị ra xem cái cột design có dc tick nhận hay k

                If _checkphong Then
                    e.Appearance.BackColor = Color.LightSalmon
                    e.Appearance.BackColor2 = Color.LightSalmon
                End If
                '***********************Tô màu 2, sự kiện này trùng giáo viên***************************
                Dim _checkhienTai As Boolean
                _checkhienTai = view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_show", ""))) ' Lấy giá trị ra xem cái cột design có dc tick nhận hay k

                If _checkhienTai Then
                    e.Appearance.BackColor = Color.LightPink
                    e.Appearance.BackColor2 = Color.LightPink
                End If
                '***********************Tô vàng nếu trùng với ngày nghỉ toàn trường***************************
                Dim _checkNgayNghi As Boolean
                _checkNgayNghi = view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkngaynghi"))) ' Lấy giá trị ra xem cái cột design có dc tick nhận hay k

                If _checkNgayNghi Then
                    e.Appearance.BackColor = Color.LightYellow
                    e.Appearance.BackColor2 = Color.LightYellow
                End If
                '***********************Tô hồng đậm nếu trùng phạm vi***************************
                Dim _checkphamvi As Boolean
                _checkphamvi = view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkphamvi"))) ' Lấy giá trị ra xem cái cột design có dc tick nhận hay k

                If _checkphamvi Then
                    e.Appearance.BackColor = Color.DeepPink
                    e.Appearance.BackColor2 = Color.DeepPink
                End If
            End If

        Catch ex As Exception
            ' A flag value that cannot convert to Boolean ends here and is reported in a message
            ' box, and this can happen for each cell being painted.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region


#Region "NHAP CAU HINH"

    ''' <summary>
    ''' Shared by all six grid views to remember where a drag may begin. downHitInfo is cleared on
    ''' every press and set again only for an unmodified left-button press on a data row; rows with
    ''' negative handles, such as group rows, are skipped.
    ''' </summary>
    Private Sub grvHinhThuc_MouseDown(sender As Object, e As MouseEventArgs) Handles grvKeHoachTuan.MouseDown, grvPhongHoc.MouseDown, grvLichBanCua1Phong.MouseDown, grvGiaoVien.MouseDown, grvTKB.MouseDown, grvSuKien.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))

        ' With Ctrl, Shift or Alt held, downHitInfo stays empty, so this press cannot start a
        ' drag.
        If (ModifierKeys <> Keys.None) Then Return

        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub
    ''' <summary>
    ''' Handles every view except grvTKB, whose own MouseMove repeats this drag start before
    ''' updating its tooltip.
    ''' </summary>
    Private Sub grvHinhThuc_MouseMove(sender As Object, e As MouseEventArgs) Handles grvKeHoachTuan.MouseMove, grvPhongHoc.MouseMove, grvLichBanCua1Phong.MouseMove, grvGiaoVien.MouseMove, grvSuKien.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then

            Dim dragSize As Size = SystemInformation.DragSize
            ' The dead zone is a rectangle of SystemInformation.DragSize centred on the press
            ' point. With a 4 by 4 drag size and a press at (100, 50), it covers x 98 to 101 and y
            ' 48 to 51, so a move to (102, 50) starts the drag.
            Dim dragRect As Rectangle = New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row = view.GetDataRow(downHitInfo.RowHandle)
                ' The whole DataRow is the payload, the only type DragOver accepts. DoDragDrop
                ' returns when the drop ends. Clearing downHitInfo afterwards means one press
                ' starts at most one drag, and marking the event handled keeps the grid from also
                ' acting on this move.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    Private Sub grvThoiKhoaBieu_MouseMove(sender As Object, e As MouseEventArgs) Handles grvTKB.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then

            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As Rectangle = New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row = view.GetDataRow(downHitInfo.RowHandle)
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
        ' Chooses the tooltip for the cell under the pointer by checking the flags in this order:
        ' teacher clash, room clash, too many periods, school holiday, scope clash. The first true
        ' flag wins, unlike the colouring, where the last true flag wins. SetToolTip is called
        ' only when the text actually changes.
        Try
            Dim vHitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
            If IsNothing(vHitInfo) Then Exit Sub
            ' A pointer outside any column clears the tooltip.
            If IsNothing(vHitInfo.Column) AndAlso String.Empty <> ttTKB.GetToolTip(grcTKB) Then ttTKB.SetToolTip(grcTKB, String.Empty)
            If IsNothing(vHitInfo.Column) Then Exit Sub
            If Not IsNothing(grvTKB.GetRowCellValue(vHitInfo.RowHandle, vHitInfo.Column.FieldName.Replace("_show", ""))) Then
                Dim vtext As String = grvTKB.GetRowCellValue(vHitInfo.RowHandle, vHitInfo.Column.FieldName.Replace("_show", "")).ToString
                If vtext.ToLower = "true" Then
                    Dim vTextGiaoVien As String
                    vTextGiaoVien = "Trùng lịch giáo viên."
                    vTextGiaoVien += vbCrLf & "Giáo viên này đã bận tại thời điểm này."
                    If vTextGiaoVien <> ttTKB.GetToolTip(grcTKB) Then
                        ttTKB.SetToolTip(grcTKB, vTextGiaoVien)
                    End If
                Else
                    ' The replacement here targets show without the underscore. For a name like
                    ' X_show it still yields X_checkphong, the same column the colouring reads.
                    vtext = grvTKB.GetRowCellValue(vHitInfo.RowHandle, vHitInfo.Column.FieldName.Replace("show", "checkphong")).ToString
                    If vtext.ToString.ToLower = "true" Then
                        Dim vTextPhongHoc As String
                        vTextPhongHoc = "Trùng lịch phòng học."
                        vTextPhongHoc += vbCrLf & "Phòng học này đã bận tại thời điểm này."
                        If vTextPhongHoc <> ttTKB.GetToolTip(grcTKB) Then
                            ttTKB.SetToolTip(grcTKB, vTextPhongHoc)
                        End If
                    Else
                        vtext = grvTKB.GetRowCellValue(vHitInfo.RowHandle, vHitInfo.Column.FieldName.Replace("show", "checktiet")).ToString
                        If vtext.ToString.ToLower = "true" Then
                            Dim vTextHetTiet As String
                            vTextHetTiet = "Vượt quá số tiết."
                            vTextHetTiet += vbCrLf & "Hãy xếp vào tiết khác để đảm bảo tất cả các tiết học của môn này trong cùng 1 buổi (sáng,chiều,tối)."
                            If vTextHetTiet <> ttTKB.GetToolTip(grcTKB) Then
                                ttTKB.SetToolTip(grcTKB, vTextHetTiet)
                            End If
                        Else
                            vtext = grvTKB.GetRowCellValue(vHitInfo.RowHandle, vHitInfo.Column.FieldName.Replace("show", "checkngaynghi")).ToString
                            If vtext.ToString.ToLower = "true" Then
                                Dim vTexNgayNghi As String
                                vTexNgayNghi = "Ngày nghỉ lễ."
                                vTexNgayNghi += vbCrLf & "Ngày hôm nay trùng ngày nghỉ toàn trường"
                                If vTexNgayNghi <> ttTKB.GetToolTip(grcTKB) Then
                                    ttTKB.SetToolTip(grcTKB, vTexNgayNghi)
                                End If
                            Else
                                vtext = grvTKB.GetRowCellValue(vHitInfo.RowHandle, vHitInfo.Column.FieldName.Replace("show", "checkphamvi")).ToString
                                If vtext.ToString.ToLower = "true" Then
                                    Dim vTextPhamVi As String
                                    vTextPhamVi = "Phạm vi."
                                    vTextPhamVi += vbCrLf & "Trùng phạm vi"
                                    If vTextPhamVi <> ttTKB.GetToolTip(grcTKB) Then
                                        ttTKB.SetToolTip(grcTKB, vTextPhamVi)
                                    End If
                                Else
                                    Dim k As String = String.Empty
                                    If k <> ttTKB.GetToolTip(grcTKB) Then
                                        ttTKB.SetToolTip(grcTKB, k)
                                    End If
                                End If

                            End If
                        End If
                    End If
                End If
            Else
                ' A Nothing value in the teacher column clears the tooltip. Any exception, such as
                ' a later flag column returning Nothing before ToString, is swallowed by the empty
                ' Catch and leaves the tooltip unchanged.
                If String.Empty <> ttTKB.GetToolTip(grcTKB) Then ttTKB.SetToolTip(grcTKB, String.Empty)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shared by all six grid controls: a drag carrying a DataRow gets the Move effect, and
    ''' anything else is refused with None.
    ''' </summary>
    Private Sub grcDanhSach_DragOver(sender As Object, e As DragEventArgs) Handles grcSuKien.DragOver, grcKeHoachTuan.DragOver, grcPhongHoc.DragOver, grcGiaoVien.DragOver, grcLichBanCua1Phong.DragOver, grcTKB.DragOver
        If e.Data.GetDataPresent(GetType(System.Data.DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region
End Class
