' Adds handlers to the credit-based timetable form for checking schedules and printing them. Two
' menu handlers open check dialogs built from the selected semester, year, registration period
' (mKy_dang_ky) and week. The date-range print asks for two dates and loads period and week
' lookups. It labels each overlapping week with the weekdays that fall inside the range, loads the
' sessions whose week span overlaps the range, drops those whose weekday never occurs in range,
' and groups the rest into one report. The per-class print builds one timetable report per id in
' mID_lops and merges their pages into a single printed document.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESSConnect
Imports ESSUtility
Imports ESS.Objects
Imports Newtonsoft.Json
Imports Spire.XLS

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Khai bao bien"
#End Region

    ''' <summary>
    ''' Opens a modal dialog built from the semester and year text, the registration period and the
    ''' week number resolved from the week combo by GetTuanThu.
    ''' </summary>
    Private Sub mnKiemTraLichBanLopHanhChinh_Click(sender As Object, e As EventArgs) Handles mnKiemTraLichBanLopHanhChinh.Click
        Try

            Dim kt As New lorlaVia_LichLopHanhChinhTheoTuanThu(cmbHocKy.Text, cmbNamHoc.Text, mKy_dang_ky, GetTuanThu(cmbTuanThu.SelectedValue))
            kt.StartPosition = FormStartPosition.CenterScreen
            kt.ShowDialog()
        Catch ex As Exception
            ' Every handler in this class catches any exception and shows its message in an
            ' information box, so a failure never leaves the handler.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub mnKiemTraLichTrung_Click(sender As Object, e As EventArgs) Handles mnKiemTraLichTrung.Click
        Try
            ' Builds the timetable object for the registration period and the form's week range,
            ' then refreshes the form-level class and event lists from it before passing both to
            ' the clash statistics dialog.
            Dim mThoiKhoaBieu As New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, GetTuanThu(cmbTuanThu.SelectedValue), False)
            mListLopTinChi = mThoiKhoaBieu.bllLopTinChi.GetListLopTinChi
            mlistSuKien = mThoiKhoaBieu.GetListSuKien()
            Dim kt As New lorlaVia_ThongKeTrungSuKien(mlistSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            kt.StartPosition = FormStartPosition.CenterScreen
            kt.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnInLichTuNgayDenNgay_Click(sender As Object, e As EventArgs) Handles btnInLichTuNgayDenNgay.Click
        Try
            ' A positive EditValue means a batch is selected; otherwise the handler only shows the
            ' "batch not chosen" message at the bottom.
            If luDot.EditValue > 0 Then
                ' The two dates are typed free-form and read later with IsDate and CDate, so they
                ' are parsed with the current culture.
                Dim tu_ngay As String = InputBox("Nhập từ ngày/ tháng/ năm", "Nhập từ ngày", "", -1, -1)
                Dim den_ngay As String = InputBox("Nhập đến ngày/ tháng/ năm", "Nhập đến ngày", "", -1, -1)

                ' When either input is not a valid date, the else branch shows a message and
                ' nothing is printed.
                If IsDate(tu_ngay) And IsDate(den_ngay) Then
                    Dim ds_sus, ds, ds_ts As DataTable
                    ' Lists the periods as labels: VALUE is Tiet + 1 and NAME is its last
                    ' character, so Tiet 9 gives VALUE 10 and NAME "0". A copy goes to GetListTiet
                    ' for each row and the original goes to GetChuoi for the report.
                    ds_sus = Connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' Lists every week of the chosen semester, limited to the semester's Tu_tuan
                    ' to Den_tuan window of the year plan, with each week's start and end dates.
                    ' The first row also supplies the report's week caption.
                    ds_ts = Connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, " &
                                        " RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay " &
                                        " FROM PLAN_KeHoachNam a " &
                                        " JOIN  Plan_KeHoachKy b " &
                                        " ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "' " &
                                        " JOIN  " &
                                        " PLAN_KeHoachTuan c " &
                                         " ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' Selects the semester weeks whose dates overlap the typed range. The four OR
                    ' cases cover a week holding the start date, a week holding the end date, a
                    ' week inside the range and a week covering the range. Thus starts empty and
                    ' is filled in the loop below.
                    ds = Connect.SelectTable(" SELECT c.Tuan_thu, '' AS Thus, c.Tu_ngay, c.Den_ngay " &
                                                 " FROM PLAN_KeHoachNam a " &
                                                 " JOIN  Plan_KeHoachKy b " &
                                                 " ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "' " &
                                                 " JOIN  " &
                                                 " PLAN_KeHoachTuan c " &
                                                  " ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan " &
                                                  " WHERE " &
                                                  " ( " &
                                                    " (c.Tu_ngay <= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And c.Den_ngay >= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "') OR " &
                                                    " (c.Tu_ngay <= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "' And c.Den_ngay >= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') Or " &
                                                    " (c.Tu_ngay >= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And c.Den_ngay <= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') OR " &
                                                    " (c.Tu_ngay <= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And c.Den_ngay >= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') " &
                                                  " )", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' For each overlapping week, walks day by day from its Tu_ngay to its Den_ngay
                    ' and records the weekdays that also lie inside the typed range.
                    For Each r As DataRow In ds.Rows
                        Dim start_date As Date = CDate(r("Tu_ngay"))
                        Dim end_date As Date = CDate(r("Den_ngay"))

                        Dim Thu As String = ""
                        While start_date <= end_date
                            If CDate(tu_ngay) <= start_date And start_date <= CDate(den_ngay) Then
                                Dim th As String = "CN"
                                ' Labels match the session query's Thu column: Monday (DayOfWeek
                                ' 1) gives "2", Saturday (6) gives "7", and Sunday stays "CN", the
                                ' label the query gives to Thu + 2 = 8.
                                If (Integer.Parse((start_date.DayOfWeek)) > 0) Then
                                    th = Integer.Parse((start_date.DayOfWeek)) + 1
                                End If
                                Thu = Thu & th & ","
                            End If
                            start_date = start_date.AddDays(1)
                        End While
                        ' Drops the trailing comma. A week with no day inside the range keeps an
                        ' empty Thus, so no session weekday can match it.
                        If Thu.Contains(",") Then
                            Thu = Thu.Substring(0, Thu.Length - 1)
                        End If

                        r("Thus") = Thu
                    Next

                    ' Loads the sessions of uncancelled credit classes in the current registration
                    ' period. Each session's date span runs from its start week's Tu_ngay to its
                    ' end week's Den_ngay, using the same four overlap cases as the week query.
                    ' Thu becomes Thu + 2 with 8 shown as "CN" and 0 or 1 shown as "", and Tiet
                    ' becomes Tiet + 1. Si_so counts students not cancelled or withdrawn. Sessions
                    ' with a negative Thu sort last through INDEX 999.
                    Dim ds_ksc As DataTable = Connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop, " &
                           " d.Ky_hieu, d.Ten_mon, " &
                           " ISNULL(e.Ma_cb,'') AS Ma_cb, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, ISNULL(f.So_phong,'') AS So_phong, " &
                           " CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE CONVERT(NVARCHAR(50),(a.Thu +2)) END AS Thu, " &
                           " CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, " &
                           " IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet, " &
                           " tt.Tu_ngay, dt.Den_ngay, " &
                           " a.Tu_tuan, a.Den_tuan, b.Ten_lop_hp, (SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so, " &
                           " CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX], " &
                           " CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat, " &
                           " (SELECT STUFF((SELECT ',' + Ma_co_so  " &
                           " FROM " &
                           " (      " &
                           "     SELECT DISTINCT cs.Ma_co_so  " &
                           "     FROM STU_Lop lop  JOIN      dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so  " &
                           "     WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,','))  " &
                           " ) tbCoSo  " &
                           " FOR XML PATH('')),1,1,'')) as Ma_co_so " &
                           " FROM PLAN_SukiensTinChi_TC a " &
                           " JOIN  " &
                           " PLAN_LopTinChi_TC b " &
                           " ON b.ID_lop_tc = a.ID_lop_tc " &
                           " JOIN  " &
                           " PLAN_MonTinChi_TC c " &
                           " ON c.ID_mon_tc = b.ID_mon_tc " &
                           " JOIN  " &
                           " dmMonHoc d " &
                           " ON d.ID_mon = c.ID_mon " &
                           " LEFT JOIN  " &
                           " PLAN_GiaoVien e " &
                           " ON e.ID_cb = a.ID_cb " &
                           " LEFT JOIN  " &
                           " dmPhongHoc f " &
                           " ON f.ID_phong = a.ID_phong " &
                           " JOIN  " &
                           " PLAN_HocKyDangKy_TC g ON g.Ky_dang_ky = c.Ky_dang_ky " &
                           " JOIN  " &
                           " PLAN_KeHoachNam h " &
                           " ON h.Nam_hoc = g.Nam_hoc " &
                           " JOIN  " &
                           " PLAN_KeHoachTuan tt " &
                           " ON tt.ID_kh = h.ID_kh  AND a.Tu_tuan = tt.Tuan_thu JOIN  PLAN_KeHoachTuan dt ON dt.ID_kh = h.ID_kh And a.Den_tuan = dt.Tuan_thu " &
                           " WHERE b.Huy_lop = 0 AND c.Ky_dang_ky = " & mKy_dang_ky & " AND " &
                           " ( " &
                           " (tt.Tu_ngay <= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And dt.Den_ngay >= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "') OR " &
                           " (tt.Tu_ngay <= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "' And dt.Den_ngay >= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') Or " &
                           " (tt.Tu_ngay >= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And dt.Den_ngay <= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') OR " &
                           " (tt.Tu_ngay <= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And dt.Den_ngay >= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') " &
                           " ) " &
                           " ORDER BY [INDEX]", False, CacheConnect.CacheExpiryTime.FiveMinutes)


                    ' Walk backwards because rows are removed inside the loop, so removing row i
                    ' never shifts a row that is still to be checked. A session whose weekday
                    ' falls outside the date range in every overlapping week it spans is dropped.
                    ' Sessions with an empty Thu are always kept.
                    For i = ds_ksc.Rows.Count - 1 To 0 Step -1
                        Dim r = ds_ksc.Rows(i)
                        If Not String.IsNullOrEmpty(r("Thu")) Then
                            Dim co_tuan As Boolean = False
                            Dim co_buoi As Boolean = False
                            For Each r_ds As DataRow In ds.Rows

                                ' A week counts for this session when its number lies between the
                                ' session's Tu_tuan and Den_tuan.
                                If r("Tu_tuan") <= r_ds("Tuan_thu") And r("Den_tuan") >= r_ds("Tuan_thu") Then
                                    co_tuan = True
                                    ' Thu is matched as text against the week's labels. For
                                    ' example, a session with Thu "3" in a week whose Thus is
                                    ' "5,6,7" has no match there; if every overlapping week it
                                    ' spans is like that, the row is removed below.
                                    If r_ds("Thus").ToString.Split(",").Contains(r("Thu")) Then
                                        co_buoi = True
                                        ' One week holding the weekday is enough, so stop checking
                                        ' the other weeks for it.
                                        Exit For
                                    End If
                                End If

                            Next
                            ' A session that spans none of the overlapping weeks (co_tuan False)
                            ' is kept, because it cannot be checked against any week.
                            If co_tuan And Not co_buoi Then
                                ds_ksc.Rows.Remove(ds_ksc.Rows(i))
                            End If
                        End If
                    Next


                    ' Keeps one row per distinct combination of subject, classes, teacher,
                    ' weekday, period, length, room, type, campus, section and size. Sessions that
                    ' differ only in their week span collapse into one printed row.
                    Dim ds_in = ds_ksc.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "Tiet", "So_tiet", "So_phong", "Tinh_chat", "Ma_co_so", "Ten_lop_hp", "Si_so")
                    ds_in.Columns.Add("Tiets") : ds_in.Columns.Add("Tuans")
                    For Each r As DataRow In ds_in.Rows
                        ' Matches on the string forms of the columns, since the query returns Thu,
                        ' Tiet and So_tiet as text. Quotes in the names are doubled for the filter
                        ' expression.
                        Dim r_time() As DataRow = ds_ksc.Select("Ten_lop_hp = '" & r("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & r("Ky_hieu").ToString.Replace("'", "''") & "' AND Thu = '" & r("Thu") & "' AND So_phong = '" & r("So_phong").ToString.Replace("'", "''") & "' AND So_tiet = '" & r("So_tiet") & "' AND Tiet = '" & r("Tiet") & "' AND Ma_cb = '" & r("Ma_cb").ToString().Replace("'", "''") & "'")

                        If r_time.Length > 0 Then
                            ' Each call gets a copy of the lookup table, so nothing the helper
                            ' does to its table reaches ds_sus or ds_ts. Those tables are reused
                            ' for later rows and for the report header.
                            r("Tiets") = GetListTiet(r_time, ds_sus.Copy())
                            r("Tuans") = GetListTuan(r_time, ds_ts.Copy())
                        End If
                    Next
                    Dim title2 As String = "Từ ngày: " & tu_ngay & " đến ngày: " & den_ngay
                    ' The header uses the first semester week's number and start date, so an empty
                    ' ds_ts raises an error that the Catch shows as a message.
                    Dim rptTK As New rptThoiKhoaBieuTuNgayDenNgay(ds_in, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text, title2, GetChuoi(ds_sus), GetChuoi(ds_ts), "Tuần " & ds_ts.Rows(0)("VALUE") & " - ngày " & CDate(ds_ts.Rows(0)("Tu_ngay")).ToString("dd/MM/yyyy"))
                    PrintXtraReport(rptTK)
                Else
                    ' Reached when either typed value is not a date.
                    Thongbao("Chưa chọn lớp, hoặc chỉ được phép chọn từng lớp một", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a timetable for each class id in mID_lops and merges all of them into one document
    ''' with continuous page numbers.
    ''' </summary>
    Private Sub btnInTheoLopVALLALIN_Click(sender As Object, e As EventArgs) Handles btnInTheoLopVALLALIN.Click
        Try
            If luDot.EditValue > 0 Then

                ' Entries that are not numeric after the comma split are skipped by the IsNumeric
                ' check below, so a blank or stray entry produces no report.
                Dim lstIDlop() As String = mID_lops.Split(",")
                Dim reportMerge As New DevExpress.XtraReports.UI.XtraReport()
                ' The merge report is rendered while still empty, so it has a page collection
                ' ready to receive each class report's pages.
                reportMerge.CreateDocument()

                For i As Integer = 0 To lstIDlop.Length - 1
                    If IsNumeric((lstIDlop(i))) Then
                        ' Loads every session of uncancelled credit classes in the current
                        ' registration period whose comma-separated ID_lops list contains this
                        ' class id. It also loads credits, teacher id and phone, and the session's
                        ' own Tu_ngay and Den_ngay.
                        Dim _tkbLopHC As DataTable = Connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop, " &
                               " d.Ky_hieu, d.Ten_mon, " &
                               " c.So_tin_chi, a.ID_cb, " &
                               " ISNULL(e.Ma_cb,'') AS Ma_cb, e.SDT, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, ISNULL(f.So_phong,'') AS So_phong, " &
                               " CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE CONVERT(NVARCHAR(50),(a.Thu +2)) END AS Thu, " &
                               " CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, " &
                               " IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet, " &
                               " a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan,b.Ten_lop_hp," &
                               "(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so, " &
                               " CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX], " &
                               " CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat, " &
                               " (SELECT STUFF((SELECT ',' + Ma_co_so  " &
                               " FROM " &
                               " (      " &
                               "     SELECT DISTINCT cs.Ma_co_so  " &
                               "     FROM STU_Lop lop  JOIN      dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so  " &
                               "     WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,','))  " &
                               " ) tbCoSo  " &
                               " FOR XML PATH('')),1,1,'')) as Ma_co_so " &
                               " FROM PLAN_SukiensTinChi_TC a " &
                               " JOIN  " &
                               " PLAN_LopTinChi_TC b " &
                               " ON b.ID_lop_tc = a.ID_lop_tc " &
                               " JOIN  " &
                               " PLAN_MonTinChi_TC c " &
                               " ON c.ID_mon_tc = b.ID_mon_tc " &
                               " JOIN  " &
                               " dmMonHoc d " &
                               " ON d.ID_mon = c.ID_mon " &
                               " LEFT JOIN  " &
                               " PLAN_GiaoVien e " &
                               " ON e.ID_cb = a.ID_cb " &
                               " LEFT JOIN  " &
                               " dmPhongHoc f " &
                               " ON f.ID_phong = a.ID_phong " &
                               " WHERE b.Huy_lop = 0 AND " & lstIDlop(i).Replace("-1,", "") & " IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) AND c.Ky_dang_ky = " & mKy_dang_ky &
                               " ORDER BY [INDEX]", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                        ' Keeps one row per subject and section for the class; the time and
                        ' teacher columns are then filled from all of that section's sessions.
                        Dim ds_in = _tkbLopHC.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_co_so", "Ten_lop_hp", "So_tin_chi")
                        ds_in.Columns.Add("Thoi_gian_bat_dau")
                        ds_in.Columns.Add("Thoi_gian_ket_thuc")
                        ds_in.Columns.Add("Ho_ten_gv")
                        ds_in.Columns.Add("Dien_thoai_gv")
                        For Each r As DataRow In ds_in.Rows
                            ' Matches on section name and subject code only, so every session of
                            ' the section feeds the start time, end time, teacher and phone
                            ' strings.
                            Dim r_time() As DataRow = _tkbLopHC.Select("Ten_lop_hp = '" & r("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & r("Ky_hieu").ToString.Replace("'", "''") & "'")
                            If r_time.Length > 0 Then

                                r("Thoi_gian_bat_dau") = GetListThoiGianBatDau(r_time)
                                r("Thoi_gian_ket_thuc") = GetListThoiGianKetThuc(r_time)
                                r("Ho_ten_gv") = GetListGiaoVien(r_time)
                                r("Dien_thoai_gv") = GetListDienThoaiGiaoVien(r_time)
                            End If
                        Next
                        ' The header comes from the class's own record. If no row comes back, the
                        ' title, class line and address stay empty and the report is still
                        ' printed.
                        Dim thongtinLop As DataTable = mdlCommon.GetThongTinLopHC(lstIDlop(i))
                        Dim diaChi = "" : Dim TieuDeHocKy = "" : Dim Lop = ""
                        If thongtinLop.Rows.Count > 0 Then
                            diaChi = thongtinLop.Rows(0)("Dia_chi").ToString
                            TieuDeHocKy = "THỜI KHÓA BIỂU HỌC KỲ " & cmbHocKy.Text
                            Lop = "LỚP " & thongtinLop.Rows(0)("Ten_lop").ToString.ToUpper() & " HỆ " & thongtinLop.Rows(0)("Ten_he").ToString.ToUpper() & " NGÀNH " & thongtinLop.Rows(0)("Chuyen_nganh").ToString.ToUpper()
                        End If

                        Dim report = New rptThoiKhoaBieuLopHanhChinhVALLALIN(ds_in, TieuDeHocKy, Lop, diaChi)
                        ' Each class report is rendered first so its pages exist before they are
                        ' appended to the merged document in class order.
                        report.CreateDocument()
                        reportMerge.Pages.AddRange(report.Pages)

                    End If
                Next
                ' Numbers pages across the whole merged document rather than restarting for each
                ' class.
                reportMerge.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(reportMerge)

            Else
                Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    End Class
