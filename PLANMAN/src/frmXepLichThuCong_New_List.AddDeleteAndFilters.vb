' Adds and deletes sessions of a credit class, clears single schedule fields from the session grid
' with the Delete key, recomputes each class's remaining period count, and drives the cascading
' filter combos that narrow the class list. Adding and deleting both check Locked and the mQuyen
' permissions first, then change the shared list mbllThoiKhoaBieu.listSuKien and rebuild the views
' through LoadLopTinChi followed by LoadLich. The Delete key edits the matching object in
' mListSuKien in place and saves it with Update. It also stores a copy of the object's prior
' state, with a description, in mListSuKienThayDoi. Each filter handler sets loader to False while
' it refills the dependent combos, so their own change events do nothing until the flag is set
' back.
Imports ESS.Bussines
Imports ESS.Objects
Imports DevExpress.XtraEditors

Partial Public Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

#Region "Phạm vi lớp"

    'Quyền của user đăng nhập
#End Region
#Region "Cac thao tac"

#Region "Them su kien"

    ''' <summary>
    ''' Creates an unscheduled session for the class of the focused session (mID) by copying that
    ''' session, keeping its week range and campus and clearing its day and period.
    ''' </summary>
    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        If Locked Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                     Drawing.ContentAlignment.MiddleCenter)
            Return
        End If
        If mQuyen.Them = False Then
            Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                     Drawing.ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có muốn tạo thêm buổi học cho lớp tín chỉ này ?",
                                                            "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
            ' The source session is looked up by mID in mListSuKien, and the count of sessions for
            ' its class is taken from the same list.
            Dim suKienGoc = mListSuKien.FirstOrDefault(Function(x) x.ID = mID)
            Dim lstSK = mListSuKien.Where(Function(x) x.ID_lop_tc = suKienGoc.ID_lop_tc).ToList
            Dim skNew As Su_kienModel = suKienGoc.Copy()
            ' The new session number follows the number of existing sessions of the class. For
            ' example, 3 existing sessions give Buoi_so 4.
            skNew.Buoi_so = lstSK.Count + 1
            ' A day and period of -1 mark the session as unplaced, and UpdateTietDaXep skips such
            ' sessions when it adds up periods.
            skNew.Thu = -1
            skNew.Tiet = -1
            skNew.isXep = False
            skNew.Tu_tuan = suKienGoc.Tu_tuan
            skNew.Den_tuan = suKienGoc.Den_tuan
            skNew.ID_co_so = suKienGoc.ID_co_so
            ' Insert returns the new database ID, which is stored on the copy before
            ' ConvertToTuanInDB runs and before the copy joins the shared list, so the in-memory
            ' object carries its key.
            skNew.ID = mbllThoiKhoaBieu.bllSuKienTinChi.Insert(skNew)
            mbllThoiKhoaBieu.bllSuKienTinChi.ConvertToTuanInDB(skNew)
            mbllThoiKhoaBieu.listSuKien.Add(skNew)
            LoadLopTinChi()
            LoadLich()
        End If

    End Sub
#End Region

#Region "Xoa su kien"
    ''' <summary>
    ''' Deletes the focused session, but only while its class has more than one session, so a class
    ''' always keeps at least one.
    ''' </summary>
    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        If Locked Then
            Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                     Drawing.ContentAlignment.MiddleCenter)
            Return
        End If
        If mQuyen.Xoa = False Then
            Thongbao("Bạn chưa được phân quyền chức năng này", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                     Drawing.ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Dim result As DialogResult = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If result = Windows.Forms.DialogResult.Yes Then
            Dim suKien = mListSuKien.FirstOrDefault(Function(x) x.ID = mID)
            Dim idLopTC = suKien.ID_lop_tc
            ' The count comes from the business layer's GetListSuKien, not from mListSuKien. For
            ' example, a class with 2 sessions allows the delete, while a class with 1 shows the
            ' refusal message.
            Dim sk = mbllThoiKhoaBieu.bllSuKienTinChi.GetListSuKien().Where(Function(x) x.ID_lop_tc = idLopTC).Count
            If sk > 1 Then
                mbllThoiKhoaBieu.bllSuKienTinChi.Delete(suKien)
                mbllThoiKhoaBieu.listSuKien.Remove(suKien)
                mbllThoiKhoaBieu.listSuKien.Remove(suKien)
                LoadLopTinChi()
                LoadLich()
                ' The log entry is written after the views reload and records the user name and
                ' the class ID of the deleted session.
                SaveLog(70102, LoaiSuKien.Xoa, gobjUser.UserName & " xóa sự kiện lớp ID_lop_tc " & suKien.ID_lop_tc)
            Else
                MessageBox.Show("Bạn không thể xóa hết buổi học của lớp này.")
            End If
        End If

    End Sub

#End Region

#Region "Phuong thuc xoa gia tri cua suk ien "
    ''' <summary>
    ''' Clears the value in the focused cell's column for the focused session: teacher, room, day or
    ''' period. The whole schedule lock is checked before the row's own Locked flag, and any
    ''' exception is shown as a message instead of being thrown.
    ''' </summary>
    Private Sub grcSuKien_KeyDown(sender As Object, e As KeyEventArgs) Handles grcSuKien.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If Locked Then
                    Thongbao("Lịch học này đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.",
                             MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
                    Return
                End If

                ' Locked here is a column of the focused grid row, separate from the form-level
                ' Locked property checked above.
                If grvSuKien.GetFocusedDataRow()("Locked") Then
                    Thongbao("Sự kiện này đã bị khóa. Bạn không thể xóa thông tin này!",
                             MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", Drawing.ContentAlignment.MiddleCenter)
                    Return
                End If

                ' Either teacher column clears all three teacher fields together, so the name,
                ' code and ID never disagree.
                If grvSuKien.FocusedColumn.FieldName = "Ho_ten" Or grvSuKien.FocusedColumn.FieldName = "Ma_cb" Then
                    Dim idSuKien As Integer = grvSuKien.GetFocusedDataRow()("ID")

                    Dim skGoc = mListSuKien.Where(Function(x) x.ID = idSuKien).FirstOrDefault()
                    ' The copy is taken before any field is cleared, so the change list keeps the
                    ' values as they were before deletion.
                    Dim skGocClone = skGoc.Copy()

                    skGoc.ID_cb = 0
                    skGoc.Ma_cb = String.Empty
                    skGoc.Ho_ten = String.Empty

                    ' In every branch SetLichHoc is called on the edited object before Update
                    ' saves it.
                    skGoc.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(skGoc, mNam_hoc)

                    skGocClone.Mo_ta_thay_doi = "Xóa cán bộ"
                    mListSuKienThayDoi.Add(skGocClone)

                    ' ReloadCmbChange runs after the copy is added to the change list.
                    ReloadCmbChange()
                    grvSuKien.SetFocusedRowCellValue("Ho_ten", skGoc.Ho_ten)
                    grvSuKien.SetFocusedRowCellValue("Ma_cb", skGoc.Ma_cb)
                    grvSuKien.SetFocusedRowCellValue("ID_cb", skGoc.ID_cb)
                    ' Remaining periods are recomputed only when the row already shows a numeric
                    ' value in that column.
                    If IsNumeric(grvSuKien.GetFocusedDataRow()("So_tiet_da_xep")) Then UpdateTietDaXep(skGoc)
                    ' The teacher calendar is reloaded with the cleared ID, which is now 0.
                    LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), skGoc.ID_cb)
                End If

                If grvSuKien.FocusedColumn.FieldName = "So_phong" Then
                    Dim idSuKien As Integer = grvSuKien.GetFocusedDataRow()("ID")
                    Dim skGoc = mListSuKien.Where(Function(x) x.ID = idSuKien).FirstOrDefault()
                    Dim skGocClone = skGoc.Copy()

                    skGoc.ID_phong = 0
                    skGoc.So_phong = String.Empty

                    ' Here the recount runs before Update, unlike the other branches, but
                    ' UpdateTietDaXep reads only day, period, weeks and So_tiet, so clearing the
                    ' room does not change its result.
                    If IsNumeric(grvSuKien.GetFocusedDataRow()("So_tiet_da_xep")) Then UpdateTietDaXep(skGoc)

                    skGoc.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(skGoc, mNam_hoc)

                    skGocClone.Mo_ta_thay_doi = "Xóa phòng"
                    mListSuKienThayDoi.Add(skGocClone)

                    ReloadCmbChange()
                    grvSuKien.SetFocusedRowCellValue("So_phong", skGoc.So_phong)
                    grvSuKien.SetFocusedRowCellValue("ID_phong", skGoc.ID_phong)
                    LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), skGoc.ID_phong)
                End If

                If grvSuKien.FocusedColumn.FieldName = "Thu" Then
                    Dim idSuKien As Integer = grvSuKien.GetFocusedDataRow()("ID")
                    Dim skGoc = mListSuKien.Where(Function(x) x.ID = idSuKien).FirstOrDefault()
                    Dim skGocClone = skGoc.Copy()

                    ' Setting the day to -1 drops this session from the total in UpdateTietDaXep.
                    skGoc.Thu = -1


                    skGoc.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(skGoc, mNam_hoc)

                    skGocClone.Mo_ta_thay_doi = "Xóa thứ"
                    mListSuKienThayDoi.Add(skGocClone)
                    ReloadCmbChange()
                    ' The grid cell is shown as an empty string while the model keeps -1.
                    grvSuKien.SetFocusedRowCellValue("Thu", String.Empty)

                    If IsNumeric(grvSuKien.GetFocusedDataRow()("So_tiet_da_xep")) Then UpdateTietDaXep(skGoc)
                    ' The full calendar is reloaded because a change of day moves the session on
                    ' the timetable.
                    LoadLich()
                End If

                ' Works like the day branch: a period of -1 also removes the session from the
                ' remaining period total.
                If grvSuKien.FocusedColumn.FieldName = "Tiet" Then
                    Dim idSuKien As Integer = grvSuKien.GetFocusedDataRow()("ID")
                    Dim skGoc = mListSuKien.Where(Function(x) x.ID = idSuKien).FirstOrDefault()
                    Dim skGocClone = skGoc.Copy()

                    skGoc.Tiet = -1
                    skGoc.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(skGoc, mNam_hoc)

                    skGocClone.Mo_ta_thay_doi = "Xóa tiết"
                    mListSuKienThayDoi.Add(skGocClone)

                    ReloadCmbChange()
                    grvSuKien.SetFocusedRowCellValue("Tiet", String.Empty)

                    If IsNumeric(grvSuKien.GetFocusedDataRow()("So_tiet_da_xep")) Then UpdateTietDaXep(skGoc)
                    LoadLich()
                End If
            End If


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the remaining periods for every session of the given class and writes the result to
    ''' So_tiet_da_xep on each grid row of that class. Each placed session adds So_tiet times its
    ''' week count, and each matching holiday row takes away So_tiet once. Example: So_tiet 3 over
    ''' weeks 1 to 10 gives 30, and one holiday row on the same day for week 5 leaves 27.
    ''' </summary>
    Private Sub UpdateTietDaXep(sk As Su_kienModel)
        Dim skLists = mListSuKien.Where(Function(x) x.ID_lop_tc = sk.ID_lop_tc).OrderBy(Function(x) x.Buoi_so).ToList()
        Dim total = 0, used = 0, va = 0
        For Each item In skLists
            ' Sessions with no day or period, or with a non-positive week bound, add nothing to
            ' the total.
            If item.Thu < 0 Then Continue For
            If item.Tiet < 0 Then Continue For
            If item.Tu_tuan <= 0 Then Continue For
            If item.Den_tuan <= 0 Then Continue For

            total = total + item.So_tiet * (item.Den_tuan - item.Tu_tuan + 1)

            ' The list of weeks already subtracted starts empty for each session, so holidays are
            ' checked per session.
            Dim tuanDaTru As New List(Of String)
            For Each rowBND As DataRow In mdtLichBanNgayNghi.Rows
                ' Holiday rows whose week bounds are not numeric are skipped, so the comparisons
                ' below only ever see numbers.
                If IsNumeric(rowBND("Tu_tuan").ToString()) = False Then Continue For
                If IsNumeric(rowBND("Den_tuan").ToString()) = False Then Continue For
                ' A holiday row counts when its day list contains the session's day and its week
                ' range overlaps the session's. It subtracts So_tiet once per blocked week, so a
                ' day covered by two holiday rows counts once.
                If (rowBND("Thus").ToString().Split(",").Contains(item.Thu) And rowBND("Tu_tuan") <= item.Den_tuan And rowBND("Den_tuan") >= item.Tu_tuan) _
                    And Not tuanDaTru.Contains(rowBND("Tu_tuan").ToString) Then
                    tuanDaTru.Add(rowBND("Tu_tuan").ToString)
                    used += item.So_tiet
                End If
            Next
        Next
        va = total - used
        ' Holidays can subtract more than was scheduled, so the result is clamped at zero.
        If va < 0 Then va = 0
        ' The grid's DataSource is treated as a DataView, and every row of the same class gets the
        ' same value.
        Dim ds As DataView = grvSuKien.DataSource
        For i = 0 To ds.Count - 1
            If ds(i)("ID_lop_tc") = sk.ID_lop_tc Then
                ds(i)("So_tiet_da_xep") = va
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the same calculation as UpdateTietDaXep, step for step, and writes the result to the
    ''' same grid column for every row of the class.
    ''' </summary>
    Private Sub UpdateCongSoTietDaXep(sk As Su_kienModel)
        Dim skLists = mListSuKien.Where(Function(x) x.ID_lop_tc = sk.ID_lop_tc).OrderBy(Function(x) x.Buoi_so).ToList()
        Dim total = 0, used = 0, va = 0
        For Each item In skLists
            If item.Thu < 0 Then Continue For
            If item.Tiet < 0 Then Continue For
            If item.Tu_tuan <= 0 Then Continue For
            If item.Den_tuan <= 0 Then Continue For

            total = total + item.So_tiet * (item.Den_tuan - item.Tu_tuan + 1)

            Dim tuanDaTru As New List(Of String)
            For Each rowBND As DataRow In mdtLichBanNgayNghi.Rows
                If IsNumeric(rowBND("Tu_tuan").ToString()) = False Then Continue For
                If IsNumeric(rowBND("Den_tuan").ToString()) = False Then Continue For
                If (rowBND("Thus").ToString().Split(",").Contains(item.Thu) And rowBND("Tu_tuan") <= item.Den_tuan And rowBND("Den_tuan") >= item.Tu_tuan) _
                    And Not tuanDaTru.Contains(rowBND("Tu_tuan").ToString) Then
                    tuanDaTru.Add(rowBND("Tu_tuan").ToString)
                    used += item.So_tiet
                End If
            Next
        Next
        va = total - used
        If va < 0 Then va = 0
        Dim ds As DataView = grvSuKien.DataSource
        For i = 0 To ds.Count - 1
            If ds(i)("ID_lop_tc") = sk.ID_lop_tc Then
                ds(i)("So_tiet_da_xep") = va
            End If
        Next
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Changing the system resets faculty, cohort and major to 0 and the class selection to "-1",
    ''' refills each dependent list, and then reloads the class list. IIf turns a non-numeric
    ''' selection into 0.
    ''' </summary>
    Private Sub cmbHe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHe.SelectedIndexChanged
        Try
            If loader = True Then
                loader = False
                mID_he = IIf(IsNumeric(cmbHe.SelectedValue), cmbHe.SelectedValue, 0)
                FillKhoa(cmbKhoa, mID_he, 0)
                mID_khoa = 0
                FillKhoahoc(cmbKhoaHoc, mID_he, 0)
                mKhoa_hoc = 0
                FillChuyenNganh(cmbChuyenNganh, mID_he, 0, 0)
                mID_chuyen_nganh = 0
                FillLockUpEditLopTKB(luLop, mID_he, 0, 0, 0, 0, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                loader = True
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the chosen system, refills cohort, major and class lookups for the new faculty, and
    ''' resets them.
    ''' </summary>
    Private Sub cmbKhoa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa.SelectedIndexChanged
        Try
            If loader = True Then
                loader = False
                mID_khoa = IIf(IsNumeric(cmbKhoa.SelectedValue), cmbKhoa.SelectedValue, 0)
                FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                FillChuyenNganh(cmbChuyenNganh, mID_he, mID_khoa, 0)
                mID_chuyen_nganh = 0
                FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, 0, 0, 0, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                loader = True
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The cohort list is refilled using only system and faculty, and the cohort filter is reset to
    ''' 0 before the class lookup is refilled with the new major.
    ''' </summary>
    Private Sub cmbChuyenNganh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbChuyenNganh.SelectedIndexChanged
        Try
            If loader = True Then
                loader = False
                mID_chuyen_nganh = IIf(IsNumeric(cmbChuyenNganh.SelectedValue), cmbChuyenNganh.SelectedValue, 0)
                FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                loader = True
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The cohort is the last combo in the chain, so only the class lookup is refilled and the
    ''' class selection reset.
    ''' </summary>
    Private Sub cmbKhoaHoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoaHoc.SelectedIndexChanged
        Try
            If loader = True Then
                loader = False
                mKhoa_hoc = IIf(IsNumeric(cmbKhoaHoc.SelectedValue), cmbKhoaHoc.SelectedValue, 0)
                FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                loader = True
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Stores the sender editor's EditValue as mID_lops, the class selection that the filter
    ''' handlers reset to "-1", and reloads the class list.
    ''' </summary>
    Private Sub TokenEdit1_EditValueChanged(sender As Object, e As EventArgs)
        Try
            mID_lops = CType(sender, BaseEdit).EditValue
            LoadLopTinChi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo",
                Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when there is no scope list or the scope checkbox is off. Otherwise it returns
    ''' True as soon as any given class ID is in dsID_lop_pham_vi. An empty list with the scope
    ''' filter on returns False.
    ''' </summary>
    Private Function IsContainPhamVi(listID_lop As List(Of Integer)) As Boolean
        If IsNothing(dsID_lop_pham_vi) Then Return True
        If Not ckPhamVi.Checked Then Return True
        For Each item In listID_lop
            If dsID_lop_pham_vi.Contains(item) Then
                Return True
            End If
        Next
        Return False
    End Function
End Class
