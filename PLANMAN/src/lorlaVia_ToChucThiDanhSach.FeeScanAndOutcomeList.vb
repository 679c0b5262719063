' Two toolbar handlers of the exam-organisation form work on the subjects ticked in grvDanhSach.
' The first scans fee receipts for each selected exam and rewrites every listed student's
' Ghi_chu_thi, adding or removing the "NLP" marker and writing each change to the database at
' once. The second exports one report per exam room to xlsx and loads it with Spire.Xls. It then
' copies each sheet into a single workbook, which the user saves and opens. Both show the shared
' wait form while they run and close it again in Finally.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraSplashScreen.SplashScreenManager
Imports ESSConnect
Imports Spire.Xls
Imports System.IO

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    Private Sub btnQuetGhiChuThi_LePhi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetGhiChuThi_LePhi.ItemClick
        Try
            Dim dtMonHoc As DataTable = GetChonGirdView(grvDanhSach)
            If dtMonHoc.Rows.Count = 0 Then
                Thongbao("Chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận quét thông lệ phí để lấy ghi chú thi. Ghi chú có thể đè vào dữ liệu ghi chú đang có. Xác nhận tiếp tục ??", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            ' A cancelled InputBox returns an empty string, which fails IsDate, so the scan stops
            ' before any update is made.
            Dim dNgayLenDL = InputBox("Nhập ngày cần lấy thông tin học phí", "Nhập", DateTime.Now.ToShortDateString(), -1, -1)
            If Not IsDate(dNgayLenDL) Then
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            ' The round number defaults to 1 and is read from the selected round only when luDot
            ' holds a numeric value. It decides below whether a paying student keeps the rest of
            ' their note.
            Dim lanThi = 1
            If IsNumeric(luDot.EditValue) Then
                lanThi = luDot.GetSelectedDataRow()("Lan_thi")
            End If
            For i As Integer = 0 To dtMonHoc.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormCaption("Môn " & i + 1 & "/" & dtMonHoc.Rows.Count)
                Dim rowThi As DataRow = dtMonHoc.Rows(i)
                Dim dtDotLePhi = Connect.SelectTable($"SELECT * FROM dbo.STU_DanhSachKhongThi WHERE Ly_do_hoc_phi <> '' AND Hoc_ky = {luHocKy.EditValue} AND Nam_hoc = '{luNamHoc.Text.Replace("'", "''")}' 
And ID_mon = {rowThi("ID_mon")} And ID_sv IN 
(
    SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_thi = {rowThi("ID_thi")} 
)", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dtGhiChu As DataTable
                ' When the entered date equals today, receipts are not limited by Ngay_thu. Any
                ' other date keeps only receipts collected on or before it, compared as a
                ' yyyy-MM-dd string.
                If dNgayLenDL = Date.Now.Date Then
                    ' A receipt counts only if it is a collection (Thu_chi=1) that is not
                    ' cancelled, for a fee type flagged as retake or improvement. It must match
                    ' the subject on either ID_mon or ID_mon_tc and belong to a student in this
                    ' exam.
                    dtGhiChu = Connect.SelectTable("select a.ID_sv,a.ID_bien_lai,a.Hoc_ky,a.Nam_hoc,b.ID_mon_tc ID_mon,b.So_tien from ACC_BienLaiThu a inner join ACC_BienLaiThuChiTiet b ON a.ID_bien_lai=b.ID_bien_lai inner join dmLoaiThuChi c ON b.ID_thu_chi=c.ID_thu_chi where Hoc_ky=" & luHocKy.EditValue & " and Nam_hoc='" & luNamHoc.Text.Replace("'", "''") & "' and (c.Thi_lai=1 or c.Thi_cai_thien=1) and a.Thu_chi=1 and Huy_phieu=0 and (b.ID_mon=" & rowThi("ID_mon").ToString & " or b.ID_mon_tc= " & rowThi("ID_mon").ToString & ") and a.ID_sv IN (Select ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_thi = " & rowThi("ID_thi").ToString & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Else
                    Try
                        dtGhiChu = Connect.SelectTable("select a.ID_sv,a.ID_bien_lai,a.Hoc_ky,a.Nam_hoc,b.ID_mon_tc ID_mon,b.So_tien from ACC_BienLaiThu a inner join ACC_BienLaiThuChiTiet b ON a.ID_bien_lai=b.ID_bien_lai inner join dmLoaiThuChi c ON b.ID_thu_chi=c.ID_thu_chi where a.Ngay_thu <='" & CDate(dNgayLenDL).ToString("yyyy-MM-dd") & "' and Hoc_ky=" & luHocKy.EditValue & " and Nam_hoc='" & luNamHoc.Text.Replace("'", "''") & "' and a.Thu_chi=1 and (c.Thi_lai=1 or c.Thi_cai_thien=1) and Huy_phieu=0 and (b.ID_mon=" & rowThi("ID_mon").ToString & " or b.ID_mon_tc= " & rowThi("ID_mon").ToString & ") and a.ID_sv IN (Select ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_thi = " & rowThi("ID_thi").ToString & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    Catch ex As Exception
                        ' The rethrown error reaches the outer Catch, which shows the message and
                        ' skips all remaining subjects. Updates already executed for earlier
                        ' students stay in place.
                        Throw
                    End Try
                End If

                '' lấy dữ liệu thi
                Dim dtThi = Connect.SelectTable("SELECT Distinct ID_ds_thi, ID_sv, Ghi_chu_thi FROM MARK_TochucThiChiTiet_TC WHERE ID_loai_doi_tuong_thi>=1 and ID_thi = " & rowThi("ID_thi"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim ln As String = ""
                ' Only rows with ID_loai_doi_tuong_thi of 1 or more are loaded, so other students'
                ' notes are left untouched.
                For j As Integer = 0 To dtThi.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Sinh viên " & j + 1 & "/" & dtThi.Rows.Count)
                    ln = ""
                    Dim rowDTThi As DataRow = dtThi.Rows(j)
                    ' Any receipt row for the student counts as paid, whatever its amount.
                    Dim drCongNo = dtGhiChu.Select("ID_sv = '" & rowDTThi("ID_sv") & "'")
                    If drCongNo.Length = 0 Then
                        '' không có phiếu thu lệ phí => ghi chú NLP
                        Dim drNLP = dtThi.Select("ID_sv = '" & rowDTThi("ID_sv") & "'")
                        If drNLP.Length > 0 Then
                            ' Every "NLP" is first removed and one marker is appended, so a rescan
                            ' does not repeat it. An empty note becomes " NLP", and "Vắng NLP"
                            ' becomes "Vắng  NLP". The note comes from the student's first row in
                            ' dtThi, which may differ from the row being updated.
                            ln = drNLP(0)("Ghi_chu_thi").ToString.Replace("NLP", "") & " NLP"
                        Else
                            ln = "NLP"
                        End If
                        If ln <> "" Then
                            ' The note is written as an N'' literal so Vietnamese text survives,
                            ' with single quotes doubled. Each update targets one ID_ds_thi row.
                            Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & ln.Replace("'", "''") & "' WHERE ID_ds_thi =" & rowDTThi("ID_ds_thi"))
                        End If
                    Else
                        Dim drArr = dtThi.Select("ID_sv = '" & rowDTThi("ID_sv") & "'")
                        ' For a paying student in round 1, the trimmed note is kept without "NLP",
                        ' so "Vắng NLP" becomes "Vắng ". In later rounds, or when the note is
                        ' empty, ln stays "" and the note is cleared.
                        If drArr.Length > 0 And lanThi = 1 Then
                            If Not drArr(0)("Ghi_chu_thi").ToString = "" Then ln = drArr(0)("Ghi_chu_thi").ToString.Trim.Replace("NLP", "")
                        End If
                        Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'" & ln.Replace("'", "''") & "' WHERE ID_ds_thi =" & rowDTThi("ID_ds_thi"))
                    End If
                Next
            Next
            ' The wait form is closed before the message box so it does not cover it. Finally
            ' closes it again on the error path.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnInDanhSachKetThucHocPhanCDR_PELRINO_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachKetThucHocPhanCDR_PELRINO.ItemClick
        Try
            ' In design mode the report designer opens with no data, and nothing is queried.
            If gAllowDesign Then
                DesignXtraReport(New rptDanhSachDuThiKetThucHocPhanCDR_PELRINO(Nothing))
                Exit Sub
            End If

            Dim dtMonThi = GetChonGirdView(grvDanhSach)
            If dtMonThi.Rows.Count > 0 Then
                ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                '' Lấy câu lệnh get phong
                Dim strPhong As String = ""
                ' The room selection in grvDanhSachPhong applies only when exactly one subject is
                ' chosen. With several subjects, or no rooms ticked, strPhong stays empty and
                ' every room of the selected exams is printed.
                If dtMonThi.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    strPhong = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If
                '' Lay danh sach do lien quan
                Dim dtPhong = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi, d.Ten_mon, c.So_phong FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
dmPhongHoc c ON b.ID_phong = c.ID_phong JOIN 
dmMonHoc d ON a.ID_mon = d.ID_mon
WHERE a.ID_thi IN (" & GetTableList(dtMonThi, "ID_thi") & ") " & IIf(strPhong <> "", " AND b.ID_phong_thi IN (" & strPhong & ")", "") & "
" & "ORDER BY a.Ngay_thi, b.Ngay_thi", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' This default covers an IndexOf result of -1. CONVERT(INT) sorts numerically, so
                ' "9" comes before "10".
                Dim strOrderBy As String = " CONVERT(INT,c.So_bao_danh)"
                Select Case Me.cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0
                        strOrderBy = " CONVERT(INT,c.So_bao_danh)" '' theo số báo danh
                    Case 1
                        strOrderBy = " d.Ma_sv" '' theo ma sinh viên
                    Case 2
                        strOrderBy = " l.Ten_lop, Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten " '' theo lớp và tên sinh viên
                    Case 3
                        strOrderBy = " Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten" '' theo tên sinh viên
                End Select

                '' Khởi tạo 1 workbook
                Dim workbookMain As New Workbook
                ' Clearing the default sheets leaves the saved workbook with only the room sheets
                ' added in the loop.
                workbookMain.Version = ExcelVersion.Version2010
                workbookMain.Worksheets.Clear()

                '' duyệt qua từng phòng và in ra
                Dim workbook As New Workbook
                For Each iRow As DataRow In dtPhong.Rows
                    Dim lngIDMon As Integer = iRow("ID_mon")

                    ' The query adds a "Nợ: " note when the student's outstanding fee is positive,
                    ' formatted with N0. A missing invigilator prints as a dotted line. With the
                    ' toggle on, students with any Ghi_chu_thi are dropped, and NULL counts as
                    ' empty.
                    Dim dtData = Connect.SelectTable($"SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, e.Ten_mon, a.Lan_thi, a.Dot_thi, CONCAT(f.So_phong, '/' , b.Ten_phong) So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.So_phach, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh, 
ISNULL(ltc.So_tin_chi,0) AS So_tin_chi, l.Ten_lop, ns.Ten_tinh, dt.Dan_toc, gt.Gioi_tinh, 
IIF(ISNULL(gv1.Ho_ten,'') = '',N'Cán bộ coi thi 1.............', CONCAT(N'Cán bộ coi thi 1: ', gv1.Ho_ten)) AS Giao_vien1, 
IIF(ISNULL(gv2.Ho_ten,'') = '',N'Cán bộ coi thi 2.............', CONCAT(N'Cán bộ coi thi 2: ', gv2.Ho_ten)) AS Giao_vien2, 
i.Ten_ca AS Ca_thi, ISNULL(ltc.ID_lop_tc,0) AS ID_lop_tc,ISNULL(ltc.Ten_lop_hp,'') AS Ten_lop_hp, IIF(isnull(hp.Thieu_thua,0) >0, CONCAT(N'Nợ: ',FORMAT(hp.Thieu_thua, 'N0')),'') AS Ghi_chu_hp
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
( 
SELECT n.ID_sv, k.Ky_dang_ky, k.ID_mon, k.So_tin_chi, m.ID_lop_tc, m.Ten_lop_hp FROM 
PLAN_MonTinChi_TC k JOIN 
PLAN_LopTinChi_TC m ON k.ID_mon_tc = m.ID_mon_tc LEFT JOIN 
STU_DanhSachLopTinChi n ON m.ID_lop_tc = n.ID_lop_tc 
) ltc ON ltc.Ky_dang_ky = a.Ky_dang_ky And a.ID_mon = ltc.ID_mon And c.ID_sv = ltc.ID_sv LEFT JOIN 
ACC_TongHopCongNoHocPhi hp ON c.ID_sv = hp.ID_sv LEFT JOIN 
{getDatabaseNameCategory(gMa_truong)}.dbo.dmTinh ns ON d.ID_tinh_ns = ns.ID_tinh LEFT JOIN 
{getDatabaseNameCategory(gMa_truong)}.dbo.dmDanToc dt ON d.ID_dan_toc = dt.ID_dan_toc LEFT JOIN 
{getDatabaseNameCategory(gMa_truong)}.dbo.dmGioiTinh gt ON d.ID_gioi_tinh = gt.ID_gioi_tinh 
WHERE b.ID_phong_thi = {iRow("ID_phong_thi")}{IIf(tgInLocBoSinhVienGhiChuThi.Checked, " AND ISNULL(c.Ghi_chu_thi,'') = ''", "")}
ORDER BY {strOrderBy}", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' The distinct projection collapses rows that differ only in columns left out
                    ' of the list. For example, a student joined to several credit-class rows
                    ' prints once.
                    Dim dt As DataTable = dtData.DefaultView.ToTable(True, New String() {"Ten_mon", "Ngay_thi", "So_tin_chi", "Gio_thi", "So_phong", "Dot_thi", "So_bao_danh", "Ma_sv", "Ho_dem", "Ten", "Gioi_tinh", "Dan_toc", "Ten_tinh", "Ngay_sinh", "Ghi_chu_hp", "Giao_vien1", "Giao_vien2"})
                    dt.Columns.Add("Ten_lop_hp")
                    '' lấy danh sách lớp học phần của phòng thi
                    Dim dtLopHP As DataTable = dtData.DefaultView.ToTable(True, New String() {"ID_lop_tc", "Ten_lop_hp"})
                    Dim strLopHP As String = GetTableList(dtLopHP, "Ten_lop_hp")
                    ' The room's class-section names are shown only when at most two real sections
                    ' (ID_lop_tc > 0) are present. With three or more sections the field is left
                    ' blank for every row.
                    If dtLopHP.Select("ID_lop_tc > 0").Length > 2 Then strLopHP = ""
                    For Each rowDt As DataRow In dt.Rows
                        rowDt("Ten_lop_hp") = strLopHP
                    Next
                    AddTieuDe(dt, "")
                    ' The term number is shown in Roman numerals in the title, so term 2 appears
                    ' as II.
                    AddTieuDe(dt, "Tieu_de1", String.Format("DANH SÁCH THI HỌC KỲ {0} NĂM HỌC {1}", ConvertToRoman(luHocKy.EditValue), luNamHoc.Text))
                    Dim siReport = New rptDanhSachDuThiKetThucHocPhanCDR_PELRINO(dt)

                    Dim optionsExcel As New XlsxExportOptionsEx()
                    Dim rpStream As New MemoryStream
                    siReport.ExportToXlsx(rpStream, optionsExcel)
                    ' The stream is rewound after export. Otherwise LoadFromStream would start
                    ' reading at its end.
                    rpStream.Position = 0
                    workbook.LoadFromStream(rpStream)
                    Dim worksheet As Worksheet = workbook.Worksheets()(0)
                    ' The sheet is named from the room number and subject name through
                    ' TenSheetHopLe, which also receives workbookMain.
                    worksheet.Name = TenSheetHopLe(iRow("So_phong") & "-" & iRow("Ten_mon"), workbookMain)
                    ' AddCopy puts a copy into workbookMain, so reloading the scratch workbook for
                    ' the next room leaves earlier sheets intact.
                    workbookMain.Worksheets.AddCopy(worksheet)
                    rpStream.Close()
                Next
                ' The wait form is closed before the save dialog so the dialog can take focus.
                CloseForm(False)

                Dim fileDialog As SaveFileDialog = New SaveFileDialog
                fileDialog.Filter = "Excel Files (*.xlsx*)|*.xlsx"
                fileDialog.FileName = "Danh sách dự thi theo phòng thi"
                If fileDialog.ShowDialog() = DialogResult.OK Then
                    workbookMain.SaveToFile(fileDialog.FileName, ExcelVersion.Version2010)
                    ' The saved file is opened with the default program for .xlsx files. Nothing
                    ' is saved or opened if the dialog is cancelled.
                    System.Diagnostics.Process.Start(fileDialog.FileName)
                End If
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Finally closes the wait form on every path, including errors raised during export or
            ' save.
            CloseForm(False)
        End Try
    End Sub
End Class
