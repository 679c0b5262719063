' Exercises the room-division screen lorlaVia_ChiaSoLuongPhong against the database reached
' through Connect. Each test seeds its own exam period with Data, which makes one subject, 990051,
' taken by three students of one credit class. It then adds rooms, plans or exam organisation
' rows, opens the screen with Open, presses a button or edits a cell, and reads the result back
' with Rooms and Placed. Every test's Finally block calls Remove, which deletes by the period id,
' the fixed subject id 990051 and the ER- prefixes, so any newly seeded row must match one of
' those or be added there. The Program collection keeps these tests from running in parallel with
' the others in that collection.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Dividing an exam period's subjects into rooms (lorlaVia_ChiaSoLuongPhong): the room and candidate jobs.
<Collection("Program")>
Public Class ExamRoomDivisionTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' A period (Lan_thi 1) whose subject 990051 is taken by three students (ER-SV1..3) of a credit class; returns the period.
    Private Shared Function Data(year As Integer) As Integer
        ' The period is term 2 of the school year written year-(year+1), so 2029 gives Nam_hoc
        ' 2029-2030 and dates 2029-12-01 to 2029-12-20; Open picks the same year and term 2 on the
        ' screen, and the two must agree.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, Tu_ngay, Den_ngay) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', 1, '" & year & "-12-01', '" & year & "-12-20')")
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop) VALUES (N'ER-LOP')")
        Dim loptc = NewId("INSERT INTO PLAN_LopTinChi_TC (Ten_lop_hp) VALUES (N'ER-LHP')")
        ' The subject row links 990051 to the new credit class with Group 0 and component 0, the
        ' same subject, Group and component that Room, Generated and the plan inserts in the tests
        ' write.
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ten_mon, So_phut_thi) VALUES (990051, N'Môn chia phòng', 90)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi, ID_lop_tc, ID_nguon_du_lieu) VALUES (" & dot & ", 990051, 0, 0, " & loptc & ", 0)")
        ' Student ids are a fixed prefix with i appended, and codes run ER-SV1 to ER-SV3; Remove
        ' finds them again by that prefix with % and by ER-SV%, and Chr(64 + i) names them with
        ' the letters A, B and C.
        For i As Integer = 1 To 3
            Dim sv = "00000000-0000-0000-0000-0000000000d" & i
            ' Each student is in the administrative class with Trang_thai 0 and in the credit
            ' class with Duyet 1 and Huy_dang_ky 0; the three inserts go to the server as one
            ' batch separated by line breaks.
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & sv & "', N'ER-SV" & i & "', N'Sinh viên " & Chr(64 + i) & "')" & vbCrLf &
                            "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & sv & "', " & lop & ", 0)" & vbCrLf &
                            "INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky) VALUES (N'" & sv & "', " & loptc & ", 1, 0)")
        Next
        Return dot
    End Function

    ''' <summary>
    ''' Deletes whatever the tests in this class may have made for the period, the subject 990051
    ''' and the ER- catalogue rows.
    ''' </summary>
    Private Shared Sub Remove(dot As Integer)
        ' Child rows go before the rows they reference: organisation details and rooms before the
        ' organisation, candidates before the period's rooms, component marks before marks, rooms
        ' and floors before the building and campus, and the period's rooms, plans and subjects
        ' before the period, with the subject and classes last. Deletes keyed on 990051, the id
        ' prefix or ER- also clear rows that a run which stopped early left behind.
        Connect.Execute("DELETE FROM MARK_TochucThiChiTiet_TC WHERE ID_thi IN (SELECT ID_thi FROM MARK_TochucThi_TC WHERE ID_dot_thi = " & dot & ")" & vbCrLf &
                        "DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main IN (SELECT ID_thi FROM MARK_TochucThi_TC WHERE ID_dot_thi = " & dot & ")" & vbCrLf &
                        "DELETE FROM MARK_TochucThi_TC WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (SELECT ID_dot_thi_phong FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & ")" & vbCrLf &
                        "DELETE FROM TCT_DsDoiTuongDuThi WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM MARK_DiemThanhPhan_TC WHERE ID_diem IN (SELECT ID_diem FROM MARK_Diem_TC WHERE ID_mon = 990051)" & vbCrLf &
                        "DELETE FROM MARK_Diem_TC WHERE ID_mon = 990051" & vbCrLf &
                        "DELETE FROM dmThanhPhanMon WHERE Ky_hieu = N'ER-TP'" & vbCrLf &
                        "DELETE FROM ACC_TongHopCongNoHocPhi WHERE ID_sv LIKE N'00000000-0000-0000-0000-0000000000d%'" & vbCrLf &
                        "DELETE FROM STU_DanhSachKhongThi WHERE ID_mon = 990051" & vbCrLf &
                        "DELETE FROM MARK_ToChucThiDangKyCaiThienDiem WHERE ID_mon = 990051" & vbCrLf &
                        "DELETE FROM dmPhongHoc WHERE So_phong LIKE N'ER-%'" & vbCrLf &
                        "DELETE FROM dmTang WHERE Ma_tang LIKE N'ER-%'" & vbCrLf &
                        "DELETE FROM dmToaNha WHERE Ma_nha = N'ER-N'" & vbCrLf &
                        "DELETE FROM dmCoSoDaoTao WHERE Ma_co_so = N'ER-CS'" & vbCrLf &
                        "DELETE FROM dmGioThi WHERE Tiet = 86" & vbCrLf &
                        "DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv LIKE N'00000000-0000-0000-0000-0000000000d%'" & vbCrLf &
                        "DELETE FROM STU_DanhSach WHERE ID_sv LIKE N'00000000-0000-0000-0000-0000000000d%'" & vbCrLf &
                        "DELETE FROM STU_HoSoSinhVien WHERE Ma_sv LIKE N'ER-SV%'" & vbCrLf &
                        "DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM dmMonHoc WHERE ID_mon = 990051" & vbCrLf &
                        "DELETE FROM PLAN_LopTinChi_TC WHERE Ten_lop_hp = N'ER-LHP'" & vbCrLf &
                        "DELETE FROM STU_Lop WHERE Ten_lop = N'ER-LOP'")
    End Sub

    ' The screen opened on the period's only subject.
    Private Shared Function Open(year As Integer, dot As Integer) As lorlaVia_ChiaSoLuongPhong
        ' The sign-in has to succeed before the screen is created; if it fails, the assertion ends
        ' the test here and the caller's Finally still removes the seeded period.
        Assert.True(Program.SignIn("admin"))
        Dim frm As New lorlaVia_ChiaSoLuongPhong()
        frm.Show()
        ' Term is set to 1 and then to 2 so the last assignment is a real change, since a combo
        ' box raises its value-changed event only when the value differs; the screen ends on term
        ' 2, the term Data gives the period.
        frm.cmbNam_hoc.SelectedValue = year
        frm.cmbHoc_ky.SelectedValue = 1
        frm.cmbHoc_ky.SelectedValue = 2
        ' The period is set only after the year and term it belongs to.
        frm.luDot.EditValue = dot
        ' Focusing row 0 makes the only subject the focused one, which is the one the
        ' focused-subject actions in the tests act on.
        frm.grvDanhSach.FocusedRowHandle = 0
        Return frm
    End Function

    ''' <summary>
    ''' Adds a room of the period for subject 990051 with Group 0 and component 0, named as given
    ''' with size Si_so, and returns its id; Rooms later shows it as name:size, for example P 1:3.
    ''' </summary>
    Private Shared Function Room(dot As Integer, name As String, siSo As Integer) As Integer
        Return NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Si_so) VALUES (" & dot & ", N'990051', 0, 0, N'" & name & "', " & siSo & ")")
    End Function

    ' The subject generated into the exam organisation with one room (and unlocked since); returns the organisation's room.
    Private Shared Function Generated(dot As Integer, year As Integer) As Integer
        ' Makes one room P 1 of size 3, a plan with isGen 1 and isLock 0, an organisation row for
        ' term 2 of the same school year, and an organisation room that points back at P 1 through
        ' ID_dot_thi_phong; the copy test reads that organisation room back by ID_phong_thi.
        Dim r1 = Room(dot, "P 1", 3)
        Connect.Execute("INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, isLock, isGen) VALUES (" & dot & ", N'990051', 0, 0, 0, 1)")
        Dim thi = NewId("INSERT INTO MARK_TochucThi_TC (ID_dot_thi, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & dot & ", 990051, 2, N'" & year & "-" & (year + 1) & "')")
        Return NewId("INSERT INTO MARK_ToChucThiPhong_TC (ID_thi_main, ID_dot_thi_phong, Ten_phong) VALUES (" & thi & ", " & r1 & ", N'P 1')")
    End Function

    ' The candidates placed in the period's rooms: "room/student:number" with the column given.
    Private Shared Function Placed(dot As Integer, Optional extra As String = "''") As String()
        ' Each row becomes room/code:number followed by the text of the extra column. The default
        ' extra is the SQL literal '' so nothing follows, e.g. P 1/ER-SV1:001, and a NULL extra
        ' value also adds nothing. Rows are ordered by student code so the tests can compare whole
        ' arrays in a fixed order.
        Return Connect.SelectTable("SELECT p.Ten_phong, s.Ma_sv, t.SBD, " & extra & " FROM TCT_DotThi_ThiSinh t JOIN TCT_DotThi_Phong p ON p.ID_dot_thi_phong = t.ID_dot_thi_phong JOIN STU_HoSoSinhVien s ON s.ID_sv = t.ID_sv WHERE p.ID_dot_thi = " & dot & " ORDER BY s.Ma_sv").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("", r(0), "/", r(1), ":", r(2), r(3))).ToArray()
    End Function

    ' Presses a division that fills its rooms after awaited steps, until the last room has its credit classes written (its notice follows at once).
    Private Shared Sub PressAsync(item As DevExpress.XtraBars.BarItem, answer As String, lastRoom As Integer)
        ' The click returns before the division has filled its rooms, so the loop pumps the
        ' message queue with Application.DoEvents until the last room's Ten_lop_hps is no longer
        ' DBNull or 20 seconds have passed. The timeout only ends the wait and leaves the verdict
        ' to the caller's assertions; if lastRoom is not the room filled last, the wait can end
        ' too early.
        DirectoryScreenTests.Steps(Sub()
                                       item.PerformClick()
                                       Dim until = Date.Now.AddSeconds(20)
                                       While IsDBNull(Connect.ExecuteScalar("SELECT Ten_lop_hps FROM TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & lastRoom)) AndAlso Date.Now < until
                                           Application.DoEvents()
                                       End While
                                   End Sub, answer)
    End Sub

    ''' <summary>
    ''' Gives the rooms in name order as name:size joined by commas, e.g. P 1:2,P 2:1; a period
    ''' without rooms gives an empty string, which the delete test checks.
    ''' </summary>
    Private Shared Function Rooms(dot As Integer) As String
        Return String.Join(",", Connect.SelectTable("SELECT Ten_phong, Si_so FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & " ORDER BY Ten_phong").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
    End Function

    ' The ticked subject divided into the typed number of rooms; a room's note saved; all rooms ticked and deleted leave none.
    <Fact>
    Public Sub DividesTheTickedSubjectsIntoTheTypedNumberOfRooms_AndDeletesTheTickedRooms()
        ' Every test uses a school year four ahead of today and makes its own period, whose id all
        ' later inserts and Remove use.
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        Try
            Using frm = Open(year, dot)
                ' Ticking the subject's Chon cell selects it for the button that divides all
                ' ticked subjects.
                frm.grvDanhSach.SetRowCellValue(0, "Chon", True)
                DirectoryScreenTests.Steps(Sub() frm.btnChiaTheoSoPhongTichNhieu.PerformClick(), "Yes,OK=2")
                ' Three candidates over two rooms are expected as sizes 2 and 1, with the first
                ' room taking the extra candidate.
                Assert.Equal("P 1:2,P 2:1", Rooms(dot))
                Dim view = frm.grvDanhSachPhong
                ' The room grid must already list both rooms without the screen being reopened.
                Assert.Equal(2, view.RowCount)
                ' a room's note typed in its cell is saved once confirmed
                DirectoryScreenTests.Steps(Sub() view.SetRowCellValue(0, "Ghi_chu", "Phòng máy"), "Yes")
                ' Read from the table rather than the grid, so the test shows that the confirmed
                ' note reached the database.
                Assert.Equal("Phòng máy", Connect.ExecuteScalar("SELECT Ghi_chu FROM TCT_DotThi_Phong WHERE Ten_phong = N'P 1' AND ID_dot_thi = " & dot))
                ' The select-all box ticks both rooms; after the multiple delete, both the table
                ' and the room grid must be empty.
                frm.chkChonTatCaPhong.Checked = True
                DirectoryScreenTests.Steps(Sub() frm.btnXoaNhieu.PerformClick(), "Yes,OK")
                Assert.Equal("", Rooms(dot))
                Assert.Equal(0, view.RowCount)
            End Using
        Finally
            Remove(dot)
        End Try
    End Sub

    ' The focused subject divided into one room: the room takes every candidate, numbered by class and name.
    <Fact>
    Public Sub DividesTheFocusedSubjectIntoOneRoom_PlacingItsCandidates()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        Try
            Using frm = Open(year, dot)
                ' Waits on the highest Ten_lop_hps over the period's rooms because the room the
                ' division makes has no known id yet; MAX over no rows or only NULL values is
                ' NULL, so the loop runs until some room has its classes written or 20 seconds
                ' pass.
                DirectoryScreenTests.Steps(Sub()
                                               frm.mneChiaPhongTheoSoPhong.PerformClick()
                                               Dim until = Date.Now.AddSeconds(20)
                                               While IsDBNull(Connect.ExecuteScalar("SELECT MAX(Ten_lop_hps) FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot)) AndAlso Date.Now < until
                                                   Application.DoEvents()
                                               End While
                                           End Sub, "Yes,OK=1")
            End Using
            ' Checked after the screen is closed: one room of 3 takes every candidate, numbered
            ' 001 to 003. The students share one class and are named A, B and C in code order, so
            ' class-and-name order and code order agree here.
            Assert.Equal("P 1:3", Rooms(dot))
            Assert.Equal({"P 1/ER-SV1:001", "P 1/ER-SV2:002", "P 1/ER-SV3:003"}, Placed(dot))
        Finally
            Remove(dot)
        End Try
    End Sub

    ' The list's filters: students barred from the subject left out of its total; only subjects with a room below the typed size.
    <Fact>
    Public Sub FiltersTheBarredStudentsAndTheSubjectsWithASmallerRoom()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        ' A room of size 3 already exists, so the size filter has a room to compare with the typed
        ' limit.
        Room(dot, "P 1", 3)
        ' ER-SV2's id is listed as not sitting 990051 in term 2 of the period's school year.
        Connect.Execute("INSERT INTO STU_DanhSachKhongThi (Hoc_ky, Nam_hoc, ID_mon, ID_sv) VALUES (2, N'" & year & "-" & (year + 1) & "', 990051, N'00000000-0000-0000-0000-0000000000d2')")
        Try
            Using frm = Open(year, dot)
                Dim view = frm.grvDanhSach
                ' Without the filter, the total counts all three students; ticking the filter
                ' drops the barred one, so 3 becomes 2 without the screen being reopened.
                Assert.Equal(3, CInt(view.GetRowCellValue(0, "Tong_so")))
                frm.chkLocSinhVienKhongDuDieuKienDuThi.Checked = True
                Assert.Equal(2, CInt(view.GetRowCellValue(0, "Tong_so")))
                ' With the limit at 3, the room of 3 is not below it and the list is empty;
                ' raising the limit to 4 brings the subject back while the box stays ticked, so
                ' the list follows the typed value as well as the box.
                frm.nrSiSoDuKienToiDaTrongPhongThi.Value = 3
                frm.chkLocSiSoDuKienToiDa.Checked = True
                Assert.Equal(0, view.RowCount)
                frm.nrSiSoDuKienToiDaTrongPhongThi.Value = 4
                Assert.Equal(1, view.RowCount)
            End Using
        Finally
            Remove(dot)
        End Try
    End Sub

    ' Deleting the ticked (all) subjects' plans: the list makes each a fresh, unlocked plan again from the period's subjects.
    <Fact>
    Public Sub DeletesTheTickedSubjectsPlans_WhichStartAgainUnlocked()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        ' A locked plan with four rooms; its id is kept to show that the delete replaces the row
        ' instead of updating it.
        Dim plan = NewId("INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, isLock, So_luong_phong) VALUES (" & dot & ", N'990051', 0, 0, 1, 4)")
        Try
            Using frm = Open(year, dot)
                Assert.True(CBool(frm.grvDanhSach.GetRowCellValue(0, "isLock")))
                ' Select-all ticks the single subject before the delete.
                frm.chkChonAllLop.Checked = True
                frm.btnXoaMon.PerformClick()
                ' Single fails unless exactly one plan is left for the period.
                Dim row = Connect.SelectTable("SELECT ID_dot_thi_du_kien, isLock, So_luong_phong FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot).Rows.Cast(Of DataRow)().Single()
                Assert.NotEqual(plan, CInt(row(0)))
                ' The new plan must be unlocked and have So_luong_phong 0; both checks are made as
                ' one array comparison.
                Assert.Equal({False, True}, {CBool(row(1)), CInt(row(2)) = 0})
                Assert.False(CBool(frm.grvDanhSach.GetRowCellValue(0, "isLock")))
            End Using
        Finally
            Remove(dot)
        End Try
    End Sub

    ' The rooms ticked in the room picker become the subject's rooms: each filled to its capacity, the last with the rest.
    <Fact>
    Public Sub DividesTheFocusedSubjectIntoTheTickedRooms()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        ' A campus, a building and two floors carry the catalogue rooms ER-101 and ER-201, each of
        ' capacity 2; the three candidates then fill the first to 2 and leave 1 for the second.
        Dim cs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'ER-CS', N'Cơ sở thi')")
        Dim nha = NewId("INSERT INTO dmToaNha (ID_co_so, Ma_nha, Ten_nha) VALUES (" & cs & ", N'ER-N', N'Nhà thi')")
        Dim tang1 = NewId("INSERT INTO dmTang (Ma_tang, Ten_tang) VALUES (N'ER-T1', N'Tầng 1')")
        Dim tang2 = NewId("INSERT INTO dmTang (Ma_tang, Ten_tang) VALUES (N'ER-T2', N'Tầng 2')")
        Dim p1 = NewId("INSERT INTO dmPhongHoc (ID_co_so, ID_nha, ID_tang, So_phong, Suc_chua) VALUES (" & cs & ", " & nha & ", " & tang1 & ", N'ER-101', 2)")
        Dim p2 = NewId("INSERT INTO dmPhongHoc (ID_co_so, ID_nha, ID_tang, So_phong, Suc_chua) VALUES (" & cs & ", " & nha & ", " & tang2 & ", N'ER-201', 2)")
        Try
            Using frm = Open(year, dot)
                DirectoryScreenTests.Steps(Sub() frm.btnChiaPhongTheoTichPhong.PerformClick(), "OK",
                    Sub(d As lorlaVia_ChonPhongHoc)
                        ' Ticks exactly the rooms whose So_phong starts with ER- and unticks every
                        ' other row, so only the two seeded rooms are picked before the picker is
                        ' approved.
                        For h = 0 To d.grvDanhSach.RowCount - 1
                            d.grvDanhSach.SetRowCellValue(h, "Chon", CStr(d.grvDanhSach.GetRowCellValue(h, "So_phong")).StartsWith("ER-"))
                        Next
                        d.btnDuyet.PerformClick()
                    End Sub)
                ' Rooms in name order with size and catalogue room: P 1 takes ER-101 with 2, and P
                ' 2 takes ER-201 with the remaining 1.
                Assert.Equal({"P 1:2:" & p1, "P 2:1:" & p2}, Connect.SelectTable("SELECT Ten_phong, Si_so, ID_phong FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & " ORDER BY Ten_phong").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1) & ":" & r(2)).ToArray())
                Assert.Equal(2, frm.grvDanhSachPhong.RowCount)
            End Using
        Finally
            Remove(dot)
        End Try
    End Sub

    ' Retake/improvement division: only the approved candidates of the period's list, by student code, each with the term its mark goes to.
    <Fact>
    Public Sub DividesTheApprovedRetakeCandidatesIntoTheRooms()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        ' P 1 seats one candidate and P 2 seats two.
        Dim r1 = Room(dot, "P 1", 1), r2 = Room(dot, "P 2", 2)
        ' All three students are listed for the period's subject and credit class with type 2 and
        ' mark term 1 of 2020-2021; Duyet comes from comparing the code with ER-SV3, so ER-SV3 is
        ' the one not approved.
        Connect.Execute("INSERT INTO TCT_DsDoiTuongDuThi (ID_dot_thi, ID_mon, ID_lop_tc, ID_sv, Duyet, ID_loai_doi_tuong_thi, Hoc_ky, Nam_hoc, Dot_hoc) " &
                        "SELECT " & dot & ", 990051, m.ID_lop_tc, s.ID_sv, s.Ma_sv <> N'ER-SV3', 2, 1, N'2020-2021', 1 FROM TCT_DotThi_Mon m, STU_HoSoSinhVien s WHERE m.ID_dot_thi = " & dot & " AND s.Ma_sv LIKE N'ER-SV%'")
        Try
            Using frm = Open(year, dot)
                ' Waits on P 2, the room filled last.
                PressAsync(frm.btnChiaTuDong_ThiLaiCaiThien, "Yes,OK=3", r2)
            End Using
            ' ER-SV1 fills P 1's one seat, ER-SV2 goes to P 2 as 002, and ER-SV3 is left out; each
            ' placed candidate carries the mark term and year from the list.
            Assert.Equal({"P 1/ER-SV1:001 1 2020-2021", "P 2/ER-SV2:002 1 2020-2021"}, Placed(dot, "CONCAT(' ', t.Hoc_ky_diem, ' ', t.Nam_hoc_diem)"))
        Finally
            Remove(dot)
        End Try
    End Sub

    ' The automatic division leaves out the students listed as not sitting the subject this term.
    <Fact>
    Public Sub DividesTheCandidatesIntoTheRooms_LeavingOutThoseBarredFromTheExam()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        Dim r1 = Room(dot, "P 1", 1), r2 = Room(dot, "P 2", 2)
        ' ER-SV2's id is listed as not sitting 990051 in the period's term and school year.
        Connect.Execute("INSERT INTO STU_DanhSachKhongThi (Hoc_ky, Nam_hoc, ID_mon, ID_sv) VALUES (2, N'" & year & "-" & (year + 1) & "', 990051, N'00000000-0000-0000-0000-0000000000d2')")
        Try
            Using frm = Open(year, dot)
                PressAsync(frm.btnChiaTuDongLoaiBoGhiChuThi, "Yes,OK=3", r2)
            End Using
            ' With ER-SV2 left out, ER-SV1 fills P 1 and ER-SV3 goes to P 2 as 002, so numbers run
            ' on across rooms rather than restarting in each.
            Assert.Equal({"P 1/ER-SV1:001", "P 2/ER-SV3:002"}, Placed(dot))
        Finally
            Remove(dot)
        End Try
    End Sub

    ' The scan notes each candidate of the ticked subject: TTP when a component mark of the term is missing, NHP when fees are owed.
    <Fact>
    Public Sub NotesTheCandidatesMissingMarksOrOwingFees()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        Dim r1 = Room(dot, "P 1", 3)
        Dim tp = NewId("INSERT INTO dmThanhPhanMon (Ky_hieu, Ten_thanh_phan) VALUES (N'ER-TP', N'Chuyên cần')")
        ' All three students are already placed in P 1 with the note cũ for the scan to replace,
        ' and ER-SV3's fee balance Thieu_thua is -5.
        Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv, Ghi_chu) SELECT " & r1 & ", ID_sv, N'cũ' FROM STU_HoSoSinhVien WHERE Ma_sv LIKE N'ER-SV%'" & vbCrLf &
                        "INSERT INTO ACC_TongHopCongNoHocPhi (ID_sv, Thieu_thua) VALUES (N'00000000-0000-0000-0000-0000000000d3', -5)")
        ' ER-SV1 and ER-SV3 get a component mark of 8 in term 2 of the period's school year;
        ' ER-SV2 has none.
        For Each i In {1, 3}
            Dim diem = NewId("INSERT INTO MARK_Diem_TC (ID_mon, ID_sv) VALUES (990051, N'00000000-0000-0000-0000-0000000000d" & i & "')")
            Connect.Execute("INSERT INTO MARK_DiemThanhPhan_TC (ID_diem, ID_thanh_phan, Diem, Hoc_ky_TP, Nam_hoc_TP) VALUES (" & diem & ", " & tp & ", 8, 2, N'" & year & "-" & (year + 1) & "')")
        Next
        Try
            Using frm = Open(year, dot)
                frm.grvDanhSach.SetRowCellValue(0, "Chon", True)
                DirectoryScreenTests.Steps(Sub() frm.btnQuetGhiChuThi.PerformClick(), "Yes,OK")
            End Using
            ' Per student: ER-SV1 has the mark and owes nothing, so no note remains; ER-SV2 lacks
            ' the mark and gets TTP; ER-SV3 has the mark but the -5 balance and gets NHP. CONCAT
            ' turns a NULL note into a blank, so NULL and empty both read as a single space.
            Assert.Equal({"P 1/ER-SV1: ", "P 1/ER-SV2: TTP", "P 1/ER-SV3: NHP"}, Placed(dot, "CONCAT(' ', t.Ghi_chu)"))
        Finally
            Remove(dot)
        End Try
    End Sub

    ' For a generated subject, the room, day, slot and invigilators set since are copied into the exam organisation, which is exported.
    <Fact>
    Public Sub CopiesTheRoomsScheduleAndInvigilatorsIntoTheGeneratedExam()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        ' A unique file in the temp folder for the export; File.Delete in Finally does nothing if
        ' the file was never written.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "ercapnhat_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim phong = Generated(dot, year)
        ' The period's room gets catalogue room 990, the day 10 December, start 86 for 2 periods
        ' and a first invigilator; the subject row gets exam form 3; and the time row for period
        ' 86 supplies the start text expected in the organisation room's Gio_thi.
        Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_phong = 990, Ngay_thi = '" & year & "-12-10', Tu_tiet = 86, So_tiet = 2, ID_cb_coi_thi1 = N'ER-CB1' WHERE ID_dot_thi = " & dot & vbCrLf &
                        "UPDATE TCT_DotThi_Mon SET ID_hinh_thuc = 3 WHERE ID_dot_thi = " & dot & vbCrLf &
                        "INSERT INTO dmGioThi (Tiet, Gio_bat_dau) VALUES (86, N'9 giờ 30')")
        Try
            Using frm = Open(year, dot)
                frm.grvDanhSach.SetRowCellValue(0, "Chon", True)
                DirectoryScreenTests.Steps(Sub() frm.btnCapNhatThongTinGiaoVienChoMonDaGen.PerformClick(), "Yes,OK,Save=" & file)
            End Using
            ' Reads the organisation room that Generated made, joined to its organisation for the
            ' form and the date.
            Dim made = Connect.SelectTable("SELECT p.ID_phong, p.Tu_tiet, p.So_tiet, p.Gio_thi, p.ID_cb_coi_thi1, t.Hinh_thuc_thi, t.Ngay_thi FROM MARK_ToChucThiPhong_TC p JOIN MARK_TochucThi_TC t ON t.ID_thi = p.ID_thi_main WHERE p.ID_phong_thi = " & phong).Rows(0)
            ' The values are joined by spaces in select order; dates use the short date pattern on
            ' both sides, so the comparison holds in any culture.
            Assert.Equal("990 86 2 9 giờ 30 ER-CB1 3 " & New Date(year, 12, 10).ToString("d"), String.Join(" ", made.ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("d"), v.ToString()))))
            Assert.True(IO.File.Exists(file))
        Finally
            IO.File.Delete(file)
            Remove(dot)
        End Try
    End Sub

    ' Withdrawing the ticked generated subjects deletes their exam organisation and shows them as no longer generated.
    <Fact>
    Public Sub WithdrawsTheTickedGeneratedSubjects()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        ' Only the period matters here, so the organisation room id returned is not kept.
        Generated(dot, year)
        Try
            Using frm = Open(year, dot)
                frm.grvDanhSach.SetRowCellValue(0, "Chon", True)
                DirectoryScreenTests.Steps(Sub() frm.btnThuHoiToChucThiNhieu.PerformClick(), "Yes,OK")
                ' The period's organisation rows are gone, the plan's isGen is cleared in the
                ' table, and the list shows it cleared without the screen being reopened.
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_TochucThi_TC WHERE ID_dot_thi = " & dot)))
                Assert.False(CBool(Connect.ExecuteScalar("SELECT isGen FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot)))
                Assert.False(CBool(frm.grvDanhSach.GetRowCellValue(0, "isGen")))
            End Using
        Finally
            Remove(dot)
        End Try
    End Sub

    ' The subject's row button opens its improvement list: a student sitting the exam is registered, then approved.
    <Fact>
    Public Sub RegistersAndApprovesAStudentImprovingTheSubject()
        Dim year As Integer = Date.Today.Year + 4
        Dim dot = Data(year)
        ' An organisation for the subject in which ER-SV1 and ER-SV2 sit; ER-SV3 does not.
        Dim thi = NewId("INSERT INTO MARK_TochucThi_TC (ID_dot_thi, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & dot & ", 990051, 2, N'" & year & "-" & (year + 1) & "')")
        Connect.Execute("INSERT INTO MARK_TochucThiChiTiet_TC (ID_thi, ID_sv) VALUES (" & thi & ", N'00000000-0000-0000-0000-0000000000d1'), (" & thi & ", N'00000000-0000-0000-0000-0000000000d2')")
        ' Set inside the dialog callback and checked after the screen closes; it stays -1 if the
        ' callback never ran.
        Dim left As Integer = -1
        Try
            Using frm = Open(year, dot)
                ' the column is hidden in the designer: shown through the grid's column chooser
                frm.GridColumn25.Visible = True
                ' DoEvents lets the grid lay out the newly shown column before its cell is
                ' pressed.
                Application.DoEvents()
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn25), "",
                    Sub(d As lorlaVia_DanhSachSinhVienCaiThien)
                        ' Finds ER-SV2's row handle in a grid and ticks it; First throws if the
                        ' student is not listed.
                        Dim tick = Sub(v As DevExpress.XtraGrid.Views.Grid.GridView) v.SetRowCellValue(Enumerable.Range(0, v.RowCount).First(Function(h) Equals(v.GetRowCellValue(h, "Ma_sv"), "ER-SV2")), "Chon", True)
                        tick(d.grvDanhSach)
                        ' Adding takes the ticked student to the chosen grid, where it is ticked
                        ' again and saved; the source list then holds one student, which left
                        ' records.
                        d.cmdThem.PerformClick()
                        tick(d.grvDanhSachChon)
                        d.cmdCapNhat.PerformClick()
                        left = d.grvDanhSach.RowCount
                    End Sub)
            End Using
            Assert.Equal(1, left)
            ' Exactly one registration must exist: ER-SV2 in term 2 of the period's school year,
            ' attempt 1, approved.
            Dim reg = Connect.SelectTable("SELECT ID_sv, Hoc_ky, Nam_hoc, Lan_thi, Duyet FROM MARK_ToChucThiDangKyCaiThienDiem WHERE ID_mon = 990051").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)).ToArray()
            Assert.Equal({"00000000-0000-0000-0000-0000000000d2 2 " & year & "-" & (year + 1) & " 1 True"}, reg)
        Finally
            ' This organisation's details are deleted first, before Remove deletes the
            ' organisation itself.
            Connect.Execute("DELETE FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & thi)
            Remove(dot)
        End Try
    End Sub
End Class
