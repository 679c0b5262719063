' Lets the user clear the lecturer, room, weekday or period of the focused event row in grcSuKien
' with the Delete key, and keeps the grid and the database in step with each change. Each clear
' edits the matching Su_kienModel in mListSuKien in place, saves it through mbllThoiKhoaBieu, and
' logs a copy taken before the edit in mListSuKienThayDoi. UpdateTietDaXep then recounts the
' periods still to be scheduled for the event's credit class from memory. The cascading lookup
' handlers narrow mID_co_so, mID_he, mID_khoa, mID_chuyen_nganh, mKhoa_hoc and mID_lops, and
' AddPhamvi, IsContainPhamVi and IsKhoaBoMon use these to build and test the class and subject
' scope.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils

Imports System.Math
Imports System.Xml.XPath
Imports C1.C1Excel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports ESS.Bussines
Imports ESS.Objects
Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    'Xếp tự động

    Private Sub grcSuKien_KeyDown(sender As Object, e As KeyEventArgs) Handles grcSuKien.KeyDown
        ' Any exception in any branch is caught and shown through Thongbao, so a failed lookup or
        ' save ends the handler without leaving the form.
        Try
            If e.KeyCode = Keys.Delete Then
                ' The form-level Locked flag is checked before the row's own Locked column, so a
                ' locked schedule rejects every Delete whatever column is focused.
                If Locked Then
                    Thongbao("Lịch học này đã bị khóa. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                If grvSuKien.GetFocusedDataRow.Item("Locked") Then
                    Thongbao("Sự kiện này đã bị khóa. Bạn không thể xóa thông tin này!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                ' The focused column alone decides which field is cleared, and each branch handles
                ' exactly one column name.
                If grvSuKien.FocusedColumn.FieldName = "Ho_ten" Or grvSuKien.FocusedColumn.FieldName = "Ma_cb" Then
                    Dim ID_su_kien As Integer = grvSuKien.GetFocusedDataRow.Item("ID")
                    ' The model in mListSuKien is changed in place, and Copy is taken before any
                    ' field is cleared so the logged entry keeps the values as they were before
                    ' deletion.
                    Dim skThatTruoc As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
                    Dim skThatSau As Su_kienModel = skThatTruoc.Copy
                    skThatTruoc.ID_cb = 0
                    skThatTruoc.Ma_cb = ""
                    skThatTruoc.Ho_ten = ""
                    ' In every branch SetLichHoc runs after the fields are cleared and before
                    ' Update saves the model.
                    skThatTruoc.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(skThatTruoc, mNam_hoc)

                    'lưu sự kiện thay đổi
                    skThatSau.Mo_ta_thay_doi = "Xóa cán bộ"
                    ' mListSuKienThayDoi collects pre-change copies whose Mo_ta_thay_doi text
                    ' records which field was removed.
                    mListSuKienThayDoi.Add(skThatSau)
                    ' The grid cells are written from the cleared model so the row updates without
                    ' reloading the data source.
                    grvSuKien.SetFocusedRowCellValue("Ho_ten", skThatTruoc.Ho_ten)
                    grvSuKien.SetFocusedRowCellValue("Ma_cb", skThatTruoc.Ma_cb)
                    grvSuKien.SetFocusedRowCellValue("ID_cb", skThatTruoc.ID_cb)
                    ' The recount runs only when the row's So_tiet_da_xep cell holds a number, so
                    ' a blank or DBNull cell skips it.
                    If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(skThatTruoc)
                    End If

                    'Load lịch giáo viên
                    LoadLichGiaoVien(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), skThatTruoc.ID_cb)
                End If
                If grvSuKien.FocusedColumn.FieldName = "So_phong" Then
                    If Locked Then
                        Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If

                    Dim ID_su_kien As Integer = grvSuKien.GetFocusedDataRow.Item("ID")
                    Dim sukiensauxoa As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
                    Dim sukiencanxoa As Su_kienModel = sukiensauxoa.Copy

                    ' Zero and an empty string mark "no room", the same convention the teacher
                    ' branch uses for ID_cb and Ma_cb.
                    sukiensauxoa.ID_phong = 0
                    sukiensauxoa.So_phong = ""
                    ' The count in UpdateTietDaXep ignores the room fields, so calling it before
                    ' the save does not change the result.
                    If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(sukiensauxoa)
                    End If
                    sukiensauxoa.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(sukiensauxoa, mNam_hoc)

                    'lưu sự kiện thay đổi
                    sukiencanxoa.Mo_ta_thay_doi = "Xóa phòng"
                    mListSuKienThayDoi.Add(sukiencanxoa)
                    grvSuKien.SetFocusedRowCellValue("So_phong", sukiensauxoa.So_phong)
                    grvSuKien.SetFocusedRowCellValue("ID_phong", sukiensauxoa.ID_phong)
                    'Load lịch phòng học
                    LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), sukiensauxoa.ID_phong)
                End If
                If grvSuKien.FocusedColumn.FieldName = "Thu" Then
                    If Locked Then
                        Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If

                    Dim ID_su_kien As Integer = grvSuKien.GetFocusedDataRow.Item("ID")
                    Dim sukiensauxoa As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
                    Dim sukiencanxoa As Su_kienModel = sukiensauxoa.Copy

                    ' -1 marks an unset weekday, and UpdateTietDaXep skips events with Thu < 0.
                    ' For example, an event with So_tiet 3 over weeks 1 to 10 stops adding 30 to
                    ' So_tiet_phai_xep.
                    sukiensauxoa.Thu = -1
                    sukiensauxoa.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(sukiensauxoa, mNam_hoc)

                    'lưu sự kiện thay đổi
                    sukiencanxoa.Mo_ta_thay_doi = "Xóa thứ"
                    mListSuKienThayDoi.Add(sukiencanxoa)
                    ' The grid shows an empty cell rather than the internal -1.
                    grvSuKien.SetFocusedRowCellValue("Thu", String.Empty)

                    If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(sukiensauxoa)
                    End If
                    ' The whole calendar is reloaded because the event's placement by day has
                    ' changed.
                    LoadLich()
                End If
                If grvSuKien.FocusedColumn.FieldName = "Tiet" Then
                    If Locked Then
                        Thongbao("Lịch học đã bị khóa, bạn chỉ có thể xếp giáo viên. Vui lòng mở khóa để có thể thay đổi lịch học.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If

                    Dim ID_su_kien As Integer = grvSuKien.GetFocusedDataRow.Item("ID")
                    Dim sukiensauxoa As Su_kienModel = mListSuKien.Where(Function(x) x.ID = ID_su_kien).FirstOrDefault
                    Dim sukiencanxoa As Su_kienModel = sukiensauxoa.Copy

                    ' -1 marks an unset period, and the count skips events with Tiet < 0, as it
                    ' does for Thu.
                    sukiensauxoa.Tiet = -1
                    sukiensauxoa.SetLichHoc()
                    mbllThoiKhoaBieu.bllSuKienTinChi.Update(sukiensauxoa, mNam_hoc)

                    'lưu sự kiện thay đổi
                    sukiencanxoa.Mo_ta_thay_doi = "Xóa tiết"
                    mListSuKienThayDoi.Add(sukiencanxoa)
                    grvSuKien.SetFocusedRowCellValue("Tiet", String.Empty)

                    If IsNumeric(grvSuKien.GetFocusedDataRow.Item("So_tiet_da_xep")) Then
                        UpdateTietDaXep(sukiensauxoa)
                    End If
                    LoadLich()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'Tính số tiết đã xếp trên giao diện tránh gọi SQL quá nhiều lần
    Private Sub UpdateTietDaXep(ByVal sk As Su_kienModel)
        ' The whole credit class (ID_lop_tc) is recounted from mListSuKien, not only the event
        ' passed in. The ordering by Buoi_so does not affect the sums.
        Dim lstSkLopTC = mListSuKien.Where(Function(x) x.ID_lop_tc = sk.ID_lop_tc)
        lstSkLopTC = lstSkLopTC.OrderBy(Function(x) x.Buoi_so)
        Dim dchk As New List(Of Su_kienModel)
        dchk = lstSkLopTC.ToList()
        Dim So_tiet_da_xep, So_tiet_phai_xep, So_tiet_can_xep As Integer
        So_tiet_da_xep = 0
        So_tiet_phai_xep = 0
        So_tiet_can_xep = 0
        'lấy kế hoạch tuần tương ứng với kế hoạch đào tạo
        For Each sk1 As Su_kienModel In dchk 'Tính cả lịch ngày nghỉ
            'Nếu không có thứ và tiết trong buổi này, chưa điều chỉnh được thì bỏ qua
            If sk1.Thu < 0 Then Continue For
            ' Events without a period or a positive week range add nothing to either total.
            If sk1.Tiet < 0 Then Continue For
            If sk1.Tu_tuan <= 0 Then Continue For
            If sk1.Den_tuan <= 0 Then Continue For

            ' When both years are set and differ, the range crosses a year boundary, so weeks are
            ' counted as distinct Tu_ngay dates in mdtKeHoachTuan within [Tu_ngay, Den_ngay). For
            ' example, five such dates with So_tiet 2 add 10.
            If sk1.Tu_nam <> 0 And sk1.Den_nam <> 0 And sk1.Tu_nam <> sk1.Den_nam Then
                'lấy kế hoạch theo buổi, lấy domain này:
                Dim ListTuanCuaSuKien As New List(Of Date)
                For Each dr As DataRow In mdtKeHoachTuan.Rows
                    If CDate(dr("Tu_ngay").ToString) >= sk1.Tu_ngay And CDate(dr("Tu_ngay").ToString) < sk1.Den_ngay Then
                        If Not ListTuanCuaSuKien.Contains(CDate(dr("Tu_ngay").ToString)) Then
                            ListTuanCuaSuKien.Add(CDate(dr("Tu_ngay").ToString))
                        End If
                    End If
                Next
                So_tiet_phai_xep += sk1.So_tiet * ListTuanCuaSuKien.Count
            Else
                ' Otherwise the inclusive week count is used: Tu_tuan 3 to Den_tuan 10 with
                ' So_tiet 3 gives 3 × 8 = 24.
                So_tiet_phai_xep += sk1.So_tiet * (sk1.Den_tuan - sk1.Tu_tuan + 1)
            End If

            'Trừ đi lịch nghỉ
            If Not IsNothing(mdtLichBanNgayNghi) Then
                ' tuanDaTru is rebuilt for each event, so repeated holiday rows are removed only
                ' within that one event, keyed on the row's Tu_tuan text.
                Dim tuanDaTru As New List(Of String)
                For Each row As DataRow In mdtLichBanNgayNghi.Rows
                    ' Holiday rows whose week bounds are not numeric are ignored.
                    If Not IsNumeric(row("Tu_tuan").ToString) Then Continue For
                    If Not IsNumeric(row("Den_tuan").ToString) Then Continue For

                    ' Thus is a comma-separated weekday list matched as text against Thu. Week
                    ' ranges match when they overlap at both ends inclusive. The lesson's full
                    ' So_tiet is added once per blocked week, so a day covered by two holiday
                    ' rows counts once.
                    If row("Thus").ToString.Split(",").Contains(CStr(sk1.Thu)) And
                        row("Tu_tuan") <= sk1.Den_tuan And row("Den_tuan") >= sk1.Tu_tuan And
                        Not tuanDaTru.Contains(row("Tu_tuan").ToString) Then
                        tuanDaTru.Add(row("Tu_tuan").ToString)
                        So_tiet_da_xep += sk1.So_tiet
                    End If
                Next
            End If
        Next
        'TRỪ ĐI TIẾT NGHỈ
        So_tiet_can_xep = So_tiet_phai_xep - So_tiet_da_xep
        ' Clamped so that days off exceeding the required periods give 0. For example, 24 required
        ' minus 30 off gives 0, not -6.
        If So_tiet_can_xep < 0 Then So_tiet_can_xep = 0
        ' The result is stored on the class model and on every grid row of the same class, so all
        ' of that class's rows show the same value.
        Dim lopTC As LopTinChiModel = mListLopTinChi.Where(Function(x) x.ID = sk.ID_lop_tc).FirstOrDefault
        lopTC.So_tiet_da_xep = So_tiet_can_xep
        ' The grid's DataSource is used as a DataView, and the loop walks every row in it, not
        ' only the focused one.
        Dim dv As DataView = grvSuKien.DataSource
        For i As Integer = 0 To dv.Count - 1
            If dv.Item(i)("ID_lop_tc") = sk.ID_lop_tc Then dv.Item(i)("So_tiet_da_xep") = So_tiet_can_xep
        Next
    End Sub

    ''' <summary>
    ''' Each filter handler follows the same steps: store the new value, refill the lower-level
    ''' lookups, reset their fields to 0 (0 means no filter in AddPhamvi), set mID_lops to "-1" (all
    ''' classes), and reload with LoadLopTinChi. The IsNumeric guard ignores cleared values, so
    ''' clearing a lookup keeps the previous filter.
    ''' </summary>
    Private Sub luID_co_so_EditValueChanged(sender As Object, e As EventArgs) Handles luID_co_so.EditValueChanged
        Try
            If IsNumeric(luID_co_so.EditValue) Then
                mID_co_so = luID_co_so.EditValue
                mdlCommon.FillLockUpEditLopTKB(luLop, 0, 0, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Changing mID_he resets every lower level (khoa, khoa hoc and chuyen nganh) before luLop is
    ''' refilled.
    ''' </summary>
    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
        Try
            If IsNumeric(luID_he.EditValue) Then
                mID_he = luID_he.EditValue
                mdlCommon.FillLuKhoa(luID_khoa, mID_he, 0)
                mID_khoa = 0
                mdlCommon.FillLuKhoahoc(luKhoa_hoc, mID_he, 0)
                mKhoa_hoc = 0
                mdlCommon.FillLuChuyenNganh(luID_chuyen_nganh, mID_he, 0, 0)
                mID_chuyen_nganh = 0
                mdlCommon.FillLockUpEditLopTKB(luLop, mID_he, 0, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' mID_he is kept, and the course and major lookups are refilled within the chosen faculty.
    ''' </summary>
    Private Sub luID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa.EditValueChanged
        Try
            If IsNumeric(luID_khoa.EditValue) Then
                mID_khoa = luID_khoa.EditValue
                mdlCommon.FillLuKhoahoc(luKhoa_hoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                mdlCommon.FillLuChuyenNganh(luID_chuyen_nganh, mID_he, mID_khoa, 0)
                mID_chuyen_nganh = 0
                mdlCommon.FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, 0, 0, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' luKhoa_hoc is refilled by system and faculty only, while luLop also filters by the chosen
    ''' major.
    ''' </summary>
    Private Sub luID_chuyen_nganh_EditValueChanged(sender As Object, e As EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        Try
            If IsNumeric(luID_chuyen_nganh.EditValue) Then
                mID_chuyen_nganh = luID_chuyen_nganh.EditValue
                mdlCommon.FillLuKhoahoc(luKhoa_hoc, mID_he, mID_khoa)
                mKhoa_hoc = 0
                mdlCommon.FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, 0, mID_chuyen_nganh, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' mKhoa_hoc is the last level, so only luLop is refilled.
    ''' </summary>
    Private Sub luKhoa_hoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoa_hoc.EditValueChanged
        Try
            If IsNumeric(luKhoa_hoc.EditValue) Then
                mKhoa_hoc = luKhoa_hoc.EditValue
                mdlCommon.FillLockUpEditLopTKB(luLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_co_so, Hoc_ky, Nam_hoc)
                mID_lops = "-1"
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The sender's EditValue is taken as text that AddPhamvi places directly inside an SQL-style
    ''' IN (...) filter. Errors are discarded without a message.
    ''' </summary>
    Private Sub TokenEdit1_EditValueChanged(sender As Object, e As EventArgs)
        Try
            mID_lops = CStr(CType(sender, BaseEdit).EditValue)
            LoadLopTinChi()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when no scope list exists or the scope checkbox is off. Otherwise it returns
    ''' True if any given class ID appears in dsID_lop_pham_vi, compared as text, and an empty list
    ''' returns False.
    ''' </summary>
    Private Function IsContainPhamVi(ByVal listID_lop As List(Of Integer)) As Boolean
        If IsNothing(dsID_lop_pham_vi) Then Return True
        If Not ckPhamVi.Checked Then Return True
        For Each ID_lop As Integer In listID_lop
            If dsID_lop_pham_vi.Contains(CStr(ID_lop)) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The subject passes when the user's ID_khoa or ID_Bomon is 0, or when it appears in
    ''' dtPhamViMonDay. Otherwise its ID_khoa and ID_bm must each be a token in ID_khoas and ID_bms.
    ''' A subject missing from mdtMon also passes.
    ''' </summary>
    Private Function IsKhoaBoMon(ID_mon As Integer) As Boolean
        Dim bm As String = ID_bms
        Dim k As String = ID_khoas
        Dim ret As Boolean = False
        If gobjUser.ID_khoa = 0 Or gobjUser.ID_Bomon = 0 Then
            Return True
        End If
        If Not IsNothing(gobjUser.dtPhamViMonDay) Then
            Dim drPhanViMon() As DataRow = gobjUser.dtPhamViMonDay.Select(String.Format("ID_mon = {0}", ID_mon))
            If drPhanViMon.Length > 0 Then
                Return True
            End If
        End If
        Dim dr() As DataRow = mdtMon.Select("ID_mon='" & ID_mon & "'")
        If dr.Length > 0 Then
            Dim idk As String = dr(0)("ID_khoa").ToString()
            Dim ibm As String = dr(0)("ID_bm").ToString()
            ' Matching is done on exact tokens after splitting: with ID_khoas "3,12", an idk of
            ' "1" is not found, so the subject fails.
            If Not ID_khoas.Split(",").Contains(idk) Then
                Return False
            ElseIf Not ID_bms.Split(",").Contains(ibm) Then
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub AddPhamvi()
        If IsNothing(dtLopHanhChinh) Then Exit Sub

        ' "1=1" lets each optional condition be appended with " AND" without special-casing the
        ' first one.
        Dim fi As String = "1=1"
        If mID_co_so <> 0 Then fi += " AND ID_co_so=" & mID_co_so
        If mID_he <> 0 Then fi += " AND ID_he=" & mID_he
        If mID_khoa <> 0 Then fi += " AND ID_khoa=" & mID_khoa
        If mKhoa_hoc <> 0 Then fi += " AND Khoa_hoc=" & mKhoa_hoc
        If mID_chuyen_nganh <> 0 Then fi += " AND ID_chuyen_nganh=" & mID_chuyen_nganh
        ' An empty mID_lops or "-1" means no class restriction.
        If Not IsNothing(mID_lops) And mID_lops <> "" And mID_lops <> "-1" Then fi += " AND ID_lop IN (" & mID_lops & ")"
        ' Filtering a copy leaves dtLopHanhChinh's own DefaultView untouched.
        Dim dv As DataView = dtLopHanhChinh.Copy().DefaultView
        dv.RowFilter = fi
        Dim kqFilter As String = ""
        For i As Integer = 0 To dv.Count - 1
            kqFilter += dv(i)("ID_lop").ToString & ","
        Next
        ' Drops the trailing comma. If no rows match, kqFilter stays "" and the split gives one
        ' empty entry, which matches no class ID.
        If kqFilter.Length > 1 Then kqFilter = kqFilter.Substring(0, kqFilter.Length - 1)
        dsID_lop_pham_vi = kqFilter.Split(",")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Exports grcLichDaoTao through mdlCommon.ExportToExcel.
            mdlCommon.ExportToExcel(grcLichDaoTao)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub ckPhamVi_CheckedChanged(sender As Object, e As EventArgs) Handles ckPhamVi.CheckedChanged
        Try
            ' Toggling scope reloads the class list first and then enables or disables the filter
            ' lookups. Errors are discarded without a message.
            LoadLopTinChi()
            SetEnabledPhamVi()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' All six filter editors are editable only while ckPhamVi is checked.
    ''' </summary>
    Private Sub SetEnabledPhamVi()
        Try
            luID_co_so.Enabled = ckPhamVi.Checked
            luID_he.Enabled = ckPhamVi.Checked
            luID_khoa.Enabled = ckPhamVi.Checked
            luID_chuyen_nganh.Enabled = ckPhamVi.Checked
            luKhoa_hoc.Enabled = ckPhamVi.Checked
            luLop.Enabled = ckPhamVi.Checked
        Catch ex As Exception
        End Try
    End Sub

End Class
