' Drives the scheduling, exam, week-plan, class-picking and lecturer-scope screens end to end
' against the database. Each test inserts its own rows, signs in as admin, opens a screen, presses
' grid cells and buttons, and then checks the tables by SQL. Small helpers get new identity values
' (NewId), find a grid row by value (RowOf), and build or drop shared fixtures: a term with credit
' classes, an exam period, three students or a six-week year plan. Dialogs opened from a screen
' are handled through DirectoryScreenTests.Steps or TimetableGridTests.Modals. Each test deletes
' its rows in a Finally block, child tables before parents, so cleanup runs even when an assertion
' fails.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Buttons of the lorlaVia A-J screens opened from a caller: each job pressed once.
<Collection("Program")>
Public Class ScreenAuditTests
    ''' <summary>
    ''' Set four years past today's year, so the school year the tests insert lies ahead of the
    ''' current one. Nam_hoc strings are built as Year &amp; "-" &amp; (Year + 1), so a Year of Y
    ''' gives "Y-(Y+1)".
    ''' </summary>
    Private Shared ReadOnly Year As Integer = Date.Today.Year + 4

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>
    ''' Returns the first handle from 0 to RowCount - 1 whose cell in field equals value. The test
    ''' is Object.Equals on boxed values, so value must have the cell's own type: an Integer never
    ''' matches a Long cell. When no row matches, First throws InvalidOperationException and the
    ''' test fails there.
    ''' </summary>
    Private Shared Function RowOf(view As DevExpress.XtraGrid.Views.Grid.GridView, field As String, value As Object) As Integer
        Return Enumerable.Range(0, view.RowCount).First(Function(h) Equals(view.GetRowCellValue(h, field), value))
    End Function

    ' The term's scheduling rounds (tab "Tạo đợt xếp" of lorlaVia_BangTheoDoiThamSoThoiKhoaBieu).
    Private Shared Function OpenRounds(ky As Integer) As lorlaVia_DotXepTheoKy
        Dim frm As New lorlaVia_DotXepTheoKy()
        ' The form is shown before any selection is set, so its Load has already run. The term
        ' filter is then set to Hoc_ky 2 of Year, which matches the PLAN_HocKyDangKy_TC rows the
        ' callers insert, and luDot is set last to the given Ky_dang_ky.
        frm.Show()
        frm.cmbHoc_ky.SelectedValue = 2
        frm.cmbNam_hoc.SelectedValue = Year
        frm.luDot.EditValue = ky
        Return frm
    End Function

    <Fact>
    Public Sub DotXepTheoKy_AddsEditsAndDeletesASchedulingRound()
        ' Builds a school year of its own with one term (Hoc_ky 2, Dot 1); kh and ky keep the new
        ' ids for the cleanup in Finally.
        Dim namHoc = Year & "-" & (Year + 1)
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 1)")
        ' Reads the term's rounds as "TT:Mo_ta" pairs joined by ";" in TT order, so "" means the
        ' term has none. It is a lambda so that each assertion sees the table as it stands at that
        ' moment.
        Dim rounds = Function() String.Join(";", Connect.SelectTable("SELECT TT, Mo_ta FROM ML_XepTKB_Lan WHERE Ky_dang_ky = " & ky & " ORDER BY TT").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = OpenRounds(ky)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = 0
                ' Pressing the add cell of the rounds grid opens lorlaVia_DotXep, whose handler
                ' types a description and saves; "OK" is the answer passed for this step. The new
                ' round gets TT 1, as the next assertion expects.
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn4), "OK",
                    Sub(d As lorlaVia_DotXep)
                        d.txtMo_ta.Text = "Xếp đợt một"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Equal("1:Xếp đợt một", rounds())
                ' The row is looked up by Mo_ta, so the edit lands on the new round whatever order
                ' the grid shows after the save.
                view.FocusedRowHandle = RowOf(view, "Mo_ta", "Xếp đợt một")
                ' The edit cell opens the same dialog. Typing 3 into txtTen_dot changes the
                ' round's TT from 1 to 3 while its description stays, so the table then reads
                ' "3:Xếp đợt một".
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn5), "OK",
                    Sub(d As lorlaVia_DotXep)
                        d.txtTen_dot.Text = "3"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Equal("3:Xếp đợt một", rounds())
                view.FocusedRowHandle = RowOf(view, "Mo_ta", "Xếp đợt một")
                ' The delete cell is confirmed with "Yes". Afterwards the term has no rounds, and
                ' row 0 of the grid holds an ID_xep_tkb of 0 rather than a real round.
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn6), "Yes")
                Assert.Equal("", rounds())
                Assert.Equal(0, view.GetRowCellValue(0, "ID_xep_tkb"))
                ' a round made elsewhere shows once the list is reloaded
                Connect.Execute("INSERT INTO ML_XepTKB_Lan (Ky_dang_ky, TT, Mo_ta, ID_cb_tao) VALUES (" & ky & ", 2, N'Đợt khác', N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
                ' The round inserted above does not go through the screen, so the grid picks it up
                ' only after btnTaiDuLieu. As the term's single round, it lands on row 0.
                frm.btnTaiDuLieu.PerformClick()
                Assert.Equal("Đợt khác", view.GetRowCellValue(0, "Mo_ta"))
            End Using
        Finally
            ' Deletes the rounds before the term, and the term before the year plan, child rows
            ' first.
            Connect.Execute("DELETE FROM ML_XepTKB_Lan WHERE Ky_dang_ky = " & ky & vbCrLf & "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub
    <Fact>
    Public Sub DotXepTheoKy_AssignsCreditClassesToARound_WithTheirEvents_AndRemovesOne()
        Dim namHoc = Year & "-" & (Year + 1)
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 1)")
        ' Inserts a subject with the fixed ID_mon 990201, which the Finally block deletes by the
        ' same value. The subject is offered for term ky with 3 credits.
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990201, N'XL-M', N'Môn xếp lịch')")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (990201, " & ky & ", 3)")
        ' Creates two credit classes of that subject: XL-01 with ID_lops "5" and XL-02 with "6".
        ' tc(0) and tc(1) hold their ids.
        Dim tc = {NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops) VALUES (" & montc & ", N'XL-01', N'5')"),
                  NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops) VALUES (" & montc & ", N'XL-02', N'6')")}
        ' Only XL-01 gets a timetable event (Thu 2, Tiet 1, So_tiet 3, 1 September to 18 December
        ' of Year), so the copied-event checks below can tell the two classes apart.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & tc(0) & ", 2, 1, 3, '" & Year & "-09-01', '" & Year & "-12-18')")
        ' Lists the classes linked to a scheduling round as "ID_lop_tc:ID_lops" in id order. The
        ' expected string below puts tc(0), the earlier insert, first.
        Dim linked = Function() String.Join(";", Connect.SelectTable("SELECT ID_lop_tc, ID_lops FROM ML_XepTKB_LopTinChi WHERE ID_lop_tc IN (" & tc(0) & ", " & tc(1) & ") ORDER BY ID_lop_tc").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
        ' Returns the scheduling events held for either class, read fresh on each call.
        Dim events = Function() Connect.SelectTable("SELECT Thu, Tiet, So_tiet, isDa_xep_lich FROM ML_XepTKB_SuKien WHERE ID_lop_tc IN (" & tc(0) & ", " & tc(1) & ")")
        ' Sign-in comes first so that the round's ID_cb_tao is the id read from mdlCommon.gobjUser
        ' after Program.SignIn("admin").
        Assert.True(Program.SignIn("admin"))
        Dim dot = NewId("INSERT INTO ML_XepTKB_Lan (Ky_dang_ky, TT, Mo_ta, ID_cb_tao) VALUES (" & ky & ", 1, N'Đợt gán lớp', N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
        ' Ticks the row with the given Ten_lop_hp by writing True to its Chon cell; RowOf throws
        ' if the name is not listed.
        Dim tick = Sub(view As DevExpress.XtraGrid.Views.Grid.GridView, name As String) view.SetRowCellValue(RowOf(view, "Ten_lop_hp", name), "Chon", True)
        Try
            Using frm = OpenRounds(ky)
                frm.grvDanhSach.FocusedRowHandle = RowOf(frm.grvDanhSach, "ID_xep_tkb", dot)
                ' Presses the assign cell of the focused round, answered "Yes", which opens
                ' lorlaVia_ChonLopTinChiXepLich. Every check of this test runs inside its handler
                ' while that dialog is open.
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn7), "Yes",
                    Sub(d As lorlaVia_ChonLopTinChiXepLich)
                        tick(d.grvDanhSachChon, "XL-01")
                        tick(d.grvDanhSachChon, "XL-02")
                        ' btnThem links both ticked classes to the round, copying each class's
                        ' ID_lops, and lists them in grvDanhSach.
                        d.btnThem.PerformClick()
                        Assert.Equal(tc(0) & ":5;" & tc(1) & ":6", linked())
                        ' OfType(Of String) drops cells that are not strings, such as DBNull, so
                        ' only real class names are joined.
                        Assert.Equal("XL-01 XL-02", String.Join(" ", Enumerable.Range(0, d.grvDanhSach.RowCount).Select(Function(h) d.grvDanhSach.GetRowCellValue(h, "Ten_lop_hp")).OfType(Of String)()))
                        Dim ev = events()
                        ' Expects one event only, because XL-02 has none. It carries XL-01's Thu
                        ' 2, Tiet 1, So_tiet 3 and is flagged isDa_xep_lich.
                        Assert.Equal(1, ev.Rows.Count)
                        Assert.Equal({2, 1, 3}, {CInt(ev.Rows(0)(0)), CInt(ev.Rows(0)(1)), CInt(ev.Rows(0)(2))})
                        Assert.True(CBool(ev.Rows(0)(3)))
                        tick(d.grvDanhSach, "XL-01")
                        ' Removing the ticked XL-01 from the round also removes its copied event,
                        ' leaving no events, and XL-01 is offered again in grvDanhSachChon.
                        d.btnXoa.PerformClick()
                        Assert.Equal(tc(1) & ":6", linked())
                        Assert.Equal(0, events().Rows.Count)
                        Assert.Equal("XL-01", d.grvDanhSachChon.GetRowCellValue(RowOf(d.grvDanhSachChon, "ID_lop_tc", tc(0)), "Ten_lop_hp"))
                    End Sub)
            End Using
        Finally
            ' Cleanup runs from the round's events and links down to the year plan, each table
            ' before the rows it refers to.
            Connect.Execute("DELETE FROM ML_XepTKB_SuKien WHERE ID_xep_tkb = " & dot & vbCrLf & "DELETE FROM ML_XepTKB_LopTinChi WHERE ID_xep_tkb = " & dot & vbCrLf &
                            "DELETE FROM ML_XepTKB_Lan WHERE ID_xep_tkb = " & dot & vbCrLf & "DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(0) & vbCrLf &
                            "DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf & "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon = 990201" & vbCrLf & "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub

    <Fact>
    Public Sub DotXepTheoKy_GivesTheTickedLecturersAccessToARound()
        Dim namHoc = Year & "-" & (Year + 1)
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 1)")
        ' Inserts two lecturers with fixed ids and the codes PX-1 and PX-2; cleanup removes them
        ' by the Ma_cb prefix.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'00000000-0000-0000-0000-0000000000e1', N'PX-1', N'Phân xếp 1'), (N'00000000-0000-0000-0000-0000000000e2', N'PX-2', N'Phân xếp 2')")
        Assert.True(Program.SignIn("admin"))
        Dim dot = NewId("INSERT INTO ML_XepTKB_Lan (Ky_dang_ky, TT, Mo_ta, ID_cb_tao) VALUES (" & ky & ", 1, N'Đợt phân quyền', N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
        Dim tick = Sub(view As DevExpress.XtraGrid.Views.Grid.GridView, ma As String) view.SetRowCellValue(RowOf(view, "Ma_cb", ma), "Chon", True)
        Try
            Using frm = OpenRounds(ky)
                frm.grvDanhSach.FocusedRowHandle = RowOf(frm.grvDanhSach, "ID_xep_tkb", dot)
                ' The GridColumn10 cell opens frnESS_PhanQuyenDotXep for the focused round. The
                ' handler ticks both lecturers, adds them with btnThem and saves with btnCapNhat.
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn10), "OK",
                    Sub(d As frnESS_PhanQuyenDotXep)
                        tick(d.grvDanhMuc, "PX-1")
                        tick(d.grvDanhMuc, "PX-2")
                        d.btnThem.PerformClick()
                        d.btnCapNhat.PerformClick()
                    End Sub)
            End Using
            ' Read after the Using block has disposed the screen, so only what btnCapNhat stored
            ' counts. ID_cb_pham_vi holds the lecturers' ids joined by commas; they are sorted
            ' before the comparison because the stored order is not checked.
            Dim scope = CStr(Connect.ExecuteScalar("SELECT ID_cb_pham_vi FROM ML_XepTKB_Lan WHERE ID_xep_tkb = " & dot)).Split(","c)
            Assert.Equal({"00000000-0000-0000-0000-0000000000e1", "00000000-0000-0000-0000-0000000000e2"}, scope.OrderBy(Function(x) x).ToArray())
        Finally
            Connect.Execute("DELETE FROM ML_XepTKB_Lan WHERE ID_xep_tkb = " & dot & vbCrLf & "DELETE FROM PLAN_GiaoVien WHERE Ma_cb LIKE N'PX-%'" & vbCrLf &
                            "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf & "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub
    ' An exam period of a term with one subject of two credit classes (XT-01 of class "XT lớp A", XT-02); the period's
    ' subjects dialog (lorlaVia_ChonDoiTuongThi) opens from the period's grid button "Gán môn" of lorlaVia_DotThiTheoKy.
    Private Shared Function NewExamTerm() As Integer()
        Dim namHoc = Year & "-" & (Year + 1)
        ' Creates a term of Hoc_ky 2 in Year, Dot 1. The class "XT lớp A" is given only to XT-01
        ' through ID_lops, and only XT-01 gets an event ending on 18 December.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 1)")
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop) VALUES (N'XT lớp A')")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990211, N'XT-M', N'Môn đối tượng thi')")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (990211, " & ky & ", 3)")
        Dim tc1 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops) VALUES (" & montc & ", N'XT-01', N'" & lop & "')")
        Dim tc2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & montc & ", N'XT-02')")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & tc1 & ", 2, 1, 3, '" & Year & "-09-01', '" & Year & "-12-18')")
        ' Signs in before the period is inserted so that ID_cb_tao carries the signed-in user's
        ' id. The exam-subject tests rely on this sign-in, since they do not sign in again.
        Assert.True(Program.SignIn("admin"))
        ' The period has the same Hoc_ky 2 and Year that OpenExamSubjects selects on the periods
        ' screen.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, ID_cb_tao) VALUES (2, N'" & namHoc & "', N'1', 1, N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
        ' Every caller depends on this index order: 0 term, 1 class, 2 offered subject, 3 XT-01, 4
        ' XT-02, 5 exam period.
        Return {ky, lop, montc, tc1, tc2, dot}
    End Function

    ''' <summary>
    ''' Deletes in dependency order: the period's candidates and subjects, the period, the events of
    ''' both credit classes, the classes, the offered subject, subject 990211, the class, and
    ''' finally the term.
    ''' </summary>
    Private Shared Sub DropExamTerm(ids As Integer())
        Connect.Execute("DELETE FROM TCT_DsDoiTuongDuThi WHERE ID_dot_thi = " & ids(5) & vbCrLf & "DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & ids(5) & vbCrLf &
                        "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & ids(5) & vbCrLf & "DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (" & ids(3) & ", " & ids(4) & ")" & vbCrLf &
                        "DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & ids(2) & vbCrLf & "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & ids(2) & vbCrLf &
                        "DELETE FROM dmMonHoc WHERE ID_mon = 990211" & vbCrLf & "DELETE FROM STU_Lop WHERE ID_lop = " & ids(1) & vbCrLf &
                        "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ids(0))
    End Sub

    ''' <summary>
    ''' Opens the exam periods screen on Hoc_ky 2 of Year, focuses period ids(5) and presses its
    ''' GridColumn7 cell. It hands on answer for that step and runs work on the
    ''' lorlaVia_ChonDoiTuongThi dialog; the screen is disposed when the step returns.
    ''' </summary>
    Private Shared Sub OpenExamSubjects(ids As Integer(), answer As String, work As Action(Of lorlaVia_ChonDoiTuongThi))
        Using frm As New lorlaVia_DotThiTheoKy()
            frm.Show()
            frm.luHocKy.EditValue = 2
            frm.luNamHoc.EditValue = Year
            frm.grvDanhSach.FocusedRowHandle = RowOf(frm.grvDanhSach, "ID_dot_thi", ids(5))
            ' Wraps work in a lambda whose parameter is typed lorlaVia_ChonDoiTuongThi, the same
            ' typed-handler form the other Steps calls pass.
            DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn7), answer, Sub(d As lorlaVia_ChonDoiTuongThi) work(d))
        End Using
    End Sub

    ''' <summary>
    ''' Returns the names of the credit classes entered in the period, sorted and joined by spaces,
    ''' or "" when the period has none.
    ''' </summary>
    Private Shared Function ClassesInPeriod(dot As Integer) As String
        Return String.Join(" ", Connect.SelectTable("SELECT b.Ten_lop_hp FROM TCT_DotThi_Mon a JOIN PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc WHERE a.ID_dot_thi = " & dot & " ORDER BY b.Ten_lop_hp").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    End Function

    <Fact>
    Public Sub ChonDoiTuongThi_AddsTheTickedCreditClasses_AndDeletesTheTickedOnes()
        Dim ids = NewExamTerm()
        Try
            OpenExamSubjects(ids, "Yes",
                Sub(d)
                    ' cand is the candidates grid and chosen is the grid of classes already in the
                    ' period.
                    Dim cand = d.grvDanhSachChon, chosen = d.grvDanhSach
                    ' Pressing btnChonDanhSachChon and then btnBoChonNhieu leaves no candidate
                    ' ticked, so btnThemNhieu adds only XT-02, which is ticked next.
                    d.btnChonDanhSachChon.PerformClick()
                    d.btnBoChonNhieu.PerformClick()
                    cand.SetRowCellValue(RowOf(cand, "Ten_lop_hp", "XT-02"), "Chon", True)
                    d.btnThemNhieu.PerformClick()
                    Assert.Equal("XT-02", ClassesInPeriod(ids(5)))
                    ' btnChonDanhSachChon alone leaves the remaining candidate, XT-01, ticked, so
                    ' the second btnThemNhieu brings the period to both classes.
                    d.btnChonDanhSachChon.PerformClick()
                    d.btnThemNhieu.PerformClick()
                    Assert.Equal("XT-01 XT-02", ClassesInPeriod(ids(5)))
                    ' Repeats the pattern on the chosen list. Clearing the ticks with
                    ' btnChonDanhSach and btnBoChonDanhSach makes btnXoaNhieu remove only XT-01.
                    ' btnChonDanhSach alone then ticks what is left, so the period ends empty.
                    d.btnChonDanhSach.PerformClick()
                    d.btnBoChonDanhSach.PerformClick()
                    chosen.SetRowCellValue(RowOf(chosen, "Ten_lop_hp", "XT-01"), "Chon", True)
                    d.btnXoaNhieu.PerformClick()
                    Assert.Equal("XT-02", ClassesInPeriod(ids(5)))
                    d.btnChonDanhSach.PerformClick()
                    d.btnXoaNhieu.PerformClick()
                    Assert.Equal("", ClassesInPeriod(ids(5)))
                End Sub)
        Finally
            DropExamTerm(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ChonDoiTuongThi_ShowsTheTickedClassesLastDayAndClasses_OnBothLists()
        Dim ids = NewExamTerm()
        ' Puts XT-02 into the period and gives it the class and an event (Thu 3) over the same 1
        ' September to 18 December range, so a row on each list has data to load.
        Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, ID_lop_tc, So_tin_chi) VALUES (" & ids(5) & ", 990211, " & ids(4) & ", 3)" & vbCrLf &
                        "UPDATE PLAN_LopTinChi_TC SET ID_lops = N'" & ids(1) & "' WHERE ID_lop_tc = " & ids(4) & vbCrLf &
                        "INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & ids(4) & ", 3, 1, 3, '" & Year & "-09-01', '" & Year & "-12-18')")
        Try
            OpenExamSubjects(ids, "OK",
                Sub(d)
                    ' Runs the same checks on the candidate list with XT-01's row and on the
                    ' chosen list with XT-02's row. Each list has its own pair of buttons; the
                    ' chosen list's names end in an underscore.
                    For Each v In {d.grvDanhSachChon, d.grvDanhSach}
                        Dim h = RowOf(v, "ID_lop_tc", If(v Is d.grvDanhSach, ids(4), ids(3)))
                        v.SetRowCellValue(h, "Chon", True)
                        If v Is d.grvDanhSach Then d.btnLoadNgayKetThuc_.PerformClick() Else d.btnLoadNgayKetThuc.PerformClick()
                        ' The loaded end date is the event's Den_ngay, 18 December of Year, for
                        ' both classes.
                        Assert.Equal(New Date(Year, 12, 18), CDate(v.GetRowCellValue(h, "Ngay_ket_thuc")))
                        If v Is d.grvDanhSach Then d.btnLoadPhamViLop_.PerformClick() Else d.btnLoadPhamViLop.PerformClick()
                        Assert.Equal("XT lớp A", v.GetRowCellValue(h, "Pham_vi"))
                        ' Checked again to show that loading the class scope does not clear the
                        ' end date loaded before it.
                        Assert.Equal(New Date(Year, 12, 18), CDate(v.GetRowCellValue(h, "Ngay_ket_thuc")))
                    Next
                End Sub)
        Finally
            DropExamTerm(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ChonDoiTuongThi_AddsAnApprovedSubjectOfAnotherSource_AndDeletesIt()
        Dim ids = NewExamTerm()
        ' Inserts two approved candidates (Duyet 1) of XT-02 in TCT_DsDoiTuongDuThi; the offered
        ' list counts them as So_luong 2.
        Connect.Execute("INSERT INTO TCT_DsDoiTuongDuThi (ID_dot_thi, ID_mon, ID_lop_tc, ID_sv, Duyet, So_tin_chi) VALUES (" & ids(5) & ", 990211, " & ids(4) & ", N'sv-xt-1', 1, 3), (" & ids(5) & ", 990211, " & ids(4) & ", N'sv-xt-2', 1, 3)")
        ' Control.OnClick is protected, so it is fetched by reflection to raise the tab pane's
        ' Click event without a mouse.
        Dim click = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            OpenExamSubjects(ids, "Yes",
                Sub(d)
                    ' The page is selected first and the Click is raised after it, so the pane's
                    ' click handling sees tabDoiTuongKhac as the selected page.
                    d.TabPane1.SelectedPage = d.tabDoiTuongKhac
                    click.Invoke(d.TabPane1, {EventArgs.Empty})
                    Dim offered = d.grvDanhSachMonChon
                    offered.FocusedRowHandle = RowOf(offered, "ID_lop_tc", ids(4))
                    Assert.Equal(2, CInt(offered.GetFocusedRowCellValue("So_luong")))
                    ' Pressing GridColumn61 on the focused XT-02 row enters it in the period with
                    ' ID_nguon_du_lieu 1, which the join reports as "1:XT-02".
                    CatalogueScreenTests.PressCell(offered, d.GridColumn61)
                    Assert.Equal("1:XT-02", String.Join(";", Connect.SelectTable("SELECT a.ID_nguon_du_lieu, b.Ten_lop_hp FROM TCT_DotThi_Mon a JOIN PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc WHERE a.ID_dot_thi = " & ids(5)).Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1))))
                    Dim inPeriod = d.grvDanhSachMon
                    inPeriod.FocusedRowHandle = RowOf(inPeriod, "ID_lop_tc", ids(4))
                    ' GridColumn55 on the period's subject list removes XT-02 again. The
                    ' candidates in TCT_DsDoiTuongDuThi stay, so the offered list still has
                    ' XT-02's row.
                    CatalogueScreenTests.PressCell(inPeriod, d.GridColumn55)
                    Assert.Equal("", ClassesInPeriod(ids(5)))
                    Assert.Equal(ids(4), offered.GetRowCellValue(RowOf(offered, "ID_lop_tc", ids(4)), "ID_lop_tc"))
                End Sub)
        Finally
            DropExamTerm(ids)
        End Try
    End Sub
    ' The class of a subject whose planned rooms are locked in this period is not deleted.
    <Fact>
    Public Sub ChonDoiTuongThi_KeepsTheClassOfASubjectLockedInThisPeriod()
        ' another period first, so that this one is not period 1
        Dim other = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi) VALUES (1, N'1900-1901', N'0', 1)")
        Dim ids = NewExamTerm()
        ' Puts XT-02 in the period and adds a planned-rooms row for subject 990211 in the same
        ' period with isLock 1.
        Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, ID_lop_tc, So_tin_chi) VALUES (" & ids(5) & ", 990211, " & ids(4) & ", 3)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, isLock) VALUES (" & ids(5) & ", N'990211', 0, 0, 1)")
        Try
            OpenExamSubjects(ids, "Yes",
                Sub(d)
                    d.grvDanhSach.FocusedRowHandle = RowOf(d.grvDanhSach, "ID_lop_tc", ids(4))
                    ' The delete through GridColumn19, answered "Yes", leaves XT-02 in the period
                    ' because its subject is locked there.
                    CatalogueScreenTests.PressCell(d.grvDanhSach, d.GridColumn19)
                    Assert.Equal("XT-02", ClassesInPeriod(ids(5)))
                End Sub)
        Finally
            ' Removes the planned-rooms row and the extra period here, because DropExamTerm
            ' deletes neither.
            Connect.Execute("DELETE FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & ids(5) & vbCrLf & "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & other)
            DropExamTerm(ids)
        End Try
    End Sub
    ' Three students of a class (AU-SV1..3) for the exam-room screens.
    Private Shared Function NewStudents() As Integer
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop) VALUES (N'AU-LOP')")
        ' Gives the students ids ending a1 to a3 and codes AU-SV1 to AU-SV3, each placed in the
        ' new class with Trang_thai 0. The returned class id is the key DropStudents needs.
        For i As Integer = 1 To 3
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'00000000-0000-0000-0000-0000000000a" & i & "', N'AU-SV" & i & "', N'Sinh viên " & i & "')" & vbCrLf &
                            "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'00000000-0000-0000-0000-0000000000a" & i & "', " & lop & ", 0)")
        Next
        Return lop
    End Function

    Private Shared Sub DropStudents(lop As Integer)
        ' Deletes the class memberships before the student records and the class; the students are
        ' found by the AU-SV code prefix.
        Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop = " & lop & vbCrLf & "DELETE FROM STU_HoSoSinhVien WHERE Ma_sv LIKE N'AU-SV%'" & vbCrLf & "DELETE FROM STU_Lop WHERE ID_lop = " & lop)
    End Sub

    ' Manual division of a room (from lorlaVia_ChiaSoLuongPhong's btnChiaThuCong): the typed numbers (one not numeric)
    ' and notes are saved, a ticked student removed, a room like the first added and the chosen room deleted with its
    ' students.
    <Fact>
    Public Sub ChiaSinhVienThuCong_SavesTheTypedNumbersAndNotes_AddsARoom_AndDeletesTheChosenOne()
        Dim lop = NewStudents()
        ' Creates an exam period of Hoc_ky 2 in Year with one room "P 1" (Si_so 3, So_tiet 2) for
        ' subject list "990221", Group 0 and ID_thanh_phan_thi 0.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi) VALUES (2, N'" & Year & "-" & (Year + 1) & "', N'1', 1)")
        Dim room = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Si_so, So_tiet) VALUES (" & dot & ", N'990221', 0, 0, N'P 1', 3, 2)")
        ' Seats only AU-SV1 (SBD 001) and AU-SV2 (SBD 002) in the room; AU-SV3 stays out.
        Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv, SBD, ID_loai_doi_tuong_thi) VALUES (" & room & ", N'00000000-0000-0000-0000-0000000000a1', N'001', 0), (" & room & ", N'00000000-0000-0000-0000-0000000000a2', N'002', 0)")
        ' Summarises each room of the period as "Ten_phong/Si_so/So_tiet:candidates", ordered by
        ' name, so "P 1/3/2:2" is room P 1 with two candidates.
        Dim rooms = Function() String.Join(";", Connect.SelectTable("SELECT p.Ten_phong, p.Si_so, p.So_tiet, (SELECT COUNT(*) FROM TCT_DotThi_ThiSinh t WHERE t.ID_dot_thi_phong = p.ID_dot_thi_phong) FROM TCT_DotThi_Phong p WHERE p.ID_dot_thi = " & dot & " ORDER BY p.Ten_phong").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "/" & r(1) & "/" & r(2) & ":" & r(3)))
        Try
            Assert.True(Program.SignIn("admin"))
            ' The constructor gets the room, the period, the subject id, and the Group and
            ' ID_thanh_phan_thi the room row was given. Dialogs is created with the answer "Yes"
            ' and disposed together with the form.
            Using frm As New lorlaVia_ChiaSinhVienThuCong(room, dot, 990221, 0, 0), answer As New Dialogs("Yes")
                frm.Show()
                Dim v = frm.grvDanhSach
                ' AU-SV2's number becomes "A07", which is not numeric, and gets the note "Muộn";
                ' AU-SV1 is left as it was.
                v.SetRowCellValue(RowOf(v, "Ma_sv", "AU-SV2"), "SBD", "A07")
                v.SetRowCellValue(RowOf(v, "Ma_sv", "AU-SV2"), "Ghi_chu", "Muộn")
                frm.btnCapNhatThongTin.PerformClick()
                ' Rows are ordered by SBD as text, so "001" comes before "A07". AU-SV1's empty
                ' note prints as nothing after its colon.
                Assert.Equal("001:;A07:Muộn", String.Join(";", Connect.SelectTable("SELECT SBD, Ghi_chu FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & room & " ORDER BY SBD").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1))))
                ' the list still refreshes after a number that is not numeric: the student removed leaves it
                v.SetRowCellValue(RowOf(v, "Ma_sv", "AU-SV1"), "Chon", True)
                frm.btnXoaSv.PerformClick()
                Assert.Equal(1, v.RowCount)
                ' btnThemPhong makes room "P 2" with the first room's Si_so 3 and So_tiet 2 and no
                ' candidates. P 1 keeps the one student left.
                frm.btnThemPhong.PerformClick()
                Assert.Equal("P 1/3/2:1;P 2/3/2:0", rooms())
                ' The room to delete is picked in cmbID_phong. Deleting P 1 leaves only P 2, still
                ' with zero candidates.
                frm.cmbID_phong.SetEditValue(room)
                frm.btnXoaPhong.PerformClick()
                Assert.Equal("P 2/3/2:0", rooms())
            End Using
        Finally
            ' Removes candidates through a subquery over the period's rooms, which also covers the
            ' room the test added.
            Connect.Execute("DELETE FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (SELECT ID_dot_thi_phong FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & ")" & vbCrLf &
                            "DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot)
            DropStudents(lop)
        End Try
    End Sub

    ' Grade-improvement resits of a subject in an exam period (from lorlaVia_ChiaSoLuongPhong's grid button): a ticked
    ' candidate is registered, approved and removed.
    <Fact>
    Public Sub DanhSachSinhVienCaiThien_RegistersApprovesAndRemovesATickedCandidate()
        Dim lop = NewStudents()
        Dim namHoc = Year & "-" & (Year + 1)
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi) VALUES (2, N'" & namHoc & "', N'1', 1)")
        ' Creates an exam organisation row for subject 990231 in the period, with AU-SV1 and
        ' AU-SV2 as its entries. AU-SV3 is not entered, so it never appears on the lists.
        Dim thi = NewId("INSERT INTO MARK_TochucThi_TC (ID_dot_thi, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & dot & ", 990231, 2, N'" & namHoc & "')")
        Connect.Execute("INSERT INTO MARK_TochucThiChiTiet_TC (ID_thi, ID_sv) VALUES (" & thi & ", N'00000000-0000-0000-0000-0000000000a1'), (" & thi & ", N'00000000-0000-0000-0000-0000000000a2')")
        ' Reads the resit registrations of subject 990231 in this year as "Ma_sv:Lan_thi:Duyet",
        ' with Duyet printed as True or False.
        Dim resits = Function() String.Join(";", Connect.SelectTable("SELECT s.Ma_sv, r.Lan_thi, r.Duyet FROM MARK_ToChucThiDangKyCaiThienDiem r JOIN STU_HoSoSinhVien s ON s.ID_sv = r.ID_sv WHERE r.ID_mon = 990231 AND r.Nam_hoc = N'" & namHoc & "'").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1) & ":" & CBool(r(2))))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhSachSinhVienCaiThien(dot, 990231, 2, namHoc), answer As New Dialogs()
                frm.Show()
                frm.grvDanhSach.SetRowCellValue(RowOf(frm.grvDanhSach, "Ma_sv", "AU-SV2"), "Chon", True)
                ' cmdThem registers the ticked AU-SV2 with Lan_thi 1 and Duyet false, and the
                ' candidate list keeps only AU-SV1.
                frm.cmdThem.PerformClick()
                Assert.Equal("AU-SV2:1:False", resits())
                Assert.Equal("AU-SV1", String.Join(" ", Enumerable.Range(0, frm.grvDanhSach.RowCount).Select(Function(h) frm.grvDanhSach.GetRowCellValue(h, "Ma_sv")).OfType(Of String)()))
                Dim chosen = frm.grvDanhSachChon
                ' Approval works from ticks in the registered list: ticking AU-SV2 there and
                ' pressing cmdCapNhat sets Duyet true.
                chosen.SetRowCellValue(RowOf(chosen, "Ma_sv", "AU-SV2"), "Chon", True)
                frm.cmdCapNhat.PerformClick()
                Assert.Equal("AU-SV2:1:True", resits())
                ' Sets the tick again before cmdXoa, so the delete does not depend on the tick
                ' surviving the update.
                chosen.SetRowCellValue(RowOf(chosen, "Ma_sv", "AU-SV2"), "Chon", True)
                frm.cmdXoa.PerformClick()
                Assert.Equal("", resits())
            End Using
        Finally
            Connect.Execute("DELETE FROM MARK_ToChucThiDangKyCaiThienDiem WHERE ID_mon = 990231" & vbCrLf & "DELETE FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & thi & vbCrLf &
                            "DELETE FROM MARK_TochucThi_TC WHERE ID_thi = " & thi & vbCrLf & "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot)
            DropStudents(lop)
        End Try
    End Sub
    ' A year plan of six weeks from 1 September (ids: plan, week 1..6), a class, a term (Hoc_ky 1, from week 2) and a
    ' credit class of that class in the term with one event, both in weeks 2-3.
    Private Shared Function NewWeekPlan() As Integer()
        Dim namHoc = Year & "-" & (Year + 1)
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        ' ids starts with the plan id and then gets one id per week, so ids(w) is week w for w
        ' from 1 to 6.
        Dim ids As New List(Of Integer) From {kh}
        For w As Integer = 1 To 6
            ' Week w starts 7 × (w − 1) days after 1 September of Year and ends six days later.
            ' Week 2 covers 8 to 14 September, week 4 covers 22 to 28 September, and week 6 covers
            ' 6 to 12 October.
            Dim d = New Date(Year, 9, 1).AddDays(7 * (w - 1))
            ids.Add(NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & kh & ", " & w & ", '" & d.ToString("yyyy-MM-dd") & "', '" & d.AddDays(6).ToString("yyyy-MM-dd") & "')"))
        Next
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop) VALUES (N'DT-LOP')")
        ' The term is Hoc_ky 1 and starts at week 2 (Tu_tuan 2).
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan) VALUES (1, N'" & namHoc & "', 1, 2)")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990241, N'DT-M', N'Môn dịch tuần')")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (990241, " & ky & ", 3)")
        ' Credit class DT-01 of class DT-LOP runs in weeks 2-3. Its event matches with 8 to 21
        ' September, the first day of week 2 to the last day of week 3.
        Dim tc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, Tu_tuan, Den_tuan) VALUES (" & montc & ", N'DT-01', N'" & lop & "', 2, 3)")
        Dim sk = NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, ID_phong, ID_loai_doi_tuong, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay) VALUES (" & tc & ", 2, 0, 3, 0, 0, 2, 3, '" & Year & "-09-08', '" & Year & "-09-21')")
        ' Indexes after the weeks: 7 class, 8 term, 9 offered subject, 10 credit class, 11 event.
        ids.AddRange({lop, ky, montc, tc, sk})
        Return ids.ToArray()
    End Function

    Private Shared Sub DropWeekPlan(ids As Integer())
        ' Also deletes every PLAN_KeHoachKy row of this school year, which covers the term plan
        ' the scan test inserts directly.
        Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop = " & ids(7) & vbCrLf & "DELETE FROM PLAN_SukiensTinChi_TC WHERE ID = " & ids(11) & vbCrLf &
                        "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ids(10) & vbCrLf & "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & ids(9) & vbCrLf &
                        "DELETE FROM dmMonHoc WHERE ID_mon = 990241" & vbCrLf & "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ids(8) & vbCrLf &
                        "DELETE FROM STU_Lop WHERE ID_lop = " & ids(7) & vbCrLf & "DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & Year & "-" & (Year + 1) & "'" & vbCrLf &
                        "DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & ids(0) & vbCrLf & "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & ids(0))
    End Sub

    ''' <summary>
    ''' Formats the first matching row of table as "Tu_tuan-Den_tuan MM-dd/MM-dd"; the event as
    ''' created gives "2-3 09-08/09-21". Rows(0) throws when no row has the key.
    ''' </summary>
    Private Shared Function Weeks(table As String, key As String, id As Integer) As String
        Dim r = Connect.SelectTable("SELECT Tu_tuan, Den_tuan, Tu_ngay, Den_ngay FROM " & table & " WHERE " & key & " = " & id).Rows(0)
        Return r(0) & "-" & r(1) & " " & CDate(r(2)).ToString("MM-dd") & "/" & CDate(r(3)).ToString("MM-dd")
    End Function

    ' Week shift of the term plan's classes (from frmKeHoachMonChiTietList_New's "Dịch chuyển tuần cho lớp hành chính").
    <Fact>
    Public Sub DichChuyenTuan_ShiftsTheClassesWeeksCreditClassesAndEvents()
        Dim ids = NewWeekPlan()
        ' Places the class in week 2 of the year plan; kl keeps the row id so the test can check
        ' where the row was moved.
        Dim kl = NewId("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan) VALUES (" & ids(7) & ", " & ids(2) & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The form gets the term, the class id as text and the class name.
            Using frm As New lorlaVia_DichChuyenTuan(ids(8), CStr(ids(7)), "DT-LOP"), answer As New Dialogs()
                frm.Show()
                ' The starting week shown is 2, the week the term, the credit class and the class
                ' row all begin on.
                Assert.Equal(2D, frm.Tu_tuan_old.Value)
                ' Moving the start from week 2 to week 4 is a shift of two weeks, or 14 days.
                frm.Tu_tuan_new.Value = 4
                frm.btnChuyen.PerformClick()
            End Using
            ' The class row must now point at week 4 (ids(4)). The credit class and its event move
            ' from weeks 2-3 to 4-5, and their dates move 14 days: 8 September to 22 September and
            ' 21 September to 5 October.
            Assert.Equal(ids(4), CInt(Connect.ExecuteScalar("SELECT ID_kh_tuan FROM PLAN_KeHoachLop WHERE ID_kh_lop = " & kl)))
            Assert.Equal("4-5 09-22/10-05", Weeks("PLAN_LopTinChi_TC", "ID_lop_tc", ids(10)))
            Assert.Equal("4-5 09-22/10-05", Weeks("PLAN_SukiensTinChi_TC", "ID", ids(11)))
        Finally
            DropWeekPlan(ids)
        End Try
    End Sub

    ' Scan of the year plan's teaching weeks (from frmLapKeHoachNamList_New's btnChuanHoaDichChuyenTuan): an event
    ' off its class's teaching block is shown moved and saved there.
    <Fact>
    Public Sub DichChuyenTuanTheoKeHoachNam_MovesAnEventOntoItsClassesTeachingWeeks()
        Dim ids = NewWeekPlan()
        ' Inserts dmLoaiKeHoach row 1 only when it is absent. IDENTITY_INSERT is switched on
        ' around the insert because SQL Server needs it to write an explicit identity value.
        ' ownType records this, so cleanup removes the row only when the test made it.
        Dim ownType = Connect.SelectTable("SELECT * FROM dmLoaiKeHoach WHERE ID_loai_ke_hoach = 1").Rows.Count = 0
        If ownType Then Connect.Execute("SET IDENTITY_INSERT dmLoaiKeHoach ON" & vbCrLf & "INSERT INTO dmLoaiKeHoach (ID_loai_ke_hoach) VALUES (1)" & vbCrLf & "SET IDENTITY_INSERT dmLoaiKeHoach OFF")
        ' Symbol "DT" of plan type 1 marks the weeks the class teaches.
        Dim kyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu, ID_loai_ke_hoach) VALUES (N'DT', N'Học dịch tuần', 1)")
        ' Adds a term plan for Hoc_ky 1 over weeks 1-6 and marks the class with the symbol in
        ' weeks 5 and 6 only, so the event's weeks 2-3 lie outside the class's teaching block.
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & Year & "-" & (Year + 1) & "', 1, 6)" & vbCrLf &
                        "INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & ids(7) & ", " & ids(5) & ", " & kyHieu & "), (" & ids(7) & ", " & ids(6) & ", " & kyHieu & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DichChuyenTuanTheoKeHoachNam(ids(0), CStr(ids(7))), answer As New Dialogs()
                frm.Show()
                ' luDot takes the term, and btnTai then loads the scan into the grid.
                frm.luDot.EditValue = ids(8)
                frm.btnTai.PerformClick()
                Dim v = frm.grvDanhSach
                ' Row 0 is the event, noted "Đã dịch" with new weeks 5 to 6.
                Assert.Equal("Đã dịch 5 6", v.GetRowCellValue(0, "Ghi_chu_quet") & " " & v.GetRowCellValue(0, "Tu_tuan_new") & " " & v.GetRowCellValue(0, "Den_tuan_new"))
                frm.btnLuu.PerformClick()
            End Using
            ' The event is saved as weeks 5-6, dated from 29 September, the start of week 5, to 12
            ' October, the end of week 6.
            Assert.Equal("5-6 09-29/10-12", Weeks("PLAN_SukiensTinChi_TC", "ID", ids(11)))
        Finally
            ' Removes the symbol row before DropWeekPlan, and the plan type only when this test
            ' created it.
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & kyHieu)
            If ownType Then Connect.Execute("DELETE FROM dmLoaiKeHoach WHERE ID_loai_ke_hoach = 1")
            DropWeekPlan(ids)
        End Try
    End Sub
    ' The class picker of the term plan (lorlaVia_ChonLops, from frmKeHoachMonChiTietList_New's automatic subject choice):
    ' a chosen class left ticked is taken out of the choice, an unticked one stays.
    <Fact>
    Public Sub ChonLops_RemovesTheTickedChosenClass()
        ' Creates two classes with Ra_truong 0.
        Dim lops = {NewId("INSERT INTO STU_Lop (Ten_lop, Ra_truong) VALUES (N'CL-A', 0)"), NewId("INSERT INTO STU_Lop (Ten_lop, Ra_truong) VALUES (N'CL-B', 0)")}
        ' Lists the Ten_lop values in a grid's DataTable that start with "CL-", which keeps other
        ' classes in the table out of the comparison.
        Dim names = Function(g As DevExpress.XtraGrid.GridControl) String.Join(" ", CType(g.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Ten_lop"))).Where(Function(n) n.StartsWith("CL-")))
        Try
            Assert.True(Program.SignIn("admin"))
            ' The constructor gets "0" and the two new class ids joined by a comma.
            Using frm As New lorlaVia_ChonLops("0", String.Join(",", lops))
                frm.Show()
                ' Writes the ticks straight to the DataRows of the catalogue's table rather than
                ' through a grid editor.
                For Each r As DataRow In CType(frm.grcDanhSachLop.DataSource, DataTable).Rows
                    r("Chon") = True
                Next
                frm.btnAdd.PerformClick()
                Assert.Equal("CL-A CL-B", names(frm.grcDanhSachLopChon))
                ' Only CL-B is unticked on the chosen side, so btnRemove takes out the
                ' still-ticked CL-A, which returns to the catalogue.
                CType(frm.grcDanhSachLopChon.DataSource, DataTable).Select("ID_lop = " & lops(1))(0)("Chon") = False
                frm.btnRemove.PerformClick()
                Assert.Equal("CL-B", names(frm.grcDanhSachLopChon))
                Assert.Equal("CL-A", names(frm.grcDanhSachLop))
                frm.btnLuu.PerformClick()
                ' The saved ID_lops keeps the "0" given first and then only CL-B's id.
                Assert.Equal("0," & lops(1), frm.ID_lops)
                Assert.True(CBool(frm.Tag))
            End Using
        Finally
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
        End Try
    End Sub
    ' Planned invigilators (menu lorlaVia_GanCanBoCoiThiDuKien): after reloading, a unit's slot row gets one more slot
    ' (grid Thêm) and loses one (grid Xoá).
    <Fact>
    Public Sub GanCanBoCoiThiDuKien_AddsAndDeletesAUnitsInvigilatorSlot()
        ' Creates a unit with ID_dv_cha 0; its id becomes part of a grid column name below.
        Dim dv = NewId("INSERT INTO HR_DM_DONVIQUANLY (Ten_dv, ID_dv_cha) VALUES (N'Đơn vị slot', 0)")
        ' Adds shift 94 and exam time 95 in that shift, so the room below, scheduled at Tu_tiet 95
        ' on 10 December, lies in shift 94.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (94, N'Ca slot')" & vbCrLf & "INSERT INTO dmGioThi (Tiet, Ca, Gio_bat_dau) VALUES (95, 94, N'9 giờ 00')")
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay) VALUES (2, N'" & Year & "-" & (Year + 1) & "', N'1', '" & Year & "-12-01', '" & Year & "-12-20')")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ten_mon) VALUES (990251, N'Môn slot')" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi) VALUES (" & dot & ", 990251, 1, 0)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi) VALUES (" & dot & ", N'990251', 1, 0)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ngay_thi, Tu_tiet) VALUES (" & dot & ", N'990251', 1, 0, '" & Year & "-12-10', 95)")
        ' Counts the planned slot rows held for the unit across all of its assignments.
        Dim slots = Function() CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM TCT_DotThi_CanBoCoiThiDuKienChiTiet c JOIN TCT_DotThi_CanBoCoiThiDuKienDonVi d ON d.ID_gan_du_kien = c.ID_gan_du_kien WHERE d.ID_dv = " & dv))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_GanCanBoCoiThiDuKien(), answer As New Dialogs()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = Year
                frm.luDot.EditValue = dot
                ' Val turns an empty or non-numeric cell into 0, so only a row with a positive
                ' ID_gan_cb is taken as the shift row; First throws if there is none.
                Dim shift = Enumerable.Range(0, frm.grvDanhSach.RowCount).First(Function(h) Val(frm.grvDanhSach.GetRowCellValue(h, "ID_gan_cb")) > 0)
                frm.grvDanhSach.FocusedRowHandle = shift
                ' Each unit has a column named "DK." followed by its id. Writing 1 there stores
                ' one slot without any button press, as the count shows.
                frm.grvDanhSach.SetRowCellValue(shift, "DK." & dv, 1)
                Assert.Equal(1, slots())
                ' After a reload, slots are worked on in tab tabPhanCanBoCoiThi, whose grid lists
                ' one row per unit slot.
                frm.btnTai.PerformClick()
                frm.TabPane1.SelectedPage = frm.tabPhanCanBoCoiThi
                Dim v = frm.grvDanhSachKhaiBao
                v.FocusedRowHandle = RowOf(v, "ID_dv", dv)
                ' GridColumn7 adds a slot for the focused unit, making two. After another reload
                ' the unit has two rows, and GridColumn12 removes one of them.
                CatalogueScreenTests.PressCell(v, frm.GridColumn7)
                Assert.Equal(2, slots())
                frm.btnTai.PerformClick()
                Assert.Equal(2, Enumerable.Range(0, v.RowCount).Count(Function(h) Equals(v.GetRowCellValue(h, "ID_dv"), dv)))
                v.FocusedRowHandle = RowOf(v, "ID_dv", dv)
                CatalogueScreenTests.PressCell(v, frm.GridColumn12)
                Assert.Equal(1, slots())
            End Using
        Finally
            ' Cleanup follows the table references: slot details, unit assignments, the period's
            ' assignments, rooms, planned rooms, subjects, the period, and then the catalogue
            ' rows.
            Connect.Execute("DELETE FROM TCT_DotThi_CanBoCoiThiDuKienChiTiet WHERE ID_gan_du_kien IN (SELECT ID_gan_du_kien FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_dv = " & dv & ")" & vbCrLf &
                            "DELETE FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_dv = " & dv & vbCrLf & "DELETE FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon = 990251" & vbCrLf & "DELETE FROM dmGioThi WHERE Tiet = 95" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 94" & vbCrLf & "DELETE FROM HR_DM_DONVIQUANLY WHERE ID_dv = " & dv)
        End Try
    End Sub
    ' Checked automatic registration of the ticked credit class (frmMoLopVaPhanPhong): a student of the class who is not
    ' studying is listed in lorlaVia_DanhSachImportWarning; ticked there and confirmed (btnDuyet), he is registered too.
    <Fact>
    Public Sub DanhSachImportWarning_RegistersTheTickedWarnedStudent()
        ' MakePlan and MakeCreditClass build the timetable fixture for year 2092. Below, ids(4)
        ' serves as the class, tc(0) goes to luDot, and tc(3) is the credit class.
        Dim ids = TimetableGridTests.MakePlan(2092)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' Creates study statuses 0 and 1 only when missing; own keeps which ones were created so
        ' cleanup deletes just those.
        Dim own = {0, 1}.Where(Function(t) Connect.SelectTable("SELECT * FROM dmTrangThaiHoc WHERE ID_tt = " & t).Rows.Count = 0).ToArray()
        For Each t In own
            Connect.Execute("INSERT INTO dmTrangThaiHoc (ID_tt, Trang_thai) VALUES (" & t & ", N'Trạng thái " & t & "')")
        Next
        ' IW-SV1 gets Trang_thai 0 and IW-SV2 gets Trang_thai 1 (i − 1), so the two students
        ' differ only in status.
        For i As Integer = 1 To 2
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'00000000-0000-0000-0000-0000000000b" & i & "', N'IW-SV" & i & "', N'Sinh viên " & i & "')" & vbCrLf &
                            "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'00000000-0000-0000-0000-0000000000b" & i & "', " & ids(4) & ", " & (i - 1) & ")")
        Next
        Dim warned As New List(Of String)
        Try
            Assert.True(Program.SignIn("admin"))
            ' The handler acts only on lorlaVia_DanhSachImportWarning and returns False for any
            ' other form. It records every listed code, then ticks IW-SV2 and confirms with
            ' btnDuyet.
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim w = TryCast(f, lorlaVia_DanhSachImportWarning)
                                                              If w Is Nothing Then Return False
                                                              Dim v = w.grvDanhSach
                                                              warned.AddRange(Enumerable.Range(0, v.RowCount).Select(Function(h) CStr(v.GetRowCellValue(h, "Ma_sv"))).Where(Function(m) m IsNot Nothing))
                                                              v.SetRowCellValue(RowOf(v, "Ma_sv", "IW-SV2"), "Chon", True)
                                                              w.btnDuyet.PerformClick()
                                                              Return True
                                                          End Function), frm As New frmMoLopVaPhanPhong()
                frm.Show()
                ' The year and term are chosen before the round and the reload, so the list comes
                ' from Hoc_ky 1 of 2092.
                frm.cmbNamHoc.SelectedValue = 2092
                frm.cmbHocKy.SelectedValue = 1
                frm.luDot.EditValue = tc(0)
                frm.btnReload.PerformClick()
                Dim v = frm.bgrvDanhSach
                ' DataRowCount leaves out group rows, and Single requires exactly one data row for
                ' credit class tc(3); it throws on none or on more than one.
                v.SetRowCellValue(Enumerable.Range(0, v.DataRowCount).Single(Function(h) CInt(v.GetRowCellValue(h, "ID_lop_tc")) = tc(3)), "Chon", True)
                frm.btnDangKyTuDongChoSinhVienCoKiemDuyet.PerformClick()
            End Using
            ' Only IW-SV2, the student with status 1, was listed in the warning window.
            Assert.Equal({"IW-SV2"}, warned)
            ' Both students end up registered in the credit class and approved: IW-SV1 without a
            ' warning and IW-SV2 through the warning list.
            Assert.Equal("IW-SV1:True IW-SV2:True", String.Join(" ", Connect.SelectTable("SELECT s.Ma_sv, d.Duyet FROM STU_DanhSachLopTinChi d JOIN STU_HoSoSinhVien s ON s.ID_sv = d.ID_sv WHERE d.ID_lop_tc = " & tc(3) & " ORDER BY s.Ma_sv").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & CBool(r(1)))))
        Finally
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & tc(3) & vbCrLf & "DELETE FROM STU_DanhSach WHERE ID_lop = " & ids(4) & vbCrLf &
                            "DELETE FROM STU_HoSoSinhVien WHERE Ma_sv LIKE N'IW-SV%'")
            For Each t In own
                Connect.Execute("DELETE FROM dmTrangThaiHoc WHERE ID_tt = " & t)
            Next
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    ' Moving ticked students to another credit class of the subject (the class window of frmXepThoiKhoaBieu_DonGian,
    ' "Chuyển lớp"): the class picked in lorlaVia_ChonLopTinChi (btnChon) receives the registration.
    <Fact>
    Public Sub ChonLopTinChi_MovesTheTickedStudentToThePickedClass()
        Dim ids = TimetableGridTests.MakePlan(2093)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' Adds a second class, TKB-TC.2, of the same offered subject tc(2) for class ids(4), with
        ' 10 places.
        Dim tc2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt, So_sv_max) VALUES (" & tc(2) & ", N'TKB-TC.2', N'" & ids(4) & "', 2, 0, 0, 0, 10)")
        ' Adds the new class's event (Thu 3, Tiet 5) and student CL-SV1, registered and approved
        ' in the first credit class tc(3).
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay) VALUES (" & tc2 & ", 3, 5, 3, 1, 2, 2093, 2093, '2093-09-06', '2093-09-13')" & vbCrLf &
                        "INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'00000000-0000-0000-0000-0000000000c1', N'CL-SV1', N'Sinh viên chuyển')" & vbCrLf &
                        "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'00000000-0000-0000-0000-0000000000c1', " & ids(4) & ", 0)" & vbCrLf &
                        "INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky, Rut_bot_hoc_phan, Chuyen_nganh2) VALUES (N'00000000-0000-0000-0000-0000000000c1', " & tc(3) & ", 1, 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim c = TryCast(f, lorlaVia_ChonLopTinChi)
                                                              If c IsNot Nothing Then
                                                                  ' DefaultIfEmpty(-1) makes h equal -1 when the
                                                                  ' picker does not list tc2; the handler then returns
                                                                  ' False instead of throwing.
                                                                  Dim h = Enumerable.Range(0, c.GridView1.RowCount).Where(Function(r) Equals(c.GridView1.GetRowCellValue(r, "ID_lop_tc"), tc2)).DefaultIfEmpty(-1).First()
                                                                  If h < 0 Then Return False
                                                                  c.GridView1.SetRowCellValue(h, "Chon", True)
                                                                  c.btnChon.PerformClick()
                                                                  Return True
                                                              End If
                                                              ' the question which classes to offer: 2, the subject's classes in the period
                                                              Dim ok = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK")
                                                              If ok Is Nothing OrElse Not f.Controls.OfType(Of TextBox)().Any() Then Return False
                                                              f.Controls.OfType(Of TextBox)().First().Text = "2"
                                                              ok.PerformClick()
                                                              Return True
                                                          End Function),
                  frm As New frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien(tc(0), tc(2), tc(3), "TKB-TC.1")
                ' The student list is opened with the fixture's tc(0), offered subject tc(2) and
                ' credit class tc(3) named "TKB-TC.1"; mnChuyenLop then moves the ticked student.
                frm.Show()
                frm.grvDanhSach.SetRowCellValue(RowOf(frm.grvDanhSach, "Ma_sv", "CL-SV1"), "Chon", True)
                frm.mnChuyenLop.PerformClick()
            End Using
            ' ExecuteScalar reads the first row, so this checks that the student's registration
            ' now names tc2.
            Assert.Equal(tc2, CInt(Connect.ExecuteScalar("SELECT ID_lop_tc FROM STU_DanhSachLopTinChi WHERE ID_sv = N'00000000-0000-0000-0000-0000000000c1'")))
        Finally
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = N'00000000-0000-0000-0000-0000000000c1'" & vbCrLf & "DELETE FROM STU_DanhSach WHERE ID_sv = N'00000000-0000-0000-0000-0000000000c1'" & vbCrLf &
                            "DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'00000000-0000-0000-0000-0000000000c1'" & vbCrLf & "DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc2 & vbCrLf &
                            "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc2)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    ' With one seat left in the picked class and two students ticked, the move (answered Yes) takes only one.
    <Fact>
    Public Sub ChonLopTinChi_MovesNoMoreTickedStudentsThanThePickedClassHasSeats()
        Dim ids = TimetableGridTests.MakePlan(2094)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' This time TKB-TC.2 allows one student (So_sv_max 1).
        Dim tc2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt, So_sv_max) VALUES (" & tc(2) & ", N'TKB-TC.2', N'" & ids(4) & "', 2, 0, 0, 0, 1)")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Tu_ngay, Den_ngay) VALUES (" & tc2 & ", 3, 5, 3, 1, 2, 2094, 2094, '2094-09-06', '2094-09-13')")
        For Each n In {"1", "2"}
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'00000000-0000-0000-0000-0000000000d" & n & "', N'CS-SV" & n & "', N'Sinh viên " & n & "')" & vbCrLf &
                            "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'00000000-0000-0000-0000-0000000000d" & n & "', " & ids(4) & ", 0)" & vbCrLf &
                            "INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky, Rut_bot_hoc_phan, Chuyen_nganh2) VALUES (N'00000000-0000-0000-0000-0000000000d" & n & "', " & tc(3) & ", 1, 0, 0, 0)")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim c = TryCast(f, lorlaVia_ChonLopTinChi)
                                                              If c IsNot Nothing Then
                                                                  ' First is used here, so a picker that does not list
                                                                  ' tc2 fails the test at once.
                                                                  c.GridView1.SetRowCellValue(Enumerable.Range(0, c.GridView1.RowCount).First(Function(r) Equals(c.GridView1.GetRowCellValue(r, "ID_lop_tc"), tc2)), "Chon", True)
                                                                  c.btnChon.PerformClick()
                                                                  Return True
                                                              End If
                                                              If Not f.Controls.OfType(Of TextBox)().Any() Then Return False
                                                              f.Controls.OfType(Of TextBox)().First().Text = "2"
                                                              f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                                                              Return True
                                                          End Function),
                  frm As New frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien(tc(0), tc(2), tc(3), "TKB-TC.1")
                frm.Show()
                frm.grvDanhSach.SetRowCellValue(RowOf(frm.grvDanhSach, "Ma_sv", "CS-SV1"), "Chon", True)
                frm.grvDanhSach.SetRowCellValue(RowOf(frm.grvDanhSach, "Ma_sv", "CS-SV2"), "Chon", True)
                frm.mnChuyenLop.PerformClick()
            End Using
            ' Only one of the two ticked students must end up in tc2.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & tc2)))
        Finally
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv IN (N'00000000-0000-0000-0000-0000000000d1', N'00000000-0000-0000-0000-0000000000d2')" & vbCrLf & "DELETE FROM STU_DanhSach WHERE ID_sv IN (N'00000000-0000-0000-0000-0000000000d1', N'00000000-0000-0000-0000-0000000000d2')" & vbCrLf &
                            "DELETE FROM STU_HoSoSinhVien WHERE ID_sv IN (N'00000000-0000-0000-0000-0000000000d1', N'00000000-0000-0000-0000-0000000000d2')" & vbCrLf & "DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc2 & vbCrLf &
                            "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc2)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
    ' Exam slot symbols (lorlaVia_DanhMucKyHieuGioThi, from lorlaVia_DanhMucGioThi's btnCaiDatKyHieu): a symbol is edited
    ' (grid Sửa) and deleted (grid Xoá).
    <Fact>
    Public Sub DanhMucKyHieuGioThi_EditsAndDeletesASymbol()
        ' Creates symbol KS-1 with Tu_tiet 0, Den_tiet 1 and So_tiet 2, so both ends of the range
        ' are counted.
        Dim id = NewId("INSERT INTO TCT_KyHieuGioThi (Ky_hieu, Tu_tiet, Den_tiet, So_tiet) VALUES (N'KS-1', 0, 1, 2)")
        ' Reads the symbol as its four values joined by spaces, or "" once it is deleted.
        Dim symbol = Function() String.Join(";", Connect.SelectTable("SELECT Ky_hieu, Tu_tiet, Den_tiet, So_tiet FROM TCT_KyHieuGioThi WHERE ID = " & id).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioThi()
                frm.Show()
                ' Two handlers are passed: the first runs on the symbols list opened by
                ' btnCaiDatKyHieu, the second on the item dialog that the list's edit cell opens.
                DirectoryScreenTests.Steps(Sub() frm.btnCaiDatKyHieu.PerformClick(), "Yes",
                    Sub(s As lorlaVia_DanhMucKyHieuGioThi)
                        s.grvDanhSach.FocusedRowHandle = RowOf(s.grvDanhSach, "ID", id)
                        CatalogueScreenTests.PressCell(s.grvDanhSach, s.GridColumn7)
                        ' Typed as 2 to 5, the symbol is expected as Tu_tiet 1 and Den_tiet 4, one
                        ' below each typed number, with So_tiet 4 = 4 − 1 + 1.
                        Assert.Equal("KS-2 1 4 4", symbol())
                        s.grvDanhSach.FocusedRowHandle = RowOf(s.grvDanhSach, "ID", id)
                        CatalogueScreenTests.PressCell(s.grvDanhSach, s.GridColumn8)
                        Assert.Equal("", symbol())
                    End Sub,
                    Sub(d As lorlaVia_DanhMucKyHieuGioThi_Item)
                        Assert.Equal("KS-1", d.txtKy_hieu.Text)
                        d.nrTuTiet.Value = 2
                        d.nrDenTiet.Value = 5
                        d.txtKy_hieu.Text = "KS-2"
                        d.btnLuu.PerformClick()
                    End Sub)
            End Using
        Finally
            Connect.Execute("DELETE FROM TCT_KyHieuGioThi WHERE ID = " & id)
        End Try
    End Sub
    ' A lecturer's room scope (lorlaVia_ThamSoGiaoViens' grid button "Phạm vi phòng" opens lorlaVia_ChonPhongHocs): a room
    ' dragged from the catalogue onto the chosen list and confirmed (btnDuyet) joins the lecturer's rooms.
    <Fact>
    Public Sub ChonPhongHocs_AddsTheDroppedRoomToTheLecturersRooms()
        ' Creates a campus, building and floor for two rooms: PV-A with 40 places and PV-B with
        ' 50.
        Dim cs = NewId("INSERT INTO dmCoSoDaoTao (Ten_co_so) VALUES (N'CS-PV')")
        Dim nha = NewId("INSERT INTO dmToaNha (ID_co_so, Ten_nha) VALUES (" & cs & ", N'Nhà PV')")
        Dim tang = NewId("INSERT INTO dmTang (Ten_tang) VALUES (N'Tầng PV')")
        Dim rooms = {NewId("INSERT INTO dmPhongHoc (So_phong, ID_co_so, ID_nha, ID_tang, Suc_chua) VALUES (N'PV-A', " & cs & ", " & nha & ", " & tang & ", 40)"),
                     NewId("INSERT INTO dmPhongHoc (So_phong, ID_co_so, ID_nha, ID_tang, Suc_chua) VALUES (N'PV-B', " & cs & ", " & nha & ", " & tang & ", 50)")}
        Const gv As String = "00000000-0000-0000-0000-0000000000d9"
        ' The lecturer starts with PV-A as the only room in scope.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'" & gv & "', N'PV-GV', N'Giảng viên phạm vi')" & vbCrLf &
                        "INSERT INTO ML_ThamSoGiaoVienPhong (ID_cb, ID_phong, Ghi_chu) VALUES (N'" & gv & "', " & rooms(0) & ", N'')")
        ' Control.OnDragDrop is protected, so it is invoked by reflection to deliver a drop on the
        ' chosen grid without a real mouse drag.
        Dim drop = GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThamSoGiaoViens()
                frm.Show()
                frm.grvDanhSachGiaoVien.FocusedRowHandle = RowOf(frm.grvDanhSachGiaoVien, "ID_cb", gv)
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSachGiaoVien, frm.BandedGridColumn4), "OK",
                    Sub(d As lorlaVia_ChonPhongHocs)
                        ' The dialog opens with PV-A already in the chosen grid.
                        Assert.Equal("PV-A", d.grvDanhSach.GetRowCellValue(0, "So_phong"))
                        d.grvDanhSachPhong.FocusedRowHandle = RowOf(d.grvDanhSachPhong, "So_phong", "PV-B")
                        ' The dropped data is a DataObject wrapping the catalogue's focused
                        ' DataRow, with no keys pressed, at point 0,0, and Move as both the
                        ' allowed and the chosen effect.
                        drop.Invoke(d.grcDanhSach, {New DragEventArgs(New DataObject(d.grvDanhSachPhong.GetFocusedDataRow()), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
                        ' Application.DoEvents lets pending window messages run before the grid is
                        ' read.
                        Application.DoEvents()
                        Assert.Equal("PV-A PV-B", String.Join(" ", Enumerable.Range(0, d.grvDanhSach.RowCount).Select(Function(h) d.grvDanhSach.GetRowCellValue(h, "So_phong")).OfType(Of String)()))
                        d.btnDuyet.PerformClick()
                    End Sub)
            End Using
            ' The result of ORDER BY ID_phong must match rooms element by element, so PV-A's id is
            ' expected below PV-B's, as the earlier insert into an increasing identity gives.
            Assert.Equal(rooms, Connect.SelectTable("SELECT ID_phong FROM ML_ThamSoGiaoVienPhong WHERE ID_cb = N'" & gv & "' ORDER BY ID_phong").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray())
        Finally
            Connect.Execute("DELETE FROM ML_ThamSoGiaoVienPhong WHERE ID_phong IN (" & rooms(0) & ", " & rooms(1) & ")" & vbCrLf & "DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'" & vbCrLf &
                            "DELETE FROM dmPhongHoc WHERE ID_phong IN (" & rooms(0) & ", " & rooms(1) & ")" & vbCrLf & "DELETE FROM dmTang WHERE ID_TANG = " & tang & vbCrLf &
                            "DELETE FROM dmToaNha WHERE ID_nha = " & nha & vbCrLf & "DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & cs)
        End Try
    End Sub
    ' The candidates' column settings of the exam period's subjects dialog (btnCaiDatTruongDuLieuSuDung_MonChuaChon): the
    ' user's columns are listed in lorlaVia_ChuongTrinhDaoTaoFieldName; one switched off there is hidden in the list.
    <Fact>
    Public Sub ChonDoiTuongThi_HidesTheCandidatesColumnSwitchedOffInItsSettings()
        Dim ids = NewExamTerm()
        ' The user id is read after NewExamTerm has signed in as admin, so it names the user whose
        ' column settings cleanup deletes.
        Dim user = CStr(mdlCommon.gobjUser.UserID)
        Try
            Dim hidden As Boolean
            Using frm As New lorlaVia_DotThiTheoKy()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = Year
                frm.grvDanhSach.FocusedRowHandle = RowOf(frm.grvDanhSach, "ID_dot_thi", ids(5))
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn7), "OK",
                    Sub(d As lorlaVia_ChonDoiTuongThi)
                        ' Ten_lop_hp starts visible in the candidates grid.
                        Assert.True(d.grvDanhSachChon.Columns("Ten_lop_hp").Visible)
                        d.btnCaiDatTruongDuLieuSuDung_MonChuaChon.PerformClick()
                        ' Read after the settings dialog has been handled: the column switched off
                        ' there must now be hidden. hidden is asserted after the Using block, once
                        ' the screen is disposed.
                        hidden = Not d.grvDanhSachChon.Columns("Ten_lop_hp").Visible
                    End Sub,
                    Sub(f As lorlaVia_ChuongTrinhDaoTaoFieldName)
                        ' The settings dialog lists one row per FieldName; switching isActive off
                        ' for Ten_lop_hp and saving stores the choice for this user.
                        f.grvDanhSach.SetRowCellValue(RowOf(f.grvDanhSach, "FieldName", "Ten_lop_hp"), "isActive", False)
                        f.btnLuu.PerformClick()
                    End Sub)
            End Using
            Assert.True(hidden)
        Finally
            Connect.Execute("DELETE FROM TCT_ChonDoiTuongThi_MonChuaChon_FieldName WHERE UserID = N'" & user & "'")
            DropExamTerm(ids)
        End Try
    End Sub
    ' The year plans listed from the registration periods (lorlaVia_DanhSachKeHoachNam): its grid button creates a year
    ' plan (frmLapKeHoachNamCreate), which the list then shows.
    <Fact>
    Public Sub DanhSachKeHoachNam_CreatesAYearPlanAndListsIt()
        ' Uses a fixed school year that the screen creates and PlanTests.DeleteTermPlan removes.
        Const namHoc As String = "2095-2096"
        Try
            Assert.True(Program.SignIn("admin"))
            Dim listed As Boolean
            Using frm As New lorlaVia_DanhSachDotDangKy()
                frm.Show()
                DirectoryScreenTests.Steps(Sub() frm.btnKeHoachNamDanhSach.PerformClick(), "OK",
                    Sub(d As lorlaVia_DanhSachKeHoachNam)
                        d.grvDanhSachNam.FocusedRowHandle = 0
                        ' GridColumn4 on row 0 opens frmLapKeHoachNamCreate; listed is read after
                        ' that dialog's handler has run.
                        CatalogueScreenTests.PressCell(d.grvDanhSachNam, d.GridColumn4)
                        listed = Enumerable.Range(0, d.grvDanhSachNam.RowCount).Any(Function(h) Equals(d.grvDanhSachNam.GetRowCellValue(h, "Nam_hoc"), namHoc))
                    End Sub,
                    Sub(c As frmLapKeHoachNamCreate)
                        ' Single requires the create form to have exactly one TextBox. The first
                        ' NumericUpDown is set to 4, and the button captioned "Tạo" creates the
                        ' plan.
                        c.Controls.OfType(Of TextBox)().Single().Text = namHoc
                        c.Controls.OfType(Of NumericUpDown)().First().Value = 4
                        c.Controls.OfType(Of Button)().First(Function(b) b.Text = "Tạo").PerformClick()
                    End Sub)
            End Using
            Assert.True(listed)
            ' The plan must hold as many PLAN_KeHoachTuan rows as the number typed, which is 4.
            Assert.Equal(4, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KeHoachTuan t JOIN PLAN_KeHoachNam n ON n.ID_kh = t.ID_kh WHERE n.Nam_hoc = N'" & namHoc & "'")))
        Finally
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
    ' A lecturer's busy and priority times (lorlaVia_ThamSoGiaoViens' grid buttons "Phạm vi bận" and "Phạm vi ưu tiên") for
    ' the focused lecturer, no row ticked: the scope dialog opens and what it confirms is kept for that lecturer alone. The
    ' list's subject flag counts only the subjects the lecturer still teaches.
    <Fact>
    Public Sub ThamSoGiaoViens_KeepsTheTimesOfTheFocusedLecturer()
        Const gv As String = "00000000-0000-0000-0000-0000000000da", other As String = "00000000-0000-0000-0000-0000000000dc"
        ' gv's only subject row in PLAN_GiaoVienMonDay has isDelete 1. The other lecturer has no
        ' such row; it is there to show that nothing is written for a lecturer who was not
        ' focused.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'" & gv & "', N'PV-GV2', N'Giảng viên thời gian'), (N'" & other & "', N'PV-GV4', N'Giảng viên khác')" & vbCrLf &
                        "INSERT INTO PLAN_GiaoVienMonDay (ID_cb, ID_mon, ID_bm, isDelete) VALUES (N'" & gv & "', 1, 0, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThamSoGiaoViens()
                frm.Show()
                Dim h = RowOf(frm.grvDanhSachGiaoVien, "ID_cb", gv)
                Assert.False(CBool(frm.grvDanhSachGiaoVien.GetRowCellValue(h, "isPham_vi_mon")))
                For Each column In {frm.GridColumn3, frm.GridColumn4}
                    ' Focus is set on gv's row before each press, so both presses act on that
                    ' lecturer whatever the previous dialog left focused.
                    frm.grvDanhSachGiaoVien.FocusedRowHandle = h
                    DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSachGiaoVien, column), "OK",
                        Sub(d As lorlaVia_XacDinhPhamVi)
                            ' The same note is saved from both GridColumn3 and GridColumn4, so
                            ' each of the two tables must hold it.
                            d.txtGhi_chu.Text = "Buổi sáng"
                            d.btnDuyet.PerformClick()
                        End Sub)
                Next
            End Using
            For Each table In {"ML_ThamSoGiaoVienBans", "ML_ThamSoGiaoVienUuTiens"}
                ' ExecuteScalar reads the first row for gv, and the other lecturer must have no
                ' row in either table.
                Assert.Equal("Buổi sáng", Connect.ExecuteScalar("SELECT Ghi_chu FROM " & table & " WHERE ID_cb = N'" & gv & "'"))
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM " & table & " WHERE ID_cb = N'" & other & "'")))
            Next
        Finally
            Connect.Execute("DELETE FROM ML_ThamSoGiaoVienBans WHERE ID_cb IN (N'" & gv & "', N'" & other & "')" & vbCrLf & "DELETE FROM ML_ThamSoGiaoVienUuTiens WHERE ID_cb IN (N'" & gv & "', N'" & other & "')" & vbCrLf &
                            "DELETE FROM PLAN_GiaoVienMonDay WHERE ID_cb = N'" & gv & "'" & vbCrLf & "DELETE FROM PLAN_GiaoVien WHERE ID_cb IN (N'" & gv & "', N'" & other & "')")
        End Try
    End Sub

    ' A lecturer's priority times edited in lorlaVia_ThamSoGiaoVienUuTiens (grid button "Sửa"): the placeholder row of a
    ' lecturer without conditions keeps the edit as the lecturer's, and a condition edited again shows and keeps its note.
    <Fact>
    Public Sub ThamSoGiaoVienUuTiens_EditKeepsTheLecturerAndTheNote()
        Const gv As String = "00000000-0000-0000-0000-0000000000db"
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'" & gv & "', N'PV-GV3', N'Giảng viên ưu tiên')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThamSoGiaoVienUuTiens(gv)
                frm.Show()
                ' GridColumn7 is pressed on the row the grid focuses first; the saved note must
                ' carry gv's ID_cb.
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn7), "OK",
                    Sub(d As lorlaVia_XacDinhPhamVi)
                        d.txtGhi_chu.Text = "Chiều thứ hai"
                        d.btnDuyet.PerformClick()
                    End Sub)
                Assert.Equal("Chiều thứ hai", Connect.ExecuteScalar("SELECT Ghi_chu FROM ML_ThamSoGiaoVienUuTiens WHERE ID_cb = N'" & gv & "'"))
                ' Row 0 is now the saved condition. Opening it again must show its note, and
                ' confirming must keep it.
                frm.grvDanhSach.FocusedRowHandle = 0
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn7), "OK",
                    Sub(d As lorlaVia_XacDinhPhamVi)
                        Assert.Equal("Chiều thứ hai", d.txtGhi_chu.Text)
                        d.btnDuyet.PerformClick()
                    End Sub)
            End Using
            Assert.Equal("Chiều thứ hai", Connect.ExecuteScalar("SELECT Ghi_chu FROM ML_ThamSoGiaoVienUuTiens WHERE ID_cb = N'" & gv & "'"))
        Finally
            ' Cleanup also deletes priority rows whose ID_cb is NULL, together with gv's rows and
            ' the lecturer.
            Connect.Execute("DELETE FROM ML_ThamSoGiaoVienUuTiens WHERE ID_cb = N'" & gv & "' OR ID_cb IS NULL" & vbCrLf & "DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
        End Try
    End Sub
End Class
