' Builds the per-teacher and per-date timetable printouts for credit classes. The helper functions
' turn the schedule events behind one printed row into fixed-width marker strings. They mark each
' row of a period or week lookup table whose VALUE falls in an event's range, then join the SYS
' column, so each position is either the last digit of that period or week or '-'. Both click
' handlers query these lookup tables, collapse events into distinct display rows, find each row's
' events again with DataTable.Select, and pass fresh copies of the lookup tables to the helpers.
' The teacher print can also blank weeks that fall on holidays, using weekday lists computed per
' holiday row before the helpers run, and it merges every teacher's pages into one document.
Imports ESSConnect
Imports DevExpress.XtraEditors


Partial Public Class frmXepThoiKhoaBieuTinChi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks each week in dt (SYS starts as '-') that lies between an event's Tu_tuan and Den_tuan.
    ''' A week is left unmarked when a holiday row has the same Tuan_thu and its Thus list contains
    ''' the event's Thu. Events missing any of the three fields are skipped. dt is changed in place.
    ''' Example: week NAMEs "123456", an event in weeks 2–4 on Thu "3", and a holiday in week 3 with
    ''' Thus "2,3" give "-2-4--". Any exception returns "".
    ''' </summary>
    Public Function GetListTuanCheNgayNghi(ByVal ar As DataRow(), ByVal dt As DataTable, ByVal dtNgayNghi As DataTable) As String
        Try
            For i = 0 To ar.Length - 1
                If ar(i)("Tu_tuan").ToString() <> "" And ar(i)("Den_tuan").ToString() <> "" And ar(i)("Thu").ToString() <> "" Then

                    For j = 0 To dt.Rows.Count - 1
                        ' Both ends are inclusive, so Tu_tuan equal to Den_tuan marks a single
                        ' week.
                        If dt.Rows(j)("VALUE") >= CInt(ar(i)("Tu_tuan")) And dt.Rows(j)("VALUE") <= CInt(ar(i)("Den_tuan")) Then

                            Dim nghi As Boolean = False
                            For n = 0 To dtNgayNghi.Rows.Count - 1
                                ' A holiday masks the week only when both the week number and the
                                ' weekday match. A holiday on another weekday of the same week
                                ' leaves the mark in place.
                                If dtNgayNghi.Rows(n)("Thus").ToString().Split(",").Contains(ar(i)("Thu").ToString()) And (dt.Rows(j)("VALUE") = dtNgayNghi.Rows(n)("Tuan_thu")) Then
                                    nghi = True
                                    Exit For
                                End If
                            Next

                            ' Marks are only ever set, never cleared, so a week masked for one
                            ' event still shows if another event in the array covers it.
                            If Not nghi Then
                                dt.Rows(j)("SYS") = dt.Rows(j)("NAME")
                            End If
                        End If
                    Next

                End If
            Next
            ' Every row is joined in table order, so the string length equals the row count and
            ' each position lines up with the GetChuoi header.
            Dim txt As String = ""
            For i = 0 To dt.Rows.Count - 1
                txt = txt & dt.Rows(i)("SYS")
            Next
            Return txt
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Marks each period from Tiet through Tiet + So_tiet − 1 and returns the joined SYS column,
    ''' the same way GetListTiet does.
    ''' </summary>
    Public Function GetListTietCheNgayNghi(ByVal ar As DataRow(), ByVal dt As DataTable, ByVal dtNgayNghi As DataTable) As String
        Try
            For i = 0 To ar.Length - 1
                If ar(i)("So_tiet").ToString() <> "" And ar(i)("Tiet").ToString() <> "" Then

                    For j = 0 To dt.Rows.Count - 1
                        If dt.Rows(j)("VALUE") >= CInt(ar(i)("Tiet")) And dt.Rows(j)("VALUE") <= CInt(ar(i)("Tiet")) + CInt(ar(i)("So_tiet")) - 1 Then
                            dt.Rows(j)("SYS") = dt.Rows(j)("NAME")

                        End If
                    Next
                End If
            Next
            Dim txt As String = ""
            For i = 0 To dt.Rows.Count - 1
                txt = txt & dt.Rows(i)("SYS")
            Next
            Return txt
        Catch ex As Exception
            Return ""
        End Try

    End Function


    ''' <summary>
    ''' Marks the periods used by each event. Example: period NAMEs "123456789" with Tiet 3 and
    ''' So_tiet 2 mark VALUE 3 and 4, giving "--34-----". The SQL sends '' for a zero Tiet or
    ''' So_tiet, so such events mark nothing. dt is changed in place, and any exception returns "".
    ''' </summary>
    Public Function GetListTiet(ByVal ar As DataRow(), ByVal dt As DataTable) As String
        Try
            For i = 0 To ar.Length - 1
                If ar(i)("So_tiet").ToString() <> "" And ar(i)("Tiet").ToString() <> "" Then

                    For j = 0 To dt.Rows.Count - 1
                        If dt.Rows(j)("VALUE") >= CInt(ar(i)("Tiet")) And dt.Rows(j)("VALUE") <= CInt(ar(i)("Tiet")) + CInt(ar(i)("So_tiet")) - 1 Then
                            dt.Rows(j)("SYS") = dt.Rows(j)("NAME")

                        End If
                    Next
                End If
            Next
            Dim txt As String = ""
            For i = 0 To dt.Rows.Count - 1
                txt = txt & dt.Rows(i)("SYS")
            Next
            Return txt
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Week marking without the holiday test, so only Tu_tuan and Den_tuan need values. Example:
    ''' week NAMEs "1234567890" with weeks 3–5 give "--345-----".
    ''' </summary>
    Public Function GetListTuan(ByVal ar As DataRow(), ByVal dt As DataTable) As String
        Try
            For i = 0 To ar.Length - 1
                If ar(i)("Tu_tuan").ToString() <> "" And ar(i)("Den_tuan").ToString() <> "" Then

                    For j = 0 To dt.Rows.Count - 1
                        If dt.Rows(j)("VALUE") >= CInt(ar(i)("Tu_tuan")) And dt.Rows(j)("VALUE") <= CInt(ar(i)("Den_tuan")) Then

                            dt.Rows(j)("SYS") = dt.Rows(j)("NAME")
                        End If
                    Next

                End If
            Next
            Dim txt As String = ""
            For i = 0 To dt.Rows.Count - 1
                txt = txt & dt.Rows(i)("SYS")
            Next
            Return txt
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Joins NAME from every row to form the header line that the marker strings align with. For
    ''' example, weeks 8 to 13 give "890123".
    ''' </summary>
    Public Function GetChuoi(ByVal dt As DataTable) As String
        Try
            Dim txt As String = ""
            For i = 0 To dt.Rows.Count - 1
                txt = txt & dt.Rows(i)("NAME")
            Next
            Return txt
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Needs a selected đợt (luDot above zero). The chooser dialog returns the selected teachers as
    ''' a DataTable in Tag, and a Nothing Tag prints nothing. One combined report collects the pages
    ''' of each teacher's report.
    ''' </summary>
    Private Sub btnInTheoGiaoVien_Click(sender As System.Object, e As System.EventArgs) Handles btnInTheoGiaoVien.Click
        Try
            If luDot.EditValue > 0 Then
                Dim frmChonGiaoVien As New lorlaVia_ChonGiaoVien()
                frmChonGiaoVien.ShowDialog()
                If frmChonGiaoVien.Tag IsNot Nothing Then

                    Dim msg As String = "Nhập 1 để cho phép che đi lịch nghỉ lễ" + vbNewLine +
                                    "Nhập 0 để không che đi lịch nghỉ lễ"
                    ' Cancelling or entering non-numeric text makes CInt throw, and the outer
                    ' Catch ends the click with a message. Only 1 masks holidays; any other number
                    ' prints every week.
                    Dim Type As Integer = CInt(InputBox(msg, "Xác nhận", 1))
                    Dim dtGiaoVien As DataTable = frmChonGiaoVien.Tag
                    ' The empty report is rendered first, and each teacher's rendered pages are
                    ' then appended to its Pages collection.
                    Dim report As New DevExpress.XtraReports.UI.XtraReport()
                    report.CreateDocument()
                    For i = 0 To dtGiaoVien.Rows.Count - 1
                        Dim ID_cb As String = dtGiaoVien.Rows(i)("ID_cb")

                        ' Rows whose ID_cb is not above zero produce no pages.
                        If ID_cb > 0 Then

                            ' Loads holidays for the registration period. A holiday gets a week
                            ' number only when one planned week's date range fully contains it.
                            ' The placeholder Thus column is filled in the loop below.
                            Dim dtNgayNghixx As DataTable = Connect.SelectTable(" SELECT a.*, b.Tuan_thu,'' Thus FROM PLAN_NgayNghiLe a JOIN " & _
                                                                                                     " PLAN_KeHoachTuan b ON b.Tu_ngay <= a.Tu_ngay And b.Den_ngay >= a.Den_ngay JOIN " & _
                                                                                                     " PLAN_KeHoachNam c ON c.ID_kh = b.ID_kh JOIN " & _
                                                                                                     " PLAN_KeHoachKy d ON d.Nam_hoc = c.Nam_hoc JOIN " & _
                                                                                                     " PLAN_HocKyDangKy_TC e ON e.Hoc_ky = d.Hoc_ky AND e.Nam_hoc = d.Nam_hoc  " & _
                                                                                                     " WHERE e.Ky_dang_ky = " & Ky_dang_ky)

                            ' For each holiday, lists the weekday codes from Tu_ngay to Den_ngay
                            ' inclusive, using the event Thu codes: Monday 2 through Saturday 7,
                            ' Sunday CN. For example, Friday to Sunday gives "6,7,CN".
                            For Each r As DataRow In dtNgayNghixx.Rows

                                Dim date1 As DateTime = r("Tu_ngay")
                                Dim date2 As DateTime = r("Den_ngay")
                                Dim listThu As String = ""


                                While Not date1 > date2
                                    If date1 <= date1 And date1 <= date2 Then
                                        Dim nameThu As String = "CN"
                                        If Integer.Parse(date1.DayOfWeek) > 0 Then
                                            nameThu = Integer.Parse(date1.DayOfWeek) + 1
                                        End If
                                        listThu = listThu & nameThu & ","
                                    End If

                                    date1 = date1.AddDays(1)
                                End While

                                ' Drops the trailing comma. When Tu_ngay is after Den_ngay the
                                ' list stays empty and the holiday masks nothing.
                                If listThu.Contains(",") Then
                                    listThu = listThu.Substring(0, listThu.Length - 1)
                                End If

                                r("Thus") = listThu

                            Next

                            ' Period lookup table. VALUE is Tiet + 1 to match the event Tiet
                            ' column, which also adds 1. NAME is the last digit, and SYS starts as
                            ' '-' for the marking helpers.
                            Dim dtNgayNghi As DataTable = Connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc")

                            ' Weeks of the selected semester and school year, limited to the
                            ' semester's Tu_tuan–Den_tuan span. The row order sets the column
                            ' order of every Tuans string, and the first row supplies the start
                            ' week shown in the title.
                            Dim dtTuan As DataTable = Connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay FROM " & _
                                                                                " PLAN_KeHoachNam a JOIN " & _
                                                                                " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "' JOIN " & _
                                                                                " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ")


                            ' Loads the teacher's events in the registration period, excluding
                            ' cancelled classes. Thu is a.Thu + 2, where 8 shows as CN and 0 or 1
                            ' shows blank. Tiet and So_tiet are blank when zero. [INDEX] sorts
                            ' events with a negative Thu last.
                            Dim dt2 As DataTable = Connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop, " & _
                                                                                 " d.Ky_hieu, d.Ten_mon, ISNULL(e.Ma_cb,'') AS Ma_cb, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, ISNULL(f.So_phong,'') AS So_phong, " & _
                                                                                 "CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE CONVERT(NVARCHAR(50),(a.Thu +2)) END AS Thu, " & _
                                                                                 " CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet, " & _
                                                                                 " a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan,b.Ten_lop_hp," & _
                                                                                 "(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so, " & _
                                                                                 " CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX], " & _
                                                                                 " CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat," & _
                                                                                " (SELECT STUFF((SELECT ',' + Ma_co_so FROM " & _
                                                                                 " (      SELECT DISTINCT cs.Ma_co_so FROM STU_Lop lop JOIN      dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,','))  ) tbCoSo  FOR XML PATH('')),1,1,'')) as Ma_co_so FROM" & _
                                                                                 " PLAN_SukiensTinChi_TC a JOIN " & _
                                                                                 " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & _
                                                                                 " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " & _
                                                                                 " dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN " & _
                                                                                 " PLAN_GiaoVien e ON e.ID_cb = a.ID_cb LEFT JOIN " & _
                                                                                 " dmPhongHoc f ON f.ID_phong = a.ID_phong" & _
                                                                                 " WHERE b.Huy_lop = 0 AND a.ID_cb = " & ID_cb & " AND c.Ky_dang_ky = " & Ky_dang_ky & _
                                                                                 " ORDER BY [INDEX], a.Thu, a.Tiet")

                            ' Takes distinct rows over the display columns only. Events of one
                            ' section in the same slot and room that differ only in dates or weeks
                            ' collapse into one printed row.
                            Dim dt As DataTable = dt2.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "Tiet", "So_tiet", "So_phong", "Tinh_chat", "Ma_co_so", "Ten_lop_hp")
                            dt.Columns.Add("Tiets")
                            dt.Columns.Add("Tuans")
                            For Each r As DataRow In dt.Rows

                                ' Finds every event behind this printed row. Thu, So_tiet and Tiet
                                ' are compared as the text the query returned. Example: the same
                                ' slot in weeks 1–4 and 7–9 matches both events, so Tuans marks
                                ' both ranges.
                                Dim ar As DataRow() = dt2.Select("Ten_lop_hp = '" & r("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & r("Ky_hieu").ToString.Replace("'", "''") & "' AND Thu = '" & r("Thu") & "' AND So_phong = '" & r("So_phong").ToString.Replace("'", "''") & "' AND So_tiet = '" & r("So_tiet") & "' AND Tiet = '" & r("Tiet") & "'")

                                ' Any number of matching events fills the row. The daily print
                                ' below does the same.
                                If ar.Length > 0 Then
                                    ' Each row gets a fresh copy of the table with every SYS at
                                    ' '-'. Without the copy, marks would carry over from earlier
                                    ' rows.
                                    Dim listTiets As String = GetListTiet(ar, dtNgayNghi.Copy)
                                    r("Tiets") = listTiets

                                    ' Type comes from the prompt above, and only 1 applies the
                                    ' holiday mask.
                                    If Type = 1 Then
                                        Dim listTuans As String = GetListTuanCheNgayNghi(ar, dtTuan.Copy, dtNgayNghixx)
                                        r("Tuans") = listTuans
                                    Else
                                        Dim listTuans As String = GetListTuan(ar, dtTuan.Copy)
                                        r("Tuans") = listTuans
                                    End If
                                End If
                            Next

                            '' Xuat ra bao cao
                            Dim dtCanBo As DataTable = GetThongTinGiaoVien(ID_cb)
                            Dim giaovien As String = ""
                            ' A teacher with no staff record gets a bare label.
                            If dtCanBo.Rows.Count > 0 Then
                                giaovien = "Giáo viên: " & dtCanBo.Rows(0)("Ho_ten") & " -Mã cán bộ: " & dtCanBo.Rows(0)("Ma_cb") & " -" & dtCanBo.Rows(0)("Ten_khoa")
                            Else
                                giaovien = "Giáo viên: "
                            End If

                            ' The title gets the period and week headers plus the first week's
                            ' number and start date. If the week table is empty, Rows(0) throws
                            ' and the Catch stops the whole print.
                            Dim ds As New rptThoiKhoaBieuTheoLop(dt, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text, giaovien, GetChuoi(dtNgayNghi), GetChuoi(dtTuan), "Tuần " & dtTuan.Rows(0)("VALUE") & " - ngày " & CDate(dtTuan.Rows(0)("Tu_ngay")).ToString("dd/MM/yyyy"))
                            ds.CreateDocument()

                            report.Pages.AddRange(ds.Pages)
                        End If
                    Next

                    ' Numbers pages across all teachers instead of restarting for each one.
                    report.PrintingSystem.ContinuousPageNumbering = True
                    PrintXtraReport(report)
                End If
            Else
                Thongbao("Chưa chọn đợt", vbInformation, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo")
        End Try

    End Sub

    ''' <summary>
    ''' Prints the timetable for a date the user enters, which IsDate must accept. Weeks are not
    ''' masked for holidays here.
    ''' </summary>
    Private Sub btnInTkbTheoNgay_Click(sender As System.Object, e As System.EventArgs) Handles btnInTkbTheoNgay.Click

        Try
            If luDot.EditValue > 0 Then
                Dim txt As String = InputBox("Nhập ngày/ tháng/ năm", "Nhập")
                If IsDate(txt) Then
                    Dim dtNgayNghi As DataTable = Connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc")
                    Dim dtTuan As DataTable = Connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay FROM " & _
                                                                            " PLAN_KeHoachNam a JOIN " & _
                                                                            " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & cmbHocKy.SelectedValue & " And b.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "' JOIN " & _
                                                                            " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ")

                    ' Declares two elements, indices 0 and 1.
                    Dim param(1) As SqlClient.SqlParameter
                    param(0) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
                    param(1) = New SqlClient.SqlParameter("@Tu_ngay", CDate(txt))
                    ' The procedure's result must contain every column named in the distinct view
                    ' and the helpers below, or the print stops in the Catch.
                    Dim dt As DataTable = Connect.SelectTableSP("PLAN_LopTinChi_TC_SelectThanhTraGiangDay", param)

                    ' The distinct rows include Ten_lop and Ma_cb but not Tiet or So_tiet. A row's
                    ' Tiets string therefore merges all periods the class has that weekday in that
                    ' room.
                    Dim dt2 As DataTable = dt.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "So_phong")

                    dt2.Columns.Add("Tiets")
                    dt2.Columns.Add("Tuans")

                    For Each dr As DataRow In dt2.Rows
                        ' Matches the same columns the distinct view used, escaping quotes in the
                        ' text fields.
                        Dim ar As DataRow() = dt.Select("Ky_hieu = '" & dr("Ky_hieu").ToString.Replace("'", "''") & "' AND Ten_lop = '" & dr("Ten_lop").ToString.Replace("'", "''") & "' AND Ma_cb = '" & dr("Ma_cb").ToString.Replace("'", "''") & "' AND Thu = '" & dr("Thu") & "' AND So_phong = '" & dr("So_phong").ToString.Replace("'", "''") & "'")
                        ' Any number of matching events fills Tiets and Tuans. No match leaves
                        ' both columns empty.
                        If ar.Length > 0 Then
                            Dim listTiets As String = GetListTiet(ar, dtNgayNghi.Copy)
                            Dim listTuans As String = GetListTuan(ar, dtTuan.Copy)
                            dr("Tiets") = listTiets
                            dr("Tuans") = listTuans
                        End If
                    Next


                    ' The report gets the filled rows and the semester title. Rows without
                    ' matching events keep empty Tiets and Tuans.
                    Dim tkb As New rptThoiKhoaBieuTheoNgay(dt2, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text)
                    PrintXtraReport(tkb)
                Else
                    Thongbao("Ngày nhập vào không đúng", vbInformation, "Thông báo")
                End If

            Else
                Thongbao("Chưa chọn đợt", vbInformation, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo")
        End Try

    End Sub

End Class
