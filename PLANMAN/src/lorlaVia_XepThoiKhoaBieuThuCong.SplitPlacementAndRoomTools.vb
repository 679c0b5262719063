' Places class sessions by hand on a timetable form and handles the form's smaller editors and
' buttons. A double-click on a session row splits off a part of that session, or places it, into
' the day and period cell focused in the timetable grid. The period-type and teaching-target
' editors write the focused session's change straight to the database. Each of these edits adds a
' pre-change copy of the session to mListSuKienThayDoi. mListSuKien holds the sessions, and the
' Locked flag and the split spin value control these edits. A timetable cell has to be focused
' before the session row is double-clicked, because the target day and period come from grvTKB's
' focus.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports System.Linq

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESS.Business
Imports ESS.Bussines
Imports ESS.Objects
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports ADODB
Imports DevExpress.XtraEditors.Mask

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when the click lands on a row. It then takes the target from grvTKB's focused cell
    ''' and the session from grvSuKien's focused row.
    ''' </summary>
    Private Sub grvSuKien_DoubleClick(sender As Object, e As EventArgs) Handles grvSuKien.DoubleClick
        Dim mouseArgs As DevExpress.Utils.DXMouseEventArgs = TryCast(e, DevExpress.Utils.DXMouseEventArgs)
        Dim view As GridView = TryCast(sender, GridView)
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(mouseArgs.Location)

        If hitInfo.InRow OrElse hitInfo.InRowCell Then
            Dim cellValue As String = grvTKB.FocusedColumn.FieldName.ToString
            ' A column such as "Thu_3_show" gives "3". Non-day columns such as "Tiet" stay
            ' non-numeric, so nothing happens. A zero split value also ends the handler.
            Dim Thu As String = cellValue.Replace("Thu_", "").Replace("_show", "")
            Dim dr As DataRow = grvSuKien.GetFocusedDataRow
            If IsNumeric(Thu) AndAlso spEditSoTietTach.Value > 0 Then
                If Locked Then
                    Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                If dr.Item("Locked") Then
                    MessageBox.Show("Sự kiện đang khóa, bạn không thể thay đổi",
                                    "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If Not mQuyen.Sua Then
                    MessageBox.Show("Bạn chưa được phân quyền để thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                Dim mRowHandle As Integer = grvTKB.FocusedRowHandle
                ' Stores the period one lower than the grid shows: a "Tiet" of 3 gives 2, and a
                ' non-numeric value gives -1.
                Dim mTiet As Integer = IIf(IsNumeric(grvTKB.GetRowCellValue(mRowHandle, "Tiet")), grvTKB.GetRowCellValue(mRowHandle, "Tiet"), 0) - 1
                Dim mSoTietSuKien As Integer = IIf(IsNumeric(dr.Item("So_tiet")), dr.Item("So_tiet"), 0)

                Dim isCheckSuKien1 As Boolean = False
                Dim isCheckThoiKhoaBieuCu As Boolean = False
                Dim isCheckPhamVi As Boolean = False
                ' The split has to be strictly smaller than the session, so the original keeps at
                ' least one period. For example, 3 periods with a split of 3 is refused, while a
                ' split of 2 is allowed.
                If mSoTietSuKien <= spEditSoTietTach.Value Then
                    MessageBox.Show("Số tiết sự kiện gốc đã nhỏ hơn mức có thể tiếp tục chia", "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' From here on this variable is the number of periods the split part will take. It
                ' sets how many grid rows the loop below checks.
                mSoTietSuKien = spEditSoTietTach.Value
                ' Checks each row the split part would cover, starting at the focused row. For
                ' example, focused row 4 and a split of 2 check rows 4 and 5. The loop stops at
                ' the first flag found, so each flag variable holds the result of the last check
                ' made.
                For jj As Integer = 0 To mSoTietSuKien - 1
                    'kiểm tra có cắt thời khóa biểu ra không
                    If jj = 0 Then
                        ' The "_checktiet" flag is read only for the starting row, so it tests
                        ' whether the session may begin at this period.
                        isCheckThoiKhoaBieuCu = grvTKB.GetRowCellValue(mRowHandle + jj, "Thu_" & Thu & "_checktiet").ToString
                        If isCheckThoiKhoaBieuCu Then Exit For
                    End If
                    'kiểm tra trùng giáo viên
                    If mRowHandle + jj <= mTiet_ket_thuc Then
                        isCheckSuKien1 = grvTKB.GetRowCellValue(mRowHandle + jj, "Thu_" & Thu).ToString
                        If isCheckSuKien1 Then Exit For
                    End If

                    'kiểm tra trùng phòng
                    If mRowHandle + jj <= mTiet_ket_thuc Then
                        isCheckSuKien1 = grvTKB.GetRowCellValue(mRowHandle + jj, "Thu_" & Thu & "_checkphong").ToString
                        If isCheckSuKien1 Then Exit For
                    End If

                    'kiểm tra có cắt qua phạm vi không
                    If chkCheckDieuKienPhamVi.Checked Then
                        If mRowHandle + jj <= mTiet_ket_thuc Then
                            isCheckPhamVi = grvTKB.GetRowCellValue(mRowHandle + jj, "Thu_" & Thu & "_checkphamvi").ToString
                            If isCheckPhamVi Then Exit For
                        End If
                    End If
                Next

                ' Any flag that is set refuses the placement before any database change is made.
                If isCheckSuKien1 Or isCheckThoiKhoaBieuCu Or isCheckPhamVi Then
                    MessageBox.Show("Bạn không thể xếp được vào thời điểm này." & vbCrLf &
                                    "Những ô bôi màu đang thể hiện những thời điểm trùng lịch giáo viên, trùng lịch phòng, trùng lịch của chương trình đào tạo hoặc không thỏa mãn tiết học",
                                    "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                Dim id As Integer = dr.Item("ID")
                Dim sk = mListSuKien.Where(Function(x) x.ID = id).FirstOrDefault()
                ' sk_goc keeps the original session after sk is reassigned to the split part. The
                ' rollbacks below use it to give the original back its periods.
                Dim sk_goc = sk

                If spEditSoTietTach.Value > 0 Then
                    ' This repeats the size check against the in-memory session rather than the
                    ' grid row. The database has not been touched yet at this point.
                    If sk.So_tiet <= spEditSoTietTach.Value Then
                        MessageBox.Show("Số tiết sự kiện gốc đã nhỏ hơn mức có thể tiếp tục chia", "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    ' The original shrinks first. For example, 5 periods split by 2 leaves 3, and
                    ' the new part gets 2.
                    sk.So_tiet = sk.So_tiet - spEditSoTietTach.Value
                    mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk, mNam_hoc)
                    Dim list = mListSuKien.Where(Function(x) x.ID_lop_tc = sk.ID_lop_tc).ToList()
                    Dim sk_tach = sk.Copy
                    ' The new part is numbered after the sessions that share the class's
                    ' ID_lop_tc. With 3 existing sessions it becomes session 4.
                    sk_tach.Buoi_so = list.Count + 1
                    sk_tach.So_tiet = spEditSoTietTach.Value
                    ' -1 for day and period marks the new part as unplaced. The branch further
                    ' down reads this as a first placement.
                    sk_tach.Thu = -1
                    sk_tach.Tiet = -1
                    sk_tach.isXep = True
                    sk_tach.Tu_tuan = sk.Tu_tuan
                    sk_tach.Den_tuan = sk.Den_tuan
                    sk_tach.Tu_nam = sk.Tu_nam
                    sk_tach.Den_nam = sk.Den_nam
                    sk_tach.Tu_ngay = sk.Tu_ngay
                    sk_tach.Den_ngay = sk.Den_ngay
                    sk_tach.ID_co_so = sk.ID_co_so
                    ' Inserting returns the database ID. The new part needs this ID before it can
                    ' be converted to weeks, added to the list and looked up again.
                    sk_tach.ID = mbllThoiKhoaBieu.bllSuKienTinChi.InsertVALLALIN(sk_tach)
                    mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(sk_tach)
                    mbllThoiKhoaBieu.listSuKien.Add(sk_tach)

                    ' sk now points to the split part. If the lookup finds nothing, sk is Nothing
                    ' and the placement block is skipped.
                    sk = mListSuKien.Where(Function(x) x.ID = sk_tach.ID).FirstOrDefault()
                End If

                'dữ liệu cũ
                If Not IsNothing(sk) Then
                    ' The copy is taken before Thu and Tiet change, so the change log keeps the
                    ' previous slot.
                    Dim sk_old = sk.Copy
                    Dim oldThu As Integer = sk.Thu
                    Dim oldtiet As Integer = sk.Tiet
                    sk.Thu = Thu
                    sk.Tiet = mTiet
                    ' isTrungLichPhamViMessage runs after the new slot is set on sk, so it judges
                    ' the target position.
                    Dim msgTrungLich As String = isTrungLichPhamViMessage(sk, Thu, mTiet)
                    If msgTrungLich <> String.Empty Then
                        If Windows.Forms.DialogResult.No = MessageBox.Show(msgTrungLich &
                                              ". Bạn có muốn tiếp tục ?", "Lưu ý",
                                              MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                            ' Answering No restores the previous slot on the in-memory session
                            ' before leaving; after a split it deletes the new part and gives the
                            ' original its periods back.
                            sk.Thu = oldThu
                            sk.Tiet = oldtiet
                            If spEditSoTietTach.Value > 0 Then mbllThoiKhoaBieu.bllSuKienTinChi.Delete(sk) : sk_goc.So_tiet += spEditSoTietTach.Value : mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk_goc, mNam_hoc)
                            Exit Sub
                        End If
                    End If
                    'chỉ check cở sở gv 1 thôi GV cần dạy 2 cơ sở
                    If sk.ID_cb.Length = 36 And sk.Tu_tuan > 0 And sk.Den_tuan > 0 Then
                        Dim msgCoSo As String = isKiemTraCoSoGiaoVienMessage(sk, sk.ID_cb, sk.Thu, sk.Tiet, sk.Tu_ngay, sk.Den_ngay)
                        If msgCoSo <> String.Empty Then
                            If Windows.Forms.DialogResult.No = MessageBox.Show(msgCoSo &
                                                  ". Bạn có muốn tiếp tục ?", "Lưu ý",
                                                  MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                                sk.Thu = oldThu
                                sk.Tiet = oldtiet
                                ' Declining here rolls back the same way as the scope warning
                                ' above.
                                If spEditSoTietTach.Value > 0 Then mbllThoiKhoaBieu.bllSuKienTinChi.Delete(sk) : sk_goc.So_tiet += spEditSoTietTach.Value : mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk_goc, mNam_hoc)
                                Exit Sub
                            End If
                        End If

                    End If
                    ' Set_Buoi_hoc receives the day and period the checks above accepted.
                    Set_Buoi_hoc(sk, Thu, mTiet)

                    sk_old.Mo_ta_thay_doi = "Thay đổi thứ tiết"
                    mListSuKienThayDoi.Add(sk_old)

                    ' The count of scheduled periods is updated only when the session had no slot
                    ' before, so moving an already placed session does not count it twice.
                    If oldtiet < 0 Or oldThu < 0 Then
                        If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                            'Update số tiết đã xếp của môn
                            UpdateTietDaXep(sk)
                        End If
                    End If

                    ' After a split, the class and schedule lists are reloaded so both parts show
                    ' up.
                    If spEditSoTietTach.Value > 0 Then
                        Call LoadLopTinChi()
                        Call LoadLich()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the focused timetable cell with a 2-pixel border and a transparent background. This
    ''' keeps the target of the next double-click visible.
    ''' </summary>
    Private Sub grvTKB_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grvTKB.CustomDrawCell
        Dim view As GridView = TryCast(sender, GridView)
        If e.RowHandle = view.FocusedRowHandle AndAlso e.Column Is view.FocusedColumn Then
            e.Graphics.DrawRectangle(e.Cache.GetPen(Color.SandyBrown, 2), e.Bounds)
            e.Appearance.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Puts grvTKB's focus back on the cell saved in focusedCell, if one was saved. Nothing happens
    ''' if none was saved.
    ''' </summary>
    Private Sub PinnedFocusCell()
        If focusedCell Is Nothing = False Then
            grvTKB.FocusedRowHandle = focusedCell.RowHandle
            grvTKB.FocusedColumn = focusedCell.Column
        End If
    End Sub


    Private Sub luLoaiTiet_EditValueChanged(sender As Object, e As EventArgs) Handles luLoaiTiet.EditValueChanged
        Try
            If Locked Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim dataRow As DataRow = grvSuKien.GetFocusedDataRow
            If IsNothing(dataRow) Then Exit Sub
            Dim sk = mListSuKien.Where(Function(x) x.ID = dataRow.Item("ID")).FirstOrDefault()
            If Not IsNothing(sk) Then
                Dim sk_old = sk.Copy
                ' The handler is detached so that writing the value back into grvSuKien does not
                ' fire crdSuKien_CellValueChanged again. The Finally block reattaches it even when
                ' the update throws.
                RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                Try
                    Dim lue As LookUpEdit = DirectCast(sender, LookUpEdit)
                    sk.Loai_tiet = lue.EditValue
                    mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk, mNam_hoc)
                    grvSuKien.SetRowCellValue(grvSuKien.FocusedRowHandle, "Loai_tiet", lue.EditValue)

                    ' sk_old was copied before Loai_tiet changed, so the logged entry holds the
                    ' old period type.
                    sk_old.Mo_ta_thay_doi = "Thay đổi loại tiết"
                    mListSuKienThayDoi.Add(sk_old)
                Finally
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                End Try
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as the period-type editor, but for ID_loai_doi_tuong.
    ''' </summary>
    Private Sub luDoiTuongGiangDay_EditValueChanged(sender As Object, e As EventArgs) Handles luDoiTuongGiangDay.EditValueChanged
        Try
            If Locked Then
                Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim dataRow As DataRow = grvSuKien.GetFocusedDataRow
            If IsNothing(dataRow) Then Exit Sub
            Dim sk = mListSuKien.Where(Function(x) x.ID = dataRow.Item("ID")).FirstOrDefault()
            If Not IsNothing(sk) Then
                Dim sk_old = sk.Copy
                ' The handler is detached so that writing the value back into grvSuKien does not
                ' fire crdSuKien_CellValueChanged again. The Finally block reattaches it even when
                ' the update throws.
                RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                Try
                    Dim lue As LookUpEdit = DirectCast(sender, LookUpEdit)
                    sk.ID_loai_doi_tuong = lue.EditValue
                    mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(sk, mNam_hoc)
                    grvSuKien.SetRowCellValue(grvSuKien.FocusedRowHandle, "ID_loai_doi_tuong", lue.EditValue)

                    ' sk_old was copied before ID_loai_doi_tuong changed, so the logged entry
                    ' holds the old teaching-target value.
                    sk_old.Mo_ta_thay_doi = "Thay đổi loại giảng dạy"
                    mListSuKienThayDoi.Add(sk_old)
                Finally
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                End Try
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnGoiYPhongHoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGoiYPhongHoc.ItemClick
        Try
            Dim iid As Integer = grvSuKien.GetFocusedDataRow.Item("ID")
            ' Looks up the session whose ID equals mID. The focused row's ID is read into iid but
            ' not used in the lookup.
            Dim sk = mListSuKien.Where(Function(x) x.ID = mID).FirstOrDefault()
            Dim Id_phong As Integer = 0
            ' Asks for a free room covering the session's day, start period and number of periods
            ' over the weeks mTu_tuan to mDen_tuan. The result is placed in the room editor. Any
            ' exception is caught silently, so the editor stays as it was.
            Id_phong = mbllThoiKhoaBieu.TimPhongTrong(sk.Thu, sk.Tiet, sk.So_tiet, mTu_tuan, mDen_tuan, "", Nothing)
            luID_phong.EditValue = Id_phong
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXuatExcelKhuVuc1Phong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatExcelKhuVuc1Phong.ItemClick
        ' Exports the grid that shows a single room's busy schedule.
        ExportGirdControlToFile(grcLichBanCua1Phong)
    End Sub

    Private Sub btnXuatExcelKhuVucPhong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatExcelKhuVucPhong.ItemClick
        ' Exports the room list grid.
        ExportGirdControlToFile(grcPhongHoc)
    End Sub

    Private Sub btnLichSuSuKien_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnLichSuSuKien.ButtonClick
        Try
            Dim dataRow As DataRow = grvSuKien.GetFocusedDataRow
            If IsNothing(dataRow) Then Exit Sub
            ' Opens the history dialog for the focused session, passing 0 and the session ID.
            Dim f As New lorlaVia_LogSuKien(mbllThoiKhoaBieu, 0, dataRow.Item("ID"))
            f.ShowDialog()
            ' When the dialog closes with a true Tag, the class list and the schedule are
            ' reloaded.
            If f.Tag Then
                LoadLopTinChi()
                Call LoadLich()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luID_co_so_tc_EditValueChanged(sender As Object, e As EventArgs) Handles luID_co_so_tc.EditValueChanged
        Try
            ' The class list is reloaded only for a numeric campus value, so clearing the editor
            ' leaves the list as it is.
            If IsNumeric(luID_co_so_tc.EditValue) Then
                LoadLopTinChi()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Paints only the total and scheduled cells light coral when scheduled periods exceed the
    ''' total. For example, 30 total with 33 scheduled is coloured, while 30 with 30 is not.
    ''' </summary>
    Private Sub grvSuKien_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvSuKien.RowCellStyle
        Dim tongTiet = Convert.ToInt32(grvSuKien.GetRowCellValue(e.RowHandle, "Tong_tiet"))
        Dim tietDaXep = Convert.ToInt32(grvSuKien.GetRowCellValue(e.RowHandle, "So_tiet_da_xep"))

        If tongTiet < tietDaXep Then
            If e.Column.FieldName = "Tong_tiet" Or e.Column.FieldName = "So_tiet_da_xep" Then
                e.Appearance.BackColor = Color.LightCoral
            End If

        End If

    End Sub
End Class
