' Runs the program's screens and its scheduling code end to end against the database reached
' through Connect. Each test inserts its own rows with literal SQL, drives a form or service, and
' checks both the messages shown and what was stored. It then deletes its rows in a Finally block,
' removing rows that refer to others before the rows they refer to. Fixtures, cell presses and
' modal-dialog capture come from TimetableClashTests (through reflection), CatalogueScreenTests,
' PlanTests and Dialogs. The tests change shared state (the signed-in user, mdlCommon globals,
' configuration) and put it back, and the Collection attribute keeps xUnit from running them in
' parallel with other tests of that collection.
Imports System.Reflection
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Slips in the program's own handlers: lecturer ids are GUID text, the staff list's status update, the report
' layout's landscape switch, and the period scheduling through the scheduling service.
<Collection("Program")>
Public Class SlipTests
    Private Shared Function NewId(sql As String) As Integer
        ' The insert and the SELECT run as one batch, so the scalar returned is the identity value
        ' that insert just produced; this only works for tables with an identity column.
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    Private Shared Function Clash(name As String, ParamArray args As Object()) As Object
        ' Looks up a private Shared method of TimetableClashTests by name and invokes it with args
        ' as its parameters; a misspelled name makes GetMethod return Nothing and the Invoke call
        ' then fails.
        Return GetType(TimetableClashTests).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    ' Menu 302 on TimetableClashTests' period whose session sk has a new lecturer (code maCb, name hoTen): runs job with the
    ' screen, its OK answerer, the period's ids and the lecturer's id, then removes them.
    Private Shared Sub WithLecturer(sk As String, maCb As String, hoTen As String, job As Action(Of lorlaVia_LopHocPhanTinChi_DanhSach, Dialogs, Dictionary(Of String, Integer), String))
        ' The keys used below ("B", "A1", "skB", "skA1") give the ids of the period's classes and
        ' sessions that MakePeriod creates.
        Dim k = CType(Clash("MakePeriod"), Dictionary(Of String, Integer))
        ' A fresh GUID as ID_cb means the lecturer row cannot collide with a row from another test
        ' or an earlier run.
        Dim gv = Guid.NewGuid().ToString()
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'" & gv & "', N'" & maCb & "', N'" & hoTen & "', 1)")
        ' Only the session picked by sk gets the lecturer, so each test checks the one row it set
        ' up.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = N'" & gv & "' WHERE ID = " & k(sk))
        Try
            ' The Using block disposes both the screen and the dialog answerer before the Finally
            ' block deletes the rows they were showing.
            Using frm = CType(Clash("OpenPeriod"), lorlaVia_LopHocPhanTinChi_DanhSach), answer As New Dialogs("OK")
                job(frm, answer, k, gv)
            End Using
        Finally
            ' The period's rows are removed before the lecturer, so no session still points at the
            ' lecturer row when it is deleted.
            Clash("Remove", k)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
        End Try
    End Sub

    ' Lecture class B's session has a lecturer; its Max is edited in the grid (the session is stored again with its
    ' lecturer), then the classes are updated.
    <Fact>
    Public Sub LopHocPhanTinChi_EditingAClassWhoseSessionHasALecturer_KeepsHimAndUpdatesTheClass()
        WithLecturer("skB", "SL-GV1", "Giảng viên lớp B",
                     Sub(frm, answer, k, gv)
                         Dim v = frm.grvLopTinChiLT_List
                         ' Confirms the fixture first: lecture row 1 is class B and already shows
                         ' the lecturer, so a later match cannot come from the edit itself.
                         Assert.Equal(CObj(gv), v.GetRowCellValue(1, "ID_cb"))
                         ' The row is focused and selected as a user would before changing its Max
                         ' to 45.
                         v.FocusedRowHandle = 1
                         v.SelectRow(1)
                         v.SetRowCellValue(1, frm.colSo_sv_max, 45)
                         frm.cmdCapNhat_LopTinCHi.PerformClick()
                         ' Success is read from the captured message text, since the OK answerer
                         ' closes the box on its own.
                         Assert.Contains(answer.Seen, Function(s) s.Contains("Cập nhật thành công"))
                         Assert.Equal(45, CInt(Connect.ExecuteScalar("SELECT So_sv_max FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("B"))))
                         ' The session was written back during the update, and this checks that
                         ' writing it did not drop its ID_cb.
                         Assert.Equal(CObj(gv), Connect.ExecuteScalar("SELECT ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skB")))
                     End Sub)
    End Sub

    ' The same on the practice grid: practice class A1's session has a lecturer; its Max and its day are edited (the
    ' session is stored again with its lecturer), then the classes are updated.
    <Fact>
    Public Sub LopHocPhanTinChi_EditingAPracticeClassWhoseSessionHasALecturer_KeepsHimAndUpdatesTheClass()
        WithLecturer("skA1", "SL-GV4", "Giảng viên lớp A1",
                     Sub(frm, answer, k, gv)
                         ' Lecture row 0 is focused first, because the practice grid read below is
                         ' expected to hold class A1 at row 0.
                         frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                         frm.grvLopTinChiLT_List.SelectRow(0)
                         Dim v = frm.grvLopTinChiTH_List
                         ' Checks the precondition as in the lecture test: the practice row shows
                         ' the lecturer before anything is edited.
                         Assert.Equal(CObj(gv), v.GetRowCellValue(0, "ID_cb"))
                         v.FocusedRowHandle = 0
                         ' FocusedColumn is set before each SetRowCellValue so every edit happens
                         ' on the cell a user would be in.
                         v.FocusedColumn = frm.colSo_sv_max1
                         v.SetRowCellValue(0, frm.colSo_sv_max1, 25)
                         v.FocusedColumn = frm.colThu1
                         v.SetRowCellValue(0, frm.colThu1, 4)
                         frm.cmdCapNhat_LopTinCHi.PerformClick()
                         Assert.Contains(answer.Seen, Function(s) s.Contains("Cập nhật thành công"))
                         Assert.Equal(25, CInt(Connect.ExecuteScalar("SELECT So_sv_max FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("A1"))))
                         Dim row = Connect.SelectTable("SELECT Thu, ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skA1")).Rows(0)
                         ' The grid was given 4 for the day, and the assertion expects Thu 2 in
                         ' the stored session.
                         Assert.Equal(2, CInt(row("Thu")))
                         Assert.Equal(CObj(gv), row("ID_cb"))
                     End Sub)
    End Sub

    ' Menu 227: "Cập nhật" of a session keeps its lecturer.
    <Fact>
    Public Sub LopVaLichBoSungKienThuc_UpdatingASession_KeepsItsLecturer()
        ' A school year a few years ahead of today keeps this test's year text apart from plans
        ' already in the table.
        Dim year As Integer = Date.Today.Year + 3
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & year & "-" & (year + 1) & "')")
        ' Registration period 1 of semester 0 spanning weeks 1 to 3, in the same school year as
        ' the plan row above.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan) VALUES (0, N'" & year & "-" & (year + 1) & "', 1, '2030-07-01', '2030-07-21', 1, 3)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SL-M1', N'Môn bổ sung có giảng viên')")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & idMon & ", " & ky & ", 2)")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & monTc & ", N'SL-M1-01', 0)")
        Dim gv = Guid.NewGuid().ToString()
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'" & gv & "', N'SL-GV2', N'Giảng viên bổ sung')")
        ' The session starts unplaced (Thu and Tiet -1) with 5 periods and already carries the
        ' lecturer whose loss the test looks for.
        Dim sk = NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay, Ca_hoc, ID_cb) VALUES (" & lopTc & ", -1, -1, 5, 1, 3, '2030-07-01', '2030-07-21', 0, N'" & gv & "')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_QuanLyLopVaLichMonBoSungKienThuc(), answer As New Dialogs()
                frm.Show()
                ' Selecting year - 1 first makes the second assignment a real change, so the
                ' combo's change handling reloads for the test's year even if that year was
                ' already selected.
                frm.cmbNamHoc.SelectedValue = year - 1
                frm.cmbNamHoc.SelectedValue = year
                frm.luDot.EditValue = ky
                frm.grvDanhSachLop.FocusedRowHandle = 0
                frm.grvDanhSachLop.SelectRow(0)
                frm.grvDanhSachSuKien.FocusedRowHandle = 0
                ' Presses the cell of GridColumn17 on the focused session row, which is the "Cập
                ' nhật" action this test is about.
                CatalogueScreenTests.PressCell(frm.grvDanhSachSuKien, frm.GridColumn17)
                Assert.Equal(CObj("Giảng viên bổ sung"), frm.grvDanhSachSuKien.GetRowCellValue(0, "Ho_ten"))
                ' No message at all may appear, so an error box here fails the test.
                Assert.Empty(answer.Seen)
            End Using
            ' Read after the form is disposed, so this is what the update stored and not a value
            ' held in the grid.
            Assert.Equal(CObj(gv), Connect.ExecuteScalar("SELECT ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID = " & sk))
        Finally
            ' Sessions go first, then the lecturer they point at, then the class, subject entry,
            ' subject, period and plan, each before the rows it depends on.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' Menu 609: "Cập nhật trạng thái cán bộ" writes the groups the lecturer list shows (a leader, changed to a lecturer
    ' elsewhere after the list was read, is a leader again).
    <Fact>
    Public Sub GiaoVienList_StatusUpdate_WritesTheListsGroups()
        Dim gv = Guid.NewGuid().ToString()
        ' UserGroup 1 marks a leader, and the list shows that row with UserGroup_LanhDao set.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active, UserGroup) VALUES (N'" & gv & "', N'SL-GV3', N'Trưởng đơn vị', 1, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmGiaoVienList(), answer As New Dialogs()
                frm.Show()
                Dim view = frm.grvDanhSachGiaoVien
                ' Single fails when no row or more than one row has code SL-GV3, so a row left
                ' behind by an earlier failed run would break this lookup.
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ma_cb")) = "SL-GV3")
                Assert.True(CBool(view.GetRowCellValue(h, "UserGroup_LanhDao")))
                ' The stored group is changed behind the form's back after the list was loaded, so
                ' the form's copy still says leader.
                Connect.Execute("UPDATE PLAN_GiaoVien SET UserGroup = 2 WHERE ID_cb = N'" & gv & "'")
                frm.btnCapNhatTrangThai.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Cập nhật thành công!"))
            End Using
            ' Group 1 again shows that the status update wrote the list's value over the later
            ' change.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT UserGroup FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")))
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
        End Try
    End Sub

    ' Menu 210: a practice group with a lecturer whose room is cleared (Delete on its "Tên phòng" cell) and that no room holds
    ' after "Phân phòng tự động" loses its saved record on Lưu.
    <Fact>
    Public Sub PhanPhongHocThucHanh_SavingAGroupWithALecturerLeftWithoutARoom_RemovesItsRecord()
        ' Each room and lecturer test uses its own fixed school-year text, so one test's plan rows
        ' never appear on another's screen.
        Const namHoc As String = "2079-2080"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim idLoai = NewId("INSERT INTO dmLoaiPhong (Ten_loai_phong, Thuc_hanh) VALUES (N'Phòng máy SL', 1)")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua, ID_loai_phong) VALUES (N'SL-TH1', 30, " & idLoai & ")")
        ' So_sv 900 against the capacity of 30 for SL-TH1 leaves automatic assignment no room that
        ' holds this group.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, So_sv, Ca_hoc, Ra_truong) VALUES (N'SL-LOP1', 900, 0, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SL-M1', N'Môn thực hành SL')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'SL-GV1', N'SL-GV1', N'Giảng viên thực hành', 1)")
        ' Thuc_hanh 15 with So_top 1 gives one practice group, and that group has the lecturer
        ' SL-GV1.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Thuc_hanh, So_top, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 15, 1, N'SL-GV1')")
        ' A stored record already puts group 1 in the room, which is the record the save is
        ' expected to delete.
        Connect.Execute("INSERT INTO PLAN_PhanPhongThucHanh (ID_kh_mon, Top_thu, ID_phong, ID_cb) VALUES (" & idKhMon & ", 1, " & idPhong & ", N'SL-GV1')")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' OnModal collects the text of each modal message into seen and answers it, and
            ' disposing it at the end of the Using block stops that capture.
            Using answer = PlanTests.OnModal(seen), frm As New frmPhanPhongHocThucHanh()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = idKh
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbCa_hoc.SelectedIndex = 0
                ' Same as DeleteOn: the cursor goes to the "Tên phòng" cell of group row 1, then
                ' the protected OnKeyDown is invoked so the grid's KeyDown handlers run as if
                ' Delete were pressed.
                frm.fgTop.Select(1, frm.fgTop.Cols("Ten_phong").Index)
                GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.fgTop, {New KeyEventArgs(Keys.Delete)})
                ' The cleared room is not given back by the automatic assignment, because no room
                ' is large enough for the group.
                frm.cmdPhanphongTuDong.PerformClick()
                frm.cmdSave.PerformClick()
            End Using
            ' The exact sequence matters: the automatic-assignment message, then the save message,
            ' and the save text includes its trailing space.
            Assert.Equal({"Thông báo: Đã phân phòng tự động xong", "Thông báo: Đã lưu thành công "}, seen)
            ' A count of zero means the save deleted the earlier record instead of keeping it or
            ' writing an empty room.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_PhanPhongThucHanh WHERE ID_kh_mon = " & idKhMon)))
        Finally
            Connect.Execute("DELETE FROM PLAN_PhanPhongThucHanh WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'SL-GV1'")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM dmLoaiPhong WHERE ID_loai_phong = " & idLoai)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' Menu 210: a room given to a practice group and saved, then cleared (Delete on its "Tên phòng" cell) and saved again
    ' without reloading, loses its saved record.
    <Fact>
    Public Sub PhanPhongHocThucHanh_ARoomSavedThenClearedBeforeAReload_LosesItsRecord()
        Const namHoc As String = "2077-2078"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim idLoai = NewId("INSERT INTO dmLoaiPhong (Ten_loai_phong, Thuc_hanh) VALUES (N'Phòng máy SL2', 1)")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua, ID_loai_phong) VALUES (N'SL-TH2', 30, " & idLoai & ")")
        ' So_sv 25 fits within the capacity of 30 for SL-TH2, so the automatic assignment does
        ' give this group the room.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, So_sv, Ca_hoc, Ra_truong) VALUES (N'SL-LOP4', 25, 0, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SL-M3', N'Môn thực hành SL3')")
        ' This plan has no lecturer, unlike the previous test, so the clear-and-save path is
        ' tested on its own.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Thuc_hanh, So_top) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 15, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = PlanTests.OnModal(seen), frm As New frmPhanPhongHocThucHanh()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = idKh
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbCa_hoc.SelectedIndex = 0
                frm.cmdPhanphongTuDong.PerformClick()
                frm.cmdSave.PerformClick()
                ' The first save must have stored exactly one record, or the second save would
                ' have nothing to remove.
                Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_PhanPhongThucHanh WHERE ID_kh_mon = " & idKhMon)))
                ' The form is not reloaded between the two saves, so the second save works from
                ' the grid state left by the first.
                DeleteOn(frm.fgTop, 1, "Ten_phong")
                frm.cmdSave.PerformClick()
            End Using
            ' Three messages: the automatic assignment and one for each of the two saves.
            Assert.Equal(3, seen.Count)
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_PhanPhongThucHanh WHERE ID_kh_mon = " & idKhMon)))
        Finally
            Connect.Execute("DELETE FROM PLAN_PhanPhongThucHanh WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM dmLoaiPhong WHERE ID_loai_phong = " & idLoai)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' Delete pressed in a flex grid with the selection on the cell (row r) of column name.
    Private Shared Sub DeleteOn(fg As C1.Win.C1FlexGrid.C1FlexGrid, r As Integer, name As String)
        ' Select moves the grid cursor to the cell, and the form's Delete handling acts on that
        ' cursor cell.
        fg.Select(r, fg.Cols(name).Index)
        ' OnKeyDown is protected on Control, so reflection with NonPublic and Instance binding
        ' calls it; it raises KeyDown, and the handlers the form attached then run.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fg, {New KeyEventArgs(Keys.Delete)})
    End Sub

    ' Menu 208: Delete on a plan's "Giáo viên" cell takes its lecturer away; Lưu stores the plan without one.
    <Fact>
    Public Sub PhanGiaoVien_DeleteOnTheLecturerCell_TakesThePlansLecturerAway()
        Const namHoc As String = "2078-2079"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        ' Ra_truong 0 keeps the class among the classes still studying, which the assignment
        ' screen lists.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Ra_truong) VALUES (N'SL-LOP2', 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SL-M2', N'Môn phân giảng SL')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'SL-GV2', N'SL-GV2', N'Giảng viên xoá', 1)")
        ' The plan starts with SL-GV2 as lecturer and 30 theory periods, so there is a lecturer
        ' for Delete to take away.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, N'SL-GV2')")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = PlanTests.OnModal(seen), frm As New frmPhanGiaoVien()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = idKh
                frm.cmbHoc_ky.SelectedIndex = 0
                DeleteOn(frm.fgLop, 1, "Ho_ten")
                ' The grid shows an empty string at once, before anything is saved.
                Assert.Equal("", frm.fgLop(1, "Ho_ten"))
                frm.cmdSave.PerformClick()
            End Using
            Assert.Equal({"Thông báo: Đã lưu thành công !"}, seen)
            ' The stored value must be DBNull, so the save writes NULL and not an empty string or
            ' the old id.
            Assert.True(IsDBNull(Connect.ExecuteScalar("SELECT ID_cb FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'SL-GV2'")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' Menu 209: the campus filter keeps the class of the chosen campus; Delete on its "Ca học" cell keeps its room, on its
    ' "Tên phòng" cell clears it, and Lưu stores the class without a room.
    <Fact>
    Public Sub PhanPhongHocLyThuyet_DeleteOnTheRoomCell_ClearsTheClassesRoom()
        Dim idCoSo = NewId("INSERT INTO dmCoSoDaoTao (Ten_co_so) VALUES (N'Cơ sở SL')")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'SL-LT1', 50)")
        ' The class starts with room SL-LT1 and belongs to the new campus, which is the only thing
        ' the campus filter below can match on.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, So_sv, Ca_hoc, ID_phong, ID_co_so_dt, Ra_truong) VALUES (N'SL-LOP3', 30, 0, " & idPhong & ", " & idCoSo & ", 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = PlanTests.OnModal(seen), frm As New frmPhanPhongHocLyThuyet()
                frm.Show()
                frm.cmbID_co_so_.SelectedValue = idCoSo
                Dim fg = frm.fgLop
                ' Rows start at 1 because row 0 is the flex grid's header row, and exactly one
                ' listed class shows the filter hid every class of other campuses.
                Assert.Equal({"SL-LOP3"}, Enumerable.Range(1, fg.Rows.Count - 1).Select(Function(i) CStr(fg(i, "Ten_lop"))))
                ' Delete on "Ca học" is a control case: only the room column's Delete may clear
                ' the room.
                DeleteOn(fg, 1, "Ca_hoc")
                Assert.Equal("SL-LT1", fg(1, "Ten_phong"))
                DeleteOn(fg, 1, "Ten_phong")
                Assert.Equal("", fg(1, "Ten_phong"))
                frm.cmdSave.PerformClick()
            End Using
            Assert.Equal({"Thông báo: Đã lưu thành công "}, seen)
            ' After the save, STU_Lop holds NULL in ID_phong for the class.
            Assert.True(IsDBNull(Connect.ExecuteScalar("SELECT ID_phong FROM STU_Lop WHERE ID_lop = " & idLop)))
        Finally
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCoSo)
        End Try
    End Sub

    ' Menu 702: the dialog opens on the stored landscape switch, which Duyệt keeps.
    <Fact>
    Public Sub OptionSettingReport_ReopenedShowsAndKeepsLandscape()
        Try
            ' The global is set before the form is built, so the form has to read the stored
            ' switch when it opens.
            mdlCommon.gOptionSettingReport.Landscape = True
            Dim shown As Object = Nothing
            Using frm As New frmOptionSettingReport(),
                  answer = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                      shown = frm.tgLandscape.EditValue
                                                                      frm.btnDuyet.PerformClick()
                                                                  End Sub)
                frm.ShowDialog()
            End Using
            ' Compared as an Object so a boxed True from EditValue matches exactly and not through
            ' a conversion.
            Assert.Equal(CObj(True), shown)
            Assert.True(mdlCommon.gOptionSettingReport.Landscape)
        Finally
            ' A fresh OptionSettingReport is put back so that Landscape set to True does not carry
            ' over into later tests.
            mdlCommon.gOptionSettingReport = New OptionSettingReport()
        End Try
    End Sub

    ' The automatic scheduling of a run (ThongKes, menu 230's "Xếp tự động" and its sample weeks): a credit class held in the
    ' afternoon (Ca_hoc 1) gets its unplaced session on the first afternoon period.
    <Fact>
    Public Sub XepTkbTheoDotXep_XepTuDong_PlacesAnAfternoonClassInTheAfternoon()
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'2033-2034', 1)")
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'CA-M', N'Môn buổi chiều')")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, ID_co_so_dao_tao) VALUES (" & ky & ", " & mon & ", 3, 0)")
        ' Ca_hoc 1 marks the class as held in the afternoon, and the scheduler is expected to
        ' honor that.
        Dim lop = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop, Ca_hoc, ID_lops) VALUES (" & montc & ", N'CA-L1', 1, 0, 1, N'CA-LOP')")
        Dim run = NewId("INSERT INTO ML_XepTKB_Lan (Ky_dang_ky, TT, Mo_ta) VALUES (" & ky & ", 1, N'Đợt buổi chiều')")
        ' Slots 0 to 2 belong to shift 0 and slots 3 to 5 to shift 1, so the first afternoon
        ' period is Tiet 3, the value both schedulers must give.
        Connect.Execute("INSERT INTO dmGioHoc (Ca, Tiet) VALUES (0, 0), (0, 1), (0, 2), (1, 3), (1, 4), (1, 5)")
        ' One unplaced session (Thu and Tiet -1, 3 periods, week 1 only) with the fixed ID_su_kien
        ' 990301, by which its row is found in each result table.
        Connect.Execute("INSERT INTO ML_XepTKB_SuKien (ID_xep_tkb, ID_lop_tc, ID_su_kien, ID_phong, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan, isDa_xep_lich, isDa_xep_gv, isDa_xep_phong) VALUES (" & run & ", " & lop & ", 990301, 0, -1, -1, 3, '2033-09-05', '2033-09-11', 1, 1, 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim tk As New ThongKes(run)
            ' Single fails if the result table has no row or several rows for the session, so the
            ' check also proves the session appears exactly once.
            Dim tiet = Function(t As DataTable) CInt(t.Rows.Cast(Of DataRow)().Single(Function(r) CInt(r("ID_su_kien")) = 990301)("Tiet"))
            ' Full automatic scheduling and sample-week scheduling over weeks 1 to 1 must both
            ' place the session at Tiet 3.
            Assert.Equal({3, 3}, {tiet(tk.XepTuDongTkb(run)), tiet(tk.XepTuDongTuanMauTkb(run, 1, 1))})
        Finally
            Connect.Execute("DELETE FROM ML_XepTKB_SuKien WHERE ID_xep_tkb = " & run)
            ' Only slot rows with no Gio_bat_dau are deleted, which matches the rows inserted
            ' above without start times and leaves slots that have start times.
            Connect.Execute("DELETE FROM dmGioHoc WHERE Tiet BETWEEN 0 AND 5 AND Ca IN (0, 1) AND Gio_bat_dau IS NULL")
            Connect.Execute("DELETE FROM ML_XepTKB_Lan WHERE ID_xep_tkb = " & run)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lop)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    ' The scheduling screen of a period's runs (menu 230, tab "Xếp lịch") at school BELTAREX: "Xếp tự động qua API" asks
    ' the scheduling service (setting SchedulingPeriodApi) to schedule the chosen period; the new run, the user's, holds
    ' the period's sessions placed: class L1's two on Monday morning and afternoon, L2's (in L1's room) on Monday afternoon.
    <Fact>
    Public Sub XepTkbTheoDotXep_XepTuDongApi_SchedulesThePeriodsClassesThroughTheService()
        ' A year further ahead than in the earlier test keeps this period's school year apart from
        ' that one.
        Dim year As Integer = Date.Today.Year + 4
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & year & "-" & (year + 1) & "', 1, '" & year & "-09-01', '" & year & "-12-31')")
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SL-API', N'Môn xếp qua API')")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, Ky_hieu_lop_tc) VALUES (" & ky & ", " & mon & ", 3, N'SL-API')")
        Dim phong = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'SL-P1')")
        Dim l1 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop, So_tiet_tuan) VALUES (" & montc & ", N'SL-L1', 1, 0, 10)")
        Dim l2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop, So_tiet_tuan) VALUES (" & montc & ", N'SL-L2', 2, 0, 5)")
        ' Inserts an unplaced 5-period session for a class, with room p given as SQL text so
        ' "NULL" can be passed, and returns the session id.
        Dim su = Function(lop As Integer, p As String) NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, ID_phong, Tu_ngay, Den_ngay) VALUES (" & lop & ", -1, -1, 5, " & p & ", '" & year & "-09-01', '" & year & "-12-31')")
        ' sk(0) is L1 in room SL-P1, sk(1) is L1 with no room, and sk(2) is L2 in the same room as
        ' L1.
        Dim sk = {su(l1, phong.ToString()), su(l1, "NULL"), su(l2, phong.ToString())}
        ' Port 0 makes the OS pick a free port; the listener is stopped at once, so the port is
        ' only read here and the server then binds to it.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim url = "http://127.0.0.1:" & CType(l.LocalEndpoint, Net.IPEndPoint).Port & "/"
        l.Stop()
        ' The server gets the same ESSConnect connection string as the program, so it works on the
        ' rows this test inserted.
        Dim server As New SchedulingStandIn.SchedulingServer(url, Configuration.ConfigurationManager.ConnectionStrings("ESSConnect").ConnectionString)
        server.Start()
        ' The setting is changed in the configuration that Mono read at the start (AppSettings is made afresh from it on each read).
        Dim system = GetType(Configuration.ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim config = CType(system.GetType().GetField("cfg", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(system), Configuration.Configuration)
        ' The original URL and school code are kept so the Finally block can put both back; the
        ' setting has to exist in the configuration, or setting is Nothing here.
        Dim setting = config.AppSettings.Settings("SchedulingPeriodApi"), before = setting.Value, school = mdlCommon.gMa_truong
        Try
            Assert.True(Program.SignIn("admin"))
            ' Points the program at the local server's schedule path.
            setting.Value = url & "api/1.0/schedule/"
            mdlCommon.gMa_truong = "BELTAREX"
            Using frm As New lorlaVia_XepTkbTheoDotXep()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = year
                ' Through handles the frmChon_KyDangKy dialog that the click opens: the callback
                ' picks the test's period in its only ComboBox and presses "Chọn".
                CatalogueScreenTests.Through(Of frmChon_KyDangKy)(Sub() frm.btnXepTuDongAPI.PerformClick(),
                    Sub(d)
                        d.Controls.OfType(Of ComboBox)().Single().SelectedValue = ky
                        d.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Chọn").PerformClick()
                    End Sub)
                Using answer As New Dialogs()
                    Dim until = Date.Now.AddSeconds(30)
                    ' The reply arrives later, so the loop pumps window messages with DoEvents for
                    ' up to 30 seconds, checking every 20 ms, until a message has been captured.
                    Do Until answer.Seen.Count > 0 OrElse Date.Now > until
                        Application.DoEvents()
                        Threading.Thread.Sleep(20)
                    Loop
                    ' Exactly one message, "Done: ", is expected, so an error text from the
                    ' service fails the test.
                    Assert.Equal({"Done: "}, answer.Seen)
                End Using
                Dim runs = CType(frm.luDot.Properties.DataSource, DataTable)
                ' Single requires the period to have exactly one run, the one the service just
                ' created.
                Dim run = CInt(runs.Rows.Cast(Of DataRow)().Single()("ID_xep_tkb"))
                ' Checks that the new run was stored under the chosen registration period.
                Assert.Equal(CObj(ky), CObj(CInt(Connect.ExecuteScalar("SELECT Ky_dang_ky FROM ML_XepTKB_Lan WHERE ID_xep_tkb = " & run))))
                frm.luDot.EditValue = run
                Dim v = frm.grvDanhSach
                ' The rows are ordered by ID_su_kien to line up with sk's insertion order, and
                ' each is shown as "id:Thu.Tiet".
                Assert.Equal({sk(0) & ":0.0", sk(1) & ":0.5", sk(2) & ":0.5"},
                             Enumerable.Range(0, v.DataRowCount).OrderBy(Function(h) CInt(v.GetRowCellValue(h, "ID_su_kien"))).Select(Function(h) v.GetRowCellValue(h, "ID_su_kien") & ":" & v.GetRowCellValue(h, "Thu") & "." & v.GetRowCellValue(h, "Tiet")).ToArray())
            End Using
        Finally
            ' Globals are restored first, then the server is stopped, then rows are deleted, with
            ' the schedule's run tables cleared before the period and classes they point to.
            mdlCommon.gMa_truong = school
            setting.Value = before
            server.Stop()
            Connect.Execute("DELETE FROM ML_XepTKB_SuKien WHERE ID_lop_tc IN (" & l1 & ", " & l2 & ")")
            Connect.Execute("DELETE FROM ML_XepTKB_LopTinChi WHERE ID_lop_tc IN (" & l1 & ", " & l2 & ")")
            ' Runs are deleted by period rather than by id, because the run id only exists inside
            ' the Using block and may never have been read.
            Connect.Execute("DELETE FROM ML_XepTKB_Lan WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (" & l1 & ", " & l2 & ")")
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & montc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & phong)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub
End Class
