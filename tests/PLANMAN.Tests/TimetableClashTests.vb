' Drives the credit-class planning screen lorlaVia_LopHocPhanTinChi_DanhSach against a live
' database. Each test builds a throwaway registration period with MakePeriod and opens it through
' OpenPeriod. It then edits cells or clicks buttons and reads the tables back to check what was
' saved. MakePeriod returns a dictionary of new identity values; the tests use it to find rows and
' pass it to Remove in a Finally block, so a failed assertion still deletes the rows. Actions that
' can raise a message run inside a Dialogs scope, and the xUnit Collection attribute keeps these
' tests serial with the others in "Program".
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The credit-class plan of a registration period (lorlaVia_LopHocPhanTinChi_DanhSach): the period opened from the
' menu lists its subjects and their classes; a session placed in the grid is checked against the other sessions.
<Collection("Program")>
Public Class TimetableClashTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' A period (Nam_hoc 2099-2100, the newest, so the chooser offers it first) with one subject and its scope, a room,
    ' a lecture class A with a practice group A1 and a lecture class B; B meets Thứ 3 periods 1-3 in the room, A1 Thứ 5.
    Friend Shared Function MakePeriod() As Dictionary(Of String, Integer)
        Dim k As New Dictionary(Of String, Integer)
        k("he") = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'TC-Hệ')")
        k("lop") = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Tinh_chat) VALUES (N'TC-Lớp', " & k("he") & ", 2099, 0)")
        k("ky") = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'2099-2100', 1, '2099-09-01', '2099-12-31')")
        k("mon") = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TC-M', N'TC Mạng máy tính')")
        k("montc") = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, Ky_hieu_lop_tc) VALUES (" & k("ky") & ", " & k("mon") & ", 3, N'TC-M')")
        ' The scope row's id is not kept because Remove deletes scope rows by ID_mon_tc.
        Connect.Execute("INSERT INTO PLAN_PhamViDangKy_TC (ID_mon_tc, ID_he, Khoa_hoc, ID_khoa, ID_nganh, ID_chuyen_nganh) VALUES (" & k("montc") & ", " & k("he") & ", 2099, 0, 0, 0)")
        k("phong") = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'TC-P1')")
        ' lop takes the class name, STT_lop, isThuc_hanh (1 marks a practice group) and ID_lop_lt
        ' (the lecture class a practice group hangs under, 0 for a lecture class). Every class
        ' gets 10-40 students and 3 periods a week.
        Dim lop = Function(name As String, stt As Integer, th As Integer, lt As Integer) NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, isThuc_hanh, ID_lop_lt, Huy_lop, So_sv_min, So_sv_max, So_tiet_tuan) VALUES (" & k("montc") & ", N'" & name & "', " & stt & ", " & th & ", " & lt & ", 0, 10, 40, 3)")
        k("A") = lop("TC-A", 1, 0, 0)
        ' A1 passes A's id, so A1 is listed in the practice grid when lecture class A is focused.
        k("A1") = lop("TC-A1", 1, 1, k("A"))
        k("B") = lop("TC-B", 2, 0, 0)
        ' su stores a session from Tiet 0 for 3 periods. The room is passed as SQL text, so "NULL"
        ' leaves a session roomless. Stored days run two below the grid's: Thu 1 shows as 3, as
        ' the first test reads back.
        Dim su = Function(l As Integer, thu As Integer, phong As String) NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc, ID_phong, Tu_ngay, Den_ngay) VALUES (" & l & ", " & thu & ", 0, 3, 0, " & phong & ", '2099-09-01', '2099-12-31')")
        ' A session with Thu -1 has no day; the printed timetable shows it with empty time and
        ' room.
        k("skA") = su(k("A"), -1, "NULL")
        k("skA1") = su(k("A1"), 3, k("phong").ToString)
        ' B and A1 use the same room on different stored days (1 and 3). The clash test exploits
        ' this by moving A1 onto B's day.
        k("skB") = su(k("B"), 1, k("phong").ToString)
        Return k
    End Function

    ''' <summary>
    ''' Deletes children before parents: sessions, classes, scope and subject, then the catalog
    ''' rows. Sessions go first because their subquery finds them through the classes deleted next.
    ''' Rows a test adds beyond MakePeriod's must be deleted by that test.
    ''' </summary>
    Friend Shared Sub Remove(k As Dictionary(Of String, Integer))
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & k("montc") & ")")
        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & k("montc"))
        Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & k("montc"))
        Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & k("montc"))
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & k("mon"))
        Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & k("phong"))
        Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & k("ky"))
        Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & k("lop"))
        Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & k("he"))
    End Sub

    ' Opens the screen on the period (menu "Mở kế hoạch kỳ") and focuses its one subject.
    Friend Shared Function OpenPeriod() As lorlaVia_LopHocPhanTinChi_DanhSach
        Assert.True(Program.SignIn("admin"))
        Dim frm As New lorlaVia_LopHocPhanTinChi_DanhSach()
        frm.Show()
        Using answer As New Dialogs("Chọn")
            ' The period chooser raised by Open_KeHoachKy falls inside the Dialogs scope given
            ' "Chọn". The period is therefore open before the subject grid is touched.
            frm.Open_KeHoachKy.PerformClick()
            ' Row 0 is the period's one subject; focusing and selecting it loads its classes into
            ' the class grids.
            frm.grvHocPhanTC.FocusedRowHandle = 0
            frm.grvHocPhanTC.SelectRow(0)
        End Using
        Return frm
    End Function

    <Fact>
    Public Sub OpenedPeriod_ListsItsSubjectsAndTheSessionsOfTheirLectureClasses()
        Dim k = MakePeriod()
        Try
            Using frm = OpenPeriod()
                ' The header is built from the period's Hoc_ky 1, Nam_hoc and Dot 1.
                Assert.Equal("HỌC KỲ 1 NĂM HỌC 2099-2100 ĐỢT 1", frm.lblThongTinDotTinChi.Text)
                Assert.Equal(1, frm.grvHocPhanTC.RowCount)
                Assert.Equal("TC Mạng máy tính", frm.grvHocPhanTC.GetRowCellValue(0, "Ten_mon"))
                Dim v = frm.grvLopTinChiLT_List
                ' Only lecture classes A and B are listed, in that order; practice group A1 is not
                ' in this grid.
                Assert.Equal({k("A"), k("B")}, Enumerable.Range(0, v.RowCount).Select(Function(h) CInt(v.GetRowCellValue(h, "ID_lop_tc"))).ToArray())
                ' Row 1 is B. Its stored Thu 1 shows as 3, and Tiet 0 with So_tiet 3 ends at
                ' Den_tiet 3, i.e. periods 1-3.
                Assert.Equal(3, CInt(v.GetRowCellValue(1, "Thu")))
                Assert.Equal(3, CInt(v.GetRowCellValue(1, "Den_tiet")))
            End Using
        Finally
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub SessionPlacedOnATakenRoom_IsReportedAndLosesTheRoom_AFreeDayIsSaved()
        Dim k = MakePeriod()
        Try
            Using frm = OpenPeriod()
                ' Lecture row 0 is A, so the practice grid lists A1.
                frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                frm.grvLopTinChiLT_List.SelectRow(0)
                Dim v = frm.grvLopTinChiTH_List
                Assert.Equal(k("A1"), CInt(v.GetRowCellValue(0, "ID_lop_tc")))
                v.FocusedRowHandle = 0
                v.FocusedColumn = frm.colThu1
                Using answer As New Dialogs("OK")
                    ' Grid day 3 is stored as Thu 1, which is B's day. B already holds TC-P1 then,
                    ' so the clash message appears.
                    v.SetRowCellValue(0, frm.colThu1, 3)
                    Assert.Contains(answer.Seen, Function(s) s.Contains("Trùng phòng TC-P1"))
                End Using
                ' After the clash, the new day is kept but the session's room is emptied.
                Dim row = Connect.SelectTable("SELECT Thu, ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skA1")).Rows(0)
                Assert.Equal(1, CInt(row("Thu")))
                Assert.True(IsDBNull(row("ID_phong")))
                Using answer As New Dialogs("OK")
                    ' Grid day 4 is stored as Thu 2, free of B. No message appears, and TC-P1 is
                    ' saved on A1's session again.
                    v.SetRowCellValue(0, frm.colThu1, 4)
                    Assert.Empty(answer.Seen)
                End Using
                row = Connect.SelectTable("SELECT Thu, ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skA1")).Rows(0)
                Assert.Equal(2, CInt(row("Thu")))
                Assert.Equal(k("phong"), CInt(row("ID_phong")))
            End Using
        Finally
            Remove(k)
        End Try
    End Sub

    ' A practice session of the first shift (periods 1-3) moved to start at period 14 would run to period 16, past the third
    ' shift: it is refused and the session stays where it was; moved to start at period 13 it is saved, in the third shift.
    <Fact>
    Public Sub PracticeSessionRunningPastTheThirdShift_IsRefused_OneWithinItIsSavedInThatShift()
        Dim k = MakePeriod()
        Try
            Using frm = OpenPeriod()
                frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                frm.grvLopTinChiLT_List.SelectRow(0)
                Dim v = frm.grvLopTinChiTH_List
                v.FocusedRowHandle = 0
                v.FocusedColumn = frm.colTu_tiet1
                Using answer As New Dialogs("OK")
                    v.SetRowCellValue(0, frm.colTu_tiet1, 14)
                    Assert.Contains(answer.Seen, Function(s) s.Contains("sang tiết học của ca học khác"))
                    ' Stored Tiet is still 0, so the refused start left the session as it was.
                    Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT Tiet FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skA1"))))
                    v.SetRowCellValue(0, frm.colTu_tiet1, 13)
                    v.SetRowCellValue(0, frm.colTu_tiet1, 9) ' periods 9-11 of the third-shift row run past the second shift: refused
                End Using
            End Using
            ' Start period 13 is stored zero-based as Tiet 12, with So_tiet 3 and Ca_hoc 2 (the
            ' third shift counting from 0). The later refused move to 9 left these values
            ' untouched.
            Assert.Equal("12 3 2", String.Join(" ", Connect.SelectTable("SELECT Tiet, So_tiet, Ca_hoc FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skA1")).Rows(0).ItemArray))
        Finally
            Remove(k)
        End Try
    End Sub

    ' Both class grids sorted by class number, last first: a day typed on the first row is saved to that row's session (B,
    ' and a second practice group A2), and a start period typed on a row in a shift is saved as the block the grid shows.
    <Fact>
    Public Sub SessionsEditedInSortedGrids_AreSavedToTheirOwnRows_AsTheShiftsBlock()
        Dim k = MakePeriod()
        ' A2 is a second practice group of A with STT_lop 2 and no student limits. Its session
        ' below starts on stored Thu 3.
        Dim a2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, isThuc_hanh, ID_lop_lt, Huy_lop, So_tiet_tuan) VALUES (" & k("montc") & ", N'TC-A2', 2, 1, " & k("A") & ", 0, 3)")
        Dim skA2 = NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc) VALUES (" & a2 & ", 3, 0, 3, 0)")
        Try
            Using frm = OpenPeriod(), answer As New Dialogs("OK")
                ' In descending order the lecture grid shows B (STT 2) above A, and the practice
                ' grid shows A2 above A1.
                frm.colSTT_lop.SortOrder = DevExpress.Data.ColumnSortOrder.Descending
                frm.colSTT.SortOrder = DevExpress.Data.ColumnSortOrder.Descending
                ' Row 1 of the descending lecture grid is A, so the practice grid holds A's
                ' groups.
                frm.grvLopTinChiLT_List.FocusedRowHandle = 1
                frm.grvLopTinChiLT_List.SelectRow(1)
                For Each e In {New With {.v = frm.grvLopTinChiLT_List, .thu = frm.colThu, .tiet = frm.colTu_tiet}, New With {.v = frm.grvLopTinChiTH_List, .thu = frm.colThu1, .tiet = frm.colTu_tiet1}}
                    e.v.FocusedRowHandle = 0
                    e.v.FocusedColumn = e.thu
                    ' Grid day 6 is stored as Thu 4 on the session of each grid's row 0: B and A2,
                    ' not A and A1. Edits therefore follow the sorted row.
                    e.v.SetRowCellValue(0, e.thu, 6)
                Next
                frm.grvLopTinChiLT_List.FocusedColumn = frm.colTu_tiet
                ' Start period 3 on B's row is saved as Tiet 0 with So_tiet 5 (periods 1-5), not
                ' as 3-5.
                frm.grvLopTinChiLT_List.SetRowCellValue(0, frm.colTu_tiet, 3)
            End Using
            Assert.Equal("4 0 5", String.Join(" ", Connect.SelectTable("SELECT Thu, Tiet, So_tiet FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skB")).Rows(0).ItemArray))
            Assert.Equal(4, CInt(Connect.ExecuteScalar("SELECT Thu FROM PLAN_SukiensTinChi_TC WHERE ID = " & skA2)))
        Finally
            Remove(k)
        End Try
    End Sub

    ' A locked subject makes the grids of its classes read-only; the next subject focused, not locked, can be edited again.
    <Fact>
    Public Sub LockedSubject_LocksItsClassGrids_TheNextSubjectsAreEditable()
        Dim k = MakePeriod()
        Connect.Execute("UPDATE PLAN_MonTinChi_TC SET Locked = 1 WHERE ID_mon_tc = " & k("montc"))
        ' The second subject reuses the same catalog subject and gets its own scope, so it appears
        ' in the same period. It is not locked.
        Dim m2 = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, Ky_hieu_lop_tc) VALUES (" & k("ky") & ", " & k("mon") & ", 3, N'TC-M2')")
        Connect.Execute("INSERT INTO PLAN_PhamViDangKy_TC (ID_mon_tc, ID_he, Khoa_hoc, ID_khoa, ID_nganh, ID_chuyen_nganh) VALUES (" & m2 & ", " & k("he") & ", 2099, 0, 0, 0)")
        Dim c = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, isThuc_hanh, ID_lop_lt, Huy_lop) VALUES (" & m2 & ", N'TC-C', 1, 0, 0, 0)")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc) VALUES (" & c & ", -1, 0, 3, 0)")
        Try
            Using frm = OpenPeriod()
                Dim v = frm.grvHocPhanTC
                ' The locked subject comes first, so the second pass checks that read-only is
                ' lifted when focus moves to an unlocked subject.
                For Each id In {k("montc"), m2}
                    Dim h = Enumerable.Range(0, v.RowCount).First(Function(i) CInt(v.GetRowCellValue(i, "ID_mon_tc")) = id)
                    v.FocusedRowHandle = h
                    v.SelectRow(h)
                    frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                    frm.grvLopTinChiLT_List.SelectRow(0)
                    ' Expects both day columns read-only (True, True) for the locked subject and
                    ' editable (False, False) for m2.
                    Assert.Equal({id <> m2, id <> m2}, {frm.colThu.OptionsColumn.ReadOnly, frm.colThu1.OptionsColumn.ReadOnly})
                Next
            End Using
        Finally
            ' m2's rows are removed here because Remove only clears rows of k("montc") before
            ' deleting the catalog subject and period that m2 also uses.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & c)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & c)
            Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & m2)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & m2)
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingTheFocusedLectureClass_RemovesItWithItsSessions()
        Dim k = MakePeriod()
        Try
            Using frm = OpenPeriod(), answer As New Dialogs("Yes")
                ' Unsorted row 1 is B.
                frm.grvLopTinChiLT_List.FocusedRowHandle = 1
                frm.cmdXoa_ESSLTC.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Xoá thành công"))
            End Using
            ' Only A and its practice group A1 remain, read in ID order.
            Assert.Equal({k("A"), k("A1")}, Connect.SelectTable("SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & k("montc") & " ORDER BY ID_lop_tc").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray())
            ' B's session was deleted along with B.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skB"))))
        Finally
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub UpdatingTheClasses_SavesTheEditedPlacesAndTheFreePlaces()
        Dim k = MakePeriod()
        Try
            Using frm = OpenPeriod(), answer As New Dialogs("OK")
                frm.grvLopTinChiLT_List.SelectRow(0)
                ' Raises A's maximum from 40 to 55.
                frm.grvLopTinChiLT_List.SetRowCellValue(0, frm.colSo_sv_max, 55)
                frm.cmdCapNhat_LopTinCHi.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Cập nhật thành công"))
            End Using
            Dim r = Connect.SelectTable("SELECT Ten_lop_hp, So_sv_max, Cho_trong FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("A")).Rows(0)
            ' The name is unchanged. Cho_trong is saved equal to the new maximum, 55.
            Assert.Equal({"TC-A", "55", "55"}, {CStr(r(0)), CStr(r(1)), CStr(r(2))})
        Finally
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub ClearingRooms_EmptiesTheRoomOfTheTickedSessionsOnly()
        Dim k = MakePeriod()
        ' A is given the room as well, so there is a room that must survive.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & k("phong") & " WHERE ID = " & k("skA"))
        Try
            Using frm = OpenPeriod(), answer As New Dialogs("OK")
                Dim v = frm.grvLopTinChiLT_List
                ' Only B's row (row 1) is ticked through Chon.
                v.SetRowCellValue(1, "Chon", 1)
                v.FocusedRowHandle = 1
                frm.cmdXoa_ESSPHLT.PerformClick()
                Assert.Empty(answer.Seen)
            End Using
            ' skA was inserted before skB, so ORDER BY ID puts A's room first.
            Dim rooms = Connect.SelectTable("SELECT ID, ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID IN (" & k("skA") & ", " & k("skB") & ") ORDER BY ID").Rows
            Assert.Equal(k("phong"), CInt(rooms(0)("ID_phong")))
            Assert.True(IsDBNull(rooms(1)("ID_phong")))
        Finally
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub PrintedTimetable_ListsEachSessionWithItsClassDayPeriodsAndRoom()
        Dim k = MakePeriod()
        Try
            Using frm = OpenPeriod(), answer As New Dialogs()
                frm.InThờiKhóaBiểuToolStripMenuItem.PerformClick()
                ' Exactly one message is seen when the menu item is clicked.
                Assert.Single(answer.Seen)
                ' The rows the menu prints: one per session of the period's subjects.
                Dim tb = frm.InBaoCao_TKB_TinChi(1, "2099-2100", 0)
                ' Ten_lop_tc is Ky_hieu_lop_tc plus N and STT_lop, so A1 shares A's "N1". A has no
                ' day or room, so its time and room are empty. B's stored Thu 1 prints as Thứ 3
                ' with periods 1-3.
                Assert.Equal({"TC-M(N1)||", "TC-M(N1)|Thứ 5(1-3)|TC-P1", "TC-M(N2)|Thứ 3(1-3)|TC-P1"},
                             tb.Rows.Cast(Of DataRow)().Select(Function(r) r("Ten_lop_tc") & "|" & r("Thoi_gian") & "|" & r("Phong_hoc")).ToArray())
                ' As printed, a session's dates (TuDen_Ngay) fit on one line of their column.
                Dim rep = New TorvoLor.lorlaVia_ReportView(gobjUser, "", tb.DefaultView, "T", "", "", "", "", "", "").CreateReport("Bo_mon")
                Dim cell = rep.Bands.OfType(Of DevExpress.XtraReports.UI.DetailBand)().Single().Controls.OfType(Of DevExpress.XtraReports.UI.XRTable)().Single().Rows(0).Cells(2)
                ' MeasureText returns pixels. Times 100/96 converts 96-DPI pixels into hundredths
                ' of an inch, the XtraReports default unit of WidthF. The dates must then be
                ' narrower than the third cell of the detail table's first row.
                Assert.True(TextRenderer.MeasureText(tb.Rows(0)("TuDen_Ngay").ToString(), cell.Font).Width * 100 / 96 < cell.WidthF, cell.WidthF.ToString())
            End Using
        Finally
            Remove(k)
        End Try
    End Sub

    ' Its "In thời khóa biểu" before a period is opened asks for one, as the views of the same menu do.
    <Fact>
    Public Sub PrintedTimetable_BeforeAPeriodIsOpened_AsksForOne()
        Assert.True(Program.SignIn("admin"))
        Using frm As New lorlaVia_LopHocPhanTinChi_DanhSach(), answer As New Dialogs("OK")
            frm.Show()
            frm.InThờiKhóaBiểuToolStripMenuItem.PerformClick()
            Assert.Contains(answer.Seen, Function(s) s.Contains("Bạn chọn kỳ đăng ký"))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingTheFocusedSubject_RemovesItWithItsClassesAndScope()
        Dim k = MakePeriod()
        Try
            Using frm = OpenPeriod(), answer As New Dialogs("Yes")
                ' OpenPeriod focused the only subject, and "Yes" confirms the deletion.
                frm.Del_HocPhan.PerformClick()
                Assert.Equal(0, frm.grvHocPhanTC.RowCount)
            End Using
            ' Each table keyed by ID_mon_tc must have no rows left for the subject.
            For Each t In {"PLAN_MonTinChi_TC", "PLAN_LopTinChi_TC", "PLAN_PhamViDangKy_TC"}
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM " & t & " WHERE ID_mon_tc = " & k("montc"))))
            Next
        Finally
            Remove(k)
        End Try
    End Sub
End Class
