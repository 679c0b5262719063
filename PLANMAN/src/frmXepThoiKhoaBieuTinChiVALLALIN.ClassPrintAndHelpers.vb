' Prints the timetable for each selected class, and supplies helpers that turn timetable rows into
' fixed-width strip strings for the report. The click handler loads holiday rows, the period table
' and the semester's week table. It then groups each class's credit-class sessions into distinct
' slots. For every slot it asks GetListTiet, and either GetListTuan or GetListTuanCheNgayNghi, to
' mark the periods and weeks the slot covers. Those helpers write into the SYS column of the table
' they receive, so callers pass a fresh copy per slot, and the pages of each class report are
' appended to one combined report handed to PrintXtraReport.
Imports DevExpress.Utils.MVVM.Services
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Mask.Design
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports ESS.Objects

Imports ESSConnect
Imports TorvoLor

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when a period is chosen in luDot. Class ids come from mID_lops as a comma list,
    ''' and non-numeric entries are skipped, so an empty list gives a combined report with no pages.
    ''' </summary>
    Private Sub btnInTheoLop_Click(sender As Object, e As EventArgs) Handles btnInTheoLop.Click
        Try
            If luDot.EditValue > 0 Then
                Dim chonPhuongAn As String = "Nhập 1 để cho phép che đi lịch nghỉ lễ" & vbCrLf & "Nhập 0 để không che đi lịch nghỉ lễ"
                ' The InputBox text is converted to Integer. Only 1 turns on holiday hiding and
                ' any other number uses the plain week strip; non-numeric or empty input raises an
                ' exception that the Catch reports.
                Dim vOption As Integer = InputBox(chonPhuongAn, "Xác nhận", 1)
                Dim ar As String() = mID_lops.Split(",")
                ' rpt_Class acts as a container: it is rendered while empty and later receives the
                ' pages of each class's own report.
                Dim rpt_Class As New XtraReport()
                rpt_Class.CreateDocument()
                For count = 0 To ar.Length - 1
                    If IsNumeric(ar(count)) Then
                        ' Loads the holidays of term mKy_dang_ky together with the week number
                        ' they fall in. The join keeps a holiday only when its whole date range
                        ' lies inside one planned week. The empty Thus column is filled below with
                        ' weekday codes.
                        Dim dt_ngaynghi As DataTable = ESSConnect.Connect.SelectTable("SELECT a.*, b.Tuan_thu,'' Thus FROM PLAN_NgayNghiLe a " +
                            "JOIN PLAN_KeHoachTuan b ON b.Tu_ngay <= a.Tu_ngay " +
                            "And b.Den_ngay >= a.Den_ngay " +
                            "JOIN PLAN_KeHoachNam c ON c.ID_kh = b.ID_kh " +
                            "JOIN PLAN_KeHoachKy d ON d.Nam_hoc = c.Nam_hoc " +
                            "JOIN PLAN_HocKyDangKy_TC e ON e.Hoc_ky = d.Hoc_ky AND e.Nam_hoc = d.Nam_hoc " +
                            "WHERE e.Ky_dang_ky = " & mKy_dang_ky, False, 300)
                        For Each dr As DataRow In dt_ngaynghi.Rows
                            Dim vTuNgay As Date = dr("Tu_ngay")
                            Dim vDenNgay As Date = dr("Den_ngay")
                            Dim nghi As String = ""
                            ' Walks each day of the holiday and records its weekday in the same
                            ' code the schedule query uses for Thu: Sunday is CN and other days
                            ' are DayOfWeek + 1. Example: Friday to Monday gives 6,7,CN,2 once the
                            ' trailing comma is removed.
                            While vTuNgay <= vDenNgay
                                If vTuNgay <= vTuNgay And vTuNgay <= vDenNgay Then
                                    Dim n As String = "CN"
                                    If Integer.Parse(vTuNgay.DayOfWeek) > 0 Then
                                        n = Integer.Parse(vTuNgay.DayOfWeek) + 1
                                    End If
                                    nghi = nghi & n & ","
                                End If
                                vTuNgay = vTuNgay.AddDays(1)
                            End While
                            If nghi.Contains(",") Then
                                nghi = nghi.Substring(0, nghi.Length - 1)
                            End If
                            dr("Thus") = nghi
                        Next
                        ' Period ruler: VALUE is the period number (Tiet + 1) and NAME its last
                        ' digit, for a one-character cell. SYS starts as '-' and is overwritten
                        ' for periods in use.
                        Dim dtTiet As DataTable = ESSConnect.Connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc", False, 300)
                        ' Week ruler for the semester and year picked in cmbHocKy and cmbNamHoc,
                        ' limited to the semester's week range. It uses the same VALUE/NAME/SYS
                        ' layout as the period ruler, plus the week dates.
                        Dim dtTuan As DataTable = ESSConnect.Connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay FROM PLAN_KeHoachNam a " +
                            "JOIN  Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "' " +
                            "JOIN " +
                            " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ", False, 300)
                        ' Sessions of non-cancelled credit classes that include this class id in
                        ' ID_lops for the term. Thu is shifted by 2, so 0..5 become 2..7, 6
                        ' becomes CN, and -1 or -2 become empty. Tiet is shifted by 1, with -1
                        ' becoming empty. INDEX moves negative Thu to the end of the ordering, and
                        ' any -1, prefix is stripped from the id before it goes into the SQL.
                        Dim dtDay As DataTable = ESSConnect.Connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop, " +
                            " d.Ky_hieu, d.Ten_mon, ISNULL(e.Ma_cb,'') AS Ma_cb, " +
                            "ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, ISNULL(f.So_phong,'') AS So_phong, " +
                            "CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE " +
                            "CONVERT(NVARCHAR(50),(a.Thu +2)) END AS Thu, " +
                            " CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, " +
                            "IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet, " +
                            " a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan,b.Ten_lop_hp,(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so, " +
                            " CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX], " +
                            " CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat, " +
                            "(SELECT STUFF((SELECT ',' + Ma_co_so FROM " +
                            " ( " +
                            "     SELECT DISTINCT cs.Ma_co_so FROM STU_Lop lop JOIN " +
                            "     dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) " +
                            " ) tbCoSo " +
                            " FOR XML PATH('')),1,1,'')) as Ma_co_so" +
                            " FROM PLAN_SukiensTinChi_TC a JOIN " +
                            " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " +
                            " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " +
                            " dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN " +
                            " PLAN_GiaoVien e ON e.ID_cb = a.ID_cb LEFT JOIN " +
                            " dmPhongHoc f ON f.ID_phong = a.ID_phong WHERE b.Huy_lop = 0 AND " + ar(count).Replace("-1,", "") + " IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) AND c.Ky_dang_ky = " & mKy_dang_ky & " ORDER BY [INDEX]", False, 300)
                        ' Collapses sessions into distinct display slots. Dates and week ranges
                        ' are left out, so sessions that differ only in weeks share one row. Tiets
                        ' and Tuans are added to hold the slot's strips.
                        Dim dtDayFilter As DataTable = dtDay.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "Tiet", "So_tiet", "So_phong", "Tinh_chat", "Ma_co_so", "Ten_lop_hp", "Si_so")
                        dtDayFilter.Columns.Add("Tiets")
                        dtDayFilter.Columns.Add("Tuans")
                        For Each dr As DataRow In dtDayFilter.Rows
                            If dr("Ky_hieu") = "441147" Then
                                dr("Ky_hieu") = "441147"
                            End If
                            ' Finds all sessions behind this slot by matching its key fields as
                            ' strings, with quotes escaped in text fields. The union of their
                            ' periods and weeks becomes the slot's strips.
                            Dim filterRows() As DataRow = dtDay.Select("Ten_lop_hp = '" & dr("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & dr("Ky_hieu").ToString.Replace("'", "''") & "' AND Thu = '" & dr("Thu") & "' AND So_phong = '" & dr("So_phong").ToString.Replace("'", "''") & "' AND So_tiet = '" & dr("So_tiet") & "' AND Tiet = '" & dr("Tiet") & "' AND Ma_cb = '" & dr("Ma_cb").ToString().Replace("'", "''") & "'")
                            If filterRows.Length > 0 Then
                                ' Copies are passed because the helpers write marks into SYS.
                                ' Reusing dtTiet or dtTuan directly would carry one slot's marks
                                ' into the next slot.
                                dr("Tiets") = GetListTiet(filterRows, dtTiet.Copy())
                                If vOption = 1 Then
                                    dr("Tuans") = GetListTuanCheNgayNghi(filterRows, dtTuan.Copy, dt_ngaynghi)
                                Else
                                    dr("Tuans") = GetListTuan(filterRows, dtTuan.Copy)
                                End If

                            End If
                        Next
                        ' Header text for the class comes from GetThongTinLopHC. When it returns
                        ' no row, only the label "Lớp: " is shown.
                        Dim tt_ar As DataTable = GetThongTinLopHC(ar(count))
                        Dim strLop_ApDung As String = ""
                        If tt_ar.Rows.Count > 0 Then
                            strLop_ApDung = "Lớp: " & tt_ar.Rows(0)("Ten_lop") & " -Sĩ số: " & tt_ar.Rows(0)("Si_so") & " -" & tt_ar.Rows(0)("Ten_khoa")
                        Else
                            strLop_ApDung = "Lớp: "
                        End If

                        ' Column headers come from GetChuoi over the two rulers. The start caption
                        ' reads the first week row, so an empty week table raises an exception
                        ' that goes to the Catch.
                        Dim rptLop_Class As New rptThoiKhoaBieuTheoLop(dtDayFilter, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text, strLop_ApDung, GetChuoi(dtTiet), GetChuoi(dtTuan), "Tuần " & dtTuan.Rows(0).Item("VALUE") & " - ngày " & CDate(dtTuan.Rows(0)("Tu_ngay")).ToString("dd/MM/yyyy"))
                        rptLop_Class.CreateDocument()
                        ' Pages of each class report are appended in class order. Continuous
                        ' numbering, set below, makes page numbers run across all classes.
                        rpt_Class.Pages.AddRange(rptLop_Class.Pages)
                    End If
                Next
                rpt_Class.PrintingSystem.ContinuousPageNumbering = True

                Call PrintXtraReport(rpt_Class)
            Else
                ' Shown when no period is chosen; nothing is queried or printed.
                Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any exception, whether from SQL or from a conversion, stops the whole print, and
            ' only its message is shown.
            Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For each session that has weeks and a weekday, marks every week in Tu_tuan..Den_tuan unless
    ''' a holiday row in that week lists the session's weekday code. Marks accumulate across
    ''' sessions, so a week hidden for one session still shows if another session marks it. Example:
    ''' with weeks 1..12, a session in weeks 3..5 on day 2 and a holiday in week 4 listing 2, the
    ''' result is --3-5-------.
    ''' </summary>
    Public Function GetListTuanCheNgayNghi(ar() As DataRow, dt As DataTable, dtNgayNghi As DataTable) As String
        Try
            For row = 0 To ar.Length - 1
                If Not ar(row)("Tu_tuan").ToString() = "" And Not ar(row)("Den_tuan").ToString() = "" And Not ar(row)("Thu").ToString = "" Then
                    For i = 0 To dt.Rows.Count - 1
                        If dt.Rows(i)("VALUE") >= CInt(ar(row)("Tu_tuan")) And dt.Rows(i)("VALUE") <= CInt(ar(row)("Den_tuan")) Then
                            Dim laNgayNghi As Boolean = False
                            For j = 0 To dtNgayNghi.Rows.Count - 1
                                If dtNgayNghi.Rows(j)("Thus").ToString.Split(",").Contains(ar(row)("Thu").ToString) And dt.Rows(i)("VALUE") = dtNgayNghi.Rows(j)("Tuan_thu") Then
                                    laNgayNghi = True
                                    Exit For
                                End If
                            Next
                            If Not laNgayNghi Then
                                dt.Rows(i)("SYS") = dt.Rows(i)("NAME")
                            End If
                        End If
                    Next
                End If
            Next
            ' Each ruler row contributes one character, so the strip's length equals the row count
            ' and lines up position for position with the GetChuoi header.
            Dim strResult As String = ""
            For i = 0 To dt.Rows.Count - 1
                strResult = strResult & dt.Rows(i)("SYS")
            Next
            Return strResult
        Catch ex As Exception
            ' Any failure, such as a non-numeric week value, yields an empty strip rather than a
            ' partial one.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Marks each period whose VALUE lies in Tiet..Tiet+So_tiet-1 for any session, in the same way
    ''' as GetListTiet, and returns the SYS column concatenated.
    ''' </summary>
    Public Function GetListTietCheNgayNghi(ar() As DataRow, dt As DataTable, dtNgayNghi As DataTable) As String
        Try
            For row = 0 To ar.Length - 1
                If Not ar(row)("So_tiet").ToString() = "" And Not ar(row)("Tiet").ToString() = "" Then
                    For i = 0 To dt.Rows.Count - 1
                        If dt.Rows(i)("VALUE") >= CInt(ar(row)("Tiet")) And dt.Rows(i)("VALUE") <= CInt(ar(row)("Tiet")) + CInt(ar(row)("So_tiet")) - 1 Then
                            dt.Rows(i)("SYS") = dt.Rows(i)("NAME")
                        End If
                    Next
                End If
            Next
            Dim strResult As String = ""
            For i = 0 To dt.Rows.Count - 1
                strResult = strResult & dt.Rows(i)("SYS")
            Next

            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Marks each period whose VALUE lies in Tiet..Tiet+So_tiet-1; sessions with an empty Tiet or
    ''' So_tiet are skipped. Example: with periods 1..12, a session with Tiet 3 and So_tiet 3 marks
    ''' 3, 4 and 5, giving --345-------.
    ''' </summary>
    Public Function GetListTiet(ar() As DataRow, dt As DataTable) As String
        Try
            For row = 0 To ar.Length - 1
                If Not ar(row)("So_tiet").ToString() = "" And Not ar(row)("Tiet").ToString() = "" Then
                    For i = 0 To dt.Rows.Count - 1
                        If dt.Rows(i)("VALUE") >= CInt(ar(row)("Tiet")) And dt.Rows(i)("VALUE") <= CInt(ar(row)("Tiet")) + CInt(ar(row)("So_tiet")) - 1 Then
                            dt.Rows(i)("SYS") = dt.Rows(i)("NAME")
                        End If
                    Next
                End If
            Next
            Dim strResult As String = ""
            For i = 0 To dt.Rows.Count - 1
                strResult = strResult & dt.Rows(i)("SYS")
            Next

            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Collects teacher names in first-seen order, one per line, keeping one entry per ID_cb and
    ''' skipping ids that are 0 or empty. The rows need ID_cb and Ho_ten columns, and any error
    ''' returns an empty string.
    ''' </summary>
    Public Function GetListGiaoVien(ar() As DataRow) As String
        Try
            Dim listID As New List(Of String)
            Dim listNames As New List(Of String)
            For i As Integer = 0 To ar.Length - 1
                If ar(i)("ID_cb").ToString = "0" Or ar(i)("ID_cb").ToString = "" Then
                    Continue For
                End If
                If Not listID.Contains(ar(i)("ID_cb").ToString) Then
                    listID.Add(ar(i)("ID_cb").ToString)
                    listNames.Add(ar(i)("Ho_ten"))
                End If
            Next
            Return String.Join(Chr(13) & Chr(10), listNames)
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same de-duplication as GetListGiaoVien, but returns the SDT value of each distinct teacher,
    ''' one per line.
    ''' </summary>
    Public Function GetListDienThoaiGiaoVien(ar() As DataRow) As String
        Try
            Dim listID As New List(Of String)
            Dim listNames As New List(Of String)
            For i As Integer = 0 To ar.Length - 1
                If ar(i)("ID_cb").ToString = "0" Or ar(i)("ID_cb").ToString = "" Then
                    Continue For
                End If
                If Not listID.Contains(ar(i)("ID_cb").ToString) Then
                    listID.Add(ar(i)("ID_cb").ToString)
                    listNames.Add(ar(i)("SDT"))
                End If
            Next
            Return String.Join(Chr(13) & Chr(10), listNames)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the earliest Tu_ngay as dd/MM/yyyy. The first row seeds the value, and later rows
    ''' replace it only when they parse as an earlier date. An empty array returns the default Date,
    ''' 01/01/0001, while a null first date throws and yields an empty string.
    ''' </summary>
    Public Function GetListThoiGianBatDau(ar() As DataRow) As String
        Try
            Dim fNgayKetThuc As Date
            For i As Integer = 0 To ar.Length - 1
                If i = 0 Then
                    fNgayKetThuc = ar(i)("Tu_ngay")
                End If
                If IsDate(ar(i)("Tu_ngay").ToString()) Then
                    If fNgayKetThuc > CDate(ar(i)("Tu_ngay").ToString()) Then
                        fNgayKetThuc = ar(i)("Tu_ngay")
                    End If
                End If
            Next
            Return fNgayKetThuc.ToString("dd/MM/yyyy")
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Mirror of GetListThoiGianBatDau that keeps the latest Den_ngay instead. The same seeding,
    ''' empty-array and null-first-row behaviour applies.
    ''' </summary>
    Public Function GetListThoiGianKetThuc(ar() As DataRow) As String
        Try
            Dim fNgayKetThuc As Date
            For i As Integer = 0 To ar.Length - 1
                If i = 0 Then
                    fNgayKetThuc = ar(i)("Den_ngay")
                End If
                If IsDate(ar(i)("Den_ngay").ToString()) Then
                    If fNgayKetThuc < CDate(ar(i)("Den_ngay").ToString()) Then
                        fNgayKetThuc = ar(i)("Den_ngay")
                    End If
                End If
            Next
            Return fNgayKetThuc.ToString("dd/MM/yyyy")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same week marking as GetListTuanCheNgayNghi but without holiday checks: every week in
    ''' Tu_tuan..Den_tuan of any session with both bounds set is marked.
    ''' </summary>
    Public Function GetListTuan(ar() As DataRow, dt As DataTable) As String
        Try
            For row = 0 To ar.Length - 1
                If Not ar(row)("Tu_tuan").ToString() = "" And Not ar(row)("Den_tuan").ToString() = "" Then
                    For i = 0 To dt.Rows.Count - 1
                        If dt.Rows(i)("VALUE") >= CInt(ar(row)("Tu_tuan")) And dt.Rows(i)("VALUE") <= CInt(ar(row)("Den_tuan")) Then
                            dt.Rows(i)("SYS") = dt.Rows(i)("NAME")
                        End If
                    Next
                End If
            Next
            Dim strResult As String = ""
            For i = 0 To dt.Rows.Count - 1
                strResult = strResult & dt.Rows(i)("SYS")
            Next

            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Builds the ruler header by concatenating NAME from each row; weeks 1..12, for example, give
    ''' 123456789012, which aligns with the strips built from the same table.
    ''' </summary>
    Public Function GetChuoi(dt As DataTable) As String
        Try

            Dim strResult As String = ""
            For i = 0 To dt.Rows.Count - 1
                strResult = strResult & dt.Rows(i)("NAME")
            Next

            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
