' Drives the timetable screens through their buttons and menus against the database, then checks
' report brick texts, grid cells, exported sheet cells and table rows. Each frmThoiKhoaBieuMain
' case runs inside OnWeekWithSession, which inserts one class session in week 2 of plan 2091-2092,
' opens the screen on that week, runs the case and deletes its rows again. The lorlaVia_ and room
' cases build a 2030 plan and a credit class through TimetableGridTests and TimetableScreenTests
' and drop them in Finally blocks. Dialogs the buttons open are answered by handlers given to
' TimetableGridTests.Modals or Dialogs, each returning True only for the form it fills in. The
' Collection attribute puts the class in the "Program" collection, so xUnit runs it one at a time
' with the other classes of that collection.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The timetable screens' print buttons: each shows its report in the preview with the rows the test made; and the
' week jobs of the screen they print from.
<Collection("Program")>
Public Class TimetableReportTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' Raises a control's Click, as a click on a tab header does.
    Private Shared Sub ClickOn(c As Control)
        ' Control.OnClick is protected, so it is invoked through reflection on the Control type,
        ' since TabControl has no PerformClick. Callers set SelectedIndex first and then raise
        ' Click.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' Week 2 of plan 2091-2092 (term 1) holds a Tuesday session of the class TKB-L1 (whose term-1 program lists the subject) in
    ' periods 1-2 (or not placed yet), with a lecturer and a room; the screen frmThoiKhoaBieuMain is opened on that week for act.
    Private Shared Sub OnWeekWithSession(act As Action(Of frmThoiKhoaBieuMain), Optional placed As Boolean = True)
        ' The plan comes from TimetableGridTests.MakePlan. Below, ids(4) is written as the class
        ' (ID_lop) and ids(2) as the week (ID_kh_tuan) of every row, and DropPlan(ids) in the
        ' Finally removes the plan again.
        Dim ids = TimetableGridTests.MakePlan()
        ' The lecturer key is one fixed string, used in the PLAN_GiaoVien insert, as the session's
        ' ID_cb, and again to delete the lecturer.
        Const gv As String = "00000000-0000-0000-0000-00000000c201"
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-R1', N'Môn in TKB')")
        Dim km = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & ids(4) & ", " & mon & ", 1, N'2091-2092')")
        Dim ph = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'P-IN1')")
        ' This program row gives the subject 30 theory periods and 2 credits in Ky_thu 1. The next
        ' line points the class at program -9091, and from these two values the term print lists
        ' "30(2 TC)" for TKB-R1.
        Dim ct = NewId("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, Ly_thuyet, So_hoc_trinh) VALUES (-9091, " & mon & ", 1, 30, 2)")
        Connect.Execute("UPDATE STU_Lop SET Nien_khoa = N'2091-2095', ID_dt = -9091 WHERE ID_lop = " & ids(4))
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'" & gv & "', N'GV-IN', N'Giảng viên in', 1)")
        ' With placed, the session gets Thu 1, Tiet 0 and Da_xep_lich 1. Otherwise Thu and Tiet
        ' are -1 and Da_xep_lich is 0, the unplaced state the scheduling case expects to fill.
        ' So_tiet 2 makes it span two periods, e.g. periods 1-2 of Tuesday in the export and the
        ' counts.
        Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, ID_cb, ID_phong, Top_thu, Ca_hoc, Da_xep_lich) VALUES (" & km & ", " & ids(4) & ", " & mon & ", " & ids(2) & ", " & If(placed, "1, 0", "-1, -1") & ", 2, N'" & gv & "', " & ph & ", 1, 0, " & If(placed, 1, 0) & ")")
        ' The Finally deletes run even when an assertion inside act fails, so a failing case
        ' leaves no rows behind for the next one.
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmThoiKhoaBieuMain()
                frm.Show()
                ' The handler fills only the frmTKB_open dialog that cmdOpen shows, choosing
                ' 2091-2092 and term 1 and pressing its open button. Any other form gets False.
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  Dim o = TryCast(f, frmTKB_open)
                                                                  If o Is Nothing Then Return False
                                                                  o.lstNamhoc.SelectedValue = "2091-2092" : o.radKy1.Checked = True : o.cmdOpen.PerformClick()
                                                                  Return True
                                                              End Function)
                    frm.cmdOpen.PerformClick()
                    ' The week is selected only after the plan has been opened. The Modals scope
                    ' ends before act runs, so act can install its own handlers.
                    frm.cmbTuan.SelectedValue = ids(2)
                End Using
                act(frm)
            End Using
        Finally
            ' Sessions are deleted first because they hold the ids of the plan row, lecturer, room
            ' and subject deleted after them. Week ids(1) is covered as well as ids(2), so
            ' sessions a case adds to that week are removed too.
            Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_tuan IN (" & ids(1) & ", " & ids(2) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & km)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt_mon = " & ct)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & ph)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_PrintsTheWeekInTheTwoSessionLayout_ByClassLecturerAndRoom()
        OnWeekWithSession(
            Sub(frm)
                ' the class tab is shown first, then the lecturer and room tabs; each is printed (Tuesday's first period is N5 / N11)
                For Each pr In {Tuple.Create(0, "TKB-L1", "THỜI KHÓA BIỂU TUẦN THỨ 2"), Tuple.Create(1, "Giảng viên in", "THỜI KHÓA BIỂU THEO GIÁO VIÊN TUẦN THỨ 2"),
                                 Tuple.Create(2, "P-IN1", "THỜI KHÓA BIỂU THEO PHÒNG TUẦN THỨ 2")}
                    ' Each tuple gives the tab index, the text that starts the printed row (class,
                    ' lecturer or room name), and the title the report must contain.
                    frm.TabControl1.SelectedIndex = pr.Item1
                    ClickOn(frm.TabControl1)
                    ' The empty Modals records every form the print opens. Seen must stay empty,
                    ' so the print must go to the preview without asking anything.
                    Using shown As New TimetableGridTests.Modals()
                        frm.InTheoMẫuTKBMớiToolStripMenuItem.PerformClick()
                        Assert.Empty(shown.Seen)
                    End Using
                    Dim texts = TimetableGridTests.ReportTexts()
                    Assert.Contains(pr.Item3, texts)
                    ' texts is cut at the row's own name; index 5 from there is the cell asserted
                    ' next.
                    Dim row = texts.SkipWhile(Function(t) t <> pr.Item2).ToList()
                    ' The expected cell is picked by tab index. The class tab (0) shows "TKB-R1
                    ' P-IN1", leaving out the class. The lecturer tab (1) shows class, subject and
                    ' room. The room tab (2) shows "TKB-L1 TKB-R1", leaving out the room.
                    Assert.Equal({"TKB-R1 P-IN1", "TKB-L1 TKB-R1 P-IN1", "TKB-L1 TKB-R1"}(pr.Item1), row(5))
                Next
            End Sub)
    End Sub

    ' A report that builds its document again (page setup changed or rebuilt in the preview) numbers its rows from 1 again.
    <Fact>
    Public Sub ThoiKhoaBieuMain_NumbersTheWeeksRowsFrom1_WhenItsReportIsBuiltAgain()
        OnWeekWithSession(
            Sub(frm)
                For Each pr In {Tuple.Create(0, "TKB-L1"), Tuple.Create(2, "P-IN1")}
                    frm.TabControl1.SelectedIndex = pr.Item1
                    ClickOn(frm.TabControl1)
                    Using shown As New TimetableGridTests.Modals()
                        frm.InTheoMẫuTKBMớiToolStripMenuItem.PerformClick()
                        Assert.Empty(shown.Seen)
                    End Using
                    ' The preview opened last is taken and its private report field is read by
                    ' reflection. The preview is then closed and CreateDocument is called again on
                    ' the same report, as a rebuild from the preview would do.
                    Dim f = Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().Last()
                    Dim report = CType(f.GetType().GetField("report", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraReports.UI.XtraReport)
                    f.Close()
                    report.CreateDocument()
                    Dim texts = report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Select(Function(x) x.Text).ToList()
                    ' The brick just before the class or room name is its row number. After the
                    ' second CreateDocument it must still read "1" rather than carry on from the
                    ' first build.
                    Assert.Equal("1", texts(texts.IndexOf(pr.Item2) - 1))
                Next
            End Sub)
    End Sub

    ' The class's term by week: its Saturday afternoon cell holds the session label only, no placeholder text.
    <Fact>
    Public Sub ThoiKhoaBieuMain_PrintsTheSelectedClassesWholeTermByWeek_WithoutTheDesignersPlaceholder()
        OnWeekWithSession(
            Sub(frm)
                Dim fg = frm.fgLop
                ' Starting at Rows.Fixed skips the header rows: with 1 fixed row and 4 rows in
                ' all, rows 1 to 3 are scanned. Single throws if TKB-L1 is missing or listed
                ' twice. Column 1 of that row is selected before the print runs.
                fg.Select(Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Ten_lop")) = "TKB-L1"), 1)
                frm.Print_TKB_CaKy.PerformClick()
                Assert.DoesNotContain("N23", TimetableGridTests.ReportTexts())
            End Sub)
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_PrintsTheSelectedClassesWholeTermByWeek()
        OnWeekWithSession(
            Sub(frm)
                Dim fg = frm.fgLop
                fg.Select(Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Ten_lop")) = "TKB-L1"), 1)
                frm.Print_TKB_CaKy.PerformClick()
                Dim texts = TimetableGridTests.ReportTexts()
                ' one row a week of the term, the session in its day; the class's subjects of the term below
                Assert.Contains("Tên lớp: TKB-L1", texts)
                ' The brick before each week's date range is its week number, so "3/9 - 9/9" must
                ' be week 1 and "10/9 - 16/9" week 2 of the term.
                Assert.Equal({"1", "2"}, {texts(texts.IndexOf("3/9 - 9/9") - 1), texts(texts.IndexOf("10/9 - 16/9") - 1)})
                ' The session's cell joins subject, "GV:" lecturer and "Phòng:" room with CrLf.
                ' Exactly one such cell is expected, as only week 2 holds the session.
                Assert.Equal(1, texts.Where(Function(t) t = "Môn in TKB" & vbCrLf & "GV:Giảng viên in" & vbCrLf & "Phòng:P-IN1").Count())
                ' The subject list below the grid starts at the code: code, then name, then theory
                ' periods with credits in parentheses, built from the program row's 30 and 2.
                Assert.Equal({"TKB-R1", "Môn in TKB", "30(2 TC)"}, texts.SkipWhile(Function(t) t <> "TKB-R1").Take(3))
            End Sub)
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_PrintsTheTermsExams_AllByDepartmentAndOfOneDepartment()
        OnWeekWithSession(
            Sub(frm)
                ' The subject gets a new department, and its class's 2091-2092 plan row gets an
                ' exam on 2091-12-20, so each exam print has one row to show.
                Dim bm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn thi')")
                Connect.Execute("UPDATE dmMonHoc SET ID_bm = " & bm & " WHERE Ky_hieu = N'TKB-R1'")
                Connect.Execute("INSERT INTO PLAN_KeHoachMonChiTiet_Thi (ID_kh_mon, ID_lop, Ngay_thi, Lan_thi) SELECT ID_kh_mon, ID_lop, '2091-12-20', 1 FROM PLAN_KeHoachMon WHERE Nam_hoc = N'2091-2092' AND ID_lop IN (SELECT ID_lop FROM STU_Lop WHERE Ten_lop = N'TKB-L1')")
                Try
                    Using shown As New TimetableGridTests.Modals(Function(f)
                                                                     Dim o = TryCast(f, frmInLichThi_BoMon)
                                                                     If o Is Nothing Then Return False
                                                                     ' The handler answers frmInLichThi_BoMon by picking
                                                                     ' the new department, pressing open and closing the
                                                                     ' form.
                                                                     o.cmbKe_hoach_khac.SelectedValue = bm : o.cmdOpen.PerformClick() : o.Close()
                                                                     Return True
                                                                 End Function)
                        ' the term's exams by class, by department, and those of the department picked in the dialog
                        For Each b In {frm.cmdPrint_LichThi, frm.cmdPrint_LichThi_BM, frm.cmdPrint_TungBoMon}
                            ' Texts is cleared before each button, so each assertion sees only
                            ' that print's texts.
                            shown.Texts.Clear()
                            b.PerformClick()
                            ' After skipping two texts, the next 15 are the ten column names
                            ' followed by the exam row's first five values. The date reads
                            ' 12/20/2091, month first.
                            Assert.Equal({"Ten_lop", "Ky_hieu", "Ten_mon", "Bo_mon", "Ngay_thi", "Cap_tiet_thi", "Thoi_gian_thi", "So_tiet_thi", "Lan_thi", "Mo_ta",
                                          "TKB-L1", "TKB-R1", "Môn in TKB", "Bộ môn thi", "12/20/2091"}, shown.Texts.Skip(2).Take(15))
                        Next
                        ' Texts was last cleared before cmdPrint_TungBoMon, so the department's
                        ' name in capitals must come from that one-department print.
                        Assert.Contains("BỘ MÔN THI", shown.Texts)
                    End Using
                Finally
                    ' Exams are deleted by their date, which only this case uses; the department
                    ' goes after them.
                    Connect.Execute("DELETE FROM PLAN_KeHoachMonChiTiet_Thi WHERE Ngay_thi = '2091-12-20'")
                    Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & bm)
                End Try
            End Sub)
    End Sub

    ' A week chosen while the lecturer tab shows leaves the screen's jobs on the lecturers: "Thêm ngày nghỉ" opens the lecturer's days.
    <Fact>
    Public Sub ThoiKhoaBieuMain_KeepsItsJobsOnTheLecturerTab_WhenAnotherWeekIsChosen()
        OnWeekWithSession(
            Sub(frm)
                ' Tab 1 shows the lecturers. The week is switched to index 0 and back to 1, so a
                ' week change happens while that tab is shown.
                frm.TabControl1.SelectedIndex = 1
                ClickOn(frm.TabControl1)
                frm.cmbTuan.SelectedIndex = 0
                frm.cmbTuan.SelectedIndex = 1
                frm.fgGiaoVien.Select(frm.fgGiaoVien.Rows.Fixed, 1)
                ' The handler records the type of the first form mnuNgayNghi opens and returns
                ' False, leaving that form unanswered.
                Dim opened As Type = Nothing
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  If opened Is Nothing Then opened = f.GetType()
                                                                  Return False
                                                              End Function)
                    frm.mnuNgayNghi.PerformClick()
                End Using
                Assert.Equal(GetType(frmTKB_giaovien), opened)
            End Sub)
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_SchedulesTheWeekAutomatically_SavesIt_AndClearsIt()
        OnWeekWithSession(
            Sub(frm)
                ' week is the shared FROM/WHERE tail for reading the shown week's sessions.
                Dim fg = frm.fgLop, week = " FROM PLAN_Sukiens WHERE ID_kh_tuan = " & CInt(frm.cmbTuan.SelectedValue)
                ' Dialogs("Yes") answers the confirmations of scheduling, saving and deleting with
                ' Yes. Seen keeps their messages for the last assertion.
                Using answer As New Dialogs("Yes")
                    frm.cmdXep_TuDong.PerformClick()
                    Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Ten_lop")) = "TKB-L1")
                    ' The session starts unplaced. After automatic scheduling, grid column "0.1"
                    ' of the class row holds subject and room on two lines.
                    Assert.Equal(CObj("TKB-R1" & vbCrLf & "P-IN1"), fg(r, "0.1"))
                    frm.cmdSave.PerformClick()
                    ' Saving writes the placement: Thu 0, Tiet 0 and Da_xep_lich True, read back
                    ' as one colon-joined row.
                    Assert.Equal("0:0:True", String.Join(":", Connect.SelectTable("SELECT Thu, Tiet, Da_xep_lich" & week).Rows(0).ItemArray))
                    frm.cmdDelete.PerformClick()
                    ' the week's grid is emptied, its session left unplaced and counted as unscheduled
                    Assert.Equal("-1:-1:False", String.Join(":", Connect.SelectTable("SELECT Thu, Tiet, Da_xep_lich" & week).Rows.Cast(Of DataRow)().Single().ItemArray))
                    ' The class row is found again before reading "0.1", which must now be empty.
                    r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Ten_lop")) = "TKB-L1")
                    Assert.Equal("", Convert.ToString(fg(r, "0.1")))
                    Assert.Equal("1/1", frm.lblNo.Text)
                    Assert.Contains(answer.Seen, Function(x) x.Contains("Đã xoá thành công"))
                End Using
            End Sub, placed:=False)
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_SavesTheSessionsStartPeriodAndLock()
        OnWeekWithSession(
            Sub(frm)
                ' Tab 4 lists the week's sessions in grvCTDTChiTiet. Its first row shows class,
                ' "(code)-name", shift Sáng, day 3, pair 1, 2 periods and start period 1, for the
                ' session stored as Thu 1, Tiet 0, Ca_hoc 0.
                frm.TabControl1.SelectedIndex = 4
                ClickOn(frm.TabControl1)
                Dim v = frm.grvCTDTChiTiet
                Assert.Equal({"TKB-L1", "(TKB-R1)-Môn in TKB", "Sáng", "3", "1", "2", "1"}, {"Ten_lop", "Ten_mon", "Ca_hoc", "Thu", "Cap_tiet", "So_tiet", "Tu_tiet"}.Select(Function(c) CStr(v.GetRowCellValue(0, c))))
                ' The start period is set to 2 and the row is locked. cmdLuu must store both
                ' values in PLAN_Sukiens, read back as "2:True".
                v.SetRowCellValue(0, "Tu_tiet", 2)
                v.SetRowCellValue(0, "Locked", True)
                frm.cmdLuu.PerformClick()
                Assert.Equal("2:True", String.Join(":", Connect.SelectTable("SELECT Tu_tiet, Locked FROM PLAN_Sukiens WHERE ID_kh_tuan = " & CInt(frm.cmbTuan.SelectedValue)).Rows(0).ItemArray))
            End Sub)
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_CopiesTheWeeksPlacesToTheWeeksChosen_AndClearsTheirTimetables()
        OnWeekWithSession(
            Sub(frm)
                ' week 1 holds the same session, not placed yet
                Dim w2 = CInt(frm.cmbTuan.SelectedValue)
                ' w1 is the plan's week with Tuan_thu 1, found by joining PLAN_KeHoachTuan to
                ' itself on the plan id of the shown week w2.
                Dim w1 = CInt(Connect.ExecuteScalar("SELECT w.ID_kh_tuan FROM PLAN_KeHoachTuan w JOIN PLAN_KeHoachTuan t ON t.ID_kh = w.ID_kh WHERE t.ID_kh_tuan = " & w2 & " AND w.Tuan_thu = 1"))
                ' The shown week's session is copied into w1 with Thu and Tiet -1 and Da_xep_lich
                ' 0, so week 1 starts unplaced.
                Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, ID_cb, ID_phong, Top_thu, Ca_hoc, Da_xep_lich) " &
                                "SELECT ID_kh_mon, ID_lop, ID_mon, " & w1 & ", -1, -1, So_tiet, ID_cb, ID_phong, Top_thu, Ca_hoc, 0 FROM PLAN_Sukiens WHERE ID_kh_tuan = " & w2)
                ' sessions() lists Thu.Tiet for both weeks. Both values asserted are equal, so the
                ' order by ID_kh_tuan does not affect the checks.
                Dim sessions = Function() String.Join(" ", Connect.SelectTable("SELECT Thu, Tiet FROM PLAN_Sukiens WHERE ID_kh_tuan IN (" & w1 & ", " & w2 & ") ORDER BY ID_kh_tuan").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "." & r(1)))
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  Dim o = TryCast(f, frmTKB_save_as)
                                                                  ' On frmTKB_save_as, the range is set to the first
                                                                  ' and second weeks. Then, on that form or any other,
                                                                  ' the first button labelled Ghi, Xóa or Yes (with
                                                                  ' its & mnemonic removed) is pressed. Forms with no
                                                                  ' such button get False.
                                                                  If o IsNot Nothing Then o.cmbTu_tuan.SelectedIndex = 0 : o.cmbDen_tuan.SelectedIndex = 1
                                                                  Dim ok = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) {"Ghi", "Xóa", "Yes"}.Contains(b.Text.Replace("&", "")))
                                                                  ok?.PerformClick()
                                                                  Return ok IsNot Nothing
                                                              End Function)
                    frm.mnuSave_as.PerformClick()
                    ' After the copy, both weeks hold 1.0, the place from week 2. After the clear,
                    ' both are -1.-1.
                    Assert.Equal("1.0 1.0", sessions())
                    frm.mnuDelete_as.PerformClick()
                    Assert.Equal("-1.-1 -1.-1", sessions())
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_CountsTheWeeksPeriodsByShift_OfEachClassAndLecturer()
        OnWeekWithSession(
            Sub(frm)
                Dim rows As New List(Of String)
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  ' The statistics forms are recognised by a grid
                                                                  ' named "fg" anywhere among their controls; other
                                                                  ' forms get False.
                                                                  Dim fg = TryCast(f.Controls.Find("fg", True).FirstOrDefault(), C1.Win.C1FlexGrid.C1FlexGrid)
                                                                  If fg Is Nothing Then Return False
                                                                  ' Row 0 is the header, so rows start at 1. Columns 1
                                                                  ' to 5 of each row are joined with "|" and gathered
                                                                  ' for both menus.
                                                                  rows.AddRange(Enumerable.Range(1, fg.Rows.Count - 1).Select(Function(r) String.Join("|", Enumerable.Range(1, 5).Select(Function(c) fg(r, c)))))
                                                                  f.Close()
                                                                  Return True
                                                              End Function)
                    frm.mnuThongKeLop.PerformClick()
                    frm.mnuThongKeGiaoVien.PerformClick()
                End Using
                ' The class and the lecturer each show 2 in the second and fifth columns and 0 in
                ' the two between, which are the two periods of the one morning session.
                Assert.Contains("TKB-L1|2|0|0|2", rows)
                Assert.Contains("Giảng viên in|2|0|0|2", rows)
            End Sub)
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_MakesTheSessionsOfTheWeeksOrTheTermsPlannedPeriods()
        OnWeekWithSession(
            Sub(frm)
                ' the week plans 7 theory periods of the subject and has no session yet: the week's job makes sessions of 5
                ' periods, the term's job sessions of 2 or 3
                Dim week = CInt(frm.cmbTuan.SelectedValue)
                ' Each plan row of 2091-2092 gets 7 periods in the shown week, all of them theory.
                Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet) SELECT ID_kh_mon, " & week & ", 7, 7 FROM PLAN_KeHoachMon WHERE Nam_hoc = N'2091-2092'")
                Try
                    ' Each tuple pairs a button with the Thu.Tiet.So_tiet rows it must make, all
                    ' unplaced. The week job makes two 5-period sessions; the term job makes
                    ' sessions of 2, 3 and 3 periods.
                    For Each job In {Tuple.Create(frm.cmdTaoSuKienTuan, "-1.-1.5 -1.-1.5"), Tuple.Create(frm.cmdTaoSuKien, "-1.-1.2 -1.-1.3 -1.-1.3")}
                        ' The week's sessions, the seeded one included, are deleted before each
                        ' job, so each job starts from none.
                        Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_tuan = " & week)
                        Using answer As New Dialogs()
                            job.Item1.PerformClick()
                            Assert.Contains(answer.Seen, Function(x) x.Contains("Tạo sự kiện thành công"))
                        End Using
                        Assert.Equal(job.Item2, String.Join(" ", Connect.SelectTable("SELECT Thu, Tiet, So_tiet FROM PLAN_Sukiens WHERE ID_kh_tuan = " & week & " ORDER BY ID").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(".", r.ItemArray))))
                        ' lblNo must show the number made over itself. "-1.-1.5 -1.-1.5" splits
                        ' into 2 items, giving "2/2"; the term job's three items give "3/3".
                        Assert.Equal(job.Item2.Split(" "c).Length & "/" & job.Item2.Split(" "c).Length, frm.lblNo.Text)
                    Next
                Finally
                    Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_tuan = " & week)
                End Try
            End Sub)
    End Sub

    ' The week holds a placed theory session of the subject, whose plan row is of no merged class: the term's job adds
    ' the two missing sessions like it, with no error
    <Fact>
    Public Sub ThoiKhoaBieuMain_AddsTheMissingSessionsBesideAPlacedOne()
        OnWeekWithSession(
            Sub(frm)
                Dim week = CInt(frm.cmbTuan.SelectedValue)
                Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet) SELECT ID_kh_mon, " & week & ", 7, 7 FROM PLAN_KeHoachMon WHERE Nam_hoc = N'2091-2092'")
                ' The seeded session, still placed at Thu 1, Tiet 0, gets Top_thu 0 before the
                ' term job runs.
                Connect.Execute("UPDATE PLAN_Sukiens SET Top_thu = 0 WHERE ID_kh_tuan = " & week)
                Try
                    Using answer As New Dialogs()
                        frm.cmdTaoSuKien.PerformClick()
                        ' Single requires exactly one message, the success one, so no error box
                        ' may appear along the way.
                        Assert.True(answer.Seen.Single().Contains("Tạo sự kiện thành công"))
                    End Using
                    ' The placed session keeps 1.0 and its 2 periods; two unplaced 2-period
                    ' sessions follow it in ID order.
                    Assert.Equal("1.0.2 -1.-1.2 -1.-1.2", String.Join(" ", Connect.SelectTable("SELECT Thu, Tiet, So_tiet FROM PLAN_Sukiens WHERE ID_kh_tuan = " & week & " ORDER BY ID").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(".", r.ItemArray))))
                Finally
                    Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_tuan = " & week)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_ExportsTheClassGridToExcel()
        ' A new GUID in the name keeps runs apart. The file is read after the screen closes and
        ' deleted in the Finally.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "TKB-lop-" & Guid.NewGuid().ToString("N") & ".xlsx")
        OnWeekWithSession(
            Sub(frm)
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  ' The save dialog's controls are flattened one
                                                                  ' level: each control together with its direct
                                                                  ' children.
                                                                  Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
                                                                  ' The file name box is the first editable combo,
                                                                  ' with DropDown style; forms without one get False.
                                                                  Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                                                  If box Is Nothing Then Return False
                                                                  box.Text = file
                                                                  ' The Save button is matched with its & mnemonic
                                                                  ' removed.
                                                                  all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                                                                  Return True
                                                              End Function)
                    frm.cmdExportExcel.PerformClick()
                End Using
            End Sub)
        Try
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim ws = pkg.Workbook.Worksheets(1)
                ' the header rows (day, shift, period) and the class's row, its Tuesday morning periods 1-2 holding the session
                Dim row = Enumerable.Range(1, ws.Dimension.End.Row).Single(Function(r) ws.Cells(r, 1).Text = "TKB-L1")
                ' row is the class's row, found by its name in column 1. tue is the first column
                ' whose row-1 header reads "Thứ 3"; rows 2 and 3 under it carry the shift and the
                ' period.
                Dim tue = Enumerable.Range(1, ws.Dimension.End.Column).First(Function(c) ws.Cells(1, c).Text = "Thứ 3")
                Assert.Equal({"Sáng", "1"}, {ws.Cells(2, tue).Text, ws.Cells(3, tue).Text})
                ' Starting at that column, the first two periods hold subject and room split by a
                ' line feed, and the third is empty, matching the session's 2 periods from Tiet 0.
                Assert.Equal({"TKB-R1" & vbLf & "P-IN1", "TKB-R1" & vbLf & "P-IN1", ""}, Enumerable.Range(tue, 3).Select(Function(c) ws.Cells(row, c).Text))
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_SavesTheNumberOfLecturersOfEachSubjectOfTheTerm()
        OnWeekWithSession(
            Sub(frm)
                Dim shown As New List(Of String)
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  Dim o = TryCast(f, frmMonGiaoVien)
                                                                  If o Is Nothing Then Return False
                                                                  ' The handler records TKB-R1's So_giao_vien, sets it
                                                                  ' to 2, saves and closes frmMonGiaoVien.
                                                                  Dim row = o.grdLop.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("Ky_hieu").Value) = "TKB-R1")
                                                                  shown.Add(Convert.ToString(row.Cells("So_giao_vien").Value))
                                                                  row.Cells("So_giao_vien").Value = 2
                                                                  o.cmdSave.PerformClick()
                                                                  o.Close()
                                                                  Return True
                                                              End Function)
                    ' The button is pressed twice. The first opening records an empty count; the
                    ' second records the 2 saved by the first, so the value round-trips through
                    ' the table.
                    frm.cmdSoLuong_GiangVien.PerformClick()
                    frm.cmdSoLuong_GiangVien.PerformClick()
                End Using
                Try
                    Assert.Equal({"", "2"}, shown)
                    Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT So_giao_vien FROM PLAN_MonGiaoVien WHERE Hoc_ky = 1 AND Nam_hoc = N'2091-2092'")))
                Finally
                    ' The saved rows are removed by year, so a later run again starts with an
                    ' empty count.
                    Connect.Execute("DELETE FROM PLAN_MonGiaoVien WHERE Nam_hoc = N'2091-2092'")
                End Try
            End Sub)
    End Sub

    ' Opens the timetable by period (menu 202) on registration period ky of term 1, 2030-2031.
    Friend Shared Function OpenPeriod(ky As Integer) As lorlaVia_ThoiKhoaBieuMain
        ' The form is shown and returned still open; callers own it and dispose it with Using.
        Assert.True(Program.SignIn("admin"))
        Dim frm As New lorlaVia_ThoiKhoaBieuMain()
        frm.Show()
        Using answer As New TimetableGridTests.Modals(Function(f)
                                                          Dim o = TryCast(f, lorlaVia_MoHocKyDangKy)
                                                          If o Is Nothing Then Return False
                                                          ' In lorlaVia_MoHocKyDangKy, index 0 of the term
                                                          ' list, year 2030 and registration period ky are
                                                          ' chosen before it opens.
                                                          o.cmbHoc_ky.SelectedIndex = 0 : o.cmbNam_hoc.SelectedValue = 2030 : o.cmbKy_dang_ky.SelectedValue = ky : o.cmdOpen.PerformClick()
                                                          Return True
                                                      End Function)
            frm.cmdMo.PerformClick()
        End Using
        Return frm
    End Function

    <Fact>
    Public Sub ThoiKhoaBieuTheoDot_PrintsTheFacultysOrTheSchoolsClassesWithoutTheirKeyColumns()
        Dim ids = TimetableGridTests.MakePlan(2030)
        ' Below, tc(0) is passed as the registration period, tc(1) written as the subject, tc(2)
        ' as its credit subject, tc(3) as the credit class and tc(4) as its room.
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim khoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa In')")
        Dim bm = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn In', " & khoa & ")")
        Connect.Execute("UPDATE dmMonHoc SET ID_bm = " & bm & " WHERE ID_mon = " & tc(1))
        ' A report title row supplies the school name for the header; it is deleted by its id.
        Dim tieuDe = NewId("INSERT INTO SYS_BaoCaoTieuDe (Tieu_de_Ten_truong) VALUES (N'TRƯỜNG IN')")
        Try
            Using frm = OpenPeriod(tc(0)), answer As New TimetableGridTests.Modals()
                ' the faculty's timetable, then the whole school's (no faculty chosen), which adds the managing faculty
                For Each k In {khoa, -1}
                    ' A positive k picks the faculty. -1 clears the selection with SelectedIndex
                    ' -1, which prints the whole school.
                    If k > 0 Then frm.cmbID_Khoa_quan_ly.SelectedValue = k Else frm.cmbID_Khoa_quan_ly.SelectedIndex = -1
                    frm.cmdIn.PerformClick()
                    Dim texts = TimetableGridTests.ReportTexts()
                    Assert.Contains(texts, Function(t) t.Contains(If(k > 0, "ĐƠN VỊ: KHOA IN", "ĐƠN VỊ: PHÒNG ĐÀO TẠO")))
                    Dim head = {"STT", "Mã học phần", "Tên học phần", "Số tín chỉ", "Tên lớp tín chỉ", "Giáo viên", "Phòng học", "Thời gian", "Lớp sinh hoạt"}
                    Dim row = {"1", "TKB-TC", "Môn tín chỉ TKB", "", "TKB-TC.1", "", "P-TKB", "Thứ 3(T1-3)", "TKB-L1"}
                    ' The school print appends the column "Khoa quản lý", holding the subject's
                    ' faculty "Khoa In". The comparison takes head.Length * 2 texts from "STT": 18
                    ' for the faculty, 20 for the school.
                    If k < 0 Then head = head.Concat({"Khoa quản lý"}).ToArray() : row = row.Concat({"Khoa In"}).ToArray()
                    Assert.Equal(head.Concat(row), texts.SkipWhile(Function(t) t <> "STT").Take(head.Length * 2))
                Next
            End Using
        Finally
            Connect.Execute("DELETE FROM SYS_BaoCaoTieuDe WHERE ID = " & tieuDe)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & bm)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & khoa)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuTheoDot_PlacesThePeriodsUnplacedSessionsAutomatically()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' The credit class's session is made unplaced first, so the automatic placing has one
        ' session to place.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Thu = -1, Tiet = -1 WHERE ID_lop_tc = " & tc(3))
        Try
            Using frm = OpenPeriod(tc(0)), answer As New TimetableGridTests.Modals()
                frm.XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem.PerformClick()
                Assert.Contains(answer.Seen, Function(x) x.Contains("Xếp tự động hoàn thành"))
                Dim fg = frm.fg
                ' The class's Thoi_gian cell in the grid must now read "Thứ 2(T1-3)".
                Assert.Equal("Thứ 2(T1-3)", fg(Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CInt(fg(i, "ID_lop_tc")) = tc(3)), "Thoi_gian"))
            End Using
            ' Once the form is closed, the stored session holds Thu 0, Tiet 0 and Da_xep_lich
            ' True.
            Assert.Equal("0.0.True", String.Join(".", Connect.SelectTable("SELECT Thu, Tiet, Da_xep_lich FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3)).Rows(0).ItemArray))
        Finally
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuTheoDot_MakesTheSessionsOfTheClassesPeriodsAWeek()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' the class has 5 periods a week and no session: one of 2 periods and one of 3 are made over its dates;
        ' a class listed before it with no periods a week set is passed over
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))
        ' The class gets 5 periods a week between 2030-09-03 and 2030-09-16, and it now has no
        ' session.
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET So_tiet_tuan = 5, Tu_ngay = '2030-09-03', Den_ngay = '2030-09-16' WHERE ID_lop_tc = " & tc(3))
        ' This class of the same subject has STT_lop 0 and no So_tiet_tuan. It must get no
        ' sessions, and it is deleted in the Finally.
        Dim blank = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop) VALUES (" & tc(2) & ", N'TKB-TC.0', 0, 0)")
        Try
            Using frm = OpenPeriod(tc(0))
                frm.btnTaoSK.PerformClick()
            End Using
            ' Two unplaced sessions are expected in ID order, of 2 and then 3 periods, both
            ' starting on the class's first date 2030-09-03.
            Assert.Equal({"-1.-1.2.03/09/2030", "-1.-1.3.03/09/2030"}, Connect.SelectTable("SELECT Thu, Tiet, So_tiet, Tu_ngay FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY ID").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "." & r(1) & "." & r(2) & "." & CDate(r(3)).ToString("dd/MM/yyyy")))
        Finally
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & blank)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuTheoDot_MakesAt3PeriodsASessionForAClassOf7PeriodsAWeek()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' 7 periods a week and no session: sessions of 3, 2 and 2 periods, 7 in all
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))
        ' With 7 periods a week, the expected split is 3, 2 and 2 in ID order.
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET So_tiet_tuan = 7, Tu_ngay = '2030-09-03', Den_ngay = '2030-09-16' WHERE ID_lop_tc = " & tc(3))
        Try
            Using frm = OpenPeriod(tc(0))
                frm.btnTaoSK.PerformClick()
            End Using
            Assert.Equal({3, 2, 2}, Connect.SelectTable("SELECT So_tiet FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY ID").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        Finally
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuTheoDot_KeepsOneSessionOfAClassWhosePeriodsAWeekFellTo2()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' the class had two 3-period sessions and now has 2 periods a week: one session of 2 periods is left
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & tc(3) & ", 3, 0, 3, '2030-09-03', '2030-09-16')")
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET So_tiet_tuan = 2, Tu_ngay = '2030-09-03', Den_ngay = '2030-09-16' WHERE ID_lop_tc = " & tc(3))
        Try
            Using frm = OpenPeriod(tc(0))
                frm.btnTaoSK.PerformClick()
            End Using
            ' Only one row may remain, and it must have 2 periods.
            Assert.Equal({2}, Connect.SelectTable("SELECT So_tiet FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY ID").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        Finally
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuTheoDot_FindsTheClassesOfASubjectByTheStartOfItsCode()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'ZZ-TIM', N'Môn tìm')")
        Dim mtc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon) VALUES (" & tc(0) & ", " & mon & ")")
        Dim ltc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & mtc & ", N'ZZ-TIM.1', 0)")
        Try
            Using frm = OpenPeriod(tc(0))
                ' classes() reads Ten_lop_tc of every non-fixed grid row. Before the search, both
                ' credit classes of the period are listed.
                Dim classes = Function() Enumerable.Range(frm.fg.Rows.Fixed, frm.fg.Rows.Count - frm.fg.Rows.Fixed).Select(Function(i) CStr(frm.fg(i, "Ten_lop_tc"))).ToArray()
                Assert.Equal(2, classes().Length)
                ' Lowercase "zz" is expected to find "ZZ-TIM.1", so the match on the code's start
                ' must ignore case.
                frm.txtSearch.Text = "zz"
                frm.btnSearch.PerformClick()
                Assert.Equal({"ZZ-TIM.1"}, classes())
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & mtc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuTheoDot_NamesTheClassesGroupByTheCohortAndMajorOfItsPrograms()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' cn and dt make a program of cohort 2030 in major CN-NH. The class's ID_dts is set to
        ' that program's id as text.
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh) VALUES (N'CN-NH', N'Chuyên ngành nhóm')")
        Dim dt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_chuyen_nganh, Khoa_hoc) VALUES (" & cn & ", 2030)")
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_dts = N'" & dt & "' WHERE ID_lop_tc = " & tc(3))
        Dim khoa = NewId("INSERT INTO dmKhoa (Ma_khoa, Ten_khoa) VALUES (N'KH-NH', N'Khoa nhóm')")
        ' The registration scope ties the credit subject to faculty KH-NH and cohort 2030.
        Connect.Execute("INSERT INTO Plan_PhamViDangKy_TC (ID_mon_tc, ID_khoa, Khoa_hoc) VALUES (" & tc(2) & ", " & khoa & ", 2030)")
        Try
            Using frm = OpenPeriod(tc(0))
                frm.cmdTaoNhom.PerformClick()
                ' cmdTaoNhom builds Nhom_nganh as cohort, "-", major code, so 2030 and CN-NH give
                ' "2030-CN-NH".
                Assert.Equal("2030-CN-NH", Connect.ExecuteScalar("SELECT Nhom_nganh FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc(3)))
                ' the normalisation of the groups, on the opened period's registration scope
                frm.ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem.PerformClick()
            End Using
            ' The normalisation writes Nhom_chuyen_nganh from the scope instead: cohort, "_",
            ' faculty code, giving "2030_KH-NH".
            Assert.Equal("2030_KH-NH", Connect.ExecuteScalar("SELECT Nhom_chuyen_nganh FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc(3)))
        Finally
            Connect.Execute("DELETE FROM Plan_PhamViDangKy_TC WHERE ID_mon_tc = " & tc(2))
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & khoa)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & dt)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Its free-room list counts a room free whose only session starts just after the periods typed (period 9, after 1-8).
    <Fact>
    Public Sub XepLichTheoPhong_CountsARoomFree_WhoseSessionStartsAfterThePeriodsTyped()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim nha = NewId("INSERT INTO dmToaNha (Ten_nha) VALUES (N'Nhà IN')")
        Dim tang = NewId("INSERT INTO dmTang (Ten_tang) VALUES (N'Tầng IN')")
        ' The class's room tc(4) is put in a building and a floor, so it is listed under them in
        ' the free-room print.
        Connect.Execute("UPDATE dmPhongHoc SET ID_nha = " & nha & ", ID_tang = " & tang & " WHERE ID_phong = " & tc(4))
        ' Tiet 8 puts the session at period 9, since elsewhere Tiet 0 is printed as T1. The typed
        ' periods 1-8 therefore end before it.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Tiet = 8 WHERE ID_lop_tc = " & tc(3))
        Dim texts As List(Of String) = Nothing
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(
                Function(f)
                    Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                    If box Is Nothing Then Return False
                    ' Two input boxes open in turn: the one whose label contains "ngày" gets the
                    ' date range, the other gets the periods "1-8". Each is confirmed with OK.
                    box.Text = If(f.Controls.OfType(Of Label)().Any(Function(l) l.Text.Contains("ngày")), "2030/09/03-2030/09/16", "1-8")
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                    Return True
                End Function), frm = TimetableScreenTests.OpenTheoPhong(tc, ids(1), 2)
                ' Weeks 1 to 2 are chosen before the free rooms are printed.
                frm.luTu_tuan.EditValue = 1 : frm.luDen_tuan.EditValue = 2
                frm.btnInDanhSachPhongTrong.PerformClick()
                texts = TimetableGridTests.ReportTexts()
            End Using
            ' After the building and floor comes the free count, which must be 1, so the room
            ' still counts as free.
            Assert.Equal({"Nhà IN", "Tầng IN", "1"}, texts.SkipWhile(Function(t) t <> "Nhà IN").Take(3))
        Finally
            ' The room's building and floor keys are set back to NULL before the floor and
            ' building rows are deleted.
            Connect.Execute("UPDATE dmPhongHoc SET ID_nha = NULL, ID_tang = NULL WHERE ID_phong = " & tc(4))
            Connect.Execute("DELETE FROM dmTang WHERE ID_tang = " & tang)
            Connect.Execute("DELETE FROM dmToaNha WHERE ID_nha = " & nha)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub XepLichTheoPhong_PrintsTheFreeRoomsOfEachFloorInTheDatesAndPeriodsTyped()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim nha = NewId("INSERT INTO dmToaNha (Ten_nha) VALUES (N'Nhà IN')")
        Dim tang = NewId("INSERT INTO dmTang (Ten_tang) VALUES (N'Tầng IN')")
        ' P-IN2 sits on the same floor and has no session.
        Dim free = NewId("INSERT INTO dmPhongHoc (So_phong, ID_nha, ID_tang) VALUES (N'P-IN2', " & nha & ", " & tang & ")")
        Connect.Execute("UPDATE dmPhongHoc SET ID_nha = " & nha & ", ID_tang = " & tang & " WHERE ID_phong = " & tc(4))
        Dim texts As List(Of String) = Nothing
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmXepThoiKhoaBieuTinChiVALLALIN(), answer As New TimetableGridTests.Modals(
                Function(f)
                    Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                    If box IsNot Nothing Then ' the two input boxes: the dates, then the periods
                        box.Text = If(f.Controls.OfType(Of Label)().Any(Function(l) l.Text.Contains("ngày")), "2030/09/03-2030/09/16", "1-8")
                        f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                        Return True
                    End If
                    ' After both inputs are answered, the room screen opened from
                    ' btnXepLichTheoPhong is handled: weeks 1-2 are set, the free rooms are
                    ' printed, the report texts are kept, and the screen is closed.
                    Dim x = TryCast(f, lorlaVia_XemVaXepThoiKhoaBieuTheoPhong)
                    If x Is Nothing Then Return False
                    x.luTu_tuan.EditValue = 1 : x.luDen_tuan.EditValue = 2
                    x.btnInDanhSachPhongTrong.PerformClick()
                    texts = TimetableGridTests.ReportTexts()
                    x.Close()
                    Return True
                End Function)
                frm.Show()
                ' Year, term, period tc(0) and week ids(1) are set in that order and reloaded, and
                ' only then is the room screen opened.
                frm.cmbNamHoc.SelectedValue = 2030
                frm.cmbHocKy.SelectedValue = 1
                frm.luDot.EditValue = tc(0)
                frm.cmbTuanThu.SelectedValue = ids(1)
                frm.btnReload.PerformClick()
                frm.btnXepLichTheoPhong.PerformClick()
            End Using
            ' The report header must echo the typed dates, and the floor must list one free room.
            Assert.Contains(texts, Function(t) t.Contains("TÍNH TỪ NGÀY 2030/09/03 ĐẾN NGÀY 2030/09/16"))
            Assert.Equal({"Nhà IN", "Tầng IN", "1"}, texts.SkipWhile(Function(t) t <> "Nhà IN").Take(3))
        Finally
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & free)
            Connect.Execute("DELETE FROM dmTang WHERE ID_tang = " & tang)
            Connect.Execute("DELETE FROM dmToaNha WHERE ID_nha = " & nha)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
End Class
