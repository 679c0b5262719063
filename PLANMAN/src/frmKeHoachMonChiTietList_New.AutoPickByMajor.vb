' Automatically creates credit courses and their class sections for subjects in the grid that have
' exactly one class, then sets each section's scope, meaning its week range, dates, classes,
' training systems and lecturers. The click handler first saves the plan with LuuKeHoach and loads
' the period's courses, sections and subject plans. It then walks each distinct subject-plan pair
' and reuses or inserts the course row. Next it inserts or updates the section, using the
' naming-rule tables and the week helpers below. GetValueFromSource and GetValueFromMon supply
' subject hours, and GetTu_tuan and GetFirstSoTietTuan read the weekly "T.<ID_kh_tuan>" columns of
' the grid table.
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports TorvoLor
Imports ESSUtility
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

#Region "MEMBER"
#End Region

    ''' <summary>
    ''' Handles the auto-pick button. Each subject is processed on its own, and the loop stops at
    ''' the first exception, which is shown through Thongbao. In that case the final reload of
    ''' mdtLop_tin_chi is skipped.
    ''' </summary>
    Private Sub btnChonMonHocTuDongChuyenNganh_Click(sender As Object, e As EventArgs)
        Try
            Dim SourceMonTinChi As New MonTinChi_Bussines
            ' A registration period must be chosen. A zero mKy_dang_ky or an empty period box
            ' shows a prompt and does nothing else.
            If mKy_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If

            Dim Text As String = "Đối với các môn CHƯA tạo lớp tín chỉ, và chỉ có 1 lớp học môn đó, hệ thống sẽ tạo tự động lớp tín chỉ và phân phạm vi cho các môn này." & vbNewLine &
                "Bạn có muốn tiếp tục ?"
            ' Answering No ends the handler before anything is saved or created.
            If System.Windows.Forms.DialogResult.No = MessageBox.Show(Text, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Exit Sub
            End If
            ' The plan is saved before generation, so the grid rows read below match what is
            ' stored.
            LuuKeHoach("Lưu kế hoạch thành công, bắt đầu tạo tự động ?")
            ' _khTuan holds the plan's weeks between mTu_tuan and mDen_tuan. Every week helper
            ' indexes it in order, matching each week to a grid column named "T." plus its
            ' ID_kh_tuan.
            _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
            'Load thông tin lớp tín chỉ học của ky
            Dim dtMonTinChi As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,Ky_hieu_lop_tc,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, 300)

            Dim QUERY As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi, mtc.Ky_hieu_lop_tc, ltc.Ten_lop_hp, ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_dts, ltc.isThuc_hanh, " &
                                "ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay FROM PLAN_MonTinChi_TC mtc JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc" &
                                " AND ltc.ID_lop_lt =0 AND mtc.Ky_dang_ky = " & mKy_dang_ky
            Dim dt As DataTable = Connect.SelectTable(QUERY, False, 300)
            'Load kế hoạch môn học và số lượng sinh viên dự kiến theo lớp
            Dim dtKHMon As DataTable = Connect.SelectTable("Select ID_kh_mon,ID_mon,ID_lop FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & mNam_hoc & "'", False, 300)
            ' XoaDongKeHoachLop works on a copy, so the table bound to the grid is not passed to
            ' it.
            Dim dtList As DataTable = grcDanhSach.DataSource
            dtList = XoaDongKeHoachLop(dtList.Copy)
            ' ToTable(True, ...) keeps one row per distinct ID_mon and ID_kh_mon pair, so each
            ' subject plan is handled once even when it has several grid rows.
            Dim dtUnique As DataTable = dtList.DefaultView.ToTable(True, "ID_mon", "ID_kh_mon")
            For ID As Integer = 0 To dtUnique.Rows.Count - 1
                'Lấy ID_mon và ID_kh_mon
                Dim ID_mon As Integer = CInt(dtUnique.Rows(ID)("ID_mon"))
                Dim ID_kh_mon As Integer = CInt(dtUnique.Rows(ID)("ID_kh_mon"))

                Dim drLops As DataRow() = dtList.Select("ID_kh_mon='" & ID_kh_mon & "'")
                Dim rKHMon As DataRow() = dtKHMon.Select("ID_kh_mon='" & ID_kh_mon & "'")
                ' Only a plan that has exactly one row in PLAN_KeHoachMon and exactly one row in
                ' the grid is processed. This is the single-class case announced in the
                ' confirmation message. Every other plan is skipped.
                If rKHMon.Length = 1 And drLops.Length = 1 Then
                    Dim ID_lops As Integer = CInt(drLops(0)("ID_lop"))
                    Dim ID_dts As Integer = CInt(drLops(0)("ID_dt"))
                    Dim ID_cb As String = drLops(0)("ID_cb")
                    Dim ID_cb2 As String = ""
                    Dim ID_cb3 As String = ""
                    Dim ID_cb4 As String = ""
                    Dim ID_cb5 As String = ""
                    ' Lecturer columns 2 to 5 are optional in the grid table. A missing column
                    ' leaves the value as an empty string, and a DBNull cell becomes an empty
                    ' string through ToString.
                    If dtList.Columns.Contains("ID_cb2") Then
                        ID_cb2 = drLops(0)("ID_cb2").ToString
                    End If

                    If dtList.Columns.Contains("ID_cb3") Then
                        ID_cb3 = drLops(0)("ID_cb3").ToString
                    End If
                    If dtList.Columns.Contains("ID_cb4") Then
                        ID_cb4 = drLops(0)("ID_cb4").ToString
                    End If
                    If dtList.Columns.Contains("ID_cb5") Then
                        ID_cb5 = drLops(0)("ID_cb5").ToString
                    End If
                    Dim Ten_lop As String = drLops(0)("Ten_lop")
                    Dim Khoa_hoc As Integer = CInt(drLops(0)("Khoa_hoc"))
                    Dim So_hoc_trinh As Integer = CInt(drLops(0)("So_hoc_trinh"))
                    Dim ID_co_so As Integer = CInt(drLops(0)("ID_co_so"))
                    ' A name with four leading digits and a trailing digit loses its first two
                    ' characters and its last one. Example: "2021AB3" becomes "21AB". A name
                    ' shorter than four characters is kept as it is.
                    If Ten_lop.Length >= 4 AndAlso (IsNumeric(Ten_lop.Substring(0, 4)) And IsNumeric(Ten_lop.Substring(Ten_lop.Length - 1, 1))) Then
                        Ten_lop = Ten_lop.Substring(2, Ten_lop.Length - 1 - 2)
                    End If
                    ' Looks for this subject's course in the period at the same campus, comparing
                    ' ID_co_so against ID_co_so_dao_tao. Row 0 is reused when a match is found.
                    Dim r() As DataRow = dtMonTinChi.Select("ID_mon='" & ID_mon & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")

                    Dim ID_mon_tc As Integer = 0
                    Dim drlt As DataRow()
                    If True Then  'hàm check cho phép phạm vi
                        Dim Add As Boolean = True
                        Dim mLopTinChi As New ESSLopTinChi
                        ' A week of 0 from either helper makes the product zero. The subject then
                        ' gets no course or section, and Continue For moves on to the next pair.
                        mLopTinChi.Tu_tuan = GetTu_tuan(ID_mon, ID_lops, dtList, _khTuan)
                        mLopTinChi.Den_tuan = GetDenTuan(ID_mon, ID_lops, dtList, _khTuan)
                        If mLopTinChi.Tu_tuan * mLopTinChi.Den_tuan > 0 Then
                            Dim MonTinChi = New ESSMonTinChi()
                            ' DefaultView.ToTable gives a fresh copy of the symbol rules for each
                            ' subject, so the values added next do not touch
                            ' mdtQuyDinhKyHieuLopTC.
                            Dim dtQuyDinh As DataTable = mdtQuyDinhKyHieuLopTC.DefaultView.ToTable()
                            Call AddValueQuyDinhKyHieuLopTinChi(dtQuyDinh, GetValueFromMon(ID_mon, "Ky_hieu"), "Ky_hieu")
                            Call AddValueQuyDinhKyHieuLopTinChi(dtQuyDinh, Khoa_hoc.ToString, "Khoa_hoc")
                            Call AddValueQuyDinhKyHieuLopTinChi(dtQuyDinh, SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                            Call AddValueQuyDinhKyHieuLopTinChi(dtQuyDinh, mHoc_ky, "Hoc_ky")
                            ' The "d2" format pads the term to two digits, so term 1 becomes "01".
                            Call AddValueQuyDinhKyHieuLopTinChi(dtQuyDinh, mHoc_ky.ToString("d2"), "Hoc_ky2")
                            Call AddValueQuyDinhKyHieuLopTinChi(dtQuyDinh, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                            Call AddValueQuyDinhKyHieuLopTinChi(dtQuyDinh, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                            ' "count" is a placeholder for the running number. The course symbol
                            ' never keeps it: "_count" is removed if present, otherwise "count"
                            ' alone is removed. For example, "ABC_count" becomes "ABC".
                            Call AddValueQuyDinhKyHieuLopTinChi(dtQuyDinh, "count", "So_tt")
                            MonTinChi.Ky_hieu_lop_tc = GetKyHieuLopTinChi(dtQuyDinh)
                            Dim Ser As Integer = 0
                            Dim Ky_hieu_lop_tc As String = MonTinChi.Ky_hieu_lop_tc
                            If MonTinChi.Ky_hieu_lop_tc.ToString.Contains("_count") Then
                                Ky_hieu_lop_tc = MonTinChi.Ky_hieu_lop_tc.ToString.Replace("_count", "")
                            Else
                                Ky_hieu_lop_tc = MonTinChi.Ky_hieu_lop_tc.ToString.Replace("count", "")
                            End If
                            For Nx = 0 To dtMonTinChi.Rows.Count - 1
                                If dtMonTinChi.Rows(Nx)("Ky_hieu_lop_tc").ToString.Contains(Ky_hieu_lop_tc) Then
                                    Ser += 1
                                End If
                            Next
                            If MonTinChi.Ky_hieu_lop_tc.ToString.Contains("_count") Then
                                MonTinChi.Ky_hieu_lop_tc = MonTinChi.Ky_hieu_lop_tc.ToString.Replace("_count", "")
                            Else
                                MonTinChi.Ky_hieu_lop_tc = MonTinChi.Ky_hieu_lop_tc.ToString.Replace("count", "")
                            End If
                            MonTinChi.Ky_dang_ky = mKy_dang_ky
                            MonTinChi.So_tien = 0
                            MonTinChi.ID_mon = ID_mon
                            ' IIf evaluates both branches, so the lookup runs twice. A value that
                            ' is empty or not numeric is stored as 0. The same pattern fills every
                            ' hour field below.
                            MonTinChi.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh"), 0)
                            MonTinChi.He_so = 1
                            MonTinChi.ID_co_so = ID_co_so
                            MonTinChi.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet"), 0)
                            MonTinChi.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh"), 0)
                            MonTinChi.Bai_tap = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Bai_tap")), GetValueFromSource(ID_kh_mon, ID_mon, "Bai_tap"), 0)
                            MonTinChi.Bai_tap_lon = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Bai_tap_lon")), GetValueFromSource(ID_kh_mon, ID_mon, "Bai_tap_lon"), 0)
                            MonTinChi.Thuc_tap = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_tap")), GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_tap"), 0)
                            MonTinChi.Tu_chon = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Tu_chon")), GetValueFromSource(ID_kh_mon, ID_mon, "Tu_chon"), 0)
                            MonTinChi.Tu_hoc = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Tu_hoc")), GetValueFromSource(ID_kh_mon, ID_mon, "Tu_hoc"), 0)
                            MonTinChi.Thao_luan = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thao_luan")), GetValueFromSource(ID_kh_mon, ID_mon, "Thao_luan"), 0)
                            MonTinChi.Thi_nghiem = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thi_nghiem")), GetValueFromSource(ID_kh_mon, ID_mon, "Thi_nghiem"), 0)
                            MonTinChi.Tich_hop = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Tich_hop")), GetValueFromSource(ID_kh_mon, ID_mon, "Tich_hop"), 0)
                            MonTinChi.Kiem_tra = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Kiem_tra")), GetValueFromSource(ID_kh_mon, ID_mon, "Kiem_tra"), 0)

                            ' The period's existing course row is reused; otherwise a new one is
                            ' inserted. Its ID decides whether a section exists in dt.
                            If r.Length > 0 Then
                                ID_mon_tc = r(0)("ID_mon_tc")
                            Else
                            ID_mon_tc = SourceMonTinChi.ThemMoi_ESSMonTinChi_CoSo(MonTinChi)
                            ImportMonTinChi(MonTinChi, dtMonTinChi)
                            End If
                        Else
                            Continue For
                        End If
                        ' Finds an existing theory section of the course. None leads to creating
                        ' one, and a match leads to updating the scope of its first row.
                        drlt = dt.Select("ID_mon_tc='" & ID_mon_tc & "'")
                        If drlt.Length = 0 Then
                            Dim LopTinChi As New ESS.Objects.ESSLopTinChi()
                            LopTinChi.ID_mon_tc = ID_mon_tc
                            LopTinChi.ID_mon = ID_mon
                            LopTinChi.ID_lop_lt = 0
                            LopTinChi.STT_lop = 1
                            ' The student forecast in mdtDuBao sizes the section. Returning plus
                            ' programme students are divided by the planned number of classes, and
                            ' 5 is added for the maximum. For example, 45 students over 2 classes
                            ' gives 22.5. CInt rounds half to even, so the minimum is 22 and the
                            ' maximum, CInt(27.5), is 28.
                            Dim dr() As DataRow = mdtDuBao.Select("ID_mon='" & ID_mon & "'")
                            If dr.Length > 0 Then
                                Dim SV_lien_thong_hoc_lai As Integer = 0
                                Dim SV_lien_thong_REG As Integer = CInt(IIf(IsNumeric(dr(0)("Tong_so_hoc_lai")), dr(0)("Tong_so_hoc_lai"), 0))
                                Dim SV_chinh_quy_REG As Integer = CInt(IIf(IsNumeric(dr(0)("Tong_so_hoc_ct")), dr(0)("Tong_so_hoc_ct"), 0))
                                SV_lien_thong_hoc_lai = SV_lien_thong_REG + SV_chinh_quy_REG
                                Dim So_lop_dukien_mo As Integer = CInt(IIf(IsNumeric(dr(0)("So_lop_dukien_mo")), dr(0)("So_lop_dukien_mo"), 0))
                                If SV_lien_thong_hoc_lai > 0 And So_lop_dukien_mo > 0 Then
                                    LopTinChi.So_sv_min = CInt((SV_lien_thong_hoc_lai / So_lop_dukien_mo))
                                    LopTinChi.So_sv_max = CInt((SV_lien_thong_hoc_lai / So_lop_dukien_mo) + 5)
                                Else
                                    ' With no usable forecast, meaning a zero total or zero
                                    ' planned classes, the class's own head count from
                                    ' GetSoLuongBYID_lop is used as the minimum, and that count
                                    ' plus 5 as the maximum.
                                    LopTinChi.So_sv_min = GetSoLuongBYID_lop(ID_lops)
                                    LopTinChi.So_sv_max = GetSoLuongBYID_lop(ID_lops) + 5
                                End If
                            Else
                                LopTinChi.So_sv_min = GetSoLuongBYID_lop(ID_lops)
                                LopTinChi.So_sv_max = GetSoLuongBYID_lop(ID_lops) + 5
                            End If
                            LopTinChi.Ca_hoc = -1
                            ' The weekly periods come from the first filled week cell, with 5 as
                            ' the floor (see GetFirstSoTietTuan).
                            LopTinChi.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lops, dtList, _khTuan)
                            Dim dtQuyDinh As DataTable = mdtQuyDinhTenLopTC.DefaultView.ToTable()
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, GetValueFromMon(ID_mon, "Ky_hieu"), "Ky_hieu")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, GetValueFromMon(ID_mon, "Ten_mon"), "Ten_mon")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, Ten_lop, "Ten_lop")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, So_hoc_trinh, "So_hoc_trinh")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, Khoa_hoc, "Khoa_hoc")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, mHoc_ky, "Hoc_ky")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, mHoc_ky.ToString("d2"), "Hoc_ky2")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                            Call AddValueQuyDinhTenLopTinChi(dtQuyDinh, "count", "So_tt")
                            LopTinChi.Ten_lop_hp = GetTenLopTinChi(dtQuyDinh)
                            Dim Ser As Integer = 0
                            Dim Ten_lop_hp As String = LopTinChi.Ten_lop_hp
                            If LopTinChi.Ten_lop_hp.ToString.Contains("_count") Then
                                Ten_lop_hp = LopTinChi.Ten_lop_hp.ToString.Replace("_count", "")
                            Else
                                Ten_lop_hp = LopTinChi.Ten_lop_hp.ToString.Replace("count", "")
                            End If
                            ' Counts the existing non-practical sections whose name contains the
                            ' name with its placeholder removed. The count plus one becomes the
                            ' new section number. For example, with template "ABC_count" and two
                            ' sections already named "ABC_1" and "ABC_2", Ser is 2, so the new
                            ' name is "ABC_3".
                            For Nx = 0 To dt.Rows.Count - 1
                                If Not CBool(dt.Rows(Nx)("isThuc_hanh").ToString) And dt.Rows(Nx)("Ten_lop_hp").ToString.Contains(Ten_lop_hp) Then
                                    Ser += 1
                                End If
                            Next
                            ' When gMa_truong equals an entry of this comma-separated list, the
                            ' first section gets no number: "_count", or failing that "count", is
                            ' removed. Later sections get Ser + 1. Every other code always gets
                            ' Ser + 1, so the first section becomes "ABC_1".
                            If "BRILERIX".Split(",").Contains(gMa_truong) Then
                                If Ser >= 1 Then
                                    LopTinChi.Ten_lop_hp = LopTinChi.Ten_lop_hp.ToString.Replace("count", Ser + 1)
                                Else
                                    If LopTinChi.Ten_lop_hp.ToString.Contains("_count") Then
                                        LopTinChi.Ten_lop_hp = LopTinChi.Ten_lop_hp.ToString.Replace("_count", "")
                                    Else
                                        LopTinChi.Ten_lop_hp = LopTinChi.Ten_lop_hp.ToString.Replace("count", "")
                                    End If
                                End If
                            Else
                                LopTinChi.Ten_lop_hp = LopTinChi.Ten_lop_hp.ToString.Replace("count", Ser + 1)
                            End If

                            LopTinChi.Nhom_nganh = ""
                            LopTinChi.Nhom_chuyen_nganh = ""
                            LopTinChi.Tu_tuan = GetTu_tuan(ID_mon, ID_lops, dtList, _khTuan)
                            LopTinChi.Den_tuan = GetDenTuan(ID_mon, ID_lops, dtList, _khTuan)
                            ' A section is created only when both weeks are nonzero and at least
                            ' one stage is found for the plan. The stage list is passed on so
                            ' events are generated with the section.
                            Dim ListGiaiDoan As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtList, _khTuan)
                            If LopTinChi.Tu_tuan * LopTinChi.Den_tuan > 0 And ListGiaiDoan.Count > 0 Then
                                LopTinChi.Tu_ngay = GetTuNgay(LopTinChi.Tu_tuan, _khTuan)
                                LopTinChi.Den_ngay = GetDenNgay(LopTinChi.Den_tuan, _khTuan)
                                LopTinChi.ID_dts = ID_dts.ToString
                                LopTinChi.ID_lops = ID_lops.ToString
                                LopTinChi.ID_cb = ID_cb.ToString
                                LopTinChi.ID_cb2 = ID_cb2.ToString
                                LopTinChi.ID_cb3 = ID_cb3.ToString
                                LopTinChi.ID_cb4 = ID_cb4.ToString
                                LopTinChi.ID_cb5 = ID_cb5.ToString
                                LopTinChi.ID_kh_mon = ID_kh_mon.ToString
                                Dim ID_lop_tc As Integer = SourceMonTinChi.ThemMoi_ESSLopTinChi_SinhSuKienTuDong(LopTinChi, ListGiaiDoan)
                                LopTinChi.ID_lop_tc = ID_lop_tc
                                ImportLopTinChi(LopTinChi, dt)

                            End If
                        Else
                            ' An existing section only has its scope refreshed: its weeks, dates,
                            ' training system and class. Its name, size and lecturers are not
                            ' changed here.
                            Dim LopTinChi As New ESS.Objects.ESSLopTinChi()
                            LopTinChi.ID_lop_tc = CInt(drlt(0)("ID_lop_tc"))
                            LopTinChi.Tu_tuan = GetTu_tuan(ID_mon, ID_lops, dtList, _khTuan)
                            LopTinChi.Den_tuan = GetDenTuan(ID_mon, ID_lops, dtList, _khTuan)
                            If LopTinChi.Tu_tuan * LopTinChi.Den_tuan > 0 Then
                                LopTinChi.Tu_ngay = GetTuNgay(LopTinChi.Tu_tuan, _khTuan)
                                LopTinChi.Den_ngay = GetDenNgay(LopTinChi.Den_tuan, _khTuan)
                                LopTinChi.ID_dts = ID_dts.ToString
                                LopTinChi.ID_lops = ID_lops.ToString
                                Dim ID_lop_tc As Integer = SourceMonTinChi.CapNhat_ESSLopTinChi_PhamVi(LopTinChi, LopTinChi.ID_lop_tc)
                                LopTinChi.ID_lop_tc = ID_lop_tc
                                ImportLopTinChi(LopTinChi, dt)
                            End If
                        End If
                    End If
                End If
            Next
            MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' After the loop, the period's combined section list in mdtLop_tin_chi is reloaded
            ' through the stored procedure, using the same registration period.
            Dim SP(0) As SqlClient.SqlParameter
            SP(0) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
            mdtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", SP, False, 300)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns a column of the subject catalogue as text, or "" when the subject is not found. The
    ''' catalogue is loaded once into _dtMon and reused on later calls. fileName must be one of the
    ''' six selected columns.
    ''' </summary>
    Private Function GetValueFromMon(ByVal ID_mon As Integer, ByVal fileName As String) As String
        If IsNothing(_dtMon) Then
            _dtMon = Connect.SelectTable("Select ID_mon,Ky_hieu,Ten_mon,So_hoc_trinh,Ly_thuyet,Thuc_hanh FROM dmMonHoc", False, 300)
        End If
        Dim dr() As DataRow = _dtMon.Select("ID_mon='" & ID_mon & "'")
        If dr.Length > 0 Then
            Return dr(0)(fileName).ToString()
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Prefers the value from _dtSouce for the matching plan and subject when that table exists,
    ''' has a matching row and has the column. In every other case it falls back to the subject
    ''' catalogue through GetValueFromMon.
    ''' </summary>
    Private Function GetValueFromSource(ByVal ID_kh_mon As Integer, ByVal ID_mon As Integer, fileName As String) As String
        If IsNothing(_dtSouce) Then
            Return GetValueFromMon(ID_mon, fileName)
        End If
        Dim dr() As DataRow = _dtSouce.Select("ID_kh_mon = '" & ID_kh_mon & "' AND ID_mon='" & ID_mon & "'")
        If dr.Length > 0 Then
            If _dtSouce.Columns.Contains(fileName) Then
                Return dr(0)(fileName).ToString()
            Else
                Return GetValueFromMon(ID_mon, fileName)
            End If
        End If
        Return GetValueFromMon(ID_mon, fileName)
    End Function
    ''' <summary>
    ''' Returns the weekly periods taken from the first week, in _khTuan order, whose cell is
    ''' numeric or of the form "a/b". Only the "a/b" form is summed, and any part that is not
    ''' numeric counts as 0. A sum above 5 is returned, and anything else gives 5. For example,
    ''' "3/4" gives 7, while "2/2" or a plain "6" gives 5. Without a matching row, or without a
    ''' filled week, the result is also 5.
    ''' </summary>
    Private Function GetFirstSoTietTuan(ByVal ID_mon As Integer, ByVal ID_lop As Integer, ByVal source As DataTable, khTuan As KeHoachTuan_BLL) As Integer
        Dim dr() As DataRow = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        Dim So_tiet_tuan = 5
        If dr.Length > 0 Then
            For I As Integer = 0 To khTuan.Count - 1 Step 1
                If source.Columns.Contains("T." & khTuan(I).ID_kh_tuan) Then
                    If IsNumeric(dr(0)("T." & khTuan(I).ID_kh_tuan)) Or dr(0)("T." & khTuan(I).ID_kh_tuan).ToString.Split("/").Length = 2 Then
                        Dim So_tiet As Integer = 0
                        If dr(0)("T." & khTuan(I).ID_kh_tuan).ToString.Split("/").Length = 2 Then
                            Dim sotiet() As String = dr(0)("T." & khTuan(I).ID_kh_tuan).ToString.Split("/")
                            So_tiet += IIf(IsNumeric(sotiet(0)), sotiet(0), 0)
                            So_tiet += IIf(IsNumeric(sotiet(1)), sotiet(1), 0)
                        End If
                        ' The result depends only on the first filled week. Later weeks are never
                        ' examined.
                        If So_tiet > 5 Then
                            Return So_tiet
                        End If
                        Return So_tiet_tuan
                    End If
                End If
            Next
        End If
        Return So_tiet_tuan
    End Function
    ''' <summary>
    ''' Returns Tuan_thu of the first week, in _khTuan order, whose "T.&lt;ID_kh_tuan&gt;" cell for
    ''' this subject and class is numeric or of the form "a/b". It returns 0 when there is no
    ''' matching row or no such cell. That 0 is the value the caller tests to skip a subject.
    ''' </summary>
    Private Function GetTu_tuan(ByVal ID_mon As Integer, ByVal ID_lop As Integer, ByVal source As DataTable, khTuan As KeHoachTuan_BLL) As Integer
        Dim dr() As DataRow = source.Select("ID_mon='" & ID_mon & "' AND ID_lop='" & ID_lop & "'")
        If dr.Length > 0 Then
            For I As Integer = 0 To khTuan.Count - 1 Step 1
                If source.Columns.Contains("T." & khTuan(I).ID_kh_tuan) Then
                    If IsNumeric(dr(0)("T." & khTuan(I).ID_kh_tuan)) Or dr(0)("T." & khTuan(I).ID_kh_tuan).ToString.Split("/").Length = 2 Then
                        Return khTuan(I).Tuan_thu
                    End If
                End If
            Next
        End If
        Return 0
    End Function
End Class
