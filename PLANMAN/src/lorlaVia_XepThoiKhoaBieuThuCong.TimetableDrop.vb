' Handles drops onto the timetable grid from three source tables: scheduled events, rooms and
' teachers. An event drop reads the target day from the column field name and the period from the
' row's Tiet value. It checks the conflict flag columns the grid holds for each period the event
' would cover, can split a smaller block off the event first, and then places it through
' Set_Buoi_hoc. Room and teacher drops find the session from the class in the focused grvSuKien
' row and the "#n" session label in the cell. They apply the resource only when the cell lies
' inside that session's periods, and each accepted change adds a pre-change copy to
' mListSuKienThayDoi.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports ESS.UTILITY
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESS.Objects
Imports DevExpress.XtraGrid
Imports ESS.UTILITY.HELPER
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three branches test different table names, so a drop runs at most one of them; a drag
    ''' that does not carry a DataRow is ignored.
    ''' </summary>
    Private Sub grcDanhSach_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcTKB.DragDrop
        ' When the schedule is locked, every kind of drop ends here, before the source table is
        ' examined.
        If Locked Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End If

        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim grcDanhSach As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim dtSource As DataTable = TryCast(grcDanhSach.DataSource, DataTable)
            Dim dtrDrag As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            Dim strNameScreen As String = CType(grcDanhSach, Control).Name.ToLower

            ' The event branch needs the target control to be named grcTKB and the row to come
            ' from the dtsukien table. The next line rejects rows dragged from the grid's own
            ' table.
            If strNameScreen = "grctkb" And dtrDrag.Table.TableName.ToLower = "dtsukien" Then
                If Not dtrDrag Is Nothing AndAlso Not dtSource Is Nothing AndAlso Not dtrDrag.Table Is dtSource Then
                    ' The event's own lock and the edit permission in mQuyen.Sua are checked
                    ' before any hit-testing.
                    If CBool(dtrDrag("Locked")) Then
                        MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If

                    If Not mQuyen.Sua Then
                        MessageBox.Show("Bạn chưa được phân quyền để thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                    ' Drag coordinates are in screen space, so they go through PointToClient
                    ' before hit-testing. A drop that lands outside any column ends silently.
                    Dim hi As GridHitInfo = grvTKB.CalcHitInfo(CType(grcDanhSach, Control).PointToClient(New Point(e.X, e.Y)))
                    If hi.Column Is Nothing Then Return
                    Dim TenCotDinhGia As String = hi.Column.FieldName.ToString()
                    ' Day columns are named Thu_<day> or Thu_<day>_show, and stripping both parts
                    ' leaves the day, for example "Thu_3_show" gives "3". Columns such as Tiet
                    ' fail the IsNumeric test below, so a drop on them does nothing.
                    TenCotDinhGia = TenCotDinhGia.Replace("Thu_", "").Replace("_show", "")

                    If IsNumeric(TenCotDinhGia) Then
                        Dim Row_Handle As Integer = hi.RowHandle
                        ' Tiet is zero-based: a row whose Tiet cell shows 4 gives 3, and a
                        ' non-numeric cell gives -1.
                        Dim Tiet As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(Row_Handle, "Tiet")), grvTKB.GetRowCellValue(Row_Handle, "Tiet"), 0) - 1
                        Dim So_tiet As Integer = IIf(IsNumeric(dtrDrag("So_tiet")), dtrDrag("So_tiet"), 0)
                        Dim ktra_trung_giao_vien As Boolean = False
                        Dim ktra_trung_phong As Boolean = False
                        Dim ktra_phamvi_giangvien As Boolean = False
                        Dim ktra_ngay_nghi As Boolean = False
                        ' With the split spinner above zero, only the block being split off is
                        ' checked. For example, a 5-period event with the spinner at 2 checks 2
                        ' periods. A 2-period event with the spinner at 2 is refused because
                        ' nothing would remain.
                        If spEditSoTietTach.Value > 0 Then
                            If So_tiet <= spEditSoTietTach.Value Then
                                MessageBox.Show("Số tiết sự kiện gốc đã nhỏ hơn mức có thể tiếp tục chia", "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return
                            End If
                            So_tiet = spEditSoTietTach.Value
                        End If
                        ' Walks the rows the event would occupy, starting at the drop row, and
                        ' stops at the first flagged cell, so later periods are not examined. Rows
                        ' past mTiet_ket_thuc skip the teacher, room, scope and holiday checks.
                        For soTietKiemTra As Integer = 0 To So_tiet - 1
                            If soTietKiemTra = 0 Then
                                'kiểm tra có bôi tiết không
                                ktra_trung_phong = grvTKB.GetRowCellValue(Row_Handle + soTietKiemTra, "Thu_" + TenCotDinhGia + "_checktiet").ToString
                                If ktra_trung_phong = True Then
                                    Exit For
                                End If
                            End If
                            'kiểm tra giáo viên
                            If Row_Handle + soTietKiemTra <= mTiet_ket_thuc Then
                                ktra_trung_giao_vien = grvTKB.GetRowCellValue(Row_Handle + soTietKiemTra, "Thu_" + TenCotDinhGia).ToString
                                If ktra_trung_giao_vien = True Then
                                    Exit For
                                End If
                            End If
                            'kiểm tra phòng
                            If Row_Handle + soTietKiemTra <= mTiet_ket_thuc Then
                                ' The room flag is kept in ktra_trung_giao_vien, so a room clash
                                ' and a teacher clash block the drop in the same way below.
                                ktra_trung_giao_vien = grvTKB.GetRowCellValue(Row_Handle + soTietKiemTra, "Thu_" + TenCotDinhGia + "_checkphong").ToString
                                If ktra_trung_giao_vien = True Then
                                    Exit For
                                End If
                            End If
                            'kiểm tra phạm vi
                            If chkCheckDieuKienPhamVi.Checked Then
                                ' The scope flag is read only when chkCheckDieuKienPhamVi is
                                ' ticked.
                                If Row_Handle + soTietKiemTra <= mTiet_ket_thuc Then
                                    ktra_phamvi_giangvien = grvTKB.GetRowCellValue(Row_Handle + soTietKiemTra, "Thu_" + TenCotDinhGia + "_checkphamvi").ToString
                                    If ktra_phamvi_giangvien = True Then
                                        Exit For
                                    End If
                                End If
                            End If
                            'kiểm tra ngày nghỉ lễ
                            If Row_Handle + soTietKiemTra <= mTiet_ket_thuc Then
                                ktra_ngay_nghi = grvTKB.GetRowCellValue(Row_Handle + soTietKiemTra, "Thu_" + TenCotDinhGia + "_checkngaynghi").ToString
                                If ktra_ngay_nghi = True Then
                                    Exit For
                                End If
                            End If
                        Next

                        ' Teacher, room, period and scope clashes stop the drop outright, whereas
                        ' a holiday only asks the user to confirm.
                        If ktra_trung_giao_vien Or ktra_trung_phong Or ktra_phamvi_giangvien Then
                            MessageBox.Show("Bạn không thể xếp được vào thời điểm này." + vbCrLf + "Những ô bôi màu đang thể hiện những thời điểm trùng lịch giáo viên, trùng lịch phòng, trùng lịch của chương trình đào tạo hoặc không thỏa mãn tiết học", "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        End If
                        'kiểm tra ngày lễ
                        If ktra_ngay_nghi Then
                            If MessageBox.Show("Ngày xếp là ngày nghỉ lễ. Bạn có muốn tiếp tục", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                                Return
                            End If
                        End If
                        'ok
                        Dim ID_su_kien As Integer = dtrDrag("ID")
                        ' Su_kien_goc refers to the same object as Su_kien_edit. After a split,
                        ' Su_kien_edit moves to the new block while Su_kien_goc stays on the
                        ' original, so the rollbacks below can give the periods back.
                        Dim Su_kien_edit = mListSuKien.Where(Function(k) k.ID = ID_su_kien).FirstOrDefault
                        Dim Su_kien_goc = Su_kien_edit
                        ''XỬ LÍ TÁCH TIẾT
                        If spEditSoTietTach.Value > 0 Then
                            ' Repeats the earlier length guard, this time against the model's
                            ' So_tiet.
                            If Su_kien_edit.So_tiet <= spEditSoTietTach.Value Then
                                MessageBox.Show("Số tiết sự kiện gốc đã nhỏ hơn mức có thể tiếp tục chia", "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return
                            End If
                            ' The original event shrinks and is saved first. For example, a
                            ' 5-period event split by 2 keeps 3 periods, and the new block gets 2.
                            Su_kien_edit.So_tiet -= spEditSoTietTach.Value
                            mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(Su_kien_edit, mNam_hoc)

                            'tạo mới
                            Dim list_su_kien As List(Of Su_kienModel) = mListSuKien.Where(Function(u) u.ID_lop_tc = Su_kien_edit.ID_lop_tc And u.ID_mon_hoc = Su_kien_edit.ID_mon_hoc).ToList
                            Dim Su_kien_them As Su_kienModel = Su_kien_edit.Copy
                            ' The new session number follows the count of events with the same
                            ' class and subject, so 4 such events make the new block session 5.
                            ' Setting Thu and Tiet to -1 marks it unplaced until the placement
                            ' below runs.
                            Su_kien_them.Buoi_so = list_su_kien.Count + 1
                            Su_kien_them.So_tiet = spEditSoTietTach.Value
                            Su_kien_them.Thu = -1
                            Su_kien_them.Tiet = -1
                            Su_kien_them.isXep = True
                            Su_kien_them.Tu_tuan = Su_kien_edit.Tu_tuan
                            Su_kien_them.Den_tuan = Su_kien_edit.Den_tuan
                            Su_kien_them.Tu_nam = Su_kien_edit.Tu_nam
                            Su_kien_them.Den_nam = Su_kien_edit.Den_nam
                            Su_kien_them.Tu_ngay = Su_kien_edit.Tu_ngay
                            Su_kien_them.Den_ngay = Su_kien_edit.Den_ngay
                            Su_kien_them.ID_co_so = Su_kien_edit.ID_co_so
                            ' The insert supplies the new ID. ConvertToTuanInDB then runs on the
                            ' saved block before it joins the business-layer list.
                            Su_kien_them.ID = mbllThoiKhoaBieu.bllSuKienTinChi.InsertVALLALIN(Su_kien_them)
                            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(Su_kien_them)

                            mbllThoiKhoaBieu.listSuKien.Add(Su_kien_them)
                            ' Placement continues on the new block, found in mListSuKien by its
                            ' ID. If it is not found there, Su_kien_edit is Nothing and the whole
                            ' placement is skipped.
                            Su_kien_edit = mListSuKien.Where(Function(u) u.ID = Su_kien_them.ID).FirstOrDefault
                        End If
                        If Not IsNothing(Su_kien_edit) Then
                            ' The copy is taken before Thu and Tiet change, so the undo record
                            ' keeps the slot the event had before the drop.
                            Dim Su_kien_Undo = Su_kien_edit.Copy
                            Dim Thu As Integer = Su_kien_edit.Thu
                            Dim Tiet_cu As Integer = Su_kien_edit.Tiet
                            ' Thu and Tiet are set in advance so the range and teacher checks see
                            ' the target slot. Each "No" answer puts the old values back before
                            ' returning, and after a split deletes the new block and gives the
                            ' original its periods back.
                            Su_kien_edit.Thu = TenCotDinhGia
                            Su_kien_edit.Tiet = Tiet
                            ' An empty string means there is no scope clash; any other text is
                            ' shown in a Yes/No prompt.
                            Dim sMessageTrungLichPhamvi As String = isTrungLichPhamViMessage(Su_kien_edit, TenCotDinhGia, Tiet)
                            If sMessageTrungLichPhamvi <> String.Empty Then
                                If Windows.Forms.DialogResult.No = MessageBox.Show(sMessageTrungLichPhamvi + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                    Su_kien_edit.Thu = Thu
                                    Su_kien_edit.Tiet = Tiet_cu
                                    If spEditSoTietTach.Value > 0 Then mbllThoiKhoaBieu.bllSuKienTinChi.Delete(Su_kien_edit) : Su_kien_goc.So_tiet += spEditSoTietTach.Value : mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(Su_kien_goc, mNam_hoc)
                                    Return
                                End If
                            End If
                            ' The teacher clash check runs only when ID_cb is 36 characters long
                            ' and both week bounds are positive. It uses the event's own Tu_ngay
                            ' and Den_ngay.
                            If Su_kien_edit.ID_cb.Length = 36 And Su_kien_edit.Tu_tuan > 0 And Su_kien_edit.Den_tuan > 0 Then 'kiểm tra trùng lịch giáo viên
                                Dim sMessageTrungLichGiaoVien As String = isKiemTraCoSoGiaoVienMessage(Su_kien_edit, Su_kien_edit.ID_cb, Su_kien_edit.Thu, Su_kien_edit.Tiet, Su_kien_edit.Tu_ngay, Su_kien_edit.Den_ngay)
                                If sMessageTrungLichGiaoVien <> String.Empty Then
                                    If Windows.Forms.DialogResult.No = MessageBox.Show(sMessageTrungLichGiaoVien + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                        Su_kien_edit.Thu = Thu
                                        Su_kien_edit.Tiet = Tiet_cu
                                        If spEditSoTietTach.Value > 0 Then mbllThoiKhoaBieu.bllSuKienTinChi.Delete(Su_kien_edit) : Su_kien_goc.So_tiet += spEditSoTietTach.Value : mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(Su_kien_goc, mNam_hoc)
                                        Return
                                    End If
                                End If
                            End If
                            ' The undo record is added only after Set_Buoi_hoc has committed the
                            ' new slot, so a declined prompt leaves no undo entry.
                            Set_Buoi_hoc(Su_kien_edit, TenCotDinhGia, Tiet)
                            Su_kien_Undo.Mo_ta_thay_doi = "Thay đổi thứ tiết"
                            mListSuKienThayDoi.Add(Su_kien_Undo)
                            ' A negative old Thu or Tiet means the event had no slot before, so
                            ' the count of scheduled periods is updated. The numeric test reads
                            ' the focused grvSuKien row, not the dragged row.
                            If (Tiet_cu < 0 Or Thu < 0) Then
                                If IsNumeric(DirectCast(grvSuKien, GridView).GetFocusedDataRow()("So_tiet_da_xep")) Then
                                    UpdateTietDaXep(Su_kien_edit)
                                End If
                            End If
                            ' After a split, the class list and the schedule are reloaded so that
                            ' both the shortened original and the new block show.
                            If spEditSoTietTach.Value > 0 Then
                                LoadLopTinChi()
                                LoadLich()
                            End If
                        End If
                    End If
                End If
            End If

            ' Handles rooms dragged from either room table.
            If Not dtrDrag Is Nothing AndAlso Not dtSource Is Nothing AndAlso Not dtrDrag.Table Is dtSource AndAlso (dtrDrag.Table.TableName.ToLower = "dtphonghoc" _
             Or dtrDrag.Table.TableName.ToLower = "dtphonghocmotphong") Then
                Dim hi As GridHitInfo = grvTKB.CalcHitInfo(CType(grcDanhSach, Control).PointToClient(New Point(e.X, e.Y)))
                If hi.Column Is Nothing Then Return
                Dim TenCotDinhGia As String = hi.Column.FieldName.ToString()
                TenCotDinhGia = TenCotDinhGia.Replace("Thu_", "").Replace("_show", "")
                Dim Row_Handle As Integer = hi.RowHandle
                Dim Tiet As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(Row_Handle, "Tiet")), grvTKB.GetRowCellValue(Row_Handle, "Tiet"), 0) - 1
                ' The cell under the drop shows a session label such as "#2". An empty cell means
                ' no session is there, and the user is told to drop onto one.
                Dim strBuoiHoc As String = grvTKB.GetRowCellValue(Row_Handle, hi.Column.FieldName).ToString
                If strBuoiHoc = String.Empty Then MessageBox.Show("Vui lòng thả vào các buổi học (số #1, #2 ,..).") : Return
                ' The class comes from the focused grvSuKien row (or -1 if that value is not
                ' numeric). Together with the session number, it picks the event, for example
                ' class 7 and "#2" find the event of class 7 with Buoi_so 2.
                Dim ID_lop As Integer = IIf(IsNumeric(DirectCast(grvSuKien, GridView).GetFocusedDataRow()("ID_lop_tc")), DirectCast(grvSuKien, GridView).GetFocusedDataRow()("ID_lop_tc"), -1)
                Dim Buoi_hoc As Integer = strBuoiHoc.Replace("#", String.Empty)
                Dim Su_kien_edit = mListSuKien.Where(Function(k) k.ID_lop_tc = ID_lop And k.Buoi_so = Buoi_hoc).FirstOrDefault
                If Not IsNothing(Su_kien_edit) Then
                    Dim Su_kien_Undo = Su_kien_edit.Copy
                    If Not Su_kien_edit.Locked Then
                        ' The clash text is built once for the test and again for the prompt.
                        ' Nothing has changed yet, so answering No simply returns.
                        If isTrungLichPhongHocMessage(Su_kien_edit, dtrDrag("ID_phong"), TenCotDinhGia, Tiet, mTu_tuan, mDen_tuan) <> String.Empty Then
                            If Windows.Forms.DialogResult.No = MessageBox.Show(isTrungLichPhongHocMessage(Su_kien_edit, dtrDrag("ID_phong"), TenCotDinhGia, Tiet, mTu_tuan, mDen_tuan) + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                Return
                            End If
                        End If

                        ' The room is applied only when the drop lies on the session's day and
                        ' within its periods. For example, Tiet 2 with So_tiet 3 accepts rows with
                        ' zero-based Tiet 2 to 4, and other cells are ignored without a message.
                        If Su_kien_edit.Thu = TenCotDinhGia And (Tiet >= Su_kien_edit.Tiet And Tiet <= (Su_kien_edit.Tiet + Su_kien_edit.So_tiet - 1)) Then
                            Set_phong_hoc(Su_kien_edit, dtrDrag("ID_phong"), dtrDrag("So_phong"), Row_Handle)
                            Su_kien_Undo.Mo_ta_thay_doi = "Thay đổi phòng"
                            mListSuKienThayDoi.Add(Su_kien_Undo)
                            ' Resizes the room column and focuses it so the new room is visible in
                            ' the event list.
                            colPhongHoc.BestFit()
                            grvSuKien.FocusedColumn = colPhongHoc
                        End If
                    End If
                End If
            End If

            ' The teacher branch follows the same steps as the room branch, with a teacher clash
            ' check instead.
            If Not dtrDrag Is Nothing AndAlso Not dtSource Is Nothing AndAlso Not dtrDrag.Table Is dtSource AndAlso dtrDrag.Table.TableName.ToLower = "dtgiaovien" Then
                Dim hi As GridHitInfo = grvTKB.CalcHitInfo(CType(grcDanhSach, Control).PointToClient(New Point(e.X, e.Y)))
                If hi.Column Is Nothing Then Return
                Dim TenCotDinhGia As String = hi.Column.FieldName.ToString()
                TenCotDinhGia = TenCotDinhGia.Replace("Thu_", "").Replace("_show", "")
                Dim Row_Handle As Integer = hi.RowHandle
                Dim Tiet As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(Row_Handle, "Tiet")), grvTKB.GetRowCellValue(Row_Handle, "Tiet"), 0) - 1
                Dim strBuoiHoc As String = grvTKB.GetRowCellValue(Row_Handle, hi.Column.FieldName).ToString
                If strBuoiHoc = String.Empty Then MessageBox.Show("Vui lòng thả vào các buổi học (số #1, #2 ,..).") : Return

                Dim ID_lop As Integer = IIf(IsNumeric(DirectCast(grvSuKien, GridView).GetFocusedDataRow()("ID_lop_tc")), DirectCast(grvSuKien, GridView).GetFocusedDataRow()("ID_lop_tc"), -1)
                Dim Buoi_hoc As Integer = strBuoiHoc.Replace("#", String.Empty)
                Dim Su_kien_edit = mListSuKien.Where(Function(k) k.ID_lop_tc = ID_lop And k.Buoi_so = Buoi_hoc).FirstOrDefault
                If Not IsNothing(Su_kien_edit) Then
                    Dim Su_kien_Undo = Su_kien_edit.Copy
                    If Not Su_kien_edit.Locked Then
                        ' The current teacher is saved before the clash check and written back if
                        ' the user declines.
                        Dim ID_cb As String = Su_kien_edit.ID_cb
                        ' This check uses the form-level date range mTu_ngay and mDen_ngay rather
                        ' than the event's own dates.
                        If isTrungLichGiaoVienMessage(Su_kien_edit, dtrDrag("ID_cb"), TenCotDinhGia, Tiet, mTu_ngay, mDen_ngay) <> String.Empty Then
                            If Windows.Forms.DialogResult.No = MessageBox.Show(isTrungLichGiaoVienMessage(Su_kien_edit, dtrDrag("ID_cb"), TenCotDinhGia, Tiet, mTu_ngay, mDen_ngay) + ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                Su_kien_edit.ID_cb = ID_cb
                                Return
                            End If
                        End If
                        ' Uses the same day-and-period span test as room drops before assigning
                        ' the teacher.
                        If Su_kien_edit.Thu = TenCotDinhGia And (Tiet >= Su_kien_edit.Tiet And Tiet <= (Su_kien_edit.Tiet + Su_kien_edit.So_tiet - 1)) Then
                            Set_giao_vien(Su_kien_edit, dtrDrag("ID_cb"), dtrDrag("Ho_ten").ToString, dtrDrag("Ma_cb"), Row_Handle)
                            Su_kien_Undo.Mo_ta_thay_doi = "Thay đổi giáo viên"
                            mListSuKienThayDoi.Add(Su_kien_Undo)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scans the rows of grvSuKien in order and returns the first handle whose ID matches.
    ''' </summary>
    Private Function FindRowByUniqueID(ByVal uniqueID As Integer) As Integer
        With grvSuKien
            For IDRow As Integer = 0 To .RowCount - 1
                Dim row As DataRow = .GetDataRow(IDRow)
                ' Rows with no DataRow are skipped. Equals on the boxed value matches only when
                ' the ID column holds an Integer with the same number.
                If (Not row Is Nothing) AndAlso row("ID").Equals(uniqueID) Then
                    Return IDRow
                End If
            Next
            ' Integer.MinValue means no row matched, and callers need to test for it before using
            ' the result as a row handle.
            Return Integer.MinValue
        End With
    End Function

End Class
