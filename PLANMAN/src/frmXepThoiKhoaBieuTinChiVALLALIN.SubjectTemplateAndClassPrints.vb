' Builds class-based timetable reports from credit-class schedule data. Both button handlers begin
' the same way. They require a selected period and read optional filters from cmbHe, cmbKhoa,
' cmbKhoaHoc, cmbChuyenNganh and the comma list in mID_lops. They then load the matching
' administrative classes and every schedule event of credit classes whose ID_lops names one of
' those classes. Each handler then collapses events into one row per class and subject, filling
' teachers, rooms and per-weekday session codes, and attaches title columns before passing the
' table to a report. The first writes one Excel sheet per class and saves the workbook, while the
' second shows one combined report; GetKeHoachTuanChiTiet separately spreads a date range across
' weekday columns.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports ESSConnect.Connect
Imports TorvoLor
Imports Spire.Xls
Imports Spire.Xls.Core
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces one worksheet per matching administrative class, each rendered from its own subject
    ''' table, and collects them into a single xlsx file chosen through a save dialog.
    ''' </summary>
    Private Sub btnInTkbTheoLopHanhChinhMauMon_DORRINOR_Click(sender As Object, e As EventArgs) Handles btnInTkbTheoLopHanhChinhMauMon_DORRINOR.Click
        Try
            Dim mID_dot As Integer = 0
            Dim mID_he As Integer = 0
            Dim mID_khoa As Integer = 0
            Dim mID_khoa_hoc As Integer = 0
            Dim mID_chuyen_nganh As Integer = 0
            'Xu ly
            If luDot.EditValue = 0 Then
                Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            mID_dot = CType(luDot.EditValue, Integer)

            ' The wait form opens only after the period check passes, and every later Exit Sub
            ' still runs the Finally block, which closes it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' A combo with empty text leaves its ID at 0, and the greater-than-zero tests below
            ' then drop that filter entirely.
            If cmbHe.Text <> "" Then mID_he = CInt(cmbHe.SelectedValue)
            If cmbKhoa.Text <> "" Then mID_khoa = CInt(cmbKhoa.SelectedValue)
            If cmbKhoaHoc.Text <> "" Then mID_khoa_hoc = CInt(cmbKhoaHoc.SelectedValue)
            If cmbChuyenNganh.Text <> "" Then mID_chuyen_nganh = CInt(cmbChuyenNganh.SelectedValue)

            ' WHERE 1=1 lets every optional condition be appended the same way, starting with AND.
            Dim mSQL_Lop As String = "SELECT l.*, b.Ten_co_so FROM STU_Lop l LEFT JOIN dmCoSoDaoTao b ON l.ID_co_so_dt = b.ID_co_so WHERE 1=1 "
            If mID_he > 0 Then mSQL_Lop += " AND l.ID_he = " & mID_he
            If mID_khoa > 0 Then mSQL_Lop += " AND l.ID_khoa = " & mID_khoa
            If mID_khoa_hoc > 0 Then mSQL_Lop += " AND l.Khoa_hoc = " & mID_khoa_hoc
            If mID_chuyen_nganh > 0 Then mSQL_Lop += " AND l.ID_chuyen_nganh = " & mID_chuyen_nganh

            ' mID_lops is a comma-separated class list where "-1" or empty means no restriction.
            ' Each entry is trimmed and parsed with CLng, so " 12, 7," becomes "12,7", and a
            ' non-numeric entry throws into the Catch instead of reaching the SQL.
            If mID_lops <> "-1" And Not String.IsNullOrEmpty(mID_lops) Then
                Dim mSafeID_lops As String = String.Join(",", mID_lops.Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) CLng(x.Trim()).ToString()))
                mSQL_Lop += $" AND l.ID_lop IN ({mSafeID_lops})"
            End If

            Dim dtLop = SelectTable(mSQL_Lop, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            'Kiem tra
            If dtLop.Rows.Count = 0 Then
                Thongbao("Không có lớp hành chính nào được tìm thấy./.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' mListID_lop goes inside IN (...) below, so it must hold the loaded class IDs as a
            ' comma-separated list.
            Dim mListID_lop As String = GetTableList(dtLop, "ID_lop")

            ' dbo.SplitString unpacks each credit class's ID_lops, so one event yields one row per
            ' administrative class it serves. The ID_lop filter then keeps only the classes loaded
            ' above, and b.Ky_dang_ky restricts subjects to the chosen period.
            Dim mSQL As String = "SELECT a.ID_lop_tc, l.ID_lop, a.ID_lops, e.Tu_tuan, e.Den_tuan, e.Tu_ngay, e.Den_ngay, e.Thu, e.Tiet, e.So_tiet, 
d.ID_mon, CONCAT(d.Ky_hieu,': ', d.Ten_mon ) Ten_mon, p.So_phong, gv.Ho_ten 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc JOIN 
dmMonHoc d ON b.ID_mon = d.ID_mon JOIN 
PLAN_SukiensTinChi_TC e ON a.ID_lop_tc = e.ID_lop_tc 
CROSS APPLY dbo.SplitString(a.ID_lops, ',') AS SplitID 
INNER JOIN STU_Lop l ON SplitID.ID_ = l.ID_lop 
LEFT JOIN dmPhongHoc p ON e.ID_phong = p.ID_phong 
LEFT JOIN PLAN_GiaoVien gv ON e.ID_cb = gv.ID_cb 
" & $"WHERE e.Thu >= 0 AND e.Tiet >= 0 AND b.Ky_dang_ky = {mID_dot} AND l.ID_lop IN ({mListID_lop})"
            Dim mDT_LichBieu As DataTable = SelectTable(mSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            'Kiem tra
            If mDT_LichBieu.Rows.Count = 0 Then
                Thongbao("Không có lịch học được tìm thấy", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            'Lay tu ngay, den ngay
            Dim mStartDate As Date
            Dim mEndDate As Date
            ' The range printed in every sheet's third title spans all loaded events, not just the
            ' events of that sheet's class.
            mStartDate = getMinFilter(mDT_LichBieu, "Tu_ngay")
            mEndDate = getMaxFilter(mDT_LichBieu, "Den_ngay")

            ' mWorkBook_Temp collects the output sheets, and its default sheets are cleared so the
            ' file holds only class sheets; mWorkBook_Model is reloaded for each class just to
            ' read the exported report.
            Dim mWorkBook_Temp = New Workbook With {.Version = ExcelVersion.Version2016}
            mWorkBook_Temp.Worksheets.Clear()

            Dim mWorkBook_Model As New Workbook

            For Each r As DataRow In dtLop.Rows
                'Lay ben hoc phan
                Dim _dtMonHoc = SelectToTable(mDT_LichBieu, "ID_lop = " & r("ID_lop"))
                Dim selected_Columns As String() = {"ID_lop", "ID_mon", "Ten_mon"}
                ' Taking distinct ID_lop, ID_mon and Ten_mon gives one row per subject of this
                ' class, however many events it has.
                Dim dtMonHoc As DataTable = _dtMonHoc.DefaultView.ToTable(True, selected_Columns)

                'Tao phan task data cho hoc phan
                dtMonHoc.Columns.Add("Ho_ten")
                dtMonHoc.Columns.Add("So_phong")
                For i = 0 To 5
                    dtMonHoc.Columns.Add("T" & i)
                Next

                'Bat dau add data vao task data
                For Each mon As DataRow In dtMonHoc.Rows
                    Dim drSub = SelectToTable(_dtMonHoc, "ID_mon = " & mon("ID_mon"))

                    ' Teacher and room text is gathered from all events of this subject for this
                    ' class.
                    mon("Ho_ten") = GetTableList(drSub, "Ho_ten")
                    mon("So_phong") = GetTableList(drSub, "So_phong")

                    For day = 0 To 5
                        Dim list As New List(Of String)

                        ' A day gets S5 when any event that day has Tiet at most 4 and C5 when one
                        ' has Tiet at most 10 and Tiet + So_tiet at least 6, joined with a comma
                        ' when both match. Tiet 0 with So_tiet 5 gives only S5 (0 + 5 < 6), and
                        ' Tiet 7 with So_tiet 5 gives only C5 (7 > 4).
                        Dim rows = drSub.Select($"Thu = {day} AND 0 <= (Tiet + So_tiet) AND 4 >= Tiet")
                        If rows.Length > 0 Then
                            list.Add("S5")
                        End If

                        rows = drSub.Select($"Thu = {day} And 6 <= (Tiet + So_tiet) And 10 >= Tiet")
                        If rows.Length > 0 Then
                            list.Add("C5")
                        End If

                        mon("T" & day) = String.Join(",", list)
                    Next
                Next

                'Khoi tao tieu de
                AddTieuDe(dtMonHoc, "")
                ' Semester, school year and the class's Nien_khoa pass through Ky2to10 and are
                ' then written as a Roman numeral; CByte throws into the Catch if cmbHocKy.Text is
                ' not a number from 0 to 255.
                AddTieuDe(dtMonHoc, "Tieu_de1", "THỜI KHÓA BIỂU HỌC KỲ " & ConvertToRoman(Ky2to10(CByte(cmbHocKy.Text), cmbNamHoc.Text, CStr(r("Nien_khoa")))))
                ' The campus name in parentheses appears only when Ten_co_so is non-empty; a class
                ' with no campus match gets DBNull from the LEFT JOIN, whose ToString is empty.
                AddTieuDe(dtMonHoc, "Tieu_de2", $"LỚP {r("Ten_lop").ToString.ToUpper} {IIf(String.IsNullOrEmpty(r("Ten_co_so").ToString), "", $"({r("Ten_co_so").ToString.ToUpper})")}")
                AddTieuDe(dtMonHoc, "Tieu_de3", $"Áp dụng từ ngày {CDate(mStartDate).ToString("dd/MM/yyyy")} đến ngày {CDate(mEndDate).ToString("dd/MM/yyyy")}")

                'Khoi tao Report
                Dim report As New rptDORRINOR_LichHocLopHanhChinhTheoTuan(dtMonHoc)
                Dim xlsxOptions As DevExpress.XtraPrinting.XlsxExportOptionsEx = New DevExpress.XtraPrinting.XlsxExportOptionsEx
                Dim memoryStream As New MemoryStream()

                'Lưu vào stream
                report.ExportToXlsx(memoryStream, xlsxOptions)
                mWorkBook_Model.LoadFromStream(memoryStream)

                Dim wstmp As Worksheet = mWorkBook_Model.Worksheets(0)
                ' Class names become sheet names, adjusted to valid names unique within the
                ' result.
                wstmp.Name = TenSheetHopLe(r("Ten_lop").ToString, mWorkBook_Temp)
                mWorkBook_Temp.Worksheets.AddCopy(wstmp)

                ' Each class gets its own stream, closed once its sheet has been copied.
                memoryStream.Close()
            Next

            ' The wait form is closed before the save dialog opens so the dialog is not hidden
            ' behind it.
            SplashScreenManager.CloseForm(False)

            Dim saveFile As New SaveFileDialog
            saveFile.Filter = $"Excel Files (*.xlsx*)|*.xlsx"
            saveFile.FileName = "Thời khóa biểu theo lớp"
            ' Cancelling discards the built workbook; on OK the file is saved as xlsx and then
            ' opened with the application associated with that file type.
            If saveFile.ShowDialog = DialogResult.OK Then
                mWorkBook_Temp.SaveToFile(saveFile.FileName, ExcelVersion.Version2016)
                Process.Start(saveFile.FileName)
            End If

        Catch ex As Exception
            ' Failures from parsing, queries, export or saving are shown as a message instead of
            ' being propagated.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one combined report for all matching classes, with one line per class and subject
    ''' carrying credit and hour figures, teachers, the teachers' faculty, rooms, date span and
    ''' weekday session codes.
    ''' </summary>
    Private Sub btnOBSATEC_ThoiKhoaBieuLop_Click(sender As Object, e As EventArgs) Handles btnOBSATEC_ThoiKhoaBieuLop.Click
        Try
            Dim mID_dot As Integer = 0
            Dim mID_he As Integer = 0
            Dim mID_khoa As Integer = 0
            Dim mID_khoa_hoc As Integer = 0
            Dim mID_chuyen_nganh As Integer = 0
            'Xu ly
            If luDot.EditValue = 0 Then
                Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            mID_dot = CType(luDot.EditValue, Integer)

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            If cmbHe.Text <> "" Then mID_he = CInt(cmbHe.SelectedValue)
            If cmbKhoa.Text <> "" Then mID_khoa = CInt(cmbKhoa.SelectedValue)
            If cmbKhoaHoc.Text <> "" Then mID_khoa_hoc = CInt(cmbKhoaHoc.SelectedValue)
            If cmbChuyenNganh.Text <> "" Then mID_chuyen_nganh = CInt(cmbChuyenNganh.SelectedValue)

            Dim mSQL_Lop As String = "SELECT l.*, b.Ten_co_so FROM STU_Lop l LEFT JOIN dmCoSoDaoTao b ON l.ID_co_so_dt = b.ID_co_so WHERE 1=1 "
            If mID_he > 0 Then mSQL_Lop += " AND l.ID_he = " & mID_he
            If mID_khoa > 0 Then mSQL_Lop += " AND l.ID_khoa = " & mID_khoa
            If mID_khoa_hoc > 0 Then mSQL_Lop += " AND l.Khoa_hoc = " & mID_khoa_hoc
            If mID_chuyen_nganh > 0 Then mSQL_Lop += " AND l.ID_chuyen_nganh = " & mID_chuyen_nganh

            If mID_lops <> "-1" And Not String.IsNullOrEmpty(mID_lops) Then
                Dim mSafeID_lops As String = String.Join(",", mID_lops.Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) CLng(x.Trim()).ToString()))
                mSQL_Lop += $" AND l.ID_lop IN ({mSafeID_lops})"
            End If

            Dim dtLop = SelectTable(mSQL_Lop, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            'Kiem tra
            If dtLop.Rows.Count = 0 Then
                Thongbao("Không có lớp hành chính nào được tìm thấy./.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim mListID_lop As String = GetTableList(dtLop, "ID_lop")

            ' Compared with the Excel handler's query, this one adds credits, theory, practice and
            ' test hours summed into Tong_tiet, and the teacher's faculty through department. TT
            ' numbers rows within each class, and ORDER BY keeps a class's subjects together.
            Dim mSQL As String = "SELECT ROW_NUMBER() OVER(PARTITION BY l.Ten_lop ORDER BY l.Ten_lop ASC) TT, l.ID_lop, l.Ten_lop, d.ID_mon, d.Ky_hieu, d.Ten_mon, b.So_tin_chi, b.Ly_thuyet, b.Thuc_hanh, b.Kiem_tra, 
(b.Ly_thuyet + b.Thuc_hanh + b.Kiem_tra) Tong_tiet, e.Tu_tuan, e.Den_tuan, e.Tu_ngay, e.Den_ngay, p.So_phong, gv.Ho_ten, e.Thu, e.Tiet, e.So_tiet, k.Ten_khoa 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc JOIN 
dmMonHoc d ON b.ID_mon = d.ID_mon JOIN 
PLAN_SukiensTinChi_TC e ON a.ID_lop_tc = e.ID_lop_tc 
CROSS APPLY dbo.SplitString(a.ID_lops, ',') AS SplitID 
INNER JOIN STU_Lop l ON SplitID.ID_ = l.ID_lop 
LEFT JOIN dmPhongHoc p ON e.ID_phong = p.ID_phong 
LEFT JOIN PLAN_GiaoVien gv ON e.ID_cb = gv.ID_cb 
LEFT JOIN dmBoMon bm ON gv.ID_bm = bm.ID_bm 
LEFT JOIN dmKhoa k ON bm.ID_khoa = k.ID_khoa 
" & $"WHERE e.Thu >= 0 AND e.Tiet >= 0 AND b.Ky_dang_ky = {luDot.EditValue} AND l.ID_lop IN ({mListID_lop}) " &
"
ORDER BY l.Ten_lop, d.Ten_mon"
            Dim mDT_LichBieu As DataTable = SelectTable(mSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            'Kiem tra
            If mDT_LichBieu.Rows.Count = 0 Then
                Thongbao("Không có lịch học được tìm thấy", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            'Tao phan task data cho hoc phan
            Dim dtMonHoc As DataTable = mDT_LichBieu.DefaultView.ToTable(True, {"ID_lop", "Ten_lop", "ID_mon", "Ky_hieu", "Ten_mon", "So_tin_chi", "Tong_tiet", "Ly_thuyet", "Thuc_hanh", "Kiem_tra"})

            dtMonHoc.Columns.Add("Ho_ten")
            dtMonHoc.Columns.Add("Ten_khoa")
            dtMonHoc.Columns.Add("So_phong")
            dtMonHoc.Columns.Add("Tu_ngay")
            dtMonHoc.Columns.Add("Den_ngay")
            For i = 0 To 5
                dtMonHoc.Columns.Add("T_" & i)
            Next

            'Bat dau add data vao task data
            For Each mon As DataRow In dtMonHoc.Rows
                ' Filtering by both class and subject keeps a subject shared by two classes on
                ' separate lines.
                Dim drSub = SelectToTable(mDT_LichBieu, $"ID_lop = {mon("ID_lop")} AND ID_mon = " & mon("ID_mon"))

                mon("Ho_ten") = GetTableList(drSub, "Ho_ten")
                mon("Ten_khoa") = GetTableList(drSub, "Ten_khoa")
                mon("So_phong") = GetTableList(drSub, "So_phong")

                ' The date span is taken from this pair's own events, unlike the Excel handler's
                ' single overall range.
                If drSub.Rows.Count > 0 Then
                    mon("Tu_ngay") = getMinFilter(drSub, "Tu_ngay")
                    mon("Den_ngay") = getMaxFilter(drSub, "Den_ngay")
                End If

                For day = 0 To 5
                    Dim list As New List(Of String)

                    ' Codes here also depend on block length: only So_tiet of exactly 5 or 4
                    ' produce S5/S4 or C5/C4, so Tiet 1 with So_tiet 3 marks nothing. When several
                    ' match, the joined order is S5, S4, C5, C4.
                    Dim rows = drSub.Select($"Thu = {day} AND 0 <= (Tiet + So_tiet) AND 4 >= Tiet AND So_tiet = 5")
                    If rows.Length > 0 Then
                        list.Add("S5")
                    End If

                    rows = drSub.Select($"Thu = {day} AND 0 <= (Tiet + So_tiet) AND 4 >= Tiet AND So_tiet = 4")
                    If rows.Length > 0 Then
                        list.Add("S4")
                    End If

                    rows = drSub.Select($"Thu = {day} And 6 <= (Tiet + So_tiet) And 10 >= Tiet AND So_tiet = 5")
                    If rows.Length > 0 Then
                        list.Add("C5")
                    End If

                    rows = drSub.Select($"Thu = {day} And 6 <= (Tiet + So_tiet) And 10 >= Tiet AND So_tiet = 4")
                    If rows.Length > 0 Then
                        list.Add("C4")
                    End If

                    mon("T_" & day) = String.Join(",", list)
                Next
            Next

            'Khoi tao tieu de
            AddTieuDe(dtMonHoc, "")
            AddTieuDe(dtMonHoc, "Tieu_de1", "THÔNG BÁO")
            ' The header dates come from the selected luDot row rather than from the events, so
            ' they show the whole period.
            AddTieuDe(dtMonHoc, "Tieu_de2", $"Thời khóa biểu Học kỳ {ConvertToRoman(CInt(cmbHocKy.Text))} năm học {cmbNamHoc.Text} (Thực hiện từ ngày {CDate(luDot.GetSelectedDataRow()("Tu_ngay")).ToString("dd/MM/yyyy")} đến {CDate(luDot.GetSelectedDataRow()("Den_ngay")).ToString("dd/MM/yyyy")})")

            'Khoi tao Report
            Dim report As New rptOBSATEC_LichHocLopHC(dtMonHoc)

            'Hien thi report
            PrintXtraReport(report)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the range in the first row's Tu_ngay and Den_ngay into a one-row table with Date
    ''' columns Thu.0 to Thu.6, indexed by DayOfWeek, so Sunday is 0. Other rows are ignored, and an
    ''' empty input returns Nothing.
    ''' </summary>
    Public Function GetKeHoachTuanChiTiet(dtKeHoachTuan As DataTable) As DataTable
        If (dtKeHoachTuan.Rows.Count > 0) Then
            Dim mStartDate As Date = CDate(dtKeHoachTuan.Rows(0)("Tu_ngay"))
            Dim mEndDate As Date = CDate(dtKeHoachTuan.Rows(0)("Den_ngay"))

            Dim dtRes As New DataTable
            Dim mR As DataRow
            mR = dtRes.NewRow()
            For i = 0 To 6
                dtRes.Columns.Add("Thu." & i.ToString(), GetType(Date))
            Next

            Dim dCount As Date = mStartDate
            ' Each day overwrites its weekday column, so a range longer than a week keeps the last
            ' occurrence. Ten days starting on a Monday leave Thu.1 to Thu.3 with second-week
            ' dates and the rest with first-week dates. Weekdays outside a shorter range stay
            ' DBNull, as do all columns when Tu_ngay is after Den_ngay.
            While (dCount <= mEndDate)
                mR("Thu." & CInt(dCount.DayOfWeek)) = dCount
                dCount = dCount.AddDays(1)
            End While

            dtRes.Rows.Add(mR)

            Return dtRes
        End If
        Return Nothing
    End Function

End Class
