' Drives the plan screens against the database reached through Connect. Each test seeds plan,
' class, subject and lecturer rows, signs in as admin and clicks the screen's buttons. Modal
' windows raised by those clicks are answered by PlanTests.OnModal handlers. The test then checks
' the preview texts, the saved workbook or PDF, or the rows left in the tables. NewTerm,
' NewPlannedClass and NewYearPlanClass return arrays of new ids that the tests and the matching
' Delete helpers index by position, so the order of those arrays must stay as it is. Each test
' deletes its rows in a Finally block, and xUnit runs the tests of the "Program" collection one
' after another, which lets some tests reuse a school year.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The plans' prints and exports: the term timetable export, the year-plan open dialog and the subject-plan screen's prints.
<Collection("Program")>
Public Class KeHoachPrintTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' A year plan whose term 1 runs weeks 1 to n; returns the plan id and the week ids.
    Private Shared Function NewTerm(namHoc As String, n As Integer) As Integer()
        ' The year's plan row. Its id becomes element 0 of the returned array, and OpenYearPlan
        ' hands that id to the year open dialog.
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        ' Term 1 spans weeks 1 to n. This row names its year by the namHoc text rather than by
        ' idKh.
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, " & n & ")")
        ' Week 1 starts on 4 September of the first year in namHoc, taken from its first four
        ' characters (for example "2070" from "2070-2071").
        Dim start = New Date(CInt(namHoc.Substring(0, 4)), 9, 4)
        ' Week t runs from start + 7t − 7 days to start + 7t − 1 days, so week 3 covers days 14 to
        ' 20 after the start. The week ids follow the plan id in week order, so element t is week
        ' t's id and plan(3) is week 3. ToArray runs each lazy insert exactly once.
        Return {idKh}.Concat(Enumerable.Range(1, n).Select(Function(t) NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", " & t & ", '" &
            start.AddDays(7 * t - 7).ToString("yyyy-MM-dd") & "', '" & start.AddDays(7 * t - 1).ToString("yyyy-MM-dd") & "')"))).ToArray()
    End Function

    ' Types the path into a save (or open) dialog and presses its button; other forms are left alone.
    Private Shared Sub SaveAs(f As Form, file As String, Optional button As String = "Save")
        ' Flattens the form one level deep: the form's own controls plus each control's direct
        ' children. That depth reaches the file name box and the buttons of the dialogs handled
        ' here, but nothing deeper is searched.
        Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
        ' The editable file name box is found as the first drop-down-style ComboBox. A window with
        ' none, such as a message box, makes the sub return without touching anything.
        Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        If box Is Nothing Then Return
        box.Text = file
        ' Accelerator ampersands are stripped so that "&Save" matches "Save". First throws if the
        ' window has no such button.
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
    End Sub

    ''' <summary>
    ''' Seeds a 20-week term with one subject of 30 theory periods for class TKB-LOP1, taught by
    ''' TKB-CB1, with 4 periods in week 3. It then checks the timetable grid, its print and its
    ''' Excel export in that order.
    ''' </summary>
    <Fact>
    Public Sub XuatTKB_ShowsTheTermsSubjectsByWeek_PrintsAndExportsThem()
        Const namHoc As String = "2070-2071"
        Dim plan = NewTerm(namHoc, 20)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'TKB-LOP1', 70, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-M1', N'Môn xuất TKB')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'TKB-CB1', N'TKB-CB1', N'Giảng viên TKB', 1)")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 0, 1, N'TKB-CB1')")
        ' Week 3 gets 4 periods; every other week of the subject has no row.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & idKhMon & ", " & plan(3) & ", 4)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The export path is new on each run, so a file left over from an earlier run cannot
            ' pass the workbook check.
            Dim seen As New List(Of String), texts As List(Of String), file = IO.Path.Combine(IO.Path.GetTempPath(), "TKB-" & Guid.NewGuid().ToString("N") & ".xlsx")
            Using frm As New frmKeHoachMonChiTiet_Xuat_TKB(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmKeHoachMonChiTietOpen Then
                                                           CType(d, frmKeHoachMonChiTietOpen).luHocKyNamHoc.EditValue = "1;" & namHoc
                                                           CType(d, frmKeHoachMonChiTietOpen).cmdOpen.PerformClick()
                                                       Else
                                                           SaveAs(d, file)
                                                       End If
                                                   End Sub)
                frm.Show()
                ' Opening raises the term dialog; the handler answers it before the grid loads.
                frm.cmdOpen.PerformClick()
                Dim fg = frm.fg
                ' Searches only the non-fixed rows for the one whose column 0 holds the subject
                ' name. Single throws if the subject is listed twice or not at all.
                Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, 0)) = "Môn xuất TKB")
                ' Week columns are named "T." & week id, not by week number. The "26" in column 4
                ' equals 30 theory + 0 practice − the 4 periods of week 3.
                Assert.Equal({"Giảng viên TKB", "4", "26"}, {CStr(fg(r, 7)), CStr(fg(r, "T." & plan(3))), CStr(fg(r, 4))})
                frm.rptBaocao_TKB.PerformClick()
                ' The preview texts are read right after the print click and before the export, so
                ' they hold the timetable report.
                texts = PlanTests.PreviewTexts()
                ' The export raises a save dialog, which the handler fills with file.
                frm.btnXuat_TKB.PerformClick()
            End Using
            ' Three entries are expected in seen after the form closes. Any extra or missing
            ' dialog changes this count.
            Assert.Equal(3, seen.Count)
            ' In the report, the subject name is followed directly by the seeded theory periods
            ' 30, practice periods 0 and the lecturer's name.
            Assert.Equal({"Môn xuất TKB", "30", "0", "Giảng viên TKB"}, texts.SkipWhile(Function(t) t <> "Môn xuất TKB").Take(4))
            ' The 4 periods of week 3 must appear somewhere in the report.
            Assert.Contains("4", texts)
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim ws = pkg.Workbook.Worksheets(1)
                ' The exported sheet only needs the subject name in some cell.
                Assert.Contains(ws.Cells.Select(Function(c) c.Text), Function(t) t = "Môn xuất TKB")
            End Using
            IO.File.Delete(file)
        Finally
            ' Cleanup runs even when an assert fails. Weekly rows go before their plan, and the
            ' plan goes before the class, subject and lecturer it names.
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'TKB-CB1'")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' A term of three weeks: the school timetable report heads and fills only those weeks.
    <Fact>
    Public Sub XuatTKB_PrintsATermOfFewerThanTwentyWeeks()
        Const namHoc As String = "2075-2076"
        ' Only weeks 1 to 3 exist for this year, so the report's week headings must stop at week
        ' 3.
        Dim plan = NewTerm(namHoc, 3)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'TKB-LOP3', 75, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-M3', N'Môn học kỳ ngắn')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 15, 0, 1)")
        ' Week 3, the term's last week, gets 6 periods.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & idKhMon & ", " & plan(3) & ", 6)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As List(Of String)
            Using frm As New frmKeHoachMonChiTiet_Xuat_TKB(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' Only the term open dialog is answered, and no
                                                       ' export is clicked, so seen must end with exactly
                                                       ' one entry.
                                                       If Not TypeOf d Is frmKeHoachMonChiTietOpen Then Return
                                                       CType(d, frmKeHoachMonChiTietOpen).luHocKyNamHoc.EditValue = "1;" & namHoc
                                                       CType(d, frmKeHoachMonChiTietOpen).cmdOpen.PerformClick()
                                                   End Sub)
                frm.Show()
                frm.cmdOpen.PerformClick()
                frm.rptBaocao_TKB.PerformClick()
                texts = PlanTests.PreviewTexts()
            End Using
            Assert.Equal(1, seen.Count)
            ' The length check drops texts that are exactly "Tuần ", so only numbered week
            ' headings are kept. They must be exactly weeks 1, 2 and 3 in that order.
            Assert.Equal({"Tuần 1", "Tuần 2", "Tuần 3"}, texts.Where(Function(t) t.StartsWith("Tuần ") AndAlso t.Length > 5))
            ' Searching from the subject's name onward ties the 6 periods to this subject's row.
            Assert.Contains("6", texts.SkipWhile(Function(t) t <> "Môn học kỳ ngắn"))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The department progress prints of the subject-plan screen, for the chosen credit period and the ticked department:
    ' the department's subjects with their classes, lecturer and weekly periods.
    <Fact>
    Public Sub KeHoachMonChiTiet_PrintsTheDepartmentsProgress_ByClassAndByLecturer()
        Const namHoc As String = "2066-2067"
        Dim plan = NewTerm(namHoc, 2)
        ' The department the selection window ticks later. The subject is linked to it through
        ' ID_bm.
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn tiến độ')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa tiến độ')")
        ' The class is linked to the new faculty through ID_khoa.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_khoa, Khoa_hoc, Ra_truong) VALUES (N'TD-LOP1', " & idKhoa & ", 66, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'TD-M1', N'Môn tiến độ', " & idBm & ")")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'TD-CB1', N'TD-CB1', N'Giảng viên tiến độ', 1)")
        ' The plan carries both Ly_thuyet and Tong_so_tiet as 30, along with lecturer TD-CB1.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Tong_so_tiet, STT_mon, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 30, 1, N'TD-CB1')")
        ' Week 2 of the term gets 7 periods.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & idKhMon & ", " & plan(2) & ", 7)")
        ' The credit period covers weeks 1 to 2, the whole term. Its id ky is the value later
        ' given to luDot.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, 1, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As New List(Of List(Of String))
            ' OpenTermPlan opens the term plan for namHoc and is given the same seen list as the
            ' handler scope.
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' Only the department selection window is handled.
                                                       ' Its DataView row for this test's department, found
                                                       ' by ID_bm, gets Chon set to True and is confirmed
                                                       ' with btnLuu. Single throws if that department is
                                                       ' missing from the list.
                                                       If Not TypeOf d Is lorlaVia_LuaChonBoMon Then Return
                                                       Dim dv = CType(CType(d, lorlaVia_LuaChonBoMon).grvDanhSach.DataSource, DataView)
                                                       dv.Cast(Of DataRowView).Single(Function(r) CInt(r("ID_bm")) = idBm)("Chon") = True
                                                       CType(d, lorlaVia_LuaChonBoMon).btnLuu.PerformClick()
                                                   End Sub)
                ' The credit period is chosen before either print is clicked.
                frm.luDot.EditValue = ky
                ' Both department prints, the plain one and the one grouped by lecturer, run in
                ' turn. Each click can raise the selection window again. Each preview's texts are
                ' stored in click order.
                For Each bar In {frm.barKeHoachGiangDayBoMon, frm.barKeHoachGiangDayBoMonGroupCanBo}
                    bar.PerformClick()
                    texts.Add(PlanTests.PreviewTexts())
                Next
            End Using
            ' Three entries are expected in seen across opening and both prints.
            Assert.Equal(3, seen.Count)
            For Each t In texts
                ' Each print must show the subject, class, lecturer and the 7 weekly periods. The
                ' joined texts become the failure message, so a miss shows what was actually
                ' printed.
                Assert.True({"Môn tiến độ", "TD-LOP1", "Giảng viên tiến độ", "7"}.All(Function(x) t.Contains(x)), String.Join("|", t))
            Next
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'TD-CB1'")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' On the VALLALIN screen, a second plan of the class's subject with other weekly periods and another lecturer is
    ' printed in the department's progress by lecturer as a row of its own.
    <Fact>
    Public Sub KeHoachMonChiTietVALLALIN_PrintsASecondPlanOfOtherWeeklyPeriodsAsARowOfItsOwn()
        Const namHoc As String = "2198-2199"
        Dim plan = NewTerm(namHoc, 2)
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn TDV')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa TDV')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_khoa, Khoa_hoc, Ra_truong) VALUES (N'TDV-LOP1', " & idKhoa & ", 98, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'TDV-M1', N'Môn TDV', " & idBm & ")")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'TDV-CB1', N'TDV-CB1', N'Giảng viên TDV một', 1), (N'TDV-CB2', N'TDV-CB2', N'Giảng viên TDV hai', 1)")
        ' Two plans for one class and subject that differ only in lecturer. ToArray runs the
        ' inserts in list order, so khMons(0) is TDV-CB1's plan.
        Dim khMons = {"TDV-CB1", "TDV-CB2"}.Select(Function(cb) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Tong_so_tiet, STT_mon, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 30, 1, N'" & cb & "')")).ToArray()
        ' One multi-row insert gives week 2 seven periods in the first plan and five in the
        ' second.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & khMons(0) & ", " & plan(2) & ", 7), (" & khMons(1) & ", " & plan(2) & ", 5)")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, 1, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), t As List(Of String)
            Using frm As New frmKeHoachMonChiTietListVALLALIN(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' The VALLALIN screen has its own open dialog,
                                                       ' answered like the standard one with term 1 of the
                                                       ' year. The department window is ticked the same way
                                                       ' as in the other progress tests.
                                                       If TypeOf d Is frmKeHoachMonChiTietOpenVALLALIN Then
                                                           CType(d, frmKeHoachMonChiTietOpenVALLALIN).luHocKyNamHoc.EditValue = "1;" & namHoc
                                                           CType(d, frmKeHoachMonChiTietOpenVALLALIN).cmdOpen.PerformClick()
                                                       ElseIf TypeOf d Is lorlaVia_LuaChonBoMon Then
                                                           Dim dv = CType(CType(d, lorlaVia_LuaChonBoMon).grvDanhSach.DataSource, DataView)
                                                           dv.Cast(Of DataRowView).Single(Function(r) CInt(r("ID_bm")) = idBm)("Chon") = True
                                                           CType(d, lorlaVia_LuaChonBoMon).btnLuu.PerformClick()
                                                       End If
                                                   End Sub)
                frm.Show()
                ' Opening raises the VALLALIN open dialog, which must load the term before the
                ' credit period is chosen.
                frm.cmdOpen.PerformClick()
                frm.luDot.EditValue = ky
                ' Only the print grouped by lecturer is checked here.
                frm.btnKeHoachGiangDayTheoBoMonGroupCanBo.PerformClick()
                t = PlanTests.PreviewTexts()
            End Using
            ' Both lecturers and both counts must appear. A single merged row with one lecturer
            ' and a summed 12 periods would lack at least one of them.
            Assert.True({"Giảng viên TDV một", "7", "Giảng viên TDV hai", "5"}.All(Function(x) t.Contains(x)), String.Join("|", t))
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            ' Both plans' rows are removed through an IN list built from the id array.
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", khMons) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", khMons) & ")")
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb IN (N'TDV-CB1', N'TDV-CB2')")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Two plans of one subject and class with other weekly periods and lecturers: the progress prints show both.
    <Fact>
    Public Sub KeHoachMonChiTiet_PrintsTheDepartmentsProgress_WithBothPlansOfOneSubjectAndClass()
        Const namHoc As String = "2194-2195"
        Dim plan = NewTerm(namHoc, 2)
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn hai kế hoạch')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa hai kế hoạch')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_khoa, Khoa_hoc, Ra_truong) VALUES (N'TD2-LOP1', " & idKhoa & ", 94, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'TD2-M1', N'Môn hai kế hoạch', " & idBm & ")")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'TD2-CB1', N'TD2-CB1', N'Giảng viên một', 1), (N'TD2-CB2', N'TD2-CB2', N'Giảng viên hai', 1)")
        ' ids(0) is TD2-CB1's plan and ids(1) is TD2-CB2's.
        Dim ids = {"TD2-CB1", "TD2-CB2"}.Select(Function(cb) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Tong_so_tiet, STT_mon, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 30, 1, N'" & cb & "')")).ToArray()
        ' Here the two plans fall in different weeks: 7 periods in week 2 for the first and 4 in
        ' week 1 for the second.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & ids(0) & ", " & plan(2) & ", 7), (" & ids(1) & ", " & plan(1) & ", 4)")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, 1, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As New List(Of List(Of String))
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If Not TypeOf d Is lorlaVia_LuaChonBoMon Then Return
                                                       Dim dv = CType(CType(d, lorlaVia_LuaChonBoMon).grvDanhSach.DataSource, DataView)
                                                       dv.Cast(Of DataRowView).Single(Function(r) CInt(r("ID_bm")) = idBm)("Chon") = True
                                                       CType(d, lorlaVia_LuaChonBoMon).btnLuu.PerformClick()
                                                   End Sub)
                frm.luDot.EditValue = ky
                For Each bar In {frm.barKeHoachGiangDayBoMon, frm.barKeHoachGiangDayBoMonGroupCanBo}
                    bar.PerformClick()
                    texts.Add(PlanTests.PreviewTexts())
                Next
            End Using
            For Each t In texts
                ' Each of the two prints must show both lecturers and both weekly counts.
                Assert.True({"Giảng viên một", "7", "Giảng viên hai", "4"}.All(Function(x) t.Contains(x)), String.Join("|", t))
            Next
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", ids) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", ids) & ")")
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb IN (N'TD2-CB1', N'TD2-CB2')")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' A class of a level, faculty and specialisation, whose curriculum subject is planned in term 1 of namHoc with a
    ' lecturer and 5 periods in the term's second week (45 theory periods in the curriculum); returns the ids (He, Cn, Khoa, Dt, Mon, Lop, KhMon).
    Private Shared Function NewPlannedClass(namHoc As String, plan As Integer()) As Integer()
        ' The level, specialisation and faculty rows exist so the class can point at them; they
        ' come back as ids(0), ids(1) and ids(2).
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ kế hoạch in')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN kế hoạch in')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa kế hoạch in')")
        ' The curriculum belongs to the level. Its one subject, in term 1, has 45 theory periods.
        ' That differs from the plan's 30, so an import that rebuilds the plan from the curriculum
        ' shows up as 45.
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (" & idHe & ")")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'KI-M1', N'Môn kế hoạch in')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, Ly_thuyet) VALUES (" & idDt & ", " & idMon & ", 1, 45)")
        ' The class links level, specialisation, faculty and curriculum. Its intake 64 is the
        ' value the by-intake report prints.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, ID_khoa, ID_dt, Khoa_hoc, Ra_truong) VALUES (N'KI-LOP1', " & idHe & ", " & idCn & ", " & idKhoa & ", " & idDt & ", 64, 0)")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'KI-CB1', N'KI-CB1', N'Giảng viên kế hoạch in', 1)")
        ' The seeded plan has 30 theory periods, 0 practice, So_hoc_trinh 2 and lecturer KI-CB1.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, So_hoc_trinh, STT_mon, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 0, 2, 1, N'KI-CB1')")
        ' Week 2 gets 5 periods, all of them theory.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (" & idKhMon & ", " & plan(2) & ", 5, 5, 0)")
        ' Positions are 0 He, 1 Cn, 2 Khoa, 3 Dt, 4 Mon, 5 Lop, 6 KhMon. DeletePlannedClass and
        ' the tests rely on this order.
        Return {idHe, idCn, idKhoa, idDt, idMon, idLop, idKhMon}
    End Function

    Private Shared Sub DeletePlannedClass(ids As Integer(), namHoc As String)
        ' Each row goes before the rows it names: weekly rows, plan, lecturer, class, curriculum
        ' details and curriculum, then subject, faculty, specialisation and level. The term plan
        ' goes last.
        Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & ids(6))
        Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & ids(6))
        Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'KI-CB1'")
        Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & ids(5))
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & ids(3))
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & ids(3))
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & ids(4))
        Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & ids(2))
        Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & ids(1))
        Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & ids(0))
        PlanTests.DeleteTermPlan(namHoc)
    End Sub

    ' The year's teaching plan by intake: per level, intake and subject, the periods of each week and their total.
    <Fact>
    Public Sub KeHoachMonChiTiet_PrintsTheYearsTeachingPlanByIntake()
        Const namHoc As String = "2064-2065"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewPlannedClass(namHoc, plan)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen)
                ' This print needs no dialog answered; seen only receives what the opening
                ' recorded.
                frm.barKeHoachGiangDayNamHoc_KhoaHoc.PerformClick()
                texts = PlanTests.PreviewTexts()
            End Using
            Assert.Equal(1, seen.Count)
            ' After the level name come, in exactly this order, the intake 64, the subject, then
            ' "5", an empty text and "5", all coming from the single week holding 5 periods.
            Assert.Equal({"Hệ kế hoạch in", "64", "Môn kế hoạch in", "5", "", "5"}, texts.SkipWhile(Function(t) t <> "Hệ kế hoạch in").Take(6))
        Finally
            DeletePlannedClass(ids, namHoc)
        End Try
    End Sub

    ' The year's subject plans exported per faculty: one sheet per faculty with its classes' subjects and lecturers.
    <Fact>
    Public Sub KeHoachMonChiTiet_ExportsTheYearsPlansPerFaculty()
        Const namHoc As String = "2062-2063"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewPlannedClass(namHoc, plan)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "KHK-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' Any window raised during the export goes to SaveAs, which fills only the one with a
            ' file name box.
            Using frm = PlanTests.OpenTermPlan(namHoc, seen), answer = PlanTests.OnModal(seen, Sub(d) SaveAs(d, file))
                frm.barKeHoachMonTheoKy.PerformClick()
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                ' Single requires the export to hold exactly one sheet, so no other faculty may
                ' have planned classes in this year. The sheet is named after the class's faculty.
                Dim ws = pkg.Workbook.Worksheets.Single()
                Assert.Equal("Khoa kế hoạch in", ws.Name)
                Dim cells = ws.Cells.Select(Function(c) c.Text).ToList()
                ' The faculty's sheet must list the class, the subject and the lecturer.
                Assert.True({"KI-LOP1", "Môn kế hoạch in", "Giảng viên kế hoạch in"}.All(Function(x) cells.Contains(x)), String.Join("|", cells))
            End Using
        Finally
            IO.File.Delete(file)
            DeletePlannedClass(ids, namHoc)
        End Try
    End Sub

    ' The subject-plan grid exported to Excel: the grid as shown and its raw rows, one sheet each.
    <Fact>
    Public Sub KeHoachMonChiTiet_ExportsTheGridToExcel()
        Const namHoc As String = "2060-2061"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewPlannedClass(namHoc, plan)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "KHX-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen), answer = PlanTests.OnModal(seen, Sub(d) SaveAs(d, file))
                frm.barXuatExcel.PerformClick()
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                ' Both the sheet names and their order are checked.
                Assert.Equal({"Giao diện xem", "Giao diện thô"}, pkg.Workbook.Worksheets.Select(Function(w) w.Name))
                For Each ws In pkg.Workbook.Worksheets
                    ' Each of the two sheets must hold the subject name.
                    Assert.Contains(ws.Cells.Select(Function(c) c.Text), Function(t) t = "Môn kế hoạch in")
                Next
            End Using
        Finally
            IO.File.Delete(file)
            DeletePlannedClass(ids, namHoc)
        End Try
    End Sub

    ' The year plan opened through its dialog on a class of a level with a symbol in the second week; that class is ticked.
    Private Shared Function OpenYearPlan(plan As Integer(), seen As List(Of String)) As frmLapKeHoachNamList_New
        ' The form is shown before the open dialog is raised. The handler casts every modal window
        ' to frmKeHoachNamOpen_New, so any other window during opening would make the handler
        ' throw.
        Dim frm As New frmLapKeHoachNamList_New()
        frm.Show()
        Using answer = PlanTests.OnModal(seen, Sub(d)
                                                   Dim o = CType(d, frmKeHoachNamOpen_New)
                                                   ' The year is picked by its PLAN_KeHoachNam id,
                                                   ' plan(0), not by its text.
                                                   o.luNamHoc.EditValue = plan(0)
                                                   o.cmdOpen.PerformClick()
                                               End Sub)
            ' The handler scope ends right after opening, so later dialogs need scopes of their
            ' own.
            frm.btnMoKeHoach.PerformClick()
        End Using
        Dim view = frm.grvDanhSach
        ' Single throws unless exactly one grid row is KN-LOP1. Ticking Chon on that row is the
        ' state every caller starts from.
        view.SetRowCellValue(Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "KN-LOP1"), "Chon", True)
        Return frm
    End Function

    Private Shared Function NewYearPlanClass(namHoc As String, plan As Integer()) As Integer()
        ' The level row, then the week symbol Ψ that the prints and exports must show.
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ năm in')")
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'Ψ', N'Ôn thi in')")
        ' The field's Ma_kh, "KN-MK", is the code the by-field print lists.
        Dim idNganh = NewId("INSERT INTO dmNganh (Ma_kh, Ma_nganh, Ten_nganh) VALUES (N'KN-MK', N'KN-N', N'Ngành năm in')")
        ' The specialisation points at the field through ID_nganh; that is the only link from the
        ' class to the field code.
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'CN năm in', " & idNganh & ")")
        Dim nam = CInt(namHoc.Substring(0, 4))
        ' The class's intake is one year before the plan's first year: for "2058-2059", Khoa_hoc
        ' is 2057 and Nien_khoa is "2057-2061". The per-level export is expected to list such a
        ' class under "NĂM II".
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, Khoa_hoc, Nien_khoa, So_sv, Ra_truong) VALUES (N'KN-LOP1', " & idHe & ", " & idCn & ", " & (nam - 1) & ", N'" & (nam - 1) & "-" & (nam + 3) & "', 25, 0)")
        ' The class has one week entry: symbol Ψ in week 2.
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & idLop & ", " & plan(2) & ", " & idKyHieu & ")")
        ' The positions differ from NewPlannedClass: 0 He, 1 KyHieu, 2 Lop, 3 Cn, 4 Nganh.
        Return {idHe, idKyHieu, idLop, idCn, idNganh}
    End Function

    Private Shared Sub DeleteYearPlanClass(ids As Integer(), namHoc As String)
        ' The week entry and the class go first, before the symbol, specialisation, field and
        ' level they name. The term plan goes last.
        Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop = " & ids(2))
        Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & ids(2))
        Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & ids(1))
        Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & ids(3))
        Connect.Execute("DELETE FROM dmNganh WHERE ID_nganh = " & ids(4))
        Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & ids(0))
        PlanTests.DeleteTermPlan(namHoc)
    End Sub

    ' The year plan printed by field (its code per row of equal weeks) and for the whole school (its classes), with the
    ' week symbols.
    <Fact>
    Public Sub LapKeHoachNam_PrintsThePlanBySpecialisationAndForTheWholeSchool()
        Const namHoc As String = "2058-2059"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewYearPlanClass(namHoc, plan)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As New List(Of List(Of String))
            Using frm = OpenYearPlan(plan, seen)
                ' The by-field print runs first and the whole-school print second. The texts keep
                ' that order for the indexed checks below.
                For Each bar In {frm.btnInKeHoachTheoNganh, frm.btnInKeHoachToanTruong}
                    bar.PerformClick()
                    texts.Add(PlanTests.PreviewTexts())
                Next
            End Using
            Assert.Equal(1, seen.Count)
            Assert.Contains("KN-MK", texts(0))
            Assert.Contains("KN-LOP1", texts(1))
            ' Both prints must carry the week symbol.
            Assert.All(texts, Sub(t) Assert.Contains("Ψ", t))
        Finally
            DeleteYearPlanClass(ids, namHoc)
        End Try
    End Sub

    ' The year plan printed by field with a class of the level's first year that has no specialisation: that year has
    ' no field to list, and the next year still shows its field's code and week symbols.
    <Fact>
    Public Sub LapKeHoachNam_PrintsBySpecialisation_AfterAYearWithNoField()
        Const namHoc As String = "2050-2051"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewYearPlanClass(namHoc, plan)
        ' A second class of the same level with intake 2050, the plan's first year, and no
        ' ID_chuyen_nganh, so no field can be reached from it.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Nien_khoa, So_sv, Ra_truong) VALUES (N'KN-LOP0', " & ids(0) & ", 2050, N'2050-2054', 20, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As List(Of String)
            Using frm = OpenYearPlan(plan, seen)
                Dim view = frm.grvDanhSach
                ' Ticking it as well puts a class without a field into the by-field print next to
                ' KN-LOP1.
                view.SetRowCellValue(Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "KN-LOP0"), "Chon", True)
                ' The print runs under a handler scope that is given no handler.
                Using answer = PlanTests.OnModal(seen)
                    frm.btnInKeHoachTheoNganh.PerformClick()
                End Using
                texts = PlanTests.PreviewTexts()
            End Using
            ' seen must end with one entry even though the print runs under its own handler scope.
            Assert.Equal(1, seen.Count)
            ' KN-LOP1's field code and week symbol are still printed after the year that has no
            ' field.
            Assert.Contains("KN-MK", texts)
            Assert.Contains("Ψ", texts)
        Finally
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            DeleteYearPlanClass(ids, namHoc)
        End Try
    End Sub

    ' The year plan exported: per level to Excel (the classes by year of study with their week symbols), and the grid
    ' to Excel and to PDF.
    <Fact>
    Public Sub LapKeHoachNam_ExportsThePlanPerLevel_AndTheGrid()
        Const namHoc As String = "2056-2057"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewYearPlanClass(namHoc, plan)
        ' One path per export, in button order: per-level Excel, grid Excel, grid PDF.
        Dim files = {".xlsx", ".xlsx", ".pdf"}.Select(Function(x) IO.Path.Combine(IO.Path.GetTempPath(), "KN-" & Guid.NewGuid().ToString("N") & x)).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenYearPlan(plan, seen)
                Dim bars = {frm.btnInKeHoachTheoHe, frm.btnXuatExcel, frm.btnXuatPdf}
                For i = 0 To 2
                    ' f holds this iteration's path for the handler lambda that the click
                    ' triggers.
                    Dim f = files(i)
                    Using answer = PlanTests.OnModal(seen, Sub(d) SaveAs(d, f))
                        ' A Win32Exception from the click is stored in seen with the prefix "open:
                        ' " instead of failing the test. Such an entry counts toward the 7
                        ' expected below.
                        Try
                            bars(i).PerformClick()
                        Catch ex As System.ComponentModel.Win32Exception
                            seen.Add("open: " & ex.Message)
                        End Try
                    End Using
                Next
            End Using
            Assert.Equal(7, seen.Count)
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(files(0)))
                ' Single requires exactly one sheet, named after the level.
                Dim ws = pkg.Workbook.Worksheets.Single()
                Assert.Equal("Hệ năm in", ws.Name)
                Dim cells = ws.Cells.Select(Function(c) c.Text).ToList()
                ' The sheet must show the year-of-study heading, the class and its week symbol.
                Assert.True({"NĂM II", "KN-LOP1", "Ψ"}.All(Function(x) cells.Contains(x)), String.Join("|", cells))
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(files(1)))
                Assert.Contains(pkg.Workbook.Worksheets(1).Cells.Select(Function(c) c.Text), Function(t) t = "KN-LOP1")
            End Using
            ' The third file must start with the "%PDF" signature every PDF file begins with.
            Assert.StartsWith("%PDF", IO.File.ReadAllText(files(2)))
        Finally
            ' All three paths are deleted, including any an export never wrote, since File.Delete
            ' does not throw for a missing file.
            For Each f In files
                IO.File.Delete(f)
            Next
            DeleteYearPlanClass(ids, namHoc)
        End Try
    End Sub

    ' Deleting the selected week of a class from the year plan, confirmed and saved.
    <Fact>
    Public Sub LapKeHoachNam_DeletesTheSelectedWeeksOfAClass()
        Const namHoc As String = "2054-2055"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewYearPlanClass(namHoc, plan)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' Answers here come from a Dialogs object given "Yes", and its Seen list must hold two
            ' entries after the delete and the save.
            Using frm = OpenYearPlan(plan, seen), answer As New Dialogs("Yes")
                Dim view = frm.grvDanhSach
                ' h is the one grid row for KN-LOP1.
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "KN-LOP1")
                ' Clearing the selection first leaves only one cell selected when the delete runs.
                view.ClearSelection()
                ' Selects KN-LOP1's cell in the column "T." & the week-2 id, the cell that holds
                ' Ψ.
                view.SelectCell(h, view.Columns("T." & plan(2)))
                frm.cmdDelete.PerformClick()
                ' The save follows the delete, and the database check after the form closes
                ' depends on it.
                frm.btnCapNhat.PerformClick()
                Assert.Equal("", CStr(view.GetRowCellValue(h, "T." & plan(2))))
                Assert.Equal(2, answer.Seen.Count)
            End Using
            ' No week rows may remain for the class in the table.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KeHoachLop WHERE ID_lop = " & ids(2))))
        Finally
            DeleteYearPlanClass(ids, namHoc)
        End Try
    End Sub

    ' The year plan exported to Excel and read back: the import replaces the year's weeks of the file's classes by its
    ' symbols.
    <Fact>
    Public Sub LapKeHoachNam_ExportsThePlan_AndImportsItBack()
        Const namHoc As String = "2052-2053"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewYearPlanClass(namHoc, plan)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "KNI-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenYearPlan(plan, seen)
                ' The export raises a save dialog, which SaveAs fills with file.
                Using answer = PlanTests.OnModal(seen, Sub(d) SaveAs(d, file))
                    frm.btnExport.PerformClick()
                End Using
                ' Moves the class's week entry to week 1 directly in the table. The import can
                ' then be seen to put it back on week 2, as in the file.
                Connect.Execute("UPDATE PLAN_KeHoachLop SET ID_kh_tuan = " & plan(1) & " WHERE ID_lop = " & ids(2))
                ' In the import handler, frmImport gets btnImport, the first entry of cmbChonFile
                ' and btnDong_bo. An input box gets the year and is accepted. A window titled "Xác
                ' nhận" is accepted. Anything else goes to SaveAs with "Open" to pick file.
                Using answer = PlanTests.OnModal(seen, Sub(d)
                                                           If TypeOf d Is frmImport Then
                                                               Dim f = CType(d, frmImport)
                                                               f.btnImport.PerformClick()
                                                               f.cmbChonFile.SelectedIndex = 0
                                                               f.btnDong_bo.PerformClick()
                                                           ElseIf d.Controls.OfType(Of TextBox)().Any() Then
                                                               d.Controls.OfType(Of TextBox)().First().Text = namHoc
                                                               d.AcceptButton.PerformClick()
                                                           ElseIf d.Text = "Xác nhận" Then
                                                               d.AcceptButton.PerformClick()
                                                           Else
                                                               SaveAs(d, file, "Open")
                                                           End If
                                                       End Sub)
                    frm.btnImport.PerformClick()
                End Using
            End Using
            ' The last entry seen must be the message "Thông báo: Thành công", so no window may
            ' follow it.
            Assert.Equal("Thông báo: Thành công", seen.Last())
            ' Week 2 must again be the class's only week entry, as it was in the exported file.
            Assert.Equal({plan(2)}, Connect.SelectTable("SELECT ID_kh_tuan FROM PLAN_KeHoachLop WHERE ID_lop = " & ids(2)).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        Finally
            IO.File.Delete(file)
            DeleteYearPlanClass(ids, namHoc)
        End Try
    End Sub

    ' A plan created (Tạo mới) while another is open: "In kế hoạch theo lớp" still prints the open plan's weeks.
    <Fact>
    Public Sub LapKeHoachNam_AfterCreatingAnotherPlan_PrintsTheOpenPlanByClass()
        ' 2056-2057 is seeded and opened. 2060-2061 is created during the test and deleted at the
        ' end.
        Const namHoc As String = "2056-2057", newNamHoc As String = "2060-2061"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewYearPlanClass(namHoc, plan)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As List(Of String)
            Using frm = OpenYearPlan(plan, seen)
                Using answer = PlanTests.OnModal(seen, Sub(d)
                                                           If Not TypeOf d Is frmLapKeHoachNamCreate Then Return
                                                           ' The create dialog has one text box, one date
                                                           ' picker and two numeric fields. The fields get 2
                                                           ' and 1 in the order they appear in its Controls
                                                           ' collection before "Tạo" is clicked.
                                                           d.Controls.OfType(Of TextBox)().Single().Text = newNamHoc
                                                           d.Controls.OfType(Of DateTimePicker)().Single().Value = New Date(2060, 9, 6)
                                                           Dim nums = d.Controls.OfType(Of NumericUpDown)().ToList()
                                                           nums(0).Value = 2
                                                           nums(1).Value = 1
                                                           d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Tạo").PerformClick()
                                                       End Sub)
                    frm.btnTaoMoi.PerformClick()
                End Using
                ' The print runs after the 2060 plan has been created, while the 2056 plan is
                ' still open.
                frm.btnInKeHoachTheoLop.PerformClick()
                texts = PlanTests.PreviewTexts()
            End Using
            ' The seeded weeks start in September 2056, so the print must show "9/2056". A
            ' "9/2060" would come from the created plan, which was given a September 2060 start.
            Assert.Contains("9/2056", texts)
            Assert.DoesNotContain("9/2060", texts)
        Finally
            PlanTests.DeleteTermPlan(newNamHoc)
            DeleteYearPlanClass(ids, namHoc)
        End Try
    End Sub

    ' The year plan's import of a class whose name holds an apostrophe replaces its weeks by the file's symbols.
    <Fact>
    Public Sub LapKeHoachNam_ImportsTheWeeksOfAClassNamedWithAnApostrophe()
        Const namHoc As String = "2054-2055"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewYearPlanClass(namHoc, plan)
        ' The doubled quote is SQL's escape inside a string literal, so the class is stored as
        ' KN'LOP2.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'KN''LOP2', 53, 0)")
        ' Its only week entry is symbol Ψ, ids(1), in week 2.
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & idLop & ", " & plan(2) & ", " & ids(1) & ")")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "KNA-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New OfficeOpenXml.ExcelPackage()
            Dim ws = pkg.Workbook.Worksheets.Add("Kế hoạch")
            ' A header row, then a data row that sets KN'LOP2's week 1 column to Ψ.
            Dim cells = {"Ten_lop", "T." & plan(1), "KN'LOP2", "Ψ"}
            For i = 0 To cells.Length - 1
                ' Cells are laid out two per row: i \ 2 + 1 gives the row and i Mod 2 + 1 the
                ' column, so i = 2 lands in row 2, column 1.
                ws.Cells(i \ 2 + 1, i Mod 2 + 1).Value = cells(i)
            Next
            pkg.SaveAs(New IO.FileInfo(file))
        End Using
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenYearPlan(plan, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmImport Then
                                                           Dim f = CType(d, frmImport)
                                                           f.btnImport.PerformClick()
                                                           f.cmbChonFile.SelectedIndex = 0
                                                           f.btnDong_bo.PerformClick()
                                                       ElseIf d.Controls.OfType(Of TextBox)().Any() Then
                                                           d.Controls.OfType(Of TextBox)().First().Text = namHoc
                                                           d.AcceptButton.PerformClick()
                                                       ElseIf d.Text = "Xác nhận" Then
                                                           d.AcceptButton.PerformClick()
                                                       Else
                                                           SaveAs(d, file, "Open")
                                                       End If
                                                   End Sub)
                frm.btnImport.PerformClick()
            End Using
            Assert.Equal("Thông báo: Thành công", seen.Last())
            ' After the import, week 1 is the class's only entry, so week 2 from the table was
            ' replaced rather than kept.
            Assert.Equal({plan(1)}, Connect.SelectTable("SELECT ID_kh_tuan FROM PLAN_KeHoachLop WHERE ID_lop = " & idLop).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        Finally
            IO.File.Delete(file)
            ' The apostrophe class's rows are deleted before DeleteYearPlanClass removes the
            ' symbol they name.
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            DeleteYearPlanClass(ids, namHoc)
        End Try
    End Sub

    ' The term's plans read from an Excel file: each class and subject of the file gets its plan anew from the class's
    ' curriculum, with the file's lecturer, class counts and weekly periods.
    <Fact>
    Public Sub KeHoachMonChiTiet_ImportsTheTermsPlansFromExcel()
        Const namHoc As String = "2032-2033"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewPlannedClass(namHoc, plan)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "KHI-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New OfficeOpenXml.ExcelPackage()
            Dim ws = pkg.Workbook.Worksheets.Add("Kế hoạch")
            ' Seven columns per row: the headers, then one data row for KI-LOP1, subject KI-M1 and
            ' lecturer KI-CB1. That row has So_top 2, So_lop_LT 1, an empty merged class and 3
            ' periods in week 1.
            Dim cells = {"Ten_lop", "Ky_hieu", "Ma_cb", "So_top", "So_lop_LT", "Ten_lop_ghep", "T." & plan(1), "KI-LOP1", "KI-M1", "KI-CB1", "2", "1", "", "3"}
            For i = 0 To cells.Length - 1
                ' i \ 7 + 1 gives the row and i Mod 7 + 1 the column, so i = 7 (KI-LOP1) goes to
                ' row 2, column 1.
                ws.Cells(i \ 7 + 1, i Mod 7 + 1).Value = cells(i)
            Next
            pkg.SaveAs(New IO.FileInfo(file))
        End Using
        Try
            Assert.True(Program.SignIn("admin"))
            ' Input boxes are answered in turn: "1" to the first and namHoc to the second. A third
            ' box would dequeue from an empty queue and throw.
            Dim seen As New List(Of String), answers As New Queue(Of String)({"1", namHoc})
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmImport Then
                                                           Dim f = CType(d, frmImport)
                                                           f.btnImport.PerformClick()
                                                           f.cmbChonFile.SelectedIndex = 0
                                                           f.btnDong_bo.PerformClick()
                                                       ElseIf d.Controls.OfType(Of TextBox)().Any() Then
                                                           d.Controls.OfType(Of TextBox)().First().Text = answers.Dequeue()
                                                           d.AcceptButton.PerformClick()
                                                       ElseIf d.Text = "Xác nhận" Then
                                                           d.AcceptButton.PerformClick()
                                                       Else
                                                           SaveAs(d, file, "Open")
                                                       End If
                                                   End Sub)
                frm.barImportExcel.PerformClick()
            End Using
            Assert.Equal("Thông báo: Thành công", seen.Last())
            ' Single requires the import to leave exactly one plan for the class.
            Dim km = Connect.SelectTable("SELECT km.ID_kh_mon, km.Ly_thuyet, km.So_top, km.So_lop_LT, km.ID_cb FROM PLAN_KeHoachMon km WHERE km.ID_lop = " & ids(5)).Rows.Cast(Of DataRow).Single()
            ' 45 comes from the curriculum, not from the seeded plan's 30. So_top, So_lop_LT and
            ' the lecturer come from the file.
            Assert.Equal({"45", "2", "1", "KI-CB1"}, {CStr(km("Ly_thuyet")), CStr(km("So_top")), CStr(km("So_lop_LT")), CStr(km("ID_cb"))})
            ' Only week 1 remains, with 3 theory periods; the seeded week-2 row of 5 periods is
            ' gone.
            Assert.Equal({plan(1) & ":3"}, Connect.SelectTable("SELECT ID_kh_tuan, So_tiet_ly_thuyet FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & CInt(km("ID_kh_mon"))).Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1)))
        Finally
            IO.File.Delete(file)
            ' Cleanup works by class rather than by ids(6), because the plan left by the import
            ' need not be the seeded row.
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_lop = " & ids(5) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & ids(5))
            DeletePlannedClass(ids, namHoc)
        End Try
    End Sub

    ' Rows of one class and subject with the same lecturer but other class counts each become a plan of their own with
    ' only their own weekly periods.
    <Fact>
    Public Sub KeHoachMonChiTiet_ImportsRowsOfOtherClassCountsAsPlansOfTheirOwn()
        Const namHoc As String = "2033-2034"
        Dim plan = NewTerm(namHoc, 2)
        Dim ids = NewPlannedClass(namHoc, plan)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "KHG-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New OfficeOpenXml.ExcelPackage()
            Dim ws = pkg.Workbook.Worksheets.Add("Kế hoạch")
            ' Eight columns per row and two data rows. One has So_top 2 with 3 periods in week 1;
            ' the other has So_top 1 with 4 periods in week 2. Blank week cells carry no periods.
            Dim cells = {"Ten_lop", "Ky_hieu", "Ma_cb", "So_top", "So_lop_LT", "Ten_lop_ghep", "T." & plan(1), "T." & plan(2),
                         "KI-LOP1", "KI-M1", "KI-CB1", "2", "1", "", "3", "",
                         "KI-LOP1", "KI-M1", "KI-CB1", "1", "1", "", "", "4"}
            For i = 0 To cells.Length - 1
                ' i \ 8 + 1 gives the row and i Mod 8 + 1 the column, so i = 16 starts row 3.
                ws.Cells(i \ 8 + 1, i Mod 8 + 1).Value = cells(i)
            Next
            pkg.SaveAs(New IO.FileInfo(file))
        End Using
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), answers As New Queue(Of String)({"1", namHoc})
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmImport Then
                                                           Dim f = CType(d, frmImport)
                                                           f.btnImport.PerformClick()
                                                           f.cmbChonFile.SelectedIndex = 0
                                                           f.btnDong_bo.PerformClick()
                                                       ElseIf d.Controls.OfType(Of TextBox)().Any() Then
                                                           d.Controls.OfType(Of TextBox)().First().Text = answers.Dequeue()
                                                           d.AcceptButton.PerformClick()
                                                       ElseIf d.Text = "Xác nhận" Then
                                                           d.AcceptButton.PerformClick()
                                                       Else
                                                           SaveAs(d, file, "Open")
                                                       End If
                                                   End Sub)
                frm.barImportExcel.PerformClick()
            End Using
            Assert.Equal("Thông báo: Thành công", seen.Last())
            ' Rows are ordered by So_top and then week. Any extra joined row, such as one plan
            ' holding both weeks, breaks the equality.
            Assert.Equal({"1:" & plan(2) & ":4", "2:" & plan(1) & ":3"}, Connect.SelectTable("SELECT km.So_top, d.ID_kh_tuan, d.So_tiet_ly_thuyet FROM PLAN_KeHoachMon km JOIN PLAN_KehoachMonChiTiet d ON d.ID_kh_mon = km.ID_kh_mon WHERE km.ID_lop = " & ids(5) & " ORDER BY km.So_top, d.ID_kh_tuan").Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray)))
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_lop = " & ids(5) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & ids(5))
            DeletePlannedClass(ids, namHoc)
        End Try
    End Sub

    ' The merged classes' template saved, filled in and read back: the row's class and the other classes named in its
    ' merged class form the merged class of the subject, the missing class's plan copied from the row's.
    <Fact>
    Public Sub KeHoachMonChiTiet_SavesTheMergedClassTemplate_AndMergesTheClassesItLists()
        Const namHoc As String = "2030-2031"
        Dim plan = NewTerm(namHoc, 2)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'MG-M1', N'Môn ghép mẫu')")
        Dim lops = {"MG-A", "MG-B"}.Select(Function(t) NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'" & t & "', 30, 0)")).ToArray()
        ' Only MG-A has a plan for the subject; MG-B has none before the import.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & lops(0) & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        ' MG-A's plan has 4 periods in week 2.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & idKhMon & ", " & plan(2) & ", 4)")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "MG-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The answers queue is used only by the second handler, for the import's input boxes.
            Dim seen As New List(Of String), answers As New Queue(Of String)({"1", namHoc})
            Using frm = PlanTests.OpenTermPlan(namHoc, seen)
                Using answer = PlanTests.OnModal(seen, Sub(d) SaveAs(d, file))
                    ' The template is saved first, through a save dialog that SaveAs fills with
                    ' file.
                    frm.barTaiMauCapNhatLopGhep.PerformClick()
                End Using
                Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                    Dim ws = pkg.Workbook.Worksheets(1)
                    ' The template's header row must be these four columns in this order.
                    Assert.Equal({"Ten_lop", "Ten_mon", "Ky_hieu", "Lop_ghep"}, Enumerable.Range(1, 4).Select(Function(c) ws.Cells(1, c).Text))
                    ' MG-A's row names the merged class "MG-A_MG-B", which lists MG-B as well.
                    Dim row = {"MG-A", "Môn ghép mẫu", "MG-M1", "MG-A_MG-B"}
                    For c = 0 To 3
                        ws.Cells(2, c + 1).Value = row(c)
                    Next
                    ' Save writes the filled row back into the same file the import opens.
                    pkg.Save()
                End Using
                Using answer = PlanTests.OnModal(seen, Sub(d)
                                                           If TypeOf d Is frmImport Then
                                                               Dim f = CType(d, frmImport)
                                                               f.btnImport.PerformClick()
                                                               f.cmbChonFile.SelectedIndex = 0
                                                               f.btnDong_bo.PerformClick()
                                                           ElseIf d.Controls.OfType(Of TextBox)().Any() Then
                                                               d.Controls.OfType(Of TextBox)().First().Text = answers.Dequeue()
                                                               d.AcceptButton.PerformClick()
                                                           ElseIf d.Text = "Xác nhận" Then
                                                               d.AcceptButton.PerformClick()
                                                           Else
                                                               SaveAs(d, file, "Open")
                                                           End If
                                                       End Sub)
                    frm.barCapNhatLopGhep.PerformClick()
                End Using
            End Using
            Assert.Equal("Thông báo: Thành công", seen.Last())
            ' Rows(0) is MG-B's plan, which the import must have created with an ID_lop_ghep.
            Dim kmB = Connect.SelectTable("SELECT ID_kh_mon, ID_lop_ghep FROM PLAN_KeHoachMon WHERE ID_lop = " & lops(1)).Rows(0)
            ' That merged class carries the name written in the template.
            Assert.Equal("MG-A_MG-B", Connect.ExecuteScalar("SELECT Ten_lop_ghep FROM Plan_LopGhep WHERE ID_lop_ghep = " & CInt(kmB("ID_lop_ghep"))))
            ' MG-A's original plan must point at the same merged class.
            Assert.Equal(kmB("ID_lop_ghep"), Connect.ExecuteScalar("SELECT ID_lop_ghep FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon))
            ' MG-B's plan holds MG-A's 4 periods in week 2.
            Assert.Equal(4, CInt(Connect.ExecuteScalar("SELECT So_tiet FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & CInt(kmB("ID_kh_mon")) & " AND ID_kh_tuan = " & plan(2))))
        Finally
            IO.File.Delete(file)
            ' Merged-class detail rows go first, then the merged class by name, then weekly rows
            ' and plans found by subject. Going by subject also covers MG-B's plan, whose id the
            ' test never kept.
            Connect.Execute("DELETE FROM PLAN_LopGhepChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM Plan_LopGhep WHERE Ten_lop_ghep = N'MG-A_MG-B'")
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
End Class
