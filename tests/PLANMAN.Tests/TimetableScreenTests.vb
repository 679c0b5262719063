' Drives the credit system's timetable screens through their real forms against a database,
' building every fixture with plain SQL and checking grid cells, report texts or stored rows.
' TimetableGridTests.MakePlan and MakeCreditClass build the shared fixture: a plan, a registration
' period, and one credit class with one Tuesday session in a room. DropCreditClass and DropPlan
' remove that fixture in Finally blocks, so a failed assertion still cleans up. The Open and Show
' helpers build a manual-scheduling form on that period and set its term, year and week properties
' before calling Show. The Collection attribute keeps these tests from running in parallel with
' the other tests of that collection, because they share the sign-in and globals such as
' mdlCommon.gMa_truong.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Timetable screens of the credit system: the term's credit classes and their sessions as the screens list them.
<Collection("Program")>
Public Class TimetableScreenTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' A registration period (term 1 of the plan's year, weeks 1-2) with one credit class of the plan's class placed on Tuesday,
    ' periods 1-3, in a room; returns period, subject, subject of the period, credit class, room.
    Friend Shared Function MakeCreditClass(ids As Integer()) As Integer()
        ' ids(5) is the plan's year. Every year-dependent value of the period and its session is
        ' built from it, so the fixture follows whatever year MakePlan was given.
        Dim y = ids(5)
        ' The school-year label is built as y and y+1. For 2030 it reads "2030-2031", the text
        ' that frmXemThoiKhoaBieuTheoSinhVien's year combo later selects; the period covers weeks
        ' 1 to 2 of year y.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay) VALUES (1, N'" & y & "-" & (y + 1) & "', 1, 1, 2, " & y & ", " & y & ", '" & y & "-09-03', '" & y & "-09-16')")
        ' The code TKB-TC and the subject name are the texts the timetable and report assertions
        ' look for.
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-TC', N'Môn tín chỉ TKB')")
        Dim mtc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, Ky_hieu_lop_tc) VALUES (" & ky & ", " & mon & ", N'TKB-TC')")
        ' ID_lops holds the plan's class ID (ids(4)) as text. Huy_lop 0 and isThuc_hanh 0 give a
        ' live theory class, STT_lop 1, and ID_lop_lt 0 links it to no theory class.
        Dim ltc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & mtc & ", N'TKB-TC.1', N'" & ids(4) & "', 1, 0, 0, 0)")
        Dim ph = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'P-TKB')")
        ' Day and period are stored from 0. Thu 1 with Tiet 0 and So_tiet 3 is what the screens
        ' show as Thứ 3, periods 1-3, over weeks 1-2 in room P-TKB. This single session is the one
        ' most tests focus, edit or split.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, ID_phong, Tu_ngay, Den_ngay) VALUES (" & ltc & ", 1, 0, 3, 1, 2, " & y & ", " & y & ", " & ph & ", '" & y & "-09-04', '" & y & "-09-11')")
        ' Index order callers rely on: 0 period, 1 subject, 2 subject of the period, 3 credit
        ' class, 4 room.
        Return {ky, mon, mtc, ltc, ph}
    End Function

    ''' <summary>
    ''' Deletes children before the rows they point to: sessions, then the class, the subject of the
    ''' period, the subject and the room, and the registration period last. Callers must first
    ''' delete any extra rows they added that reference these.
    ''' </summary>
    Friend Shared Sub DropCreditClass(tc As Integer())
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))
        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc(3))
        Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & tc(2))
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & tc(1))
        Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & tc(4))
        Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & tc(0))
    End Sub

    <Fact>
    Public Sub XepThoiKhoaBieuTinChi_ListsTheCreditClassesWithTheirSessionsByDay()
        ' ids(1) is the week the timetable combo selects, and ids(3) and ids(4) are the plan's
        ' system and class, as the uses below show.
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        Try
            Assert.True(Program.SignIn("admin"))
            ' Modals is opened with the form, so every message box the screen raises while it is
            ' shown is caught and recorded rather than blocking the test.
            Using frm As New frmXepThoiKhoaBieuTinChiVALLALIN(), answer As New TimetableGridTests.Modals()
                frm.Show()
                ' Year, term and period are set before the week, in the order the screen's combos
                ' are chosen. Nothing is loaded until btnReload is clicked.
                frm.cmbNamHoc.SelectedValue = 2030
                frm.cmbHocKy.SelectedValue = 1
                frm.luDot.EditValue = tc(0)
                frm.cmbTuanThu.SelectedValue = ids(1)
                frm.btnReload.PerformClick()
                Dim v = frm.bgrvDanhSach
                ' Single requires exactly one grid row for this credit class. Rows of other
                ' classes may be listed as well, and a missing or duplicated row throws.
                Dim h = Enumerable.Range(0, v.RowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = tc(3))
                ' Tiet 0 with So_tiet 3 gives "Tiết: 1-3", and Tu_tuan 1 with Den_tuan 2 gives
                ' "(Tuần:1-2)". Stored day 1 lands in column Thu_1, with class name, periods and
                ' room on separate lines.
                Assert.Equal("TKB-TC.1" & vbCrLf & "Tiết: 1-3(Tuần:1-2)" & vbCrLf & "P: P-TKB", v.GetRowCellValue(h, "Thu_1"))
                ' The Thu_0 column (Thứ 2) stays DBNull, because the class has no session there.
                Assert.Equal(DBNull.Value, v.GetRowCellValue(h, "Thu_0"))
                Assert.Equal("TKB-L1", v.GetRowCellValue(h, "Ten_lop"))
                ' "1/1": the class's one session is counted as placed.
                Assert.Equal("Đã xếp 1/1", frm.lbSoSukien.Text)
                ' Prints the whole-school timetable, and TimetableGridTests.ReportTexts reads back
                ' the report's texts in order.
                frm.printToanTruong.PerformClick()
                Dim texts = TimetableGridTests.ReportTexts()
                Assert.Contains("THỜI KHÓA BIỂU TOÀN TRƯỜNG HỌC KỲ 01 NĂM HỌC 2030-2031", texts)
                ' Skips to the subject name and drops blank texts. The next three must then be the
                ' subject name, its code and the class name, in that order.
                Assert.Equal({"Môn tín chỉ TKB", "TKB-TC", "TKB-TC.1"}, texts.SkipWhile(Function(t) t <> "Môn tín chỉ TKB").Where(Function(t) t <> "").Take(3))
                ' Stored day 1 and periods 0-2 read "Thứ 3, tiết 1-3" in the report.
                Assert.Contains("Thứ 3, tiết 1-3", texts)
                Assert.Contains("P-TKB", texts)
            End Using
        Finally
            ' Cleanup runs in reverse of creation: the credit class first, then the plan its class
            ' belongs to.
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    ' A system chosen that has no class lists no credit class (not every class of the period), on the 203 screen and on the
    ' credit timetable list that the teaching plan opens.
    <Fact>
    Public Sub XepThoiKhoaBieuTinChi_ListsNoCreditClass_WhenTheChosenSystemHasNoClass()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' A new system that no class belongs to. Choosing it must empty the list rather than fall
        ' back to every class of the period.
        Dim he = NewId("INSERT INTO dmHe (Ma_he, Ten_he) VALUES (N'TKB2', N'Hệ không lớp')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmXepThoiKhoaBieuTinChiVALLALIN(), answer As New TimetableGridTests.Modals()
                frm.Show()
                frm.cmbNamHoc.SelectedValue = 2030
                frm.cmbHocKy.SelectedValue = 1
                frm.luDot.EditValue = tc(0)
                frm.btnReload.PerformClick()
                ' Before a system is chosen, the reloaded list holds the fixture's one credit
                ' class.
                Assert.Equal(1, frm.bgrvDanhSach.RowCount)
                frm.cmbHe.SelectedValue = he
                ' The system change alone refills the grid, with no second reload click.
                Assert.Equal(0, frm.bgrvDanhSach.RowCount)
                ' The empty result raises no message box.
                Assert.Empty(answer.Seen)
            End Using
            ' The same steps are repeated on frmXepThoiKhoaBieuTinChi, which must also list
            ' nothing for the class-less system.
            Using frm As New frmXepThoiKhoaBieuTinChi(), answer As New TimetableGridTests.Modals()
                frm.Show()
                frm.cmbNamHoc.SelectedValue = 2030
                frm.cmbHocKy.SelectedValue = 1
                frm.luDot.EditValue = tc(0)
                frm.btnReload.PerformClick()
                Assert.Equal(1, frm.bgrvDanhSach.RowCount)
                frm.cmbHe.SelectedValue = he
                Assert.Equal(0, frm.bgrvDanhSach.RowCount)
                Assert.Empty(answer.Seen)
            End Using
        Finally
            ' The system row is deleted before the class and plan are dropped.
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & he)
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    <Fact>
    Public Sub XemThoiKhoaBieuTheoSinhVien_ListsTheStudentsSessionsWithTheirPeriodsAndWeeks()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' A fixed student ID so that the Finally block can delete every row keyed by it.
        Const sv As String = "00000000-0000-0000-0000-00000000b001"
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'Chuyên ngành TKB')")
        ' Gives the plan's class a major, which the student screen prints after "CN:" in its
        ' header label.
        Connect.Execute("UPDATE STU_Lop SET ID_chuyen_nganh = " & cn & " WHERE ID_lop = " & ids(4))
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & sv & "', N'SV-TKB', N'Sinh viên TKB')")
        ' The student is enrolled in the plan's class with status 0, which gives the "Lớp: TKB-L1"
        ' part of the header.
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & sv & "', " & ids(4) & ", 0)")
        ' The registration is approved (Duyet 1) and neither cancelled nor withdrawn, which is
        ' what puts the class's session on the student's timetable.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky, Rut_bot_hoc_phan, Chuyen_nganh2) VALUES (N'" & sv & "', " & tc(3) & ", 1, 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmXemThoiKhoaBieuTheoSinhVien(), answer As New TimetableGridTests.Modals()
                frm.Show()
                ' This screen's year combo takes the "2030-2031" label rather than the numeric
                ' year the other screens take.
                frm.cmbNamHoc.SelectedValue = "2030-2031"
                frm.cmbHocKy.SelectedValue = 1
                frm.cmbDot.SelectedValue = 1
                frm.txtMa_sv.Text = "SV-TKB"
                ' OnKeyPress is protected on Control, so it is reached by reflection to deliver an
                ' Enter key (character 13) to the student code box, as typing Enter would.
                GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.txtMa_sv, {New KeyPressEventArgs(ChrW(13))})
                ' The header joins the student's name, the class name and the major set above.
                Assert.Equal("Sinh viên TKB - Lớp: TKB-L1 - CN: Chuyên ngành TKB", frm.lbThongTin.Text)
                Dim v = frm.BandedGridView1
                Assert.Equal(1, v.DataRowCount)
                ' The stored session is shown for display: Thu 1 as "3", Tiet 0 as "1", and
                ' So_tiet "3". The test expects "12" in Tuans for the session's weeks 1-2.
                Assert.Equal({"TKB-TC", "TKB-TC.1", "3", "1", "3", "P-TKB", "12"}, {"Ky_hieu", "Ten_lop_hp", "Thu", "Tiet", "So_tiet", "So_phong", "Tuans"}.Select(Function(c) CStr(v.GetRowCellValue(0, c))))
                Assert.Empty(answer.Seen)
            End Using
        Finally
            ' Student rows are deleted in reverse of their insertion, registration first and the
            ' profile last, before the fixture is dropped.
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & sv & "'")
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv = N'" & sv & "'")
            Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'" & sv & "'")
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn)
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    <Fact>
    Public Sub XepThoiKhoaBieuDonGian_ListsTheLevelsCreditClassesWithTheirPeriodsAndRoomsByDay()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmXepThoiKhoaBieu_DonGian(), answer As New TimetableGridTests.Modals()
                frm.Show()
                ' This screen has no reload button. Choosing the period and then the system
                ' (ids(3)) fills the grid.
                frm.luDot.EditValue = tc(0)
                frm.luID_he.EditValue = ids(3)
                Dim v = frm.bgrvDanhSach
                ' DataRowCount counts data rows only, so the single row is the fixture's class.
                Assert.Equal(1, v.DataRowCount)
                ' Day cells hold "periods,room": Tiet 0 with So_tiet 3 in room P-TKB gives
                ' "1-3,P-TKB" under Thu_1, and Thu_2 is empty.
                Assert.Equal({"TKB-TC", "TKB-TC.1", "1-3,P-TKB", ""}, {"Ky_hieu", "Ten_lop_tc", "Thu_1", "Thu_2"}.Select(Function(c) v.GetRowCellValue(0, c).ToString()))
                ' Tu_ngay is the session's stored start date, returned as a Date.
                Assert.Equal(New Date(2030, 9, 4), v.GetRowCellValue(0, "Tu_ngay"))
                Assert.Empty(answer.Seen)
            End Using
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    ' Choosing another registration period clears the level, so the grid no longer lists the first period's credit classes.
    <Fact>
    Public Sub XepThoiKhoaBieuDonGian_ListsNoClassOfThePreviousPeriod_WhenAnotherPeriodIsChosen()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' A second registration period of the same term and weeks that differs only in Dot (2), so
        ' only the period choice separates it from the fixture's.
        Dim ky2 = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay) VALUES (1, N'2030-2031', 2, 1, 2, 2030, 2030, '2030-09-03', '2030-09-16')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmXepThoiKhoaBieu_DonGian(), answer As New TimetableGridTests.Modals()
                frm.Show()
                frm.luDot.EditValue = tc(0)
                frm.luID_he.EditValue = ids(3)
                ' With the first period and the system chosen, the class is listed.
                Assert.Equal(1, frm.bgrvDanhSach.DataRowCount)
                frm.luDot.EditValue = ky2
                ' After only the period changes, the grid is empty. The system choice was cleared,
                ' so the first period's class must not stay on screen.
                Assert.Equal(0, frm.bgrvDanhSach.DataRowCount)
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky2)
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    <Fact>
    Public Sub MoLopVaPhanPhong_ListsThePeriodsCreditClasses()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        Const gv As String = "00000000-0000-0000-0000-00000000b0c2"
        ' Gives the subject the same ID_bm value as the lecturer inserted next. The lecturer grid
        ' then lists that lecturer for the focused class.
        Connect.Execute("UPDATE dmMonHoc SET ID_bm = 9031 WHERE ID_mon = " & tc(1))
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'" & gv & "', N'GV-ML', N'Giảng viên bộ môn', 9031, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmMoLopVaPhanPhong(), answer As New TimetableGridTests.Modals()
                frm.Show()
                ' Lets the messages queued while the form loads be handled before its combos are
                ' set.
                Application.DoEvents()
                frm.cmbNamHoc.SelectedValue = 2030
                frm.cmbHocKy.SelectedValue = 1
                frm.luDot.EditValue = tc(0)
                frm.btnReload.PerformClick()
                Dim v = frm.bgrvDanhSach
                ' Picks this class's row among any other classes of the period; Single fails if it
                ' is missing or listed twice.
                Dim h = Enumerable.Range(0, v.DataRowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = tc(3))
                ' Expects room P-TKB and weeks 1 to 2, the fixture session's values.
                Assert.Equal({"TKB-TC", "Môn tín chỉ TKB", "TKB-TC.1", "P-TKB", "1", "2"}, {"Ky_hieu", "Ten_mon", "Ten_lop_tc", "Ten_phong", "Tu_tuan", "Den_tuan"}.Select(Function(c) v.GetRowCellValue(h, c).ToString()))
                Assert.Empty(answer.Seen)
                ' Focusing the class row is what fills grvGiaoVien with that subject's lecturers.
                v.FocusedRowHandle = h
                Dim g = frm.grvGiaoVien
                Assert.Equal({"Giảng viên bộ môn"}, Enumerable.Range(0, g.DataRowCount).Select(Function(i) CStr(g.GetRowCellValue(i, "Ho_ten"))))
                ' Ticking Chon marks the class for the class-timetable report that the next click
                ' prints.
                v.SetRowCellValue(h, "Chon", True)
                frm.btnThoiKhoaBieuLopTinChi.PerformClick()
                Dim texts = TimetableGridTests.ReportTexts()
                Assert.Contains("TKB-TC.1", texts)
                ' In this report, stored day 1 and periods 0-2 read "Thứ 3(T1-3)".
                Assert.Contains("Thứ 3(T1-3)", texts)
                Assert.Contains("P-TKB", texts)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    <Fact>
    Public Sub XemLichGiangTuanThu_ListsTheTeachingUnitsOfTheDayInTheWeeks_InTheirSessionsRoom()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        Const gv As String = "00000000-0000-0000-0000-00000000b0c1"
        ' The fixture's single session, whose ID the teaching-unit rows below point to.
        Dim sk = CInt(Connect.ExecuteScalar("SELECT ID FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3)))
        Dim bai = NewId("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai (ID_lop_tc, Ten_bai) VALUES (" & tc(3) & ", N'Bài mở đầu')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'" & gv & "', N'GV-TKB', N'Giảng viên TKB', 1)")
        ' One teaching-unit row per week, weeks 1 and 2, each with 3 theory periods. The screen is
        ' expected to list two rows, one per week.
        For w As Integer = 1 To 2
            Connect.Execute("INSERT INTO PLAN_SuKienTinChi_TC_KhauBai (ID_su_kien, Tuan_thu, ID_cb, ID_khau_bai, So_tiet_lt, So_tiet_th, ID_phong_lich_giang) VALUES (" & sk & ", " & w & ", N'" & gv & "', " & bai & ", 3, 0, 0)")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_Xem_LichGiang_TuanThu(), answer As New TimetableGridTests.Modals()
                frm.Show()
                frm.cmbNamHoc.SelectedValue = 2030
                frm.cmbTu_tuan.SelectedValue = ids(1)
                frm.cmbDen_tuan.SelectedValue = ids(2)
                ' Index 1 of the day combo selects the session's day (stored Thu 1), and index 2
                ' selects a day the class has no session on.
                frm.cmbThu.SelectedIndex = 1
                frm.btnLoad_data.PerformClick()
                Dim g = frm.grdDanhSachLop
                Assert.Equal(2, g.Rows.Count)
                For i As Integer = 0 To 1
                    ' Row i is week i+1. The day shows as "3" and the first period as "1", both
                    ' read through the form's column objects by index, and the room comes from the
                    ' session.
                    Assert.Equal({"TKB-TC.1", "Giảng viên TKB", CStr(i + 1), "3", "1", "3", "P-TKB", "Bài mở đầu"}, {frm.Ten_lop_hp, frm.Ho_ten1, frm.colTu_tuan, frm.colThu, frm.Tu_tiet, frm.So_tiet, frm.So_phong, frm.Ten_bai}.Select(Function(c) CStr(g.Rows(i).Cells(c.Index).Value)))
                Next
                frm.cmbThu.SelectedIndex = 2
                frm.btnLoad_data.PerformClick()
                ' On the next day the same weeks give no rows, so the filter goes by day and not
                ' only by week.
                Assert.Equal(0, frm.grdDanhSachLop.Rows.Count)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_SuKienTinChi_TC_KhauBai WHERE ID_su_kien = " & sk)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai WHERE ID = " & bai)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    <Fact>
    Public Sub XepThoiKhoaBieuDonGian_TypedDayCellsReplaceTheClassSessionsOfThatDay()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' The school code is a shared global. It is saved here and restored in Finally so that
        ' later tests see the original value.
        Dim school = mdlCommon.gMa_truong
        ' The editing behaviour asserted below is tested with this school code set for the whole
        ' test.
        mdlCommon.gMa_truong = "ZALTERIA"
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmXepThoiKhoaBieu_DonGian(), answer As New TimetableGridTests.Modals()
                frm.Show()
                frm.luDot.EditValue = tc(0)
                frm.luID_he.EditValue = ids(3)
                Dim v = frm.bgrvDanhSach
                ' The grid must be editable for the typed day cells to be applied.
                Assert.False(v.OptionsBehavior.ReadOnly)
                ' "4-6,P-TKB;8-9" asks for two sessions on stored day 3: periods 4-6 in room P-TKB
                ' (Tiet 3, So_tiet 3), and periods 8-9 with no room (Tiet 7, So_tiet 2).
                v.SetRowCellValue(0, "Thu_3", "4-6,P-TKB;8-9")
                ' Emptying Thu_1 removes the class's Tuesday session.
                v.SetRowCellValue(0, "Thu_1", "")
                Assert.Empty(answer.Seen)
            End Using
            ' Read after the form is disposed, so the cell edits must already be stored, not only
            ' held by the grid.
            Dim rows = Connect.SelectTable("SELECT Thu, Tiet, So_tiet, ID_phong, Tu_tuan, Den_tuan FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY Thu, Tiet").Rows.Cast(Of DataRow)()
            ' Ordered by Thu and Tiet, this gives day 3 at Tiet 3 for 3 periods in the room, then
            ' day 3 at Tiet 7 for 2 periods with a blank room, both over weeks 1-2. No day-1 row
            ' is left.
            Assert.Equal({"3:3:3:" & tc(4) & ":1:2", "3:7:2::1:2"}, rows.Select(Function(r) String.Join(":", r.ItemArray.Select(Function(x) Convert.ToString(x)))))
        Finally
            ' The school code is restored before the cleanup, on failure as on success.
            mdlCommon.gMa_truong = school
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' The automatic timetable's run (frmThoiKhoaBieu_TuDong_View, opened by 102 on the scheduling service's answer): Lưu copies the
    ' run's placed sessions onto the credit class's sessions of the same ID and leaves a session the run could not place (Thu -1) as it was.
    <Fact>
    Public Sub ThoiKhoaBieuTuDong_SavesTheRunsPlacedSessions_AndKeepsOneItCouldNotPlace()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' The fixture's session; sk2 below is a second session of the same class on stored day 2,
        ' Tiet 5, with no room.
        Dim sk = CInt(Connect.ExecuteScalar("SELECT ID FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3)))
        Dim sk2 = NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & tc(3) & ", 2, 5, 3, 1, 2)")
        ' Run rows carry the same IDs as the two sessions. sk's row is unplaced (Thu -1, no room),
        ' and sk2's row is placed on Thu 3, Tiet 0, in the fixture's room. Both belong to run
        ' 990301.
        Connect.Execute("INSERT INTO Plan_ThamSoHocHoiChiTiet (ID, ID_tham_so_hoc_hoi, ID_lop_tc, Ten_lop_tc, ID_mon, Buoi_hoc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, ID_phong) VALUES (" &
                        sk & ", 990301, " & tc(3) & ", N'TKB-TC.1', " & tc(1) & ", 1, -1, 0, 3, 1, 2, NULL), (" & sk2 & ", 990301, " & tc(3) & ", N'TKB-TC.1', " & tc(1) & ", 2, 3, 0, 3, 1, 2, " & tc(4) & ")")
        Try
            ' This screen is opened without signing in first, from the run number alone.
            Using answer As New TimetableGridTests.Modals(), frm As New frmThoiKhoaBieu_TuDong_View(990301)
                frm.Show()
                frm.btnLuu.PerformClick()
                ' DoEvents lets the save's result message appear and be recorded before Seen is
                ' checked.
                Application.DoEvents()
                Assert.Contains(answer.Seen, Function(x) x.Contains("Thành công"))
            End Using
            ' Ordered by ID, sk keeps its stored day 1, period 0 and room, and sk2 takes the run's
            ' day 3, period 0 and room.
            Assert.Equal({"1:0:" & tc(4), "3:0:" & tc(4)}, Connect.SelectTable("SELECT Thu, Tiet, ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY ID").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)))
        Finally
            ' Deletes all the run's rows by its number before the class they point to is dropped.
            Connect.Execute("DELETE FROM Plan_ThamSoHocHoiChiTiet WHERE ID_tham_so_hoc_hoi = 990301")
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' The theory subjects' spread (frmLichPhanBoMonHocLyThuyet, opened from the manual credit timetables): the term's sections
    ' of the week by day and block of periods, less those whose code holds an excluded code; a trailing comma excludes no more.
    <Fact>
    Public Sub LichPhanBoMonHocLyThuyet_CountsTheWeeksSectionsByDayAndPeriods_WithATrailingCommaInTheExcludedCodes()
        ' The plan is built for a different year than the other tests.
        Dim ids = TimetableGridTests.MakePlan(2092)
        Dim tc = MakeCreditClass(ids)
        Try
            ' A 0 in the second argument here, where the next test passes the subject ID, then the
            ' registration period and term 1.
            Using frm As New frmLichPhanBoMonHocLyThuyet("Lý thuyết", 0, tc(0), 1)
                frm.Show()
                ' TKB-TC contains neither GDQP nor TN, so its section must still be counted even
                ' with the list ending in a comma.
                frm.TextBox1.Text = "GDQP, TN,"
                frm.btnReload.PerformClick()
                ' Row 0 of the spread, column Thu_1: the fixture's one section on stored day 1.
                Assert.Equal("1", CStr(CType(frm.GridControl1.DataSource, DataTable).Rows(0)("Thu_1")))
            End Using
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Opened for one subject, the spread counts that subject's sections, and the list under a focused count shows those
    ' sections, not another subject's of the same day and periods.
    <Fact>
    Public Sub LichPhanBoMonHocLyThuyet_OpenedForOneSubject_ListsThatSubjectsSectionsUnderTheFocusedCount()
        Dim ids = TimetableGridTests.MakePlan(2092)
        Dim tc = MakeCreditClass(ids)
        ' A second subject in the same period with one class and one session on the same day and
        ' periods as the fixture, so only the subject filter tells the two apart.
        Dim mon2 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-PB2', N'Môn phân bổ khác')")
        Dim mtc2 = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, Ky_hieu_lop_tc) VALUES (" & tc(0) & ", " & mon2 & ", N'TKB-PB2')")
        Dim ltc2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & mtc2 & ", N'TKB-PB2.1', N'" & ids(4) & "', 1, 0, 0, 0)")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & ltc2 & ", 1, 0, 3, 1, 2)")
        Try
            Using frm As New frmLichPhanBoMonHocLyThuyet("Lý thuyết", tc(1), tc(0), 1)
                frm.Show()
                ' The count is 1, not 2: the other subject's section in the same cell is left out.
                Assert.Equal("1", CStr(CType(frm.GridControl1.DataSource, DataTable).Rows(0)("Thu_1")))
                frm.GridView1.FocusedRowHandle = 0
                ' Focusing the Thu_1 cell of row 0 fills grcChiTiet with the sections behind that
                ' count.
                frm.GridView1.FocusedColumn = frm.GridView1.Columns("Thu_1")
                Assert.Equal({"TKB-TC.1"}, CType(frm.grcChiTiet.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Ten_lop_hp"))))
            End Using
        Finally
            ' The second subject's rows are deleted child-first before the fixture is dropped.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & ltc2)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc2)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & mtc2)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon2)
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' A second class of tc's period in tc's room on day thu, periods 1-3, weeks w1-w2 (dates d1-d2); returns its subject of
    ' the period and class.
    Private Shared Function AddClassInTheRoom(ids As Integer(), tc As Integer(), thu As Integer, w1 As Integer, w2 As Integer, d1 As String, d2 As String) As Integer()
        ' Reuses the fixture's subject under a new subject of the period in the same registration
        ' period, with class TKB-TC.2 and STT_lop 2.
        Dim mtc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, Ky_hieu_lop_tc) VALUES (" & tc(0) & ", " & tc(1) & ", N'TKB-TC2')")
        Dim ltc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & mtc & ", N'TKB-TC.2', N'" & ids(4) & "', 2, 0, 0, 0)")
        ' The session takes periods 1-3 (Tiet 0, So_tiet 3) in the fixture's room on the given
        ' day, weeks and dates, so on a matching day it occupies the same room and periods.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, ID_phong, Tu_ngay, Den_ngay) VALUES (" & ltc & ", " & thu & ", 0, 3, " & w1 & ", " & w2 & ", 2030, 2030, " & tc(4) & ", '" & d1 & "', '" & d2 & "')")
        ' The returned pair is read by DropXepLich as other(0) and other(1).
        Return {mtc, ltc}
    End Function

    ' The manual credit timetable (frmXepLichThuCong_New_List, opened from frmXepThoiKhoaBieuTinChi's list) on tc's period.
    Private Shared Function ShowXepLichList(ids As Integer(), tc As Integer(), bll As ESS.Bussines.ThoiKhoaBieu_OISP) As frmXepLichThuCong_New_List
        ' ids(1) is passed as the week to open on. The properties set next give the period, term,
        ' year, current week and the period's week range, and the permission is read with
        ' CheckQuyen.
        Dim frm As New frmXepLichThuCong_New_List(bll, Nothing, 0, ids(1))
        frm.Ky_dang_ky = tc(0) : frm.Hoc_ky = 1 : frm.Nam_hoc = "2030-2031" : frm.Tuan_thu = 1
        frm.Tuan_bat_dau_ky = 1 : frm.Tuan_ket_thuc_ky = 2 : frm.Quyen = mdlCommon.CheckQuyen(70102)
        frm.Show()
        ' Row 0 is focused so that the tests act on the first listed session.
        frm.grvSuKien.FocusedRowHandle = 0
        Return frm
    End Function

    Private Shared Sub DropXepLich(ids As Integer(), tc As Integer(), other As Integer())
        ' The other class's rows are deleted before DropCreditClass, because they reference the
        ' fixture's period, subject and room.
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & other(1))
        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & other(1))
        Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & other(0))
        DropCreditClass(tc)
        TimetableGridTests.DropPlan(ids)
    End Sub

    ' Another class in the same room on Thursday, periods 1-3, of the same weeks marks a room clash on those cells only.
    <Fact>
    Public Sub XepLichThuCongList_MarksARoomClashOnlyOnTheOtherSessionsDayAndPeriods()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' Stored day 3 (Thứ 5), weeks 1-2, periods 1-3, in the fixture's room.
        Dim other = AddClassInTheRoom(ids, tc, 3, 1, 2, "2030-09-06", "2030-09-13")
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(), frm = ShowXepLichList(ids, tc, New ESS.Bussines.ThoiKhoaBieu_OISP(tc(0), 1, 2, 1, False))
                Dim t = CType(frm.grcTKB.DataSource, DataTable)
                ' Rows(2) is the third period row; on day 3 the other class's periods 1-3 clash
                ' with the room.
                Assert.True(CBool(t.Rows(2)("Thu_3_checkphong")))
                ' Across all rows and days 0-6 exactly 3 cells are marked, one per period of the
                ' other session, so no other day or period is flagged.
                Assert.Equal(3, t.Rows.Cast(Of DataRow)().Sum(Function(r) Enumerable.Range(0, 7).Count(Function(d) CBool(r("Thu_" & d & "_checkphong")))))
                Assert.Empty(answer.Seen)
            End Using
        Finally
            DropXepLich(ids, tc, other)
        End Try
    End Sub

    ' Stretching the session (week 1 only) to week 2, where the other class holds its room and periods, is refused and the
    ' session keeps week 1, also in memory, where the next save would take it from; on a locked schedule an edit is undone.
    <Fact>
    Public Sub XepLichThuCongList_ARefusedWeekChangeLeavesTheSessionAsItWas()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' Shrinks the fixture's session to week 1 only.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = 1, Den_ngay = '2030-09-04' WHERE ID_lop_tc = " & tc(3))
        ' The other class on the same day (Thu 1) in week 2 only, in the same room and periods.
        Dim other = AddClassInTheRoom(ids, tc, 1, 2, 2, "2030-09-11", "2030-09-11")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim bll As New ESS.Bussines.ThoiKhoaBieu_OISP(tc(0), 1, 2, 1, False)
            Using answer As New TimetableGridTests.Modals(), frm = ShowXepLichList(ids, tc, bll)
                ' The business object's in-memory session, which the next save writes from; it is
                ' checked alongside the grid.
                Dim sk = bll.listSuKien.Single(Function(x) x.ID_lop_tc = tc(3))
                frm.grvSuKien.SetRowCellValue(0, "Den_tuan", 2)
                ' The refused stretch leaves Den_tuan, the week within the period and the grid
                ' cell all at 1.
                Assert.Equal("1 1 1", sk.Den_tuan & " " & sk.Den_tuan_trong_dot & " " & CStr(frm.grvSuKien.GetRowCellValue(0, "Den_tuan")))
                ' With the schedule locked, any edit is undone: So_tiet stays 3 in memory and in
                ' the grid.
                frm.Locked = True
                frm.grvSuKien.SetRowCellValue(0, "So_tiet", 4)
                Assert.Equal("3 3", sk.So_tiet & " " & CStr(frm.grvSuKien.GetRowCellValue(0, "So_tiet")))
                ' Two messages in all, one for the refused week and one for the locked edit.
                Assert.Equal(2, answer.Seen.Count)
            End Using
        Finally
            DropXepLich(ids, tc, other)
        End Try
    End Sub

    ' The manual list of screen 203 (frmXepLichThuCong_New_ListVALLALIN) on the credit class's period, weeks 1 to lastWeek,
    ' as its "Xếp theo danh sách" opens it.
    Private Shared Function OpenManualList(tc As Integer(), week1 As Integer, lastWeek As Integer) As frmXepLichThuCong_New_ListVALLALIN
        ' The business object is built with lastWeek as the period's last week, and week1 is the
        ' week the form opens on.
        Dim frm As New frmXepLichThuCong_New_ListVALLALIN(New ESS.Bussines.ThoiKhoaBieu_OISP(tc(0), 2030, 2030, 1, lastWeek, 1, False), Nothing, 0, week1)
        frm.Ky_dang_ky = tc(0) : frm.Hoc_ky = 1 : frm.Nam_hoc = "2030-2031" : frm.Tu_nam = 2030 : frm.Den_nam = 2030
        frm.Tuan_thu = 1 : frm.Tuan_bat_dau_ky = 1 : frm.Tuan_ket_thuc_ky = lastWeek : frm.Quyen = mdlCommon.CheckQuyen(70102)
        frm.Show()
        Return frm
    End Function

    ' Its Delete on a session's day unplaces it, and the class's periods are counted again from each placed session's own
    ' weeks and periods (here 3 periods over weeks 1-2).
    <Fact>
    Public Sub XepLichThuCongList_DeletingADayRecountsTheClassFromEachSessionsOwnWeeks()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' A second session of the class: stored day 3, Tiet 5, 2 periods, week 2 only. The grid
        ' shows it as "6-7", which is how the next test finds it.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay) VALUES (" & tc(3) & ", 3, 5, 2, 2, 2, 2030, 2030, '2030-09-10', '2030-09-16')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(), frm = OpenManualList(tc, ids(1), 2)
                Dim v = frm.grvSuKien
                ' The row is picked by its displayed periods "6-7", and the Delete key is sent to
                ' the day column.
                v.FocusedRowHandle = Enumerable.Range(0, v.DataRowCount).Single(Function(i) CStr(v.GetRowCellValue(i, "Tiet")) = "6-7")
                v.FocusedColumn = v.Columns("Thu")
                ' OnKeyDown is protected, so it is invoked by reflection on the grid control to
                ' deliver the Delete key.
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcSuKien, {New KeyEventArgs(Keys.Delete)})
                ' With the second session unplaced, each row of the class shows the first
                ' session's 3 periods times 2 weeks = 6, so the removed session's 2 periods no
                ' longer add to the total.
                Assert.Equal({6, 6}, Enumerable.Range(0, v.DataRowCount).Select(Function(i) CInt(v.GetRowCellValue(i, "So_tiet_da_xep"))))
            End Using
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' A holiday of the year (a Sunday of week 1) is read with its ID and name, and the list still shows the sessions.
    <Fact>
    Public Sub XepLichThuCongList_ListsTheSessionsOfAYearWithAHoliday()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' The holiday is a single day within week 1. It is removed by its name in Finally.
        Connect.Execute("INSERT INTO PLAN_NgayNghiLe (Ten_ngay_nghi_le, Tu_ngay, Den_ngay) VALUES (N'Nghỉ TKB', '2030-09-08', '2030-09-08')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(), frm = OpenManualList(tc, ids(1), 2)
                ' One row, the fixture's session, must still be listed.
                Assert.Equal(1, frm.grvSuKien.DataRowCount)
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_NgayNghiLe WHERE Ten_ngay_nghi_le = N'Nghỉ TKB'")
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    ' Its split ("Ngắt sự kiện này") at a week: the session keeps its weeks up to it and a new one takes the rest; the session's
    ' last week leaves nothing to split off and is refused.
    <Fact>
    Public Sub XepLichThuCongList_SplittingASessionAtItsLastWeekIsRefused()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' Adds week 3 to the plan's weeks, so that the session can run to week 3 and a split at
        ' week 2 has a week left to give.
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & ids(0) & ", 3, '2030-09-17', '2030-09-23')")
        ' The session now runs over weeks 1-3.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = 3, Den_ngay = '2030-09-23' WHERE ID_lop_tc = " & tc(3))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim week = "3"
            ' Answers every dialog: it types the current value of week into the first text box and
            ' clicks the first Yes or OK button. It returns True only when it found a button to
            ' click.
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim t = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                              If t IsNot Nothing Then t.Text = week
                                                              Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) "Yes,OK".Split(","c).Contains(x.Text.Replace("&", "")))
                                                              If b IsNot Nothing Then b.PerformClick()
                                                              Return b IsNot Nothing
                                                          End Function), frm = OpenManualList(tc, ids(1), 3)
                frm.grvSuKien.FocusedRowHandle = 0
                ' Splitting at week 3, the session's last week, is refused, so the class still has
                ' one session.
                frm.btnMnNgatSuKien.PerformClick()
                Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))))
                ' The lambda reads week each time a dialog appears, so changing it here makes the
                ' next split ask for week 2.
                week = "2"
                frm.btnMnNgatSuKien.PerformClick()
                Dim rows = Connect.SelectTable("SELECT Tu_tuan, Den_tuan FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY Tu_tuan").Rows.Cast(Of DataRow)()
                ' After the split at week 2, the session keeps weeks 1-2 and a new session takes
                ' week 3.
                Assert.Equal({"1-2", "3-3"}, rows.Select(Function(r) r(0) & "-" & r(1)))
            End Using
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Screen 203's "Xếp lịch theo phòng" (lorlaVia_XemVaXepThoiKhoaBieuTheoPhong) on the credit class's period, weeks 1 to
    ' lastWeek, as the button opens it, with its session focused.
    Friend Shared Function OpenTheoPhong(tc As Integer(), week1 As Integer, lastWeek As Integer) As lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
        ' Built like the other openers, but on ThoiKhoaBieu_SYVEREL.
        Dim frm As New lorlaVia_XemVaXepThoiKhoaBieuTheoPhong(New ESS.Bussines.ThoiKhoaBieu_SYVEREL(tc(0), 2030, 2030, 1, lastWeek, 1, False), Nothing, 0, week1)
        frm.Ky_dang_ky = tc(0) : frm.Hoc_ky = 1 : frm.Nam_hoc = "2030-2031" : frm.Tu_nam = 2030 : frm.Den_nam = 2030
        frm.Tuan_thu = 1 : frm.Tuan_bat_dau_ky = 1 : frm.Tuan_ket_thuc_ky = lastWeek : frm.Quyen = mdlCommon.CheckQuyen(70102)
        frm.Show()
        Dim v = frm.grvSuKien
        ' Setting -1 first makes the next assignment a real focus change even when the wanted row
        ' is already row 0.
        v.FocusedRowHandle = -1
        ' Focuses the fixture class's first row; First, not Single, since a class may have several
        ' rows.
        v.FocusedRowHandle = Enumerable.Range(0, v.DataRowCount).First(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = tc(3))
        Return frm
    End Function

    ' Its timetable of the room ticked, for weeks 1-2, shows the class's session, which starts after week 1 begins.
    <Fact>
    Public Sub XepLichTheoPhong_ShowsInTheRoomASessionStartingWithinTheWeeksChosen()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' Three period rows (Tiet 0-2) of shift 0, tagged with the Gio_bat_dau text 'TKB-P' so
        ' that Finally can delete exactly them.
        Connect.Execute("INSERT INTO dmGioHoc (Tiet, Ca, Gio_bat_dau) VALUES (0, 0, N'TKB-P'), (1, 0, N'TKB-P'), (2, 0, N'TKB-P')")
        CacheConnect.ClearCache() ' the room list is read with a cache
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(), frm = OpenTheoPhong(tc, ids(1), 2)
                ' Weeks 1-2 are chosen before the room is ticked and the data loaded.
                frm.luTu_tuan.EditValue = 1 : frm.luDen_tuan.EditValue = 2
                frm.ActiveControl = frm.luPID_phong
                Dim p = frm.luPID_phong.Properties.View
                ' Ticks the fixture's room in the room lookup's own view; Single fails if the room
                ' is missing or listed twice.
                p.SelectRow(Enumerable.Range(0, p.DataRowCount).Single(Function(i) CInt(p.GetRowCellValue(i, "ID_phong")) = tc(4)))
                frm.btnTaiDuLieu.PerformClick()
                ' The loaded table has one column per room ("Phong_<ID>_show"). The cell for
                ' stored day 1 and period 0 must hold the class name.
                Dim cell = CType(frm.grcTKB.DataSource, DataTable).Select("ThuID = 1 AND TietID = 0")(0)("Phong_" & tc(4) & "_show")
                Assert.Contains("TKB-TC.1", cell.ToString())
            End Using
        Finally
            Connect.Execute("DELETE FROM dmGioHoc WHERE Gio_bat_dau = N'TKB-P'")
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Its split at the session's last week leaves nothing to split off and is refused; at week 2 (the detail grid shown, hidden
    ' and shown again first) the session keeps weeks 1-2 and a new one takes week 3.
    <Fact>
    Public Sub XepLichTheoPhong_SplittingASessionAtItsLastWeekIsRefused()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & ids(0) & ", 3, '2030-09-17', '2030-09-23')")
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = 3, Den_ngay = '2030-09-23' WHERE ID_lop_tc = " & tc(3))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim week = "3"
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim t = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                              If t IsNot Nothing Then t.Text = week
                                                              Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) "Yes,OK".Split(","c).Contains(x.Text.Replace("&", "")))
                                                              If b IsNot Nothing Then b.PerformClick()
                                                              Return b IsNot Nothing
                                                          End Function), frm = OpenTheoPhong(tc, ids(1), 3)
                ' The first split is at week 3, the session's last week. It is refused and leaves
                ' one session.
                frm.btnMnNgatSuKien.PerformClick()
                Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))))
                week = "2"
                ' Shows the detail grid, hides it and shows it again before the second split, the
                ' order the split is expected to work after.
                frm.tgHienThiLuoiSuKienChiTiet.Checked = True : frm.tgHienThiLuoiSuKienChiTiet.Checked = False : frm.tgHienThiLuoiSuKienChiTiet.Checked = True
                frm.btnMnNgatSuKien.PerformClick()
                Dim rows = Connect.SelectTable("SELECT Tu_tuan, Den_tuan FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY Tu_tuan").Rows.Cast(Of DataRow)()
                ' Split at week 2: weeks 1-2 stay and a new session takes week 3.
                Assert.Equal({"1-2", "3-3"}, rows.Select(Function(r) r(0) & "-" & r(1)))
            End Using
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Its week or period-count edit refused for a clash (its lecturer teaches another class at that time in weeks 1-2)
    ' leaves the session in memory as it was, where the next save would take it from.
    <Fact>
    Public Sub XepLichTheoPhong_ARefusedWeekOrPeriodChangeLeavesTheSessionAsItWas()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = 1, Den_ngay = '2030-09-04' WHERE ID_lop_tc = " & tc(3))
        ' The other class on day 1, weeks 1-2, at the same periods as the fixture.
        Dim other = AddClassInTheRoom(ids, tc, 1, 1, 2, "2030-09-03", "2030-09-11")
        ' One GUID is generated and given to both sessions, so they share a lecturer, and both
        ' rooms are cleared.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = N'" & Guid.NewGuid().ToString() & "', ID_phong = NULL WHERE ID_lop_tc IN (" & tc(3) & ", " & other(1) & ")")
        ' Only the fixture's session gets its room back. The clash left between the two classes is
        ' therefore the shared lecturer, not the room.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & tc(4) & " WHERE ID_lop_tc = " & tc(3))
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(), frm = OpenTheoPhong(tc, ids(1), 2)
                Dim sk = frm.grvSuKien
                ' The form's in-memory session list, the one a later save would write from.
                Dim s = frm.mListSuKien.Single(Function(x) x.ID_lop_tc = tc(3))
                sk.SetRowCellValue(sk.FocusedRowHandle, "Den_tuan", 2)
                ' The stretch to week 2 is refused, and both week fields stay at 1.
                Assert.Equal("1 1", s.Den_tuan & " " & s.Den_tuan_trong_dot)
                sk.SetRowCellValue(sk.FocusedRowHandle, "So_tiet", 4)
                ' The 4-period edit is refused too, and So_tiet stays 3.
                Assert.Equal(3, s.So_tiet)
                ' One message per refused edit.
                Assert.Equal(2, answer.Seen.Count)
            End Using
        Finally
            DropXepLich(ids, tc, other)
        End Try
    End Sub

    ' Its Delete on a session's day unplaces it, and the class's periods are counted again from the class's own placed
    ' sessions (here 3 periods over weeks 1-2), not with those of another class of the period.
    <Fact>
    Public Sub XepLichTheoPhong_DeletingADayRecountsTheClassFromItsOwnSessions()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' The same extra 2-period week-2 session as in the manual list test, shown as "6-7".
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay) VALUES (" & tc(3) & ", 3, 5, 2, 2, 2, 2030, 2030, '2030-09-10', '2030-09-16')")
        ' Another class on day 3 over weeks 1-2, 3 periods, in the fixture's room. It must not be
        ' added into this class's count.
        Dim other = AddClassInTheRoom(ids, tc, 3, 1, 2, "2030-09-05", "2030-09-12")
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(), frm = OpenTheoPhong(tc, ids(1), 2)
                Dim v = frm.grvSuKien
                v.FocusedRowHandle = Enumerable.Range(0, v.DataRowCount).Single(Function(i) CStr(v.GetRowCellValue(i, "Tiet")) = "6-7")
                v.FocusedColumn = v.Columns("Thu")
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcSuKien, {New KeyEventArgs(Keys.Delete)})
                ' Only this class's rows are checked. Each shows 3 periods times 2 weeks = 6,
                ' without the other class's 3 periods times 2 weeks.
                Assert.Equal({6, 6}, Enumerable.Range(0, v.DataRowCount).Where(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = tc(3)).Select(Function(i) CInt(v.GetRowCellValue(i, "So_tiet_da_xep"))))
            End Using
        Finally
            DropXepLich(ids, tc, other)
        End Try
    End Sub

    ' "Kiểm tra lịch trống" of a session (lorlaVia_KiemTraLichTrongTheoLopTinChi, from the session list of screen 203) with the
    ' lecturer's timetable added: the lecturer's session of another class in weeks 20-22 leaves its cells free in weeks 1-5, as
    ' does a class the student cancelled; a 2-period slot is refused where its second period is busy, taken in the last period,
    ' and refused there a second time (on its "#").
    <Fact>
    Public Sub KiemTraLichTrong_TheLecturersSessionOutsideTheWeeksChosenLeavesItsCellsFree()
        ' The year is taken from today rather than fixed, and the school-year label is built from
        ' it.
        Dim year = Date.Today.Year + 4
        Dim namHoc = year & "-" & (year + 1)
        Const gv = "00000000-0000-0000-0000-0000000000f1"
        ' A term-2 period with only its term, year and Dot; no weeks or dates are stored for it.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 1)")
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'KTL-M', N'Môn lịch trống')")
        Dim mtc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon) VALUES (" & ky & ", " & mon & ")")
        Dim tc1 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & mtc & ", N'KTL-01')")
        Dim tc2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & mtc & ", N'KTL-02')")
        ' KTL-01's session: day 4, Tiet 6, 2 periods, weeks 1-5, lecturer gv. KTL-02 has gv on day
        ' 2 from Tiet 0 for weeks 20-22, and a lecturer-less day 0, Tiet 3 session over weeks 1-5.
        ' The student is registered in both classes but cancelled KTL-02 (Huy_dang_ky 1).
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky) VALUES (N'KTL-SV', " & tc1 & ", 0)" & vbCrLf &
                        "INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, ID_cb) VALUES (" & tc1 & ", 4, 6, 2, 1, 5, N'" & gv & "'), (" & tc2 & ", 2, 0, 3, 20, 22, N'" & gv & "'), (" & tc2 & ", 0, 3, 1, 1, 5, NULL)" & vbCrLf &
                        "INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky) VALUES (N'KTL-SV', " & tc2 & ", 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The session being checked: class KTL-01 with lecturer gv over weeks 1-5 and 2
            ' periods, not yet stored.
            Dim sk As New ESS.Bussines.Su_kienModel With {.ID_lop_tc = tc1, .ID_cb = gv, .Tu_tuan = 1, .Den_tuan = 5, .Ten_lop_tc = "KTL-01", .So_tiet = 2}
            Using answer As New TimetableGridTests.Modals(), frm As New lorlaVia_KiemTraLichTrongTheoLopTinChi(sk, 2, namHoc)
                frm.Show()
                ' Adds the lecturer's timetable to the free/busy check before loading.
                frm.chkChieuGiaoVien.Checked = True
                frm.btnTai.PerformClick()
                Dim grid = CType(frm.grcDanhSach.DataSource, DataTable)
                ' Row 6 of day 4 is busy (KTL-01 in weeks 1-5). Row 0 of day 2 is free, as weeks
                ' 20-22 fall outside 1-5. Row 3 of day 0 is free, as the student cancelled KTL-02.
                Assert.Equal({True, False, False}, {CBool(grid.Rows(6)("T_4_show")), CBool(grid.Rows(0)("T_2_show")), CBool(grid.Rows(3)("T_0_show"))})
                For Each thu In {4, 5, 5}
                    ' The first pass tries day 4 at row 5: a 2-period slot there needs row 6,
                    ' which is busy, so it is refused. The next two passes both try day 5 at row
                    ' 16, the last period.
                    frm.grvDanhSach.FocusedRowHandle = If(thu = 4, 5, 16) : frm.grvDanhSach.FocusedColumn = frm.grvDanhSach.Columns("T_" & thu)
                    frm.btmThemSuKien.PerformClick()
                Next
                ' Only one slot was added, day 5 at period 16. The second try at the same slot is
                ' refused.
                Assert.Equal({"5 16"}, frm.ListSkAdd.Select(Function(x) x.Thu & " " & x.Tiet))
            End Using
        Finally
            ' One batch deletes sessions and registrations, then the classes, the subject of the
            ' period, the subject and the period.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (" & tc1 & ", " & tc2 & ")" & vbCrLf & "DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc IN (" & tc1 & ", " & tc2 & ")" & vbCrLf &
                            "DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & mtc & vbCrLf & "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & mtc & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon = " & mon & vbCrLf & "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    ' The manual timetable of screen 203 for the other schools (lorlaVia_XepThoiKhoaBieuThuCong) on the credit class's period,
    ' weeks 1 to lastWeek, as its "Xếp theo danh sách" opens it.
    Private Shared Function OpenThuCong(tc As Integer(), week1 As Integer, lastWeek As Integer) As lorlaVia_XepThoiKhoaBieuThuCong
        ' The trailing zeros and empty string are passed as shown in every use here.
        Dim frm As New lorlaVia_XepThoiKhoaBieuThuCong(New ESS.Bussines.ThoiKhoaBieu_OISP(tc(0), 2030, 2030, 1, lastWeek, 1, False), Nothing, 0, week1, 0, 0, 0, 0, "")
        frm.Ky_dang_ky = tc(0) : frm.Hoc_ky = 1 : frm.Nam_hoc = "2030-2031" : frm.Tu_nam = 2030 : frm.Den_nam = 2030
        frm.Tuan_thu = 1 : frm.Tuan_bat_dau_ky = 1 : frm.Tuan_ket_thuc_ky = lastWeek : frm.Quyen = mdlCommon.CheckQuyen(70102)
        frm.Show()
        Return frm
    End Function

    ' A start week typed that the week plan lacks is refused and put back, and the class's placed periods are counted
    ' again; a session on the first day (Thứ 2, day 0) counts (here 3 periods over weeks 1-2).
    <Fact>
    Public Sub XepThoiKhoaBieuThuCong_ARefusedWeekRecountsTheClassWithItsSessionOnTheFirstDay()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' Moves the session to stored day 0, the first day.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Thu = 0 WHERE ID_lop_tc = " & tc(3))
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(), frm = OpenThuCong(tc, ids(1), 2)
                Dim v = frm.grvSuKien
                v.FocusedRowHandle = 0
                ' Week 9 is not in the plan's weeks, so the edit is refused.
                v.SetRowCellValue(0, "Tu_tuan", 9)
                Assert.Single(answer.Seen)
                ' The start week goes back to 1, and the placed count is 3 periods times 2 weeks =
                ' 6, the day-0 session included.
                Assert.Equal({"1", "6"}, {CStr(v.GetRowCellValue(0, "Tu_tuan")), CStr(v.GetRowCellValue(0, "So_tiet_da_xep"))})
            End Using
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Its "Sao chép" opens the event copy dialog, whose source and target class lists hold the period's credit classes only,
    ' not those of another period (here TKB-TC.K2).
    <Fact>
    Public Sub XepThoiKhoaBieuThuCong_TheCopyDialogListsOnlyThePeriodsClasses()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' A term-2 period of the same year that reuses the fixture's subject; its class TKB-TC.K2
        ' must not appear in the copy dialog.
        Dim ky2 = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan) VALUES (2, N'2030-2031', 1, 1, 2)")
        Dim mtc2 = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, Ky_hieu_lop_tc) VALUES (" & ky2 & ", " & tc(1) & ", N'TKB-TC')")
        Dim ltc2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & mtc2 & ", N'TKB-TC.K2', N'" & ids(4) & "', 1, 0, 0, 0)")
        Dim listed As New List(Of String)
        Try
            Assert.True(Program.SignIn("admin"))
            ' The lambda only reads the copy dialog's source and target lookups and records their
            ' class names. Returning False tells Modals that no button was clicked.
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim c = TryCast(f, lorlaVia_SaoChepSuKienLopTinChi)
                                                              If c IsNot Nothing Then
                                                                  For Each lu In {c.luLopGoc, c.luLopDich}
                                                                      listed.Add(String.Join(",", CType(lu.Properties.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Ten_lop_hp")))))
                                                                  Next
                                                              End If
                                                              Return False
                                                          End Function), frm = OpenThuCong(tc, ids(1), 2)
                ' Opens the copy dialog, which the lambda above inspects.
                frm.mnSaoChep.PerformClick()
            End Using
            ' Both lists hold only TKB-TC.1: first the source list, then the target list.
            Assert.Equal({"TKB-TC.1", "TKB-TC.1"}, listed)
        Finally
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc2)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & mtc2)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky2)
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' With "lọc hiển thị lịch của lớp tín chỉ - theo giai đoạn của sự kiện" on, the class's timetable shows its own sessions of
    ' the chosen session's period, not those of another class of that period (here TKB-TC.2 on Thứ 2, periods 6-7). The
    ' timetable has every day to Chủ nhật, and a split declined at TKB-TC.2's clash is not stored.
    <Fact>
    Public Sub XepThoiKhoaBieuThuCong_TheClassPeriodFilterShowsOnlyTheClasssOwnSessions()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' Moves the fixture's session to stored day 0, the day TKB-TC.2 is placed on below.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Thu = 0 WHERE ID_lop_tc = " & tc(3))
        ' A second class of the same subject of the period.
        Dim other = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & tc(2) & ", N'TKB-TC.2', N'" & ids(4) & "', 2, 0, 0, 0) SELECT @@IDENTITY"))
        ' Its session runs from Tiet 5 for 2 periods, weeks 1-2, on day 0, in no room.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay) VALUES (" & other & ", 0, 5, 2, 1, 2, 2030, 2030, '2030-09-04', '2030-09-11')")
        ' the periods of the day (0-4 morning, 5-6 afternoon), the grid's rows
        Dim gio = CInt(Connect.ExecuteScalar("INSERT INTO dmGioHoc (Ca, Tiet, Gio_bat_dau, Gio_ket_thuc) VALUES (0, 0, N'07:00', N'07:50') SELECT @@IDENTITY"))
        For t = 1 To 6
            ' Periods 1-4 fall in shift 0 and 5-6 in shift 1 (t \ 5); for example, t = 5 gives
            ' shift 1 and hours 12:00-12:50.
            Connect.Execute("INSERT INTO dmGioHoc (Ca, Tiet, Gio_bat_dau, Gio_ket_thuc) VALUES (" & (t \ 5) & ", " & t & ", N'" & (7 + t) & ":00', N'" & (7 + t) & ":50')")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            ' Clicks No on any dialog that has one, and returns True only when it did.
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = "No")
                                                              If b IsNot Nothing Then b.PerformClick()
                                                              Return b IsNot Nothing
                                                          End Function), frm = OpenThuCong(tc, ids(1), 2)
                Dim v = frm.grvSuKien
                ' Focuses the fixture class's session, the one whose class and period the
                ' timetable is filtered by.
                v.FocusedRowHandle = Enumerable.Range(0, v.DataRowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = tc(3))
                ' Returns the given column of the timetable row whose Tiet text equals the given
                ' label.
                Dim cell = Function(tiet As String, col As String) CStr(CType(frm.grcTKB.DataSource, DataTable).Select("Tiet = '" & tiet & "'")(0)(col))
                frm.chkCheckDieuKienPhamVi.Checked = True
                frm.tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Checked = True
                Try
                    ' Row "1" shows the class's own session as "#0". Row "6", where only TKB-TC.2
                    ' sits, is empty.
                    Assert.Equal({"#0", ""}, {cell("1", "Thu_0_show"), cell("6", "Thu_0_show")})
                    ' with "Kiểm tra phạm vi" ticked, the shared class clashes at TKB-TC.2's periods only, not at period 4 nor on Chủ nhật
                    Assert.Equal({"True", "False", "False"}, {cell("6", "Thu_0_checkphamvi"), cell("4", "Thu_0_checkphamvi"), cell("6", "Thu_6_checkphamvi")})
                Finally
                    ' The filter is switched off in a Finally block, so it is off even when an
                    ' assertion above fails.
                    frm.tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Checked = False
                End Try
                ' a one-period split dropped on TKB-TC.2's slot, declined at the class clash, leaves the session whole
                frm.chkCheckDieuKienPhamVi.Checked = False
                ' Splits off one period on the next drop.
                frm.spEditSoTietTach.Value = 1
                ' The timetable control hosts a DataGridView, which gives the screen position of
                ' the target cell.
                Dim host = frm.grcTKB.Controls.OfType(Of DataGridView)().First()
                ' The cell in the Thu_0_show column at grid row 5, the slot TKB-TC.2 occupies.
                Dim box = host.GetCellDisplayRectangle(host.Columns(frm.grvTKB.Columns("Thu_0_show").Name).Index, 5, False)
                ' Converts a point 2 pixels inside the cell to screen coordinates, which is what
                ' DragEventArgs carries.
                Dim pt = host.PointToScreen(New Point(box.X + 2, box.Y + 2))
                ' OnDragDrop is protected and is invoked by reflection. The focused session's row
                ' is dropped with a Move effect.
                GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcTKB,
                    {New DragEventArgs(New DataObject(v.GetFocusedDataRow()), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move)})
                ' The clash dialog is answered No, so the class still has a single 3-period
                ' session and no 1-period part.
                Assert.Equal("3", CStr(Connect.ExecuteScalar("SELECT STRING_AGG(CAST(So_tiet AS VARCHAR), ',') FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))))
            End Using
        Finally
            ' Deletes the period rows from the first inserted ID upward, then TKB-TC.2's session
            ' and class, before the fixture.
            Connect.Execute("DELETE FROM dmGioHoc WHERE ID >= " & gio)
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & other)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & other)
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Its split ("Ngắt sự kiện này") at a week: the session's last week leaves nothing to split off and is refused; an
    ' earlier week gives a new session with the rest, numbered after the class's sessions (here two, so #3).
    <Fact>
    Public Sub XepThoiKhoaBieuThuCong_SplittingASessionAtItsLastWeekIsRefused_AndTheNewPartFollowsTheClasssSessions()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' Adds week 3 to the plan's weeks so that the session can span weeks 1-3.
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & ids(0) & ", 3, '2030-09-17', '2030-09-23')")
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = 3, Den_ngay = '2030-09-23' WHERE ID_lop_tc = " & tc(3))
        ' A second session of the class: day 3, Tiet 5, 2 periods, week 1 only. The class then has
        ' two sessions before any split.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay) VALUES (" & tc(3) & ", 3, 5, 2, 1, 1, 2030, 2030, '2030-09-03', '2030-09-09')")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim week = "3"
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim t = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                              If t IsNot Nothing Then t.Text = week
                                                              Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) "Yes,OK".Split(","c).Contains(x.Text.Replace("&", "")))
                                                              If b IsNot Nothing Then b.PerformClick()
                                                              Return b IsNot Nothing
                                                          End Function), frm = OpenThuCong(tc, ids(1), 3)
                Dim v = frm.grvSuKien
                ' Focuses the session displayed as "1-3", the fixture's session.
                v.FocusedRowHandle = Enumerable.Range(0, v.DataRowCount).Single(Function(i) CStr(v.GetRowCellValue(i, "Tiet")) = "1-3")
                frm.btnMnNgatSuKien.PerformClick()
                ' The refused split at week 3 leaves the two sessions.
                Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))))
                week = "2"
                frm.btnMnNgatSuKien.PerformClick()
                ' Only the Tiet 0 sessions are read: the fixture's session and the part split off
                ' from it.
                Dim rows = Connect.SelectTable("SELECT Tu_tuan, Den_tuan FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " AND Tiet = 0 ORDER BY Tu_tuan").Rows.Cast(Of DataRow)()
                Assert.Equal({"1-2", "3-3"}, rows.Select(Function(r) r(0) & "-" & r(1)))
                v = frm.grvSuKien
                ' The new part of weeks 3 on displays as "#3", numbered after the class's two
                ' existing sessions.
                Assert.Equal("#3", CStr(v.GetRowCellValue(Enumerable.Range(0, v.DataRowCount).Single(Function(i) CStr(v.GetRowCellValue(i, "Tiet")) = "1-3" AndAlso CInt(v.GetRowCellValue(i, "Tu_tuan")) = 3), "Buoi_hoc")))
            End Using
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Delete on a session's day cell ("Thứ") clears its day, in the grid as in the database (here Thứ 3, day 1, to none), and
    ' the undo ("Hoàn tác") puts it back.
    <Fact>
    Public Sub XepThoiKhoaBieuThuCong_DeleteOnTheDayCellClearsTheSessionsDay()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' The protected OnKeyDown, taken once here and invoked on the grid control below.
        Dim keyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(), frm = OpenThuCong(tc, ids(1), 2)
                Dim v = frm.grvSuKien
                v.FocusedRowHandle = 0
                v.FocusedColumn = v.Columns("Thu")
                ' Stored day 1 is shown as "3".
                Assert.Equal("3", CStr(v.GetRowCellValue(0, "Thu")))
                keyDown.Invoke(frm.grcSuKien, {New KeyEventArgs(Keys.Delete)})
                Assert.Equal("", CStr(v.GetRowCellValue(0, "Thu")))
                ' Before any save, the stored Thu is -1, the value used for a session with no day.
                Assert.Equal(-1, CInt(Connect.ExecuteScalar("SELECT Thu FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))))
                frm.btn_Undo.PerformClick()
                ' Undo puts "3" back in the grid.
                Assert.Equal("3", CStr(v.GetRowCellValue(0, "Thu")))
            End Using
            ' After the form closes, the stored day is 1 again.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT Thu FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))))
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Screen 203's "Xếp lịch theo phạm vi" (lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi) on the credit class's period, weeks 1
    ' to lastWeek, as the button opens it.
    Private Shared Function OpenPhamVi(tc As Integer(), week1 As Integer, lastWeek As Integer) As lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
        Dim frm As New lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi(New ESS.Bussines.ThoiKhoaBieu_OISP(tc(0), 2030, 2030, 1, lastWeek, 1, False), Nothing, 0, week1)
        frm.Ky_dang_ky = tc(0) : frm.Hoc_ky = 1 : frm.Nam_hoc = "2030-2031" : frm.Tu_nam = 2030 : frm.Den_nam = 2030
        frm.Tuan_thu = 1 : frm.Tuan_bat_dau_ky = 1 : frm.Tuan_ket_thuc_ky = lastWeek : frm.Quyen = mdlCommon.CheckQuyen(70102)
        frm.Show()
        ' Clearing the focus and then focusing row 0 makes the second assignment a real focus
        ' change even when row 0 was already focused.
        frm.grvSuKien.FocusedRowHandle = -1
        frm.grvSuKien.FocusedRowHandle = 0
        Return frm
    End Function

    ' Its split at the session's last week leaves nothing to split off and is refused; at week 2 (the detail grid shown, hidden
    ' and shown again first) the session keeps weeks 1-2 and a new one takes week 3.
    <Fact>
    Public Sub XepLichTheoPhamVi_SplittingASessionAtItsLastWeekIsRefused()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & ids(0) & ", 3, '2030-09-17', '2030-09-23')")
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = 3, Den_ngay = '2030-09-23' WHERE ID_lop_tc = " & tc(3))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim week = "3"
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim t = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                              If t IsNot Nothing Then t.Text = week
                                                              Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) "Yes,OK".Split(","c).Contains(x.Text.Replace("&", "")))
                                                              If b IsNot Nothing Then b.PerformClick()
                                                              Return b IsNot Nothing
                                                          End Function), frm = OpenPhamVi(tc, ids(1), 3)
                ' The split at week 3, the session's last week, is refused, and one session is
                ' left.
                frm.btnMnNgatSuKien.PerformClick()
                Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))))
                week = "2"
                ' The detail grid is shown, hidden and shown again before the second split at week
                ' 2.
                frm.tgHienThiLuoiSuKienChiTiet.Checked = True : frm.tgHienThiLuoiSuKienChiTiet.Checked = False : frm.tgHienThiLuoiSuKienChiTiet.Checked = True
                frm.btnMnNgatSuKien.PerformClick()
                Dim rows = Connect.SelectTable("SELECT Tu_tuan, Den_tuan FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY Tu_tuan").Rows.Cast(Of DataRow)()
                ' The session keeps weeks 1-2 and a new session takes week 3.
                Assert.Equal({"1-2", "3-3"}, rows.Select(Function(r) r(0) & "-" & r(1)))
            End Using
        Finally
            DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Its week or period-count edit refused for a clash (stretching week 1 to week 2, where its lecturer teaches another
    ' class at that time; 4 periods on week 1, whose Tuesday is a school holiday) leaves the session in memory as it was,
    ' where the next save would take it from; a period edit declined at the holiday warning leaves the grid's period as it
    ' was, where the next day edit takes it from.
    <Fact>
    Public Sub XepLichTheoPhamVi_ARefusedWeekOrPeriodChangeLeavesTheSessionAsItWas()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = MakeCreditClass(ids)
        ' The fixture's session is cut to week 1, and a holiday is added on its stored day 1 in
        ' week 1.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = 1, Den_ngay = '2030-09-04' WHERE ID_lop_tc = " & tc(3))
        Connect.Execute("INSERT INTO PLAN_NgayNghiLe (Ten_ngay_nghi_le, Tu_ngay, Den_ngay) VALUES (N'Nghỉ TKB', '2030-09-03', '2030-09-03')")
        ' The other class on day 1, week 2 only.
        Dim other = AddClassInTheRoom(ids, tc, 1, 2, 2, "2030-09-11", "2030-09-11")
        ' Both sessions get the same new lecturer and no room. The fixture's room is restored
        ' next, so the week-2 clash is the shared lecturer.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = N'" & Guid.NewGuid().ToString() & "', ID_phong = NULL WHERE ID_lop_tc IN (" & tc(3) & ", " & other(1) & ")")
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & tc(4) & " WHERE ID_lop_tc = " & tc(3))
        Try
            Assert.True(Program.SignIn("admin"))
            ' Clicks No on any dialog, which declines the holiday warning; returns True only when
            ' a No button was found.
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = "No")
                                                              If b IsNot Nothing Then b.PerformClick()
                                                              Return b IsNot Nothing
                                                          End Function), frm = OpenPhamVi(tc, ids(1), 2)
                Dim sk = frm.grvSuKien
                Dim s = frm.mListSuKien.Single(Function(x) x.ID_lop_tc = tc(3))
                sk.SetRowCellValue(sk.FocusedRowHandle, "Den_tuan", 2)
                ' The stretch to week 2 clashes with the shared lecturer and is refused, so both
                ' week fields stay at 1.
                Assert.Equal("1 1", s.Den_tuan & " " & s.Den_tuan_trong_dot)
                sk.SetRowCellValue(sk.FocusedRowHandle, "So_tiet", 4)
                ' The 4-period edit on week 1 is refused, and So_tiet stays 3.
                Assert.Equal(3, s.So_tiet)
                ' One message for each of the two refused edits.
                Assert.Equal(2, answer.Seen.Count)
                ' The period edit is declined at the holiday warning.
                sk.SetRowCellValue(sk.FocusedRowHandle, "Tiet", "2-4")
                ' The displayed periods stay "1-3", the value the next day edit starts from.
                Assert.Equal("1-3", CStr(sk.GetRowCellValue(sk.FocusedRowHandle, "Tiet")))
            End Using
        Finally
            ' The holiday is removed by its name before the classes and the plan are dropped.
            Connect.Execute("DELETE FROM PLAN_NgayNghiLe WHERE Ten_ngay_nghi_le = N'Nghỉ TKB'")
            DropXepLich(ids, tc, other)
        End Try
    End Sub
End Class
