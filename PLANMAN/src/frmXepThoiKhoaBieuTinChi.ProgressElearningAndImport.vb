' Event handlers on the timetable form that build printed or exported timetable reports and run
' batch database jobs. The progress export adds one column per week of the week plan and marks
' each timetable row across its week span. The weekly and per-class handlers query timetable rows
' and pass them to XtraReport classes; the per-class print merges matching rows and joins each
' class's pages into one document. Other handlers create e-learning lecture records, bulk-insert
' students into credit class lists and open dialogs, most of them reading form fields such as
' Ky_dang_ky, mID_lops and the semester and year combo boxes.
Imports ESS.Bussines
Imports ESSConnect
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI

Partial Public Class frmXepThoiKhoaBieuTinChi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a week-by-week grid of the whole timetable and exports it to Excel through
    ''' rptThoiKhoaBieu_KhaoThi.
    ''' </summary>
    Private Sub btnInTienDo_Click(sender As Object, e As EventArgs) Handles btnInTienDo.Click
        Try
            Dim dtChung As New DataTable
            ' Ky_dang_ky is a form field set elsewhere; zero means no period is selected, so the
            ' handler shows a message and stops before any query.
            If Ky_dang_ky = 0 Then
                Thongbao("Vui lòng chọn đợt học tín chỉ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim arrP(2) As SqlParameter
            arrP(0) = New SqlParameter("@Hoc_ky", cmbHocKy.Text)
            arrP(1) = New SqlParameter("@Nam_hoc", cmbNamHoc.Text)
            arrP(2) = New SqlParameter("@Ky_dang_ky", Ky_dang_ky)

            ' Week plan rows for the chosen semester and year; each row's Tuan_thu becomes one
            ' grid column below.
            dtChung = Connect.SelectTableSP("PLan_KeHoachTuan_loadByHocKyNamHoc", arrP, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim bll As New ThoiKhoaBieu_OISP
            Dim dt As DataTable = bll.LoadThoiKhoaBieu_ToanTruong_ChiTiet(Ky_dang_ky)
            For i As Integer = 0 To dtChung.Rows.Count - 1
                ' Column names are "T_" plus the week number, so week 5 gives T_5. Adding a name
                ' that already exists throws, which the outer Catch reports.
                dt.Columns.Add("T_" + dtChung.Rows(i)("Tuan_thu").ToString)
            Next
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Non-numeric week bounds become 0. For Tu_tuan 3 and Den_tuan 5 the loop writes
                ' "H" into T_3, T_4 and T_5; weeks without a column are skipped, and if the start
                ' exceeds the end nothing is marked.
                Dim tuTuan As Integer = IIf(IsNumeric(dt.Rows(i)("Tu_tuan")), dt.Rows(i)("Tu_tuan"), 0)
                Dim denTuan As Integer = IIf(IsNumeric(dt.Rows(i)("Den_tuan")), dt.Rows(i)("Den_tuan"), 0)
                For j As Integer = tuTuan To denTuan
                    If dt.Columns.Contains("T_" & j) Then
                        dt.Rows(i)("T_" & j) = "H"
                    End If
                Next
            Next

            ' The report receives both the marked rows and the week plan, from which the week
            ' columns were built.
            Dim rpt As New rptThoiKhoaBieu_KhaoThi(dt, dtChung)
            ExportToExcel(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the timetable of one week for the selected period.
    ''' </summary>
    Private Sub btnTKBTuan_Click(sender As Object, e As EventArgs) Handles btnTKBTuan.Click
        Dim dtTKB As DataTable
        Dim Ten_lops As String = ""

        Try
            ' Stores the converted combo selection in the form field Tuan_thu; a value of zero or
            ' less shows a message box and prints nothing.
            Tuan_thu = GetTuanThu(cmbTuanThu.SelectedValue)
            If Tuan_thu > 0 Then
                dtTKB = bllTKB.LoadThoiKhoaBieu_Tuan(Tuan_thu, Ky_dang_ky)
                ' The report title joins the semester and year combo text; luDot and cmbTuanThu
                ' text are passed as further header values.
                Dim rpt As New rptThoiKhoaBieuTuan(dtTKB, "THỜI KHÓA BIỂU HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text, luDot.Text, cmbTuanThu.Text)
                PrintXtraReport(rpt)
            Else
                MessageBox.Show("Vui lòng chọn 1 bộ môn.")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    Private Sub cmbTuanThu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTuanThu.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' For each timetable event active on a fixed day, makes sure its credit class has a lesson
    ''' part named 'Học trực tuyến' and creates an e-learning lecture with start and end times when
    ''' the event has no pending one.
    ''' </summary>
    Private Sub mnElearning_Click(sender As Object, e As EventArgs) Handles mnElearning.Click
        Try
            Dim bllCategory As New DanhMuc_Bussines
            Dim bllJob As New ChuongTrinhDaoTao_Bussines(0, 0)
            ' Start time comes from the period row numbered Tiet+1 and end time from the row
            ' numbered Tiet+1+So_tiet; both are LEFT JOINs, so Gio and Phut may be null. Thu is
            ' shifted by 2, so a stored 0 becomes 2.
            Dim strSQL As String = "SELECT a.Tu_ngay,a.ID,a.ID_lop_tc,Ten_mon,a.Tiet,So_tiet,  e.Gio,e.Phut,Thu+2 AS Thu,f.Gio Gio_ketthuc,f.Phut Phut_ketthuc FROM PLAN_SuKiensTinCHi_TC a INNER JOIN PLAN_LopTinChi_TC b ON a.ID_lop_tc=b.ID_lop_tc INNER JOIN PLAN_MONTINCHI_TC c ON b.ID_mon_tc=c.ID_mon_tc INNER JOIN dmMonHoc d ON c.ID_mon=d.ID_mon LEFT JOIN E_ThoiGianHoc_TheoTiet e ON isnull(a.Tiet,0)+1=e.Tiet LEFT JOIN E_ThoiGianHoc_TheoTiet f ON isnull(a.Tiet,0)+1+So_tiet=f.Tiet WHERE  a.Thu>=0 AND a.Tiet>=0 AND c.ID_mon<>3836 AND a.Tu_ngay<='2020/04/28' AND a.Den_Ngay>='2020/04/28'"
            Dim dtSuKien As DataTable = bllCategory.LoadDanhMuc(strSQL)
            For i As Integer = 0 To dtSuKien.Rows.Count - 1
                Dim ID_khaubai As Integer = 0
                ' Reuses the first matching lesson part; otherwise ThemMoi_KhauBai_TuDong creates
                ' one and its return value is used as the ID.
                strSQL = "SELECT * FROM PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai WHERE ID_lop_tc=" & dtSuKien.Rows(i)("ID_lop_tc") & " AND Ten_bai=N'Học trực tuyến'"
                Dim dtBai As DataTable = bllCategory.LoadDanhMuc(strSQL)
                If dtBai.Rows.Count > 0 Then
                    ID_khaubai = dtBai.Rows(0)("ID")
                Else
                    ID_khaubai = bllJob.ThemMoi_KhauBai_TuDong(dtSuKien.Rows(i)("ID_lop_tc"))
                End If
                ' A lecture is created only when the event has no E_Baigiang row with Da_hoc = 0,
                ' so running the menu again does not add a second pending lecture for the same
                ' event.
                strSQL = "SELECT * FROM E_Baigiang WHERE Da_hoc=0 AND ID_sk_tkb=" & dtSuKien.Rows(i)("ID")
                Dim dtBaigiang As DataTable = bllCategory.LoadDanhMuc(strSQL)
                If dtBaigiang.Rows.Count = 0 Then
                    ' Thu values 2 to 8 each map to one fixed date within a single week; any other
                    ' value leaves ngay at the Date default.
                    Dim Thu As Integer = dtSuKien.Rows(i)("Thu")
                    Dim ngay As Date
                    If Thu = 2 Then ngay = "2020/04/27"
                    If Thu = 3 Then ngay = "2020/04/28"
                    If Thu = 4 Then ngay = "2020/04/29"
                    If Thu = 5 Then ngay = "2020/04/30"
                    If Thu = 6 Then ngay = "2020/05/01"
                    If Thu = 7 Then ngay = "2020/05/02"
                    If Thu = 8 Then ngay = "2020/05/03"

                    ' The end value is copied before the start time is added, so both begin at
                    ' midnight of the same day.
                    Dim ngay_ket_thuc As Date = ngay
                    ' Empty hour or minute counts as 0; Gio 7 and Phut 30 give a start at 07:30.
                    ngay = ngay.AddHours(IIf(dtSuKien.Rows(i)("Gio").ToString = "", 0, dtSuKien.Rows(i)("Gio")))
                    ngay = ngay.AddMinutes(IIf(dtSuKien.Rows(i)("Phut").ToString = "", 0, dtSuKien.Rows(i)("Phut")))

                    Dim Gio_ketthuc As Integer = 0
                    Dim Phut_ketthuc As Integer = 0
                    If dtSuKien.Rows(i)("Gio_ketthuc").ToString <> "" Then Gio_ketthuc = dtSuKien.Rows(i)("Gio_ketthuc")
                    ' The end minute is moved 5 minutes earlier: Gio_ketthuc 9 with Phut_ketthuc
                    ' 25 gives 09:20, and Phut_ketthuc 0 gives -5 minutes, so 8:00 becomes 7:55.
                    If dtSuKien.Rows(i)("Phut_ketthuc").ToString <> "" Then Phut_ketthuc = dtSuKien.Rows(i)("Phut_ketthuc") - 5

                    ngay_ket_thuc = ngay_ket_thuc.AddHours(Gio_ketthuc)
                    ngay_ket_thuc = ngay_ket_thuc.AddMinutes(Phut_ketthuc)

                    ' Passes the event ID, its length in periods and the shifted Thu along with
                    ' the computed start and end.
                    bllJob.ThemMoi_BaiGiang_TuDong(ID_khaubai, dtSuKien.Rows(i)("Ten_mon"), ngay, ngay_ket_thuc, dtSuKien.Rows(i)("ID"), dtSuKien.Rows(i)("So_tiet"), dtSuKien.Rows(i)("Thu"))

                End If
            Next

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the configuration dialog modally; any exception is ignored without a message.
    ''' </summary>
    Private Sub PhânEmailChoZoomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PhânEmailChoZoomToolStripMenuItem.Click
        Try
            Dim frm As New lorlaVia_Elearning_Config
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbSoSukien_Click(sender As Object, e As EventArgs) Handles lbSoSukien.Click
    End Sub

    ''' <summary>
    ''' Opens the timetable import dialog modally.
    ''' </summary>
    Private Sub mnImportThoiKhoaBieu_Click(sender As Object, e As EventArgs) Handles mnImportThoiKhoaBieu.Click
        Try
            Dim frm As New frmImportTKB
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Registers students of each listed administrative class into every non-practice credit class
    ''' of the selected period.
    ''' </summary>
    Private Sub mnDangKyTuDong_Click(sender As Object, e As EventArgs) Handles mnDangKyTuDong.Click
        Try
            ' Only the three listed user names, compared after lower-casing the current user name,
            ' may run this; others get a message.
            Dim lstAdmin() As String = "supportuser,admin,schooladmin".Split(",")
            If lstAdmin.Contains(gobjUser.UserName.ToLower()) Then
                If Ky_dang_ky = 0 Then
                    Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                ' Credit classes with isThuc_hanh = 0 in the selected Ky_dang_ky, each with its
                ' text list of administrative class IDs in ID_lops.
                Dim dtChung As DataTable = Connect.SelectTable("SELECT ID_lop_tc,ID_Lops FROM PLAN_LOPTINCHI_TC WHERE isThuc_hanh = 0 AND ID_mon_tc in (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky in(" & Ky_dang_ky & "))", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' Clone copies only the schema, giving an empty table for collecting rows whose
                ' insert failed.
                Dim dtLoi As DataTable = dtChung.Clone()

                For indx As Integer = 0 To dtChung.Rows.Count - 1
                    If dtChung.Rows(indx)("ID_lops").ToString() <> "" Then
                        ' Rows whose ID_lops is empty or not numeric are skipped without being
                        ' recorded as errors.
                        If IsNumeric(dtChung.Rows(indx)("ID_lops").ToString()) = False Then
                            Continue For
                        End If
                        ' Copies every student of the listed classes whose Trang_thai is 0 into
                        ' the credit class list with Duyet set to 0.
                        Dim strSQL As String = "insert into STU_DanhSachLopTinChi(ID_lop_tc, ID_sv, Duyet) select " & dtChung.Rows(indx)("ID_lop_tc") & ", ID_sv, 0 as Duyet from STU_DANHSACH where ID_lop in (" & dtChung.Rows(indx)("ID_lops") & ") and Trang_thai =0 "

                        ' Each insert has its own Try, so one failing class is recorded and the
                        ' loop continues with the next.
                        Try
                            Connect.Execute(strSQL)
                        Catch ex As Exception
                            dtLoi.ImportRow(dtChung.Rows(indx))
                        End Try
                    End If
                Next
                ' The success message appears even when some inserts failed; the failed rows are
                ' then exported to Excel on A3.
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                If dtLoi.Rows.Count > 0 Then
                    ExportToExcel(dtLoi, Nothing, System.Drawing.Printing.PaperKind.A3, True)
                End If
            Else
                Thongbao("Tài khoản của bạn không có quyền truy cập chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints one timetable per administrative class listed in mID_lops, all joined into a single
    ''' document with continuous page numbers.
    ''' </summary>
    Private Sub btnInTheoLop_Click(sender As Object, e As EventArgs) Handles btnInTheoLop.Click
        Try
            ' luDot.EditValue must be above 0; otherwise a message is shown and nothing prints.
            If luDot.EditValue > 0 Then
                Dim Noi_Dung_Form = "Nhập 1 để cho phép che đi lịch nghỉ lễ" + vbCrLf + "Nhập 0 để không che đi lịch nghỉ lễ"
                ' The InputBox text is converted to Integer; 1 hides holidays in the week list and
                ' any other number shows them. Text that is not a number throws and is reported by
                ' the outer Catch.
                Dim LaCheNgayNghi As Integer = InputBox(Noi_Dung_Form, "Xác nhận", 1, -1, -1)

                ' Each numeric item of the split list yields its own pages; non-numeric items are
                ' skipped.
                Dim mID_lops_arr() As String = mID_lops.Split(",")
                Dim _rpt = New XtraReport()
                ' Empty container report whose Pages collection receives the pages of each class
                ' report below.
                _rpt.CreateDocument()
                ' Gắn vào thòi khóa biểu
                For i As Integer = 0 To mID_lops_arr.Length - 1
                    If IsNumeric(mID_lops_arr(i)) Then

                        ' Holidays that fall inside a planned week of the semester linked to
                        ' Ky_dang_ky, with an empty Thus column filled in by the loop below.
                        Dim dtNgayNghi = Connect.SelectTable(" SELECT a.*, b.Tuan_thu,'' Thus FROM PLAN_NgayNghiLe a JOIN " &
                                                             " PLAN_KeHoachTuan b ON b.Tu_ngay <= a.Tu_ngay" &
                                                             " And b.Den_ngay >= a.Den_ngay JOIN " &
                                                             " PLAN_KeHoachNam c ON c.ID_kh = b.ID_kh JOIN " &
                                                             " PLAN_KeHoachKy d ON d.Nam_hoc = c.Nam_hoc JOIN " &
                                                             " PLAN_HocKyDangKy_TC e ON e.Hoc_ky = d.Hoc_ky" &
                                                             " AND e.Nam_hoc = d.Nam_hoc " &
                                                             " WHERE e.Ky_dang_ky = " & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        For Each item As DataRow In dtNgayNghi.Rows

                            Dim StartDate As Date
                            Dim EndDate As Date

                            StartDate = CType(item("Tu_ngay"), Date)
                            EndDate = CType(item("Den_ngay"), Date)
                            Dim Thu = ""
                            ' Walks each day from Tu_ngay to Den_ngay. Sunday is written "CN" and
                            ' other days as DayOfWeek+1, so a Friday-to-Sunday holiday gives
                            ' "6,7,CN".
                            Do While (StartDate <= EndDate)

                                If StartDate <= StartDate And StartDate <= EndDate Then
                                    Dim ThuObj = "CN"
                                    If Integer.Parse(CType(StartDate.DayOfWeek, String)) > 0 Then
                                        ThuObj = Integer.Parse(CType(StartDate.DayOfWeek, String)) + 1
                                    End If
                                    Thu = Thu & ThuObj & ","
                                End If
                                StartDate = StartDate.AddDays(1)
                            Loop
                            ' Drops the trailing comma left by the last day.
                            If Thu.Contains(",") Then
                                Thu = Thu.Substring(0, Thu.Length - 1)
                            End If
                            item("Thus") = Thu
                        Next
                        ' Period list where VALUE is Tiet+1 and NAME is its last digit.
                        Dim dtTiet = Connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        ' Weeks of the semester between its Tu_tuan and Den_tuan; NAME is the last
                        ' digit of the week number, so week 12 gives "2".
                        Dim dtTuan As DataTable = Connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay" +
                                                                      " FROM PLAN_KeHoachNam a JOIN " +
                                                                      " Plan_KeHoachKy b" +
                                                                      " ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "'" +
                                                                      " JOIN " +
                                                                      " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                        ' Timetable events of non-cancelled credit classes whose ID_lops list
                        ' contains this class. Thu is shown as Thu+2 with 0 and 1 blank and 8 as
                        ' "CN", Tiet as Tiet+1 with 0 blank; INDEX 999 puts events with negative
                        ' Thu last. Si_so counts registrations not cancelled or withdrawn.
                        Dim dtTKB As DataTable = Connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop, " &
                                                                     " d.Ky_hieu, d.Ten_mon, ISNULL(e.Ma_cb,'') AS Ma_cb, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, ISNULL(f.So_phong,'') AS So_phong," &
                                                                     " CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE CONVERT(NVARCHAR(50),(a.Thu +2)) END AS Thu, " &
                                                                     " CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet, " &
                                                                     " a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan,b.Ten_lop_hp,(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE " &
                                                                     "ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so, " &
                                                                     " CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX], " &
                                                                     " CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat," &
                                                                     " (SELECT STUFF((SELECT ',' + Ma_co_so FROM " &
                                                                     " (      SELECT DISTINCT cs.Ma_co_so FROM STU_Lop lop JOIN      dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,','))" &
                                                                     "  ) tbCoSo " &
                                                                     " FOR XML PATH('')),1,1,'')) as Ma_co_so" &
                                                                     " FROM PLAN_SukiensTinChi_TC a JOIN " &
                                                                     " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " &
                                                                     " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " &
                                                                     " dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN " &
                                                                     " PLAN_GiaoVien e ON e.ID_cb = a.ID_cb LEFT JOIN " &
                                                                     " dmPhongHoc f ON f.ID_phong = a.ID_phong" &
                                                                     " WHERE b.Huy_lop = 0 AND " & mID_lops_arr(i).Replace("-1,", "") & " IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) AND c.Ky_dang_ky = " & Ky_dang_ky &
                                                                     " ORDER BY [INDEX], a.Thu, a.Tiet", False, CacheConnect.CacheExpiryTime.FiveMinutes)


                        ' Gắn tiết và tuần của hệ thống vào
                        Dim dtGroup As DataTable = dtTKB.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "Tiet", "So_tiet", "So_phong", "Tinh_chat", "Ma_co_so", "Ten_lop_hp")

                        ' Filled per distinct row with the merged period and week strings.
                        dtGroup.Columns.Add("Tiets")
                        dtGroup.Columns.Add("Tuans")
                        For Each dataNgayThu As DataRow In dtGroup.Rows
                            If dataNgayThu("Ky_hieu") = "441147" Then
                                dataNgayThu("Ky_hieu") = "441147"
                            End If
                            ' Rows that share section, subject code, day, room, length, start
                            ' period and lecturer are merged into one output row. All values are
                            ' compared as text.
                            Dim RowArrFilter As DataRow() = dtTKB.Select("Ten_lop_hp = '" & dataNgayThu("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & dataNgayThu("Ky_hieu").ToString.Replace("'", "''") & "' AND Thu = '" & dataNgayThu("Thu") & "' AND So_phong = '" & dataNgayThu("So_phong").ToString.Replace("'", "''") & "' AND So_tiet = '" & dataNgayThu("So_tiet") & "' AND Tiet = '" & dataNgayThu("Tiet") & "' AND Ma_cb = '" & dataNgayThu("Ma_cb").ToString().Replace("'", "''") & "'")
                            ' GetListTiet and the week builders each get a fresh copy of the
                            ' lookup table, so nothing written by one row reaches the next.
                            If RowArrFilter.Length > 0 Then
                                dataNgayThu("Tiets") = GetListTiet(RowArrFilter, dtTiet.Copy())
                                ' With the holiday option, GetListTuanCheNgayNghi also receives
                                ' the holiday rows with their filled Thus.
                                If LaCheNgayNghi = 1 Then
                                    dataNgayThu("Tuans") = GetListTuanCheNgayNghi(RowArrFilter, dtTuan.Copy(), dtNgayNghi)
                                Else
                                    dataNgayThu("Tuans") = GetListTuan(RowArrFilter, dtTuan.Copy())
                                End If

                            End If
                        Next
                        ' The header uses the first row returned for the class; with no row it is
                        ' only "Lớp: ".
                        Dim dtLop As DataTable = GetThongTinLopHC(mID_lops_arr(i))
                        Dim strTenlop As String = ""
                        If dtLop.Rows.Count > 0 Then
                            strTenlop = "Lớp: " & dtLop.Rows(0)("Ten_lop") & " -Sĩ số: " & dtLop.Rows(0)("Si_so") & " -" & dtLop.Rows(0)("Ten_khoa")
                        Else
                            strTenlop = "Lớp: "
                        End If
                        ' The subtitle reads the first week row, so an empty dtTuan throws, and
                        ' the outer Catch reports it.
                        Dim _rptThoiKhoaBieu = New rptThoiKhoaBieuTheoLop(dtGroup, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text, strTenlop, GetChuoi(dtTiet), GetChuoi(dtTuan), "Tuần " & dtTuan.Rows(0)("VALUE") & " - ngày " & CType(dtTuan.Rows(0)("Tu_ngay"), Date).ToString("dd/MM/yyyy"))

                        ' Each class report is rendered before its pages are appended to the
                        ' container.
                        _rptThoiKhoaBieu.CreateDocument()
                        _rpt.Pages.AddRange(_rptThoiKhoaBieu.Pages)
                    End If
                Next
                ' Numbers pages across all appended class reports as one sequence before printing.
                _rpt.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(_rpt)
            Else
                Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
