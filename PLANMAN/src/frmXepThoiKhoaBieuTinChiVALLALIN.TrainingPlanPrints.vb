' Print and scheduling handlers for the credit-timetable form. One handler opens the
' range-scheduling dialog. The other three build DataTables from SQL over credit classes, their
' events and administrative classes, and pass the resulting XtraReports to PrintXtraReport. All of
' them read form state set elsewhere, such as mKy_dang_ky, the week, year, semester and cohort
' combos, bllTKB and mdtKeHoachTuan, so the term and its data must be loaded before these buttons
' are used. Exceptions in each handler are caught and shown through Thongbao.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSBussiness
Imports TorvoLor

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Variable"

#End Region


    ''' <summary>
    ''' Opens the range-scheduling dialog for the current term and selected week. The dialog gets a
    ''' new ThoiKhoaBieu_OISP built from the term's year and week window, and also gets the same
    ''' values again through its properties.
    ''' </summary>
    Private Sub btnXepLichTheoPhamVi_Click(sender As Object, e As EventArgs) Handles btnXepLichTheoPhamVi.Click
        Try
            Dim InKinhVi As Integer
            ' Runs for the term before ThoiKhoaBieu_OISP is constructed, so the object is created
            ' only after this update has finished.
            UpdateChuanHoaTuNgayDenNgaySuKien(mKy_dang_ky)
            Dim bllTKB As New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_nam, mDen_nam, mTu_tuan, mDen_tuan, GetTuanThu(cmbTuanThu.SelectedValue), False)
            Dim frm As New lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi(bllTKB, mkhMonCT, InKinhVi, cmbTuanThu.SelectedValue, 0, 0, 0, 0, "")
            frm.Locked = GetLock()
            frm.Ky_dang_ky = mKy_dang_ky

            ' An empty semester combo gives Hoc_ky 0. Text that is not a number makes CInt throw,
            ' which ends in the Catch below.
            If cmbHocKy.Text <> "" Then
                frm.Hoc_ky = CInt(cmbHocKy.Text)
            Else
                frm.Hoc_ky = 0
            End If
            frm.Nam_hoc = cmbNamHoc.Text

            frm.Tu_nam = mTu_nam
            frm.Den_nam = mDen_nam
            frm.Tuan_thu = GetTuanThu(cmbTuanThu.SelectedValue)
            frm.Tuan_bat_dau_ky = mTu_tuan
            frm.Tuan_ket_thuc_ky = mDen_tuan
            frm.ID_bms = gobjUser.ID_Bomon.ToString
            frm.ID_khoas = gobjUser.ID_khoa.ToString
            frm.Quyen = CheckQuyen(70102)

            mdlCommon.ShowDialogAutoWidth(frm)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints a weekly timetable for one cohort. Rows are a weekday plus a pair of periods, columns
    ''' are the cohort's administrative classes, and each cell lists the short names of the subjects
    ''' scheduled there.
    ''' </summary>
    Private Sub btnInTheoLop_MauTuan_Click(sender As Object, e As EventArgs) Handles btnInTheoLop_MauTuan.Click
        Try
            ' The guards check term, week, cohort and loaded data in that order. Each one shows a
            ' message and exits before the wait form opens, while the Finally block still runs.
            If mKy_dang_ky <= 0 Then
                MessageBox.Show("Vui lòng chọn đợt", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The selected week's row from mdtKeHoachTuan supplies the start date printed in the
            ' "Thực hiện từ ngày" line.
            Dim rs As DataRow() = mdtKeHoachTuan.Select("ID_kh_tuan='" & cmbTuanThu.SelectedValue & "'")
            Dim mTu_ngay As Date = GetListThoiGianBatDau(rs)
            mTuan_thu = GetTuanThu(cmbTuanThu.SelectedValue)
            If mTuan_thu <= 0 Then
                MessageBox.Show("Vui lòng chọn tuần", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If cmbKhoaHoc.Text = "" Then
                MessageBox.Show("Vui lòng chọn khóa học", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If bllTKB Is Nothing Then
                MessageBox.Show("Vui lòng tải dữ liệu", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Returns one row per class of the selected cohort, with its count of students whose
            ' list status is 0, ordered by Khoi_lop. Each row later becomes a TKB_<ID_lop> column.
            Dim dtLop As DataTable = ESSConnect.Connect.SelectTable("SELECT COUNT(*) Tong_sv, a.Ten_lop, ISNULL(a.Khoi_lop,0) Khoi_lop, a.ID_lop " &
                                                               "FROM STU_Lop a JOIN STU_DanhSach b ON a.ID_lop = b.ID_lop AND b.Trang_thai = 0" &
                                                               "JOIN STU_HoSoSinhVien c ON c.ID_sv = b.ID_sv " &
                                                               "WHERE a.Khoa_hoc = " & CInt(cmbKhoaHoc.Text) & " " &
                                                               "GROUP BY a.Ten_lop, a.Khoi_lop, a.ID_lop " &
                                                               "ORDER BY a.Khoi_lop", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Selects events of non-cancelled credit classes in the current term whose week range
            ' contains the selected week. For example, week 5 matches Tu_tuan 3 with Den_tuan 8.
            Dim _sql As String = String.Format("Select a.ID,b.ID_lops, d.Ky_hieu, d.Ten_mon, d.Ten_viet_tat, ISNULL(e.Ma_cb,'') AS Ma_cb, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(f.So_phong,'') AS So_phong, 
 a.Tu_ngay, a.Den_ngay, a.Tu_tuan, A.Den_tuan, a.Thu , a.Tiet, a.So_tiet
FROM PLAN_SukiensTinChi_TC a JOIN  
PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  
PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN  
dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN  
PLAN_GiaoVien e ON e.ID_cb = a.ID_cb LEFT JOIN  
dmPhongHoc f ON f.ID_phong = a.ID_phong 
WHERE b.Huy_lop = 0 AND a.Tu_tuan <= {0} AND a.Den_tuan >= {0} AND c.Ky_dang_ky = {1} ", mTuan_thu, mKy_dang_ky)
            ' ID_lops is a comma-separated list of class IDs. The EXISTS keeps an event when at
            ' least one class in that list belongs to the cohort.
            If cmbKhoaHoc.Text <> "" Then
                _sql &= vbNewLine & String.Format("And EXISTS (Select ID_ FROM dbo.SplitString(b.ID_lops,',') JOIN STU_Lop lhc ON lhc.Khoa_hoc = {0} AND ID_ = CONVERT(NVARCHAR(10),lhc.ID_lop) ) ", cmbKhoaHoc.SelectedValue)
            End If
            _sql &= vbNewLine & "ORDER BY a.Tu_ngay, a.Den_ngay, a.Thu"
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(_sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Rows of dtGioHoc are the periods of the day, and the loop below reads them two at a
            ' time.
            Dim dtGioHoc As DataTable = bllTKB.dtGioHoc
            Dim dtTKB As New DataTable
            dtTKB.Columns.Add("Thu", GetType(String))
            dtTKB.Columns.Add("Cap_tiet", GetType(String))
            For lop As Integer = 0 To dtLop.Rows.Count - 1
                dtTKB.Columns.Add("TKB_" & dtLop.Rows(lop)("ID_lop"), GetType(String))
            Next
            ' Covers five weekdays labelled HAI to SÁU. The loop index 0 to 4 is compared directly
            ' with the event's Thu value.
            For thu As Integer = 0 To 4
                Dim strThu As String = ""
                If thu = 0 Then
                    strThu = "HAI"
                ElseIf thu = 1 Then
                    strThu = "BA"
                ElseIf thu = 2 Then
                    strThu = "TƯ"
                ElseIf thu = 3 Then
                    strThu = "NĂM"
                ElseIf thu = 4 Then
                    strThu = "SÁU"
                End If
                ' The extra tiet += 1 at the end of the body makes this loop advance by two, so
                ' each row covers periods tiet and tiet+1. Index 0 gives "1-2" and index 2 gives
                ' "3-4".
                For tiet As Integer = 0 To dtGioHoc.Rows.Count - 1
                    Dim drThu As DataRow = dtTKB.NewRow
                    drThu("Thu") = strThu
                    drThu("Cap_tiet") = tiet + 1 & "-" & tiet + 2
                    For lop As Integer = 0 To dtLop.Rows.Count - 1
                        ' An event covers period p when Tiet <= p < Tiet + So_tiet, and the row
                        ' matches if it covers either period of the pair. For example, Tiet 3 with
                        ' So_tiet 2 covers periods 3 and 4. Wrapping ID_lops in commas lets ID 12
                        ' match ",12," but not ",112,".
                        Dim rsTKB As DataRow() = dt.Select("',' + ID_lops + ',' LIKE '%," & dtLop.Rows(lop)("ID_lop") & ",%' AND Thu = " & thu & " AND  (Tiet <= " & dtGioHoc.Rows(tiet)("Tiet") & " And (So_tiet + Tiet) > " & dtGioHoc.Rows(tiet)("Tiet") & " OR Tiet <= " & dtGioHoc.Rows(tiet + 1)("Tiet") & " And (So_tiet + Tiet) > " & dtGioHoc.Rows(tiet + 1)("Tiet") & ")")
                        Dim TKB As String = ""
                        For j As Integer = 0 To rsTKB.Length - 1
                            ' Several events in the same cell are joined with ", ".
                            TKB = TKB & IIf(TKB <> "", ", ", "") & rsTKB(j)("Ten_viet_tat")
                        Next
                        drThu("TKB_" & dtLop.Rows(lop)("ID_lop")) = TKB
                    Next
                    tiet += 1
                    dtTKB.Rows.Add(drThu)
                Next
            Next
            Dim strTenBaoCao As String = ""
            Dim Thoi_gian_bat_dau_ky As String = ""
            ' The title and start-date line are filled only when the week has events; otherwise
            ' the report receives empty strings.
            If dt.Rows.Count > 0 Then
                strTenBaoCao = "THỜI KHÓA BIỂU KHÓA " & cmbKhoaHoc.Text & " TRÌNH ĐỘ ĐẠI HỌC NĂM HỌC " & cmbNamHoc.Text & " ( HỌC KỲ " & cmbHocKy.Text & " )"
                Thoi_gian_bat_dau_ky = "Thực hiện từ ngày " & mTu_ngay.ToString("dd") & " tháng " & mTu_ngay.ToString("MM") & " năm " & mTu_ngay.ToString("yyyy")
            End If
            Dim rpt As New rptBRILERIX_ThoiKhoaBieuLopHanhChinh(dtTKB, dtLop, strTenBaoCao, Thoi_gian_bat_dau_ky)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every exit path, including the early validation exits.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the term-wide training plan: one row per subject and administrative class, with start
    ''' dates, end dates and teachers gathered from that class's events.
    ''' </summary>
    Private Sub btnKeHoachDaoTao_Click(sender As Object, e As EventArgs) Handles btnKeHoachDaoTao.Click
        Try
            If mKy_dang_ky <= 0 Then
                MessageBox.Show("Vui lòng chọn đợt", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The join of d.ID_lop as text to a.ID_lops matches only credit classes whose ID_lops
            ' is exactly one class ID. Si_so counts every STU_DanhSach row of the class. The join
            ' to events repeats each subject-class row once per event.
            Dim _sql As String = String.Format("SELECT b.Ky_dang_ky, c.Ky_hieu, c.ten_mon, b.So_tin_chi, d.Ten_lop, f.Si_so, 
g.Tu_ngay, g.Den_ngay, g.Thu, g.Tiet, g.ID_cb, hth.Ten_hinh_thuc As Ten_hinh_thuc_hoc, htt.Ten_hinh_thuc As Ten_hinh_thuc_thi, 
gv.Ho_ten, gv.SDT, kl.Ten_khoa AS Ten_khoa_lop, km.Ten_khoa AS Ten_khoa_mon, csdt.Ten_co_so 
FROM PLAN_LopTinChi_TC a JOIN  
PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc JOIN  
dmMonHoc c ON b.ID_mon = c.ID_mon JOIN  
STU_Lop d ON convert(NVARCHAR(10),d.ID_lop) = a.ID_lops JOIN  
PLAN_ChuongTrinhDaoTaoChiTiet e ON d.ID_dt = e.ID_dt And b.ID_mon = e.ID_mon LEFT JOIN  
( 
SELECT ds.ID_lop, count(ID_sv) AS Si_so FROM STU_DanhSach ds GROUP BY ds.ID_lop 
) f ON d.ID_lop = f.ID_lop JOIN 
PLAN_SukiensTinChi_TC g ON a.ID_lop_tc = g.ID_lop_tc LEFT JOIN  
dmHinhThucHoc hth ON hth.ID_hinh_thuc = e.ID_hinh_thuc_hoc LEFT JOIN  
dmHinhThucThi htt ON htt.ID_hinh_thuc = e.ID_hinh_thuc_thi LEFT JOIN  
PLAN_GiaoVien gv ON gv.ID_cb = g.ID_cb LEFT JOIN  
dmKhoa kl on kl.ID_khoa = d.ID_khoa LEFT JOIN  
dmBoMon bm ON c.ID_bm = bm.ID_bm LEFT JOIN  
dmKhoa km on km.ID_khoa = bm.ID_khoa LEFT JOIN 
dmCoSoDaoTao csdt ON b.ID_co_so_dao_tao = csdt.ID_co_so 
WHERE b.Ky_dang_ky = {0} And a.Huy_lop =0 
ORDER BY kl.Ten_khoa, d.Ten_lop", mKy_dang_ky)

            Dim dt As DataTable = ESSConnect.Connect.SelectTable(_sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The distinct projection collapses the per-event repeats back to one row per subject
            ' and class. Event columns are left out here so they can be aggregated in the loop
            ' below.
            Dim dtResult As DataTable = dt.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "So_tin_chi", "Ten_lop", "Si_so", "Ten_hinh_thuc_hoc", "Ten_hinh_thuc_thi", "Ten_khoa_lop", "Ten_khoa_mon", "Ten_co_so")
            AddTieuDe(dtResult, "")
            AddTieuDe(dtResult, "Tieu_de1", String.Format("KẾ HOẠCH ĐÀO TẠO HỌC KỲ {0} NĂM HỌC {1}", cmbHocKy.Text, cmbNamHoc.Text))
            dtResult.Columns.Add("Ngay_bat_dau")
            dtResult.Columns.Add("Ngay_ket_thuc")
            dtResult.Columns.Add("Giao_vien")
            For Each dr As DataRow In dtResult.Rows
                ' Looks up this subject's event rows for this class in the non-distinct result by
                ' Ten_lop and Ky_hieu, then reduces them to lists with the GetList helpers.
                Dim rsTKB As DataRow() = dt.Select("Ten_lop = '" & dr("Ten_lop") & "' AND Ky_hieu = '" & dr("Ky_hieu") & "'")
                If rsTKB.Length > 0 Then
                    dr("Ngay_bat_dau") = GetListThoiGianBatDau(rsTKB)
                    dr("Ngay_ket_thuc") = GetListThoiGianKetThuc(rsTKB)
                    ' Teacher names and their phone numbers share one cell, separated by a line
                    ' break.
                    dr("Giao_vien") = GetListGiaoVien(rsTKB) & vbNewLine & GetListDienThoaiGiaoVien(rsTKB)
                End If
            Next
            Dim rpt As New rptDanhSachKeHoachDaoTaoSDH_PELRINO(dtResult)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one training-plan report per class in mID_lops and appends all their pages to one
    ''' document with continuous page numbering.
    ''' </summary>
    Private Sub btnKeHoachDaoTaoLopVALLALIN_Click(sender As Object, e As EventArgs) Handles btnKeHoachDaoTaoLopVALLALIN.Click
        Try
            ' The guard tests luDot.EditValue, while the queries below filter by mKy_dang_ky.
            If luDot.EditValue > 0 Then

                Dim arrLops As String()
                arrLops = mID_lops.Split(","c)
                Dim report As New DevExpress.XtraReports.UI.XtraReport
                ' Creates the empty container report first so that each class report's pages can
                ' be appended to it.
                report.CreateDocument()

                For i As Integer = 0 To arrLops.Length - 1
                    ' Entries that are not numeric are skipped, such as the empty string a
                    ' trailing comma produces.
                    If IsNumeric(arrLops(i)) Then
                        ' Same query as the term-wide plan but limited to one class. The extra
                        ' joins to the class's students and their Ten_he repeat rows per student;
                        ' the distinct projection below drops those repeats because Ten_he_khac is
                        ' not among its columns.
                        Dim _sql As String = String.Format("SELECT b.Ky_dang_ky, c.Ky_hieu, c.ten_mon, b.So_tin_chi, d.Ten_lop, f.Si_so, 
g.Tu_ngay, g.Den_ngay, g.Thu, g.Tiet, g.ID_cb, hth.Ten_hinh_thuc As Ten_hinh_thuc_hoc, htt.Ten_hinh_thuc As Ten_hinh_thuc_thi,
gv.Ho_ten, gv.SDT, kl.Ten_khoa AS Ten_khoa_lop, km.Ten_khoa AS Ten_khoa_mon, csdt.Ten_co_so, hk.Ten_he AS Ten_he_khac 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc JOIN 
dmMonHoc c ON b.ID_mon = c.ID_mon JOIN 
STU_Lop d ON convert(NVARCHAR(10),d.ID_lop) = a.ID_lops JOIN 
PLAN_ChuongTrinhDaoTaoChiTiet e ON d.ID_dt = e.ID_dt And b.ID_mon = e.ID_mon LEFT JOIN 
(
SELECT ds.ID_lop, count(ID_sv) AS Si_so FROM STU_DanhSach ds GROUP BY ds.ID_lop
) f ON d.ID_lop = f.ID_lop JOIN
PLAN_SukiensTinChi_TC g ON a.ID_lop_tc = g.ID_lop_tc LEFT JOIN 
dmHinhThucHoc hth ON hth.ID_hinh_thuc = e.ID_hinh_thuc_hoc LEFT JOIN 
dmHinhThucThi htt ON htt.ID_hinh_thuc = e.ID_hinh_thuc_thi LEFT JOIN 
PLAN_GiaoVien gv ON gv.ID_cb = g.ID_cb LEFT JOIN 
dmKhoa kl on kl.ID_khoa = d.ID_khoa LEFT JOIN 
dmBoMon bm ON c.ID_bm = bm.ID_bm LEFT JOIN 
dmKhoa km on km.ID_khoa = bm.ID_khoa LEFT JOIN
dmCoSoDaoTao csdt ON b.ID_co_so_dao_tao = csdt.ID_co_so JOIN 
STU_DanhSach ds ON d.ID_lop = ds.ID_lop JOIN 
STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv left JOIN 
dmHeKhac hk ON hs.ID_he_khac = hk.ID_he_khac
WHERE b.Ky_dang_ky = {1} AND a.Huy_lop =0 AND d.ID_lop = {0} 
ORDER BY kl.Ten_khoa, d.Ten_lop", arrLops(i).Replace("-1,", ""), mKy_dang_ky)

                        Dim dt As DataTable = ESSConnect.Connect.SelectTable(_sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                        Dim dtResult As DataTable = dt.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "So_tin_chi", "Ten_lop", "Si_so", "Ten_hinh_thuc_hoc", "Ten_hinh_thuc_thi", "Ten_khoa_lop", "Ten_khoa_mon", "Ten_co_so")
                        ' A class with no planned subjects in the term adds no pages.
                        If dtResult.Rows.Count = 0 Then
                            Continue For
                        End If
                        AddTieuDe(dtResult, "")
                        AddTieuDe(dtResult, "Tieu_de1", String.Format("HỌC KỲ {0} NĂM HỌC {1}", cmbHocKy.Text, cmbNamHoc.Text))
                        ' The class name and site are taken from the first row. Every row shares
                        ' the class, but the site shown is that of the first subject only.
                        AddTieuDe(dtResult, "Tieu_de2", String.Format("Lớp: {0}", dtResult.Rows(0)("Ten_lop")))
                        AddTieuDe(dtResult, "Tieu_de3", String.Format("Địa điểm: {0}", dtResult.Rows(0)("Ten_co_so")))
                        dtResult.Columns.Add("Ngay_bat_dau")
                        dtResult.Columns.Add("Ngay_ket_thuc")
                        dtResult.Columns.Add("Giao_vien")
                        For Each dr As DataRow In dtResult.Rows
                            Dim rsTKB As DataRow() = dt.Select("Ten_lop = '" & dr("Ten_lop") & "' AND Ky_hieu = '" & dr("Ky_hieu") & "'")
                            If rsTKB.Length > 0 Then
                                dr("Ngay_bat_dau") = GetListThoiGianBatDau(rsTKB)
                                dr("Ngay_ket_thuc") = GetListThoiGianKetThuc(rsTKB)
                                dr("Giao_vien") = GetListGiaoVien(rsTKB) & vbNewLine & GetListDienThoaiGiaoVien(rsTKB)
                            End If
                        Next

                        Dim rpt As New rptDanhSachKeHoachDaoTaoSDH_PELRINO(dtResult)
                        ' Each class report is rendered on its own before its pages are moved into
                        ' the container.
                        rpt.CreateDocument()
                        report.Pages.AddRange(rpt.Pages)
                    End If
                Next
                ' Makes page numbering continue across the appended pages of all classes.
                report.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(report)

            Else
                ' No report is built when no term is selected in luDot.
                Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
