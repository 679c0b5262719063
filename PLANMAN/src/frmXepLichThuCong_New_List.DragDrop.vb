' Handles drag-and-drop scheduling on the timetable grid (grcTKB) and the event grid (grcSuKien),
' and hands the edited lists back when the form closes. Each dropped DataRow is routed by its
' source table name or its columns. An event row moves that event to a new day and period. A room
' or lecturer row assigns that resource to an event. Each accepted change goes through Yes/No
' conflict warnings, is written by Set_Buoi_hoc, Set_phong_hoc or Set_giao_vien, adds a copy of
' the event made before the edit to mListSuKienThayDoi, and then calls ReloadCmbChange. The week
' range mTu_tuan/mDen_tuan is shared form state: the event-grid handler sets it, and the
' timetable-grid conflict checks read whatever value it holds.
Imports ESS.Bussines
Imports C1.Win.C1FlexGrid
Imports ESS.Objects
Imports ESS.Constants
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    ' Thay đổi khoảng thời gian thực hiện sự kiện

    ' Kế thừa từ Form cha để truy vấn thời khóa biểu

    Private Sub grcDanhSach_DragDrop(sender As Object, e As DragEventArgs) Handles grcTKB.DragDrop
        ' While the schedule is locked, every drop onto this grid but a lecturer's returns here,
        ' before any of the session, room or lecturer branches.
        If Locked Then
            Dim drLocked As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            ' Table names are compared lower-cased, so the test does not depend on how the source
            ' table's name is capitalised.
            If drLocked Is Nothing OrElse drLocked.Table.TableName.ToLower <> "dtgiaovien" Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        End If
        ' Every branch below needs a DataRow payload; drops carrying any other data format are
        ' ignored.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            'Lay dong dangoi
            Dim grcSender As DevExpress.XtraGrid.GridControl
            grcSender = TryCast(sender, DevExpress.XtraGrid.GridControl)

            Dim mDatatableSender As DataTable
            ' The grid's own DataTable is kept so each branch can reject a row dragged from this
            ' same grid (the Table IsNot checks).
            mDatatableSender = TryCast(grcSender.DataSource, DataTable)

            Dim mDatarowSender As DataRow
            mDatarowSender = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)

            Dim name As String
            name = grcSender.Name.ToLower

            ' Event branch: a dtsukien row moves that event to the day and period of the drop
            ' cell. The room and lecturer branches below are separate If blocks, but they test
            ' other table names, so only one of the three acts on a given row.
            If name = "grctkb" And mDatarowSender.Table.TableName.ToLower = "dtsukien" Then
                '  Xu ly du lieu trong bang san tieng
                If mDatarowSender IsNot Nothing AndAlso mDatatableSender IsNot Nothing AndAlso Not mDatarowSender.Table Is mDatatableSender Then
                    ' Kiểm tra sự kiện đang được khóa hay không
                    If mDatarowSender("Locked") Then
                        ' The event's own Locked column blocks the move even when the schedule as
                        ' a whole is unlocked.
                        Dim mMessageBoxText As String = "Sự kiện đang khóa, bạn không thể thay đổi"
                        Dim mCaption As String = "Thông báo"
                        Dim mButton As MessageBoxButtons = MessageBoxButtons.OK
                        Dim mIcon As MessageBoxIcon = MessageBoxIcon.Warning
                        MessageBox.Show(mMessageBoxText, mCaption, mButton, mIcon)
                        Exit Sub
                    End If
                    ' Kiem tra quyen cua user
                    If mQuyen.Sua = False Then
                        ' Moving an event needs edit permission (mQuyen.Sua); the lock check runs
                        ' first, so a locked event reports the lock rather than the permission.
                        Dim message As String = "Bạn chưa được phân quyền để thực hiện thao tác này"
                        Thongbao(message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    ' Rê dữ liệu vào trường dữ liệu cần xếp lịch
                    Dim mGridHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = grvTKB.CalcHitInfo(grcSender.PointToClient(New System.Drawing.Point(e.X, e.Y)))
                    ' A drop outside any column, such as on empty grid space, does nothing.
                    If mGridHitInfo.Column Is Nothing Then Exit Sub
                    Dim name_col_hitInfor As String = mGridHitInfo.Column.FieldName.ToString
                    ' Day columns are named Thu_<day>, optionally with _show, so stripping both
                    ' affixes leaves the day number: "Thu_5_show" becomes "5". Other columns leave
                    ' a non-numeric name, and the IsNumeric test then ignores the drop.
                    name_col_hitInfor = name_col_hitInfor.Replace("Thu_", "").Replace("_show", "") ' lay thu

                    If IsNumeric(name_col_hitInfor) Then
                        Dim Tiet_highlight As Integer = mGridHitInfo.RowHandle
                        ' The stored period is the grid's Tiet value minus one. A row showing Tiet
                        ' 3 gives Tiet = 2, and a non-numeric cell gives -1.
                        Dim Tiet As Integer = (IIf(IsNumeric(grvTKB.GetRowCellValue(Tiet_highlight, "Tiet")), grvTKB.GetRowCellValue(Tiet_highlight, "Tiet"), 0) - 1)
                        ' The event's length in periods drives the scan below; a zero or
                        ' non-numeric So_tiet skips the scan and leaves every flag False.
                        Dim So_tiet_now As Integer = IIf(IsNumeric(mDatarowSender("So_tiet")), mDatarowSender("So_tiet"), 0)
                        Dim okNguyen As Boolean = False
                        Dim okGiaovien As Boolean = False
                        Dim okPhamVi As Boolean = False
                        ' Scans each period the event would cover, starting at the drop row. It
                        ' reads Thu_<day>_checktiet on the first row only, then Thu_<day>,
                        ' Thu_<day>_checkphong and, when the scope option is ticked,
                        ' Thu_<day>_checkphamvi. Cell text converts to Boolean, and the loop stops
                        ' at the first True. Rows past mTiet_ket_thuc are not read for the later
                        ' flags, so a 3-period event dropped on that last row checks only that
                        ' row.
                        For i As Integer = 0 To So_tiet_now - 1
                            If i = 0 Then
                                okGiaovien = grvTKB.GetRowCellValue(Tiet_highlight + i, String.Concat("Thu_", name_col_hitInfor, "_checktiet")).ToString
                                If okGiaovien = True Then Exit For
                            End If
                            If Tiet_highlight + i <= mTiet_ket_thuc Then
                                ' okNguyen is shared by the plain day cell and the room flag;
                                ' because the loop exits on True, a True from either is never
                                ' overwritten.
                                okNguyen = grvTKB.GetRowCellValue(Tiet_highlight + i, String.Concat("Thu_", name_col_hitInfor)).ToString 'OK
                                If okNguyen = True Then Exit For
                            End If
                            If Tiet_highlight + i <= mTiet_ket_thuc Then
                                okNguyen = grvTKB.GetRowCellValue(Tiet_highlight + i, String.Concat("Thu_", name_col_hitInfor, "_checkphong")).ToString
                                If okNguyen = True Then Exit For
                            End If
                            If chkCheckDieuKienPhamVi.Checked Then
                                If Tiet_highlight + i <= mTiet_ket_thuc Then
                                    okPhamVi = grvTKB.GetRowCellValue(Tiet_highlight + i, String.Concat("Thu_", name_col_hitInfor, "_checkphamvi")).ToString
                                    If okPhamVi = True Then Exit For
                                End If
                            End If
                        Next

                        ' Flagged cells only raise a Yes/No warning; answering Yes continues with
                        ' the move.
                        If okNguyen = True Or okGiaovien = True Or okPhamVi = True Then
                            If MessageBox.Show("Những ô bôi màu đang thể hiện những thời điểm trùng lịch giáo viên, trùng lịch phòng, trùng lịch nghỉ lễ hoặc không thỏa mãn tiết học", "Lưu ý, bạn có muốn tiếp tục thao tác hay không ?", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                                Exit Sub
                            End If
                        End If


                        Dim mID_su_kien As Integer = mDatarowSender("ID")
                        ' The event is found by ID in the in-memory mListSuKien, so the edits
                        ' below change the entry that the form hands back on closing.
                        Dim mSuKien As Su_kienModel = mListSuKien.Where(Function(p) p.ID = mID_su_kien).FirstOrDefault
                        ' The snapshot is taken before Thu and Tiet are changed; it is this copy,
                        ' not the edited event, that gets recorded in mListSuKienThayDoi.
                        Dim mConst As Su_kienModel = mSuKien.Copy
                        If Not IsNothing(mSuKien) Then
                            ' Thay đổi thứ và tiết
                            Dim Thu_cu As Integer = mSuKien.Thu
                            Dim Tiet_cu As Integer = mSuKien.Tiet

                            ' name_col_hitInfor is a numeric string here, such as "5", and is
                            ' converted implicitly on assignment.
                            mSuKien.Thu = name_col_hitInfor
                            mSuKien.Tiet = Tiet
                            '   Kiểm tra phạm vi
                            Dim mMsg As String = isTrungLichPhamViMessage(mSuKien, name_col_hitInfor, Tiet)
                            If mMsg <> String.Empty Then
                                If DialogResult.No = MessageBox.Show(mMsg + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                    mSuKien.Thu = Thu_cu
                                    mSuKien.Tiet = Tiet_cu
                                    Exit Sub
                                End If
                            End If
                            ' Kiểm tra có số giáo viên
                            If mSuKien.ID_cb.Length > 0 And mSuKien.Tu_tuan > 0 And mSuKien.Den_tuan > 0 Then
                                Dim msgGV As String = isKiemTraCoSoGiaoVienMessage(mSuKien, mSuKien.ID_cb, mSuKien.Thu, mSuKien.Tiet, mSuKien.Tu_tuan, mSuKien.Den_tuan)

                                If msgGV <> String.Empty Then
                                    If DialogResult.No = MessageBox.Show(msgGV + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                        mSuKien.Thu = Thu_cu
                                        mSuKien.Tiet = Tiet_cu
                                        Exit Sub
                                    End If
                                End If
                            End If

                            ' Set_Buoi_hoc gets the drop day and the zero-based period only after
                            ' every warning has been accepted.
                            Set_Buoi_hoc(mSuKien, name_col_hitInfor, Tiet)

                            mConst.Mo_ta_thay_doi = "Thay đổi thứ tiết"
                            ' Đưa sự kiện được thay đổi vào list sự kiện thay đổi
                            mListSuKienThayDoi.Add(mConst)

                            ' ReloadCmbChange runs after each change is recorded, so it sees the
                            ' new mListSuKienThayDoi entry.
                            ReloadCmbChange()

                            ' Cập nhật lại số tiết đã xếp
                            If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then UpdateCongSoTietDaXep(mSuKien)

                        End If
                    End If
                End If
            End If

            ' Phòng học
            If mDatarowSender IsNot Nothing AndAlso mDatatableSender IsNot Nothing Then
                If mDatarowSender.Table IsNot mDatatableSender Then
                    ' Room drops come from either dtphonghoc or dtphonghocmotphong and are handled
                    ' the same way.
                    If mDatarowSender.Table.TableName.ToLower = "dtphonghoc" Or mDatarowSender.Table.TableName.ToLower = "dtphonghocmotphong" Then
                        ' Kiem tra quyen cua user
                        If mQuyen.Sua = False Then
                            Dim message As String = "Bạn chưa được phân quyền để thực hiện thao tác này"
                            Thongbao(message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If

                        Dim mGridHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = grvTKB.CalcHitInfo(grcSender.PointToClient(New System.Drawing.Point(e.X, e.Y)))
                        If mGridHitInfo.Column Is Nothing Then Exit Sub
                        Dim name_col_hitInfor As String = mGridHitInfo.Column.FieldName.ToString
                        name_col_hitInfor = name_col_hitInfor.Replace("Thu_", "").Replace("_show", "") ' lay thu

                        Dim Tiet_highlight As Integer = mGridHitInfo.RowHandle
                        Dim Tiet As Integer = (IIf(IsNumeric(grvTKB.GetRowCellValue(Tiet_highlight, "Tiet")), grvTKB.GetRowCellValue(Tiet_highlight, "Tiet"), 0) - 1)
                        ' The drop cell's text names the event shown there as "#" plus its ID; an
                        ' empty cell means no event occupies that day and period.
                        Dim val_Tiet_highlight As String = grvTKB.GetRowCellValue(Tiet_highlight, mGridHitInfo.Column.FieldName).ToString

                        If val_Tiet_highlight = String.Empty Then
                            MessageBox.Show("Vui lòng thả vào các buổi học (số #1, #2 ,..).")
                            Return
                        End If

                        ' The class comes from the row focused in the event grid, not from the
                        ' drop cell, so the lookup succeeds only for an event of that class;
                        ' without a numeric ID_lop_tc, -1 is used.
                        Dim mID_lop_tinchi As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow("ID_lop_tc")), grvSuKien.GetFocusedDataRow("ID_lop_tc"), -1)
                        ' Stripping "#" leaves the ID: "#15" gives 15, converted implicitly to
                        ' Integer.
                        Dim mID_su_kien As Integer = val_Tiet_highlight.Replace("#", String.Empty)
                        Dim mSuKien As Su_kienModel = mListSuKien.Where(Function(p) p.ID_lop_tc = mID_lop_tinchi AndAlso p.ID = mID_su_kien).FirstOrDefault
                        ' The copy is taken only when the event was found, so Copy is never called
                        ' on Nothing here.
                        Dim mConst As Su_kienModel = If(IsNothing(mSuKien), Nothing, mSuKien.Copy)
                        If Not IsNothing(mSuKien) Then
                            If Not mSuKien.Locked Then
                                ' Kiểm tra trùng lịch phòng
                                If Not isTrungLichPhongHocMessage(mSuKien, mDatarowSender("ID_phong"), name_col_hitInfor, Tiet, mTu_tuan, mDen_tuan) = String.Empty Then
                                    If DialogResult.No = MessageBox.Show(isTrungLichPhongHocMessage(mSuKien, mDatarowSender("ID_phong"), name_col_hitInfor, Tiet, mTu_tuan, mDen_tuan) + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                        Exit Sub
                                    End If
                                End If
                                ' The room is applied only when the drop cell lies in the event's
                                ' own span: the same day and a period from Tiet to Tiet + So_tiet
                                ' - 1. For an event at Tiet 2 with So_tiet 3, drops on periods 2,
                                ' 3 or 4 apply; any other cell is ignored without a message.
                                If mSuKien.Thu = name_col_hitInfor And Tiet >= mSuKien.Tiet And Tiet <= (mSuKien.Tiet + mSuKien.So_tiet - 1) Then
                                    ' Passes the timetable row handle of the drop target, not the
                                    ' period number.
                                    Set_phong_hoc(mSuKien, mDatarowSender("ID_phong"), mDatarowSender("So_phong"), Tiet_highlight)
                                    mConst.Mo_ta_thay_doi = "Thay đổi phòng"
                                    mListSuKienThayDoi.Add(mConst)
                                    ReloadCmbChange()
                                    ' BestFit and focusing colPhongHoc bring the changed room into
                                    ' view in the event grid.
                                    colPhongHoc.BestFit()
                                    grvSuKien.FocusedColumn = colPhongHoc
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            'Giáo viên
            If mDatarowSender IsNot Nothing AndAlso mDatatableSender IsNot Nothing Then
                If mDatarowSender.Table IsNot mDatatableSender Then
                    ' Lecturer drops are the only ones that still reach this point while the
                    ' schedule is locked.
                    If mDatarowSender.Table.TableName.ToLower = "dtgiaovien" Then
                        ' Kiem tra quyen cua user
                        If mQuyen.Sua = False Then
                            Dim message As String = "Bạn chưa được phân quyền để thực hiện thao tác này"
                            Thongbao(message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End If
                        ' Giáo viên
                        Dim mGridHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = grvTKB.CalcHitInfo(grcSender.PointToClient(New System.Drawing.Point(e.X, e.Y)))
                        If mGridHitInfo.Column Is Nothing Then Exit Sub
                        Dim name_col_hitInfor As String = mGridHitInfo.Column.FieldName.ToString
                        name_col_hitInfor = name_col_hitInfor.Replace("Thu_", "").Replace("_show", "") ' lay thu

                        Dim Tiet_highlight As Integer = mGridHitInfo.RowHandle
                        Dim Tiet As Integer = (IIf(IsNumeric(grvTKB.GetRowCellValue(Tiet_highlight, "Tiet")), grvTKB.GetRowCellValue(Tiet_highlight, "Tiet"), 0) - 1)
                        Dim val_Tiet_highlight As String = grvTKB.GetRowCellValue(Tiet_highlight, mGridHitInfo.Column.FieldName).ToString
                        If val_Tiet_highlight = String.Empty Then
                            MessageBox.Show("Vui lòng thả vào các buổi học (số #1, #2 ,..).")
                            Return
                        End If
                        Dim mID_lop_tinchi As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow("ID_lop_tc")), grvSuKien.GetFocusedDataRow("ID_lop_tc"), -1)
                        Dim mID_su_kien As Integer = val_Tiet_highlight.Replace("#", String.Empty)
                        Dim mSuKien As Su_kienModel = mListSuKien.Where(Function(p) p.ID_lop_tc = mID_lop_tinchi AndAlso p.ID = mID_su_kien).FirstOrDefault
                        Dim mConst As Su_kienModel = If(IsNothing(mSuKien), Nothing, mSuKien.Copy)
                        If Not IsNothing(mSuKien) Then
                            If Not mSuKien.Locked Then
                                ' The event's current ID_cb is kept so a No answer puts it back
                                ' before leaving.
                                Dim mID_cb As String = mSuKien.ID_cb
                                ' Kiểm tra trùng lịch giáo viên
                                If Not isTrungLichGiaoVienMessage(mSuKien, mDatarowSender("ID_cb"), name_col_hitInfor, Tiet, mTu_tuan, mDen_tuan) = String.Empty Then
                                    If DialogResult.No = MessageBox.Show(isTrungLichGiaoVienMessage(mSuKien, mDatarowSender("ID_cb"), name_col_hitInfor, Tiet, mTu_tuan, mDen_tuan) + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                        mSuKien.ID_cb = mID_cb
                                        Exit Sub
                                    End If
                                End If
                                ' Uses the same span rule as rooms: the lecturer is applied only
                                ' on a cell within the event's own day and periods.
                                If mSuKien.Thu = name_col_hitInfor And Tiet >= mSuKien.Tiet And Tiet <= (mSuKien.Tiet + mSuKien.So_tiet - 1) Then

                                    Set_giao_vien(mSuKien, mDatarowSender("ID_cb"), mDatarowSender("Ho_ten").ToString, mDatarowSender("Ma_cb"), Tiet_highlight)
                                    mConst.Mo_ta_thay_doi = "Thay đổi giáo viên"
                                    mListSuKienThayDoi.Add(mConst)
                                    ReloadCmbChange()
                                    colGiaoVien.BestFit()
                                    grvSuKien.FocusedColumn = colGiaoVien
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Handles drops onto the event grid. A room or lecturer row dropped on an event row assigns
    ''' that resource at the event's existing day and period, with no drop-cell span check.
    ''' </summary>
    Private Sub grcSuKien_DragDrop(sender As Object, e As DragEventArgs) Handles grcSuKien.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            'Lay dong dang moi
            Dim grcSender As DevExpress.XtraGrid.GridControl
            grcSender = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim mDatatableSender As DataTable
            mDatatableSender = TryCast(grcSender.DataSource, DataTable)
            Dim mDatarowSender As DataRow
            mDatarowSender = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            Dim name As String
            name = grcSender.Name.ToLower
            ' Only a sender named grcsukien is processed; any other sender falls through with no
            ' effect.
            Select Case name
                Case "grcsukien"
                    If mDatarowSender IsNot Nothing AndAlso mDatatableSender IsNot Nothing Then
                        If mDatarowSender.Table IsNot mDatatableSender Then
                            'Thucc hien kiem tra va chuyen lop
                            ' Rê dữ liệu vào trường dữ liệu cần xếp lịch
                            Dim mGridHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = grvSuKien.CalcHitInfo(grcSender.PointToClient(New System.Drawing.Point(e.X, e.Y)))
                            ' The target event is the row under the cursor, not the focused row;
                            ' its ID and Locked values are read from that row.
                            Dim rowHandle As Integer = mGridHitInfo.RowHandle
                            Dim mID_su_kien As Integer = grvSuKien.GetRowCellValue(rowHandle, "ID")
                            ' This local Locked shadows the form's Locked, so the schedule-wide
                            ' lock is not checked in this handler.
                            Dim Locked As Boolean = grvSuKien.GetRowCellValue(rowHandle, "Locked")

                            If Locked = True Then

                                Dim mMessageBoxText As String = "Sự kiện đang khóa, bạn không thể thay đổi"
                                Dim mCaption As String = "Thông báo"
                                Dim mButton As MessageBoxButtons = MessageBoxButtons.OK
                                Dim mIcon As MessageBoxIcon = MessageBoxIcon.Warning
                                MessageBox.Show(mMessageBoxText, mCaption, mButton, mIcon)
                                Exit Sub
                            End If
                            ' Kiem tra quyen cua user
                            If mQuyen.Sua = False Then
                                Dim message As String = "Bạn chưa được phân quyền để thực hiện thao tác này"
                                Thongbao(message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                            ' The payload type is decided by its columns. A row with ID_phong is a
                            ' room; otherwise a row with ID_cb is a lecturer. A row with both
                            ' columns is treated as a room.
                            If mDatarowSender.Table.Columns.Contains("ID_phong") Then
                                ' Xếp phòng học

                                mTu_tuan = grvSuKien.GetRowCellValue(rowHandle, "Tu_tuan")
                                ' The week range is read from the target event row, converted by
                                ' ConvertToTuanInDB and stored in the shared form fields, so later
                                ' timetable-grid drops use this range too.
                                mDen_tuan = grvSuKien.GetRowCellValue(rowHandle, "Den_tuan")
                                mTu_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mTu_tuan)
                                mDen_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mDen_tuan)

                                ' Rows whose ID is 0 or less are skipped.
                                If mID_su_kien > 0 Then
                                    Dim mSuKien As Su_kienModel = mListSuKien.Where(Function(p) p.ID = mID_su_kien).FirstOrDefault
                                    Dim mConst As Su_kienModel = mSuKien.Copy
                                    If Not IsNothing(mSuKien) Then
                                        ' Kiểm tra trùng lịch phòng
                                        Dim mMsg As String = isTrungLichPhongHocMessage(mSuKien, mDatarowSender("ID_phong"), mSuKien.Thu, mSuKien.Tiet, mTu_tuan, mDen_tuan)
                                        If Not mMsg = "" Then
                                            If MessageBox.Show(mMsg + ". Nhấn Yes nếu bạn vẫn muốn xếp phòng này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                                        End If

                                        ' rowHandle is the event grid's row here, whereas the
                                        ' timetable branch passes a timetable row handle.
                                        Set_phong_hoc(mSuKien, mDatarowSender("ID_phong"), mDatarowSender("So_phong").ToString, rowHandle)

                                        mConst.Mo_ta_thay_doi = "Thay đổi phòng"
                                        ' Đưa sự kiện được thay đổi vào list sự kiện thay đổi
                                        mListSuKienThayDoi.Add(mConst)

                                        ReloadCmbChange()
                                        colPhongHoc.BestFit()
                                        grvSuKien.FocusedColumn = colPhongHoc
                                    End If
                                End If

                            ElseIf mDatarowSender.Table.Columns.Contains("ID_cb") Then
                                ' Xếp giảng viên

                                mTu_tuan = grvSuKien.GetRowCellValue(rowHandle, "Tu_tuan")
                                mDen_tuan = grvSuKien.GetRowCellValue(rowHandle, "Den_tuan")
                                mTu_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mTu_tuan)
                                mDen_tuan = mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(mDen_tuan)
                                If mID_su_kien > 0 Then
                                    ' Lấy ra sự kiện
                                    Dim mSuKien As Su_kienModel = mListSuKien.Where(Function(p) p.ID = mID_su_kien).FirstOrDefault
                                    Dim mConst As Su_kienModel = mSuKien.Copy
                                    If Not IsNothing(mSuKien) Then
                                        ' Kiểm tra trùng lịch giảng viên
                                        Dim mMsg As String = isTrungLichGiaoVienMessage(mSuKien, mDatarowSender("ID_cb"), mSuKien.Thu, mSuKien.Tiet, mTu_tuan, mDen_tuan)
                                        If Not mMsg = "" Then
                                            If MessageBox.Show(mMsg + ". Nhấn Yes nếu bạn vẫn muốn xếp giáo viên này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                                        End If

                                        ' After the clash check, a second warning checks the
                                        ' lecturer with isKiemTraCoSoGiaoVienMessage for the same
                                        ' day, period and weeks. Each No answer stops before
                                        ' anything is changed.
                                        mMsg = isKiemTraCoSoGiaoVienMessage(mSuKien, mDatarowSender("ID_cb"), mSuKien.Thu, mSuKien.Tiet, mTu_tuan, mDen_tuan)
                                        If Not mMsg = "" Then
                                            If MessageBox.Show(mMsg + ". Nhấn Yes nếu bạn vẫn muốn xếp giáo viên này!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                                        End If


                                        ' Tìm kiếm lớp tín chỉ của sự kiện
                                        Dim mLopTinChi As LopTinChiModel = mListLopTinChi.Where(Function(p) p.ID = mSuKien.ID_lop_tc).FirstOrDefault

                                        ' Set giáo viên cho sự kiện
                                        Set_giao_vien(mSuKien, mDatarowSender("ID_cb"), mDatarowSender("Ho_ten").ToString, mDatarowSender("Ma_cb").ToString, rowHandle)

                                        ' The change is labelled "Thay đổi cán bộ" here but "Thay
                                        ' đổi giáo viên" in the timetable-grid branch.
                                        mConst.Mo_ta_thay_doi = "Thay đổi cán bộ"
                                        ' Đưa sự kiện được thay đổi vào list sự kiện thay đổi
                                        mListSuKienThayDoi.Add(mConst)

                                        ReloadCmbChange()
                                        colGiaoVien.BestFit()
                                        grvSuKien.FocusedColumn = colGiaoVien
                                    End If
                                End If
                            End If
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Whenever the form starts closing, the event and credit-class lists are written back to
    ''' mbllThoiKhoaBieu, so the parent sees every change accepted in this form.
    ''' </summary>
    Private Sub frmXepLichThuCong_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Đẩy dữ liệu cho form cha
        mbllThoiKhoaBieu.listSuKien = mListSuKien
        mbllThoiKhoaBieu.bllLopTinChi.GetSetListLopTinChi = mListLopTinChi

    End Sub
End Class
