' Prints exam result sheets and per-room candidate lists from the rows chosen in the form's exam
' and room grids. Each of the three toolbar handlers works the same way. When gAllowDesign is set,
' it opens the report designer and stops. Otherwise it queries SQL Server once or twice per exam
' room through Connect.SelectTable, with a 300-second cache, stamps title columns onto each room's
' table with AddTieuDe, and hands the result to PrintXtraReport. The first handler joins
' separately built report pages into one document, while the other two pass a key table and a
' dictionary keyed by room ID to a main report. A wait form covers the data loading and is closed
' again in each handler's Finally block.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one rptKetQuaThiLan1 per exam room and merges their pages into a single printable
    ''' document. In design mode the report is built with Nothing as its data, so only its layout is
    ''' edited.
    ''' </summary>
    Private Sub btnInDanhSachKetQuaThiLan1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInDanhSachKetQuaThiLan1.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptKetQuaThiLan1(Nothing))
                Exit Sub
            End If
            ' An empty result shows the "no subject chosen" message instead of printing.
            Dim dtSource As DataTable = GetChonGirdView(grvDanhSach)
            If dtSource.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim ID_phong As String = ""
                ' The room grid narrows the output only when exactly one exam is chosen. With two
                ' or more exams, every room of every chosen exam is printed. CloseEditor posts any
                ' pending in-grid edit so that a checkbox just ticked is included.
                If dtSource.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    ID_phong = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If
                ' The ID lists from GetTableList are spliced into IN (...). The room clause is
                ' added only when ID_phong is non-empty. The ORDER BY decides the order of rooms,
                ' and so the page order of the merged document: exam date, then room date, then
                ' room name.
                Dim dtPhong As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi, a.Dot_thi, a.Lan_thi FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main 
WHERE a.ID_thi IN (" & GetTableList(dtSource, "ID_thi") & ") " & IIf(ID_phong <> "", " AND b.ID_phong_thi IN (" & ID_phong & ")", "") & vbNewLine &
"ORDER BY a.Ngay_thi, b.Ngay_thi, b.Ten_phong", False, CType(300, CacheConnect.CacheExpiryTime))
                ' This is an empty container report. CreateDocument gives it a Pages collection
                ' that each room's rendered pages are appended to.
                Dim xrReportTMP As New XtraReport
                xrReportTMP.CreateDocument()
                ' The sort clause comes from the position of btnSapXepTheo's value among
                ' cmbSapXepTheo's items. If the value is not found (index -1), the default numeric
                ' sort on candidate number stays. For example, index 2 orders by class, then the
                ' initial of the given name, then the given name, then the full name.
                Dim LuaChonSapXep As String = " CONVERT(INT,c.So_bao_danh)"
                Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0
                        LuaChonSapXep = " CONVERT(INT,c.So_bao_danh)"
                    Case 1
                        LuaChonSapXep = " d.Ma_sv"
                    Case 2
                        LuaChonSapXep = " l.Ten_lop, Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten "
                    Case 3
                        LuaChonSapXep = " Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten"
                End Select
                For Each dr As DataRow In dtPhong.Rows
                    Dim ID_mon As Integer = dr("ID_mon")
                    ' Picks the single course/program/major group with the most exam entries in
                    ' this room to head the sheet. For example, a room with 30 students of one
                    ' major and 5 of another gets the first major's title.
                    Dim dtTenChuyenNganh As DataTable = Connect.SelectTable(String.Format("SELECT DISTINCT TOP 1 Khoa_hoc, he.Ten_he, cn.Chuyen_nganh, COUNT(tctct.ID_ds_thi) FROM STU_DanhSach ds 
JOIN STU_Lop lop ON lop.ID_lop = ds.ID_lop 
JOIN MARK_TochucThiChiTiet_TC tctct ON tctct.ID_sv = ds.ID_sv 
JOIN dbo.dmHe he ON he.ID_he = lop.ID_he 
JOIN dbo.dmChuyenNganh cn ON cn.ID_chuyen_nganh = lop.ID_chuyen_nganh 
WHERE tctct.ID_phong_thi = {0} 
GROUP BY Khoa_hoc, he.Ten_he, cn.Chuyen_nganh 
ORDER BY COUNT(tctct.ID_ds_thi) DESC", dr("ID_phong_thi")), False, CType(300, CacheConnect.CacheExpiryTime))
                    ' Returns one row per candidate in the room. The LEFT JOINs keep candidates
                    ' whose room, invigilators, class or time slot are missing. An absent
                    ' invigilator becomes a dotted blank to fill in by hand, and So_hoc_trinh
                    ' falls back to 0. The toggle drops candidates whose exam note is non-empty.
                    Dim dtPhongCT As DataTable = Connect.SelectTable(String.Format("SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, e.Ten_mon, a.Lan_thi, a.Dot_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.So_phach, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh,
ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, 
ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, 
ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, i.Ten_ca AS Ca_thi 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi And a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN 
STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN 
dbo.dmGioThi h ON h.Tiet = b.Tu_tiet LEFT JOIN 
dbo.dmCaHoc i ON h.Ca = i.Ca 
WHERE b.ID_phong_thi = {0} " & IIf(tgInLocBoSinhVienGhiChuThi.Checked, "AND ISNULL(c.Ghi_chu_thi,'') = ''", "") & vbNewLine &
"ORDER BY {1}", dr("ID_phong_thi"), LuaChonSapXep), False, CType(300, CacheConnect.CacheExpiryTime))
                    AddTieuDe(dtPhongCT, "")
                    Dim Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4 As String
                    ' When no class/major group is found for the room, every title is filled with
                    ' dotted placeholders. Tieu_de4 reads Rows(0) of the detail table, so it
                    ' expects at least one candidate row. If there is none, the exception ends the
                    ' whole print with the Catch message.
                    If dtTenChuyenNganh.Rows.Count > 0 Then
                        Tieu_de1 = String.Format("KẾT QUẢ THI LẦN {0} KHÓA {1}", dr("Lan_thi"), dtTenChuyenNganh.Rows(0)("Khoa_hoc"))
                        Tieu_de2 = String.Format("Hệ: {0} - Chuyên ngành: {1}", dtTenChuyenNganh.Rows(0)("Ten_he"), dtTenChuyenNganh.Rows(0)("Chuyen_nganh"))
                        Tieu_de3 = String.Format("Học kỳ: {0} Năm học: {1}", luHocKy.EditValue, luNamHoc.Text)
                        Tieu_de4 = String.Format("Môn thi: {0} ", dtPhongCT.Rows(0)("Ten_mon"))
                    Else
                        Tieu_de1 = String.Format("KẾT QUẢ THI LẦN {0} KHÓA {1}", "...", ".....")
                        Tieu_de2 = String.Format("Hệ: {0} - Chuyên ngành: {1}", "...", ".....")
                        Tieu_de3 = String.Format("Học kỳ: {0} Năm học: {1}", "...", ".....")
                        Tieu_de4 = String.Format("Môn thi: {0} ", "...")
                    End If
                    ' The titles are uppercased before being written as columns of the room table,
                    ' where the report reads them.
                    AddTieuDe(dtPhongCT, "Tieu_de1", Tieu_de1.ToUpper)
                    AddTieuDe(dtPhongCT, "Tieu_de2", Tieu_de2.ToUpper)
                    AddTieuDe(dtPhongCT, "Tieu_de3", Tieu_de3.ToUpper)
                    AddTieuDe(dtPhongCT, "Tieu_de4", Tieu_de4.ToUpper)
                    ' Each room is rendered on its own, so each room starts on a fresh page of the
                    ' merged document.
                    Dim xrReport As New rptKetQuaThiLan1(dtPhongCT)
                    xrReport.CreateDocument()
                    xrReportTMP.Pages.AddRange(xrReport.Pages)
                Next
                ' The wait form is closed before the preview opens. The False argument lets the
                ' second close in Finally pass quietly when no form is shown.
                SplashScreenManager.CloseForm(False)
                ' Makes page numbers run on across the appended room reports instead of restarting
                ' for each room.
                xrReportTMP.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(xrReportTMP)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same exam-and-room selection and sort rules as the first-attempt sheet. Instead
    ''' of merging pages, it collects each room's table and gives them all to
    ''' rptKetQuaThiLan2_MainReport. Its header has three title lines, without the program/major
    ''' line.
    ''' </summary>
    Private Sub btnInDanhSachKetQuaThiLan2_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInDanhSachKetQuaThiLan2.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptKetQuaThiLan2)
                Exit Sub
            End If
            Dim dtSource As DataTable = GetChonGirdView(grvDanhSach)
            If dtSource.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim ID_phong As String = ""
                ' As before, the room grid filters rooms only when a single exam is chosen.
                If dtSource.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    ID_phong = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If
                Dim dtPhong As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi, a.Dot_thi, a.Lan_thi FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main 
WHERE a.ID_thi IN (" & GetTableList(dtSource, "ID_thi") & ") " & IIf(ID_phong <> "", " AND b.ID_phong_thi IN (" & ID_phong & ")", "") & vbNewLine &
vbNewLine &
"ORDER BY a.Ngay_thi, b.Ngay_thi, b.Ten_phong", False, CType(300, CacheConnect.CacheExpiryTime))
                ' ds maps a room ID string to that room's candidate table. dtKey lists the same
                ' keys in query order. Together they carry both the data and the print order to
                ' the main report.
                Dim ds As New Dictionary(Of String, DataTable)
                Dim dtKey As New DataTable
                dtKey.Columns.Add("Key")
                Dim LuaChonSapXep As String = " CONVERT(INT,c.So_bao_danh)"
                Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0
                        LuaChonSapXep = " CONVERT(INT,c.So_bao_danh)"
                    Case 1
                        LuaChonSapXep = " d.Ma_sv"
                    Case 2
                        LuaChonSapXep = " l.Ten_lop, Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten "
                    Case 3
                        LuaChonSapXep = " Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten"
                End Select
                For Each dr As DataRow In dtPhong.Rows
                    Dim ID_mon As Integer = dr("ID_mon")
                    ' Takes the class group with the highest entry count in the room, used here
                    ' only for the course year in the first title.
                    Dim dtTenChuyenNganh As DataTable = Connect.SelectTable(String.Format("SELECT DISTINCT TOP 1 Khoa_hoc, he.Ten_he, cn.Chuyen_nganh, COUNT(tctct.ID_ds_thi) FROM STU_DanhSach ds 
JOIN STU_Lop lop ON lop.ID_lop = ds.ID_lop 
JOIN MARK_TochucThiChiTiet_TC tctct ON tctct.ID_sv = ds.ID_sv 
JOIN dbo.dmHe he ON he.ID_he = lop.ID_he 
JOIN dbo.dmChuyenNganh cn ON cn.ID_chuyen_nganh = lop.ID_chuyen_nganh 
WHERE tctct.ID_phong_thi = {0} 
GROUP BY Khoa_hoc, he.Ten_he, cn.Chuyen_nganh 
ORDER BY COUNT(tctct.ID_ds_thi) DESC", dr("ID_phong_thi")), False, CType(300, CacheConnect.CacheExpiryTime))
                    Dim dtPhongCT As DataTable = Connect.SelectTable(String.Format("SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, e.Ten_mon, a.Lan_thi, a.Dot_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.So_phach, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh,
ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, 
ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, 
ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, i.Ten_ca AS Ca_thi 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi And a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN 
STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN 
dbo.dmGioThi h ON h.Tiet = b.Tu_tiet LEFT JOIN 
dbo.dmCaHoc i ON h.Ca = i.Ca LEFT JOIN 
dbo.TCT_PhanLoaiDoiTuongThi k ON k.ID_loai_doi_tuong_thi = c.ID_loai_doi_tuong_thi 
WHERE b.ID_phong_thi = {0} " & IIf(tgInLocBoSinhVienGhiChuThi.Checked, "AND ISNULL(c.Ghi_chu_thi,'') = ''", "") & vbNewLine &
"ORDER BY {1}", dr("ID_phong_thi"), LuaChonSapXep), False, CType(300, CacheConnect.CacheExpiryTime))
                    AddTieuDe(dtPhongCT, "")
                    Dim Tieu_de1, Tieu_de2, Tieu_de3 As String
                    ' When no group is found, dotted placeholders are used. Otherwise Tieu_de3
                    ' reads Rows(0) of the detail table and expects at least one candidate.
                    If dtTenChuyenNganh.Rows.Count > 0 Then
                        Tieu_de1 = String.Format("KẾT QUẢ THI LẦN {0} KHÓA {1}", dr("Lan_thi"), dtTenChuyenNganh.Rows(0)("Khoa_hoc"))
                        Tieu_de2 = String.Format("Học kỳ: {0} Năm học: {1}", luHocKy.EditValue, luNamHoc.Text)
                        Tieu_de3 = String.Format("Môn thi: {0} ", dtPhongCT.Rows(0)("Ten_mon"))
                    Else
                        Tieu_de1 = String.Format("KẾT QUẢ THI LẦN {0} KHÓA {1}", "...", ".....")
                        Tieu_de2 = String.Format("Học kỳ: {0} Năm học: {1}", "...", ".....")
                        Tieu_de3 = String.Format("Môn thi: {0} ", "...")
                    End If
                    AddTieuDe(dtPhongCT, "Tieu_de1", Tieu_de1.ToUpper)
                    AddTieuDe(dtPhongCT, "Tieu_de2", Tieu_de2.ToUpper)
                    AddTieuDe(dtPhongCT, "Tieu_de3", Tieu_de3.ToUpper)
                    ' The key row and the dictionary entry use the same room ID, so the main
                    ' report can match each key to its table.
                    dtKey.Rows.Add(dr("ID_phong_thi"))
                    ds.Add(CStr(dr("ID_phong_thi")), dtPhongCT)
                Next
                SplashScreenManager.CloseForm(False)
                ' The report is built only after the loop, so every room's query has finished
                ' before printing starts.
                Dim rptDanhSachDuThiKetThucHocPhan As New rptKetQuaThiLan2_MainReport(dtKey, ds)
                PrintXtraReport(rptDanhSachDuThiKetThucHocPhan)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Works straight from the rooms chosen in grvDanhSachPhong and ignores the exam grid.
    ''' Candidates are always sorted numerically by candidate number here, whatever sort is chosen.
    ''' Each room's table gains a session header line and the candidate-type code column.
    ''' </summary>
    Private Sub btnInDanhSachDuThiTheoPhong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInDanhSachDuThiTheoPhong.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptDanhSachDuThiKetThucHocPhan)
                Exit Sub
            End If
            ' An empty room selection shows the "no room chosen" message.
            Dim dtSource As DataTable = GetChonGirdView(grvDanhSachPhong)
            If dtSource.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim dsTmp As New Dictionary(Of String, DataTable)
                Dim dtKey As New DataTable
                dtKey.Columns.Add("Key")
                For Each dr As DataRow In dtSource.Rows
                    Dim dtTmp As DataTable = Connect.SelectTable(String.Format("SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, e.Ten_mon, a.Lan_thi, a.Dot_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.So_phach, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh,
ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, 
ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, 
ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, i.Ten_ca AS Ca_thi, k.Ky_hieu AS Ten_loai_doi_tuong 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi And a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN 
STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN 
dbo.dmGioThi h ON h.Tiet = b.Tu_tiet LEFT JOIN 
dbo.dmCaHoc i ON h.Ca = i.Ca LEFT JOIN 
dbo.TCT_PhanLoaiDoiTuongThi k ON k.ID_loai_doi_tuong_thi = c.ID_loai_doi_tuong_thi 
WHERE b.ID_phong_thi = {0} " & IIf(tgInLocBoSinhVienGhiChuThi.Checked, "AND ISNULL(c.Ghi_chu_thi,'') = ''", "") & vbNewLine &
"ORDER BY CONVERT(INT,c.So_bao_danh)", dr("ID_phong_thi")), False, CType(300, CacheConnect.CacheExpiryTime))
                    ' The blank template keeps the header layout for a room with no candidates.
                    ' When rows exist, the values come from the first row, since date, slot, time,
                    ' room and round are shared by the whole room. The date is parsed with CDate
                    ' and printed as dd/MM/yyyy.
                    Dim Tieu_de_Ca As String = "Ngày thi:          Ca thi:          Thời gian:          Phòng thi:          Đợt:"
                    If dtTmp.Rows.Count > 0 Then
                        Tieu_de_Ca = String.Format("Ngày thi:{0}          Ca thi:{1}          Thời gian:{2}          Phòng thi:{3}          Đợt:{4}",
                                                   CDate(dtTmp.Rows(0)("Ngay_thi").ToString()).ToString("dd/MM/yyyy"),
                                                   dtTmp.Rows(0)("Ca_thi").ToString(),
                                                   dtTmp.Rows(0)("Gio_thi").ToString(),
                                                   dtTmp.Rows(0)("So_phong").ToString(),
                                                   dtTmp.Rows(0)("Dot_thi").ToString())
                    End If
                    AddTieuDe(dtTmp, "")
                    ' Title 1 is fixed, title 2 gives the term and year from the form's filters,
                    ' and title 3 is the session line built above.
                    AddTieuDe(dtTmp, "Tieu_de1", "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN")
                    AddTieuDe(dtTmp, "Tieu_de2", String.Format("Học kỳ: {0} Năm học: {1}", luHocKy.EditValue, luNamHoc.Text))
                    AddTieuDe(dtTmp, "Tieu_de3", Tieu_de_Ca)
                    ' The room ID is converted to a string in both places, so the key row and the
                    ' dictionary key match.
                    dtKey.Rows.Add(dr("ID_phong_thi").ToString)
                    dsTmp.Add(dr("ID_phong_thi").ToString, dtTmp)
                Next
                SplashScreenManager.CloseForm(False)
                Dim rptDanhSachDuThiKetThucHocPhan As New rptDanhSachDuThiKetThucHocPhan_MainReport(dtKey, dsTmp)
                PrintXtraReport(rptDanhSachDuThiKetThucHocPhan)
            Else
                Thongbao("Bạn chưa chọn phòng nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on btnSapXepTheo changes and re-runs the room grid's selection handler with Nothing for
    ''' both sender and args, so that handler must not depend on them.
    ''' </summary>
    Private Sub cmbSapXepTheo_EditValueChanged(sender As Object, e As EventArgs) Handles btnSapXepTheo.EditValueChanged
        grvDanhSachPhong_SelectionChanged(Nothing, Nothing)
    End Sub
End Class
