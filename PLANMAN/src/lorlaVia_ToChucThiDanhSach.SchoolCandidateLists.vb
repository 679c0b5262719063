' Builds printouts and an Excel export of exam candidate lists, one per exam room, for the exams
' ticked in grvDanhSach. Each of the three toolbar handlers reads the ticked exams and, when
' exactly one exam is ticked, narrows to the rooms ticked in grvDanhSachPhong. It then queries the
' candidates of each room in exam-date order and either merges per-room reports into one print
' job, hands all rooms to a master report, or copies each room's exported sheet into one workbook.
' All three show a wait form that their Finally block closes, and they report any exception as a
' message.
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSplashScreen
Imports ESS.Business
Imports ESSConnect
Imports ESSConnect.CacheConnect
Imports TorvoLor
Imports Spire.Xls
Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Merges one rptBELTAREX_DanhSachDuThiKetThucHocPhan per room into a single report, so one
    ''' print job covers every selected room in exam order.
    ''' </summary>
    Private Sub btnBELTAREX_DanhSachDuThi_ThiLai_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBELTAREX_DanhSachDuThi_ThiLai.ItemClick
        Try
            Dim tblThi As DataTable = GetChonGirdView(grvDanhSach)
            If tblThi.Rows.Count > 0 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim IDPhongThi As String = ""
                ' Room filtering applies only when exactly one exam is ticked. With two exams
                ' ticked, IDPhongThi stays empty and every room of both exams is printed, whatever
                ' is ticked in the room grid. CloseEditor commits a pending checkbox edit so the
                ' last tick is counted.
                If tblThi.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    IDPhongThi = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If
                ' The rows are ordered by the exam date, then the room date. That order becomes
                ' the page order of the merged report.
                Dim tblThiPhong As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi FROM MARK_TochucThi_TC a JOIN MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main WHERE a.ID_thi IN (" & GetTableList(tblThi, "ID_thi") & ") " & IIf(IDPhongThi <> "", " AND b.ID_phong_thi IN (" & IDPhongThi & ")", "") & vbNewLine &
                                                            "ORDER BY a.Ngay_thi, b.Ngay_thi", False, CacheExpiryTime.FiveMinutes)

                ' Empty container report: its document is created first so that each room's pages
                ' can be appended to its Pages collection.
                Dim _xtraReport As New XtraReport()
                _xtraReport.CreateDocument()
                For Each rowPhong As DataRow In tblThiPhong.Rows
                    Dim IDMon As Integer = rowPhong("ID_mon")
                    ' Only candidates whose type ID is 1 are listed. The inner join to
                    ' TCT_PhanLoaiDoiTuongThi drops candidates with no type. When the toggle is
                    ' on, candidates with any exam note are also left out. Sorting converts
                    ' So_bao_danh to INT so that 10 follows 9 rather than 1.
                    Dim tblThiChinh As DataTable = Connect.SelectTable("SELECT a.Hoc_ky, a.Nam_hoc, CONCAT(N'HỌC KỲ ', a.Hoc_ky, N' NĂM HỌC ', a.Nam_hoc) AS Tieu_de, e.Ky_hieu, e.Ten_mon, a.Lan_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, dtt.Ten_loai_doi_tuong AS Ghi_chu_thi, d.ID_sv, d.Ma_sv, d.Ho_ten, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh, 
ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, k.Ten_khoa, l.Khoa_hoc, h.Ma_he, 
ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, 
ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, CONCAT(e.Ky_hieu,kht.Ky_hieu,tctp.Ten_phong) AS Ma_ca_thi 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi AND a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN
STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN
dmKhoa k ON l.ID_khoa = k.ID_khoa LEFT JOIN
dmHe h ON h.ID_he = l.ID_he LEFT JOIN
TCT_KyHieuGioThi kht ON b.Tu_tiet = kht.Tu_tiet AND b.So_tiet = kht.So_tiet LEFT JOIN
TCT_DotThi_Phong tctp ON b.ID_dot_thi_phong = tctp.ID_dot_thi_phong JOIN 
TCT_PhanLoaiDoiTuongThi dtt ON c.ID_loai_doi_tuong_thi = dtt.ID_loai_doi_tuong_thi
WHERE dtt.ID_loai_doi_tuong_thi IN(1) AND b.ID_phong_thi = " & rowPhong("ID_phong_thi") & IIf(tgInLocBoSinhVienGhiChuThi.Checked, " AND ISNULL(c.Ghi_chu_thi,'') = ''", "") & vbNewLine &
                                                            "ORDER BY CONVERT(INT,c.So_bao_danh)", False, CacheExpiryTime.FiveMinutes)
                    Dim Tieu_de As String = "LỊCH THI CHÍNH THỨC HỌC KỲ " & luHocKy.EditValue & " NĂM HỌC " & luNamHoc.Text
                    ' Title columns are added to the room's table before the report is built, so
                    ' every row carries the same heading text for the report to bind to.
                    AddTieuDe(tblThiChinh, "")
                    AddTieuDe(tblThiChinh, "Tieu_de1", "DANH SÁCH THI KẾT THÚC HỌC PHẦN")
                    ' The term number is shown in Roman numerals in the second heading; a term
                    ' value of 2, for example, is passed through ConvertToRoman.
                    AddTieuDe(tblThiChinh, "Tieu_de2", "HỌC KỲ " & ConvertToRoman(luHocKy.EditValue) & " NĂM HỌC " & luNamHoc.Text)
                    Dim xtraRptDSTKTHP = New rptBELTAREX_DanhSachDuThiKetThucHocPhan(tblThiChinh)
                    xtraRptDSTKTHP.CreateDocument()
                    ' Each room's report is rendered on its own, and its finished pages are moved
                    ' into the container, so layouts never mix between rooms.
                    _xtraReport.Pages.AddRange(xtraRptDSTKTHP.Pages)
                Next
                SplashScreenManager.CloseForm(False)
                ' Page numbering runs on across rooms instead of restarting at 1 on each room's
                ' first page.
                _xtraReport.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(_xtraReport)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on both paths, so the wait form never stays open after a failing query; on
            ' success it has already been closed before printing.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Collects one candidate table per room and passes the rooms, in order, to a single master
    ''' report instead of merging finished pages.
    ''' </summary>
    Private Sub btnBRILERIX_InDanhSachDuThiTuLuan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBRILERIX_InDanhSachDuThiTuLuan.ItemClick
        Try
            ' In design mode, opens the report designer on an empty report and skips all data
            ' loading.
            If gAllowDesign Then
                DesignXtraReport(New rptDanhSachPhongThiKemDiemThanhPhan())
                Return
            End If
            Dim tblThi As DataTable = GetChonGirdView(grvDanhSach)
            If tblThi.Rows.Count > 0 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim IDPhongThi As String = ""
                If tblThi.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    IDPhongThi = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If
                ' Same room selection as the other handlers, with room name added as a third sort
                ' key so rooms of one sitting keep a stable order.
                Dim tblThiPhong As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi FROM MARK_TochucThi_TC a JOIN MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main WHERE a.ID_thi IN (" & GetTableList(tblThi, "ID_thi") & ") " & IIf(IDPhongThi <> "", " AND b.ID_phong_thi IN (" & IDPhongThi & ")", "") & vbNewLine &
                                                            "ORDER BY a.Ngay_thi, b.Ngay_thi, b.Ten_phong", False, CacheExpiryTime.FiveMinutes)

                ' dicPhongThi maps each room ID to its candidate table. dtPhongThi lists the same
                ' IDs in query order, which gives the master report its room sequence.
                Dim dicPhongThi As New Dictionary(Of String, DataTable)
                Dim dicTenLop As New Dictionary(Of String, DataTable)
                Dim dtPhongThi As New DataTable
                dtPhongThi.Columns.Add("Key")

                For Each rowPhong As DataRow In tblThiPhong.Rows
                    Dim IDMon As Integer = rowPhong("ID_mon")

                    ' Picks the cohort with the most candidates in the room. For example, 20
                    ' students from one cohort and 5 from another gives the first cohort. Note
                    ' that "GROUP BY" follows the room ID with no space between them in the query
                    ' text.
                    Dim tblKhoaHoc As DataTable = Connect.SelectTable("SELECT DISTINCT TOP 1 Khoa_hoc, COUNT(tctct.ID_ds_thi) FROM STU_DanhSach ds JOIN STU_Lop lop ON lop.ID_lop = ds.ID_lop JOIN MARK_TochucThiChiTiet_TC tctct ON tctct.ID_sv = ds.ID_sv WHERE tctct.ID_phong_thi = " & rowPhong("ID_phong_thi") &
                                        "GROUP BY lop.Khoa_hoc " &
                                        "ORDER BY COUNT(tctct.ID_ds_thi) DESC", False, CacheExpiryTime.FiveMinutes)

                    ' If the room has no candidates, the title keeps the dotted placeholder
                    ' instead of a cohort.
                    Dim KhoaHoc As String = "....."
                    If tblKhoaHoc.Rows.Count > 0 Then
                        KhoaHoc = tblKhoaHoc.Rows(0).Item("Khoa_hoc")
                    End If
                    ' The cohort is placed inside an N'...' literal, so any single quote in it is
                    ' doubled to keep the SQL valid. Unlike the first handler, candidates of every
                    ' type are included, with the type code as Ten_loai_doi_tuong.
                    Dim S_Sql As String = "SELECT a.Hoc_ky, a.Nam_hoc, CONCAT(N'DANH SÁCH THI HỌC KỲ ', a.Hoc_ky, N' NĂM HỌC ', a.Nam_hoc, N' KHÓA " & KhoaHoc.Replace("'", "''") & "') AS Tieu_de, e.Ky_hieu, e.Ten_mon, a.Lan_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, d.Ho_ten, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh, 
ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, l.Khoa_hoc, h.Ma_he, 
ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, 
ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, i.Ky_hieu AS Ten_loai_doi_tuong 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi AND a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN
STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN
dmHe h ON h.ID_he = l.ID_he LEFT JOIN
TCT_PhanLoaiDoiTuongThi i ON i.ID_loai_doi_tuong_thi = c.ID_loai_doi_tuong_thi 
WHERE b.ID_phong_thi = " & rowPhong("ID_phong_thi")
                    ' Appended before the ORDER BY clause, because SQL requires the filter to
                    ' precede the sort.
                    If tgInLocBoSinhVienGhiChuThi.Checked Then S_Sql &= " And ISNULL(c.Ghi_chu_thi,'') = ''"
                    S_Sql &= " ORDER BY CONVERT(INT,c.So_bao_danh)"

                    Dim tblSinhVien As DataTable = Connect.SelectTable(S_Sql, False, CacheExpiryTime.FiveMinutes)
                    ' Both collections are filled in the same step, so each key in dtPhongThi has
                    ' a table. A room ID appearing twice would make Dictionary.Add throw, and the
                    ' Catch would report it.
                    dtPhongThi.Rows.Add(rowPhong("ID_phong_thi"))
                    dicPhongThi.Add(rowPhong("ID_phong_thi"), tblSinhVien)
                Next
                ' Closed before the report is shown, so the wait form does not cover the preview.
                SplashScreenManager.CloseForm(False)
                Dim xtraRptDSTHP As New rptBRILERIX_DanhSachDuThiKetThucHocPhan_MainReport(dtPhongThi, dicPhongThi, True)
                PrintXtraReport(xtraRptDSTHP)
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
    ''' Exports one worksheet per room to an Excel file the user saves, and sorts candidates by the
    ''' option chosen in btnSapXepTheo.
    ''' </summary>
    Private Sub btnALTAREN_DanhSachDuThiKetThucHocPhan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnALTAREN_DanhSachDuThiKetThucHocPhan.ItemClick
        Try
            ' In design mode, opens the designer on a report built with Nothing as its data.
            If gAllowDesign Then
                DesignXtraReport(New rptBRARATOR_LichThiKetThucHocPhan(Nothing))
                Return
            End If
            Dim tblThi As DataTable = GetChonGirdView(grvDanhSach)
            If tblThi.Rows.Count > 0 Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim IDPhongThi As String = ""
                If tblThi.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    IDPhongThi = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If
                ' Subject name and room number are fetched as well, so that a sheet for a room
                ' with no candidates can still be named.
                Dim tblThiPhong As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi, d.Ten_mon, c.So_phong FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main LEFT JOIN 
dmPhongHoc c ON b.ID_phong = c.ID_phong JOIN 
dmMonHoc d ON a.ID_mon = d.ID_mon
WHERE a.ID_thi IN (" & GetTableList(tblThi, "ID_thi") & ") " & IIf(IDPhongThi <> "", " AND b.ID_phong_thi IN (" & IDPhongThi & ")", "") & vbNewLine &
                                                            "ORDER BY a.Ngay_thi, b.Ngay_thi", False, CacheExpiryTime.FiveMinutes)
                ' The sort option is the position of btnSapXepTheo's value in cmbSapXepTheo's
                ' items. Position 1 sorts by student code. Position 2 sorts by class, then the
                ' given name's first letter, the given name and the full name. Position 3 uses the
                ' same sort without class. A value not in the list gives -1, which keeps the
                ' candidate-number default.
                Dim orderBy As String = " CONVERT(INT,c.So_bao_danh)"
                Dim SelectedItemIndex As Integer = cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                Select Case SelectedItemIndex
                    Case 0
                        orderBy = " CONVERT(INT,c.So_bao_danh)"
                    Case 1
                        orderBy = " d.Ma_sv"
                    Case 2
                        orderBy = " l.Ten_lop, Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten "
                    Case 3
                        orderBy = " Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten"
                End Select

                ' Default sheets are removed, so the saved file holds only the copied room sheets.
                Dim xlsBook As New Workbook() With {.Version = ExcelVersion.Version2013}
                xlsBook.Worksheets.Clear()

                ' A single scratch workbook is reused. Each LoadFromStream replaces its contents
                ' with the current room's export.
                Dim temp_Book As New Spire.Xls.Workbook
                For Each rowPhong As DataRow In tblThiPhong.Rows
                    Dim IDMon As Integer = rowPhong("ID_mon")
                    ' Exam length runs from the start time of the first period to the end time of
                    ' the last. For example, Tu_tiet 1 with So_tiet 3 measures from period 1's
                    ' start to period 3's end, so 07:00 to 09:30 yields "150 phút". KDDKDT is 'x'
                    ' for any non-empty exam note, and Ghi_chu_hp shows a positive fee balance
                    ' formatted with thousand separators.
                    Dim tblThiChinh As DataTable = Connect.SelectTable(String.Format("SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, CONCAT( e.Ky_hieu, ' - ', e.Ten_mon) Ten_mon, a.Lan_thi, a.Dot_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.So_phach, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh, 
ISNULL(ltc.So_tin_chi,0) AS So_tin_chi,l.ID_lop, l.Khoa_hoc, l.Ten_lop, gv1.Ho_ten AS Giao_vien1, gv2.Ho_ten AS Giao_vien2, 
i.Ten_ca As Ca_thi, ISNULL(ltc.ID_lop_tc, 0) As ID_lop_tc, ISNULL(ltc.Ten_lop_hp,'') AS Ten_lop_hp, IIF(isnull(hp.Thieu_thua,0) >0, CONCAT(N'Nợ: ',FORMAT(hp.Thieu_thua, 'N0')),'') AS Ghi_chu_hp, 
CONCAT(DATEDIFF( MINUTE , tg.TimeStart , dg.TimeEnd ),N' phút') Thoi_gian_lam_bai, htt.Ten_hinh_thuc, tn.Ten_nha,  
IIF(c.Ghi_chu_thi Is Not NULL And c.Ghi_chu_thi <> '', 'x','') AS KDDKDT, c.Ghi_chu_thi 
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
dmGioThi tg ON tg.Tiet = b.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (b.Tu_tiet + b.So_tiet -1) And b.Tu_tiet > -1 LEFT JOIN 
dbo.dmCaHoc i ON tg.Ca = i.Ca LEFT JOIN  
(  
SELECT n.ID_sv, k.Ky_dang_ky, k.ID_mon, k.So_tin_chi, m.ID_lop_tc, m.Ten_lop_hp FROM  
PLAN_MonTinChi_TC k JOIN  
PLAN_LopTinChi_TC m ON k.ID_mon_tc = m.ID_mon_tc LEFT JOIN  
STU_DanhSachLopTinChi n ON m.ID_lop_tc = n.ID_lop_tc  
) ltc ON ltc.Ky_dang_ky = a.Ky_dang_ky And a.ID_mon = ltc.ID_mon And c.ID_sv = ltc.ID_sv LEFT JOIN  
ACC_TongHopCongNoHocPhi hp ON c.ID_sv = hp.ID_sv LEFT JOIN  
dmHinhThucThi htt ON a.Hinh_thuc_thi = htt.ID_hinh_thuc LEFT JOIN 
dmToaNha tn ON f.ID_nha = tn.ID_nha 
WHERE b.ID_phong_thi = {0}" & IIf(tgInLocBoSinhVienGhiChuThi.Checked, " AND ISNULL(c.Ghi_chu_thi,'') = ''", "") & vbNewLine &
                                                            "ORDER BY {1}", rowPhong!ID_phong_thi, orderBy), False, CacheExpiryTime.FiveMinutes)

                    AddTieuDe(tblThiChinh, "")
                    ' Distinct class pairs are joined into one string and written into every row.
                    ' A room with students from two classes therefore shows both names on each
                    ' line and in the sheet name.
                    Dim ds_lop = tblThiChinh.DefaultView.ToTable(True, "ID_lop", "Ten_lop")
                    Dim ten_lop = GetTableList(ds_lop, "Ten_lop")
                    For Each dr As DataRow In tblThiChinh.Rows
                        dr!Ten_lop = ten_lop
                    Next
                    Dim xtraRpt = New rptBRARATOR_LichThiKetThucHocPhan(tblThiChinh)

                    Dim [option] = New XlsxExportOptionsEx()
                    Dim mStream = New MemoryStream()
                    xtraRpt.ExportToXlsx(mStream, [option])
                    ' Export leaves the stream at its end, so it is rewound before loading;
                    ' otherwise the scratch workbook would read no data.
                    mStream.Position = 0
                    temp_Book.LoadFromStream(mStream)
                    Dim workSheet As Worksheet = temp_Book.Worksheets(0)
                    ' By this point Ten_lop already holds the joined class list. The sheet is
                    ' named from that list plus the room number, or from room number and subject
                    ' when the room returned no candidates, cut to a valid name no other sheet has.
                    workSheet.Name = TenSheetHopLe(IIf(tblThiChinh.Rows.Count > 0, tblThiChinh.Rows(0).Item("Ten_lop") & "-" & rowPhong("So_phong"), rowPhong("So_phong") & "-" & rowPhong("Ten_mon")), xlsBook)

                    ' The sheet is copied into the final workbook before the next room's load
                    ' overwrites the scratch workbook.
                    xlsBook.Worksheets.AddCopy(workSheet)
                    mStream.Close()
                Next
                SplashScreenManager.CloseForm(False)
                Dim SaveFile_Dialog As New SaveFileDialog
                SaveFile_Dialog.Filter = "Excel Files (*.xlsx*)|*.xlsx"
                SaveFile_Dialog.FileName = "Danh sách dự thi theo phòng thi"
                ' If the dialog is cancelled, nothing is saved. After a save, the file is opened
                ' with the application the system associates with .xlsx.
                If SaveFile_Dialog.ShowDialog = DialogResult.OK Then
                    xlsBook.SaveToFile(SaveFile_Dialog.FileName, ExcelVersion.Version2013)
                    Process.Start(SaveFile_Dialog.FileName)
                End If
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closes the wait form if an export or query throws midway; on success it was already
            ' closed before the save dialog.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
