' Drives the timetable screens through their buttons, menus, drag-drops and key presses against
' the database, then reads the stored rows back with Rows and compares them as flat strings.
' OnWeek builds the shared plan (MakePlan's six ids, then a subject and its plan row), signs in,
' opens the week screen on week 2, runs the test body and deletes what it made.
' SelectClassWithSession, DayCol and DropOnCell are the steps the bodies share. Modal forms are
' answered by TimetableGridTests.Modals handlers, which return False for any form they do not
' handle, and the texts the screens show are read back from Seen. Each body removes its own extra
' rows in Finally, children before the rows they point to.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The jobs of the week timetable screen (menu 201, frmThoiKhoaBieuMain) that make or change sessions, and the session
' editing of the screen of classes and sessions of supplementary subjects (227).
<Collection("Program")>
Public Class TimetableJobTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    Private Shared Function Rows(sql As String) As String
        Return String.Join(" ", Connect.SelectTable(sql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(".", r.ItemArray.Select(Function(x) If(TypeOf x Is Date, CDate(x).ToString("yyyy-MM-dd"), Convert.ToString(x))))))
    End Function

    ' Plan 2091-2092 (term 1: weeks 1-2) plans the subject TKB-J1 for the class TKB-L1; the screen is opened on week 2 for
    ' act, which gets MakePlan's ids followed by the subject and its plan row.
    Private Shared Sub OnWeek(act As Action(Of frmThoiKhoaBieuMain, Integer()))
        ' Only indices 0-5 come from MakePlan, because after the Concat the subject sits at ids(6)
        ' and its plan row at ids(7). The bodies use ids(1) and ids(2) as weeks 1 and 2, ids(3) as
        ' the level and ids(4) as the class TKB-L1.
        Dim ids = TimetableGridTests.MakePlan()
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-J1', N'Môn việc TKB')")
        ' The plan row is for term 1 of 2091-2092, the same year and term that the open dialog
        ' below selects, so the screen loads this subject's plan.
        Dim km = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & ids(4) & ", " & mon & ", 1, N'2091-2092')")
        Try
            ' The screens below are opened as the admin user, so the sign-in has to succeed before
            ' any of them is created.
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmThoiKhoaBieuMain()
                frm.Show()
                ' While this Modals is alive, any modal form is passed to the handler. Only
                ' frmTKB_open is answered (year, term 1, Open). Any other form makes the handler
                ' return False.
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  Dim o = TryCast(f, frmTKB_open)
                                                                  If o Is Nothing Then Return False
                                                                  o.lstNamhoc.SelectedValue = "2091-2092" : o.radKy1.Checked = True : o.cmdOpen.PerformClick()
                                                                  Return True
                                                              End Function)
                    frm.cmdOpen.PerformClick()
                    ' The week is chosen after the year and term are loaded, because the week list
                    ' is filled from them.
                    frm.cmbTuan.SelectedValue = ids(2)
                End Using
                ' The body's array is MakePlan's ids with mon and km appended, so the body indexes
                ' it exactly like ids.
                act(frm, ids.Concat({mon, km}).ToArray())
            End Using
        Finally
            ' Cleanup runs even when the body fails. Sessions and week details are deleted before
            ' the plan row, and the plan row before the subject, so no deleted row is still
            ' referenced. DropPlan comes last because it removes the weeks and the class these
            ' rows point to.
            Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_tuan IN (" & ids(1) & ", " & ids(2) & ")")
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & km)
            Connect.Execute("DELETE FROM PLAN_PhanPhongThucHanh WHERE ID_kh_mon = " & km)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & km)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub TaoSuKien_MakesTheWeeksPracticeSessionsOfEachGroupInItsRoom()
        OnWeek(Sub(frm, ids)
                   ' the week plans 7 practice periods of the subject, done in 2 groups; group 2 has its room
                   Dim ph = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'P-TH2')")
                   ' So_top = 2 splits the subject into two groups. The PhanPhongThucHanh row
                   ' gives a room only to group 2 (Top_thu 2), so group 1's sessions must come out
                   ' with no room.
                   Connect.Execute("UPDATE PLAN_KeHoachMon SET So_top = 2 WHERE ID_kh_mon = " & ids(7))
                   Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_thuc_hanh) VALUES (" & ids(7) & ", " & ids(2) & ", 7, 7)")
                   Connect.Execute("INSERT INTO PLAN_PhanPhongThucHanh (ID_kh_mon, Top_thu, ID_phong) VALUES (" & ids(7) & ", 2, " & ph & ")")
                   Try
                       Using answer As New Dialogs()
                           frm.cmdTaoSuKien.PerformClick()
                           ' The Dialogs scope collects the message boxes the button raises, so
                           ' success is checked by the message text rather than by a return value.
                           Assert.Contains(answer.Seen, Function(x) x.Contains("Tạo sự kiện thành công"))
                       End Using
                       ' 2 + 2 + 3 periods a group, unplaced
                       Assert.Equal("1.2.1. 1.2.1. 1.3.1. 2.2.1." & ph & " 2.2.1." & ph & " 2.3.1." & ph,
                                    Rows("SELECT Top_thu, So_tiet, Loai_tiet, ID_phong FROM PLAN_Sukiens WHERE Thu = -1 AND ID_kh_tuan = " & ids(2) & " ORDER BY Top_thu, ID"))
                   Finally
                       ' The sessions are deleted here as well as in OnWeek because they reference
                       ' ph, and the room is deleted right after them.
                       Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_tuan = " & ids(2))
                       Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & ph)
                   End Try
               End Sub)
    End Sub
    <Fact>
    Public Sub CopyLopGhep_MakesTheLaterWeeksSessionsOfItsPlannedPeriods_TheMergedClassesInTheShownWeeksPlaces()
        OnWeek(Sub(frm, ids)
                   ' week 2 plans 10 lecture periods of the subject and of a subject the class learns merged with another; week 1
                   ' holds a session of each, the merged one placed on Tuesday, periods 1-5
                   Dim mon2 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-J2', N'Môn ghép TKB')")
                   ' ID_lop_ghep is set only on km2, which makes TKB-J2 the merged subject, while
                   ' ids(7) stays an ordinary one.
                   Dim km2 = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, ID_lop_ghep) VALUES (" & ids(4) & ", " & mon2 & ", 1, N'2091-2092', 1)")
                   Try
                       ' Each tuple is (subject, plan row, "Thu, Tiet, Da_xep_lich"). TKB-J1's
                       ' week-1 session is unplaced (-1, -1, 0), and the merged subject's is
                       ' placed on day 1, period 0 (1, 0, 1). Both are 5 periods with lecturer
                       ' GV-J, room 7, Top_thu 1 and Loai_tiet 0.
                       For Each k In {Tuple.Create(ids(6), ids(7), "-1, -1, 0"), Tuple.Create(mon2, km2, "1, 0, 1")}
                           Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet) VALUES (" & k.Item2 & ", " & ids(2) & ", 10, 10)")
                           Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, Da_xep_lich, So_tiet, ID_cb, ID_phong, Ca_hoc, Top_thu, Loai_tiet) VALUES (" &
                                           k.Item2 & ", " & ids(4) & ", " & k.Item1 & ", " & ids(1) & ", " & k.Item3 & ", 5, N'GV-J', 7, 0, 1, 0)")
                       Next
                       ' The copy starts from the week the screen shows, so week 1 is selected
                       ' before the copy dialog is opened.
                       frm.cmbTuan.SelectedValue = ids(1)
                       Using answer As New TimetableGridTests.Modals(Function(f)
                                                                         Dim o = TryCast(f, frmTKB_SaoLop_Ghep)
                                                                         If o Is Nothing Then Return False
                                                                         ' Index 1 of both week lists is the second week, so
                                                                         ' the copy targets week 2 only.
                                                                         o.cmbTu_tuan.SelectedIndex = 1 : o.cmbDen_tuan.SelectedIndex = 1
                                                                         o.Controls.OfType(Of Button)().First(Function(b) b.Text = "Sao chép").PerformClick()
                                                                         Return True
                                                                     End Function)
                           frm.cmdCopy_LopGhep.PerformClick()
                           Assert.Contains(answer.Seen, Function(x) x.Contains("Đã ghi thành công"))
                       End Using
                       ' subject, day, period, periods, lecturer, room
                       Assert.Equal("TKB-J1.-1.-1.5.GV-J.7 TKB-J1.-1.-1.5.GV-J.7 TKB-J2.1.0.5.GV-J.7 TKB-J2.-1.-1.5.GV-J.7",
                                    Rows("SELECT m.Ky_hieu, Thu, Tiet, So_tiet, ID_cb, ID_phong FROM PLAN_Sukiens s JOIN dmMonHoc m ON m.ID_mon = s.ID_mon WHERE ID_kh_tuan = " & ids(2) & " ORDER BY m.Ky_hieu, s.ID"))
                   Finally
                       ' km2's sessions reference both km2 and mon2, so they go first, then the
                       ' week details, the plan row and the subject.
                       Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_mon = " & km2)
                       Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & km2)
                       Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & km2)
                       Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon2)
                   End Try
               End Sub)
    End Sub
    <Fact>
    Public Sub CreateTKBTinChi_MakesTheTermsCreditClassOfEachClassSubjectWithItsSessions_WhichTheRegistrationFills()
        OnWeek(Sub(frm, ids)
                   ' the class (of a major, one student) has the subject (3 credits in its program) planned in weeks 1-2 and placed
                   ' on Tuesday, periods 1-3 of week 2, in room 7
                   Const sv As String = "00000000-0000-0000-0000-00000000f201"
                   Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'Chuyên ngành việc TKB')")
                   ' Program-detail row of the subject with 3 credits. Its id is kept only so the
                   ' Finally block can delete it.
                   Dim ct = NewId("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (-9092, " & ids(6) & ", 1, 3)")
                   Connect.Execute("UPDATE STU_Lop SET ID_chuyen_nganh = " & cn & " WHERE ID_lop = " & ids(4))
                   Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & sv & "', " & ids(4) & ", 0)")
                   ' The subject is planned for 3 periods in each of weeks 1 and 2. Its only
                   ' session is placed on day 1, period 0, for 3 periods in room 7 of week 2, and
                   ' that session is what the credit session is built from.
                   Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & ids(7) & ", " & ids(1) & ", 3), (" & ids(7) & ", " & ids(2) & ", 3)")
                   Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, ID_phong, Ca_hoc, Top_thu, Da_xep_lich) VALUES (" & ids(7) & ", " & ids(4) & ", " & ids(6) & ", " & ids(2) & ", 1, 0, 3, 7, 0, 1, 1)")
                   ' Subquery for the credit subject the button creates for ids(6). It is kept as
                   ' text because the id exists only after the click, and it is reused by the
                   ' checks and by the cleanup.
                   Dim tc = "(SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE ID_mon = " & ids(6) & ")"
                   Try
                       frm.cmdCreate_TKB_TInChi.PerformClick()
                       ' The registration round is 1, and its dates run across the term's weeks
                       ' 1-2.
                       Assert.Equal("1.2091-09-03.2091-09-16", Rows("SELECT Dot, Tu_ngay, Den_ngay FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky = 1 AND Nam_hoc = N'2091-2092'"))
                       Assert.Equal("TKB-J1.0.0.0", Rows("SELECT Ky_hieu_lop_tc, m.So_tien, p.ID_he, p.Khoa_hoc FROM PLAN_MonTinChi_TC m JOIN PLAN_PhamViDangKy_TC p ON p.ID_mon_tc = m.ID_mon_tc WHERE m.ID_mon = " & ids(6)))
                       ' Expected: one credit class, number 1, with a minimum of 1 and a maximum
                       ' of 6 students, whose registration group is the class TKB-L1's id.
                       Assert.Equal("1.1.6." & ids(4), Rows("SELECT STT_lop, So_sv_min, So_sv_max, Nhom_dang_ky FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN " & tc))
                       ' The credit session copies the week session's day, period, length and
                       ' room, and spans the same dates as the registration round.
                       Assert.Equal("1.0.3.7.2091-09-03.2091-09-16", Rows("SELECT Thu, Tiet, So_tiet, ID_phong, Tu_ngay, Den_ngay FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN " & tc & ")"))
                       ' the automatic registration enrols the class's student in it
                       frm.ĐăngKýTínChỉTựĐộngToolStripMenuItem.PerformClick()
                       ' The class's only student must be enrolled and approved (Duyet True).
                       Assert.Equal(sv & ".True", Rows("SELECT ID_sv, Duyet FROM STU_DanhSachLopTinChi WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN " & tc & ")"))
                   Finally
                       ' The credit rows are deleted from the enrolments upward to the credit
                       ' subject, then the round, the student, the program row and the major. The
                       ' tc subquery still finds the credit subject until its own row is deleted,
                       ' so that row must go after the rows that use it.
                       Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & sv & "'")
                       Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN " & tc & ")")
                       Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN " & tc)
                       Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc IN " & tc)
                       Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon = " & ids(6))
                       Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Nam_hoc = N'2091-2092'")
                       Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv = N'" & sv & "'")
                       Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt_mon = " & ct)
                       Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn)
                   End Try
               End Sub)
    End Sub
    <Fact>
    Public Sub CreateTKBTinChi_CountsEachClasssOwnStudents_BesideAParallelClassOfTheSameMajor()
        OnWeek(Sub(frm, ids)
                   ' TKB-L2, of the same level, intake and major, also has a session of the subject; TKB-L1 alone has a student
                   Const sv As String = "00000000-0000-0000-0000-00000000f202"
                   Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'Chuyên ngành song song')")
                   Dim ct = NewId("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (-9093, " & ids(6) & ", 1, 3)")
                   Connect.Execute("UPDATE STU_Lop SET ID_chuyen_nganh = " & cn & " WHERE ID_lop = " & ids(4))
                   ' TKB-L2 shares the level ids(3), intake 2091 and major cn with TKB-L1, but it
                   ' gets no student.
                   Dim lop2 = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, Ra_truong) VALUES (N'TKB-L2', " & ids(3) & ", 2091, " & cn & ", 0)")
                   Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & sv & "', " & ids(4) & ", 0)")
                   ' Both classes get the same placed 3-period session in week 2, so both are
                   ' candidates for the credit class.
                   For Each l In {ids(4), lop2}
                       Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Ca_hoc, Top_thu, Da_xep_lich) VALUES (" & ids(7) & ", " & l & ", " & ids(6) & ", " & ids(2) & ", 1, 0, 3, 0, 1, 1)")
                   Next
                   Dim tc = "(SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE ID_mon = " & ids(6) & ")"
                   Try
                       frm.cmdCreate_TKB_TInChi.PerformClick()
                       ' The result matches the single-class case, down to the same maximum of 6
                       ' and TKB-L1 as the registration group. So the student-free parallel class
                       ' adds no students to the count and does not become the group.
                       Assert.Equal("1.1.6." & ids(4), Rows("SELECT STT_lop, So_sv_min, So_sv_max, Nhom_dang_ky FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN " & tc))
                   Finally
                       Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN " & tc & ")")
                       Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN " & tc)
                       Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc IN " & tc)
                       Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon = " & ids(6))
                       Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Nam_hoc = N'2091-2092'")
                       Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv = N'" & sv & "'")
                       ' lop2's sessions must be deleted before the class itself, which they
                       ' reference.
                       Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_lop = " & lop2)
                       Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & lop2)
                       Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt_mon = " & ct)
                       Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn)
                   End Try
               End Sub)
    End Sub
    ' Week 2 gets an unplaced 2-period session of the subject, which the screen shows once the week is chosen again; the class's
    ' row of the class grid is selected.
    Private Shared Sub SelectClassWithSession(frm As frmThoiKhoaBieuMain, ids As Integer())
        ' The session is unplaced (Thu -1, Tiet -1), 2 periods long, Top_thu 1.
        Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Ca_hoc, Top_thu, Da_xep_lich) VALUES (" & ids(7) & ", " & ids(4) & ", " & ids(6) & ", " & ids(2) & ", -1, -1, 2, 0, 1, 0)")
        ' Switching to week 1 and back makes the screen reload week 2, including the session just
        ' inserted. Setting SelectedValue to the value it already holds raises no change.
        frm.cmbTuan.SelectedValue = ids(1)
        frm.cmbTuan.SelectedValue = ids(2)
        Dim fg = frm.fgLop
        ' The class row is found by its name in column 0. Single throws if TKB-L1 is missing or
        ' shown twice.
        fg.Select(Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, 0)) = "TKB-L1"), 1)
    End Sub

    ' The day column (named by its Thu) of a week grid.
    Private Shared Function DayCol(fg As C1.Win.C1FlexGrid.C1FlexGrid, thu As Integer) As Integer
        ' The week grids name each day column by its Thu number (for example "1" for Tuesday), so
        ' the column is found by name. Single throws if that day column is absent.
        Return Enumerable.Range(0, fg.Cols.Count).Single(Function(c) fg.Cols(c).Name = CStr(thu))
    End Function

    <Fact>
    Public Sub SchedulingManual_PlacesTheClassesSessionWhereItIsDropped_WhichTheSaveKeeps()
        OnWeek(Sub(frm, ids)
                   SelectClassWithSession(frm, ids)
                   Using answer As New TimetableGridTests.Modals(Function(f)
                                                                     Dim d = TryCast(f, frmLich_lop_ABC)
                                                                     If d Is Nothing Then Return False
                                                                     ' Lets the dialog finish loading its grids before
                                                                     ' they are read.
                                                                     Application.DoEvents()
                                                                     ' the unplaced session is dragged from its list onto Tuesday, period 1
                                                                     Try
                                                                     ' Writing the private _stt stands in for pressing
                                                                     ' the session in its list, which is what the drop
                                                                     ' handler reads to know which session to place.
                                                                     d.GetType().GetField("_stt", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(d, CInt(d.fgSK(1, "STT")))
                                                                     ' Row 1 of the day-1 column is the first period. The
                                                                     ' point is turned into screen coordinates because
                                                                     ' DragEventArgs carries screen coordinates.
                                                                     Dim r = d.fg.GetCellRect(1, DayCol(d.fg, 1), True), pt = d.fg.PointToScreen(New Point(r.X + 2, r.Y + 2))
                                                                     ' OnDragDrop is protected, so it is called by
                                                                     ' reflection to raise the grid's DragDrop handler as
                                                                     ' a real drop would. The data object's content is
                                                                     ' not what identifies the session; _stt is.
                                                                     GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.fg,
                                                                         {New DragEventArgs(New DataObject("kk"), 0, pt.X, pt.Y, DragDropEffects.Copy, DragDropEffects.Copy)})
                                                                     Finally
                                                                         ' Closing the dialog in Finally ends its ShowDialog
                                                                         ' even if a step throws, so the test cannot hang.
                                                                         d.Close()
                                                                     End Try
                                                                     Return True
                                                                 End Function)
                       frm.cmdSchedulingManual.PerformClick()
                       ' The class grid's columns are named "Thu.Tiet", so "1.0" is day 1, period
                       ' 0, and the cell shows the subject code followed by a line break.
                       Assert.Equal(CObj("TKB-J1" & vbCrLf), frm.fgLop(frm.fgLop.RowSel, "1.0"))
                       frm.cmdSave.PerformClick()
                       ' The first collected text is skipped; only the save message has to follow
                       ' it.
                       Assert.Equal({"Thông báo: Đã ghi thành công !!!"}, answer.Seen.Skip(1))
                   End Using
                   Assert.Equal("1.0.True", Rows("SELECT Thu, Tiet, Da_xep_lich FROM PLAN_Sukiens WHERE ID_kh_tuan = " & ids(2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub NgayNghi_PutsTheNoteInTheClassesSelectedPeriods_WhichTheSaveKeeps()
        OnWeek(Sub(frm, ids)
                   SelectClassWithSession(frm, ids)
                   Using answer As New TimetableGridTests.Modals(Function(f)
                                                                     ' The note dialog is answered with the text "Nghỉ
                                                                     ' lễ" and accepted. Every other form goes on to the
                                                                     ' class-week check below.
                                                                     If TypeOf f Is frmNote Then CType(f, frmNote).Note = "Nghỉ lễ" : CType(f, frmNote).btnDongY.PerformClick() : Return True
                                                                     Dim d = TryCast(f, frmTKB_lop)
                                                                     If d Is Nothing Then Return False
                                                                     ' Wednesday, periods 2-3
                                                                     Try
                                                                     ' Grid rows 2-3 of the day-2 column are selected.
                                                                     ' The expected rows below store them as periods 1
                                                                     ' and 2, one row per period.
                                                                     d.fg.Select(2, DayCol(d.fg, 2), 3, DayCol(d.fg, 2))
                                                                     d.cmdAdd.PerformClick()
                                                                     Finally
                                                                         d.Close()
                                                                     End Try
                                                                     Return True
                                                                 End Function)
                       frm.mnuNgayNghi.PerformClick()
                       frm.cmdSave.PerformClick()
                   End Using
                   Try
                       ' Each selected period gets its own row with Tu_tiet equal to Den_tiet,
                       ' dated on the selected day of week 2 and carrying the note text.
                       Assert.Equal("2091-09-12.1.1.Nghỉ lễ 2091-09-12.2.2.Nghỉ lễ", Rows("SELECT Ngay, Tu_tiet, Den_tiet, Noi_dung FROM PLAN_SuKienKhacLopTinChi_TC WHERE ID_lop = " & ids(4) & " ORDER BY Tu_tiet"))
                   Finally
                       Connect.Execute("DELETE FROM PLAN_SuKienKhacLopTinChi_TC WHERE ID_lop = " & ids(4))
                   End Try
               End Sub)
    End Sub
    <Fact>
    Public Sub XepGiaoVien_GivesTheSessionTheDepartmentsLecturerDroppedOnIt_WhichTheSaveKeeps()
        OnWeek(Sub(frm, ids)
                   Const gv As String = "00000000-0000-0000-0000-00000000f202"
                   Dim bm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn việc TKB')")
                   ' The subject is put in the new department, so the department list in the
                   ' dialog offers the lecturer gv for it.
                   Connect.Execute("UPDATE dmMonHoc SET ID_bm = " & bm & " WHERE ID_mon = " & ids(6))
                   Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'" & gv & "', N'GV-XG', N'Giảng viên xếp', " & bm & ", 1)")
                   ' a session of the subject placed on Thursday has its lecturer already
                   Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Ca_hoc, Top_thu, Da_xep_lich, ID_cb) VALUES (" & ids(7) & ", " & ids(4) & ", " & ids(6) & ", " & ids(2) & ", 3, 0, 2, 0, 2, 1, N'GV-KHAC')")
                   Try
                       ' Called inside the Try so the lecturer and department are removed even if
                       ' the selection step fails.
                       SelectClassWithSession(frm, ids)
                       Using answer As New TimetableGridTests.Modals(Function(f)
                                                                         Dim d = TryCast(f, frmPhanGiaoVienTKB)
                                                                         If d Is Nothing Then Return False
                                                                         Try
                                                                             ' Choosing the department fills the lecturer grid,
                                                                             ' whose first row is gv, the only lecturer of that
                                                                             ' department.
                                                                             d.cmbID_bm.SelectedValue = bm
                                                                             ' the department's lecturer is dragged (as the lecturer grid's mouse move starts it) onto the unplaced session
                                                                             Dim g = d.fgGiaoVien
                                                                             ' The private ID_cb, Ho_ten and Drop fields are set
                                                                             ' from the grid's first lecturer row, standing in
                                                                             ' for the mouse move that starts a drag.
                                                                             For Each field In {Tuple.Create("ID_cb", g(g.Rows.Fixed, "ID_cb")), Tuple.Create("Ho_ten", g(g.Rows.Fixed, "Ho_ten")), Tuple.Create("Drop", CObj(True))}
                                                                                 d.GetType().GetField(field.Item1, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(d, field.Item2)
                                                                             Next
                                                                             ' Cell (1, 1) of the class grid holds the unplaced
                                                                             ' session, and the point is converted to screen
                                                                             ' coordinates for the drop.
                                                                             Dim r = d.fgLop.GetCellRect(1, 1, True), pt = d.fgLop.PointToScreen(New Point(r.X + 2, r.Y + 2))
                                                                             GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.fgLop,
                                                                                 {New DragEventArgs(New DataObject("x"), 0, pt.X, pt.Y, DragDropEffects.Copy, DragDropEffects.Copy)})
                                                                             d.cmdSave.PerformClick()
                                                                         Finally
                                                                             d.Close()
                                                                         End Try
                                                                         Return True
                                                                     End Function)
                           frm.cmdXepGiaoVien.PerformClick()
                           frm.cmdSave.PerformClick()
                           ' After the first collected text come the dialog's own save message and
                           ' then the week screen's.
                           Assert.Equal({"Thông báo: Đã lưu thành công !", "Thông báo: Đã ghi thành công !!!"}, answer.Seen.Skip(1))
                       End Using
                       ' Ordered by Thu, the unplaced session (-1) comes first and has gv. The
                       ' Thursday session keeps GV-KHAC, so only the session dropped on changes.
                       Assert.Equal(gv & " GV-KHAC", Rows("SELECT ID_cb FROM PLAN_Sukiens WHERE ID_kh_tuan = " & ids(2) & " ORDER BY Thu"))
                   Finally
                       Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
                       Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & bm)
                   End Try
               End Sub)
    End Sub
    ' Drops a row of a list onto the cell of the column in the last row that a screen's grid shows, as a drag from the list ends.
    Private Shared Sub DropOnCell(grid As Control, column As DevExpress.XtraGrid.Columns.GridColumn, row As DataRow)
        ' The grid control hosts a DataGridView, and its cells give the drop position.
        Dim host = grid.Controls.OfType(Of DataGridView)().First()
        Dim col = host.Columns(column.Name)
        ' The column is scrolled into view first because GetCellDisplayRectangle returns an empty
        ' rectangle for a cell that is not displayed.
        host.FirstDisplayedScrollingColumnIndex = col.Index
        Dim cell = host.GetCellDisplayRectangle(col.Index, host.Rows.Count - 1, False), pt = host.PointToScreen(New Point(cell.X + 2, cell.Y + 2))
        ' The drop is raised on the outer grid control, not on the hosted view. Its DataObject
        ' carries the DataRow, the way a drag from the list would.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid,
            {New DragEventArgs(New DataObject(row), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move)})
    End Sub

    <Fact>
    Public Sub LopVaLichBoSungKienThuc_GivesTheSessionTheLecturerAndRoomDroppedOnIt()
        ' A year four ahead of today is used for the academic year, and namHoc is built from it as
        ' "year-(year+1)", for example 2030 gives "2030-2031".
        Dim year As Integer = Date.Today.Year + 4
        Dim namHoc As String = year & "-" & (year + 1)
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        ' Term 0, round 1 of that year, weeks 1-2. The credit subject below belongs to this round.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan) VALUES (0, N'" & namHoc & "', 1, '2031-07-01', '2031-07-14', 1, 2)")
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'BS-J1', N'Môn bổ sung việc')")
        Dim mtc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & mon & ", " & ky & ", 2)")
        Dim ltc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & mtc & ", N'BS-J1-01', 0)")
        Dim cs = NewId("INSERT INTO dmCoSoDaoTao (Ten_co_so) VALUES (N'Cơ sở việc')")
        Dim ph = NewId("INSERT INTO dmPhongHoc (So_phong, ID_co_so) VALUES (N'P-BS1', " & cs & ")")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'990202', N'GV-BS', N'Giảng viên bổ sung', 1)")
        ' A single unplaced 5-period credit session with no lecturer or room. The screen's session
        ' grid lists it as its only row, which is why row 0 is the one checked.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay, Ca_hoc) VALUES (" & ltc & ", -1, -1, 5, 1, 2, '2031-07-01', '2031-07-14', 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_QuanLyLopVaLichMonBoSungKienThuc(), answer As New Dialogs()
                frm.Show()
                ' Setting the year away and back makes the screen reload for year even if it was
                ' already selected.
                frm.cmbNamHoc.SelectedValue = year - 1
                frm.cmbNamHoc.SelectedValue = year
                frm.luDot.EditValue = ky
                frm.grvDanhSachLop.FocusedRowHandle = 0
                frm.grvDanhSachLop.SelectRow(0)
                Dim view = frm.grvDanhSachSuKien
                ' Lecturer 990202's row is taken from the lecturer list's own table and dropped on
                ' the Ho_ten cell. Single throws if it is not listed.
                DropOnCell(frm.grcDanhSachSuKien, view.Columns("Ho_ten"), CType(frm.grcGiaoVien.DataSource, DataTable).Select("ID_cb = '990202'").Single())
                DropOnCell(frm.grcDanhSachSuKien, view.Columns("So_phong"), CType(frm.grcPhongHoc.DataSource, DataTable).Select("ID_phong = " & ph).Single())
                ' The session row shows the lecturer's code and name and the room number, and no
                ' message box was raised while doing so.
                Assert.Equal({"GV-BS", "Giảng viên bổ sung", "P-BS1"}, {"Ma_cb", "Ho_ten", "So_phong"}.Select(Function(c) CStr(view.GetRowCellValue(0, c))))
                Assert.Empty(answer.Seen)
            End Using
            ' The lecturer and room are stored on the credit session once the screen is closed,
            ' without any save press in the code above.
            Assert.Equal("990202." & ph, Rows("SELECT ID_cb, ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & ltc))
        Finally
            ' Rows are deleted from the session upward to the year plan, each before the row it
            ' references.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & ltc)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'990202'")
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & ph)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & cs)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & mtc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub
    <Fact>
    Public Sub CutAndPaste_MovesTheClassesSessionToTheCellChosen_WhichTheSaveKeeps()
        OnWeek(Sub(frm, ids)
                   ' the class's session placed on Tuesday, periods 1-2, is cut (x) and pasted (v) on Wednesday, period 1
                   Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Ca_hoc, Top_thu, Da_xep_lich) VALUES (" & ids(7) & ", " & ids(4) & ", " & ids(6) & ", " & ids(2) & ", 1, 0, 2, 0, 1, 1)")
                   frm.cmbTuan.SelectedValue = ids(1)
                   frm.cmbTuan.SelectedValue = ids(2)
                   Dim fg = frm.fgLop, r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, 0)) = "TKB-L1")
                   Using answer As New TimetableGridTests.Modals()
                       ' Each pair is a cell column and a key: "x" on day 1, period 0 cuts the
                       ' session, and "v" on day 2, period 0 pastes it.
                       For Each k In {Tuple.Create("1.0", "x"c), Tuple.Create("2.0", "v"c)}
                           fg.Select(r, fg.Cols.IndexOf(k.Item1))
                           ' OnKeyPress is protected, so it is called by reflection to run the
                           ' grid's key handler on the selected cell.
                           GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fg, {New KeyPressEventArgs(k.Item2)})
                       Next
                       Assert.Equal(CObj("TKB-J1" & vbCrLf), fg(r, "2.0"))
                       frm.cmdSave.PerformClick()
                       ' With no handler, the Modals only collects texts: the move message comes
                       ' first, then the save message.
                       Assert.Equal({"Thông báo: Đã chuyển xong giữa 2 ô lịch !", "Thông báo: Đã ghi thành công !!!"}, answer.Seen)
                   End Using
                   ' The session moved to day 2 and kept its 2 periods.
                   Assert.Equal("2.0.2", Rows("SELECT Thu, Tiet, So_tiet FROM PLAN_Sukiens WHERE ID_kh_tuan = " & ids(2)))
               End Sub)
    End Sub
    <Fact>
    Public Sub SuKienDoubleClick_GivesTheSessionTheLecturerRoomAndShiftChosen_WhichTheSaveKeeps()
        OnWeek(Sub(frm, ids)
                   ' two sessions of the subject with their lecturers (A, B); the first gets lecturer B, a room and the afternoon
                   Dim ph = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'P-MAN')")
                   Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'GV-A', N'GV-A', N'Giảng viên A', 1), (N'GV-B', N'GV-B', N'Giảng viên B', 1)")
                   ' Two unplaced 2-period sessions of the subject, Top_thu 1 with GV-A and
                   ' Top_thu 2 with GV-B. Only the first is edited below.
                   Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Ca_hoc, Top_thu, Da_xep_lich, ID_cb) VALUES (" & ids(7) & ", " & ids(4) & ", " & ids(6) & ", " & ids(2) & ", -1, -1, 2, 0, 1, 0, N'GV-A'), (" &
                                   ids(7) & ", " & ids(4) & ", " & ids(6) & ", " & ids(2) & ", -1, -1, 2, 0, 2, 0, N'GV-B')")
                   Try
                       frm.cmbTuan.SelectedValue = ids(1)
                       frm.cmbTuan.SelectedValue = ids(2)
                       ' Tab 3 holds the session grid. Its Click handler is raised directly
                       ' because setting SelectedIndex does not raise Click.
                       frm.TabControl1.SelectedIndex = 3
                       GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.TabControl1, {EventArgs.Empty})
                       Using answer As New TimetableGridTests.Modals(Function(f)
                                                                         Dim d = TryCast(f, frmTKB_manual)
                                                                         If d Is Nothing Then Return False
                                                                         ' Shift index 1 is stored as Ca_hoc 1.
                                                                         d.cboGiao_vien.SelectedValue = "GV-B" : d.cboPhong_hoc.SelectedValue = ph : d.cboCa_hoc.SelectedIndex = 1
                                                                         d.cmdSave.PerformClick()
                                                                         Return True
                                                                     End Function)
                           ' Grid row 1 is the first session (Top_thu 1), the one the double-click
                           ' edits.
                           frm.fgSuKien.Select(1, 1)
                           GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.fgSuKien, {EventArgs.Empty})
                           frm.cmdSave.PerformClick()
                           Assert.Equal({"Thông báo: Đã thay đổi xong thông tin về sự kiện này !", "Thông báo: Đã ghi thành công !!!"}, answer.Seen.Skip(1))
                       End Using
                       ' The first session now has GV-B, room ph and shift 1. The second keeps its
                       ' GV-B with no room ("" from NULL) and shift 0.
                       Assert.Equal("1.GV-B." & ph & ".1 2.GV-B..0", Rows("SELECT Top_thu, ID_cb, ID_phong, Ca_hoc FROM PLAN_Sukiens WHERE ID_kh_tuan = " & ids(2) & " ORDER BY Top_thu"))
                   Finally
                       Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb IN (N'GV-A', N'GV-B')")
                       Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & ph)
                   End Try
               End Sub)
    End Sub
    <Fact>
    Public Sub InTheoThu_PrintsTheWeekByClassLecturerAndRoom_AndTheSelectedClassesWeek()
        OnWeek(Sub(frm, ids)
                   Dim ph = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'P-THU')")
                   Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'GV-THU', N'GV-THU', N'Giảng viên thứ', 1)")
                   ' One placed 2-period session on day 1, period 0 with a lecturer and room, so
                   ' it appears in the class, lecturer and room views.
                   Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Ca_hoc, Top_thu, Da_xep_lich, ID_cb, ID_phong) VALUES (" & ids(7) & ", " & ids(4) & ", " & ids(6) & ", " & ids(2) & ", 1, 0, 2, 0, 1, 1, N'GV-THU', " & ph & ")")
                   Try
                       frm.cmbTuan.SelectedValue = ids(1)
                       frm.cmbTuan.SelectedValue = ids(2)
                       ' each tab's print: its title, and the row of the class / lecturer / room with the session in Tuesday's periods 1-2
                       For Each pr In {Tuple.Create(0, "TKB-L1", "THỜI KHÓA BIỂU CHI TIẾT TOÀN TRƯỜNG", "TKB-J1 P-THU"), Tuple.Create(1, "Giảng viên thứ", "THỜI KHÓA BIỂU THEO GIÁO VIÊN TUẦN THỨ 2", "TKB-L1 TKB-J1 P-THU"),
                                        Tuple.Create(2, "P-THU", "THỜI KHÓA BIỂU THEO PHÒNG TUẦN THỨ 2", "TKB-L1 TKB-J1")}
                           frm.TabControl1.SelectedIndex = pr.Item1
                           ' The tab's Click handler is raised so the screen switches its grid
                           ' before the print.
                           GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.TabControl1, {EventArgs.Empty})
                           Using shown As New TimetableGridTests.Modals()
                               frm.InTheoMẫuTKBTheoThứToolStripMenuItem.PerformClick()
                               ' The print must open no dialog.
                               Assert.Empty(shown.Seen)
                           End Using
                           Dim texts = TimetableGridTests.ReportTexts()
                           Assert.Contains(pr.Item3, texts)
                           ' Four report texts after the row label and its first four are: an
                           ' empty cell, the 2-period session in two cells, and an empty cell.
                           Assert.Equal({"", pr.Item4, pr.Item4, ""}, texts.SkipWhile(Function(t) t <> pr.Item2).Skip(4).Take(4))
                       Next
                       ' the selected class's week by day
                       frm.TabControl1.SelectedIndex = 0
                       GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.TabControl1, {EventArgs.Empty})
                       frm.fgLop.Select(Enumerable.Range(frm.fgLop.Rows.Fixed, frm.fgLop.Rows.Count - frm.fgLop.Rows.Fixed).Single(Function(i) CStr(frm.fgLop(i, 0)) = "TKB-L1"), 1)
                       frm.print_TKB_Lop.PerformClick()
                       Dim week = TimetableGridTests.ReportTexts()
                       ' The expected cell holds the subject and room twice, once for each of the
                       ' session's two periods.
                       Dim cell = String.Concat(Enumerable.Repeat(vbCrLf & "TKB-J1" & vbCrLf & "P-THU", 2))
                       Assert.Contains("LỚP: TKB-L1", week)
                       ' After the last afternoon label ("Chiều") the four texts are two empty
                       ' cells, the session cell and an empty cell.
                       Assert.Equal({"", "", cell, ""}, week.Skip(week.LastIndexOf("Chiều") + 1).Take(4))
                   Finally
                       Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'GV-THU'")
                       Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & ph)
                   End Try
               End Sub)
    End Sub
    <Fact>
    Public Sub LocTheoHe_ShowsOnlyTheClassesOfTheLevelChosen()
        OnWeek(Sub(frm, ids)
                   ' a class of another level also has a session of the subject this week
                   Dim he2 = NewId("INSERT INTO dmHe (Ma_he, Ten_he) VALUES (N'TKB2', N'Hệ khác TKB')")
                   ' A class of the new level he2, intake 2091, with its own plan row, so it has a
                   ' session this week too.
                   Dim lop2 = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'TKB-L2', " & he2 & ", 2091, 0)")
                   Dim km2 = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & lop2 & ", " & ids(6) & ", 1, N'2091-2092')")
                   For Each k In {Tuple.Create(ids(7), ids(4)), Tuple.Create(km2, lop2)}
                       Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Ca_hoc, Top_thu, Da_xep_lich) VALUES (" & k.Item1 & ", " & k.Item2 & ", " & ids(6) & ", " & ids(2) & ", 1, 0, 2, 0, 1, 1)")
                   Next
                   Try
                       frm.cmbTuan.SelectedValue = ids(1)
                       frm.cmbTuan.SelectedValue = ids(2)
                       ' Built as a lambda so it rereads the class grid after the filter changes
                       ' it.
                       Dim classes = Function() Enumerable.Range(frm.fgLop.Rows.Fixed, frm.fgLop.Rows.Count - frm.fgLop.Rows.Fixed).Select(Function(i) CStr(frm.fgLop(i, 0))).ToArray()
                       Assert.Equal({"TKB-L1", "TKB-L2"}, classes())
                       frm.cmbID_he.SelectedValue = ids(3)
                       ' Choosing ids(3), TKB-L1's level, leaves only TKB-L1.
                       Assert.Equal({"TKB-L1"}, classes())
                   Finally
                       ' lop2's sessions and plan row go before the class, and the class before
                       ' its level.
                       Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_mon = " & km2)
                       Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & km2)
                       Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & lop2)
                       Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & he2)
                   End Try
               End Sub)
    End Sub
    <Fact>
    Public Sub SchedulingAutoAs_GivesTheLaterWeeksSessionsTheFirstWeeksPlaces_WhichItSaves()
        OnWeek(Sub(frm, ids)
                   ' each week holds a 2-period session (week 1's on Tuesday, period 5; week 2's elsewhere) and an unplaced 3-period one
                   For Each k In {Tuple.Create(ids(1), "3, 5, 1"), Tuple.Create(ids(2), "1, 0, 1")}
                       For Each v In {k.Item2 & ", 2", "-1, -1, 0, 3"}
                           Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, Da_xep_lich, So_tiet, ID_cb, Ca_hoc, Top_thu, Loai_tiet) VALUES (" &
                                           ids(7) & ", " & ids(4) & ", " & ids(6) & ", " & k.Item1 & ", " & v & ", N'GV-J', 0, 1, 0)")
                       Next
                   Next
                   Using answer As New TimetableGridTests.Modals(Function(f)
                                                                     Dim o = TryCast(f, frmTKB_sapxep_auto)
                                                                     If o Is Nothing Then Return False
                                                                     ' Index 0 to index 1 selects weeks 1 to 2, so week 1
                                                                     ' sets the places for week 2.
                                                                     o.cmbTu_tuan.SelectedIndex = 0 : o.cmbDen_tuan.SelectedIndex = 1
                                                                     o.Controls.OfType(Of Button)().First(Function(b) b.Text = "Xếp").PerformClick()
                                                                     Return True
                                                                 End Function)
                       frm.mnuSchedulingAuto_as.PerformClick()
                       Assert.Contains(answer.Seen, Function(x) x.Contains("Đã sắp xếp xong"))
                   End Using
                   ' periods, day, period, placed
                   Dim week = Function(w As Integer) Rows("SELECT So_tiet, Thu, Tiet, Da_xep_lich FROM PLAN_Sukiens WHERE ID_kh_tuan = " & w & " ORDER BY So_tiet")
                   ' In week 1 the 2-period session keeps (3, 5), and the 3-period one is placed
                   ' at (0, 0).
                   Assert.Equal("2.3.5.True 3.0.0.True", week(ids(1)))
                   ' Week 2 ends with exactly week 1's places, so its session on (1, 0) is moved
                   ' to (3, 5).
                   Assert.Equal(week(ids(1)), week(ids(2)))
               End Sub)
    End Sub

    ' The class's week (frmLich_lop): "Thêm sự kiện" adds a copy of the event last pressed in the event grid, and nothing
    ' before one has been pressed.
    <Fact>
    Public Sub LichLop_AddsACopyOfThePressedEventOnly()
        Dim ids = TimetableGridTests.MakePlan()
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-J1', N'Môn việc TKB')")
        Dim km = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & ids(4) & ", " & mon & ", 1, N'2091-2092')")
        ' One unplaced 2-period session in week 2, the only event in the schedule at the start.
        Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Ca_hoc, Top_thu, Da_xep_lich) VALUES (" & km & ", " & ids(4) & ", " & mon & ", " & ids(2) & ", -1, -1, 2, 0, 1, 0)")
        Try
            ' Schedule object for week 2, term 1 of 2091-2092. The form edits it, and its
            ' So_su_kien count shows what the form added.
            Dim schedule As New ESS.Bussines.Xep_ThoiKhoaBieu_BLL(ids(2), 1, "2091-2092")
            Using frm As New frmLich_lop(schedule, 0, "Tuần 2"), answer As New Dialogs()
                frm.Show()
                ' Pressed before any event is chosen, so the count must stay at 1.
                frm.cmdSuKien_LopGhep.PerformClick()
                Assert.Equal(1, schedule.So_su_kien())
                ' the event grid's first event (STT 0) is pressed
                frm.GetType().GetField("_stt", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, CInt(frm.fgSK(1, "STT")))
                ' After an event is pressed, the same button adds its copy: the schedule has 2
                ' events, the event grid shows 2 rows, and the form reports a change.
                frm.cmdSuKien_LopGhep.PerformClick()
                Assert.Equal(2, schedule.So_su_kien())
                Assert.Equal(2, frm.fgSK.Rows.Count - frm.fgSK.Rows.Fixed)
                Assert.True(frm.Changed)
            End Using
        Finally
            ' All of week 2's sessions are deleted, including the copy, before the plan row, the
            ' subject and the plan.
            Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_tuan = " & ids(2))
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & km)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
End Class
