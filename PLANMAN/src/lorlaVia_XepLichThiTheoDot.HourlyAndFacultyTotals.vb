' Two toolbar handlers on the exam-scheduling form turn the data of the exam batch chosen in luDot
' into printed statistics reports. The first loads every staff assignment to the batch's exam
' rooms: first invigilator, second invigilator and support role. It keeps only rooms still visible
' in grvDanhSachPhong, and for each exam date counts how many sessions each person has at each
' start period in dmGioThi. The second counts three figures per faculty: students on the exam
' lists, students who actually sat, and exam rooms. Both show the wait form while loading, add
' title columns with mdlCommon.AddTieuDe and pass the tables to a report class for printing.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports TorvoLor
Imports ESSUtility

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one report page set per exam date and appends them all to a single container report,
    ''' so dates print in ascending order with continuous page numbers.
    ''' </summary>
    Private Sub btnTongHopSoLuongCanBoCoiThiTheoGio_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTongHopSoLuongCanBoCoiThiTheoGio.ItemClick
        Try
            ' Nothing happens while no batch is chosen; the batch id is later read from
            ' luDot.EditValue through CLng.
            If luDot.Text = "" Then Return
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")

            ' Each of the three UNION ALL branches yields one row per room and staff role, so a
            ' person holding two roles or rooms appears once per assignment. The inner JOIN to
            ' PLAN_GiaoVien drops a branch's row when that slot is empty. The inner JOIN to
            ' TCT_DotThi_DuKienMoPhong keeps only subjects with a planned-room entry, and DISTINCT
            ' collapses the duplicates it would add. Support staff names get the ' - HT' suffix.
            ' Tu_tiet is returned one higher than stored, and the end time comes from period
            ' Tu_tiet + So_tiet - 1, e.g. start 2 and 3 periods give end period 4.
            Dim SQL As String = String.Format("( 
Select DISTINCT Convert(bit, 0) As Chon, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.[Group], isNull(e.ID_bm,0) As ID_bm, a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, 
a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, CONCAT(c.So_phong,'/',a.Ten_phong) AS So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, e.Ten_mon, e.Ten_mon + N' -Mã đề ' + CONVERT(NVARCHAR(10),a.[Group]) As _Ten_mon, 
e.Ky_hieu As Ky_hieu, gv1.ID_cb, gv1.Ma_cb, gv1.Ho_ten,
f.So_tin_chi, f.Pham_vi_mon,(SELECT COUNT(*) FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = a.ID_dot_thi_phong) AS Si_so_da_chia, 
tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, dv.Ten_dv,
CONCAT(tg.Gio_bat_dau,' - ',dg.Gio_ket_thuc) AS Thoi_gian, '' AS Thoi_gian_lam_bai 
FROM TCT_DotThi_Phong a LEFT JOIN 
dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc JOIN 
PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN 
TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN 
dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN 
TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons LEFT JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 LEFT JOIN 
dbo.HR_DM_DONVIQUANLY dv ON gv1.ID_dv = dv.ID_dv
WHERE a.ID_dot_thi = {0}
)
UNION ALL 
(
SELECT DISTINCT Convert(bit,0) AS Chon, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.[Group], isNull(e.ID_bm,0) as ID_bm, a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, 
a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, CONCAT(c.So_phong,'/',a.Ten_phong) AS So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, e.Ten_mon As Ten_mon, e.Ten_mon + N' -Mã đề ' + CONVERT(NVARCHAR(10),a.[Group]) As _Ten_mon, 
e.Ky_hieu As Ky_hieu, gv2.ID_cb, gv2.Ma_cb, gv2.Ho_ten, 
f.So_tin_chi, f.Pham_vi_mon,(SELECT COUNT(*) FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = a.ID_dot_thi_phong) AS Si_so_da_chia, 
tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, dv.Ten_dv,
CONCAT(tg.Gio_bat_dau,' - ',dg.Gio_ket_thuc) AS Thoi_gian, '' AS Thoi_gian_lam_bai 
FROM TCT_DotThi_Phong a LEFT JOIN 
dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc JOIN 
PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN 
TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN 
dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN 
TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons LEFT JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 LEFT JOIN 
dbo.HR_DM_DONVIQUANLY dv ON gv2.ID_dv = dv.ID_dv
WHERE a.ID_dot_thi = {0}
)
UNION ALL 
(
SELECT DISTINCT Convert(bit,0) AS Chon, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.[Group], isNull(e.ID_bm,0) as ID_bm, a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, 
a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, CONCAT(c.So_phong,'/',a.Ten_phong) AS So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, e.Ten_mon As Ten_mon, e.Ten_mon + N' -Mã đề ' + CONVERT(NVARCHAR(10),a.[Group]) As _Ten_mon, 
e.Ky_hieu As Ky_hieu, gv3.ID_cb, gv3.Ma_cb, CONCAT(gv3.Ho_ten,' - HT') AS Ho_ten, 
f.So_tin_chi, f.Pham_vi_mon,(SELECT COUNT(*) FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = a.ID_dot_thi_phong) AS Si_so_da_chia, 
tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, dv.Ten_dv,
CONCAT(tg.Gio_bat_dau,' - ',dg.Gio_ket_thuc) AS Thoi_gian, '' AS Thoi_gian_lam_bai 
FROM TCT_DotThi_Phong a LEFT JOIN 
dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc JOIN 
PLAN_GiaoVien gv3 On a.ID_cb_ho_tro = gv3.ID_cb LEFT JOIN 
dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN 
TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN 
dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN 
TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons LEFT JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 LEFT JOIN 
dbo.HR_DM_DONVIQUANLY dv ON gv3.ID_dv = dv.ID_dv
WHERE a.ID_dot_thi = {0}
)
ORDER BY Ngay_thi, Tu_tiet, ID_mons, Ten_phong, Ho_ten ", CLng(luDot.EditValue))
            ' Results are cached for five minutes, so edits saved just before clicking may not
            ' show yet.
            Dim DT As DataTable = Connect.SelectTable(SQL, False, CacheConnect.CacheExpiryTime.Minute5)

            ' Every dmGioThi period becomes one count column, so a period with no session still
            ' prints with zeros.
            Dim DT_Gio As DataTable = Connect.SelectTable("SELECT Tiet, Gio_bat_dau, REPLACE(Gio_bat_dau, N' giờ ', 'h') AS Gio_bat_dau_h FROM dmGioThi ORDER BY Tiet", False, CacheConnect.CacheExpiryTime.Minute5)

            ' Only the rooms left after the user's grid filter are reported.
            Dim Source As DataTable = mdlCommon.GetFilteredGirdView(grvDanhSachPhong).ToTable

            ' Walking backwards lets rows be removed without skipping the row that slides into the
            ' freed index.
            For i As Integer = DT.Rows.Count - 1 To 0 Step -1
                Dim dr As DataRow = DT.Rows(i)
                Dim drs As DataRow() = Source.Select("ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))
                If drs.Length = 0 Then
                    DT.Rows.Remove(dr)
                Else

                End If
            Next


            ' Distinct exam dates drive one report section each; with no date left there is
            ' nothing to print.
            Dim dt_date As DataTable = DT.DefaultView.ToTable(True, "Ngay_thi")

            If dt_date.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu cho báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            mdlCommon.AddTieuDe(DT, "")
            Dim Report As New DevExpress.XtraReports.UI.XtraReport
            ' The empty container gets its document first so the per-date pages can be appended to
            ' it.
            Report.CreateDocument()
            For Each dr_del As DataRow In dt_date.Rows
                ' The date goes month-first between # signs, which a DataTable filter reads as a
                ' date literal.
                Dim exp As DataTable = mdlCommon.SelectToTable(DT, "Ngay_thi = #" & CDate(dr_del("Ngay_thi").ToString()).ToString("MM-dd-yyyy") & "# ")
                ' One output row per distinct person, name and unit; a support role has its own
                ' row because its name carries the ' - HT' suffix.
                Dim dt_cb As DataTable = exp.DefaultView.ToTable(True, "ID_cb", "Ma_cb", "Ho_ten", "Ten_dv")

                For Each dr As DataRow In DT_Gio.Rows
                    ' Columns added by name alone are string-typed, so counts are stored as text.
                    dt_cb.Columns.Add("T." & dr("Tiet"))
                Next
                dt_cb.Columns.Add("Tong")
                For Each dr As DataRow In dt_cb.Rows
                    Dim Tong As Integer = 0
                    For Each dr_div As DataRow In DT_Gio.Rows
                        ' Tiet is matched plus one to undo the +1 added in the query, e.g. period
                        ' 0 matches rows whose Tu_tiet column is 1. Apostrophes in names are
                        ' doubled for the filter, and the name test keeps invigilator and support
                        ' rows apart.
                        Dim dr_res As DataRow() = exp.Select(String.Format("ID_cb = '{0}' AND Tu_tiet = {1} AND ISNULL(Ho_ten, '') = '{2}'", dr("ID_cb"), dr_div("Tiet") + 1, dr("Ho_ten").ToString().Replace("'", "''")))
                        dr("T." & dr_div("Tiet")) = dr_res.Length
                        Tong += dr_res.Length
                    Next
                    ' Tong is the person's total sessions on this date across all periods.
                    dr("Tong") = Tong
                Next

                mdlCommon.AddTieuDe(dt_cb, "Tieu_de1", "THỐNG KÊ TỔNG HỢP CA THI CHO CÁN BỘ COI THI")
                mdlCommon.AddTieuDe(dt_cb, "Tieu_de2", "BUỔI: " & CDate(dr_del("Ngay_thi").ToString()).ToString("dd/MM/yyyy"))
                mdlCommon.AddTieuDe(dt_cb, "Tieu_de3", String.Format("HỌC KỲ: {0} - NĂM HỌC: {1}", ConvertToRoman(luHocKy.EditValue), luNamHoc.Text))

                ' The report gets both the counts and the period list, which it can use to label
                ' the T.<Tiet> columns.
                Dim rpt As New rptThongKeSoLuongCaThiCanBoCoiThi_PRITELIX(dt_cb, DT_Gio)
                rpt.CreateDocument()
                Report.Pages.AddRange(rpt.Pages)
            Next
            SplashScreenManager.CloseForm(False)
            ' Pages come from separate reports, so continuous numbering is switched on for the
            ' merged document.
            Report.PrintingSystem.ContinuousPageNumbering = True
            mdlCommon.PrintXtraReport(Report)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closing here as well hides the wait form when an error ends the method early.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Produces one table with three statistic rows and one column per faculty in dmKhoa, plus a
    ''' total column.
    ''' </summary>
    Private Sub btnTongHopSoLuongDuThiTheoKhoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTongHopSoLuongDuThiTheoKhoa.ItemClick
        Try
            ' The batch id must be numeric because it is inserted into the SQL through CLng.
            If Not IsNumeric(luDot.EditValue) Then Return
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")

            ' One row per student per exam room; the faculty comes from the subject's department,
            ' so a subject without a department row is dropped by the inner joins.
            Dim SQL As String = String.Format("SELECT a.ID_mon, e.ID_bm, e.ID_khoa, b.ID_phong_thi, c.ID_sv, c.Ghi_chu_thi FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN  
MARK_TochucThiChiTiet_TC c ON b.ID_phong_thi = c.ID_phong_thi JOIN  
dmMonHoc d ON a.ID_mon = d.ID_mon JOIN  
dmBoMon e ON d.ID_bm = e.ID_bm  
WHERE a.ID_dot_thi = {0}", CLng(luDot.EditValue))
            Dim DT_THI As DataTable = Connect.SelectTable(SQL, False, CacheConnect.CacheExpiryTime.Minute5)

            Dim DT_KHOA As DataTable = Connect.SelectTable("SELECT * FROM dmKhoa", False, CacheConnect.CacheExpiryTime.Minute5)

            ' Columns hold the row label, the all-faculty total and one K.<ID_khoa> count per
            ' faculty, all string-typed.
            Dim T As New DataTable
            T.Columns.Add("Noi_dung_thong_ke")
            T.Columns.Add("Tong")

            For Each dr As DataRow In DT_KHOA.Rows
                T.Columns.Add("K." & dr("ID_khoa"))
            Next

            Dim Tong As Integer = 0
            ' Builds three fixed rows. Row 0 counts every listed student, row 1 only those whose
            ' Ghi_chu_thi is empty or null, and row 2 the distinct exam rooms.
            For i As Integer = 0 To 2
                ' Tong restarts for each statistic row so each total covers only its own row.
                Tong = 0
                Dim Row As DataRow = T.NewRow
                Select Case i
                    Case 0
                        Row("Noi_dung_thong_ke") = "Số SV theo danh sách thi"
                    Case 1
                        Row("Noi_dung_thong_ke") = "Số SV dự thi thực tế"
                    Case 2
                        Row("Noi_dung_thong_ke") = "Số lượng phòng thi đã tổ chức"
                End Select
                For Each dr As DataRow In DT_KHOA.Rows
                    Dim drs As DataRow()
                    Select Case i
                        Case 0
                            drs = DT_THI.Select(String.Format("ID_khoa = {0}", dr("ID_khoa")))
                        Case 1
                            ' A student with no exam note sat the exam, as in the exam lists'
                            ' ISNULL(c.Ghi_chu_thi,'') = '' filter.
                            drs = DT_THI.Select(String.Format("ID_khoa = {0} AND ISNULL(Ghi_chu_thi, '') = ''", dr("ID_khoa")))
                        Case 2
                            ' Distinct room ids within the faculty make a room with many students
                            ' count once.
                            Dim dt_tmp As DataTable = mdlCommon.SelectToTable(DT_THI, String.Format("ID_khoa = {0}", dr("ID_khoa"))).DefaultView.ToTable(True, "ID_phong_thi")
                            ' The always-true filter turns the distinct table into a row array so
                            ' all three cases share drs.Length.
                            drs = dt_tmp.Select("1=1")
                    End Select
                    Tong += drs.Length
                    ' A faculty with no matching rows gets 0 rather than an empty cell.
                    Row("K." & dr("ID_khoa")) = drs.Length
                Next
                Row("Tong") = Tong
                T.Rows.Add(Row)
            Next

            mdlCommon.AddTieuDe(T, "")
            mdlCommon.AddTieuDe(T, "Tieu_de1", "BIỂU MẪU CÁO BÁO THỐNG KÊ")
            mdlCommon.AddTieuDe(T, "Tieu_de2", String.Format("HỌC KỲ {0} NĂM HỌC {1}", ConvertToRoman(luHocKy.EditValue), luNamHoc.Text))
            SplashScreenManager.CloseForm(False)
            ' The faculty table is passed along with the counts so the report can label each
            ' K.<ID_khoa> column.
            Dim rpt As New rptThongKeSoLuongThi_PRITELIX(T, DT_KHOA)
            mdlCommon.PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
