' Edits the sessions shown in the grvSuKien grid: deleting a session, booking its day and period,
' assigning a room or teacher, clearing fields with the Delete key, recounting scheduled periods
' and reacting to filter changes. Every edit follows the same order: change the Su_kienModel in
' mListSuKien, persist it through mbllThoiKhoaBieu.bllSuKienTinChi, write the new values into the
' grid with the CellValueChanged handler detached, then call LoadLich. Detaching the handler keeps
' crdSuKien_CellValueChanged from running for these programmatic writes. mID is shared state:
' edits set it to the touched session, and the delete button acts on it.
Imports ESS.Bussines
Imports System.Data.SqlClient
Imports ESS.DBManager
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls


Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After the user confirms, deletes the session whose ID is in mID. It is removed from storage
    ''' and from the business layer's listSuKien, and then the class list and the schedule are
    ''' reloaded.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa buổi học cho lớp tín chỉ này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
            Dim objSuKienDel = (From x In mListSuKien Where x.ID = mID).FirstOrDefault
            mbllThoiKhoaBieu.bllSuKienTinChi.Delete(objSuKienDel)
            mbllThoiKhoaBieu.listSuKien.Remove(objSuKienDel)
            LoadLopTinChi()
            LoadLich()
        End If

    End Sub

    ''' <summary>
    ''' Books the session at the given day and period and keeps its current room. It then saves the
    ''' session with mNam_hoc and shows the new day and period in the focused grid row.
    ''' </summary>
    Private Sub Set_Buoi_hoc(sk As Su_kienModel, Thu As Integer, Tiet As Integer)
        Dim objBuoiHoc As New Buoi_hoc(Thu, Tiet, sk.ID_phong, 0)
        mbllThoiKhoaBieu.Book(sk, objBuoiHoc)
        mbllThoiKhoaBieu.bllSuKienTinChi.Update(sk, mNam_hoc)


        ' The focused row handle is saved here and set back after LoadLich, so focus goes back to
        ' the same row handle after the reload.
        Dim ri = grvSuKien.FocusedRowHandle
        RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
        ' The grid shows the day as the model value plus 2. For example, sk.Thu = 0 is shown as 2.
        grvSuKien.SetFocusedRowCellValue("Thu", sk.Thu + 2)

        ' Because & binds more loosely than +, both sums are worked out before joining. For
        ' example, Tiet 2 with So_tiet 3 gives "3-5", the first and last period.
        grvSuKien.SetFocusedRowCellValue("Tiet", sk.Tiet + 1 & "-" & sk.Tiet + sk.So_tiet)
        AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
        LoadLich()

        ' mID now points to this session, so a later delete acts on it.
        mID = sk.ID
        grvSuKien.FocusedRowHandle = ri
    End Sub
    ''' <summary>
    ''' Changes the room of one session. It is refused while the schedule is Locked, and it persists
    ''' only the room through Update_PhongHoc.
    ''' </summary>
    Private Sub Set_phong_hoc(ByVal objSuKienIdx As Su_kienModel, ByVal ID_phong As Integer, ByVal So_phong As String, rowIdx As Integer)
        If Locked Then
            mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        objSuKienIdx.ID_phong = ID_phong
        objSuKienIdx.So_phong = So_phong
        objSuKienIdx.SetLichHoc()

        RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
        grvSuKien.SetRowCellValue(rowIdx, "So_phong", So_phong)
        grvSuKien.SetRowCellValue(rowIdx, "ID_phong", ID_phong)
        AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
        mID = objSuKienIdx.ID
        mbllThoiKhoaBieu.bllSuKienTinChi.Update_PhongHoc(objSuKienIdx)

        LoadLich()


    End Sub
    ''' <summary>
    ''' Changes the teacher of one session. It has no Locked check, which matches the lock message
    ''' saying teachers can still be assigned. It persists the teacher, also calls UpdateKhauBai
    ''' when chkChoPhepThayDoiKhauBai is checked, and reloads the teacher's own weekly schedule.
    ''' </summary>
    Private Sub Set_giao_vien(ByVal objSuKienIdx As Su_kienModel, ByVal ID_cb As String, ByVal Ho_ten As String, ByVal Ma_cb As String, rowIdx As Integer)
        Dim objLopTin = (From i In mListLopTinChi Where i.ID_lop_tc = objSuKienIdx.ID_lop_tc).FirstOrDefault

        objSuKienIdx.ID_cb = ID_cb
        objSuKienIdx.Ho_ten = Ho_ten
        objSuKienIdx.Ma_cb = Ma_cb
        objSuKienIdx.SetLichHoc()

        RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
        grvSuKien.SetRowCellValue(rowIdx, "Ho_ten", Ho_ten)
        grvSuKien.SetRowCellValue(rowIdx, "Ma_cb", Ma_cb)
        grvSuKien.SetRowCellValue(rowIdx, "ID_cb", ID_cb)
        AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
        mID = objSuKienIdx.ID
        mbllThoiKhoaBieu.bllSuKienTinChi.Update_GiaoVien(objSuKienIdx)
        If chkChoPhepThayDoiKhauBai.Checked Then mbllThoiKhoaBieu.bllSuKienTinChi.UpdateKhauBai(objSuKienIdx)
        LoadLich()
        ' The week passed in comes from mID_kh_tuan, and the teacher is the one just assigned.
        LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), objSuKienIdx.ID_cb)
    End Sub

    Private Sub btnChonLop_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Refits the column widths whenever the grid's data source changes. Any exception is ignored,
    ''' so the reload still goes on.
    ''' </summary>
    Private Sub grvSuKien_DataSourceChanged(sender As Object, e As EventArgs) Handles grvSuKien.DataSourceChanged
        Try
            grvSuKien.BestFitColumns()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Merges two neighbouring cells only when both the shown text and the ID in the column named
    ''' by the column's Tag match. For example, two rows showing the same room but holding IDs 5 and
    ''' 7 stay separate. If Tag is missing, the exception is caught before e.Handled is set, so the
    ''' grid's default merging applies.
    ''' </summary>
    Private Sub grvSuKien_CellMerge(sender As Object, e As CellMergeEventArgs) Handles grvSuKien.CellMerge
        Try
            Dim View As GridView = CType(sender, GridView)
            If View Is Nothing Then Return
            ' Columns with merging turned off and hidden columns are left to the default
            ' behaviour.
            If e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False Or Not e.Column.Visible Then Return
            Dim val1 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle1, e.Column))
            Dim val1ID As String = Convert.ToString(View.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))
            Dim val2 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle2, e.Column))
            Dim val2ID As String = Convert.ToString(View.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))

            If val1ID = val2ID And val1 = val2 Then
                e.Merge = True
                e.Handled = True
            Else
                e.Merge = False
                e.Handled = True
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The Delete key clears the field under focus: the teacher, the room, the day or the period.
    ''' It is blocked when the schedule is Locked, when the row is Locked, or when
    ''' CheckNhatKyTheoDoiLop returns False for the session. Each branch copies the session first,
    ''' then adds that copy with a change description to mListSuKienThayDoi.
    ''' </summary>
    Private Sub grcSuKien_KeyDown(sender As Object, e As KeyEventArgs) Handles grcSuKien.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If Locked Then
                    MessageBox.Show("Lịch học này đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                If grvSuKien.GetFocusedDataRow("Locked") Then
                    MessageBox.Show("Sự kiện này đã bị khóa. Bạn không thể xóa thông tin này!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                If Not mdlCommon.CheckNhatKyTheoDoiLop(grvSuKien.GetFocusedDataRow("ID")) Then
                    MessageBox.Show("Sự kiện này đã checkin trên cổng, bạn không thể chỉnh sửa nó nữa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                ' Focus on either the teacher name column or the teacher code column clears the
                ' whole teacher.
                If grvSuKien.FocusedColumn.FieldName = "Ho_ten" Or grvSuKien.FocusedColumn.FieldName = "Ma_cb" Then
                    Dim iID As Integer = grvSuKien.GetFocusedDataRow("ID")
                    Dim objSuKien = (From x In mListSuKien Where x.ID = iID).FirstOrDefault
                    ' The copy keeps the values from before the clear. It is the copy, not the
                    ' edited session, that goes into the change list.
                    Dim objSuKienOld = objSuKien.Copy
                    objSuKien.ID_cb = 0
                    objSuKien.Ma_cb = String.Empty
                    objSuKien.Ho_ten = String.Empty
                    objSuKien.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)

                    objSuKienOld.Mo_ta_thay_doi = "Xóa cán bộ"
                    mListSuKienThayDoi.Add(objSuKienOld)
                    RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    grvSuKien.SetFocusedRowCellValue("Ho_ten", objSuKien.Ho_ten)
                    grvSuKien.SetFocusedRowCellValue("Ma_cb", objSuKien.Ma_cb)
                    grvSuKien.SetFocusedRowCellValue("ID_cb", objSuKien.ID_cb)
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    ' The count is redone only when the row has a numeric So_tiet_da_xep.
                    If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then UpdateTietDaXep(objSuKien)
                    LoadLich()
                    LoadLichGiaoVien(GetTuanThuByID_kh(mID_kh_tuan), objSuKien.ID_cb)
                End If
                If grvSuKien.FocusedColumn.FieldName = "So_phong" Then
                    If Locked Then
                        mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim iID As Integer = grvSuKien.GetFocusedDataRow("ID")
                    Dim objSuKien = (From x In mListSuKien Where x.ID = iID).FirstOrDefault
                    Dim objSuKienOld = objSuKien.Copy
                    objSuKien.ID_phong = 0
                    objSuKien.So_phong = String.Empty
                    ' Clearing a room does not change the count, because UpdateTietDaXep reads no
                    ' room fields.
                    If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then UpdateTietDaXep(objSuKien)
                    objSuKien.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(objSuKien, mNam_hoc)
                    objSuKienOld.Mo_ta_thay_doi = "Xóa phòng"
                    mListSuKienThayDoi.Add(objSuKienOld)
                    RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    grvSuKien.SetFocusedRowCellValue("So_phong", objSuKien.So_phong)
                    grvSuKien.SetFocusedRowCellValue("ID_phong", objSuKien.ID_phong)
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    LoadLich()
                End If
                If grvSuKien.FocusedColumn.FieldName = "Thu" Then
                    If Locked Then
                        mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim iID As Integer = grvSuKien.GetFocusedDataRow("ID")
                    Dim dr = (From x In mListSuKien Where x.ID = iID).FirstOrDefault
                    Dim drOld = dr.Copy
                    ' Setting -1 marks the day as unset. UpdateTietDaXep skips sessions with a
                    ' negative Thu, so the class total goes down.
                    dr.Thu = -1
                    dr.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(dr, mNam_hoc)
                    drOld.Mo_ta_thay_doi = "Xóa thứ"
                    mListSuKienThayDoi.Add(drOld)
                    RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    grvSuKien.SetFocusedRowCellValue("Thu", String.Empty)
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then UpdateTietDaXep(dr)
                    LoadLich()
                End If
                If grvSuKien.FocusedColumn.FieldName = "Tiet" Then
                    If Locked Then
                        mdlMsg.Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim iID As Integer = grvSuKien.GetFocusedDataRow("ID")
                    Dim dr = (From x In mListSuKien Where x.ID = iID).FirstOrDefault
                    Dim drOld = dr.Copy
                    ' Setting -1 marks the period as unset, and UpdateTietDaXep skips sessions
                    ' like this too.
                    dr.Tiet = -1
                    dr.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(dr, mNam_hoc)
                    drOld.Mo_ta_thay_doi = "Xóa tiết"
                    mListSuKienThayDoi.Add(drOld)
                    RemoveHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    grvSuKien.SetFocusedRowCellValue("Tiet", String.Empty)
                    AddHandler grvSuKien.CellValueChanged, AddressOf crdSuKien_CellValueChanged
                    If IsNumeric(grvSuKien.GetFocusedDataRow("So_tiet_da_xep")) Then UpdateTietDaXep(dr)
                    LoadLich()
                End If
            End If
        Catch ex As Exception
            ' Any failure in the branches above is shown to the user as a message, and the key
            ' press is then ignored.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Recounts the scheduled periods for the session's whole class. For each fully placed session
    ''' it adds So_tiet times its number of weeks. It then takes away the periods that hit holiday
    ''' rows and stops the result at zero. The total is written to the class model and to every grid
    ''' row of that class.
    ''' </summary>
    Private Sub UpdateTietDaXep(sk As Su_kienModel)
        Dim Tiet_da_xep = 0
        Dim Tiet_da_xep_nghi = 0
        Dim ds = (From x In mListSuKien Where x.ID_lop_tc = sk.ID_lop_tc Order By x.Buoi_so).ToList()
        For Each r As Su_kienModel In ds
            ' Sessions with no day, no period, or a start or end week of zero or less add nothing.
            If r.Thu < 0 Then Continue For
            If r.Tiet < 0 Then Continue For
            If (0 >= r.Tu_tuan) Then Continue For
            If (0 >= r.Den_tuan) Then Continue For
            ' When both years are set and differ, the weeks are counted as distinct mdtKeHoachTuan
            ' start dates that fall from Tu_ngay up to, but not including, Den_ngay. Otherwise
            ' Den_tuan - Tu_tuan + 1 is used. For example, weeks 3 to 10 with So_tiet 3 give 3 × 8
            ' = 24.
            If r.Tu_nam <> 0 And r.Den_nam <> 0 Then
                If Not r.Tu_nam = r.Den_nam Then
                    Dim lstDate As New List(Of Date)
                    For Each dr As DataRow In mdtKeHoachTuan.Rows
                        If CDate(dr("Tu_ngay").ToString) >= r.Tu_ngay And CDate(dr("Tu_ngay").ToString) < r.Den_ngay Then
                            If Not lstDate.Contains(CDate(dr("Tu_ngay").ToString)) Then
                                lstDate.Add(CDate(dr("Tu_ngay").ToString))
                            End If
                        End If
                    Next
                    Tiet_da_xep = Tiet_da_xep + r.So_tiet * lstDate.Count
                Else
                    Tiet_da_xep = Tiet_da_xep + r.So_tiet * (r.Den_tuan - r.Tu_tuan + 1)
                End If
            Else
                Tiet_da_xep = Tiet_da_xep + r.So_tiet * (r.Den_tuan - r.Tu_tuan + 1)
            End If

            ' Holiday rows with a week bound that is not numeric are skipped, and the whole step
            ' is skipped when there is no holiday table.
            If Not IsNothing(mdtLichBanNgayNghi) Then
                For Each dr As DataRow In mdtLichBanNgayNghi.Rows
                    If Not IsNumeric(dr("Tu_tuan").ToString) Then Continue For
                    If Not IsNumeric(dr("Den_tuan").ToString) Then Continue For
                    ' A holiday row matches when its comma-separated day list contains the
                    ' session's day and its week range overlaps the session's weeks. Each matching
                    ' row takes away So_tiet only once, however many weeks overlap. For example,
                    ' weeks 3 to 10 against a holiday row for weeks 5 to 6 takes away 3.
                    If dr("Thus").ToString.Split(",").Contains(r.Thu) And dr("Tu_tuan") <= r.Den_tuan And dr("Den_tuan") >= r.Tu_tuan Then
                        Tiet_da_xep_nghi = Tiet_da_xep_nghi + r.So_tiet
                    End If
                Next
            End If

        Next
        Dim So_tiet_da_xep = Tiet_da_xep - Tiet_da_xep_nghi
        ' Holidays can take away more than was added, so the total is kept at zero or above.
        If So_tiet_da_xep < 0 Then
            So_tiet_da_xep = 0
        End If

        Dim objLopTin = (From i In mListLopTinChi Where i.ID_lop_tc = sk.ID_lop_tc).FirstOrDefault
        objLopTin.So_tiet_da_xep = So_tiet_da_xep
        ' The grid's data source is used as a DataView here. Every row with the same ID_lop_tc is
        ' updated, because sessions of one class share this total.
        Dim dv As DataView = grvSuKien.DataSource
        For index As Integer = 0 To dv.Count - 1
            If dv(index).Item("ID_lop_tc") = sk.ID_lop_tc Then
                dv(index).Item("So_tiet_da_xep") = So_tiet_da_xep
            End If
        Next

    End Sub
    ''' <summary>
    ''' A change of campus refills the class lookup filtered only by campus, term and year, and
    ''' resets the selected classes to "-1". Values that are not numeric, such as a cleared editor,
    ''' are ignored.
    ''' </summary>
    Private Sub luID_co_so_EditValueChanged(sender As Object, e As EventArgs) Handles luID_co_so.EditValueChanged
        Try
            If IsNumeric(luID_co_so.EditValue) Then
                mID_co_so = luID_co_so.EditValue
                FillLockUpEditLopTKB(luLop, 0, 0, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A change of he refills the faculty, intake and major lookups for that he and resets those
    ''' three filters to 0. It then refills the class lookup and resets the selected classes to "-1"
    ''' before reloading.
    ''' </summary>
    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
        Try
            If IsNumeric(luID_he.EditValue) Then
                mID_he = luID_he.EditValue
                FillLuKhoa(luID_khoa, mID_he, 0)
                mID_khoa = 0
                FillLuKhoahoc(luKhoa_hoc, mID_he, 0)
                mKhoa_hoc = 0
                FillLuChuyenNganh(luID_chuyen_nganh, mID_he, 0, 0)
                mID_chuyen_nganh = 0
                FillLockUpEditLopTKB(luLop, mID_he, 0, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)

                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
