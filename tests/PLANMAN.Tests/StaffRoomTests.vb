' Runs PLANMAN's lecturer, room, room-assignment and teaching-hour screens end to end against the
' database under xUnit. Each test inserts its fixture rows with raw SQL, signs in as admin, opens
' a form and clicks its buttons in code. Meanwhile the handler given to PlanTests.OnModal answers
' the modal dialogs that open, filling boxes and pressing buttons. Results are checked on grids,
' preview texts, exported workbooks and table queries. A Finally block then deletes the fixture
' rows, mostly removing rows that point at others before the rows they point at.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Lecturers and rooms: their list screens add, edit, delete and print them.
<Collection("Program")>
Public Class StaffRoomTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>
    ''' Looks only at the form's direct child controls and needs an exact caption match. First
    ''' throws when no such button exists, so a dialog whose button sits inside a panel needs its
    ''' own search, as the subject picker test does.
    ''' </summary>
    Private Shared Sub Press(f As Form, text As String)
        f.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>
    ''' Walks one lecturer through add, edit, print and delete. The handler fills frmGiaoVien's
    ''' first two text boxes, in the order they appear in Controls, and picks the department. It
    ''' presses Yes on any other dialog offering it, so confirmations go through.
    ''' </summary>
    <Fact>
    Public Sub GiaoVienList_AddsEditsPrintsAndDeletesALecturer()
        ' A fresh department gives the lecturer a key that no other row uses. The grid's ID_bm
        ' cell is checked against it, and cleanup keys its deletes on it.
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn GV thử')")
        Try
            ' Sign-in must succeed before the form opens, because the screens work under the
            ' signed-in user.
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Dim name As String = "Nguyễn Văn Thử"
            Using frm As New frmGiaoVienList(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmGiaoVien Then
                                                           Dim boxes = d.Controls.OfType(Of TextBox)().ToList()
                                                           boxes(0).Text = "GV-THU-1"
                                                           boxes(1).Text = name
                                                           CType(d, frmGiaoVien).cmbBoMon.SelectedValue = idBm
                                                           Press(d, "Lưu")
                                                       ElseIf d.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Yes") Then
                                                           Press(d, "Yes")
                                                       End If
                                                   End Sub)
                ' Show raises the form's Load, so the grid is filled before the test reads or
                ' focuses any of its rows.
                frm.Show()
                frm.btnThemGv.PerformClick()
                Dim view = frm.grvDanhSachGiaoVien
                ' A lambda rather than a fixed index: the grid is reloaded after each add, edit
                ' and delete, so the row is looked up again by Ma_cb every time. After the delete
                ' the lookup returns no rows, which the final grid check relies on.
                Dim row = Function() Enumerable.Range(0, view.RowCount).Where(Function(i) CStr(view.GetRowCellValue(i, "Ma_cb")) = "GV-THU-1").ToList()
                Assert.Equal(idBm, CInt(view.GetRowCellValue(row()(0), "ID_bm")))
                ' The edit button acts on the focused row, so focus is moved to the test lecturer
                ' first.
                view.FocusedRowHandle = row()(0)
                ' Reassigned before the edit click because the handler reads the captured variable
                ' only when frmGiaoVien opens. The edit dialog therefore types this new name, and
                ' the grid check after it compares against the same value.
                name = "Nguyễn Văn Sửa"
                frm.btnSuaGv.PerformClick()
                Assert.Equal(name, view.GetRowCellValue(row()(0), "Ho_ten"))
                ' Printing is checked through the preview texts, and the edited name must be among
                ' them.
                frm.btnIn.PerformClick()
                Assert.Contains(name, PlanTests.PreviewTexts())
                ' Focus is set again after printing so the delete acts on the test lecturer,
                ' whatever row is focused by then.
                view.FocusedRowHandle = row()(0)
                frm.btnXoaGv.PerformClick()
                Assert.Empty(row())
            End Using
            Assert.Equal(6, seen.Count)
            ' The table count shows the delete reached the database, not only the grid.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_GiaoVien WHERE Ma_cb = N'GV-THU-1'")))
        Finally
            ' Cleanup runs whether or not the asserts passed. Department links go first, then the
            ' lecturer, then the department itself, so no remaining row refers to a deleted one.
            Connect.Execute("DELETE FROM dmBoMonGiangVien WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE Ma_cb = N'GV-THU-1'")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a campus, a building and a floor so the room tree has a leaf for them, with one
    ''' existing room PH-101 of 40 seats. The new room PH-102 is added on that leaf and later
    ''' deleted by ticking its Chon cell.
    ''' </summary>
    <Fact>
    Public Sub PhongHocDanhSach_AddsARoomOnTheChosenFloor_AndDeletesTheTickedOne()
        Dim idCs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'PH-CS', N'Cơ sở phòng thử')")
        Dim idNha = NewId("INSERT INTO dmToaNha (ID_co_so, Ma_nha, Ten_nha) VALUES (" & idCs & ", N'PH-N', N'Nhà thử')")
        Dim idTang = NewId("INSERT INTO dmTang (Ma_tang, Ten_tang) VALUES (N'PH-T', N'Tầng thử')")
        Connect.Execute("INSERT INTO dmPhongHoc (ID_co_so, ID_nha, ID_tang, So_phong, Suc_chua) VALUES (" & idCs & ", " & idNha & ", " & idTang & ", N'PH-101', 40)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmPhongHocDanhSach(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmPhongHoc Then
                                                           d.Controls.OfType(Of TextBox)().First().Text = "PH-102"
                                                           Press(d, "Lưu")
                                                       ElseIf d.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Yes") Then
                                                           Press(d, "Yes")
                                                       End If
                                                   End Sub)
                frm.Show()
                Dim tree = frm.TrvPhongHoc.trvPhong
                ' The tree is three levels deep, and its leaves carry Tags of the form
                ' campus#building#floor. With idCs 5, idNha 7 and idTang 9 the wanted Tag is
                ' 5#7#9. Single throws unless exactly one leaf matches.
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().SelectMany(Function(c) c.Nodes.Cast(Of TreeNode)()).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).
                    Single(Function(t) CStr(t.Tag) = idCs & "#" & idNha & "#" & idTang)
                Dim view = frm.grvDanhSach
                ' DataRowCount counts data rows only, and the lambda rereads the grid after each
                ' action. The expected order, PH-101 then PH-102, is what lets index 1 below stand
                ' for the new room.
                Dim rooms = Function() Enumerable.Range(0, view.DataRowCount).Select(Function(i) CStr(view.GetRowCellValue(i, "So_phong"))).ToList()
                Assert.Equal({"PH-101"}, rooms())
                ' Row 0 is focused before Add. The new room's number comes from the handler, which
                ' writes PH-102 into the dialog's first text box before pressing Lưu.
                view.FocusedRowHandle = 0
                frm.btnThemPhong.PerformClick()
                Assert.Equal({"PH-101", "PH-102"}, rooms())
                ' Ticking Chon on index 1 marks only PH-102. PH-101 stays unticked, so the list
                ' returns to its starting content after the delete.
                view.SetRowCellValue(1, "Chon", True)
                frm.btnXoaPhong.PerformClick()
                Assert.Equal({"PH-101"}, rooms())
            End Using
            Assert.Equal(3, seen.Count)
            ' The count in dmPhongHoc shows the new room is gone from the table as well as from
            ' the grid.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM dmPhongHoc WHERE So_phong = N'PH-102'")))
        Finally
            ' Deleting rooms by campus removes both PH-101 and PH-102, even when the delete step
            ' failed. Rooms go before the floor, the building and the campus.
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_co_so = " & idCs)
            Connect.Execute("DELETE FROM dmTang WHERE ID_TANG = " & idTang)
            Connect.Execute("DELETE FROM dmToaNha WHERE ID_nha = " & idNha)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
        End Try
    End Sub

    ' A lecturer dropped on a subject plan of the chosen term is saved as the plan's lecturer.
    <Fact>
    Public Sub PhanGiaoVien_SavesTheLecturerGivenToASubjectPlan()
        ' The same year string is written into PLAN_KeHoachNam and PLAN_KeHoachMon, so choosing
        ' that year's key and the first term on the screen brings up the subject plan created
        ' here.
        Const namHoc As String = "2096-2097"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'PG-LOP1', 96, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'PG-M1', N'Môn phân giảng')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        ' The lecturer row exists so the ID_cb written into the grid refers to a real, active
        ' lecturer.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'PG-CB1', N'PG-CB1', N'Giảng viên phân', 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmPhanGiaoVien(), answer = PlanTests.OnModal(seen)
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = idKh
                frm.cmbHoc_ky.SelectedIndex = 0
                Dim fg = frm.fgLop
                ' Rows are scanned from index 1, leaving row 0 out, and matched on the ID_kh_mon
                ' column. Single fails the test if the plan appears zero or several times. Setting
                ' both ID_cb and Ho_ten stands in for giving the lecturer to that row, and Save
                ' then writes ID_cb.
                Dim r = Enumerable.Range(1, fg.Rows.Count - 1).Single(Function(i) CInt(fg(i, "ID_kh_mon")) = idKhMon)
                fg(r, "ID_cb") = "PG-CB1"
                fg(r, "Ho_ten") = "Giảng viên phân"
                frm.cmdSave.PerformClick()
            End Using
            ' Save must show exactly one message, and PLAN_KeHoachMon must then hold the
            ' lecturer's ID_cb for the plan.
            Assert.Equal({"Thông báo: Đã lưu thành công !"}, seen)
            Assert.Equal("PG-CB1", Connect.ExecuteScalar("SELECT ID_cb FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon))
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'PG-CB1'")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' Automatic theory-room assignment for a shift gives a class the largest free room that holds it; Save keeps it.
    <Fact>
    Public Sub PhanPhongHocLyThuyet_GivesEachClassOfTheShiftARoomThatHoldsIt()
        ' Two rooms of 20 and 50 seats and one class of 30 students on shift 1. The 20-seat room
        ' cannot hold 30, so the automatic assignment can only pick the 50-seat room, which is
        ' rooms(1).
        Dim rooms = {NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'PL-NHO', 20)"), NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'PL-LON', 50)")}
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, So_sv, Ca_hoc, Ra_truong) VALUES (N'PL-LOP1', 30, 1, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmPhanPhongHocLyThuyet(), answer = PlanTests.OnModal(seen)
                frm.Show()
                frm.cmbCa_hoc.SelectedIndex = 1
                frm.cmdPhanphongTuDong.PerformClick()
                frm.cmdSave.PerformClick()
            End Using
            ' The assignment and the save each show one message, in that order. STU_Lop.ID_phong
            ' is read only after Save, so the check proves the choice was persisted.
            Assert.Equal({"Thông báo: Đã phân phòng tự động xong", "Thông báo: Đã lưu thành công "}, seen)
            Assert.Equal(rooms(1), CInt(Connect.ExecuteScalar("SELECT ID_phong FROM STU_Lop WHERE ID_lop = " & idLop)))
        Finally
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong IN (" & rooms(0) & ", " & rooms(1) & ")")
        End Try
    End Sub

    ' A lecturer's teaching hours of a term: the periods of the credit-class sessions over their weeks, and those times the
    ' subject's coefficient, printed per department; each class row shows the subject's periods, the periods taught, the
    ' guidance periods, the coefficient and the converted total under their captions.
    <Fact>
    Public Sub ThongKeGioGiang_PrintsALecturersPeriodsOfTheTerm()
        ' The fixture builds a chain for one term of the year: a registration term, then a credit
        ' subject with coefficient 1.5 and 30 theory plus 30 practice periods. Under it sit one
        ' open class and one session of 3 periods taught by GG-CB1 from week 1 to week 10.
        Const namHoc As String = "2086-2087"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn giờ giảng')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'GG-CB1', N'GG-CB1', N'Giảng viên giờ giảng', " & idBm & ", 1)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'GG-M1', N'Môn giờ giảng')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & namHoc & "', 1)")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, He_so, Ly_thuyet, Thuc_hanh) VALUES (" & ky & ", " & idMon & ", 1.5, 30, 30)")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & monTc & ", N'GG-M1-01', 0)")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, ID_cb, So_tiet, Tu_tuan, Den_tuan, Thu) VALUES (" & lopTc & ", N'GG-CB1', 3, 1, 10, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmThongKeGioGiang(), answer = PlanTests.OnModal(seen)
                frm.Show()
                ' Year, first term and department select the fixture. The statistics button then
                ' fills the preview, whose texts are read back in print order.
                frm.cmbNam_hoc.SelectedValue = idKh
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbID_bm.SelectedValue = idBm
                frm.cmdThongKe_GioGiang.PerformClick()
                Dim texts = PlanTests.PreviewTexts()
                Assert.Contains("Giảng viên giờ giảng", texts)
                ' Eight texts are taken from the subject name onward. The 60 subject periods are
                ' 30 theory plus 30 practice, and the 30 periods taught are 3 periods in each of
                ' weeks 1 to 10. Guidance is 0, the coefficient prints as 1.5, and the converted
                ' total 45 is 30 times 1.5.
                Assert.Equal({"Môn giờ giảng", "GG-M1-01", "0", "60", "30", "0", "1.5", "45"}, texts.Skip(texts.IndexOf("Môn giờ giảng")).Take(8))
            End Using
            ' No dialog appears on this path once the term is chosen, so seen stays empty.
            Assert.Empty(seen)
        Finally
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'GG-CB1'")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' Two lecturers of the department, one class each: each lecturer's list of classes is numbered from 1.
    <Fact>
    Public Sub ThongKeGioGiang_NumbersEachLecturersClassesFromOne()
        ' Two lecturers of one department each teach one class of the same subject. The second
        ' class listed is the one that tells: numbering that restarts per lecturer gives it 1,
        ' while a count running across the department would give 2.
        Const namHoc As String = "2087-2088"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn số thứ tự')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'GS-CB1', N'GS-CB1', N'Giảng viên một', " & idBm & ", 1), (N'GS-CB2', N'GS-CB2', N'Giảng viên hai', " & idBm & ", 1)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'GS-M1', N'Môn số thứ tự')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & namHoc & "', 1)")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, He_so, Ly_thuyet, Thuc_hanh) VALUES (" & ky & ", " & idMon & ", 1, 30, 0)")
        Dim lops = {NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & monTc & ", N'GS-M1-01', 0)"),
                    NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & monTc & ", N'GS-M1-02', 0)")}
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, ID_cb, So_tiet, Tu_tuan, Den_tuan, Thu) VALUES (" & lops(0) & ", N'GS-CB1', 3, 1, 10, 2), (" & lops(1) & ", N'GS-CB2', 3, 1, 10, 3)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmThongKeGioGiang(), answer = PlanTests.OnModal(seen)
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = idKh
                frm.cmbID_bm.SelectedValue = idBm
                ' no term chosen yet: a message, and the screen stays
                frm.cmdThongKe_GioGiang.PerformClick()
                ' Assert.Single takes the one message of the refused click. Clearing seen lets the
                ' final Assert.Empty cover only the run with the term chosen.
                Assert.Single(seen) : seen.Clear()
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmdThongKe_GioGiang.PerformClick()
                Dim texts = PlanTests.PreviewTexts()
                ' Each class's number is read as the preview text two places before its class
                ' name, matching the order in which a class row prints.
                Assert.Equal({"1", "1"}, {"GS-M1-01", "GS-M1-02"}.Select(Function(l) texts(texts.IndexOf(l) - 2)))
            End Using
            Assert.Empty(seen)
        Finally
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (" & lops(0) & ", " & lops(1) & ")")
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb IN (N'GS-CB1', N'GS-CB2')")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' The teaching coefficients of a year by class size: added, edited and deleted on their screen.
    <Fact>
    Public Sub HeSo_GiangDay_AddsEditsAndDeletesACoefficient()
        ' The year is stored as a start-end string. With nam equal to N, the row is looked up
        ' under Nam_hoc "N-(N+1)", while the year combo takes the integer N.
        Dim nam = Date.Today.Year - 5
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' The modal handle is declared before the form here, so when the block ends the form
            ' is disposed first and the handle last.
            Using answer = PlanTests.OnModal(seen), frm As New frmHeSo_GiangDay()
                frm.Show()
                ' heSo rereads the row each time it is called, keyed on the year string and the
                ' lower bound of 41 students. The delete check expects Nothing once no row
                ' matches.
                Dim heSo = Function() Connect.ExecuteScalar("SELECT He_so FROM TGQuyDoiHeSo WHERE Nam_hoc = N'" & nam & "-" & (nam + 1) & "' AND Tu_sinh_vien = 41")
                ' Add is clicked before the boxes are filled, and Save follows them. The range 41
                ' to 80 is saved with 1.2, then the same row is changed to 1.5 and removed.
                frm.cmdAdd.PerformClick()
                frm.txtTu_SV.Text = "41"
                frm.txtDen_SV.Text = "80"
                frm.txtHe_so.Text = "1.2"
                frm.cmbNam_hoc.SelectedValue = nam
                frm.cmdSave.PerformClick()
                Assert.Equal(1.2, CDbl(heSo()))
                Dim view = frm.grvDanhSach
                ' Both focuses and selects the row, since edit and delete act on it. pick runs
                ' again before each action because the grid is reloaded after a save, and Single
                ' fails if two rows start at 41.
                Dim pick = Sub()
                               view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "Tu_sinh_vien")) = 41)
                               view.SelectRow(view.FocusedRowHandle)
                           End Sub
                pick()
                frm.cmdEdit.PerformClick()
                frm.txtHe_so.Text = "1.5"
                frm.cmdSave.PerformClick()
                Assert.Equal(1.5, CDbl(heSo()))
                pick()
                frm.cmdDelete.PerformClick()
                Assert.Null(heSo())
            End Using
            ' Only two entries are expected in seen for the add, edit and delete together.
            Assert.Equal(2, seen.Count)
        Finally
            ' Removes any row starting at 41 students, whatever its year, so a run that failed
            ' before the delete leaves nothing behind.
            Connect.Execute("DELETE FROM TGQuyDoiHeSo WHERE Tu_sinh_vien = 41")
        End Try
    End Sub

    ' A lecturer's subjects within the department: one added from the department's list, then removed.
    <Fact>
    Public Sub BoMon_GiaoVien_TheoMonHoc_GivesALecturerASubjectAndTakesItBack()
        ' The subject is tied to the new department. The handler takes row 0 of the choice list as
        ' this subject, which holds because a fresh department offers no other subjects.
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn môn dạy')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'MD-M1', N'Môn dạy thử', " & idBm & ")")
        ' Counts link rows keyed on the lecturer, the subject and the department together, so only
        ' the row this test adds is counted.
        Dim count = Function() CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_GiaoVienMonDay WHERE ID_cb = N'MD-CB1' AND ID_mon = " & idMon & " AND ID_bm = " & idBm))
        Dim added, listed As Integer
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' ShowDialog blocks, so every action runs inside the modal handler while the dialog is
            ' up. The handler ignores its argument and works on frm, storing the row count and the
            ' list count in outer variables that are checked after the dialog closes.
            Using frm As New frmBoMon_GiaoVien_TheoMonHoc(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       frm.grvDanhSachChon.FocusedRowHandle = 0
                                                       frm.btnThemMon.PerformClick()
                                                       added = count()
                                                       listed = frm.grvDanhSach.DataRowCount
                                                       frm.grvDanhSach.FocusedRowHandle = 0
                                                       frm.btnXoaMon.PerformClick()
                                                   End Sub)
                frm.ShowDialog(idBm, "MD-CB1", "Giảng viên môn dạy")
            End Using
            ' {1, 1, 0} means one link row right after the add, one row in the lecturer's list,
            ' and none after the delete.
            Assert.Equal({1, 1, 0}, {added, listed, count()})
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVienMonDay WHERE ID_cb = N'MD-CB1'")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
        End Try
    End Sub

    ' The search of the year-plan timetable: in a chosen week, the lecturers who teach and those who are free (exported to Excel).
    <Fact>
    Public Sub TimKiem_FindsTheBusyAndTheFreeLecturersOfAWeek()
        ' NewTermPlan's result is used as plan(0) for the year combo and plan(1) for a week. One
        ' session in that week is given to TK-CB1, while TK-CB2 has none.
        Const namHoc As String = "2082-2083"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'TK-LOP1', 82, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TK-M1', N'Môn tìm kiếm')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'TK-CB1', N'TK-CB1', N'Giảng viên bận', 1), (N'TK-CB2', N'TK-CB2', N'Giảng viên rỗi', 1)")
        Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_kh_tuan, Thu, Tiet, So_tiet, ID_cb, Ca_hoc) VALUES (" & idKhMon & ", " & plan(1) & ", 2, 1, 3, N'TK-CB1', 0)")
        ' A GUID-named file in the temp folder gives the export a path no other run uses, and
        ' SaveAs types that path into the save dialog.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "TK-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' Every dialog is passed to SaveAs, which returns at once when there is no editable
            ' name box, so only the save dialog gets filled in.
            Using answer = PlanTests.OnModal(seen, Sub(d) SaveAs(d, file)), frm As New frmTimKiem()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = plan(0)
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbTuan_thu.SelectedValue = plan(1)
                ' found ticks an option, runs the search and reads Ho_ten straight from the
                ' DataView bound to the result grid, independent of how the grid displays its
                ' rows.
                Dim found = Function(opt As RadioButton)
                                opt.Checked = True
                                frm.cmdTimKiem.PerformClick()
                                Return CType(frm.grdViewKetQua.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("Ho_ten"))).ToList()
                            End Function
                Assert.Equal({"Giảng viên bận"}, found(frm.optGiao_vien_ban))
                ' The busy list must be exactly TK-CB1's name. The free list is only checked to
                ' contain TK-CB2 and not TK-CB1, because other active lecturers in the database
                ' may also be free that week.
                Dim free = found(frm.optGiao_vien_roi)
                Assert.Contains("Giảng viên rỗi", free)
                Assert.DoesNotContain("Giảng viên bận", free)
                frm.cmdExcel.PerformClick()
            End Using
            Assert.Equal(2, seen.Count)
            ' The exported workbook is opened with EPPlus, and the worksheet at index 1 must hold
            ' the free lecturer's name, since the free search was the last one run.
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Assert.Contains("Giảng viên rỗi", pkg.Workbook.Worksheets(1).Cells.Select(Function(c) c.Text))
            End Using
        Finally
            ' File.Delete does not throw when the file is absent, so cleanup also works when the
            ' export never happened.
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb IN (N'TK-CB1', N'TK-CB2')")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Automatic practice-room assignment: each practice group of the shift's plans gets a practice room that holds its class.
    <Fact>
    Public Sub PhanPhongHocThucHanh_GivesEachPracticeGroupARoomThatHoldsIt()
        ' The fixture sets up a room type flagged Thuc_hanh 1 and one 30-seat room of that type.
        ' It adds a class of 25 on shift 0 whose plan has 15 practice periods and So_top 1. Since
        ' 25 fits in 30, group 1 must get TH-01.
        Const namHoc As String = "2080-2081"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim idLoai = NewId("INSERT INTO dmLoaiPhong (Ten_loai_phong, Thuc_hanh) VALUES (N'Phòng máy thử', 1)")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua, ID_loai_phong) VALUES (N'TH-01', 30, " & idLoai & ")")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, So_sv, Ca_hoc, Ra_truong) VALUES (N'TH-LOP1', 25, 0, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TH-M1', N'Môn thực hành')")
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
            End Using
            Assert.Equal({"Thông báo: Đã phân phòng tự động xong", "Thông báo: Đã lưu thành công "}, seen)
            ' The assignment is stored per plan and per group, so the row read back is the plan's
            ' group with Top_thu 1.
            Assert.Equal(idPhong, CInt(Connect.ExecuteScalar("SELECT ID_phong FROM PLAN_PhanPhongThucHanh WHERE ID_kh_mon = " & idKhMon & " AND Top_thu = 1")))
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

    ' A lecturer's subjects on the lecturer list: one ticked in the subject picker is added, then removed from the subject pane.
    <Fact>
    Public Sub GiaoVienList_GivesALecturerASubjectAndTakesItBack()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'GM-M1', N'Môn của giảng viên')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'GM-CB1', N'GM-CB1', N'Giảng viên có môn', 1)")
        Dim count = Function() CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_GiaoVienMonDay WHERE ID_cb = N'GM-CB1' AND ID_mon = " & idMon))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmGiaoVienList(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' The subject picker holds a DataGridView whose Chon
                                                       ' cell is ticked on the GM-M1 row. Its Chọn button
                                                       ' sits inside a FlowLayoutPanel, out of reach of
                                                       ' Press, so it is searched for there.
                                                       If TypeOf d Is frmBoMonChonMonHoc Then
                                                           Dim g = d.Controls.OfType(Of DataGridView)().First()
                                                           g.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("Ky_hieu").Value) = "GM-M1").Cells("Chon").Value = True
                                                           d.Controls.OfType(Of FlowLayoutPanel)().First().Controls.OfType(Of Button)().First(Function(b) b.Text = "Chọn").PerformClick()
                                                       ElseIf d.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Yes") Then
                                                           Press(d, "Yes")
                                                       End If
                                                   End Sub)
                frm.Show()
                Dim view = frm.grvDanhSachGiaoVien
                ' pick runs again after the add because the list is reloaded. The subject pane is
                ' read only after the lecturer is focused again.
                Dim pick = Sub() view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ma_cb")) = "GM-CB1")
                pick()
                frm.btnThemMon.PerformClick()
                Assert.Equal(1, count())
                pick()
                Assert.Equal({"Môn của giảng viên"}, Enumerable.Range(0, frm.grvDanhSachMon.DataRowCount).Select(Function(i) CStr(frm.grvDanhSachMon.GetRowCellValue(i, "Ten_mon"))))
                frm.grvDanhSachMon.FocusedRowHandle = 0
                frm.btnXoaMon.PerformClick()
            End Using
            ' Two entries in seen cover the picker and the delete confirmation that the handler
            ' answers with Yes.
            Assert.Equal(2, seen.Count)
            Assert.Equal(0, count())
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVienMonDay WHERE ID_cb = N'GM-CB1'")
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'GM-CB1'")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub

    ' At a school that signs in through SSO a lecturer added on the list gets his account on the sign-in server first, and
    ' its id as his own (with his user and department link).
    <Fact>
    Public Sub GiaoVienList_AtAnSsoSchool_AddsTheLecturerUnderHisNewSsoAccount()
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn SSO')")
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim url = "http://127.0.0.1:" & CType(l.LocalEndpoint, Net.IPEndPoint).Port & "/"
        l.Stop()
        Dim server As New SsoStandIn.SsoServer(url)
        server.Start()
        ' The school code and the API link are shared globals. Their old values are kept here and
        ' restored in Finally, so later tests run under the usual school.
        Dim school = mdlCommon.gMa_truong, link = API.SSO.mdlCommonSSO.LinkApiSSO
        Try
            Assert.True(Program.SignIn("admin"))
            ' Sign-in happens under the usual school. Only afterward does the API link point at
            ' the local server, and SSOTHU is registered as an SSO school and made current.
            API.SSO.mdlCommonSSO.LinkApiSSO = url
            mdlCommon.dicTruongSSO("SSOTHU") = New API.SSO.mdlCommonSSO.objSSO()
            mdlCommon.gMa_truong = "SSOTHU"
            Dim seen As New List(Of String)
            Using frm As New frmGiaoVienList(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' Only frmGiaoVien is answered here, and no Yes is
                                                       ' pressed; the add produces two entries in seen.
                                                       If Not TypeOf d Is frmGiaoVien Then Return
                                                       Dim boxes = d.Controls.OfType(Of TextBox)().ToList()
                                                       boxes(0).Text = "SSO-CB1"
                                                       boxes(1).Text = "Giảng viên SSO"
                                                       CType(d, frmGiaoVien).cmbBoMon.SelectedValue = idBm
                                                       Press(d, "Lưu")
                                                   End Sub)
                frm.Show()
                frm.btnThemGv.PerformClick()
            End Using
            Assert.Equal(2, seen.Count)
            Dim id = CStr(Connect.ExecuteScalar("SELECT ID_cb FROM PLAN_GiaoVien WHERE Ma_cb = N'SSO-CB1'"))
            ' The saved ID_cb must parse as a GUID, the id taken from the new SSO account. That
            ' same id keys the user row, whose UserName is the lecturer code, and the department
            ' link.
            Assert.True(Guid.TryParse(id, Nothing))
            Assert.Equal("SSO-CB1", Connect.ExecuteScalar("SELECT UserName FROM SYS_NguoiDung WHERE UserID = N'" & id & "'"))
            Assert.Equal(idBm, CInt(Connect.ExecuteScalar("SELECT ID_bm FROM dmBoMonGiangVien WHERE ID_cb = N'" & id & "'")))
        Finally
            mdlCommon.gMa_truong = school
            mdlCommon.dicTruongSSO.Remove("SSOTHU")
            API.SSO.mdlCommonSSO.LinkApiSSO = link
            server.Stop()
            ' Rows are deleted by code or department rather than by the GUID, so cleanup works
            ' even when the id was never read.
            Connect.Execute("DELETE FROM SYS_NguoiDung WHERE UserName = N'SSO-CB1'")
            Connect.Execute("DELETE FROM dmBoMonGiangVien WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE Ma_cb = N'SSO-CB1'")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
        End Try
    End Sub

    ' A room edited through its row's edit button keeps its new number.
    <Fact>
    Public Sub PhongHocDanhSach_EditsTheRoomOfTheRow()
        Dim idCs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'PS-CS', N'Cơ sở sửa phòng')")
        Dim idNha = NewId("INSERT INTO dmToaNha (ID_co_so, Ma_nha, Ten_nha) VALUES (" & idCs & ", N'PS-N', N'Nhà sửa')")
        Dim idTang = NewId("INSERT INTO dmTang (Ma_tang, Ten_tang) VALUES (N'PS-T', N'Tầng sửa')")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (ID_co_so, ID_nha, ID_tang, So_phong, Suc_chua) VALUES (" & idCs & ", " & idNha & ", " & idTang & ", N'PS-101', 40)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmPhongHocDanhSach(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If Not TypeOf d Is frmPhongHoc Then Return
                                                       Dim boxes = d.Controls.OfType(Of TextBox)().ToList()
                                                       boxes(0).Text = "PS-102"
                                                       Press(d, "Lưu")
                                                   End Sub)
                frm.Show()
                Dim tree = frm.TrvPhongHoc.trvPhong
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().SelectMany(Function(c) c.Nodes.Cast(Of TreeNode)()).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).
                    Single(Function(t) CStr(t.Tag) = idCs & "#" & idNha & "#" & idTang)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = 0
                ' The edit button lives in colSua's in-place editor. Focusing that column and
                ' calling ShowEditor creates the editor, and its first Button child is clicked to
                ' open frmPhongHoc for row 0.
                view.FocusedColumn = frm.colSua
                view.ShowEditor()
                view.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
                ' The grid shows the new number at once, and the table row must keep it after the
                ' form closes.
                Assert.Equal("PS-102", view.GetRowCellValue(0, "So_phong"))
            End Using
            Assert.Equal(2, seen.Count)
            Assert.Equal("PS-102", Connect.ExecuteScalar("SELECT So_phong FROM dmPhongHoc WHERE ID_phong = " & idPhong))
        Finally
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_co_so = " & idCs)
            Connect.Execute("DELETE FROM dmTang WHERE ID_TANG = " & idTang)
            Connect.Execute("DELETE FROM dmToaNha WHERE ID_nha = " & idNha)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
        End Try
    End Sub

    ' Mono's save dialog: the file name typed into its name box, then Save.
    Private Shared Sub SaveAs(f As Form, file As String)
        ' Gathers the form's children and their own children, two levels only. The name box is the
        ' first ComboBox with DropDown style, an editable one. A dialog without such a box is left
        ' untouched, so this can run for every dialog. The Save caption is compared with &
        ' removed, so a mnemonic like &Save still matches.
        Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
        Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        If box Is Nothing Then Return
        box.Text = file
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    ' A lecturer's total periods of the year, from the timetable (placed sessions) or from the subject plans,
    ' listed and exported to Excel.
    <Fact>
    Public Sub ThongKeGioGiang_ListsALecturersPeriodsFromTheTimetableOrThePlans_AndExportsThem()
        ' The subject plan gives TKG-CB1 30 theory and 15 practice periods, 45 in all. The
        ' timetable holds two 3-period sessions, in weeks plan(1) and plan(2), 6 in all. The two
        ' options must report these different totals.
        Const namHoc As String = "2066-2067"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn thống kê')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'TKG-CB1', N'TKG-CB1', N'Giảng viên thống kê', " & idBm & ", 1)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Ra_truong) VALUES (N'TKG-LOP1', 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKG-M1', N'Môn thống kê')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 15, N'TKG-CB1')")
        Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_kh_tuan, Thu, Tiet, So_tiet, ID_cb, Ca_hoc) VALUES (" & idKhMon & ", " & plan(1) & ", 2, 1, 3, N'TKG-CB1', 0), (" & idKhMon & ", " & plan(2) & ", 2, 1, 3, N'TKG-CB1', 0)")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "TKG-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = PlanTests.OnModal(seen, Sub(d) SaveAs(d, file)), frm As New frmThongKeGioGiang()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = plan(0)
                frm.cmbID_bm.SelectedValue = idBm
                ' periods returns Ho_ten and Tongso_tiet joined by a colon, one string per row of
                ' the DataView behind the result grid.
                Dim periods = Function(opt As RadioButton)
                                  opt.Checked = True
                                  frm.cmdThongKe.PerformClick()
                                  Return CType(frm.grdViewKetQua.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("Ho_ten")) & ":" & CInt(r("Tongso_tiet"))).ToList()
                              End Function
                Assert.Equal({"Giảng viên thống kê:45"}, periods(frm.optKe_hoach))
                Assert.Equal({"Giảng viên thống kê:6"}, periods(frm.optTKB))
                ' The export runs after the timetable option, so the workbook must hold 6 rather
                ' than 45.
                frm.cmdExcel.PerformClick()
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim texts = pkg.Workbook.Worksheets(1).Cells.Select(Function(c) c.Text).ToList()
                Assert.Contains("Giảng viên thống kê", texts)
                Assert.Contains("6", texts)
            End Using
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'TKG-CB1'")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The user's column settings of the room list: a column hidden and renamed in the settings dialog is hidden for him.
    <Fact>
    Public Sub PhongHocDanhSach_HidesAndRenamesAColumnThroughTheUsersSettings()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmPhongHocDanhSach(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If Not TypeOf d Is frmThietLapThongTinFieldName Then Return
                                                       ' The dialog's rows hold FieldName, Caption and
                                                       ' isActive. The Suc_chua row gets a new caption and
                                                       ' is turned off, then btnLuu saves it.
                                                       Dim v = CType(d, frmThietLapThongTinFieldName).grvDanhSach
                                                       Dim h = Enumerable.Range(0, v.RowCount).Single(Function(i) CStr(v.GetRowCellValue(i, "FieldName")) = "Suc_chua")
                                                       v.SetRowCellValue(h, "Caption", "Sức chứa tối đa")
                                                       v.SetRowCellValue(h, "isActive", False)
                                                       CType(d, frmThietLapThongTinFieldName).btnLuu.PerformClick()
                                                   End Sub)
                frm.Show()
                frm.btnCaiDatTruongSuDung.PerformClick()
                Dim col = frm.grvDanhSach.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Single(Function(c) c.FieldName = "Suc_chua")
                ' The column keeps the new caption and is no longer visible once the dialog
                ' closes.
                Assert.Equal({"Sức chứa tối đa", "False"}, {col.Caption, col.Visible.ToString()})
            End Using
            Assert.Equal(2, seen.Count)
            ' Settings are kept per user in dmPhongHocFieldName under the signed-in UserID.
            ' Cleanup removes every row of that user, so later tests start without saved settings.
            Assert.False(CBool(Connect.ExecuteScalar("SELECT isActive FROM dmPhongHocFieldName WHERE FieldName = N'Suc_chua' AND UserID = N'" & mdlCommon.gobjUser.UserID & "'")))
        Finally
            Connect.Execute("DELETE FROM dmPhongHocFieldName WHERE UserID = N'" & mdlCommon.gobjUser.UserID & "'")
        End Try
    End Sub

    ' Times a room is kept for its department: marked on the day-period grid of the scope dialog, for the focused room and
    ' then for the ticked rooms, each kept as the room's next range with its (day, period) list.
    <Fact>
    Public Sub PhongHocDanhSach_KeepsTheRoomsMarkedTimesForItsDepartment()
        Dim idCs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'PB-CS', N'Cơ sở phòng ban')")
        Dim idNha = NewId("INSERT INTO dmToaNha (ID_co_so, Ma_nha, Ten_nha) VALUES (" & idCs & ", N'PB-N', N'Nhà phòng ban')")
        Dim idTang = NewId("INSERT INTO dmTang (Ma_tang, Ten_tang) VALUES (N'PB-T', N'Tầng phòng ban')")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (ID_co_so, ID_nha, ID_tang, So_phong, Suc_chua) VALUES (" & idCs & ", " & idNha & ", " & idTang & ", N'PB-101', 40)")
        ' One shift 0 and one period 0 of it give the scope dialog's day-period grid the row 0
        ' that the handler marks.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (0, N'Sáng')")
        Dim idGio = NewId("INSERT INTO dmGioHoc (Ca, Tiet, Gio_bat_dau, Gio_ket_thuc) VALUES (0, 0, N'07:00', N'07:50')")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The handler reads day each time the scope dialog opens. It is 1 for the focused
            ' room's button and 3 for the ticked-rooms button, so the column picked is T.1 the
            ' first time and T.3 the second.
            Dim seen As New List(Of String), day = 1
            Using frm As New frmPhongHocDanhSach(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If Not TypeOf d Is lorlaVia_XacDinhPhamVi Then Return
                                                       Dim v = CType(d, lorlaVia_XacDinhPhamVi).grvDanhSach
                                                       v.ClearSelection()
                                                       v.SelectCell(0, v.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().First(Function(c) c.FieldName = "T." & day))
                                                       ' Enter is delivered by calling the protected
                                                       ' OnKeyDown through reflection on the DataGridView
                                                       ' inside grcDanhSach, since no real key is pressed
                                                       ' in the test. btnDuyet then accepts the marked
                                                       ' cell.
                                                       GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(CType(d, lorlaVia_XacDinhPhamVi).grcDanhSach.Controls.OfType(Of DataGridView)().First(), {New KeyEventArgs(Keys.Enter)})
                                                       CType(d, lorlaVia_XacDinhPhamVi).btnDuyet.PerformClick()
                                                   End Sub)
                frm.Show()
                Dim tree = frm.TrvPhongHoc.trvPhong
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().SelectMany(Function(c) c.Nodes.Cast(Of TreeNode)()).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).
                    Single(Function(t) CStr(t.Tag) = idCs & "#" & idNha & "#" & idTang)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = 0
                view.FocusedColumn = frm.colDangKyPhongBan
                view.ShowEditor()
                ' The booking button is in colDangKyPhongBan's in-place ButtonEdit.
                ' PerformButtonClick on its first button opens the scope dialog for row 0.
                Dim edit = CType(view.ActiveEditor, DevExpress.XtraEditors.ButtonEdit)
                edit.PerformButtonClick(edit.Properties.Buttons(0))
                day = 3
                ' Ticking row 0 makes the same room the target of btnDatLichKhoaPhong, so the room
                ' gets a second range.
                view.SetRowCellValue(0, "Chon", True)
                frm.btnDatLichKhoaPhong.PerformClick()
            End Using
            Assert.Equal(4, seen.Count)
            Dim kept = Connect.SelectTable("SELECT TT, Json FROM ML_ThamSoPhongBans WHERE ID_phong = " & idPhong & " ORDER BY TT").Rows.Cast(Of DataRow)().
                Select(Function(r) CInt(r(0)) & ":" & String.Join(",", Newtonsoft.Json.Linq.JArray.Parse(CStr(r(1))).Select(Function(x) CStr(x("Thu")) & "." & CStr(x("Tiet"))))).ToList()
            Assert.Equal({"1:1.0", "2:3.0"}, kept)
        Finally
            Connect.Execute("DELETE FROM ML_ThamSoPhongBans WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM dmGioHoc WHERE ID = " & idGio)
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca = 0")
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM dmTang WHERE ID_TANG = " & idTang)
            Connect.Execute("DELETE FROM dmToaNha WHERE ID_nha = " & idNha)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
        End Try
    End Sub

    ' The subjects a room is kept for: one dragged from the catalogue into the room's list is saved for the room.
    <Fact>
    Public Sub PhongHocDanhSach_KeepsTheRoomForTheSubjectsDraggedIntoItsList()
        ' A fresh campus, building and floor give the room tree a leaf holding only PM-101, so row
        ' 0 of the room grid is that room.
        Dim idCs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'PM-CS', N'Cơ sở phòng môn')")
        Dim idNha = NewId("INSERT INTO dmToaNha (ID_co_so, Ma_nha, Ten_nha) VALUES (" & idCs & ", N'PM-N', N'Nhà phòng môn')")
        Dim idTang = NewId("INSERT INTO dmTang (Ma_tang, Ten_tang) VALUES (N'PM-T', N'Tầng phòng môn')")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (ID_co_so, ID_nha, ID_tang, So_phong, Suc_chua) VALUES (" & idCs & ", " & idNha & ", " & idTang & ", N'PM-101', 40)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'PM-M1', N'Môn của phòng')")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmPhongHocDanhSach(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       Dim pick = TryCast(d, lorlaVia_ChonMonHocs)
                                                       If pick Is Nothing Then Return
                                                       Dim v = pick.grvDanhSachMon
                                                       v.FocusedRowHandle = Enumerable.Range(0, v.RowCount).Single(Function(i) CStr(v.GetRowCellValue(i, "Ky_hieu")) = "PM-M1")
                                                       ' A drop is simulated by invoking the protected
                                                       ' OnDragDrop on grcDanhSach. The event carries a
                                                       ' DataObject wrapping the focused catalogue DataRow,
                                                       ' with Move as both the allowed and the chosen
                                                       ' effect. btnDuyet then saves the room's subject
                                                       ' list.
                                                       GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pick.grcDanhSach,
                                                           {New DragEventArgs(New DataObject(v.GetFocusedDataRow()), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
                                                       pick.btnDuyet.PerformClick()
                                                   End Sub)
                frm.Show()
                Dim tree = frm.TrvPhongHoc.trvPhong
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().SelectMany(Function(c) c.Nodes.Cast(Of TreeNode)()).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).
                    Single(Function(t) CStr(t.Tag) = idCs & "#" & idNha & "#" & idTang)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = 0
                ' The subject scope is opened from colPhamViMon's in-place ButtonEdit on row 0, in
                ' the same way as the department booking.
                view.FocusedColumn = frm.colPhamViMon
                view.ShowEditor()
                Dim edit = CType(view.ActiveEditor, DevExpress.XtraEditors.ButtonEdit)
                edit.PerformButtonClick(edit.Properties.Buttons(0))
            End Using
            Assert.Equal(2, seen.Count)
            ' ML_ThamSoPhongHocMonHoc must hold the dragged subject for the room, and
            ' ExecuteScalar reads its first matching row.
            Assert.Equal(idMon, CInt(Connect.ExecuteScalar("SELECT ID_mon FROM ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & idPhong)))
        Finally
            Connect.Execute("DELETE FROM ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM dmTang WHERE ID_TANG = " & idTang)
            Connect.Execute("DELETE FROM dmToaNha WHERE ID_nha = " & idNha)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
        End Try
    End Sub
End Class
