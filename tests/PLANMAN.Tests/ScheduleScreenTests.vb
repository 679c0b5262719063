' Drives the planning and timetable screens as a user would, then checks both their grids and the
' tables behind them. Each test seeds rows with raw SQL through Connect, signs in as admin, shows
' the form and presses its buttons. Modal dialogs are answered by handlers given to
' PlanTests.OnModal, TimetableGridTests.Modals or Dialogs. Drag and drop and the Delete key reach
' the grids through reflection on Control's protected OnDragDrop and OnKeyDown, with CellPoint
' supplying the drop point. Each test's Finally deletes its rows, child tables before their
' parents, or restores shared fields.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Planning and timetable screens of the menu: copying a year, extra-curricular calendars, room assignment, placements.
<Collection("Program")>
Public Class ScheduleScreenTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' The old cohort's class of term 1 of year y is matched to the next cohort's class of the same curriculum term one year
    ' later; the whole copy gives the new class the subject plan (with its weekly detail) and the credit class with its sessions.
    <Fact>
    Public Sub SaoChepAllNamCuSangNamMoi_CopiesThePlanAndTheCreditClassToTheNextCohort()
        Dim y = Date.Today.Year + 3
        Dim nhFrom = y & "-" & (y + 1), nhTo = (y + 1) & "-" & (y + 2)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SC-M1', N'Môn sao chép')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (Ghi_chu) VALUES (N'CTĐT sao chép')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (" & idDt & ", " & idMon & ", 3, 3)")
        ' Makes a class of the given name and cohort year k on the shared curriculum, with
        ' Nien_khoa "k-(k+4)" and Ra_truong 0.
        Dim lop = Function(ten As String, k As Integer) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, Khoa_hoc, Nien_khoa, ID_dt, Ra_truong) VALUES (N'" & ten & "', 9901, 9901, " & k & ", N'" & k & "-" & (k + 4) & "', " & idDt & ", 0)")
        ' The old class starts a year before the new one, so in the source year y and the target
        ' year y+1 both are one year past their start; on the same curriculum they meet at the
        ' term 3 row inserted above.
        Dim lopFrom = lop("SC-LOP-A", y - 1), lopTo = lop("SC-LOP-B", y)
        Dim khFrom = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & nhFrom & "')")
        Dim khTo = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & nhTo & "')")
        ' Each year plan has its own week 1; the copied detail must point at wTo, as the assert on
        ' ID_kh_tuan checks.
        Dim wFrom = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & khFrom & ", 1, '" & y & "-09-04', '" & y & "-09-10')")
        Dim wTo = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & khTo & ", 1, '" & (y + 1) & "-09-03', '" & (y + 1) & "-09-09')")
        ' The source plan has 45 theory periods, 5 of them in week 1; the copy is checked for the
        ' 45 and the week.
        Dim khMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, So_hoc_trinh) VALUES (" & lopFrom & ", " & idMon & ", 1, N'" & nhFrom & "', 45, 3)")
        Connect.Execute("INSERT INTO PLAN_KeHoachMonChiTiet (ID_kh_tuan, ID_kh_mon, So_tiet_ly_thuyet) VALUES (" & wFrom & ", " & khMon & ", 5)")
        ' One registration round per school year; its dates take the year from the first four
        ' characters of the year string.
        Dim dot = Function(nh As String) NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & nh & "', 1, '" & nh.Substring(0, 4) & "-09-01', '" & nh.Substring(0, 4) & "-12-31')")
        Dim kyFrom = dot(nhFrom), kyTo = dot(nhTo)
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, Ky_hieu_lop_tc, ID_mon, So_tin_chi, He_so) VALUES (" & kyFrom & ", N'SCM1', " & idMon & ", 3, 1)")
        ' Ten_lop_hp SCM1_A is not carried over: the copy is named from the credit subject's
        ' Ky_hieu_lop_tc and the new class, giving SCM1_SC-LOP-B.
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, So_sv_max, Huy_lop) VALUES (" & monTc & ", N'SCM1_A', N'" & lopFrom & "', 60, 0)")
        ' One session: Thu 3, from period 1 for 3 periods, week 1 only.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & lopTc & ", 3, 1, 3, 1, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' OnModal records each modal message in seen; the Empty assert after the form closes
            ' means the whole copy showed none.
            Using answer = PlanTests.OnModal(seen), frm As New frmSaoChepAllNamCuSangNamMoi()
                frm.Show()
                frm.cmbHoc_ky_from.SelectedValue = 1
                frm.cmbHoc_ky_to.SelectedValue = 1
                ' The year lists take a school year's first year as their value.
                frm.cmbNam_hoc_from.SelectedValue = y
                frm.cmbNam_hoc_to.SelectedValue = y + 1
                frm.cmbDotFrom.SelectedValue = kyFrom
                frm.cmbDotTo.SelectedValue = kyTo
                ' Matches old classes to new ones; one pair gives one grid row.
                frm.btnKhopDanhSach.PerformClick()
                Dim view = frm.grvDanhSach
                Assert.Equal(1, view.RowCount)
                Assert.Equal({"SC-LOP-A", "SC-LOP-B"}, {view.GetRowCellValue(0, "Ten_lop_from"), view.GetRowCellValue(0, "Ten_lop_to")})
                ' ckAll checks every matched row, so the import runs for this pair; the three
                ' flags then report plan, credit class and timetable as copied.
                frm.ckAll.Checked = True
                frm.btnImport.PerformClick()
                Assert.Equal({True, True, True}, {view.GetRowCellValue(0, "isKeHoachMonOK"), view.GetRowCellValue(0, "isLopTinChiOK"), view.GetRowCellValue(0, "isTKBOK")})
            End Using
            Assert.Empty(seen)
            ' The join needs the weekly detail row, so a copy without it leaves the table empty
            ' and Rows(0) fails.
            Dim khTo1 = Connect.SelectTable("SELECT m.Ly_thuyet, d.ID_kh_tuan FROM PLAN_KeHoachMon m JOIN PLAN_KeHoachMonChiTiet d ON d.ID_kh_mon = m.ID_kh_mon WHERE m.ID_lop = " & lopTo & " AND m.Hoc_ky = 1 AND m.Nam_hoc = N'" & nhTo & "'")
            Assert.Equal({45, wTo}, {CInt(khTo1.Rows(0)(0)), CInt(khTo1.Rows(0)(1))})
            Dim tc = Connect.SelectTable("SELECT l.Ten_lop_hp, s.Tu_ngay FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_SukiensTinChi_TC s ON s.ID_lop_tc = l.ID_lop_tc WHERE m.Ky_dang_ky = " & kyTo & " AND l.ID_lops = N'" & lopTo & "'")
            Assert.Equal("SCM1_SC-LOP-B", tc.Rows(0)(0))
            ' The copied session's Tu_ngay is the start day of the target plan's week 1, not the
            ' source's.
            Assert.Equal(New Date(y + 1, 9, 3), CDate(tc.Rows(0)(1)))
            ' Exactly the new class is in the copied class's scope table.
            Assert.Equal({lopTo}, Connect.SelectTable("SELECT p.ID_lop FROM PLAN_PhamViDangKyLop_TC p JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = p.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = " & kyTo).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        Finally
            ' The copied rows' IDs are unknown, so the cleanup reaches them through the subject:
            ' scope and sessions before their credit classes, those before the credit subjects.
            Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE ID_mon = " & idMon & "))")
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE ID_mon = " & idMon & "))")
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky IN (" & kyFrom & ", " & kyTo & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMonChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh IN (" & khFrom & ", " & khTo & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh IN (" & khFrom & ", " & khTo & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & lopFrom & ", " & lopTo & ")")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub

    ' The user drops a lecturer on a credit class of the round: Save makes him the class's subject coordinator; Delete on
    ' his cell and Save take him away.
    <Fact>
    Public Sub PhanQuanLyDieuPhoiMon_SavesTheLecturerDroppedOnAClassAsItsCoordinator()
        Dim y = Date.Today.Year + 2, nh = y & "-" & (y + 1)
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & nh & "', 1, 20)")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & nh & "', 1, '" & y & "-09-01', '" & y & "-12-31')")
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn điều phối')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'DP-M1', N'Môn điều phối', " & idBm & ")")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, He_so) VALUES (" & ky & ", " & idMon & ", 3, 1)")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop) VALUES (" & monTc & ", N'DP-M1-01', 1, 0)")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & lopTc & ", 2, 0, 3, 1, 10)")
        ' The lecturer shares the subject's department, so the lecturer list's Single below finds
        ' this row.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'990101', N'DP-CB1', N'Giảng viên điều phối', " & idBm & ", 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = PlanTests.OnModal(seen), frm As New frmPhanQuanLyDieuPhoiMon_LopTinChi()
                frm.Show()
                frm.cmbHocKy.SelectedValue = 1
                frm.cmbNamHoc.SelectedValue = y
                frm.cmbDot.SelectedValue = ky
                frm.btnReload.PerformClick()
                Dim view = frm.bgrvDanhSach
                Assert.Equal({"DP-M1-01"}, Enumerable.Range(0, view.RowCount).Select(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop_tc"))))
                ' the lecturer list shows the department of the focused class's subject
                Dim lecturer = CType(frm.grcGiaoVien.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()
                ' With one class shown, the last shown row is that class, so the drop point lands
                ' on its Ten_lop_tc cell.
                Drop(frm.grcDanhSach, lecturer, CellPoint(frm.grcDanhSach, view.Columns("Ten_lop_tc")))
                ' The name shows as soon as the drop is made; Save then writes the lecturer's
                ' ID_cb, read back below as text.
                Assert.Equal("Giảng viên điều phối", view.GetRowCellValue(0, "Ho_ten_DieuPhoiMon"))
                frm.btnSave.PerformClick()
                Assert.Equal("Giảng viên điều phối", view.GetRowCellValue(0, "Ho_ten_DieuPhoiMon"))
                Assert.Equal("990101", Connect.ExecuteScalar("SELECT ID_CB_dieuphoimon FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc))
                ' Delete on the coordinator's cell takes him away
                view.FocusedRowHandle = 0
                view.FocusedColumn = frm.colGiaoVien1
                ' The grid control hosts a DataGridView; its protected OnKeyDown gets Delete
                ' through reflection while row 0's colGiaoVien1 has focus.
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), {New KeyEventArgs(Keys.Delete)})
                frm.btnSave.PerformClick()
            End Using
            ' Two modal messages in all, across the two saves and the delete.
            Assert.Equal(2, seen.Count)
            ' A removed coordinator is stored as "0", not NULL.
            Assert.Equal("0", Connect.ExecuteScalar("SELECT ID_CB_dieuphoimon FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc))
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'990101'")
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & nh & "'")
        End Try
    End Sub

    ' The grid of a screen as the user sees it, and the screen point of a cell of its last shown row.
    Private Shared Function CellPoint(grid As Control, column As DevExpress.XtraGrid.Columns.GridColumn) As Point
        ' The cells live in the grid control's inner DataGridView; the column is looked up by the
        ' DevExpress column's Name.
        Dim host = grid.Controls.OfType(Of DataGridView)().First()
        Dim col = host.Columns(column.Name)
        ' Scrolling the column into first place puts it on screen, since GetCellDisplayRectangle
        ' gives an empty rectangle for a cell that is not shown.
        host.FirstDisplayedScrollingColumnIndex = col.Index
        ' The last row; callers filter the grid so that row is the one they mean.
        Dim cell = host.GetCellDisplayRectangle(col.Index, host.Rows.Count - 1, False)
        ' Two pixels in from the corner keeps the point inside the cell; DragEventArgs takes
        ' screen coordinates, hence PointToScreen.
        Return host.PointToScreen(New Point(cell.X + 2, cell.Y + 2))
    End Function

    Private Shared Sub Drop(grid As Control, row As DataRow, pt As Point)
        ' Calls Control's protected OnDragDrop on the grid through reflection, with the DataRow in
        ' a DataObject, no keys held and Move as both allowed and chosen effect, so the screen's
        ' drop handler runs without a real drag.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid,
            {New DragEventArgs(New DataObject(row), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move)})
    End Sub

    ' A room dropped on a curriculum is kept as its preferred room; Delete on the room cell takes it back.
    <Fact>
    Public Sub GanPhongCTDT_GivesACurriculumTheDroppedRoom_AndDeleteTakesItBack()
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (Khoa_hoc, Ghi_chu) VALUES (-99, N'CTĐT gán phòng')")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'GP-201', 35)")
        ' Read from the database on each call, so the asserts see what the screen has written.
        Dim rooms = Function() Connect.SelectTable("SELECT ID_phong FROM PLAN_ChuongTrinhDaoTao_PhongHocUT WHERE ID_dt = " & idDt).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToList()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmGanPhongCTDT()
                frm.Show()
                ' The room row comes from the room list's own DataTable, as a user's drag would
                ' carry it.
                Dim room = CType(frm.grcPhongHoc.DataSource, DataTable).Select("ID_phong = " & idPhong)(0)
                ' Filtering to this curriculum makes its row the last shown row, where CellPoint
                ' aims.
                frm.grvHocPhan.ActiveFilterString = "[ID_dt] = " & idDt
                Drop(frm.grcHocPhan, room, CellPoint(frm.grcHocPhan, frm.grvHocPhan.Columns("So_phong")))
                ' The drop writes the room at once, with no Save.
                Assert.Equal({idPhong}, rooms())
                ' The filter is set again before the focused row is read.
                frm.grvHocPhan.ActiveFilterString = "[ID_dt] = " & idDt
                Dim view = frm.grvHocPhan
                Assert.Equal("GP-201", view.GetRowCellValue(view.FocusedRowHandle, "So_phong"))
                view.FocusedColumn = view.Columns("So_phong")
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcHocPhan.Controls.OfType(Of DataGridView)().First(), {New KeyEventArgs(Keys.Delete)})
                ' Delete removes the row at once, again with no Save.
                Assert.Empty(rooms())
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao_PhongHocUT WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
        End Try
    End Sub

    ' An extra-curricular calendar screen of a lecturer or a room (the one chosen in who): it shows the owner's event of week 2
    ' by day and period, adds a note on the selected cell of week 1 and deletes the shown event by one of its periods.
    Private Shared Sub ShowsAddsAndDeletesOwnEvents(frm As Form, fg As C1.Win.C1FlexGrid.C1FlexGrid, hk As ComboBox, nh As ComboBox, who As ComboBox, id As Object,
                                                    add As ToolStripButton, del As ToolStripButton, table As String, col As String)
        ' ids(0) is the plan's ID_kh; grid week columns are named "T." & a week ID, and ids(1) and
        ' ids(2) are the columns of weeks 1 and 2.
        Dim ids = TimetableGridTests.MakePlan()
        ' A string owner ID (a lecturer's ID_cb) is quoted as N'...', a number (a room ID) is not;
        ' owner is the table with its WHERE clause, reused by reads and cleanup.
        Dim key = If(TypeOf id Is String, "N'" & CStr(id) & "'", CStr(id)), owner = table & " WHERE " & col & " = " & key
        ' The owner's event in week 2, stored as periods 2 to 3.
        Connect.Execute("INSERT INTO " & table & " (" & col & ", ID_kh, Tuan_thu, Ngay, Tu_tiet, Den_tiet, Noi_dung) VALUES (" & key & ", " & ids(0) & ", 2, '2091-09-12', 2, 3, N'Họp bộ môn')")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The form built by the caller is disposed when this run ends.
            Using frm
                frm.Show()
                hk.SelectedIndex = 0
                nh.SelectedValue = ids(0)
                who.SelectedValue = id
                ' The first four grid rows are skipped as headings; a data row is found by its Thu
                ' and Tiet cells.
                Dim rowOf = Function(thu As Integer, tiet As Integer) Enumerable.Range(4, fg.Rows.Count - 4).First(Function(r) CInt(fg(r, "Thu")) = thu AndAlso CInt(fg(r, "Tiet")) = tiet)
                Dim w1 = fg.Cols.IndexOf("T." & ids(1)), w2 = fg.Cols.IndexOf("T." & ids(2))
                ' By these asserts the event stored as periods 2 to 3 fills the Thu 4 row of
                ' period 3, and period 4 too, which is selected later to delete it; period 5 stays
                ' empty.
                Assert.Equal(CObj("Họp bộ môn"), fg(rowOf(4, 3), w2))
                Assert.Equal(DBNull.Value, fg(rowOf(4, 5), w2))
                ' Add works on the selected cell: Thu 2, period 1 of week 1.
                fg.Select(rowOf(2, 1), w1)
                ' Answers only the note dialog, typing the note and pressing OK; False leaves any
                ' other form unanswered here.
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  If Not TypeOf f Is frmNote Then Return False
                                                                  CType(f, frmNote).Note = "Trực" : CType(f, frmNote).btnDongY.PerformClick()
                                                                  Return True
                                                              End Function)
                    add.PerformClick()
                End Using
                ' The added note shows on the Thu 2 row of period 3 in week 1.
                Assert.Equal(CObj("Trực"), fg(rowOf(2, 3), w1))
                fg.Select(rowOf(4, 4), w2)
                ' Dialogs answers the delete confirmation with Yes.
                Using answer As New Dialogs("Yes")
                    del.PerformClick()
                End Using
                Assert.Equal(DBNull.Value, fg(rowOf(4, 3), w2))
            End Using
            ' Only the note is left, so the delete took the whole week-2 event, not just the
            ' selected period.
            Assert.Equal({"Trực"}, Connect.SelectTable("SELECT Noi_dung FROM " & owner).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
            ' The note's Ngay is the day of the selected cell in week 1.
            Assert.Equal(New Date(2091, 9, 3), CDate(Connect.ExecuteScalar("SELECT Ngay FROM " & owner)))
        Finally
            Connect.Execute("DELETE FROM " & owner)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub LichNgoaiKhoaGiaoVien_ShowsAddsAndDeletesTheLecturersEvents()
        ' A lecturer's ID_cb is a string, so the shared routine quotes it.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'NK-CB1', N'NK-CB1', N'Giảng viên ngoại khoá', 1)")
        Try
            Dim frm As New frmLichNgoaiKhoaGiaoVien()
            ShowsAddsAndDeletesOwnEvents(frm, frm.fg, frm.cmbHoc_ky, frm.cmbNam_hoc, frm.cmbID_cb, "NK-CB1", frm.cmdKeHoach, frm.cmdDelete, "PLAN_SuKienKhacGiaoVienTinChi_TC", "ID_cb")
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'NK-CB1'")
        End Try
    End Sub

    <Fact>
    Public Sub LichNgoaiKhoaPhong_ShowsAddsAndDeletesTheRoomsEvents()
        ' A room's ID is a number and goes unquoted.
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'NK-301', 40)")
        Try
            Dim frm As New frmLichNgoaiKhoaPhong()
            ShowsAddsAndDeletesOwnEvents(frm, frm.fg, frm.cmbHoc_ky, frm.cmbNam_hoc, frm.cmbID_phong, idPhong, frm.cmdKeHoach, frm.cmdDelete, "PLAN_SuKienKhacPhongTinChi_TC", "ID_phong")
        Finally
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
        End Try
    End Sub

    ' The year chosen on the room's (and the lecturer's) extracurricular calendar is the one the next screen's year list shows.
    <Fact>
    Public Sub LichNgoaiKhoaPhong_TheChosenYearIsShownByTheNextScreen()
        ' A plan three years back; the asserts build its school year from ids(5).
        Dim ids = TimetableGridTests.MakePlan(Date.Today.Year - 3)
        ' The private shared fields gHocKy and gNamHoc of mdlCommon, saved here and put back in
        ' Finally, since the screens below change them.
        Dim kept = {"gHocKy", "gNamHoc"}.Select(Function(n) GetType(mdlCommon).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)).ToList()
        Dim old = kept.Select(Function(f) f.GetValue(Nothing)).ToList()
        ' Opens the subject plan screen and returns the year its list starts with.
        Dim nextYear = Function()
                           Using frm As New frmKeHoachMonChuyenNganh()
                               frm.Show()
                               Return frm.cmbNamHoc.Text
                           End Using
                       End Function
        Try
            Assert.True(Program.SignIn("admin"))
            ' gNamHoc is blanked before each calendar screen, so the next screen's year can only
            ' come from the choice made on it.
            kept(1).SetValue(Nothing, "")
            Using frm As New frmLichNgoaiKhoaPhong()
                frm.Show()
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbNam_hoc.SelectedValue = ids(0)
            End Using
            Assert.Equal(ids(5) & "-" & (ids(5) + 1), nextYear())
            kept(1).SetValue(Nothing, "")
            Using frm As New frmLichNgoaiKhoaGiaoVien()
                frm.Show()
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbNam_hoc.SelectedValue = ids(0)
            End Using
            Assert.Equal(ids(5) & "-" & (ids(5) + 1), nextYear())
        Finally
            kept(0).SetValue(Nothing, old(0)) : kept(1).SetValue(Nothing, old(1))
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' A department with a subject of practice weeks but no placement yet has its row; the user places the class from the
    ' chosen week through the placement dialog, Save keeps the placement and the grid goes to Excel.
    <Fact>
    Public Sub LapKeHoachThucTapLamSang_PlacesAClassOfTheDepartmentFromTheChosenWeek()
        Const namHoc As String = "2071-2072"
        ' plan(2) is the week whose grid column is "T." & plan(2); the placement saved from it has
        ' Tu_tuan and Den_tuan 2.
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn xếp lâm sàng')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Ra_truong) VALUES (N'XL-LOP1', 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'XL-M1', N'Môn xếp lâm sàng', " & idBm & ")")
        ' A subject plan with Thuc_tap set and no placement row yet, which gives the department
        ' its row.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Thuc_tap) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 1)")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "LS-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' Dispatches by dialog: the open dialog gets "1;" and the year, then Mở; the placement
            ' dialog gets its first row, then Save; any other form goes to FillIn, which answers
            ' only a save dialog.
            Using answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmLapKeHoachThucTapLamSangOpen Then
                                                           d.Controls.OfType(Of ComboBox)().First().SelectedValue = "1;" & namHoc
                                                           d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Mở").PerformClick()
                                                       ElseIf TypeOf d Is frmLapKeHoachThucTapLamSangXepLop Then
                                                           Dim g = CType(d, frmLapKeHoachThucTapLamSangXepLop).grdViewMonLamSang
                                                           g.CurrentCell = g.Rows(0).Cells(0)
                                                           CType(d, frmLapKeHoachThucTapLamSangXepLop).cmdSave.PerformClick()
                                                       Else
                                                           FillIn(d, file)
                                                       End If
                                                   End Sub), frm As New frmLapKeHoachThucTapLamSangList()
                frm.Show()
                ' Open shows the open dialog answered above, which loads the plan grid.
                frm.cmdOpen.PerformClick()
                Dim fg = frm.fg
                ' Data rows start after the fixed rows; Single fails if the department shows on no
                ' row or on several.
                Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Bo_mon")) = "Bộ môn xếp lâm sàng")
                fg.Select(r, fg.Cols.IndexOf("T." & plan(2)))
                ' Plan opens the placement dialog for the selected department and week.
                frm.cmdKeHoach.PerformClick()
                Assert.Equal("XL-LOP1", Convert.ToString(fg(r, "T." & plan(2))))
                frm.cmdSave.PerformClick()
                frm.cmdExcel.PerformClick()
            End Using
            ' Five modal forms are recorded in all, the third being the save message.
            Assert.Equal(5, seen.Count)
            Assert.Contains("Đã lưu xong kế hoạch lâm sàng", seen(2))
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Assert.Contains("XL-LOP1", pkg.Workbook.Worksheets(1).Cells.Select(Function(c) c.Text))
            End Using
            Dim ls = Connect.SelectTable("SELECT ID_bm, Nhom, Tu_tuan, Den_tuan FROM PLAN_KeHoachLamSang WHERE ID_kh_mon = " & idKhMon)
            ' Saved placement: the subject's department, group 1, from week 2 to week 2, the week
            ' of the selected column.
            Assert.Equal({idBm, 1, 2, 2}, ls.Rows(0).ItemArray.Select(Function(v) CInt(v)))
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM PLAN_KeHoachLamSang WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' On the scope tab, a class that studies the subject this term is opened to the focused credit class (open to none: "0"),
    ' then taken out again.
    <Fact>
    Public Sub PhanQuanLyDieuPhoiMon_OpensTheCreditClassToAClassAndClosesItAgain()
        ' The class starts in year y and has the subject at its curriculum's term 1, so it studies
        ' it in term 1 of y-(y+1).
        Dim y = Date.Today.Year + 1, nh = y & "-" & (y + 1)
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & nh & "', 1, '" & y & "-09-01', '" & y & "-12-31')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'PV-M1', N'Môn phạm vi')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (Ghi_chu) VALUES (N'CTĐT phạm vi')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (" & idDt & ", " & idMon & ", 1, 3)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Nien_khoa, ID_dt, Ra_truong) VALUES (N'PV-LOP1', " & y & ", N'" & y & "-" & (y + 4) & "', " & idDt & ", 0)")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, He_so) VALUES (" & ky & ", " & idMon & ", 3, 1)")
        ' ID_lops starts as "0": open to no class.
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, ID_lops, Huy_lop) VALUES (" & monTc & ", N'PV-M1-01', 1, N'0', 0)")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & lopTc & ", 2, 0, 3, 1, 10)")
        ' Reads ID_lops and ID_dts as text; Convert.ToString turns NULL into an empty string.
        Dim scope = Function() Connect.SelectTable("SELECT ID_lops, ID_dts FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc).Rows(0).ItemArray.Select(Function(v) Convert.ToString(v)).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            ' The messages are collected but not checked here.
            Using answer = PlanTests.OnModal(New List(Of String)), frm As New frmPhanQuanLyDieuPhoiMon_LopTinChi()
                frm.Show()
                frm.cmbHocKy.SelectedValue = 1
                frm.cmbNamHoc.SelectedValue = y
                frm.cmbDot.SelectedValue = ky
                frm.btnReload.PerformClick()
                ' The scope tab works on the focused credit class, the only row here.
                frm.tabGiaoVien.SelectedPage = frm.tab_phamvi
                frm.bgrvDanhSach.FocusedRowHandle = 0
                ' Focuses the PV-LOP1 row of the given list, opens the editor of the given column
                ' and clicks its first button.
                Dim press = Sub(view As DevExpress.XtraGrid.Views.Grid.GridView, column As DevExpress.XtraGrid.Columns.GridColumn)
                                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "PV-LOP1")
                                view.FocusedColumn = column
                                view.ShowEditor()
                                Dim edit = CType(view.ActiveEditor, DevExpress.XtraEditors.ButtonEdit)
                                edit.PerformButtonClick(edit.Properties.Buttons(0))
                            End Sub
                ' From the not-yet-chosen list: the class ID is appended after "0", and the
                ' class's curriculum goes into ID_dts.
                press(frm.grvDaoTaoChuaChon, frm.GridColumn27)
                Assert.Equal({"0," & idLop, CStr(idDt)}, scope())
                press(frm.grvDaoTao, frm.GridColumn15)
                ' Taken out of the chosen list, the class leaves "0" and an empty or NULL ID_dts.
                Assert.Equal({"0", ""}, scope())
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    ' The whole school's calendar: an event deleted by one of its periods goes, a class's event of that day stays.
    <Fact>
    Public Sub LichNgoaiKhoaTruong_DeletesTheSchoolsEventOfTheSelectedCell()
        ' ids(0) is the plan and ids(1) week 1's column; ids(4) serves as the class ID of the
        ' class event.
        Dim ids = TimetableGridTests.MakePlan()
        Connect.Execute("INSERT INTO PLAN_SuKienKhacTinChi_TC (ID_kh, Tuan_thu, Ngay, Tu_tiet, Den_tiet, Noi_dung) VALUES (" & ids(0) & ", 1, '2091-09-04', 0, 2, N'Khai giảng')")
        ' A class event on the same day and periods but in its own table; the school event's
        ' delete must leave it.
        Connect.Execute("INSERT INTO PLAN_SuKienKhacLopTinChi_TC (ID_lop, ID_kh, Tuan_thu, Ngay, Tu_tiet, Den_tiet, Noi_dung) VALUES (" & ids(4) & ", " & ids(0) & ", 1, '2091-09-04', 0, 2, N'Của lớp')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmLichNgoaiKhoaTruong()
                frm.Show()
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbNam_hoc.SelectedValue = ids(0)
                Dim fg = frm.fg, w1 = fg.Cols.IndexOf("T." & ids(1))
                ' The school event, stored as periods 0 to 2, shows on the Thu 3 row of period 2.
                Dim r = Enumerable.Range(4, fg.Rows.Count - 4).First(Function(i) CInt(fg(i, "Thu")) = 3 AndAlso CInt(fg(i, "Tiet")) = 2)
                Assert.Equal(CObj("Khai giảng"), fg(r, w1))
                fg.Select(r, w1)
                Using answer As New Dialogs("Yes")
                    frm.cmdDelete.PerformClick()
                End Using
                Assert.Equal(DBNull.Value, fg(r, w1))
            End Using
            ' No school event remains for the plan, while the class event is still there.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_SuKienKhacTinChi_TC WHERE ID_kh = " & ids(0))))
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_SuKienKhacLopTinChi_TC WHERE ID_kh = " & ids(0))))
        Finally
            Connect.Execute("DELETE FROM PLAN_SuKienKhacTinChi_TC WHERE ID_kh = " & ids(0))
            Connect.Execute("DELETE FROM PLAN_SuKienKhacLopTinChi_TC WHERE ID_kh = " & ids(0))
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' Answers Mono's save dialog: the file name typed into its name box, then Save.
    Private Shared Sub FillIn(f As Form, file As String)
        ' Looks one level deep: the form's controls and their direct children; the editable combo
        ' box is the file name box.
        Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
        Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        ' A form without such a box, such as a message box, is left alone.
        If box Is Nothing Then Return
        box.Text = file
        ' A mnemonic's & is removed before the button text is compared.
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    ' A placement deleted in the placement dialog is gone from the plan grid, and from the database once saved.
    <Fact>
    Public Sub LapKeHoachThucTapLamSang_DeletesAPlacementThroughThePlacementDialog()
        Const namHoc As String = "2062-2063"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn xoá lâm sàng')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Ra_truong) VALUES (N'XLS-LOP1', 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'XLS-M1', N'Môn xoá lâm sàng', " & idBm & ")")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Thuc_tap) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 1)")
        ' An existing placement of group 1 in week 2, shown as the class name in that week's
        ' column.
        Connect.Execute("INSERT INTO PLAN_KeHoachLamSang (ID_kh_mon, ID_bm, Nhom, Tu_tuan, Den_tuan, Ca_hoc) VALUES (" & idKhMon & ", " & idBm & ", 1, 2, 2, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The placement dialog gets its first row, then Delete; any form with a Yes button is
            ' confirmed.
            Using answer = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                      If TypeOf d Is frmLapKeHoachThucTapLamSangOpen Then
                                                                          d.Controls.OfType(Of ComboBox)().First().SelectedValue = "1;" & namHoc
                                                                          d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Mở").PerformClick()
                                                                      ElseIf TypeOf d Is frmLapKeHoachThucTapLamSangXepLop Then
                                                                          Dim g = CType(d, frmLapKeHoachThucTapLamSangXepLop).grdViewMonLamSang
                                                                          g.CurrentCell = g.Rows(0).Cells(0)
                                                                          CType(d, frmLapKeHoachThucTapLamSangXepLop).cmdDelete.PerformClick()
                                                                      ElseIf d.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Yes") Then
                                                                          d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Yes").PerformClick()
                                                                      End If
                                                                  End Sub), frm As New frmLapKeHoachThucTapLamSangList()
                frm.Show()
                frm.cmdOpen.PerformClick()
                Dim fg = frm.fg
                Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Bo_mon")) = "Bộ môn xoá lâm sàng")
                Assert.Equal("XLS-LOP1", Convert.ToString(fg(r, "T." & plan(2))))
                fg.Select(r, fg.Cols.IndexOf("T." & plan(2)))
                frm.cmdKeHoach.PerformClick()
                ' The cell is cleared once the dialog closes, before Save.
                Assert.Equal("", Convert.ToString(fg(r, "T." & plan(2))))
                frm.cmdSave.PerformClick()
            End Using
            ' Save removes the placement from the database.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KeHoachLamSang WHERE ID_kh_mon = " & idKhMon)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachLamSang WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Copying only the credit classes: a class merged over the old cohort's two classes becomes a merged class of the two
    ' matched classes of the next cohort ("<subject>_<first class>_Ghep 1") with its sessions, open to those two classes.
    <Fact>
    Public Sub SaoChepAllNamCuSangNamMoi_CopiesAMergedCreditClassToTheMatchedClasses()
        Dim y = Date.Today.Year + 3
        Dim nhFrom = y & "-" & (y + 1), nhTo = (y + 1) & "-" & (y + 2)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SG-M1', N'Môn ghép sao chép')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (Ghi_chu) VALUES (N'CTĐT ghép')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (" & idDt & ", " & idMon & ", 3, 2)")
        Dim lop = Function(ten As String, k As Integer) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, Khoa_hoc, Nien_khoa, ID_dt, Ra_truong) VALUES (N'" & ten & "', 9902, 9902, " & k & ", N'" & k & "-" & (k + 4) & "', " & idDt & ", 0)")
        ' Two old classes (cohort y-1) and two new ones (cohort y), all on one curriculum; the
        ' match pairs them in order, A1 with B1 and A2 with B2.
        Dim lops = {lop("SG-A1", y - 1), lop("SG-A2", y - 1), lop("SG-B1", y), lop("SG-B2", y)}
        Dim khTo = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & nhTo & "')")
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & khTo & ", 1, '" & (y + 1) & "-09-03', '" & (y + 1) & "-09-09')")
        Dim dot = Function(nh As String) NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & nh & "', 1, '" & nh.Substring(0, 4) & "-09-01', '" & nh.Substring(0, 4) & "-12-31')")
        Dim kyFrom = dot(nhFrom), kyTo = dot(nhTo)
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, Ky_hieu_lop_tc, ID_mon, So_tin_chi, He_so) VALUES (" & kyFrom & ", N'SGM1', " & idMon & ", 2, 1)")
        ' One credit class over both old classes, their IDs joined by a comma in ID_lops.
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, So_sv_max, Huy_lop) VALUES (" & monTc & ", N'SGM1_Ghep', N'" & lops(0) & "," & lops(1) & "', 80, 0)")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & lopTc & ", 4, 0, 2, 1, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer = PlanTests.OnModal(New List(Of String)), frm As New frmSaoChepAllNamCuSangNamMoi()
                frm.Show()
                frm.cmbHoc_ky_from.SelectedValue = 1
                frm.cmbHoc_ky_to.SelectedValue = 1
                frm.cmbNam_hoc_from.SelectedValue = y
                frm.cmbNam_hoc_to.SelectedValue = y + 1
                frm.cmbDotFrom.SelectedValue = kyFrom
                frm.cmbDotTo.SelectedValue = kyTo
                frm.btnKhopDanhSach.PerformClick()
                Assert.Equal({"SG-A1>SG-B1", "SG-A2>SG-B2"}, Enumerable.Range(0, frm.grvDanhSach.RowCount).Select(Function(i) CStr(frm.grvDanhSach.GetRowCellValue(i, "Ten_lop_from")) & ">" & CStr(frm.grvDanhSach.GetRowCellValue(i, "Ten_lop_to"))))
                frm.ckAll.Checked = True
                ' This button copies only the credit classes; no source year plan exists here, and
                ' the copy still succeeds.
                frm.btnImportLopTinChi.PerformClick()
            End Using
            Dim tc = Connect.SelectTable("SELECT l.ID_lop_tc, l.Ten_lop_hp, l.ID_lops, s.Tu_ngay FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_SukiensTinChi_TC s ON s.ID_lop_tc = l.ID_lop_tc WHERE m.Ky_dang_ky = " & kyTo)
            ' The merged class is copied once, not once per matched pair.
            Assert.Equal(1, tc.Rows.Count)
            ' The name starts with the subject's Ky_hieu SG-M1, not the credit code SGM1 that the
            ' single-class copy uses; ID_lops lists the two new classes.
            Assert.Equal({"SG-M1_SG-B1_Ghep 1", lops(2) & "," & lops(3)}, {CStr(tc.Rows(0)(1)), CStr(tc.Rows(0)(2))})
            ' The copied session starts on the first day of the target plan's week 1.
            Assert.Equal(New Date(y + 1, 9, 3), CDate(tc.Rows(0)(3)))
            ' Both new classes are in the scope table, in ID order.
            Assert.Equal({lops(2), lops(3)}, Connect.SelectTable("SELECT ID_lop FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = " & CInt(tc.Rows(0)(0)) & " ORDER BY ID_lop").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        Finally
            ' The copied rows' IDs are unknown, so each delete reaches them through the subject.
            Dim ofMon = " IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE ID_mon = " & idMon & "))"
            Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc" & ofMon)
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc" & ofMon)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc" & ofMon)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky IN (" & kyFrom & ", " & kyTo & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMonChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & khTo)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & khTo)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub
End Class
