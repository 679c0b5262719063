' Drives the program's screens against the shared database and checks what lands in the tables,
' grids and printed previews, either through the start path or by signing in and opening a form
' directly. Every test inserts its own rows, acts, asserts, and deletes those rows in a Finally,
' child rows before the rows they point to. RunStart reproduces the start inside the test: a
' Windows Forms timer feeds the steps to the main window from within Application.Run, and Entry
' finds a screen's menu item by name. The "Program" collection keeps these tests from running
' alongside other classes in it, since they share the thread's culture, the thread-exception
' handler and the database.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Jobs that hang on the start (its culture, its handling of an error a handler leaves), on SQL Server's reading of ''
' against an integer column, and on the running summaries that number a report's rows.
<Collection("Program")>
Public Class CultureAndSummaryTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' Runs the program as the start does (its set-up of the process, the sign-in, the main window in a message loop); each
    ' step acts through the main window on a turn of the loop of its own, the window is closed after the last. What the
    ' start set for the process (culture, error box) is put back after.
    Private Shared Sub RunStart(ParamArray steps As Action(Of lorlaVia_Main)())
        ' The culture is read before the start changes it, so the Finally can put it back; n
        ' counts the steps that finished and is checked once the loop has ended.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture, n = 0
        ' A Windows Forms timer raises Tick from the message loop on the UI thread, so each step
        ' runs inside Application.Run with the main window already created; 100 ms is the gap
        ' before each step.
        Using tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    ' Stopping first keeps a step that opens a modal dialog, and
                                    ' so runs a nested loop, from being entered again by the next
                                    ' tick; the timer restarts only after the step returns.
                                    tm.Stop()
                                    ' Single throws unless exactly one main window is open.
                                    Dim main = Application.OpenForms.OfType(Of lorlaVia_Main)().Single()
                                    Try
                                        steps(n)(main)
                                    Catch
                                        ' Closing the main window lets Application.Run return even
                                        ' when a step fails; the rethrown error leaves n
                                        ' unadvanced, so whatever the start's error handling does
                                        ' with it, the count check after the loop fails.
                                        main.Close()
                                        Throw
                                    End Try
                                    n += 1
                                    ' The next step waits for a later tick, so whatever the
                                    ' current step queued on the loop is handled first; after the
                                    ' last step, closing the main window ends Application.Run.
                                    If n < steps.Length Then tm.Start() Else main.Close()
                                End Sub
            ' Started before Application.Run, the timer cannot tick until the loop begins pumping
            ' messages.
            tm.Start()
            Try
                ' Same order as the start: the process set-up, then the sign-in as admin, then the
                ' main window in its message loop.
                Program.SetUpProcess()
                Assert.True(Program.SignIn("admin"))
                Application.Run(New lorlaVia_Main())
            Finally
                ' The set-up's error handler and culture are process-wide, so they are undone here
                ' even after a failure and later tests in the collection run without them; a
                ' Nothing default culture makes new threads take the system culture again.
                RemoveHandler Application.ThreadException, AddressOf Program.ShowError
                Threading.Thread.CurrentThread.CurrentCulture = culture
                Globalization.CultureInfo.DefaultThreadCurrentCulture = Nothing
            End Try
        End Using
        ' the program went on to its last step
        Assert.Equal(steps.Length, n)
    End Sub

    ' The main window's menu entry of a screen.
    Private Shared Function Entry(main As lorlaVia_Main, name As String) As ToolStripMenuItem
        ' Only the second menu level is searched, the drop-down items of each top-level entry;
        ' First throws if no item has that name.
        Return main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)()).First(Function(i) i.Name = name)
    End Function

    ' The start runs the program in the culture its code is written for (its SQL reads the dates it writes with style
    ' 103): 322 registers a student with today's date, 305's automatic plan gives the period's class its weeks.
    <Fact>
    Public Sub Start_RegistersAStudentWithTodaysDate_AndPlansTheClassesWeeks()
        ' RegistrationTests.MakeData supplies a registration set keyed by name; this test checks
        ' only its credit class ("ltc") and the student DK-SV1 registered into it.
        Dim k = RegistrationTests.MakeData()
        ' Deriving the year from today keeps the period's dates later than today whenever the test
        ' runs.
        Dim year As Integer = Date.Today.Year + 4
        ' The year label joins two years, so a year y gives "y-(y+1)"; the dates go in as
        ' yyyy-MM-dd text.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & year & "-" & (year + 1) & "', 1, '" & year & "-09-03', '" & year & "-12-30')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa VH')")
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn VH', " & idKhoa & ")")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'VH-M1', N'Môn văn hoá', " & idBm & ")")
        ' Ly_thuyet 30 and Thuc_hanh 15 make the 45 periods that the automatic plan spreads over
        ' the weeks checked below.
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi, Ly_thuyet, Thuc_hanh, Ky_hieu_lop_tc) VALUES (" & idMon & ", " & ky & ", 3, 30, 15, N'VH-M1')")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, So_sv_min, So_sv_max, Huy_lop) VALUES (" & monTc & ", N'VH-M1-01', 1, 20, 60, 0)")
        ' A session for the credit class: Thu 2, Tiet 1, three periods, weeks 1 to 15, dated from
        ' the period's first day.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay) VALUES (" & lopTc & ", 2, 1, 3, 1, 15, '" & year & "-09-03', '" & year & "-12-16')")
        Try
            Dim seen As List(Of String) = Nothing
            ' Two steps, each on its own tick: the registration screen first, then the teaching
            ' plan screen.
            RunStart(Sub(main)
                         Entry(main, "lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach").PerformClick()
                         ' The Dialogs helper answering "Yes" is in force while the row's button
                         ' is pressed, and the form opened through
                         ' RegistrationTests.OpenTheoKeHoach is disposed when the Using ends.
                         Using answer As New Dialogs("Yes"), frm = RegistrationTests.OpenTheoKeHoach(k, main.MdiChildren.OfType(Of lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach)().Single())
                             RegistrationTests.PressInRow(frm.bgrvDanhSach, frm.colDang_ky)
                         End Using
                     End Sub,
                     Sub(main) seen = DirectoryScreenTests.Steps(Sub() Entry(main, "lorlaVia_KeHoachGiangDay_LopTinCHi").PerformClick(), "",
                                                           Sub(f)
                                                               Dim frm = CType(f, lorlaVia_KeHoachGiangDay_LopTinCHi)
                                                               frm.cmdMo.PerformClick()
                                                               frm.btnView.PerformClick()
                                                               frm.cmdLap_KeHoachTuDong.PerformClick()
                                                           End Sub,
                                                           Sub(f)
                                                               Dim mo = CType(f, lorlaVia_MoHocKyDangKy)
                                                               ' Setting a SelectedValue equal to the current one
                                                               ' raises no change, so passing through 2 makes the
                                                               ' later 1 a real change, made after the year is set;
                                                               ' the round is picked last.
                                                               mo.cmbHoc_ky.SelectedValue = 2
                                                               mo.cmbNam_hoc.SelectedValue = year
                                                               mo.cmbHoc_ky.SelectedValue = 1
                                                               mo.cmbKy_dang_ky.SelectedValue = ky
                                                               mo.cmdOpen.PerformClick()
                                                           End Sub))
            ' CDate of the stored value must equal Date.Today, so the registration stored today's
            ' date with a midnight time.
            Assert.Equal(Date.Today, CDate(Connect.ExecuteScalar("SELECT Ngay_dang_ky FROM STU_DanhSachLopTinChi WHERE ID_sv = N'DK-SV1' AND ID_lop_tc = " & k("ltc"))))
            Assert.Contains(seen, Function(s) s.Contains("tự động thành công"))
            ' One row of the credit class: the weekly periods, and the first and last day the plan
            ' gave it.
            Dim planned = Connect.SelectTable("SELECT So_tiet_tuan, Tu_ngay, Den_ngay FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc).Rows(0)
            ' 45 periods at 5 a week: 9 weeks from the period's start
            Assert.Equal({"5", year & "-09-03"}, {CStr(planned(0)), CDate(planned(1)).ToString("yyyy-MM-dd")})
            ' Worked numbers: 45 periods at 5 a week take 9 weeks, so the last day falls in the
            ' ninth week counted from the start day, between 8 × 7 = 56 and 9 × 7 = 63 days after
            ' it.
            Assert.InRange(CDate(planned(2)), New Date(year, 9, 3).AddDays(56), New Date(year, 9, 3).AddDays(63))
        Finally
            ' Child rows go first: session, credit class, credit subject, subject, department,
            ' faculty, then the round, and MakeData's set last through RegistrationTests.Remove.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            RegistrationTests.Remove(k)
        End Try
    End Sub

    ' 517 in timetable mode with its date filter ticked: the lecturer's periods of the weeks inside the range. The dates
    ' (with the time of day a picker keeps) go into the SQL as text, day first, as the school's server reads them.
    <Fact>
    Public Sub ThongKeGioGiang_DateFilterTicked_ListsThePeriodsOfTheWeeksInTheRange()
        ' PlanTests.NewTermPlan builds a term plan for this year pair; plan(0) is the value the
        ' screen's year box takes and plan(1) and plan(2) are the week ids the sessions use.
        Const namHoc As String = "2062-2063"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn lọc ngày')")
        ' The lecturer belongs to the new department, which is the filter the screen is given
        ' below.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'LN-CB1', N'LN-CB1', N'Giảng viên lọc ngày', " & idBm & ", 1)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Ra_truong) VALUES (N'LN-LOP1', 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LN-M1', N'Môn lọc ngày')")
        ' The subject's plan ties class, subject, term 1 of the year and the lecturer together.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', N'LN-CB1')")
        ' 3 periods in week 1 (2090-09-04..10), 2 in week 2 (2090-09-11..17)
        Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_kh_tuan, Thu, Tiet, So_tiet, ID_cb, Ca_hoc) VALUES (" & idKhMon & ", " & plan(1) & ", 2, 1, 3, N'LN-CB1', 0), (" & idKhMon & ", " & plan(2) & ", 2, 1, 2, N'LN-CB1', 0)")
        Try
            Dim periods As List(Of String) = Nothing
            RunStart(Sub(main)
                         Entry(main, "frmThongKeGioGiang").PerformClick()
                         Dim frm = main.MdiChildren.OfType(Of frmThongKeGioGiang)().Single()
                         frm.cmbNam_hoc.SelectedValue = plan(0)
                         frm.cmbID_bm.SelectedValue = idBm
                         frm.dtpTu_ngay.Value = New Date(2090, 9, 5, 8, 15, 0)
                         frm.dtpTu_ngay.Checked = True
                         frm.dtpDen_ngay.Value = New Date(2090, 9, 17, 16, 45, 0)
                         frm.dtpDen_ngay.Checked = True
                         frm.cmdThongKe.PerformClick()
                         ' The grid's DataSource is a DataView; each row becomes "name:total
                         ' periods" so one comparison covers both.
                         periods = CType(frm.grdViewKetQua.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("Ho_ten")) & ":" & CInt(r("Tongso_tiet"))).ToList()
                     End Sub)
            ' Worked numbers: the From day falls after week 1's first day and the To day is week
            ' 2's last, so only week 2 lies wholly inside and the total is its 2 periods, not 3 +
            ' 2 = 5.
            Assert.Equal({"Giảng viên lọc ngày:2"}, periods)
        Finally
            ' Reverse order of the inserts, with the term plan removed last through
            ' PlanTests.DeleteTermPlan.
            Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'LN-CB1'")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' 407 "Tạo phòng thi" of the detailed exam plan, then the subject's "Cập nhật kế hoạch thi": the exam's day and time
    ' as picked are stored (the SQL takes them as text, day first, as the school's server reads them).
    <Fact>
    Public Sub KeHoachThi_LapKeHoachChiTiet_StoresTheExamsDayAndTime()
        Dim k = RegistrationTests.MakeData()
        Dim year As Integer = Date.Today.Year + 3
        ' MakeData's round is moved to a year pair three years on, the year the general form is
        ' then given.
        Connect.Execute("UPDATE PLAN_HocKyDangKy_TC SET Nam_hoc = N'" & year & "-" & (year + 1) & "' WHERE Ky_dang_ky = " & k("ky"))
        ' An approved, not cancelled registration of DK-SV1 in the credit class.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_lop_tc, ID_sv, Duyet, Huy_dang_ky) VALUES (" & k("ltc") & ", N'DK-SV1', 1, 0)")
        ' The value carries a time of day, so the check below proves both the day and the time
        ' were kept.
        Dim ngayThi As New Date(year, 12, 15, 14, 30, 0)
        Try
            RunStart(Sub(main)
                         Entry(main, "lorlaVia_KeHoachThi_TongHop").PerformClick()
                         Dim tongHop = main.MdiChildren.OfType(Of lorlaVia_KeHoachThi_TongHop)().Single()
                         ' The view button leads to the general form and then to the detail form,
                         ' which the two lambdas handle in turn.
                         DirectoryScreenTests.Steps(Sub() tongHop.cmdkeHoachThi_View.PerformClick(), "",
                                                    Sub(f)
                                                        Dim tq = CType(f, lorlaVia_KeHoachThiChiTiet_TongQuat)
                                                        tq.cmbHoc_ky.SelectedValue = 1
                                                        tq.cmbNam_hoc.SelectedValue = year
                                                        ' Viewing again with term 1 and the year set opens
                                                        ' the detail plan form for that term.
                                                        tq.cmdkeHoachThi_View.PerformClick()
                                                    End Sub,
                                                    Sub(f)
                                                        Dim ct = CType(f, lorlaVia_KeHoachThi_LapKeHoachChiTiet_HPTinChi)
                                                        ct.cmbID_mon.SelectedValue = k("mon")
                                                        ct.cmbID_hoc_phan.SelectedValue = k("montc")
                                                        ct.cmbHinh_thuc_thi.SelectedIndex = 0
                                                        ct.cmbDot_thi.SelectedIndex = 0
                                                        ct.cmbLan_thi.SelectedIndex = 0
                                                        ct.cmbCap_tiet.SelectedIndex = 2
                                                        ct.dtpNgay_thi.Value = ngayThi
                                                        ct.dtpNgay_thi.Checked = True
                                                        ct.cndSave.PerformClick()
                                                    End Sub)
                     End Sub)
            ' A full Date comparison: a lost time of day or a day read as a month would both fail
            ' here.
            Assert.Equal(ngayThi, CDate(Connect.ExecuteScalar("SELECT Ngay_thi FROM MARK_TochucThi_TC WHERE ID_mon_tc = " & k("montc"))))
        Finally
            Connect.Execute("DELETE FROM MARK_TochucThi_TC WHERE ID_mon_tc = " & k("montc"))
            RegistrationTests.Remove(k)
        End Try
    End Sub

    ' 101 "Xuất excel" writes the year plan's grid, then fails to open the file (Process.Start): the start shows that
    ' error, as .NET Framework does, and the program goes on.
    <Fact>
    Public Sub Start_ShowsTheErrorAnExportLeaves_AndTheProgramGoesOn()
        Const namHoc As String = "2086-2087"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'XL-LOP1', 86, 0)")
        ' A GUID in "N" form, 32 hex digits with no dashes, gives each run its own file in the
        ' temp folder.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "XL-" & Guid.NewGuid().ToString("N") & ".xlsx")
        ' Both are declared outside the lambdas: seen is read after RunStart, frm by the second
        ' step.
        Dim seen As List(Of String) = Nothing, frm As frmLapKeHoachNamList_New = Nothing
        Try
            RunStart(Sub(main)
                         Entry(main, "frmLapKeHoachNamList_New").PerformClick()
                         frm = main.MdiChildren.OfType(Of frmLapKeHoachNamList_New)().Single()
                         ' btnMoKeHoach opens the year picker, which is given the plan's year and
                         ' opened.
                         DirectoryScreenTests.Steps(Sub() frm.btnMoKeHoach.PerformClick(), "",
                                                    Sub(d)
                                                        CType(d, frmKeHoachNamOpen_New).luNamHoc.EditValue = plan(0)
                                                        CType(d, frmKeHoachNamOpen_New).cmdOpen.PerformClick()
                                                    End Sub)
                         ' A click reaches the item's handler from the message loop, which passes on what the handler leaves
                         ' unhandled; here (no pointer) a change of focus, also sent through the loop, makes that click.
                         Dim grid = frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), clicked = False
                         ' Focus comes back to the grid when the dialogs close, and without the
                         ' flag that would start the export a second time.
                         AddHandler grid.GotFocus, Sub()
                                                       If clicked Then Return
                                                       clicked = True
                                                       frm.btnXuatExcel.PerformClick()
                                                   End Sub
                         ' The answer text gives the save dialog the file name and then answers
                         ' Ok; the grid taking focus makes the click.
                         seen = DirectoryScreenTests.Steps(Sub() grid.Focus(), "Save=" & file & ",Ok")
                     End Sub,
                     Sub(main) Assert.Contains(frm, main.MdiChildren))
            ' A box whose text starts with "Lỗi: " was shown for the failed open.
            Assert.Contains(seen, Function(s) s.StartsWith("Lỗi: "))
            ' The workbook was written before the open failed, so the class's name is in one of
            ' the first sheet's cells.
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Assert.Contains(pkg.Workbook.Worksheets(1).Cells.Select(Function(c) c.Text), Function(t) t = "XL-LOP1")
            End Using
        Finally
            ' File.Delete raises no error for a file that was never written.
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' 212 opened after 208 was used: its round list reads the term (still empty) as Hoc_ky = '', as SQL Server takes it.
    <Fact>
    Public Sub PhanQuanLyDieuPhoiMon_OpensAfterPhanGiaoVienWasUsed()
        ' A year pair three years back, labelled "y-(y+1)".
        Dim y = Date.Today.Year - 3, namHoc = y & "-" & (y + 1)
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        ' A round for term 1 of that year, which the second screen's round list must show.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '" & y & "-09-01', '" & y & "-12-31')")
        Try
            ' Signed in directly, without the start, so both forms run in the test thread's own
            ' culture.
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' frmPhanGiaoVien is used first, with year and term picked, and is disposed before the
            ' second screen opens.
            Using frm As New frmPhanGiaoVien(), answer = PlanTests.OnModal(seen)
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = idKh
                frm.cmbHoc_ky.SelectedIndex = 0
            End Using
            Using answer = PlanTests.OnModal(seen), frm As New frmPhanQuanLyDieuPhoiMon_LopTinChi()
                frm.Show()
                frm.cmbHocKy.SelectedValue = 1
                frm.cmbNamHoc.SelectedValue = y
                ' The term and then the year make the second screen fill its round list, which
                ' must hold exactly the one round made above.
                Assert.Equal({ky}, CType(frm.cmbDot.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("Ky_dang_ky"))))
            End Using
            ' No box was shown by either screen while they were used.
            Assert.Empty(seen)
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' 101 "In kế hoạch theo lớp" (rptKeHoachNam): the TT column numbers the printed classes.
    <Fact>
    Public Sub LapKeHoachNam_InKeHoachTheoLop_NumbersTheClasses()
        Dim names = {"TT-LOP1", "TT-LOP2"}
        ' PrintYearPlanByClass prints the year plan for these classes; the lambda ticks Chon on
        ' each class's row, and Single fails unless the class is listed exactly once.
        Dim texts = PlanTests.PrintYearPlanByClass("2084-2085", names, Sub(view)
                                                                           For Each l In names
                                                                               view.SetRowCellValue(Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = l), "Chon", True)
                                                                           Next
                                                                       End Sub)
        ' The printed texts come in order with the TT cell just before the class name, so the text
        ' at IndexOf(name) − 1 is its number: "1" for TT-LOP1, "2" for TT-LOP2.
        Assert.Equal({"1", "2"}, names.Select(Function(l) texts(texts.IndexOf(l) - 1)))
    End Sub

    ' 203 "In toàn trường" and "In theo khoa" (rptThoiKhoaBieuKT): the TT column numbers the class's two sessions, whose
    ' dates print day first under the day-first header, as the start's culture writes them.
    <Fact>
    Public Sub XepThoiKhoaBieuTinChi_InToanTruongAndTheoKhoa_NumberTheSessions()
        ' ids and tc come from the timetable helpers; the SQL below uses tc(3) as the credit
        ' class, tc(4) as the room, tc(1) as the subject and ids(4) as the class.
        Dim ids = TimetableGridTests.MakePlan(2029)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' A session of the credit class over weeks 1 and 2 of the plan's year, in the helper's
        ' room.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, ID_phong, Tu_ngay, Den_ngay) VALUES (" & tc(3) & ", 3, 0, 2, 1, 2, 2029, 2029, " & tc(4) & ", '2029-09-06', '2029-09-13')")
        Dim khoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa TT')")
        Dim bm = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn TT', " & khoa & ")")
        ' The subject's department and the class both point at the new faculty, which
        ' printTheoKhoa is given through cmbKhoa.
        Connect.Execute("UPDATE dmMonHoc SET ID_bm = " & bm & " WHERE ID_mon = " & tc(1))
        Connect.Execute("UPDATE STU_Lop SET ID_khoa = " & khoa & " WHERE ID_lop = " & ids(4))
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' The start's culture is set by hand, since the form is opened without RunStart; the
            ' saved culture returns in the Finally.
            Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
            Assert.True(Program.SignIn("admin"))
            Dim texts As New List(Of List(Of String))
            Using frm = CreditTimetableReportTests.Open(ids, tc), answer As New TimetableGridTests.Modals()
                frm.cmbHe.SelectedValue = ids(3)
                frm.cmbKhoa.SelectedValue = khoa
                ' Each print item is pressed in turn and its preview's texts are read before the
                ' next.
                For Each item In {frm.printToanTruong, frm.printTheoKhoa}
                    item.PerformClick()
                    texts.Add(PlanTests.PreviewTexts())
                Next
            End Using
            For Each t In texts
                ' Starting at 1 keeps i − 1 inside the list; each index found marks one session
                ' row by its subject text.
                Dim rows = Enumerable.Range(1, t.Count - 1).Where(Function(i) t(i) = "Môn tín chỉ TKB").ToList()
                ' The TT cell comes just before each such row's subject text, so the two sessions
                ' read "1" and "2".
                Assert.Equal({"1", "2"}, rows.Select(Function(i) t(i - 1)))
                ' The date must appear day first with slashes, as SchoolCulture formats it.
                Assert.Contains("04/09/2029", t)
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & bm)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & khoa)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
End Class
