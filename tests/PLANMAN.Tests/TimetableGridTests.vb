' Tests the timetable screens that lay events out in a C1FlexGrid. On the extracurricular
' calendars each row is a day and period and each column a week; on frmThoiKhoaBieuMain each row
' is a class and each column a day and period. MakePlan builds a year plan with two weeks, a term,
' a level and a class and returns their ids in a fixed array order. DropPlan removes them in each
' test's Finally block. Tests set combo boxes, select cells and click buttons; the modal forms
' those clicks open are handled by Modals, which records them and lets a pick function fill them
' or closes them. ReportTexts reads a report preview's pages so printed text can be checked.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Timetable screens whose flex grid lays the database's events out by day, period and week.
<Collection("Program")>
Public Class TimetableGridTests
    ' A year plan y-(y+1) with weeks 1 and 2 (from y-09-03) forming term 1, and a class of a level; returns ID_kh, weeks, level, class, y.
    Friend Shared Function MakePlan(Optional y As Integer = 2091) As Integer()
        ' nh is the year span as an N'' SQL literal, reused by the plan and term rows.
        Dim nh = "N'" & y & "-" & (y + 1) & "'"
        Dim kh = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (" & nh & ") SELECT @@IDENTITY"))
        ' The weeks are seven days each from y-09-03. For 2091 that date is a Monday, as the test
        ' adding an event on Monday of week 1 reads back.
        Dim w1 = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & kh & ", 1, '" & y & "-09-03', '" & y & "-09-09') SELECT @@IDENTITY"))
        Dim w2 = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & kh & ", 2, '" & y & "-09-10', '" & y & "-09-16') SELECT @@IDENTITY"))
        ' Term 1 spans weeks 1-2 by Tuan_thu.
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, " & nh & ", 1, 2)")
        Dim he = CInt(Connect.ExecuteScalar("INSERT INTO dmHe (Ma_he, Ten_he) VALUES (N'TKB', N'Hệ thử TKB') SELECT @@IDENTITY"))
        ' Khoa_hoc is 2091 whatever y is, which is why the tests choose 2091 on cmbKhoa_hoc.
        Dim lop = CInt(Connect.ExecuteScalar("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'TKB-L1', " & he & ", 2091, 0) SELECT @@IDENTITY"))
        ' The order kh, w1, w2, he, lop, y is what the tests index as ids(0) to ids(5).
        Return {kh, w1, w2, he, lop, y}
    End Function

    ''' <summary>
    ''' The term row has no kept id, so it is deleted by its year span. Events referring to the plan
    ''' or class must be deleted by the test first.
    ''' </summary>
    Friend Shared Sub DropPlan(ids As Integer())
        Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & ids(0))
        Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & ids(0))
        Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & ids(5) & "-" & (ids(5) + 1) & "'")
        Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & ids(4))
        Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & ids(3))
    End Sub

    ' The grid row showing day thu (2 = Monday) and period tiet (from 1).
    Private Shared Function RowOf(fg As C1.Win.C1FlexGrid.C1FlexGrid, thu As Integer, tiet As Integer) As Integer
        ' Scans the non-fixed rows for the first with the given Thu and Tiet. First throws when
        ' none matches, which fails the test.
        Return Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).First(Function(r) CInt(fg(r, "Thu")) = thu AndAlso CInt(fg(r, "Tiet")) = tiet)
    End Function

    <Fact>
    Public Sub LichNgoaiKhoaLop_ShowsTheClassEventsByDayPeriodAndWeek_AddsAndDeletesTheSelectedCells()
        Dim ids = MakePlan()
        ' The class event lies in week 2 on 2091-09-12, stored from Tu_tiet 2 to Den_tiet 3.
        Connect.Execute("INSERT INTO PLAN_SuKienKhacLopTinChi_TC (ID_lop, ID_kh, Tuan_thu, Ngay, Tu_tiet, Den_tiet, Noi_dung) VALUES (" & ids(4) & ", " & ids(0) & ", 2, '2091-09-12', 2, 3, N'Sinh hoạt lớp')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmLichNgoaiKhoaLop()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = ids(0)
                frm.cmbID_he.SelectedValue = ids(3)
                frm.cmbKhoa_hoc.SelectedValue = 2091
                frm.cmbID_lop.SelectedValue = ids(4)
                Dim fg = frm.fg
                ' Week columns are named "T." plus the week's ID_kh_tuan; header row 0 repeats
                ' that name, and row 2 holds Tuan_thu.
                Dim w2 = fg.Cols.IndexOf("T." & ids(2))
                Assert.Equal("T." & ids(2), fg(0, w2))
                Assert.Equal(2, CInt(fg(2, w2)))
                ' 09-12 is the Wednesday (Thu 4) of week 2, which starts Monday 09-10. Stored
                ' periods 2-3 show at grid periods 3 and 4, one higher.
                For Each tiet In {3, 4}
                    Assert.Equal(CObj("Sinh hoạt lớp"), fg(RowOf(fg, 4, tiet), w2))
                Next
                ' Period 5 and the Tuesday at period 3 stay empty, so the event fills only its own
                ' cells.
                Assert.Equal(DBNull.Value, fg(RowOf(fg, 4, 5), w2))
                Assert.Equal(DBNull.Value, fg(RowOf(fg, 3, 3), w2))
                ' Column 1 gives the row's shift label.
                Assert.Equal("Sáng", fg(RowOf(fg, 4, 3), 1))
                Assert.Same(fg.Styles("LyThuyet_Style"), fg.GetCellStyle(RowOf(fg, 4, 3), w2))
                ' the user selects Monday, period 1 of week 1 and adds an event with a note
                Dim r = RowOf(fg, 2, 1), w1 = fg.Cols.IndexOf("T." & ids(1))
                fg.Select(r, w1)
                ' The pick fills and confirms only frmNote; any other modal is closed by Modals.
                Using answer As New Modals(Function(f)
                                     If Not TypeOf f Is frmNote Then Return False
                                     CType(f, frmNote).Note = "Chào cờ" : CType(f, frmNote).btnDongY.PerformClick()
                                     Return True
                                 End Function)
                    frm.cmdKeHoach.PerformClick()
                End Using
                ' One selected cell at Monday period 1 is stored as Tu_tiet 0 to Den_tiet 2
                ' (checked below). The note therefore shows at grid period 3.
                Assert.Equal(CObj("Chào cờ"), fg(RowOf(fg, 2, 3), fg.Cols.IndexOf("T." & ids(1))))
                ' and deletes the Wednesday event of week 2 by selecting one of its periods
                fg.Select(RowOf(fg, 4, 4), w2)
                Using answer As New Dialogs("Yes")
                    frm.cmdDelete.PerformClick()
                End Using
                ' Period 3 is cleared as well, so the whole event was deleted, not just the
                ' selected cell.
                Assert.Equal(DBNull.Value, fg(RowOf(fg, 4, 3), w2))
            End Using
            Assert.Equal(0, Connect.SelectTable("SELECT ID FROM PLAN_SuKienKhacLopTinChi_TC WHERE ID_lop = " & ids(4) & " AND Noi_dung = N'Sinh hoạt lớp'").Rows.Count)
            Dim added = Connect.SelectTable("SELECT Ngay, Tu_tiet, Den_tiet FROM PLAN_SuKienKhacLopTinChi_TC WHERE ID_lop = " & ids(4) & " AND Noi_dung = N'Chào cờ'")
            Assert.Equal(1, added.Rows.Count)
            Assert.Equal(New Date(2091, 9, 3), CDate(added.Rows(0)("Ngay")))
            Assert.Equal({0, 2}, {CInt(added.Rows(0)("Tu_tiet")), CInt(added.Rows(0)("Den_tiet"))})
        Finally
            Connect.Execute("DELETE FROM PLAN_SuKienKhacLopTinChi_TC WHERE ID_lop = " & ids(4))
            DropPlan(ids)
        End Try
    End Sub

    ' The year chosen on the class's extracurricular calendar is the one the next screen's year list shows.
    <Fact>
    Public Sub LichNgoaiKhoaLop_TheChosenYearIsShownByTheNextScreen()
        Dim ids = MakePlan(Today.Year - 3)
        ' Reads mdlCommon's private shared fields gHocKy and gNamHoc by reflection. Their values
        ' outlive a screen, so the old ones are kept and restored in Finally.
        Dim kept = {"gHocKy", "gNamHoc"}.Select(Function(n) GetType(mdlCommon).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)).ToList()
        Dim old = kept.Select(Function(f) f.GetValue(Nothing)).ToList()
        Try
            Assert.True(Program.SignIn("admin"))
            ' gNamHoc is emptied, so the year the next screen shows can only come from the choices
            ' made on the first screen.
            kept(1).SetValue(Nothing, "")
            Using frm As New frmLichNgoaiKhoaLop()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = ids(0)
                frm.cmbID_he.SelectedValue = ids(3)
                frm.cmbKhoa_hoc.SelectedValue = 2091
                frm.cmbID_lop.SelectedValue = ids(4)
            End Using
            Using frm As New frmKeHoachMonChuyenNganh()
                frm.Show()
                ' The next screen's year text is the plan's span, e.g. 2088-2089 when MakePlan got
                ' 2088.
                Assert.Equal(ids(5) & "-" & (ids(5) + 1), frm.cmbNamHoc.Text)
            End Using
        Finally
            kept(0).SetValue(Nothing, old(0)) : kept(1).SetValue(Nothing, old(1))
            DropPlan(ids)
        End Try
    End Sub
    ' The page texts of a report: of the preview window a print button left open (which is closed), or of a modal one.
    Friend Shared Function ReportTexts(Optional f As Form = Nothing) As List(Of String)
        ' Without a form, takes the last open preview, such as one a print button left open.
        f = If(f, Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().Last())
        ' The preview's report is read from its private "report" field by reflection.
        Dim report = CType(f.GetType().GetField("report", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraReports.UI.XtraReport)
        ' A non-modal preview is closed here; a modal one is left to Modals' deferred close.
        If Not f.Modal Then f.Close()
        ' Collects the text of every brick on every page, in page order.
        Return report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Select(Function(x) x.Text).ToList()
    End Function

    ' Answers the modal dialogs that open while a test presses buttons: pick(form) fills and confirms the one it knows (True);
    ' a report preview gives its page texts to Texts; the rest are closed.
    Friend Class Modals
        Implements IDisposable
        ''' <summary>
        ''' Seen gets one "title: label texts" entry per modal form; Texts gets the page texts of
        ''' modal report previews.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String), Seen As New List(Of String)
        ''' <summary>
        ''' A Tick event with Interval means the Windows Forms timer, which fires on the UI thread
        ''' while a modal dialog's message loop runs.
        ''' </summary>
        Private ReadOnly mTimer As New Timer With {.Interval = 50}
        ''' <summary>
        ''' mDone.Add returns False for a form already handled, so each modal form is recorded and
        ''' answered once.
        ''' </summary>
        Private ReadOnly mDone As New HashSet(Of Form)

        Public Sub New(Optional pick As Func(Of Form, Boolean) = Nothing)
            AddHandler mTimer.Tick, Sub()
                                        ' ToList snapshots the forms, since closing them changes
                                        ' Application.OpenForms.
                                        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso mDone.Add(x)).ToList()
                                            Seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                            If TypeOf f Is DevExpress.XtraReports.UI.ReportPreviewForm Then Texts.AddRange(ReportTexts(f))
                                            ' BeginInvoke defers pick or Close until the modal's
                                            ' message loop runs, after this tick handler returns.
                                            f.BeginInvoke(New MethodInvoker(Sub()
                                                                                ' pick returns False for forms it does not know, and
                                                                                ' those are closed.
                                                                                If pick Is Nothing OrElse Not pick(f) Then f.Close()
                                                                            End Sub))
                                        Next
                                    End Sub
            mTimer.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing stops the timer; any modal that opens afterwards is left alone.
            mTimer.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub LichNgoaiKhoaTruong_ShowsAndAddsTheWholeSchoolsEvents()
        Dim ids = MakePlan()
        ' The school event is on Tuesday 2091-09-04 at stored period 0. The class event on
        ' Wednesday 09-05 must not appear on the school screen.
        Connect.Execute("INSERT INTO PLAN_SuKienKhacTinChi_TC (ID_kh, Tuan_thu, Ngay, Tu_tiet, Den_tiet, Noi_dung) VALUES (" & ids(0) & ", 1, '2091-09-04', 0, 0, N'Khai giảng')")
        Connect.Execute("INSERT INTO PLAN_SuKienKhacLopTinChi_TC (ID_lop, ID_kh, Tuan_thu, Ngay, Tu_tiet, Den_tiet, Noi_dung) VALUES (" & ids(4) & ", " & ids(0) & ", 1, '2091-09-05', 0, 0, N'Của lớp')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmLichNgoaiKhoaTruong()
                frm.Show()
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbNam_hoc.SelectedValue = ids(0)
                Dim fg = frm.fg, w1 = fg.Cols.IndexOf("T." & ids(1))
                ' Tuesday is Thu 3, and stored period 0 shows at grid period 1.
                Assert.Equal(CObj("Khai giảng"), fg(RowOf(fg, 3, 1), w1))
                Assert.Equal(DBNull.Value, fg(RowOf(fg, 4, 1), w1))
                ' Selects Thursday (Thu 5) period 2 of week 1.
                fg.Select(RowOf(fg, 5, 2), w1)
                Using answer As New Modals(Function(f)
                                               If Not TypeOf f Is frmNote Then Return False
                                               CType(f, frmNote).Note = "Họp" : CType(f, frmNote).btnDongY.PerformClick()
                                               Return True
                                           End Function)
                    frm.cmdKeHoach.PerformClick()
                End Using
                ' The added event is stored from Tu_tiet 1 to Den_tiet 3 (checked below), i.e.
                ' grid periods 2-4, so period 4 shows the note.
                Assert.Equal(CObj("Họp"), fg(RowOf(fg, 5, 4), w1))
            End Using
            Assert.Equal(1, Connect.SelectTable("SELECT ID FROM PLAN_SuKienKhacTinChi_TC WHERE ID_kh = " & ids(0) & " AND Noi_dung = N'Họp' AND Ngay = '2091-09-06' AND Tu_tiet = 1 AND Den_tiet = 3").Rows.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_SuKienKhacTinChi_TC WHERE ID_kh = " & ids(0))
            Connect.Execute("DELETE FROM PLAN_SuKienKhacLopTinChi_TC WHERE ID_kh = " & ids(0))
            DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_ShowsTheWeeksSessionsOfTheDepartmentsSubjectsByClass()
        Dim ids = MakePlan()
        Dim bm = CInt(Connect.ExecuteScalar("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn TKB') SELECT @@IDENTITY"))
        Dim sessions As New List(Of Integer), mons As New List(Of Integer), kms As New List(Of Integer)
        ' M1 belongs to department bm and sits on stored Thu 1. M2 has ID_bm 0 and sits on Thu 2.
        ' Both are in week 2, two periods from Tiet 0.
        For Each m In {Tuple.Create("TKB-M1", bm, 1), Tuple.Create("TKB-M2", 0, 2)}
            mons.Add(CInt(Connect.ExecuteScalar("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'" & m.Item1 & "', N'Môn " & m.Item1 & "', " & m.Item2 & ") SELECT @@IDENTITY")))
            kms.Add(CInt(Connect.ExecuteScalar("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & ids(4) & ", " & mons.Last & ", 1, N'2091-2092') SELECT @@IDENTITY")))
            Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Top_thu, Da_xep_lich) VALUES (" & kms.Last & ", " & ids(2) & ", " & m.Item3 & ", 0, 2, 1, 1)")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmThoiKhoaBieuMain()
                frm.Show()
                ' The pick answers frmTKB_open with year 2091-2092 and term 1 and opens it.
                Using answer As New Modals(Function(f)
                                    Dim o = TryCast(f, frmTKB_open)
                                    If o Is Nothing Then Return False
                                    o.lstNamhoc.SelectedValue = "2091-2092" : o.radKy1.Checked = True : o.cmdOpen.PerformClick()
                                    Return True
                                End Function)
                    frm.cmdOpen.PerformClick()
                    frm.cmbTuan.SelectedValue = ids(2)
                    ' Choosing week 2 and department bm filters the class grid to M1's sessions.
                    frm.cmbID_bo_mon.SelectedValue = bm
                End Using
                Dim fg = frm.fgLop
                Using shown As New Modals()
                    frm.cmdPrint_PLAN__Truong.PerformClick()
                    Assert.Contains("TKB-L1", shown.Texts)
                    Assert.Contains("THỜI KHÓA BIỂU TUẦN THỨ 2", shown.Texts)
                    ' M1's two periods print as two texts starting with TKB-M1.
                    Assert.Equal(2, shown.Texts.Where(Function(t) t.StartsWith("TKB-M1")).Count())
                End Using
                ' Single finds the class's row by its name in column 0 and fails if the class
                ' appears twice.
                Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, 0)) = "TKB-L1")
                ' Columns are named day.period: "1.0" is stored day 1, period 0, headed Thứ 3.
                Assert.Equal("Thứ 3", fg(0, fg.Cols.IndexOf("1.0")))
                Assert.Equal(CObj("TKB-M1" & vbCrLf), fg(r, "1.0"))
                Assert.Equal(CObj("TKB-M1" & vbCrLf), fg(r, "1.1"))
                ' So_tiet 2 fills periods 0 and 1 only.
                Assert.Equal(DBNull.Value, fg(r, "1.2"))
                ' M2 is outside department bm, so its day-2 cell stays empty.
                Assert.Equal(DBNull.Value, fg(r, "2.0"))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_tuan = " & ids(2))
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & bm)
            ' Any lock row for week 2 is deleted too, before the week itself.
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan_Lock WHERE ID_kh_tuan = " & ids(2))
            DropPlan(ids)
        End Try
    End Sub
    <Fact>
    Public Sub ThoiKhoaBieuMain_LocksAndUnlocksTheWeekForTheUser()
        Dim ids = MakePlan()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmThoiKhoaBieuMain()
                frm.Show()
                Using answer As New Modals(Function(f)
                                               Dim o = TryCast(f, frmTKB_open)
                                               If o Is Nothing Then Return False
                                               o.lstNamhoc.SelectedValue = "2091-2092" : o.radKy1.Checked = True : o.cmdOpen.PerformClick()
                                               Return True
                                           End Function)
                    frm.cmdOpen.PerformClick()
                    frm.cmbTuan.SelectedValue = ids(2)
                    frm.cmdLock.PerformClick()
                    ' Switching weeks refreshes cmdLock for the selected week: week 1 is unlocked
                    ' and week 2 locked.
                    frm.cmbTuan.SelectedValue = ids(1)
                    Assert.True(frm.cmdLock.Enabled)
                    frm.cmbTuan.SelectedValue = ids(2)
                    Assert.False(frm.cmdLock.Enabled)
                    frm.cmdUnlock.PerformClick()
                    ' Switching away and back reloads week 2's state after unlocking.
                    frm.cmbTuan.SelectedValue = ids(1)
                    frm.cmbTuan.SelectedValue = ids(2)
                    Assert.True(frm.cmdLock.Enabled)
                    ' Text after ": " in a Seen entry is the label text. The lock message must
                    ' precede the unlock message.
                    Assert.Equal({"Khóa thành công !", "Mở Khóa thành công !"}, answer.Seen.Where(Function(x) x.Contains("thành công")).Select(Function(x) x.Substring(x.IndexOf(": ") + 2)))
                End Using
            End Using
            ' After unlocking, one lock row for week 2 is still present.
            Assert.Equal(1, Connect.SelectTable("SELECT Lock FROM PLAN_KeHoachTuan_Lock WHERE ID_kh_tuan = " & ids(2)).Rows.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan_Lock WHERE ID_kh_tuan = " & ids(2))
            DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuTheoDot_ShowsThePeriodsCreditClassesWithTheirTimesAndStudyWeeks()
        Dim ids = MakePlan(2030)
        ' MakeCreditClass's result is used as tc(0) the registration period, tc(1) the subject and
        ' tc(3) the credit class.
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' Ending on 09-06 keeps the session inside week 1 (09-03 to 09-09), so week 2 must show
        ' nothing.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_ngay = '2030-09-06' WHERE ID_lop_tc = " & tc(3))
        Dim khoa = CInt(Connect.ExecuteScalar("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa TKB') SELECT @@IDENTITY"))
        Dim bm = CInt(Connect.ExecuteScalar("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn TKB', " & khoa & ") SELECT @@IDENTITY"))
        ' Moving the subject into department bm of faculty khoa puts "Khoa TKB" into the printed
        ' report.
        Connect.Execute("UPDATE dmMonHoc SET ID_bm = " & bm & " WHERE ID_mon = " & tc(1))
        Dim tieuDe = CInt(Connect.ExecuteScalar("INSERT INTO SYS_BaoCaoTieuDe (Tieu_de_Ten_truong) VALUES (N'TRƯỜNG TKB') SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThoiKhoaBieuMain()
                frm.Show()
                Using answer As New Modals(Function(f)
                                               Dim o = TryCast(f, lorlaVia_MoHocKyDangKy)
                                               If o Is Nothing Then Return False
                                               ' The year is selected by the integer 2030, and the
                                               ' registration period by tc(0).
                                               o.cmbHoc_ky.SelectedIndex = 0 : o.cmbNam_hoc.SelectedValue = 2030
                                               o.cmbKy_dang_ky.SelectedValue = tc(0) : o.cmdOpen.PerformClick()
                                               Return True
                                           End Function)
                    frm.cmdMo.PerformClick()
                End Using
                Dim fg = frm.fg
                Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CInt(fg(i, "ID_lop_tc")) = tc(3))
                Assert.Equal({"TKB-TC", "TKB-TC.1", "P-TKB", "Thứ 3(T1-3)"}, {"Ky_hieu", "Ten_lop_tc", "Phong_hoc", "Thoi_gian"}.Select(Function(c) CStr(fg(r, c))))
                ' week(n) finds the column whose header row 2 reads n.
                Dim week = Function(n As Integer) Enumerable.Range(0, fg.Cols.Count).Single(Function(c) CStr(fg(2, c)) = CStr(n))
                Assert.Equal("H", fg(r, week(1)))
                Assert.Equal(DBNull.Value, fg(r, week(2)))
                ' The column after week 2 is headed "Lớp sinh hoạt" and holds the class name
                ' TKB-L1.
                Assert.Equal("Lớp sinh hoạt", fg(1, week(2) + 1))
                Assert.Equal("TKB-L1", fg(r, week(2) + 1))
                frm.cmdIn.PerformClick()
                ' cmdIn leaves a preview open; ReportTexts() reads it and closes it.
                Dim texts = ReportTexts()
                Assert.Contains(texts, Function(t) t.Contains("THỜI KHÓA BIỂU HỌC KỲ 1, NĂM HỌC 2030-2031"))
                Assert.Contains("TKB-TC.1", texts)
                Assert.Contains("Thứ 3(T1-3)", texts)
                Assert.Contains("Khoa TKB", texts)
            End Using
        Finally
            Connect.Execute("DELETE FROM SYS_BaoCaoTieuDe WHERE ID = " & tieuDe)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & bm)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & khoa)
            TimetableScreenTests.DropCreditClass(tc)
            DropPlan(ids)
        End Try
    End Sub
End Class
