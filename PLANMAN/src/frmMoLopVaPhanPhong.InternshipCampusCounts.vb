' Builds four printable reports from the credit-class schedule, each run by its own button. Every
' handler follows the same path: show a wait form, run one SQL query that joins classes to their
' scheduled events, rooms, campuses, subjects, session names and a per-class enrolment count, and
' collapse the per-event rows into one row per class. It then derives text columns from that
' class's events, adds heading columns and hands the table to a report. The first three handlers
' split the result by campus and append each campus report's pages to one combined document. The
' fourth summarises a whole school year per campus and semester in a single report.
Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the per-campus report for classes with Loai_lop 3 in the period selected in luDot.
    ''' Nothing happens while mKy_dang_ky is 0, but the query itself filters by luDot.EditValue, not
    ''' by mKy_dang_ky.
    ''' </summary>
    Private Sub btnSoLuongSinhVienTTCDTaiMoiCS_Click(sender As Object, e As EventArgs) Handles btnSoLuongSinhVienTTCDTaiMoiCS.Click
        Try
            If mKy_dang_ky = 0 Then Exit Sub
            ' Exit Sub and any exception after this point still pass through Finally, which closes
            ' this wait form.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            ' Each result row is one scheduled event (b.*) of a class, so a class repeats once per
            ' event. The derived table sv counts enrolled students per class and keeps only
            ' students who also have rows in STU_DanhSach and STU_HoSoSinhVien. ISNULL gives Si_so
            ' 0 to a class with no enrolment. The campus comes from the event's room, so an event
            ' with no room, or whose room has no campus, gets a null ID_co_so.
            Dim sSQL As String = String.Format("SELECT d.ID_co_so, d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.So_phong, b.* 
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
  STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv
  WHERE ltc.Loai_lop = {0} AND mtc.Ky_dang_ky = {1}
  GROUP BY dsltc.ID_lop_tc
) sv ON a.ID_lop_tc = sv.ID_lop_tc
WHERE a.Loai_lop = {0} AND e.Ky_dang_ky = {1}
ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", 3, luDot.EditValue)
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The distinct projection collapses event rows to one row per class per campus. A
            ' class whose events use rooms at two campuses yields two rows, and both get identical
            ' derived values, because the lookup below selects events by class only.
            Dim dt_mon_hoc As DataTable = dt.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so", "ID_lop_tc", "Ten_lop_hp", "Si_so", "Ten_mon")
            ' Columns added without a type hold strings. They are filled per class in the loop.
            dt_mon_hoc.Columns.Add("Thoi_gian")
            dt_mon_hoc.Columns.Add("Ten_cas")
            dt_mon_hoc.Columns.Add("So_phongs")

            Dim lTuNgay As Date = getMinFilter(dt, "Tu_ngay")
            Dim lDenNgay As Date = getMaxFilter(dt, "Den_ngay")

            For Each dr As DataRow In dt_mon_hoc.Rows
                ' ID_lop_tc is spliced unquoted into the filter expression, so it relies on the id
                ' being numeric; for example, id 1234 gives the filter ID_lop_tc = 1234.
                Dim drArr() As DataRow = dt.Select("ID_lop_tc = " & dr("ID_lop_tc"))
                If drArr.Length > 0 Then
                    ' The date span, session list and room list are computed over this class's
                    ' events only. This replaces the span taken over the whole result before the
                    ' loop.
                    lTuNgay = getMinFilter(drArr, "Tu_ngay")
                    lDenNgay = getMaxFilter(drArr, "Den_ngay")
                    dr("Ten_cas") = GetRowList(drArr, "Ten_ca")
                    dr("So_phongs") = GetRowList(drArr, "So_phong")
                    ' The week count comes from TinhSoTuan and the dates use day/month only, so
                    ' the year never appears in this report.
                    dr("Thoi_gian") = $"{TinhSoTuan(lTuNgay, lDenNgay)} tuần, từ ngày {lTuNgay.ToString("dd/MM")} đến ngày {lDenNgay.ToString("dd/MM")}"
                End If
            Next
            ' Called on the whole class table before it is split by campus. The calls that pass a
            ' column name and heading text are made on each campus table further down.
            AddTieuDe(dt_mon_hoc, "")

            ' An empty report is rendered first only to get a document whose Pages collection can
            ' take each campus report's pages in turn.
            Dim rpt As New DevExpress.XtraReports.UI.XtraReport
            rpt.CreateDocument()

            Dim dt_co_so As DataTable = dt_mon_hoc.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so")
            For Each dr As DataRow In dt_co_so.Rows
                ' A null campus converts to an empty string, so events without a room or a campus
                ' appear in no campus report.
                If Not String.IsNullOrEmpty(dr("ID_co_so").ToString) Then
                    ' ID_co_so is spliced unquoted as a number, as ID_lop_tc is above.
                    Dim dtBaoCao As DataTable = SelectToTable(dt_mon_hoc, "ID_co_so = " & dr("ID_co_so"))

                    AddTieuDe(dtBaoCao, "Tieu_de1", "SỐ LƯỢNG SINH VIÊN THỰC TẬP CỘNG ĐỒNG TẠI")
                    AddTieuDe(dtBaoCao, "Tieu_de2", dr("Ten_co_so").ToString.ToUpper)
                    ' CInt throws if cmbHocKy.Text is not numeric. The Catch block then shows the
                    ' message and nothing is printed.
                    AddTieuDe(dtBaoCao, "Tieu_de3", $"HỌC KỲ {ConvertToRoman(CInt(cmbHocKy.Text))} NĂM HỌC {cmbNamHoc.Text}")

                    Dim _rpt As New rptIXLAVIO_ThongKeSoLuongSVTTCD(dtBaoCao)
                    _rpt.CreateDocument()
                    ' Pages are appended campus by campus in dt_co_so row order.
                    rpt.Pages.AddRange(_rpt.Pages)
                End If
            Next

            ' Closed before printing so the wait form is not left over the preview. Finally calls
            ' CloseForm again afterwards.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)

            ' Page numbers run on across all campus sections instead of restarting for each one.
            rpt.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(rpt)
        Catch ex As Exception
            ' Every failure, including query errors and a non-numeric semester, ends here as an
            ' information message.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow and report layout as the Loai_lop 3 handler, but for Loai_lop 2. Only Thoi_gian is
    ''' derived here, and its dates include the year.
    ''' </summary>
    Private Sub btnSoLuongSinhVienTTTNTaiMoiCS_Click(sender As Object, e As EventArgs) Handles btnSoLuongSinhVienTTTNTaiMoiCS.Click
        Try
            If mKy_dang_ky = 0 Then Exit Sub
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            ' Matches the first query except for Loai_lop 2 and the extra c.isNgoai_tinh column.
            Dim sSQL As String = String.Format("SELECT d.ID_co_so, d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.isNgoai_tinh, c.So_phong, b.* 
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
  STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv
  WHERE ltc.Loai_lop = {0} AND mtc.Ky_dang_ky = {1}
  GROUP BY dsltc.ID_lop_tc
) sv ON a.ID_lop_tc = sv.ID_lop_tc
WHERE a.Loai_lop = {0} AND e.Ky_dang_ky = {1}
ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", 2, luDot.EditValue)
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim dt_mon_hoc As DataTable = dt.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so", "ID_lop_tc", "Ten_lop_hp", "Si_so", "Ten_mon")
            dt_mon_hoc.Columns.Add("Thoi_gian")

            For Each dr As DataRow In dt_mon_hoc.Rows
                Dim drArr() As DataRow = dt.Select("ID_lop_tc = " & dr("ID_lop_tc"))
                If drArr.Length > 0 Then
                    Dim lTuNgay As Date = getMinFilter(drArr, "Tu_ngay")
                    Dim lDenNgay As Date = getMaxFilter(drArr, "Den_ngay")
                    ' Unlike the Loai_lop 3 report, no session or room lists are built, and the
                    ' span is written as two full dates joined by a dash.
                    dr("Thoi_gian") = $"{TinhSoTuan(lTuNgay, lDenNgay)} tuần, từ {lTuNgay.ToString("dd/MM/yyyy")} - {lDenNgay.ToString("dd/MM/yyyy")}"
                End If
            Next
            AddTieuDe(dt_mon_hoc, "")

            Dim rpt As New DevExpress.XtraReports.UI.XtraReport
            rpt.CreateDocument()

            Dim dt_co_so As DataTable = dt_mon_hoc.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so")
            For Each dr As DataRow In dt_co_so.Rows
                If Not String.IsNullOrEmpty(dr("ID_co_so").ToString) Then
                    Dim dtBaoCao As DataTable = SelectToTable(dt_mon_hoc, "ID_co_so = " & dr("ID_co_so"))

                    ' The campus name goes into the first heading, so this report fills two
                    ' heading columns where the Loai_lop 3 report fills three.
                    AddTieuDe(dtBaoCao, "Tieu_de1", "SỐ LƯỢNG SINH VIÊN THỰC TẾ TỐT NGHIỆP TẠI " & dr("Ten_co_so").ToString.ToUpper)
                    AddTieuDe(dtBaoCao, "Tieu_de2", $"HỌC KỲ {ConvertToRoman(CInt(cmbHocKy.Text))} NĂM HỌC {cmbNamHoc.Text}")

                    Dim _rpt As New rptIXLAVIO_ThongKeSoLuongSVTTCD(dtBaoCao)
                    _rpt.CreateDocument()
                    rpt.Pages.AddRange(_rpt.Pages)
                End If
            Next

            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)

            rpt.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Lists lecturers per campus for classes with Loai_lop 1 or 3, giving one row per lecturer per
    ''' class.
    ''' </summary>
    Private Sub btnDanhSachGiangVienHDLSTaiMoiCS_Click(sender As Object, e As EventArgs) Handles btnDanhSachGiangVienHDLSTaiMoiCS.Click
        Try
            If mKy_dang_ky = 0 Then Exit Sub
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            ' {0} receives the text 1,3, which produces Loai_lop IN (1,3) in both places. The
            ' inner join to Plan_GiaoVien on b.ID_cb drops events with no assigned lecturer. The
            ' lecturer's faculty is reached through LEFT JOINs on the department, so it can be
            ' null.
            Dim sSQL As String = String.Format("SELECT d.ID_co_so, d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.isNgoai_tinh, c.So_phong, b.*, 
i.ID_cb, i.Ho_ten, i.Dien_thoai, l.Ten_khoa 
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
  STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv
  WHERE ltc.Loai_lop IN ({0}) AND mtc.Ky_dang_ky = {1}
  GROUP BY dsltc.ID_lop_tc
) sv ON a.ID_lop_tc = sv.ID_lop_tc JOIN 
Plan_GiaoVien i ON b.ID_cb = i.ID_cb LEFT JOIN 
dmBoMon k ON i.ID_bm = k.ID_bm LEFT JOIN 
dmKhoa l ON k.ID_khoa = l.ID_khoa 
WHERE a.Loai_lop IN ({0}) AND e.Ky_dang_ky = {1}
ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", "1,3", luDot.EditValue)
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Lecturer columns are part of the distinct key, so a class with two lecturers yields
            ' two rows, each with its own schedule text.
            Dim dt_mon_hoc As DataTable = dt.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so", "ID_cb", "Ho_ten", "Ten_khoa", "ID_lop_tc", "Ten_lop_hp", "Si_so", "Ten_mon", "Dien_thoai")
            dt_mon_hoc.Columns.Add("Thoi_gian")

            For Each dr As DataRow In dt_mon_hoc.Rows
                ' Only rows whose ID_cb text is a Guid get a schedule; other rows keep Thoi_gian
                ' null. The check also precedes the quoted string comparison on ID_cb in the
                ' filter below.
                If IsGuid(dr("ID_cb").ToString) Then
                    Dim drArr() As DataRow = dt.Select($"ID_cb = '{dr("ID_cb")}' AND ID_lop_tc = " & dr("ID_lop_tc"))
                    If drArr.Length > 0 Then
                        Dim lTuNgay As Date = getMinFilter(drArr, "Tu_ngay")
                        Dim lDenNgay As Date = getMaxFilter(drArr, "Den_ngay")
                        ' Holds the session names from this lecturer's events in the class,
                        ' followed by the full-date span of those events.
                        dr("Thoi_gian") = $"{GetRowList(drArr, "Ten_ca")}, từ {lTuNgay.ToString("dd/MM/yyyy")} - {lDenNgay.ToString("dd/MM/yyyy")}"
                    End If
                End If
            Next
            AddTieuDe(dt_mon_hoc, "")

            Dim rpt As New DevExpress.XtraReports.UI.XtraReport
            rpt.CreateDocument()

            Dim dt_co_so As DataTable = dt_mon_hoc.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so")
            For Each dr As DataRow In dt_co_so.Rows
                If Not String.IsNullOrEmpty(dr("ID_co_so").ToString) Then
                    Dim dtBaoCao As DataTable = SelectToTable(dt_mon_hoc, "ID_co_so = " & dr("ID_co_so"))

                    AddTieuDe(dtBaoCao, "Tieu_de1", "DANH SÁCH GIẢNG VIÊN VIỆN BÌNH MINH")
                    AddTieuDe(dtBaoCao, "Tieu_de2", "HƯỚNG DẪN LÂM SÀNG TẠI " & dr("Ten_co_so").ToString.ToUpper)
                    AddTieuDe(dtBaoCao, "Tieu_de3", $"HỌC KỲ {ConvertToRoman(CInt(cmbHocKy.Text))} NĂM HỌC {cmbNamHoc.Text}")

                    ' Uses a different report layout from the two student-count handlers, fed with
                    ' the lecturer, faculty and phone columns.
                    Dim _rpt As New rptIXLAVIO_DanhSachGVHuongDanTaiCoSo(dtBaoCao)
                    _rpt.CreateDocument()
                    rpt.Pages.AddRange(_rpt.Pages)
                End If
            Next

            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)

            rpt.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Summarises Loai_lop 1 classes over a whole school year, per campus and semester, in one
    ''' report. The only guard is a non-empty school year.
    ''' </summary>
    Private Sub btnTongHopSinhVienTTBVTatCaCoSo_Click(sender As Object, e As EventArgs) Handles btnTongHopSinhVienTTBVTatCaCoSo.Click
        Try
            If cmbNamHoc.Text = "" Then Exit Sub
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            ' The school year is quoted and any apostrophe in it is doubled before it enters the
            ' SQL. DATEFROMPARTS moves both event dates to the first day of their month; these
            ' columns share the names Tu_ngay and Den_ngay with columns in b.*. The condition
            ' b.ID_phong > 0 keeps only events with a room, and the inner join to
            ' PLAN_HocKyDangKy_TC adds each row's Hoc_ky.
            Dim sSQL As String = String.Format("SELECT DATEFROMPARTS(YEAR(b.Tu_ngay), MONTH(b.Tu_ngay), 1) AS Tu_ngay, DATEFROMPARTS(YEAR(b.Den_ngay), MONTH(b.Den_ngay), 1) AS Den_ngay, d.ID_co_so, d.Ten_co_so, i.Hoc_ky, i.Nam_hoc, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.So_phong, b.* 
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
ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", 1, cmbNamHoc.Text.Replace("'", "''"))
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' One row per campus. There is no empty-ID skip in this report, so a null campus stays
            ' as a row of its own. The three total columns are untyped and so hold strings.
            Dim dt_co_so As DataTable = dt.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so")
            dt_co_so.Columns.Add("Tong_ky1")
            dt_co_so.Columns.Add("Tong_ky2")
            dt_co_so.Columns.Add("Ca_nam")

            Dim dt_ky1 As New DataTable
            Dim dt_ky2 As New DataTable
            ' Semester 1 is processed before semester 2 on the same campus table, so the second
            ' call sees whatever the first wrote to dt_co_so.
            XuLyDuLieuTheoKy(dt_co_so, dt, 1, dt_ky1) 'Xử lý dữ liệu kỳ 1
            XuLyDuLieuTheoKy(dt_co_so, dt, 2, dt_ky2) 'Xử lý dữ liệu kỳ 2

            ' Headings go on the campus table only. The two semester tables reach the report
            ' without heading columns.
            AddTieuDe(dt_co_so, "")
            AddTieuDe(dt_co_so, "Tieu_de1", "TỔNG HỢP SỐ LƯỢNG SINH VIÊN THỰC TẬP BỆNH VIỆN TẠI CÁC CƠ SỞ Y TẾ")
            AddTieuDe(dt_co_so, "Tieu_de2", $"NĂM HỌC {cmbNamHoc.Text}")

            ' Closed before the single report is built. Unlike the per-campus handlers, no pages
            ' are merged here.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)

            Dim rptThongKeSVTTBVTatCaDiaDiem As New rptIXLAVIO_ThongKeSVTTBVTatCaDiaDiem(dt_co_so, dt_ky1, dt_ky2)
            PrintXtraReport(rptThongKeSVTTBVTatCaDiaDiem)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
