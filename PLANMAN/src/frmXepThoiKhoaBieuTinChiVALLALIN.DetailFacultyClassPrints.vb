' Builds class timetables for the selected registration term, either as one printable document or
' as Excel workbooks with one sheet per faculty or administrative class, and opens the timetable
' import and room-scheduling dialogs. Each print handler walks a list of classes or faculties and
' runs one SQL query per item. It reshapes the returned DataTable, hands it to a DevExpress
' report, and then either appends the report's pages to a master report or exports it to XLSX and
' copies the first sheet into a Spire.Xls workbook. The handlers share form state (mKy_dang_ky,
' mID_lops, mID_khoa and the combo boxes), which must be set before a button is pressed. Every
' handler catches exceptions and shows the message through Thongbao.
Imports System.IO
Imports ESS.Utility.Extensions
Imports Spire.Xls
Imports engine = Spire.Xls
Imports DevExpress.XtraReports.UI
Imports Spire.Xls.Core
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen
Imports System.Runtime.InteropServices.ComTypes
Imports ESS
Imports ESS.Bussines
Imports ESS.dateNow
Imports ESSConnect

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints one detailed timetable per class listed in mID_lops and merges them into a single
    ''' report. It is gated on luDot.EditValue rather than mKy_dang_ky, although the query still
    ''' filters by mKy_dang_ky.
    ''' </summary>
    Private Sub btnThoiKhoaBieuChiTietVALLALIN_Click(sender As Object, e As EventArgs) Handles btnThoiKhoaBieuChiTietVALLALIN.Click
        Try
            'GET COMMON
            If luDot.EditValue > 0 Then
                ' mID_lops is a comma-separated list of class IDs; entries that fail IsNumeric are
                ' skipped below.
                Dim arrLops = mID_lops.Split(",")
                Dim rptMain As New XtraReport()
                ' CreateDocument is called on the empty master so its Pages collection exists
                ' before child pages are appended to it.
                rptMain.CreateDocument()
                For i As Integer = 0 To arrLops.Length - 1
                    If IsNumeric(arrLops(i)) Then
                        ' Weekday is stored offset by 2: Thu 0 shows "2", Thu 6 (sum 8) shows
                        ' "CN", and Thu -1 or -2 (sum 1 or 0) shows blank. [INDEX] maps negative
                        ' Thu to 999 so unscheduled sessions sort last. Tiet below 6 is labelled
                        ' morning and other values afternoon. Si_so counts only registrations that
                        ' were neither cancelled nor withdrawn. The class ID is concatenated into
                        ' the SQL and matched against each section's ID_lops list through
                        ' SplitString.
                        Dim dtLopHocPhan = Connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop, " +
                                                 " d.Ky_hieu, d.Ten_mon, c.So_tin_chi, a.ID_cb, ISNULL(e.Ma_cb,'') AS Ma_cb, e.SDT, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, " +
                                                 "ISNULL(f.So_phong,'') AS So_phong, " +
                                                 "CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) " +
                                                 "WHEN N'0' THEN N'' " +
                                                 "WHEN N'1' THEN N'' " +
                                                 "WHEN N'8' THEN N'CN' " +
                                                 "ELSE CONVERT(NVARCHAR(50),(a.Thu +2)) " +
                                                 "END AS Thu, " +
                                                 " CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, " +
                                                 "IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet, " +
                                                 " a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan,b.Ten_lop_hp," +
                                                 "(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so, " +
                                                 " CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX], " +
                                                 " CASE WHEN a.Tiet < 6 THEN N'Sáng' ELSE N'Chiều' END AS Ca_hoc, " +
                                                 " CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat, " +
                                                 "(SELECT STUFF((SELECT ',' + Ma_co_so FROM " +
                                                 " ( " +
                                                "     SELECT DISTINCT cs.Ma_co_so FROM STU_Lop lop JOIN " +
                                                "     dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,','))" +
                                                "  ) tbCoSo " +
                                                " FOR XML PATH('')),1,1,'')) as Ma_co_so " +
                                                "FROM PLAN_SukiensTinChi_TC a JOIN " +
                                                " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " +
                                                " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " +
                                                " dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN " +
                                                " PLAN_GiaoVien e ON e.ID_cb = a.ID_cb LEFT JOIN " +
                                                " dmPhongHoc f ON f.ID_phong = a.ID_phong " +
                                                 "WHERE b.Huy_lop = 0 AND " + arrLops(i).Replace("-1,", "") + " IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) AND c.Ky_dang_ky = " & mKy_dang_ky & " ORDER BY [INDEX]", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        ' Header data for the class; when no row comes back, the three header
                        ' strings stay empty and the report is still produced with blank headings.
                        Dim datThongTinLop = GetThongTinLopHC(arrLops(i))
                        Dim strCoSo = ""
                        Dim strHocKy = ""
                        Dim strHeDaoTao As String = ""
                        If datThongTinLop.Rows.Count() > 0 Then
                            strCoSo = datThongTinLop.Rows(0)("Dia_chi").ToString
                            strHocKy = "THỜI KHÓA BIỂU HỌC KỲ " + cmbHocKy.Text
                            ' Upper-cases the class, programme and major names so the heading
                            ' reads, for example, "LỚP X HỆ Y NGÀNH Z".
                            strHeDaoTao = "LỚP " + datThongTinLop.Rows(0)("Ten_lop").ToString.ToUpper + " HỆ " + datThongTinLop.Rows(0)("Ten_he").ToString.ToUpper + " NGÀNH " + datThongTinLop.Rows(0)("Chuyen_nganh").ToString.ToUpper
                        End If
                        Dim rptThoiKhoaBieu = New rptThoiKhoaBieuChiTietLopHanhChinhVALLALIN(dtLopHocPhan, strHocKy, strHeDaoTao, strCoSo)
                        rptThoiKhoaBieu.CreateDocument()
                        ' Each class report renders its own document, and its pages are moved into
                        ' the master, so the output is one continuous print job in class order.
                        rptMain.Pages.AddRange(rptThoiKhoaBieu.Pages)
                    End If
                Next
                ' Numbers pages across the whole merged document instead of restarting for each
                ' class.
                rptMain.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(rptMain)
            Else
                ' Reached when no batch is chosen in luDot; nothing is queried.
                Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, 64 + 0, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

   
    ''' <summary>
    ''' Opens the import form modally; any data it changes is not reloaded here.
    ''' </summary>
    Private Sub mnImportThoiKhoaBieu_Click(sender As Object, e As EventArgs) Handles mnImportThoiKhoaBieu.Click
        Try
            Dim frm As New frmImportTKB()
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, 64 + 0, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports a timetable per faculty into one Excel workbook, one sheet per faculty, then offers
    ''' to save and open it.
    ''' </summary>
    Private Sub btnInThoiKhoaBieuTheoKhoa_PELRINO_Click(sender As Object, e As EventArgs) Handles btnInThoiKhoaBieuTheoKhoa_PELRINO.Click
        Try
            If (mKy_dang_ky <= 0) Then
                MessageBox.Show("Vui lòng chọn đợt", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' The faculty list comes from the combo's bound table. It returns before the splash
            ' screen is shown, so the Finally close has nothing to close.
            Dim dt As DataTable = cmbKhoa.DataSource

            If dt.Rows.Count = 0 Then
                Return
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' Clearing the worksheets leaves only the per-faculty sheets in the saved file. getWb
            ' is a scratch workbook that is reloaded from each export.
            Dim wb As New Workbook()
            wb.Version = ExcelVersion.Version2013
            wb.Worksheets.Clear()
            Dim getWb = New Workbook

            For Each row As DataRow In dt.Rows
                ' A positive mID_khoa limits output to that faculty; zero or below exports every
                ' faculty in the combo.
                If mID_khoa > 0 Then
                    If row("ID_khoa") <> mID_khoa Then
                        Continue For
                    End If
                End If

                ' Thu -1 shows "Chưa xếp", 6 shows "CN", and any other value shows Thu+2 (Thu 3 →
                ' "5"). Loai_lop is LT when ID_lop_lt is 0. Giai_doan counts weeks inclusively:
                ' Tu_tuan 3 to Den_tuan 10 gives "(8 tuần)". Si_so counts enrolled students per
                ' section and becomes null when a section has none.
                Dim qr As String = String.Format("SELECT ltc.ID_lop_tc, k.ID_khoa, k.Ten_khoa, CASE sk.Thu WHEN -1 THEN N'Chưa xếp' WHEN 6 THEN 'CN' ELSE CONVERT(NVARCHAR(2),(sk.Thu +2)) END AS Thu, 
mh.Ky_hieu, mtc.So_tin_chi, Case ltc.ID_lop_lt When 0 Then 'LT' ELSE 'TH' END AS Loai_lop, gv.Ho_ten, gv2.Ho_ten as Giao_vien2, 
ltc.Ten_lop_hp, ss.Si_so, ph.So_phong, sk.Tu_ngay, sk.Den_ngay, sk.Tu_tuan, sk.Den_tuan, 
CONCAT(CONVERT(NVARCHAR(10),sk.Tu_ngay,103), N' đến ', CONVERT(NVARCHAR(10),sk.Den_ngay,103), '  (', (sk.Den_tuan - sk.Tu_tuan +1), N' tuần)') AS Giai_doan, 
sk.Tiet, sk.So_tiet, CASE sk.Tiet WHEN -1 THEN N'' ELSE dbo.ChuyenDoiTiets(sk.Tiet +1, sk.So_tiet) END AS Tiets 
FROM dbo.PLAN_LopTinChi_TC ltc JOIN 
dbo.PLAN_MonTinChi_TC mtc ON mtc.ID_mon_tc = ltc.ID_mon_tc JOIN 
dbo.PLAN_SukiensTinChi_TC sk ON ltc.ID_lop_tc = sk.ID_lop_tc JOIN 
dbo.dmMonHoc mh ON mtc.ID_mon = mh.ID_mon JOIN 
dbo.dmBoMon bm ON bm.ID_bm = mh.ID_bm JOIN 
dbo.dmKhoa k ON k.ID_khoa = bm.ID_khoa LEFT JOIN 
dbo.PLAN_GiaoVien gv ON ltc.ID_cb = gv.ID_cb LEFT JOIN 
dbo.PLAN_GiaoVien gv2 ON ltc.ID_cb2 = gv2.ID_cb LEFT JOIN 
dbo.dmPhongHoc ph ON sk.ID_phong = ph.ID_phong LEFT JOIN 
(SELECT COUNT(*) Si_so, c.ID_lop_tc FROM STU_HoSoSinhVien a JOIN 
STU_DanhSach b ON a.ID_sv = b.ID_sv JOIN 
STU_DanhSachLopTinChi c ON c.ID_sv = b.ID_sv 
WHERE Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0 GROUP BY c.ID_lop_tc) ss ON ss.ID_lop_tc = ltc.ID_lop_tc 
WHERE mtc.Ky_dang_ky = {0} And k.ID_khoa = {1} ", mKy_dang_ky, row("ID_khoa"))

                ' An optional cohort filter keeps sections whose ID_lops contains at least one
                ' class of the chosen cohort.
                If cmbKhoaHoc.Text <> "" Then
                    qr &= vbCrLf & String.Format("And EXISTS (Select ID_ FROM dbo.SplitString(ltc.ID_lops,',') JOIN STU_Lop lhc ON lhc.Khoa_hoc = {0} AND ID_ = CONVERT(NVARCHAR(10),lhc.ID_lop) ) ", cmbKhoaHoc.SelectedValue)
                End If
                ' The filter above must be appended before ORDER BY, so this line stays last.
                qr &= vbCrLf & "ORDER BY sk.Tu_ngay, sk.Den_ngay, sk.Thu"
                Dim datTkbChuyenNganh = Connect.SelectTable(qr, False, CacheConnect.CacheExpiryTime.FiveMinutes)



                ' Folds the second teacher into Ho_ten: "A" and "B" become "A, B", and an empty
                ' first teacher with "B" becomes "B". The report shows only Ho_ten.
                For Each r As DataRow In datTkbChuyenNganh.Rows
                    If Not String.IsNullOrEmpty(r("Giao_vien2").ToString()) Then
                        If String.IsNullOrEmpty(r("Ho_ten").ToString()) Then
                            r("Ho_ten") = r("Giao_vien2").ToString()
                        Else
                            r("Ho_ten") = r("Ho_ten") & ", " & r("Giao_vien2").ToString()
                        End If
                    End If
                Next

                Dim report As XtraReport = New rptThoiKhoaBieuTheoKhoa_PELRINO(datTkbChuyenNganh, String.Format("Học kỳ {0} Năm học {1}", cmbHocKy.Text, cmbNamHoc.Text))
                Dim options As DevExpress.XtraPrinting.XlsxExportOptionsEx = New DevExpress.XtraPrinting.XlsxExportOptionsEx()
                Dim stream1 As MemoryStream = New MemoryStream()
                report.ExportToXlsx(stream1, options)
                ' The same getWb is reused each time; only worksheet 0 of the freshly loaded
                ' export is taken.
                getWb.LoadFromStream(stream1)
                Dim sheet = getWb.Worksheets(0)
                ' Sheet names come straight from the faculty name, so a name Excel rejects or a
                ' duplicate faculty name would fail here and surface through Thongbao.
                sheet.Name = row("Ten_khoa").ToString()
                ' AddCopy puts an independent copy into wb, so reloading getWb in the next
                ' iteration does not affect sheets already collected.
                wb.Worksheets.AddCopy(sheet)
                stream1.Close()
            Next
            ' Closes the wait form before the save dialog so it does not cover it. The Finally
            ' block closes it again on the error path.
            SplashScreenManager.CloseForm(False)
            Dim saveFile As SaveFileDialog = New SaveFileDialog()
            saveFile.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            saveFile.FileName = "TKB"
            If saveFile.ShowDialog() = DialogResult.OK Then
                wb.SaveToFile(saveFile.FileName, ExcelVersion.Version2013)
                ' Opens the saved file with whatever application the system associates with .xlsx.
                Process.Start(saveFile.FileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, 64 + 0, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Exports a horizontal-layout timetable for each administrative class returned by
    ''' STU_Lop_LoadAll_TKB, one sheet per class.
    ''' </summary>
    Private Sub btnInTkbTheoLopHanhChinhMauNgang_Click(sender As Object, e As EventArgs) Handles btnInTkbTheoLopHanhChinhMauNgang.Click
        Try
            If (mKy_dang_ky <= 0) Then
                MessageBox.Show("Vui lòng chọn đợt", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim ID_he As Integer = 0, ID_khoa As Integer = 0, Khoa_hoc As Integer = 0, ID_chuyen_nganh As Integer = 0
            ' A non-numeric combo value (for example, nothing selected) becomes 0 and is passed to
            ' the procedure that way.
            ID_he = IIf(IsNumeric(cmbHe.SelectedValue), cmbHe.SelectedValue, 0)
            ID_khoa = IIf(IsNumeric(cmbKhoa.SelectedValue), cmbKhoa.SelectedValue, 0)
            Khoa_hoc = IIf(IsNumeric(cmbKhoaHoc.SelectedValue), cmbKhoaHoc.SelectedValue, 0)
            ID_chuyen_nganh = IIf(IsNumeric(cmbChuyenNganh.SelectedValue), cmbChuyenNganh.SelectedValue, 0)

            ' Declaring arrPr(6) gives seven slots, indices 0 to 6, one per procedure parameter.
            Dim arrPr(6) As SqlClient.SqlParameter
            arrPr(0) = New SqlClient.SqlParameter("@ID_he", ID_he)
            arrPr(1) = New SqlClient.SqlParameter("@ID_khoa", ID_khoa)
            arrPr(2) = New SqlClient.SqlParameter("@Khoa_hoc", Khoa_hoc)
            arrPr(3) = New SqlClient.SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)
            ' Campus, semester and year are passed as 0 and empty; only programme, faculty, cohort
            ' and major come from the form.
            arrPr(4) = New SqlClient.SqlParameter("@ID_co_so", 0)
            arrPr(5) = New SqlClient.SqlParameter("@Hoc_ky", 0)
            arrPr(6) = New SqlClient.SqlParameter("@Nam_hoc", "")
            Dim dt = Connect.SelectTableSP("STU_Lop_LoadAll_TKB", arrPr, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            Dim wb As New Workbook()
            wb.Version = ExcelVersion.Version2013
            wb.Worksheets.Clear()
            Dim getWb = New Workbook
            For Each row As DataRow In dt.Rows
                ' Unless mID_lops is "-1" or empty, only classes whose ID appears in that comma
                ' list are exported; the comparison is on the ID as text.
                If mID_lops <> "-1" And mID_lops <> "" Then
                    If Not mID_lops.Split(",").Contains(CStr(row("ID_lop"))) Then
                        Continue For
                    End If
                End If

                ' TT numbers distinct section names with DENSE_RANK, so all sessions of one
                ' section share a number (1, 1, 2, …). Tiets shows a range: Tiet 0 with So_tiet 3
                ' gives "1->3". Thoi_gian is "dd/MM-dd/MM/yyyy". So_tiet_tuan starts as weeks ×
                ' periods; for example, weeks 1–5 with 3 periods gives 15.
                Dim qr As String = String.Format("SELECT DENSE_RANK() OVER (ORDER BY b.Ten_lop_hp) TT, a.ID, a.ID_lop_tc, b.ID_lops, d.Ky_hieu, d.Ten_mon, c.So_tin_chi, ISNULL(gv1.Ma_cb,'') AS Ma_cb, ISNULL(gv1.Ho_ten,'') AS Giao_vien, gv2.Ho_ten AS Giao_vien2, ISNULL(f.So_phong,'') AS So_phong, 
CASE a.Thu WHEN -1 THEN N'' WHEN 6 THEN 'CN' ELSE CONVERT(NVARCHAR(2),(a.Thu +2)) END AS Thu, 
CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, 
IIF(a.So_tiet > 0 AND a.Tiet >= 0, CONCAT((a.Tiet +1), '->', (a.Tiet + a.So_tiet)),'') AS Tiets, CONCAT(FORMAT(a.Tu_ngay, 'dd/MM') , '-', CONVERT(NVARCHAR(10),a.Den_ngay,103)) AS Thoi_gian, 
IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet, 
a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan,b.Ten_lop_hp,(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so_thuc_te, b.Si_so, 
CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat, 
(SELECT TOP 1 Ten_lop FROM STU_Lop WHERE ID_lop = {0}) AS Ten_lop, 
(SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lops, 
(a.Den_tuan - a.Tu_tuan +1) AS So_tuan, ((a.Den_tuan - a.Tu_tuan +1) * a.So_tiet) AS So_tiet_tuan 
FROM PLAN_SukiensTinChi_TC a JOIN  
PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  
PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN  
dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN  
PLAN_GiaoVien gv1 ON gv1.ID_cb = b.ID_cb LEFT JOIN  
PLAN_GiaoVien gv2 ON gv2.ID_cb = b.ID_cb2 LEFT JOIN  
dmPhongHoc f ON f.ID_phong = a.ID_phong 
WHERE b.Huy_lop = 0 AND {0} IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) AND c.Ky_dang_ky = {1} 
ORDER BY b.Ten_lop_hp, Thoi_gian, a.Thu", row("ID_lop"), mKy_dang_ky)

                Dim datTkb = Connect.SelectTable(qr, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' Tag columns are added untyped, so the values written into them below are
                ' strings.
                datTkb.Columns.Add("So_tin_chi_tag")
                datTkb.Columns.Add("Giao_vien_tag")
                datTkb.Columns.Add("Si_so_thuc_te_tag")
                datTkb.Columns.Add("Thoi_gian_tag")
                datTkb.Columns.Add("So_tuan_tag")
                datTkb.Columns.Add("So_tiet_tuan_tag")

                For i As Integer = 0 To datTkb.Rows.Count() - 1
                    Dim r = datTkb.Rows(i)
                    ' The same teacher merge as the faculty export, but into Giao_vien, with a ",
                    ' " separator when both teachers are present.
                    If Not String.IsNullOrEmpty(r("Giao_vien2").ToString()) Then
                        If String.IsNullOrEmpty(r("Giao_vien").ToString()) Then
                            r("Giao_vien") = r("Giao_vien2").ToString()
                        Else
                            r("Giao_vien") = r("Giao_vien").ToString() & ", " & r("Giao_vien2").ToString()
                        End If
                    End If

                    ' Collects every row of the same section with the same Thoi_gian text,
                    ' including r itself. So_tiet_tuan is then overwritten with the sum of their
                    ' So_tiet; for example, two 3-period sessions in one date range give 6,
                    ' replacing the SQL weeks × periods value.
                    Dim datTkbTg = SelectToTable(datTkb, String.Format("ID_lop_tc = {0} AND Thoi_gian = '{1}'", r("ID_lop_tc"), r("Thoi_gian")))
                    If datTkbTg.Rows.Count > 0 Then
                        r("So_tiet_tuan") = SumColumn(datTkbTg, "So_tiet")
                    End If


                    ' Appending ID_lop_tc makes equal values from different sections distinct
                    ' while rows of the same section still share one tag. For example, 3 credits
                    ' in section 120 gives "3120".
                    r("So_tin_chi_tag") = r("So_tin_chi") & r("ID_lop_tc")
                    r("Giao_vien_tag") = r("Giao_vien") & r("ID_lop_tc")
                    r("Si_so_thuc_te_tag") = r("Si_so_thuc_te") & r("ID_lop_tc")
                    r("Thoi_gian_tag") = r("Thoi_gian") & r("ID_lop_tc")
                    r("So_tuan_tag") = r("So_tuan") & r("ID_lop_tc")
                    r("So_tiet_tuan_tag") = r("So_tiet_tuan") & r("ID_lop_tc")
                Next

                ' The heading uses the semester combo's SelectedValue, whereas the faculty export
                ' uses its Text.
                Dim report As XtraReport = New rptThoiKhoaBieuTheoLopHanhChinh_PELRINO(datTkb, String.Format("LỊCH HỌC CHO SV ĐÀO TẠO THEO HỌC CHẾ TÍN HỌC KỲ {0} NĂM HỌC {1}", cmbHocKy.SelectedValue, cmbNamHoc.Text))
                Dim options As DevExpress.XtraPrinting.XlsxExportOptionsEx = New DevExpress.XtraPrinting.XlsxExportOptionsEx()
                Dim stream1 As MemoryStream = New MemoryStream()
                report.ExportToXlsx(stream1, options)
                getWb.LoadFromStream(stream1)
                Dim sheet = getWb.Worksheets(0)
                ' The sheet name is derived from the class name through TenSheetHopLe, which is
                ' given the target workbook.
                sheet.Name = TenSheetHopLe(row("Ten_lop").ToString(), wb)
                wb.Worksheets.AddCopy(sheet)
                stream1.Close()
            Next
            ' Same save-and-open sequence as the faculty export, with the splash closed before the
            ' dialog and again in Finally.
            SplashScreenManager.CloseForm(False)
            Dim saveFile As SaveFileDialog = New SaveFileDialog()
            saveFile.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            saveFile.FileName = "TKB"
            If saveFile.ShowDialog() = DialogResult.OK Then
                wb.SaveToFile(saveFile.FileName, ExcelVersion.Version2013)
                Process.Start(saveFile.FileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, 64 + 0, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the room-based scheduling form for the current term, configured with term bounds, the
    ''' selected week, the user's department and faculty, and a permission check.
    ''' </summary>
    Private Sub btnXepLichTheoPhong_Click(sender As Object, e As EventArgs) Handles btnXepLichTheoPhong.Click
        Try
            ' Stays 0 and is passed unchanged to the form constructor.
            Dim Boi_tuan_het_ky As Integer = 0

            ' Called before the scheduling object is built, so that object is created after this
            ' update has run for the term.
            UpdateChuanHoaTuNgayDenNgaySuKien(mKy_dang_ky)

            Dim xl As Bussines.ThoiKhoaBieu_SYVEREL
            ' The week combo value is passed through GetTuanThu both here and in frm.Tuan_thu
            ' below, while the raw value also goes to the form constructor.
            xl = New Bussines.ThoiKhoaBieu_SYVEREL(mKy_dang_ky, mTu_nam, mDen_nam, mTu_tuan, mDen_tuan, GetTuanThu(CInt(cmbTuanThu.SelectedValue)), False)

            Dim frm As New lorlaVia_XemVaXepThoiKhoaBieuTheoPhong(xl, mkhMonCT, Boi_tuan_het_ky, CInt(cmbTuanThu.SelectedValue), 0, 0, 0, 0, "")
            frm.Locked = GetLock()
            frm.Ky_dang_ky = mKy_dang_ky
            If cmbHocKy.Text <> "" Then
                ' CInt on non-numeric text throws, which ends up in the Catch; empty text is
                ' mapped to 0 instead.
                frm.Hoc_ky = CInt(cmbHocKy.Text)
            Else
                frm.Hoc_ky = 0
            End If
            frm.Nam_hoc = cmbNamHoc.Text
            frm.Tu_nam = mTu_nam
            frm.Den_nam = mDen_nam
            frm.Tuan_thu = GetTuanThu(CInt(cmbTuanThu.SelectedValue))
            frm.Tuan_bat_dau_ky = mTu_tuan
            frm.Tuan_ket_thuc_ky = mDen_tuan
            ' Scopes the form to the logged-in user's department and faculty IDs, passed as
            ' strings.
            frm.ID_bms = gobjUser.ID_Bomon.ToString()
            frm.ID_khoas = gobjUser.ID_khoa.ToString()
            frm.Quyen = CheckQuyen(70102)
            ' Shows the form modally; all properties above must be set before this call to take
            ' effect when it opens.
            ShowDialogAutoWidth(frm)
        Catch ex As Exception
            Thongbao(ex.Message, 64 + 0, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
