' Prints credit-course timetables in three ways and opens a room-schedule check form. The three
' print handlers run the same pipeline: load the period lookup (dtTiet) and the week lookup
' (dtTuan) for the selected term and year, load the schedule rows, collapse them into distinct
' report lines, then fill each line's Tiets and Tuans text from the source rows that match it
' through GetListTiet/GetListTuan. The day print builds a single report. The room and teacher
' prints build one report per selected item and merge all their pages into one XtraReport before
' printing. Every handler reads the shared form state cmbHocKy, cmbNamHoc and mKy_dang_ky, and
' shows any exception through Thongbao.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports ESSConnect

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the teaching timetable that the stored procedure returns for mKy_dang_ky and a date
    ''' the user types in.
    ''' </summary>
    Private Sub btnInTkbTheoNgay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInTkbTheoNgay.Click
        Try
            ' A batch must be chosen in luDot first. Otherwise only the "no batch chosen" message
            ' appears.
            If luDot.EditValue > 0 Then
                Dim nhap_ngay As String = InputBox("Nhập ngày/ tháng/ năm", "Nhập")
                If IsDate(nhap_ngay) Then
                    ' Period lookup: VALUE is the stored Tiet plus one, and NAME is the last digit
                    ' of that value. For example, Tiet 11 gives VALUE 12 and NAME "2".
                    Dim dtTiet As DataTable = connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc")
                    ' Week lookup: the plan-year weeks whose Tuan_thu lies inside the chosen
                    ' term's Tu_tuan..Den_tuan range. For example, a term covering weeks 20–38
                    ' gives 19 rows, with NAME "0" to "8" twice over. Quotes in the year text are
                    ' doubled before it goes into the SQL.
                    Dim dtTuan As DataTable = connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay FROM PLAN_KeHoachNam a JOIN " & " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" + cmbNamHoc.Text.Replace("'", "''") + "' JOIN " & " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ")
                    Dim sPara(1) As SqlParameter
                    sPara(0) = New SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                    ' The date is checked with IsDate just above, so CDate here gets a string it
                    ' can parse.
                    sPara(1) = New SqlParameter("@Tu_ngay", CDate(nhap_ngay))
                    Dim dt As DataTable = connect.SelectTableSP("PLAN_LopTinChi_TC_SelectThanhTraGiangDay", sPara)
                    ' Distinct rows over these eight columns, so several source rows for the same
                    ' course, class, teacher, day and room collapse into a single report line.
                    Dim dt2 As DataTable = dt.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "So_phong")
                    dt2.Columns.Add("Tiets")
                    dt2.Columns.Add("Tuans")
                    '''add tiết và tuần thụ vào datatable
                    For Each row As DataRow In dt2.Rows
                        ' Finds all source rows behind this report line using five of its columns.
                        ' Quotes in the text values are doubled so they do not end the filter
                        ' literal.
                        Dim rowDong() As DataRow = dt.Select("Ky_hieu = '" & row("Ky_hieu").ToString.Replace("'", "''") & "' AND Ten_lop = '" & row("Ten_lop").ToString.Replace("'", "''") & "' AND Ma_cb = '" & row("Ma_cb").ToString.Replace("'", "''") & "' AND Thu = '" & row("Thu") & "' AND So_phong = '" & row("So_phong").ToString.Replace("'", "''") & "'")
                        ' Tiets and Tuans are filled when at least one source row matches. No
                        ' match leaves both columns empty for that line.
                        If rowDong.Length > 0 Then
                            ' Each call gets its own copy of the lookup tables, so the shared
                            ' dtTiet and dtTuan stay as loaded for the next line.
                            row("Tiets") = GetListTiet(rowDong, dtTiet.Copy)
                            row("Tuans") = GetListTuan(rowDong, dtTuan.Copy)
                        End If
                    Next
                    ' The header is built from the term value and the year text, e.g. "HỌC KỲ: 1 -
                    ' NĂM HỌC: " followed by the year.
                    Dim rpt As New rptThoiKhoaBieuTheoNgay(dt2, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text)
                    PrintXtraReport(rpt)
                Else
                    ' An unparsable date stops the print before any query runs.
                    Thongbao("Ngày nhập vào không đúng", vbInformation, "Thông báo")
                    Return
                End If
            Else
                Thongbao("Chưa chọn đợt", vbInformation, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo")
        End Try
    End Sub
#Region "In theo phòng học"
    ''' <summary>
    ''' Prints one timetable per room picked in the dialog, all merged into one print job. If no
    ''' batch is chosen, nothing is shown.
    ''' </summary>
    Private Sub btnInTheoPhong_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInTheoPhong.Click
        Try
            If luDot.EditValue > 0 Then
                Dim frm As New lorlaVia_ChonPhongHoc()
                frm.ShowDialog()
                ' The dialog returns its chosen rooms as a DataTable in Tag. A Nothing Tag means
                ' the user left without choosing, so nothing is printed.
                If frm.Tag Is Nothing Then
                    Return
                End If
                Dim dt_Phong As DataTable = frm.Tag
                ' An empty report whose document is created at once, so its Pages collection can
                ' take the pages of each room's report.
                Dim Collection As XtraReport = New DevExpress.XtraReports.UI.XtraReport
                Collection.CreateDocument()
                ' Rows with an ID_phong of zero or less are skipped and add no pages.
                For i As Integer = 0 To dt_Phong.Rows.Count - 1 Step 1
                    Dim ID_phong As Integer = dt_Phong.Rows(i)("ID_phong")
                    If ID_phong > 0 Then
                        ' Both lookups are reloaded for every room with the same queries, so every
                        ' room's report is built from identical period and week tables.
                        Dim dtTiet As DataTable = connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc")
                        Dim dtTuan As DataTable = connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay FROM PLAN_KeHoachNam a JOIN " & " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" + cmbNamHoc.Text.Replace("'", "''") + "' JOIN " & " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ")

                        ' Thu is shown as the stored value plus two: stored -2 or -1 give an empty
                        ' text, 6 gives "CN", and 0 gives "2". INDEX puts negative days at 999, so
                        ' unplaced events sort last. Ten_lop and Ma_co_so are comma lists built
                        ' with FOR XML PATH, and STUFF removes the leading comma. Si_so counts
                        ' students who are neither cancelled nor withdrawn. Cancelled classes are
                        ' left out.
                        Dim dtView As DataTable = connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop,  d.Ky_hieu, d.Ten_mon, ISNULL(e.Ma_cb,'') AS Ma_cb, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, ISNULL(f.So_phong,'') AS So_phong, CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE CONVERT(NVARCHAR(50),(a.Thu +2)) END AS Thu,  CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet,  a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan,b.Ten_lop_hp,(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so,  CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX],  CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat, (SELECT STUFF((SELECT ',' + Ma_co_so FROM  (      SELECT DISTINCT cs.Ma_co_so FROM STU_Lop lop JOIN      dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,','))  ) tbCoSo  FOR XML PATH('')),1,1,'')) as Ma_co_so FROM PLAN_SukiensTinChi_TC a JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN  dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN  PLAN_GiaoVien e ON e.ID_cb = a.ID_cb LEFT JOIN  dmPhongHoc f ON f.ID_phong = a.ID_phong WHERE b.Huy_lop = 0 AND a.ID_phong = " + ID_phong.ToString + " AND c.Ky_dang_ky = " + mKy_dang_ky.ToString + " ORDER BY [INDEX]")

                        ' Tu_tuan, Den_tuan and the date columns are not in this distinct list.
                        ' Events that differ only in their week span therefore merge into one
                        ' line, and their spans are combined into Tuans.
                        Dim dtMfg As DataTable = dtView.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "Tiet", "So_tiet", "So_phong", "Tinh_chat", "Ma_co_so", "Ten_lop_hp")
                        dtMfg.Columns.Add("Tiets")
                        dtMfg.Columns.Add("Tuans")
                        '''add tiết và tuần thụ vào datatable
                        For Each row As DataRow In dtMfg.Rows
                            ' Matches on section name, course code, day, room, period count, start
                            ' period and teacher code, so each line only draws on the events of
                            ' one teacher.
                            Dim rowDong() As DataRow = dtView.Select("Ten_lop_hp = '" & row("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & row("Ky_hieu").ToString.Replace("'", "''") & "' AND Thu = '" & row("Thu") & "' AND So_phong = '" & row("So_phong").ToString.Replace("'", "''") & "' AND So_tiet = '" & row("So_tiet") & "' AND Tiet = '" & row("Tiet") & "' AND Ma_cb = '" & row("Ma_cb").ToString().Replace("'", "''") & "'")
                            If rowDong.Length > 0 Then
                                row("Tiets") = GetListTiet(rowDong, dtTiet.Copy)
                                row("Tuans") = GetListTuan(rowDong, dtTuan.Copy)
                            End If
                        Next
                        ' The subtitle uses the first row of dtTuan. A term with no weeks makes
                        ' Rows(0) throw, and the Catch then shows the message and prints nothing
                        ' at all.
                        Dim rpt As New rptThoiKhoaBieuTheoLop(dtMfg, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text, "Phòng: " & dt_Phong.Rows(i)("So_phong"), GetChuoi(dtTiet), GetChuoi(dtTuan), "Tuần " & dtTuan.Rows(0)("VALUE") & " - ngày " & CDate(dtTuan.Rows(0)("Tu_ngay")).ToString("dd/MM/yyyy"))
                        rpt.CreateDocument()
                        ' The room report must create its document before its pages exist to be
                        ' copied into the combined report.
                        Collection.Pages.AddRange(rpt.Pages)
                    End If
                Next
                ' Page numbers run on across all rooms instead of restarting for each report.
                Collection.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(Collection)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo")
        End Try
    End Sub
#End Region

#Region "In thời khóa biểu theo giáo viên"
    ''' <summary>
    ''' Prints one timetable per teacher picked in the dialog, with the option to hide weeks that
    ''' fall on public holidays.
    ''' </summary>
    Private Sub btnInTheoGiaoVien_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInTheoGiaoVien.Click
        Try
            If luDot.EditValue > 0 Then
                Dim frm As New lorlaVia_ChonGiaoVien()
                frm.ShowDialog()
                If frm.Tag Is Nothing Then
                    Return
                End If
                ' The prompt asks for 1 to hide holiday dates or 0 to keep them. Any value other
                ' than 1 keeps them.
                Dim tb As String = "Nhập 1 để cho phép che đi lịch nghỉ lễ" + vbNewLine +
                "Nhập 0 để không che đi lịch nghỉ lễ"
                ' The reply is converted to Integer. An empty reply or a cancelled box fails the
                ' conversion, the Catch shows the error, and nothing prints.
                Dim n As Integer = InputBox(tb, "Xác nhận", 1)
                Dim dt_Teacher As DataTable = frm.Tag
                Dim Collection As XtraReport = New DevExpress.XtraReports.UI.XtraReport
                Collection.CreateDocument()
                For i As Integer = 0 To dt_Teacher.Rows.Count - 1 Step 1
                    Dim ID_cb As String = dt_Teacher.Rows(i)("ID_cb")
                    ' Only IDs that pass IsGuid are queried, and each such ID is placed inside
                    ' quotes in the schedule SQL. Other IDs produce no pages.
                    If IsGuid(ID_cb) Then
                        ' Holidays are joined to the plan weeks that fully contain their date
                        ' range, limited to the years and terms linked to mKy_dang_ky. The empty
                        ' Thus column is filled in just below.
                        Dim dtNgayNghi As DataTable = connect.SelectTable("SELECT a.*, b.Tuan_thu,'' Thus FROM PLAN_NgayNghiLe a JOIN " & vbNewLine & "PLAN_KeHoachTuan b ON b.Tu_ngay <= a.Tu_ngay And b.Den_ngay >= a.Den_ngay JOIN " & vbNewLine & "PLAN_KeHoachNam c ON c.ID_kh = b.ID_kh JOIN " & vbNewLine & "PLAN_KeHoachKy d ON d.Nam_hoc = c.Nam_hoc JOIN " & vbNewLine & "PLAN_HocKyDangKy_TC e ON e.Hoc_ky = d.Hoc_ky AND e.Nam_hoc = d.Nam_hoc " & vbNewLine & "WHERE e.Ky_dang_ky = " & mKy_dang_ky & "")
                        For Each row As DataRow In dtNgayNghi.Rows
                            Dim fromdate As Date = row("Tu_ngay")
                            Dim toDate As Date = row("Den_ngay")
                            Dim s As String = ""
                            Dim z As String
                            ' Walks each day of the holiday and writes the same day labels the
                            ' schedule query uses. Sunday becomes "CN", and any other day becomes
                            ' its DayOfWeek number plus one. For example, a Friday-to-Sunday
                            ' holiday gives "6,7,CN".
                            While fromdate <= toDate
                                If fromdate <= fromdate And fromdate <= toDate Then
                                    z = "CN"
                                    If Integer.Parse(fromdate.DayOfWeek) > 0 Then
                                        z = Integer.Parse(fromdate.DayOfWeek) + 1
                                    End If
                                    s &= z & ","
                                End If
                                fromdate = fromdate.AddDays(1)
                            End While
                            ' Removes the trailing comma. A holiday whose Tu_ngay is after its
                            ' Den_ngay leaves Thus empty.
                            If s.Contains(",") Then
                                s = s.Substring(0, s.Length - 1)
                            End If
                            row("Thus") = s
                        Next
                        Dim dtTiet As DataTable = connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc")
                        Dim dtTuan As DataTable = connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay FROM PLAN_KeHoachNam a JOIN " & " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" + cmbNamHoc.Text.Replace("'", "''") + "' JOIN " & " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ")

                        ' The same schedule query as the room print, filtered by teacher instead
                        ' of room.
                        Dim dtView As DataTable = connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop,  d.Ky_hieu, d.Ten_mon, ISNULL(e.Ma_cb,'') AS Ma_cb, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, ISNULL(f.So_phong,'') AS So_phong, CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE CONVERT(NVARCHAR(50),(a.Thu +2)) END AS Thu,  CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet,  a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan,b.Ten_lop_hp,(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so,  CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX],  CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat, (SELECT STUFF((SELECT ',' + Ma_co_so FROM  (      SELECT DISTINCT cs.Ma_co_so FROM STU_Lop lop JOIN      dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,','))  ) tbCoSo  FOR XML PATH('')),1,1,'')) as Ma_co_so FROM PLAN_SukiensTinChi_TC a JOIN  PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN  dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN  PLAN_GiaoVien e ON e.ID_cb = a.ID_cb LEFT JOIN  dmPhongHoc f ON f.ID_phong = a.ID_phong WHERE b.Huy_lop = 0 AND a.ID_cb = '" + ID_cb + "' AND c.Ky_dang_ky = " + mKy_dang_ky.ToString + " ORDER BY [INDEX]")
                        Dim dtMfg As DataTable = dtView.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "Tiet", "So_tiet", "So_phong", "Tinh_chat", "Ma_co_so", "Ten_lop_hp")
                        dtMfg.Columns.Add("Tiets")
                        dtMfg.Columns.Add("Tuans")
                        '''add tiết và tuần thụ vào datatable
                        For Each row As DataRow In dtMfg.Rows
                            ' Teacher code is not part of this match, because dtView already holds
                            ' a single teacher's events.
                            Dim rowDong() As DataRow = dtView.Select("Ten_lop_hp = '" & row("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & row("Ky_hieu").ToString.Replace("'", "''") & "' AND Thu = '" & row("Thu") & "' AND So_phong = '" & row("So_phong").ToString.Replace("'", "''") & "' AND So_tiet = '" & row("So_tiet") & "' AND Tiet = '" & row("Tiet") & "'")
                            If rowDong.Length > 0 Then
                                row("Tiets") = GetListTiet(rowDong, dtTiet.Copy)
                                ' With n = 1, the holiday table is passed as well, so
                                ' GetListTuanCheNgayNghi can hide the holiday weeks. Otherwise the
                                ' plain week list is used.
                                If n = 1 Then
                                    row("Tuans") = GetListTuanCheNgayNghi(rowDong, dtTuan.Copy, dtNgayNghi)
                                Else
                                    row("Tuans") = GetListTuan(rowDong, dtTuan.Copy)
                                End If
                            End If
                        Next
                        ' Header line with the teacher's name, staff code and faculty, taken from
                        ' the first row. An unknown teacher gets only the label.
                        Dim dtTeacher As DataTable = GetThongTinGiaoVien(ID_cb)
                        Dim gv As String = ""
                        If dtTeacher.Rows.Count > 0 Then
                            gv = "Giáo viên: " & dtTeacher.Rows(0)("Ho_ten") & " -Mã cán bộ: " & dtTeacher.Rows(0)("Ma_cb") & " -" & dtTeacher.Rows(0)("Ten_khoa")
                        Else
                            gv = "Giáo viên: "
                        End If
                        ' Here the header shows the full week number (VALUE), as the room
                        ' report does.
                        Dim rpt As New rptThoiKhoaBieuTheoLop(dtMfg, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text, gv, GetChuoi(dtTiet), GetChuoi(dtTuan), "Tuần " & dtTuan.Rows(0)("VALUE") & " - ngày " & CDate(dtTuan.Rows(0)("Tu_ngay")).ToString("dd/MM/yyyy"))
                        rpt.CreateDocument()
                        Collection.Pages.AddRange(rpt.Pages)
                    End If
                Next
                Collection.PrintingSystem.ContinuousPageNumbering = True
                PrintXtraReport(Collection)
            Else
                Thongbao("Chưa chọn đợt", vbInformation, "Thông báo")
            End If
        Catch ex As Exception
            ' Unlike the other handlers, this one shows the full exception text, stack trace
            ' included.
            Thongbao(ex.ToString, vbInformation, "Thông báo")
        End Try
    End Sub
#End Region

#Region "kiểm tra tình trạng roll trùng phòng"
    ''' <summary>
    ''' Opens the room-by-week schedule check for the current term, year, registration term and
    ''' selected week.
    ''' </summary>
    Private Sub mnKiemTraLichBanPhong_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnKiemTraLichBanPhong.Click
        ''get phong theo lich hoc trung
        Try
            Dim frm As lorlaVia_LichPhongTheoTuanThu
            ' CInt fails on an empty or non-numeric term or week. The Catch shows the message, and
            ' the check form does not open.
            frm = New lorlaVia_LichPhongTheoTuanThu(CInt(cmbHocKy.Text), cmbNamHoc.Text, mKy_dang_ky, GetTuanThu(CInt(cmbTuanThu.SelectedValue)))
            ' The form is shown modally and centred on the screen. The handler ends when it
            ' closes.
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class
