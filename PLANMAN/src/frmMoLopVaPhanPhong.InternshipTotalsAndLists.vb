' Builds four yearly reports on student placements for the school year typed in cmbNamHoc, each
' from one SQL query whose rows are then regrouped in memory with DataTable filters and distinct
' views. The community-placement summary query returns one row per scheduled event, with class
' head counts. XuLyDuLieuTheoKy is then called on it once per semester to add month columns and
' per-site totals. The three graduation-placement handlers list students, build one report per
' site merged into one document, or pivot students into a class-by-site count table. Each handler
' shows a wait form, closes it in Finally, and passes any exception message to Thongbao.
Imports ESSConnect
Imports DevExpress.XtraReports.UI
Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the per-site rows of dt for one semester. Rows of data for that semester set the month
    ''' range. Each site row gets one "T.month.year" column per month, a Tong_ky&lt;semester&gt;
    ''' total, and the total added into Ca_nam. dtThang is handed back to the caller with the
    ''' semester's month list.
    ''' </summary>
    Private Sub XuLyDuLieuTheoKy(dt As DataTable, data As DataTable, Hoc_ky As Integer, ByRef dtThang As DataTable)
        Dim hockydata As DataTable = SelectToTable(data, "Hoc_ky = " & Hoc_ky)
        Dim Tu_ngay As Date = getMinFilter(hockydata, "Tu_ngay")
        Dim Den_ngay As Date = getMaxFilter(hockydata, "Den_ngay")
        dtThang = GetDanhSachThang(Tu_ngay, Den_ngay)

        ' Both semesters write into the same dt, so a month column is added only if the other
        ' semester has not added it already.
        For Each row As DataRow In dtThang.Rows
            If Not dt.Columns.Contains("T." & row("Thang") & "." & row("Nam")) Then
                dt.Columns.Add("T." & row("Thang") & "." & row("Nam"))
            End If
        Next

        For Each row As DataRow In dt.Rows
            ' Ca_nam is reset only when empty, so the second semester's call adds onto the first
            ' semester's total instead of replacing it.
            If row("Ca_nam").ToString = "" Then
                row("Ca_nam") = 0
            End If
            ' Sites that came back without an ID, from the LEFT JOIN to the room and site tables,
            ' get no month counts or semester totals.
            If Not String.IsNullOrEmpty(row("ID_co_so").ToString) Then
                Dim dv As DataTable = SelectToTable(hockydata, "ID_co_so = " & row("ID_co_so"))

                Dim Tong As Integer = 0
                For Each r As DataRow In dtThang.Rows
                    Dim d As Date = New Date(r("Nam"), r("Thang"), 1)
                    ' The query truncated Tu_ngay and Den_ngay to the first of their month, so
                    ' comparing with the month's first day keeps events that cover that month. The
                    ' distinct (ID_lop_tc, Si_so) view counts a class once even if it has several
                    ' events in the month. Example: class A (Si_so 30) with two March events and
                    ' class B (Si_so 20) give rows (A,30) and (B,20), so March is 50.
                    Dim dvThang As DataTable = SelectToTable(dv, String.Format("Tu_ngay <=#{0}# AND #{0}# <= Den_ngay", d.ToString("yyyy/MM/dd"))).DefaultView.ToTable(True, "ID_lop_tc", "Si_so")
                    Dim SoLuong = 0
                    If dvThang.Rows.Count > 0 Then
                        ' Compute over an empty table gives DBNull, which Convert.ToInt32 would
                        ' reject, so the sum runs only when rows exist.
                        SoLuong = Convert.ToInt32(dvThang.Compute("SUM(Si_so)", String.Empty))
                    End If
                    row("T." & r("Thang") & "." & r("Nam")) = SoLuong
                    Tong += SoLuong
                Next

                row("Tong_ky" & Hoc_ky) = Tong
                row("Ca_nam") = CInt(row("Ca_nam")) + Tong
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the community-placement summary. Each site gets a head count per month, per-semester
    ''' totals and a year total, all printed in one report.
    ''' </summary>
    Private Sub btnTongHopSinhVienTTCDTatCaCoSo_Click(sender As Object, e As EventArgs) Handles btnTongHopSinhVienTTCDTatCaCoSo.Click
        Try
            If cmbNamHoc.Text = "" Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            ' The query keeps class type 3 and events with a room. Si_so comes from a subquery
            ' counting enrolled students per class, defaulting to 0 for classes with none. The
            ' apostrophe doubling lets a year text containing quotes stay inside its SQL literal.
            Dim query As String = String.Format("SELECT DATEFROMPARTS(YEAR(b.Tu_ngay), MONTH(b.Tu_ngay), 1) AS Tu_ngay, DATEFROMPARTS(YEAR(b.Den_ngay), MONTH(b.Den_ngay), 1) AS Den_ngay, d.ID_co_so, d.Ten_co_so, i.Hoc_ky, i.Nam_hoc, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.So_phong, b.* 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN 
PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN 
dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN 
dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN 
dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN 
dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN 
dmCaHoc h ON g.Ca = h.Ca LEFT JOIN 
( 
  SELECT dsltc.ID_lop_tc, COUNT(dsltc.ID_sv) AS Si_so FROM STU_DanhSachLopTinChi dsltc JOIN 
  PLAN_LopTinChi_TC ltc ON dsltc.ID_lop_tc = ltc.ID_lop_tc JOIN 
  PLAN_MonTinChi_TC mtc ON ltc.ID_mon_tc = mtc.ID_mon_tc JOIN 
  STU_DanhSach ds ON dsltc.ID_sv = ds.ID_sv JOIN 
  STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv JOIN 
  PLAN_HocKyDangKy_TC kdy ON mtc.Ky_dang_ky = kdy.Ky_dang_ky 
  WHERE ltc.Loai_lop = {0} AND kdy.Nam_hoc = '{1}'
  GROUP BY dsltc.ID_lop_tc
) sv ON a.ID_lop_tc = sv.ID_lop_tc JOIN 
PLAN_HocKyDangKy_TC i ON e.Ky_dang_ky = i.Ky_dang_ky 
WHERE b.ID_phong > 0 AND a.Loai_lop = {0} AND i.Nam_hoc = '{1}'
ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", 3, cmbNamHoc.Text.Replace("'", "''"))
            Dim dt As DataTable = Connect.SelectTable(query, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Leaving here still runs Finally, which closes the wait form.
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' One row per distinct site. The three total columns are untyped, so Ca_nam is read
            ' back through CInt when the second semester adds to it.
            Dim data As DataTable = dt.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so")
            data.Columns.Add("Tong_ky1")
            data.Columns.Add("Tong_ky2")
            data.Columns.Add("Ca_nam")

            Dim dtThangKy1, dtThangKy2 As DataTable
            dtThangKy1 = New DataTable : dtThangKy2 = New DataTable
            ' Semester 1 must run first: its call turns an empty Ca_nam into 0, which semester 2
            ' then adds to.
            XuLyDuLieuTheoKy(data, dt, 1, dtThangKy1)
            XuLyDuLieuTheoKy(data, dt, 2, dtThangKy2)

            AddTieuDe(data, "")
            AddTieuDe(data, "Tieu_de1", "TỔNG HỢP SỐ LƯỢNG SINH VIÊN THỰC TẬP CỘNG ĐỒNG")
            AddTieuDe(data, "Tieu_de2", "TẠI CÁC TRUNG TÂM Y TẾ")
            AddTieuDe(data, "Tieu_de3", String.Format("NĂM HỌC {0}", cmbNamHoc.Text))

            ' The wait form is closed before the report is shown. Finally closes it again on every
            ' path, including errors.
            SplashScreenManager.CloseForm(False)

            Dim rpt As New rptIXLAVIO_ThongKeSVTTCDTatCaDiaDiem(data)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the students of class type 2 for the year. Each row is tagged with a site-location
    ''' group label for the report.
    ''' </summary>
    Private Sub btnDanhSachSinhVienThucTap_Click(sender As Object, e As EventArgs) Handles btnDanhSachSinhVienThucTap.Click
        Try
            If cmbNamHoc.Text = "" Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            ' DISTINCT collapses the repeated rows that a class's several scheduled events would
            ' otherwise give, so each student appears once per class and site.
            Dim query As String = String.Format("SELECT DISTINCT c.isNgoai_tinh, d.ID_co_so, d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, h.Ten_ca, c.So_phong, 
l.Ma_sv, L.Ho_ten, L.Dienthoai_canhan, M.Ten_lop 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN 
PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN 
dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN 
dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN 
dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN 
dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN 
dmCaHoc h ON g.Ca = h.Ca LEFT JOIN 
STU_DanhSachLopTinChi i ON a.ID_lop_tc = i.ID_lop_tc JOIN 
STU_DanhSach k ON i.ID_sv = k.ID_sv JOIN 
STU_HoSoSinhVien l ON i.ID_sv = l.ID_sv JOIN 
STU_Lop m ON k.ID_lop = m.ID_lop JOIN 
PLAN_HocKyDangKy_TC n ON e.Ky_dang_ky = n.Ky_dang_ky 
WHERE a.Loai_lop = 2 And n.Nam_hoc = '{0}' 
ORDER BY c.isNgoai_tinh DESC, d.Ten_co_so, m.Ten_lop, l.Ma_sv", cmbNamHoc.Text.Replace("'", "''"))

            Dim dt As DataTable = Connect.SelectTable(query, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Loai_co_so is a text column added after the query, filled below from isNgoai_tinh.
            dt.Columns.Add("Loai_co_so")
            For Each row As DataRow In dt.Rows
                ' A false or empty value goes in group "I." and a true value in group "II.". The
                ' report groups by this text.
                If String.IsNullOrEmpty(row("isNgoai_tinh").ToString) OrElse Not CBool(row("isNgoai_tinh").ToString) Then
                    row("Loai_co_so") = "I. Tại " & gTieu_de_noi_ky
                Else
                    row("Loai_co_so") = "II. Ngoài " & gTieu_de_noi_ky
                End If
            Next

            AddTieuDe(dt, "")
            AddTieuDe(dt, "Tieu_de1", "DANH SÁCH SINH VIÊN ĐI THỰC TẾ TỐT NGHIỆP")
            AddTieuDe(dt, "Tieu_de2", "NĂM HỌC " & cmbNamHoc.Text)

            Dim rpt As New rptIXLAVIO_DanhSachSVTTTN(dt)
            PrintXtraReport(rpt)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one student list per site for class type 2. Each is rendered on its own, and all
    ''' their pages are appended to one container report that is printed once.
    ''' </summary>
    Private Sub btnDanhSachSinhVienThucTapTaiCoSo_Click(sender As Object, e As EventArgs) Handles btnDanhSachSinhVienThucTapTaiCoSo.Click
        Try
            If cmbNamHoc.Text = "" Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            Dim query As String = String.Format("SELECT c.isNgoai_tinh, d.ID_co_so, d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, h.Ten_ca, c.So_phong,
l.Ma_sv, l.Ho_ten, l.Dienthoai_canhan, m.Ten_lop, m.Nien_khoa, m.Khoa_hoc, cn.ID_chuyen_nganh, cn.Chuyen_nganh, he.ID_he, he.Ten_he, b.*
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN 
PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN 
dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN 
dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN 
dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN 
dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN 
dmCaHoc h ON g.Ca = h.Ca LEFT JOIN 
STU_DanhSachLopTinChi i ON a.ID_lop_tc = i.ID_lop_tc JOIN 
STU_DanhSach k ON i.ID_sv = k.ID_sv JOIN 
STU_HoSoSinhVien l ON i.ID_sv = l.ID_sv JOIN 
STU_Lop m ON k.ID_lop = m.ID_lop JOIN 
dmHe he ON m.ID_he = he.ID_he JOIN 
dmChuyenNganh cn ON m.ID_chuyen_nganh = cn.ID_chuyen_nganh JOIN 
PLAN_HocKyDangKy_TC n ON e.Ky_dang_ky = n.Ky_dang_ky 
WHERE a.Loai_lop = 2 And n.Nam_hoc = '{0}' 
ORDER BY c.isNgoai_tinh, d.Ten_co_so, m.Ten_lop, l.Ma_sv", cmbNamHoc.Text.Replace("'", "''"))

            Dim dt As DataTable = Connect.SelectTable(query, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim data As DataTable = dt.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so")
            ' The empty container report is rendered first so that it has a document whose page
            ' collection can take the pages of the per-site reports.
            Dim rptAll As New XtraReport
            rptAll.CreateDocument()

            For Each row As DataRow In data.Rows
                ' Rows without a site ID are skipped, so students whose events have no room or
                ' site appear in no report.
                If Not String.IsNullOrEmpty(row("ID_co_so").ToString) Then
                    Dim rptData As DataTable = SelectToTable(dt, "ID_co_so = " & row("ID_co_so"))

                    ' Distinct rows by program, major, course, class, student name and room. These
                    ' are the report rows, each given its own group heading below.
                    Dim dv As DataTable = rptData.DefaultView.ToTable(True, "ID_he", "Ten_he", "ID_chuyen_nganh", "Chuyen_nganh", "Nien_khoa", "Khoa_hoc", "Ten_lop", "Ho_ten", "So_phong")
                    dv.Columns.Add("Tieu_de_group")
                    For Each dr As DataRow In dv.Rows
                        ' Collects every row at this site with the same program, major and course,
                        ' whatever the class. The heading's date range then spans the whole group.
                        ' The values are placed into the filter text as bare literals.
                        Dim dvchuyennganh As DataRow() = rptData.Select(String.Format("ID_he = {0} AND ID_chuyen_nganh = {1} AND Khoa_hoc = {2}", dr("ID_he"), dr("ID_chuyen_nganh"), dr("Khoa_hoc")))
                        Dim Tu_ngay As Date = getMinFilter(dvchuyennganh, "Tu_ngay")
                        Dim Den_ngay As Date = getMaxFilter(dvchuyennganh, "Den_ngay")
                        ' The heading shows the week count TinhSoTuan gives for the earliest
                        ' Tu_ngay and latest Den_ngay found, followed by both dates as
                        ' day/month/year.
                        dr("Tieu_de_group") = String.Format("{0} {1} {2} {3} tuần, từ {4} đến {5}", dr("Ten_he"), dr("Chuyen_nganh"), dr("Nien_khoa"), TinhSoTuan(Tu_ngay, Den_ngay), Tu_ngay.ToString("dd/MM/yyyy"), Den_ngay.ToString("dd/MM/yyyy"))
                    Next


                    AddTieuDe(dv, "")
                    AddTieuDe(dv, "Tieu_de1", "DANH SÁCH SINH VIÊN CƠ SỞ ĐÀO TẠO MẪU")
                    AddTieuDe(dv, "Tieu_de2", "THỰC TẾ TỐT NGHIỆP TẠI " & row("Ten_co_so").ToString.ToUpper())
                    AddTieuDe(dv, "Tieu_de3", String.Format("NĂM HỌC {0}", cmbNamHoc.Text))

                    Dim rpt As New rptIXLAVIO_DanhSachSVTTTNTheoCoSo(dv)
                    rpt.CreateDocument()
                    ' The site's pages are appended in the order of the distinct site list.
                    rptAll.Pages.AddRange(rpt.Pages)
                End If
            Next
            SplashScreenManager.CloseForm(False)
            ' Continuous numbering makes page numbers run across the merged per-site pages instead
            ' of restarting with each site.
            rptAll.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(rptAll)


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a count table for class type 2 with one row per major and class and one column per
    ''' site. Each cell holds distinct students, and a final column holds the row total.
    ''' </summary>
    Private Sub btnTongHopSinhVienTTTNTatCaCoSo_Click(sender As Object, e As EventArgs) Handles btnTongHopSinhVienTTTNTatCaCoSo.Click
        Try
            If cmbNamHoc.Text = "" Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            Dim query As String = String.Format("SELECT DISTINCT c.isNgoai_tinh, d.ID_co_so, d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, h.Ten_ca, c.So_phong,
l.Ma_sv, l.Ho_ten, l.Dienthoai_canhan, m.ID_lop, m.Ten_lop, m.Nien_khoa, m.Khoa_hoc, cn.ID_chuyen_nganh, cn.Chuyen_nganh, he.ID_he, he.Ten_he
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN 
PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN 
dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN 
dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN 
dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN 
dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN 
dmCaHoc h ON g.Ca = h.Ca LEFT JOIN 
STU_DanhSachLopTinChi i ON a.ID_lop_tc = i.ID_lop_tc JOIN 
STU_DanhSach k ON i.ID_sv = k.ID_sv JOIN 
STU_HoSoSinhVien l ON i.ID_sv = l.ID_sv JOIN 
STU_Lop m ON k.ID_lop = m.ID_lop JOIN 
dmHe he ON m.ID_he = he.ID_he JOIN 
dmChuyenNganh cn ON m.ID_chuyen_nganh = cn.ID_chuyen_nganh JOIN 
PLAN_HocKyDangKy_TC n ON e.Ky_dang_ky = n.Ky_dang_ky 
WHERE a.Loai_lop = 2 And n.Nam_hoc = '{0}' 
ORDER BY c.isNgoai_tinh, d.Ten_co_so, m.Ten_lop, l.Ma_sv", cmbNamHoc.Text.Replace("'", "''"))

            Dim dt As DataTable = Connect.SelectTable(query, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Row keys are the distinct (major, class) pairs. The site list below gives the column
            ' set, and the same table is handed to the report with the data.
            Dim data As DataTable = dt.DefaultView.ToTable(True, "ID_chuyen_nganh", "Chuyen_nganh", "ID_lop", "Ten_lop")
            Dim dsCoSo As DataTable = dt.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so")

            For Each row As DataRow In dsCoSo.Rows
                ' Column names are "CS." plus the site ID. A site with an empty ID still gets a
                ' "CS." column, but the loop below leaves it unfilled.
                data.Columns.Add("CS." & row("ID_co_so"))
            Next
            data.Columns.Add("Tong_cong")

            For Each row As DataRow In data.Rows
                Dim Tong_cong As Integer = 0
                For Each r As DataRow In dsCoSo.Rows
                    If String.IsNullOrEmpty(r("ID_co_so").ToString) Then Continue For
                    Dim SoLuong As Integer = 0
                    ' Selects the rows for this major, class and site. IDs are placed into the
                    ' filter as bare literals.
                    Dim dvSoLuong As DataTable = SelectToTable(dt, String.Format("ID_chuyen_nganh = {0} AND ID_lop = {1} AND ID_co_so = {2}", row("ID_chuyen_nganh"), row("ID_lop"), r("ID_co_so")))
                    ' The count is the number of distinct students for this major, class and site.
                    SoLuong = dvSoLuong.DefaultView.ToTable(True, "Ma_sv").Rows.Count
                    row("CS." & r("ID_co_so")) = SoLuong
                    Tong_cong += SoLuong
                Next
                ' The total sums the site cells. Example: 3 students at site 5 and 2 at site 7
                ' give 5. A student placed at two sites is counted at both.
                row("Tong_cong") = Tong_cong
            Next

            AddTieuDe(data, "")
            AddTieuDe(data, "Tieu_de1", "TỔNG HỢP SỐ LƯỢNG SINH VIÊN TTTN TẠI CÁC CƠ SỞ NGOÀI ĐÀ NẴNG")
            AddTieuDe(data, "Tieu_de2", "NĂM HỌC " & cmbNamHoc.Text)

            SplashScreenManager.CloseForm(False)

            Dim rpt As New rptIXLAVIO_ThongKeSVTTTNTatCaDiaDiem(data, dsCoSo)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
