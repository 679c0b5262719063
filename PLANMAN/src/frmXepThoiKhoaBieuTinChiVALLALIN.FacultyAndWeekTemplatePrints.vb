' Builds two timetable outputs for a chosen registration term from the credit-class sessions in
' the database. Both handlers read the filters from the form's controls and load the sessions,
' giving each session one row for every administrative class listed in its comma-separated
' ID_lops. They then load the term's week plan and fill an in-memory DataTable cell by cell with
' DataTable.Select over those sessions. The first handler makes one grid per cohort, with rows of
' week, weekday and two-period slot and one column per class, and prints it as an XtraReport. The
' second makes a week-by-day sheet per class, exports each report to XLSX in memory and collects
' the sheets into one Spire.Xls workbook that the user saves. A wait form covers the data work,
' and each Finally block closes it, including after an early Exit Sub inside the Try.
Imports ESSConnect
Imports ESSConnect.Connect
Imports ESS.Data.Objects
Imports ESS.Business
Imports TorvoLor
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraSplashScreen
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports System.Linq

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints one cohort's timetable, with every class of the chosen programme and cohort side by
    ''' side and one row per two-period slot of each week.
    ''' </summary>
    Private Sub btnInTKBTheoKhoa_OBSADEX_Click(sender As Object, e As EventArgs) Handles btnInTKBTheoKhoa_OBSADEX.Click
        Try
            ' Chọn đợt học
            Dim mID_hv_dot As Integer = 0
            Dim mID_he As Integer = 0
            Dim mID_khoa_hoc As Integer = 0
            ' An EditValue of 0 means no term is chosen. All three checks run before the wait form
            ' appears, so a missing filter stops the handler at once.
            If luDot.EditValue = 0 Then
                Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            mID_hv_dot = luDot.EditValue
            If cmbHe.Text = "" Then
                Thongbao("Chưa chọn hệ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            mID_he = cmbHe.SelectedValue
            If (cmbKhoaHoc.Text = "") Then
                Thongbao("Chưa chọn khoa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            mID_khoa_hoc = cmbKhoaHoc.SelectedValue
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' STRING_SPLIT turns an ID_lops value such as "12,15" into two rows, so the same
            ' session appears in the columns of classes 12 and 15. Su_kien is the subject name,
            ' followed by the room in parentheses when a room is set.
            Dim dtLopTinChi As DataTable = SelectTable($"SELECT a.ID_lop_tc, l.ID_lop, a.ID_lops, e.Tu_tuan, e.Den_tuan, e.Thu, e.Tiet, e.So_tiet, 
d.Ten_mon, p.So_phong, CONCAT(d.Ten_mon, IIF(p.So_phong is null,'',CONCAT(' (',p.So_phong,')'))) AS Su_kien 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc JOIN 
dmMonHoc d ON b.ID_mon = d.ID_mon JOIN 
PLAN_SukiensTinChi_TC e ON a.ID_lop_tc = e.ID_lop_tc 
CROSS APPLY STRING_SPLIT(a.ID_lops, ',') AS SplitID 
INNER JOIN STU_Lop l ON SplitID.value = l.ID_lop 
LEFT JOIN dmPhongHoc p ON a.ID_phong = p.ID_phong 
WHERE e.Thu >= 0 AND e.Tiet >= 0 AND b.Ky_dang_ky = {mID_hv_dot} AND l.ID_he = {mID_he} AND l.Khoa_hoc = " & mID_khoa_hoc, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Leaving here still runs the Finally block, which closes the wait form.
            If dtLopTinChi.Rows.Count = 0 Then
                Thongbao("Không có lịch học được tìm thấy", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Every class of the programme and cohort becomes a column, including classes with no
            ' sessions. Column order follows the row order of this query.
            Dim dtLops As DataTable = SelectTable("SELECT * FROM STU_Lop l WHERE l.ID_he = " & mID_he & " AND l.Khoa_hoc = " & mID_khoa_hoc, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim minTuan As Integer = getMinFilter(dtLopTinChi, "Tu_tuan")
            Dim maxTuan As Integer = getMaxFilter(dtLopTinChi, "Den_tuan")
            'Lấy toàn bộ tuần
            Dim dtTuan As DataTable = SelectTable($"SELECT a.* from PLAN_KeHoachTuan a JOIN 
PLAN_KeHoachNam b ON a.ID_kh = b.ID_kh JOIN 
PLAN_HocKyDangKy_TC c ON b.Nam_hoc = c.Nam_hoc AND a.Tuan_thu BETWEEN c.Tu_tuan AND c.Den_tuan 
WHERE c.Ky_dang_ky = {mID_hv_dot}
ORDER BY a.Tuan_thu", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            'Tạo bảng thể hiện thời khóa biểu theo lớp
            Dim dtHienThi As New DataTable
            ' The four label columns come first. Each class column is named "L." plus its ID_lop,
            ' and the same key is used below to write each cell.
            dtHienThi.Columns.Add("Tuan")
            dtHienThi.Columns.Add("Thu")
            dtHienThi.Columns.Add("Buoi")
            dtHienThi.Columns.Add("Tiet")
            For Each dr As DataRow In dtLops.Rows
                dtHienThi.Columns.Add("L." & dr("ID_lop"))
            Next
            ' Each week adds 5 days × 2 sessions × 2 slots = 20 rows, so a term with 18 weeks
            ' produces 360 rows.
            For Each drTuan As DataRow In dtTuan.Rows
                ' t matches the stored Thu value, and the displayed day is t + 2. So t = 0 shows
                ' as 2 and t = 4 shows as 6, which gives five days.
                For t As Integer = 0 To 4
                    For b As Integer = 0 To 1
                        For buoi_id As Integer = 0 To 1
                            Dim tu_tiet As Integer = 0
                            Dim den_tiet As Integer = 0
                            Dim drHT As DataRow = dtHienThi.NewRow
                            ' The week label holds the week number, then a line break, then the
                            ' week's date span formatted as dd/MM.
                            drHT("Tuan") = "Tuần " & drTuan("Tuan_thu") & vbCrLf & String.Format("({0}-{1})", CDate(drTuan("Tu_ngay").ToString).ToString("dd/MM"), CDate(drTuan("Den_ngay").ToString).ToString("dd/MM"))
                            drHT("Thu") = t + 2
                            ' b picks morning or afternoon and buoi_id picks the first or second
                            ' half, giving the slots 1-2, 3-4, 5-6 and 7-8.
                            If b = 0 Then
                                drHT("Buoi") = "Sáng"
                                If buoi_id = 0 Then
                                    tu_tiet = 1
                                    den_tiet = 2
                                Else
                                    tu_tiet = 3
                                    den_tiet = 4
                                End If
                            Else
                                drHT("Buoi") = "Chiều"
                                If buoi_id = 0 Then
                                    tu_tiet = 5
                                    den_tiet = 6
                                Else
                                    tu_tiet = 7
                                    den_tiet = 8
                                End If
                            End If
                            drHT("Tiet") = tu_tiet & "-" & den_tiet
                            For Each drLop As DataRow In dtLops.Rows
                                ' A session is matched when it falls in this week for this class
                                ' and day, and when tu_tiet <= Tiet + So_tiet and den_tiet - 1 >=
                                ' Tiet. Example: a session with Tiet = 2 and So_tiet = 3 has Tiet
                                ' + So_tiet = 5. It matches slot 3-4 (3 <= 5, 3 >= 2) and slot 5-6
                                ' (5 <= 5, 5 >= 2), but not slot 7-8 (7 > 5).
                                Dim drNew() As DataRow = dtLopTinChi.Select($"ID_lop = {drLop("ID_lop")} AND Tu_tuan <= {drTuan("Tuan_thu")} AND {drTuan("Tuan_thu")} <= Den_tuan AND Thu = {t} AND {tu_tiet} <= (Tiet + So_tiet) AND {den_tiet - 1} >= Tiet")
                                ' A session that spans several slots is matched in each of them,
                                ' so it repeats in consecutive rows of the column.
                                drHT("L." & drLop("ID_lop")) = GetRowList(drNew, "Su_kien")
                            Next
                            dtHienThi.Rows.Add(drHT)
                        Next
                    Next
                Next
            Next
            ' The headings are added only after all data rows are filled. Their text comes from
            ' the term, year, cohort and programme currently shown on the form.
            AddTieuDe(dtHienThi, "")
            AddTieuDe(dtHienThi, "Tieu_de1", $"LỊCH HỌC KỲ {cmbHocKy.Text} NĂM HỌC " + cmbNamHoc.Text)
            AddTieuDe(dtHienThi, "Tieu_de2", $"KHÓA {mID_khoa_hoc} HỆ " + cmbHe.Text.ToUpper)

            ' The report receives dtLops as well as the grid, so it can set up the class columns.
            Dim rpt As New rptOBSADEX_LichHocTheoKhoa(dtHienThi, dtLops)
            PrintXtraReport(rpt)
        Catch ex As Exception
            ' Any failure while querying or building the report is shown to the user as a message
            ' and is not rethrown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Exports a week-by-day timetable for each selected administrative class. Each class gets its
    ''' own worksheet in a single XLSX file.
    ''' </summary>
    Private Sub btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX_Click(sender As Object, e As EventArgs) Handles btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX.Click
        Try
            'Chọn điều kiện
            Dim mID_hv_dot As Integer = 0
            Dim mID_he As Integer = 0
            Dim mID_khoa As Integer = 0
            Dim mID_khoa_hoc As Integer = 0
            Dim mID_chuyen_nganh As Integer = 0
            ' Only the term is required here. Each other filter stays 0 when its combo is empty,
            ' and a value of 0 adds no condition.
            If luDot.EditValue = 0 Then
                Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            mID_hv_dot = luDot.EditValue
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            If cmbHe.Text <> "" Then mID_he = cmbHe.SelectedValue
            If cmbKhoa.Text <> "" Then mID_khoa = cmbKhoa.SelectedValue
            If (cmbKhoaHoc.Text <> "") Then mID_khoa_hoc = cmbKhoaHoc.SelectedValue
            If cmbChuyenNganh.Text <> "" Then mID_chuyen_nganh = cmbChuyenNganh.SelectedValue

            ' "WHERE 1=1" lets every optional filter below append its own " AND ...". Ten_co_so is
            ' joined in for the sheet heading.
            Dim sql As String = "SELECT l.*, b.Ten_co_so FROM STU_Lop l LEFT JOIN dmCoSoDaoTao b ON l.ID_co_so_dt = b.ID_co_so WHERE 1=1 "
            If mID_he > 0 Then sql &= " AND l.ID_he = " & mID_he
            If mID_khoa > 0 Then sql &= " AND l.ID_khoa = " & mID_khoa
            If mID_khoa_hoc > 0 Then sql &= " AND l.Khoa_hoc = " & mID_khoa_hoc
            If mID_chuyen_nganh > 0 Then sql &= " AND l.ID_chuyen_nganh = " & mID_chuyen_nganh
            ' mID_lops is a form-level comma-separated list of class IDs. When it is "-1" or
            ' empty, the class set comes from the combos alone.
            If (mID_lops <> "-1" And Not String.IsNullOrEmpty(mID_lops)) Then
                sql &= $" AND l.ID_lop IN ({mID_lops})"
            End If
            Dim dtLops As DataTable = SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dtLops.Rows.Count = 0 Then
                Thongbao("Không có lớp hành chính nào được tìm thấy./.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' The IDs of the found classes limit the session query below. The list is never empty,
            ' because the check above exits when no class is found.
            Dim sID_lops As String = GetTableList(dtLops, "ID_lop")

            'Lấy toàn bộ sự kiện của thời khóa biểu
            Dim dtLopTinChi As DataTable = SelectTable("SELECT a.ID_lop_tc, l.ID_lop, a.ID_lops, e.Tu_tuan, e.Den_tuan, e.Tu_ngay, e.Den_ngay, e.Thu, e.Tiet, e.So_tiet, 
d.Ky_hieu, d.Ten_mon, p.So_phong, CONCAT(d.Ten_mon, IIF(p.So_phong is null,'',CONCAT(' (',p.So_phong,')'))) AS Su_kien 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc JOIN 
dmMonHoc d ON b.ID_mon = d.ID_mon JOIN 
PLAN_SukiensTinChi_TC e ON a.ID_lop_tc = e.ID_lop_tc 
CROSS APPLY dbo.SplitString(a.ID_lops, ',') AS SplitID 
INNER JOIN STU_Lop l ON SplitID.ID_ = l.ID_lop 
LEFT JOIN dmPhongHoc p ON a.ID_phong = p.ID_phong 
WHERE e.Thu >= 0 AND e.Tiet >= 0 AND b.Ky_dang_ky = " & mID_hv_dot & $" AND l.ID_lop IN ({sID_lops})", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If (dtLopTinChi.Rows.Count = 0) Then
                Thongbao("Không có lịch học được tìm thấy", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The earliest session start and the latest session end feed the "applies from ... to"
            ' heading, which every sheet shares.
            Dim tu_ngay As Date = getMinFilter(dtLopTinChi, "Tu_ngay")
            Dim den_ngay As Date = getMaxFilter(dtLopTinChi, "Den_ngay")

            ' Only weeks from the earliest Tu_tuan to the latest Den_tuan get a row, so the term's
            ' outer weeks with no sessions are dropped.
            Dim minTuan As Integer = getMinFilter(dtLopTinChi, "Tu_tuan")
            Dim maxTuan As Integer = getMaxFilter(dtLopTinChi, "Den_tuan")
            'Lấy toàn bộ tuần
            Dim dtTuan As DataTable = SelectTable("SELECT a.* from PLAN_KeHoachTuan a JOIN 
PLAN_KeHoachNam b ON a.ID_kh = b.ID_kh JOIN 
PLAN_HocKyDangKy_TC c ON b.Nam_hoc = c.Nam_hoc AND a.Tuan_thu BETWEEN c.Tu_tuan AND c.Den_tuan 
" & $"WHERE c.Ky_dang_ky = {mID_hv_dot} AND a.Tuan_thu BETWEEN {minTuan} AND {maxTuan} " & "
ORDER BY a.Tuan_thu", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            'lặp danh sách lớp hành chính
            Dim wb As New Spire.Xls.Workbook
            wb.Version = Spire.Xls.ExcelVersion.Version2010
            ' Clearing the new workbook's default sheets means the saved file holds only the class
            ' sheets added below.
            wb.Worksheets.Clear()

            ' The same wbCopy is reused for every class. Each LoadFromStream loads the latest
            ' export, and only its first sheet is copied out.
            Dim wbCopy As New Spire.Xls.Workbook
            For Each drLop As DataRow In dtLops.Rows
                Dim dtHienThi As New DataTable
                dtHienThi.Columns.Add("ID_kh_tuan")
                dtHienThi.Columns.Add("Tuan_thu")
                dtHienThi.Columns.Add("Tu_ngay")
                dtHienThi.Columns.Add("Den_ngay")
                dtHienThi.Columns.Add("Thoi_gian")

                ' S columns hold the morning and C columns the afternoon, for Thu values 0 to 5,
                ' which gives six days.
                For t As Integer = 0 To 5
                    dtHienThi.Columns.Add("S" & t)
                    dtHienThi.Columns.Add("C" & t)
                Next

                ' One row per week, with the raw dates kept next to the formatted dd/MM span.
                For Each drTuan As DataRow In dtTuan.Rows
                    Dim drHT As DataRow = dtHienThi.NewRow
                    drHT("ID_kh_tuan") = drTuan("ID_kh_tuan")
                    drHT("Tuan_thu") = drTuan("Tuan_thu")
                    drHT("Tu_ngay") = drTuan("Tu_ngay")
                    drHT("Den_ngay") = drTuan("Den_ngay")
                    drHT("Thoi_gian") = CDate(drTuan("Tu_ngay").ToString).ToString("dd/MM") & " đến " & CDate(drTuan("Den_ngay").ToString).ToString("dd/MM")
                    For t As Integer = 0 To 5
                        For b As Integer = 0 To 1
                            If b = 0 Then
                                ' The morning cell takes sessions with 0 <= Tiet + So_tiet and
                                ' Tiet <= 4. Since the query keeps only Tiet >= 0, the first test
                                ' passes whenever So_tiet is non-negative. Example: Tiet = 5 and
                                ' So_tiet = 1 fails here because 4 < 5.
                                Dim drNew() As DataRow = dtLopTinChi.Select($"ID_lop = {drLop("ID_lop")} AND Tu_tuan <= {drTuan("Tuan_thu")} AND {drTuan("Tuan_thu")} <= Den_tuan AND Thu = {t} AND {0} <= (Tiet + So_tiet) AND {4} >= Tiet")
                                drHT("S" & t) = GetRowList(drNew, "Ky_hieu")
                            Else
                                ' The afternoon cell takes sessions with Tiet + So_tiet >= 6 and
                                ' Tiet <= 9. Example: Tiet = 5 and So_tiet = 1 gives 6, so it
                                ' matches. A session with Tiet = 4 and So_tiet = 2 passes both
                                ' tests and shows in both cells.
                                Dim drNew() As DataRow = dtLopTinChi.Select($"ID_lop = {drLop("ID_lop")} AND Tu_tuan <= {drTuan("Tuan_thu")} AND {drTuan("Tuan_thu")} <= Den_tuan AND Thu = {t} AND {6} <= (Tiet + So_tiet) AND {9} >= Tiet")
                                drHT("C" & t) = GetRowList(drNew, "Ky_hieu")
                            End If
                        Next
                    Next
                    dtHienThi.Rows.Add(drHT)
                Next
                AddTieuDe(dtHienThi, "")
                AddTieuDe(dtHienThi, "Tieu_de1", "THỜI KHÓA BIỂU")
                ' The campus name is added in parentheses only when Ten_co_so is non-empty.
                AddTieuDe(dtHienThi, "Tieu_de2", $"LỚP {drLop("Ten_lop").ToString.ToUpper} {IIf(String.IsNullOrEmpty(drLop("Ten_co_so").ToString), "", String.Format("({0})", drLop("Ten_co_so").ToString.ToUpper))}")
                AddTieuDe(dtHienThi, "Tieu_de3", $"Áp dụng từ ngày {tu_ngay.ToString("dd/MM/yyyy")} đến ngày {den_ngay.ToString("dd/MM/yyyy")}")

                Dim rpt As New rptDORRINOR_LichHocLopHanhChinhTheoNgay(dtHienThi)
                Dim options As New DevExpress.XtraPrinting.XlsxExportOptionsEx
                Dim memoryStream As New System.IO.MemoryStream()
                ' The report is rendered to XLSX in memory, so no temporary file is written for
                ' each class.
                rpt.ExportToXlsx(memoryStream, options)
                wbCopy.LoadFromStream(memoryStream)
                Dim ws As Spire.Xls.Worksheet = wbCopy.Worksheets(0)
                ' The sheet name comes from Ten_lop, adjusted to a valid, unique Excel sheet
                ' name. Excel requires at most 31 characters and forbids some symbols.
                ws.Name = TenSheetHopLe(drLop("Ten_lop").ToString, wb)
                'Copy worksheet
                wb.Worksheets.AddCopy(ws)
                ' The stream is closed only after its sheet has been copied into wb.
                memoryStream.Close()
            Next
            ' The wait form is closed before the save dialog opens. The Finally block calls
            ' CloseForm again on every path.
            SplashScreenManager.CloseForm(False)
            Dim saveFileDialog As New SaveFileDialog
            saveFileDialog.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            saveFileDialog.FileName = "Thời khóa biểu theo lớp- tuần thứ"

            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' The file is saved in the 2010 format and then opened with whatever application
                ' the system associates with its extension.
                wb.SaveToFile(saveFileDialog.FileName, Spire.Xls.ExcelVersion.Version2010)
                Process.Start(saveFileDialog.FileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
End Class
