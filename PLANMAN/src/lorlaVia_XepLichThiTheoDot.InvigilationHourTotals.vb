' Three report handlers on the exam-scheduling form: invigilation hours per lecturer for a school
' year, the end-of-course exam timetable for one round, and daily counts of subjects and
' invigilator turns for one round. Each handler checks a lookup selection, shows the wait form,
' and reads rows through Connect.SelectTable with a five-minute cache. It then aggregates them
' into DataTables with DefaultView.ToTable and Select filters, and adds title values with
' AddTieuDe. The first handler writes an Excel workbook with one sheet per unit; the other two
' hand their table to an XtraReport through PrintXtraReport.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a table with one row per unit and invigilator holding weighted hours per exam round,
    ''' semester totals and a year total, then exports it to Excel with one sheet per unit.
    ''' </summary>
    Private Sub btnTongHopGioCoiThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTongHopGioCoiThi.ItemClick
        Try
            ' A non-numeric year value means nothing usable is selected. The text of the lookup,
            ' not its value, is what the queries filter on.
            If Not IsNumeric(luNamHoc.EditValue) Then Exit Sub

            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Step 1: Đang nạp dữ liệu lịch thi ...")

            ' The ordering by Hoc_ky and Ten_dot fixes the order in which the per-round D_ columns
            ' are added below.
            Dim dt_DotThi As DataTable = Connect.SelectTable(String.Format("SELECT * FROM TCT_DotThi where Nam_hoc = '{0}' ORDER BY Hoc_ky, Ten_dot", luNamHoc.Text.Replace("'", "''")), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Each half of the UNION pairs a room session with one of its two invigilators,
            ' limited to units whose ID_dv_cha is 1. UNION drops identical rows, so a lecturer
            ' named in both slots of one room yields a single row. The end-period join is an inner
            ' join, so sessions with no dmGioThi row for their last period are left out.
            Dim sql As String = String.Format("(SELECT a.ID_dot_thi_phong, a.ID_mons, a.[Group], a.ID_thanh_phan_thi, a.ID_dot_thi, a.Ngay_thi, a.Tu_tiet, a.So_tiet, tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, 
dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code, 0) As Gio_ket_thuc_code, 
gv1.ID_cb, gv1.Ma_cb, gv1.Ho_ten, dv1.ID_dv, dv1.Ten_dv 
FROM TCT_DotThi_Phong a JOIN 
TCT_DotThi b ON a.ID_dot_thi = b.ID_dot_thi JOIN 
PLAN_GiaoVien gv1 ON a.ID_cb_coi_thi1 = gv1.ID_cb JOIN
dmBoMon bm1 ON gv1.ID_bm = bm1.ID_bm JOIN
dmKhoa k1 ON bm1.ID_khoa = k1.ID_khoa JOIN 
HR_DM_DONVIQUANLY dv1 ON dv1.STU_Khoa_ID = k1.ID_khoa LEFT JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 
WHERE dv1.ID_dv_cha =1 AND b.Nam_hoc = '{0}')
UNION
(SELECT a.ID_dot_thi_phong, a.ID_mons, a.[Group], a.ID_thanh_phan_thi, a.ID_dot_thi, a.Ngay_thi, a.Tu_tiet, a.So_tiet, tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, 
dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code,
gv2.ID_cb, gv2.Ma_cb, gv2.Ho_ten, dv2.ID_dv, dv2.Ten_dv
FROM TCT_DotThi_Phong a JOIN 
TCT_DotThi b ON a.ID_dot_thi = b.ID_dot_thi JOIN 
PLAN_GiaoVien gv2 ON a.ID_cb_coi_thi2 = gv2.ID_cb JOIN
dmBoMon bm2 ON gv2.ID_bm = bm2.ID_bm JOIN
dmKhoa k2 ON bm2.ID_khoa = k2.ID_khoa JOIN 
HR_DM_DONVIQUANLY dv2 ON dv2.STU_Khoa_ID = k2.ID_khoa LEFT JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1
WHERE dv2.ID_dv_cha =1 AND b.Nam_hoc = '{0}')", luNamHoc.Text.Replace("'", "''"))

            Dim dtAll As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' These are the configured durations in minutes per subject, group and exam component,
            ' used first when weighting each session.
            Dim dtAllMon As DataTable = Connect.SelectTable("SELECT DISTINCT a.ID_mon, a.[Group], a.ID_thanh_phan_thi, a.So_phut_thi FROM 
TCT_DotThi_Mon a JOIN 
TCT_DotThi b ON a.ID_dot_thi = b.ID_dot_thi 
" & String.Format("WHERE b.Nam_hoc = '{0}'", luNamHoc.Text.Replace("'", "''")), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            'xu ly thoi gian lam bai
            dtAll.Columns.Add("Thoi_gian_lam_bai")
            For Each row As DataRow In dtAll.Rows
                Dim Thoi_gian_lam_bai As Integer = 0
                ' A configured duration is used only when exactly one row matches; no match or
                ' several matches fall through to the time codes.
                Dim rowMon() As DataRow = dtAllMon.Select(String.Format("ID_mon = {0} AND Group = {1} AND ID_thanh_phan_thi = {2}",
                                  row("ID_mons"), row("Group"), row("ID_thanh_phan_thi")))
                If rowMon.Length = 1 AndAlso IsNumeric(rowMon(0)("So_phut_thi").ToString) Then
                    Thoi_gian_lam_bai = CInt(rowMon(0)("So_phut_thi").ToString)
                End If
                ' As a fallback, the time codes are appended to the exam date and parsed as
                ' HHmmss. For example, start 130000 and end 150000 give 120 minutes, which maps to
                ' weight 1.5.
                If Thoi_gian_lam_bai = 0 And IsDate(row("Ngay_thi").ToString) And IsNumeric(row("Gio_bat_dau_code").ToString) And IsNumeric(row("Gio_ket_thuc_code").ToString) Then
                    If row("Gio_bat_dau_code") > 0 And row("Gio_ket_thuc_code") > 0 Then
                        Dim now = CDate(row("Ngay_thi").ToString()).ToString("yyyyMMdd")
                        Dim tu = DateTime.ParseExact(now & row("Gio_bat_dau_code"), "yyyyMMddHHmmss", System.Globalization.CultureInfo.InvariantCulture)
                        Dim den = DateTime.ParseExact(now & row("Gio_ket_thuc_code"), "yyyyMMddHHmmss", System.Globalization.CultureInfo.InvariantCulture)
                        Thoi_gian_lam_bai = CInt((den - tu).TotalMinutes)
                    End If
                End If
                If Thoi_gian_lam_bai >= 150 Then
                    row("Thoi_gian_lam_bai") = 2
                End If
                If Thoi_gian_lam_bai < 150 And Thoi_gian_lam_bai >= 90 Then
                    row("Thoi_gian_lam_bai") = 1.5
                End If
                If Thoi_gian_lam_bai < 90 And Thoi_gian_lam_bai > 0 Then
                    row("Thoi_gian_lam_bai") = 1
                End If
            Next
            ' The distinct unit and invigilator pairs become the rows of the summary. A lecturer
            ' whose sessions fall under two units gets two rows.
            Dim dt As DataTable = dtAll.DefaultView.ToTable(True, New String() {"ID_dv", "Ten_dv", "ID_cb", "Ma_cb", "Ho_ten"})
            ' Columns added without a type hold strings, so the Double totals written below are
            ' stored as text.
            dt.Columns.Add("Tong_gio_ky1")
            dt.Columns.Add("Tong_gio_ky2")
            dt.Columns.Add("Tong_gio_ca_nam")
            ' One D_<ID_dot_thi> column is added per round of the year, even for rounds with no
            ' sessions; those cells end up as 0.
            For Each row As DataRow In dt_DotThi.Rows
                dt.Columns.Add("D_" & row("ID_dot_thi"))
            Next
            ' For each invigilator, the weights are summed per round. A round whose Hoc_ky is "1"
            ' goes to semester 1, and every other value goes to semester 2. For example, weights
            ' 2, 1.5 and 1 in a semester-1 round give D_x = 4.5 and add 4.5 to Tong_gio_ky1 and to
            ' Tong_gio_ca_nam.
            For Each row As DataRow In dt.Rows
                Dim Tong_gio_ky1 As Double = 0
                Dim Tong_gio_ky2 As Double = 0
                Dim Tong_gio_ca_nam As Double = 0
                For Each row_dot_thi As DataRow In dt_DotThi.Rows
                    Dim Tong_so_gio As Double = 0
                    Dim rows() As DataRow = dtAll.Select(String.Format("ID_cb = '{0}'AND ID_dot_thi = {1}", row("ID_cb").ToString, row_dot_thi("ID_dot_thi").ToString))
                    For Each row_dtAll In rows
                        If Not String.IsNullOrEmpty(row_dtAll("Thoi_gian_lam_bai").ToString) Then
                            Tong_so_gio += CDbl(row_dtAll("Thoi_gian_lam_bai").ToString)
                        End If
                    Next
                    row("D_" & row_dot_thi("ID_dot_thi")) = Tong_so_gio
                    If row_dot_thi("Hoc_ky") = "1" Then
                        Tong_gio_ky1 += Tong_so_gio
                    Else
                        Tong_gio_ky2 += Tong_so_gio
                    End If
                    Tong_gio_ca_nam += Tong_so_gio
                Next
                row("Tong_gio_ky1") = Tong_gio_ky1
                row("Tong_gio_ky2") = Tong_gio_ky2
                row("Tong_gio_ca_nam") = Tong_gio_ca_nam
            Next

            ' Each distinct unit becomes its own worksheet.
            Dim dvs As DataTable = dt.DefaultView.ToTable(True, New String() {"ID_dv", "Ten_dv"})

            'khởI tạo export
            Dim workbookAll = New Spire.Xls.Workbook()
            workbookAll.Version = Spire.Xls.ExcelVersion.Version2013
            ' Clearing the new workbook leaves only the unit sheets copied in below.
            workbookAll.Worksheets.Clear()

            ' A single scratch workbook is reloaded for every unit, and only its first sheet is
            ' copied each time.
            Dim workbookTemp As New Spire.Xls.Workbook
            For Each row_dv As DataRow In dvs.Rows
                ' The title rows are added to each unit's own table, so every sheet carries the
                ' unit name in its third heading.
                Dim dt_dv As DataTable = SelectToTable(dt, "ID_dv = " & row_dv("ID_dv"))
                AddTieuDe(dt_dv, "")
                AddTieuDe(dt_dv, "Tieu_de1", "BẢNG TỔNG HỢP GIỜ COI THI")
                AddTieuDe(dt_dv, "Tieu_de2", "Năm học " & luNamHoc.Text)
                AddTieuDe(dt_dv, "Tieu_de3", row_dv("Ten_dv").ToString.ToUpper)

                ' The DevExpress report is rendered to xlsx in memory and then read back by Spire
                ' so its sheet can be renamed and merged into one file.
                Dim rpt As rptVELVORIA_BangTongHopGioThi = New rptVELVORIA_BangTongHopGioThi(dt_dv, dt_DotThi)
                Dim rpXlsOption As New DevExpress.XtraPrinting.XlsxExportOptionsEx()
                Dim RptStream As New IO.MemoryStream
                rpt.ExportToXlsx(RptStream, rpXlsOption)
                'gọi lại
                workbookTemp.LoadFromStream(RptStream)
                Dim worksheet As Spire.Xls.Worksheet = workbookTemp.Worksheets(0)
                worksheet.Name = row_dv("Ten_dv").ToString
                workbookAll.Worksheets.AddCopy(worksheet)
                RptStream.Close()
            Next

            ' The wait form is closed before the modal save dialog appears. The call in Finally
            ' passes False, so closing it a second time does not throw.
            SplashScreenManager.CloseForm(False)

            Dim OpenFileDlg As New SaveFileDialog
            OpenFileDlg.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            OpenFileDlg.FileName = "Tổng hợp giờ thi"
            ' Nothing is written if the dialog is cancelled. Process.Start opens the saved file in
            ' the application registered for .xlsx.
            If OpenFileDlg.ShowDialog() = DialogResult.OK Then
                workbookAll.SaveToFile(OpenFileDlg.FileName, Spire.Xls.ExcelVersion.Version2013)
                System.Diagnostics.Process.Start(OpenFileDlg.FileName)
            End If
        Catch ex As Exception
            ' Any failure in loading, parsing or exporting ends the whole run and shows only the
            ' exception message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the final exam timetable for the selected round. There is one row per major, cohort,
    ''' subject, faculty, exam format, shift, date, duration and start time, with a student count
    ''' and the class names.
    ''' </summary>
    Private Sub btnTongHopLichThiKetThuc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTongHopLichThiKetThuc.ItemClick
        Try
            ' The round's value is formatted straight into the query, so only numeric selections
            ' go on.
            If Not IsNumeric(luDot.EditValue) Then Exit Sub

            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu lịch thi ...")

            ' The join with TCT_DotThi_ThiSinh gives the candidates, counted later as students.
            ' Duration is taken as 30 minutes per period; for example, 3
            ' periods give 90.
            Dim sql As String = String.Format("SELECT tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, 
cn.Chuyen_nganh, cn.ID_chuyen_nganh, h.Khoa_hoc, H.Ten_lop, f.ID_sv, c.ID_mon, c.Ten_mon, e.ID_khoa, e.Ten_khoa, b.ID_hinh_thuc, htt.Ten_hinh_thuc, ch.Ca, ch.Ten_ca, a.Ngay_thi, (a.So_tiet * 30) Thoi_gian_lam_bai 
FROM TCT_DotThi_Phong a JOIN 
TCT_DotThi_Mon b ON a.ID_dot_thi = b.ID_dot_thi And a.ID_mons = b.ID_mon And a.[Group] = b.[Group] And a.ID_thanh_phan_thi = b.ID_thanh_phan_thi LEFT JOIN 
dmMonHoc c ON b.ID_mon = c.ID_mon LEFT JOIN 
dmBoMon d ON c.ID_bm = d.ID_bm LEFT JOIN 
dmKhoa e ON d.ID_khoa = e.ID_khoa JOIN 
TCT_DotThi_ThiSinh f ON a.ID_dot_thi_phong = f.ID_dot_thi_phong JOIN 
STU_DanhSach g ON f.ID_sv = g.ID_sv JOIN 
STU_Lop h ON g.ID_lop = h.ID_lop JOIN 
dmChuyenNganh cn ON h.ID_chuyen_nganh = cn.ID_chuyen_nganh JOIN 
dmHinhThucThi htt ON b.ID_hinh_thuc = htt.ID_hinh_thuc JOIN 
dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 LEFT JOIN 
dmCaHoc ch ON tg.Ca = ch.Ca 
WHERE a.ID_dot_thi = {0} 
ORDER BY cn.Chuyen_nganh, h.Khoa_hoc, e.Ten_khoa, c.Ten_mon", luDot.EditValue)

            Dim dtAll As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The distinct grouping columns exclude ID_sv and Ten_lop. This collapses the
            ' per-candidate rows into one timetable line per group.
            Dim dt As DataTable = dtAll.DefaultView.ToTable(True, New String() {"ID_chuyen_nganh", "Chuyen_nganh", "Khoa_hoc", "ID_mon", "Ten_mon", "ID_khoa", "Ten_khoa",
                                                                                "ID_hinh_thuc", "Ten_hinh_thuc", "Ca", "Ten_ca", "Ngay_thi", "Thoi_gian_lam_bai", "Gio_bat_dau"})
            dt.Columns.Add("So_luong")
            dt.Columns.Add("Ten_lops")
            For Each Row As DataRow In dt.Rows
                ' Rows without a valid exam date keep So_luong and Ten_lops empty.
                If Not IsDate(Row("Ngay_thi").ToString) Then
                    Continue For
                End If
                ' All candidate rows of the group are re-selected. The date is written as
                ' #MM-dd-yyyy#, the literal form that DataTable filter expressions read.
                Dim dt_tmp As DataTable = SelectToTable(dtAll, String.Format("ID_chuyen_nganh = {0} AND Khoa_hoc = {1} AND ID_mon = {2} AND ID_khoa = {3} AND ID_hinh_thuc = {4} AND Ca = {5} AND Ngay_thi = #{6}# AND Thoi_gian_lam_bai = {7}",
                                               Row("ID_chuyen_nganh").ToString, Row("Khoa_hoc").ToString, Row("ID_mon").ToString, Row("ID_khoa").ToString, Row("ID_hinh_thuc").ToString, Row("Ca").ToString, CDate(Row("Ngay_thi").ToString()).ToString("MM-dd-yyyy"), Row("Thoi_gian_lam_bai").ToString))
                ' This is the number of students for this subject, cohort, shift, day and duration
                ' (a candidate has a row for each of the subject's credit classes in the round).
                Row("So_luong") = dt_tmp.DefaultView.ToTable(True, "ID_sv").Rows.Count
                ' GetTableList builds the class-name column from the Ten_lop values of the group's
                ' rows.
                Row("Ten_lops") = GetTableList(dt_tmp, "Ten_lop")
            Next

            AddTieuDe(dt, "")
            ' The round label comes from the Dot_thi field of the row selected in luDot.
            AddTieuDe(dt, "Tieu_de1", String.Format("LỊCH THI KẾT THÚC HỌC PHẦN LẦN {0} HỌC KỲ {1}, NĂM HỌC {2}", luDot.GetSelectedDataRow()("Dot_thi"), luHocKy.Text, luNamHoc.Text))
            AddTieuDe(dt, "Tieu_de2", "(Ban hành kèm theo thông báo số:          /TB-ĐN ban hành ngày ... tháng ... năm 20... đã được Ban Giám hiệu phê duyệt)")

            SplashScreenManager.CloseForm(False)

            ' Unlike the Excel export, this report is shown through PrintXtraReport after the wait
            ' form has closed.
            Dim rpt As rptPriteLixLichThiKetThucHocPhan = New rptPriteLixLichThiKetThucHocPhan(dt)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Counts, for each exam day of the selected round, the distinct subjects examined, the
    ''' subject-format pairs per exam format, and the invigilator turns.
    ''' </summary>
    Private Sub btnTongHopSoLuongCoiThiCBCT_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTongHopSoLuongCoiThiCBCT.ItemClick
        Try
            If Not IsNumeric(luDot.EditValue) Then Exit Sub

            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu lịch thi ...")

            ' LEFT JOINs keep rooms whose subject has no format entry; ISNULL turns their format
            ' into 0, so they are counted under an H_0 column. Rows without Ngay_thi are excluded,
            ' so every day row has a date.
            Dim dt_All As DataTable = Connect.SelectTable("SELECT a.Ngay_thi, a.ID_dot_thi_phong, a.ID_phong, a.ID_mons, isnull(g.ID_hinh_thuc,0) ID_hinh_thuc, g.Ten_hinh_thuc, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2 
FROM TCT_DotThi_Phong a LEFT JOIN 
TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND f.[Group] = a.[Group] AND f.ID_thanh_phan_thi = a.ID_thanh_phan_thi LEFT JOIN 
dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc 
WHERE a.Ngay_thi is not null AND a.ID_dot_thi = " & luDot.EditValue & vbNewLine &
"ORDER BY a.Ngay_thi", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim dt As DataTable = dt_All.DefaultView.ToTable(True, New String() {"Ngay_thi"})
            ' Each distinct format becomes an H_<ID_hinh_thuc> column, and the report receives
            ' this table as well.
            Dim DtHinhThuc As DataTable = dt_All.DefaultView.ToTable(True, New String() {"ID_hinh_thuc", "Ten_hinh_thuc"})
            dt.Columns.Add("So_hoc_phan_thi")
            dt.Columns.Add("So_cbct")
            dt.Columns.Add("Tong_hinh_thuc_thi")
            For Each Row As DataRow In DtHinhThuc.Rows
                dt.Columns.Add("H_" & Row("ID_hinh_thuc"))
            Next

            For Each Row As DataRow In dt.Rows
                'So_hoc_phan
                Dim TongPhong As DataTable = SelectToTable(dt_All, String.Format("Ngay_thi = #{0}#", CDate(Row("Ngay_thi").ToString).ToString("yyyy-MM-dd")))
                ' This keeps distinct subject and format pairs. For example, subject A in two
                ' rooms with format 1 and subject B with format 2 give two pairs, so
                ' So_hoc_phan_thi is 2, H_1 and H_2 are 1, and the total is 2.
                Dim TongMonHoc As DataTable = TongPhong.DefaultView.ToTable(True, New String() {"ID_mons", "ID_hinh_thuc"})
                ' A subject held in two formats on the same day counts once here but once in each
                ' H_ column, so Tong_hinh_thuc_thi can be larger than So_hoc_phan_thi.
                Row("So_hoc_phan_thi") = TongMonHoc.DefaultView.ToTable(True, New String() {"ID_mons"}).Rows.Count
                'Tong so Hinh thuc thi
                Dim Tong_hinh_thuc_thi As Integer = 0
                For Each RowHinhThuc As DataRow In DtHinhThuc.Rows
                    Row("H_" & RowHinhThuc("ID_hinh_thuc")) = TongMonHoc.Select("ID_hinh_thuc = " & RowHinhThuc("ID_hinh_thuc")).Length
                    ' The H_ column is a string column, so the count just written is read back and
                    ' converted when it is added.
                    Tong_hinh_thuc_thi = Tong_hinh_thuc_thi + Row("H_" & RowHinhThuc("ID_hinh_thuc"))
                Next
                Row("Tong_hinh_thuc_thi") = Tong_hinh_thuc_thi

                Dim sl_cbct As Integer = 0
                ' Each room adds one for every invigilator slot whose ID passes IsGuid. For
                ' example, three rooms with one missing second invigilator give 5, and a lecturer
                ' in several rooms is counted once per room.
                For Each rowPhong As DataRow In TongPhong.Rows
                    If IsGuid(rowPhong("ID_cb_coi_thi1").ToString) Then
                        sl_cbct += 1
                    End If
                    If IsGuid(rowPhong("ID_cb_coi_thi2").ToString) Then
                        sl_cbct += 1
                    End If
                Next

                Row("So_cbct") = sl_cbct
            Next

            AddTieuDe(dt, "")
            AddTieuDe(dt, "Tieu_de1", "TỔNG HỢP SỐ LƯỢT PHÒNG THI, CÁN BỘ COI THI")
            AddTieuDe(dt, "Tieu_de2", String.Format("Đợt {0}, học kỳ {1}, năm học {2}", luDot.GetSelectedDataRow()("Dot_thi"), luHocKy.Text, luNamHoc.Text))

            SplashScreenManager.CloseForm(False)

            'thuc thi
            Dim rpt As rptTongHopSoLuongPhongThiHinhThucThi = New rptTongHopSoLuongPhongThiHinhThucThi(dt, DtHinhThuc)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
