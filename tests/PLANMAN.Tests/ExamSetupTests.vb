' Drives the exam-organisation screens end to end against the live database through Connect. Each
' test follows the same steps: seed rows with raw SQL (NewId returns the identity of a seeded
' row), sign in as admin, open a screen, set its pickers, grid cells and dialogs, then assert on
' both the grid and the tables. A Finally block deletes the seeded rows, children before parents.
' ChiaData, RemoveChia and OpenChia are shared by the room-division tests, and GanData and
' RemoveGan by the invigilator-planning tests. Tests that hand dates to SQL as text switch the
' thread culture to Program.SchoolCulture and restore it afterwards.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Exam organisation set-up: the exam periods of a term, and what is assigned to them.
<Collection("Program")>
Public Class ExamSetupTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>
    ''' Covers the three grid-cell actions of the period list, run in turn on the same period: add,
    ''' edit, then delete. Each later step relies on the row the earlier step left at handle 0.
    ''' </summary>
    <Fact>
    Public Sub DotThiTheoKy_AddsEditsAndDeletesAnExamPeriod()
        ' Every test builds its data four years ahead of the current year. A period for year Y is
        ' stored with Nam_hoc text "Y-(Y+1)", the same string namHoc holds here. The Finally block
        ' can therefore find the period by that text alone.
        Dim year As Integer = Date.Today.Year + 4
        Dim namHoc As String = year & "-" & (year + 1)
        Try
            Assert.True(Program.SignIn("admin"))
            ' The term and year pickers are set before any cell is pressed, so the grid lists the
            ' periods of term 2 of that year. Handle 0 is then the period the dialog has just
            ' added.
            Using frm As New lorlaVia_DotThiTheoKy()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = 0
                ' Pressing the GridColumn4 cell opens the lorlaVia_DotThi editor. The lambda fills
                ' it as term 2, period 3, sitting 1, and the second data source, then saves.
                ' Through hands back the messages the screen showed, and one of them must contain
                ' the success text.
                Dim seen = CatalogueScreenTests.Through(Of lorlaVia_DotThi)(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn4),
                    Sub(d)
                        d.cmbHoc_ky.SelectedValue = 2
                        d.cmbNam_hoc.SelectedValue = year
                        d.nrDotThi.Value = 3
                        d.nrLanThi.Value = 1
                        d.cmbID_nguon_du_lieu.SelectedIndex = 1
                        d.txtMo_ta.Text = "Đợt thi thử"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Contains(seen, Function(s) s.Contains("Thành công"))
                Assert.Equal("Đợt thi thử", view.GetRowCellValue(0, "Mo_ta"))
                ' The new period's id is read from the grid only after the add. It lives inside
                ' the Using, so the Finally block cannot use it and deletes by Nam_hoc instead.
                Dim id = CInt(view.GetRowCellValue(0, "ID_dot_thi"))
                view.FocusedRowHandle = 0
                ' GridColumn5 reopens the editor on the same row. The check that it shows period 3
                ' proves the editor loads the saved row rather than defaults. Only the sitting
                ' changes, from 1 to 2, and the next query reads 2 back from TCT_DotThi.
                CatalogueScreenTests.Through(Of lorlaVia_DotThi)(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn5), Sub(d)
                                                                                                                      Assert.Equal(3D, d.nrDotThi.Value)
                                                                                                                      d.nrLanThi.Value = 2
                                                                                                                      d.btnLuu.PerformClick()
                                                                                                                  End Sub)
                Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT Lan_thi FROM TCT_DotThi WHERE ID_dot_thi = " & id)))
                ' A child row is inserted into TCT_DotThi_Mon so that deleting the period has a
                ' dependent subject row to deal with. The last assertion requires that no
                ' TCT_DotThi_Mon row with this period id remains once the period is gone.
                Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi) VALUES (" & id & ")")
                ' Dialogs("Yes") answers the delete confirmation raised by the GridColumn6 cell.
                ' It is disposed as soon as the press returns.
                Using answer As New Dialogs("Yes")
                    CatalogueScreenTests.PressCell(view, frm.GridColumn6)
                End Using
                Assert.Equal(0, CInt(view.GetRowCellValue(0, "ID_dot_thi")))
                Assert.Equal(0, Connect.SelectTable("SELECT * FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & id).Rows.Count)
            End Using
        Finally
            ' Subject rows go first, because their subquery finds the periods by Nam_hoc. Deleting
            ' TCT_DotThi before them would leave that subquery with nothing to match.
            Connect.Execute("DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi IN (SELECT ID_dot_thi FROM TCT_DotThi WHERE Nam_hoc = N'" & namHoc & "')")
            Connect.Execute("DELETE FROM TCT_DotThi WHERE Nam_hoc = N'" & namHoc & "'")
        End Try
    End Sub

    ' A subject whose catalogue gives no duration does not stop the load: the next subject still takes its 60 minutes.
    <Fact>
    Public Sub HinhThucThi_Mon_LoadsPastASubjectWithoutDefaultDuration()
        ' The catalogue form gives 90 minutes. Subject 990023 gives no minutes (NULL) and subject
        ' 990024 gives 60. Both period rows start at form 0 and 0 minutes, so anything non-zero
        ' after loading was written by the screen.
        Dim year As Integer = Date.Today.Year + 4
        Dim viet = NewId("INSERT INTO dmHinhThucThi (Ten_hinh_thuc, So_phut_thi) VALUES (N'Viết không phút', 90)")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ten_mon, Ky_hieu, ID_hinh_thuc_thi, So_phut_thi) VALUES (990023, N'Môn thi C', N'HT3', " & viet & ", NULL), (990024, N'Môn thi D', N'HT4', " & viet & ", 60)")
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', '" & year & "-12-01', '" & year & "-12-20')")
        Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi, ID_hinh_thuc, So_phut_thi) VALUES (" & dot & ", 990023, 0, 0, 0, 0), (" & dot & ", 990024, 0, 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' Dialogs() with no answer is kept open for the whole screen session, so any message
            ' the load raises is closed without a choice. The grid must still list both subjects.
            Using frm As New lorlaVia_HinhThucThi_Mon(), answer As New Dialogs()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = year
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbHoc_ky.SelectedValue = 2
                frm.luDot.EditValue = dot
                Assert.Equal(2, frm.grvDanhSach.RowCount)
            End Using
            ' Read after the form is disposed, straight from the table. Subject 990024 must have
            ' received its own 60 minutes even though 990023, loaded beside it, had nothing to
            ' give.
            Assert.Equal(60, CInt(Connect.ExecuteScalar("SELECT So_phut_thi FROM TCT_DotThi_Mon WHERE ID_mon = 990024")))
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon IN (990023, 990024)" & vbCrLf & "DELETE FROM dmHinhThucThi WHERE ID_hinh_thuc = " & viet)
        End Try
    End Sub

    <Fact>
    Public Sub HinhThucThi_Mon_TakesTheSubjectsDefaultForm_AndSavesTheChosenOne()
        Dim year As Integer = Date.Today.Year + 4
        ' Two catalogue forms are set up: viet at 90 minutes and vanDap at 15. Subject 990021
        ' names viet and its own 60 minutes, while 990022 names neither. The test expects the
        ' subject's own minutes to win over the form's, and the form's minutes to fill in when the
        ' subject has none.
        Dim viet = NewId("INSERT INTO dmHinhThucThi (Ten_hinh_thuc, So_phut_thi) VALUES (N'Viết thử', 90)")
        Dim vanDap = NewId("INSERT INTO dmHinhThucThi (Ten_hinh_thuc, So_phut_thi) VALUES (N'Vấn đáp thử', 15)")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ten_mon, Ky_hieu, ID_hinh_thuc_thi, So_phut_thi) VALUES (990021, N'Môn thi A', N'HT1', " & viet & ", 60), (990022, N'Môn thi B', N'HT2', NULL, NULL)")
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', '" & year & "-12-01', '" & year & "-12-20')")
        Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi, ID_hinh_thuc, So_phut_thi) VALUES (" & dot & ", 990021, 0, 0, 0, 0), (" & dot & ", 990022, 0, 0, 0, 0)")
        ' Reads row 0 for a subject id. Only one TCT_DotThi_Mon row exists for each of these test
        ' subjects, because the period holds one row per subject.
        Dim form = Function(mon As Integer) Connect.SelectTable("SELECT ID_hinh_thuc, So_phut_thi FROM TCT_DotThi_Mon WHERE ID_mon = " & mon).Rows(0)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_HinhThucThi_Mon(), answer As New Dialogs()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = year
                ' the period list is filled when the term changes
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbHoc_ky.SelectedValue = 2
                frm.luDot.EditValue = dot
                ' Merely picking the period already wrote subject A's default form into the table.
                ' The 60 comes from dmMonHoc.So_phut_thi, not from the form's 90.
                Assert.Equal(viet, CInt(form(990021)("ID_hinh_thuc")))
                Assert.Equal(60, CInt(form(990021)("So_phut_thi")))
                Dim view = frm.grvDanhSach
                ' The grid row of subject B is found by its id, because the grid's order is not
                ' fixed by the data. Its GridColumn3 editor is opened, given vanDap, and closed so
                ' the value is committed before the update button is pressed.
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).First(Function(h) Equals(view.GetRowCellValue(h, "ID_mon"), 990022))
                view.FocusedColumn = frm.GridColumn3
                view.ShowEditor()
                view.ActiveEditor.EditValue = vanDap
                view.CloseEditor()
                frm.btnCapNhat.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Thành công"))
                Assert.Equal(vanDap, CInt(form(990022)("ID_hinh_thuc")))
                ' Subject B has no minutes of its own, so the saved row takes the chosen form's 15
                ' minutes.
                Assert.Equal(15, CInt(form(990022)("So_phut_thi")))
            End Using
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon IN (990021, 990022)" & vbCrLf &
                            "DELETE FROM dmHinhThucThi WHERE ID_hinh_thuc IN (" & viet & ", " & vanDap & ")")
        End Try
    End Sub

    <Fact>
    Public Sub CanBoCoiThi2_DuKien_MovesTheTickedLecturersIntoThePlannedList_AndBack()
        ' A unit is seeded with two lecturers whose fixed GUID-shaped ids are easy to spot. The
        ' Finally block removes them by their CT- codes and by those GUIDs.
        Dim dv = NewId("INSERT INTO HR_DM_DONVIQUANLY (Ten_dv) VALUES (N'Đơn vị coi thi')")
        Dim ids = {"00000000-0000-0000-0000-0000000000e1", "00000000-0000-0000-0000-0000000000e2"}
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_dv) VALUES (N'" & ids(0) & "', N'CT-1', N'Cán bộ 1', " & dv & "), (N'" & ids(1) & "', N'CT-2', N'Cán bộ 2', " & dv & ")")
        ' Returns the grid handle whose ID_cb equals the id, or -1 when no row matches. That -1
        ' lets the test assert that a lecturer has left a list, not just look one up.
        Dim rowOf = Function(view As DevExpress.XtraGrid.Views.Grid.GridView, id As String) Enumerable.Range(0, view.RowCount).Where(Function(h) CStr(view.GetRowCellValue(h, "ID_cb")) = id).DefaultIfEmpty(-1).First()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_CanBoCoiThi2_DuKien()
                frm.Show()
                ' Only the second lecturer is ticked before Them. The next three checks expect
                ' that lecturer alone in the planned table, gone from the unchosen grid, and the
                ' first lecturer still in that grid.
                frm.grvDanhSach_CB_ChuaChon.SetRowCellValue(rowOf(frm.grvDanhSach_CB_ChuaChon, ids(1)), "Chon", True)
                frm.cmbThem.PerformClick()
                ' ExecuteScalar reads the first row of the whole table, with no filter. The check
                ' holds only while PLAN_CanBo_CoiThi2_DuKien has no other rows when the test
                ' starts. The count check after Xoa makes the same assumption.
                Assert.Equal(ids(1), CStr(Connect.ExecuteScalar("SELECT ID_cb FROM PLAN_CanBo_CoiThi2_DuKien")))
                Assert.Equal(-1, rowOf(frm.grvDanhSach_CB_ChuaChon, ids(1)))
                Assert.NotEqual(-1, rowOf(frm.grvDanhSach_CB_ChuaChon, ids(0)))
                frm.grvDanhSachCB_DuocChon.SetRowCellValue(rowOf(frm.grvDanhSachCB_DuocChon, ids(1)), "Chon", True)
                frm.cmdXoa.PerformClick()
                Assert.Equal(0, frm.grvDanhSachCB_DuocChon.RowCount)
                Assert.Equal(0, Connect.SelectTable("SELECT ID_cb FROM PLAN_CanBo_CoiThi2_DuKien").Rows.Count)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_CanBo_CoiThi2_DuKien WHERE ID_cb LIKE N'00000000-0000-0000-0000-0000000000e%'" & vbCrLf &
                            "DELETE FROM PLAN_GiaoVien WHERE Ma_cb LIKE N'CT-%'" & vbCrLf &
                            "DELETE FROM HR_DM_DONVIQUANLY WHERE ID_dv = " & dv)
        End Try
    End Sub

    <Fact>
    Public Sub GanCanBoCoiThiDuKien_MakesTheScheduledShifts_AndTheUnitsInvigilatorSlots_AndRescansTheRooms()
        Dim year As Integer = Date.Today.Year + 4
        ' The unit gets ID_dv_cha 0, the value every invigilator test gives its units. The shift
        ' (dmCaHoc 92), its start time (dmGioThi period 93 of shift 92) and the subject are seeded
        ' in one batch.
        Dim dv = NewId("INSERT INTO HR_DM_DONVIQUANLY (Ten_dv, ID_dv_cha) VALUES (N'Đơn vị coi thi', 0)")
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (92, N'Ca thi thử')" & vbCrLf &
                        "INSERT INTO dmGioThi (Tiet, Ca, Gio_bat_dau) VALUES (93, 92, N'7 giờ 00')" & vbCrLf &
                        "INSERT INTO dmMonHoc (ID_mon, Ten_mon) VALUES (990031, N'Môn coi thi')")
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', '" & year & "-12-01', '" & year & "-12-20')")
        ' The period gets a subject, a planned-opening row and one room dated the 10th of December
        ' at period 93. Loading the screen is expected to turn that room into one shift row in
        ' TCT_DotThi_CanBoCoiThiDuKien.
        Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi) VALUES (" & dot & ", 990031, 1, 0)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi) VALUES (" & dot & ", N'990031', 1, 0)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ngay_thi, Tu_tiet) VALUES (" & dot & ", N'990031', 1, 0, '" & year & "-12-10', 93)")
        ' The thread's culture is saved before the Try so the Finally block can put it back even
        ' if switching it or signing in fails.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' the screen hands the shift's date to its SQL as text, written as the school's computers write it
            Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_GanCanBoCoiThiDuKien(), answer As New Dialogs()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                frm.luDot.EditValue = dot
                ' The shift is looked up by period and period number, and its date must be the
                ' room's date. This is how the test shows the date survived the culture-formatted
                ' text round trip.
                Dim shift = Connect.SelectTable("SELECT ID_gan_cb, Ngay_thi FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & dot & " AND Tiet = 93")
                Assert.Equal(New Date(year, 12, 10), CDate(shift.Rows(0)("Ngay_thi")))
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.RowCount).First(Function(r) Equals(view.GetRowCellValue(r, "ID_gan_cb"), shift.Rows(0)("ID_gan_cb")))
                view.FocusedRowHandle = h
                ' The unit's column is named "DK." followed by the unit id. Typing 2 there must
                ' create the unit's row and exactly two detail slots, counted through the join on
                ' ID_gan_du_kien.
                view.SetRowCellValue(h, "DK." & dv, 2)
                Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM TCT_DotThi_CanBoCoiThiDuKienChiTiet c JOIN TCT_DotThi_CanBoCoiThiDuKienDonVi d ON d.ID_gan_du_kien = c.ID_gan_du_kien WHERE d.ID_dv = " & dv)))
                ' a room placed later on another day gets its shift when the period is scanned again
                Connect.Execute("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ngay_thi, Tu_tiet) VALUES (" & dot & ", N'990031', 1, 0, '" & year & "-12-11', 93)")
                ' The rescan must add a second shift for the 11th without duplicating the 10th.
                ' That gives 2 rows for period 93.
                frm.btnRenewCaThi.PerformClick()
                Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & dot & " AND Tiet = 93")))
                ' The answer handler must have seen no message at all, so the rescan finishes
                ' silently.
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            ' Details are removed through the unit rows before those rows go. The shift, room,
            ' plan, subject and period rows follow, then the catalogues last.
            Connect.Execute("DELETE FROM TCT_DotThi_CanBoCoiThiDuKienChiTiet WHERE ID_gan_du_kien IN (SELECT ID_gan_du_kien FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_dv = " & dv & ")" & vbCrLf &
                            "DELETE FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_dv = " & dv & vbCrLf &
                            "DELETE FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon = 990031" & vbCrLf &
                            "DELETE FROM dmGioThi WHERE Tiet = 93" & vbCrLf &
                            "DELETE FROM dmCaHoc WHERE Ca = 92" & vbCrLf &
                            "DELETE FROM HR_DM_DONVIQUANLY WHERE ID_dv = " & dv)
        End Try
    End Sub

    ' A period's subject taken by three students of a credit class; returns the period, the class and the credit class.
    Private Shared Function ChiaData(year As Integer) As Integer()
        ' The period is sitting 1 of term 2 with a December range. The class and credit class are
        ' plain named rows whose identities are collected for RemoveChia.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, Tu_ngay, Den_ngay) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', 1, '" & year & "-12-01', '" & year & "-12-20')")
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop) VALUES (N'CP-LOP')")
        Dim loptc = NewId("INSERT INTO PLAN_LopTinChi_TC (Ten_lop_hp) VALUES (N'CP-LHP')")
        ' The subject is given 90 minutes and a single TCT_DotThi_Mon row tied to the credit
        ' class. That is why OpenChia can focus handle 0 and find this subject.
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ten_mon, So_phut_thi) VALUES (990041, N'Môn chia phòng', 90)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi, ID_lop_tc, ID_nguon_du_lieu) VALUES (" & dot & ", 990041, 0, 0, " & loptc & ", 0)")
        ' Three students with GUID-shaped ids ending f1 to f3 and codes CP-SV1 to CP-SV3. Each is
        ' listed in the class with status 0 and enrolled in the credit class with Duyet 1 and
        ' Huy_dang_ky 0. The division tests count these three as the subject's candidates.
        For i As Integer = 1 To 3
            Dim sv = "00000000-0000-0000-0000-0000000000f" & i
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & sv & "', N'CP-SV" & i & "', N'Sinh viên " & i & "')" & vbCrLf &
                            "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & sv & "', " & lop & ", 0)" & vbCrLf &
                            "INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky) VALUES (N'" & sv & "', " & loptc & ", 1, 0)")
        Next
        ' Callers index the result positionally: k(0) is the period, k(1) the class, k(2) the
        ' credit class. RemoveChia expects the same order.
        Return {dot, lop, loptc}
    End Function

    ''' <summary>
    ''' Takes the array ChiaData returned. The batch runs in one order so every subquery still finds
    ''' its parent rows: exam details and exam rooms are found through MARK_TochucThi_TC before that
    ''' table is emptied, and candidates through TCT_DotThi_Phong before the rooms are deleted.
    ''' </summary>
    Private Shared Sub RemoveChia(k As Integer())
        Dim dot = k(0)
        Connect.Execute("DELETE FROM MARK_TochucThiChiTiet_TC WHERE ID_thi IN (SELECT ID_thi FROM MARK_TochucThi_TC WHERE ID_dot_thi = " & dot & ")" & vbCrLf &
                        "DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main IN (SELECT ID_thi FROM MARK_TochucThi_TC WHERE ID_dot_thi = " & dot & ")" & vbCrLf &
                        "DELETE FROM MARK_TochucThi_TC WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (SELECT ID_dot_thi_phong FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & ")" & vbCrLf &
                        "DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & k(2) & vbCrLf &
                        "DELETE FROM STU_DanhSach WHERE ID_lop = " & k(1) & vbCrLf &
                        "DELETE FROM STU_HoSoSinhVien WHERE Ma_sv LIKE N'CP-SV%'" & vbCrLf &
                        "DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                        "DELETE FROM dmMonHoc WHERE ID_mon = 990041" & vbCrLf &
                        "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k(2) & vbCrLf &
                        "DELETE FROM STU_Lop WHERE ID_lop = " & k(1))
    End Sub

    ' The room-division screen opened on the period's only subject.
    Private Shared Function OpenChia(year As Integer, dot As Integer) As lorlaVia_ChiaSoLuongPhong
        ' Returns a shown form that the caller owns and must dispose, which every caller does with
        ' Using. Focusing handle 0 selects the period's one subject so room actions apply to it.
        Dim frm As New lorlaVia_ChiaSoLuongPhong()
        frm.Show()
        frm.cmbNam_hoc.SelectedValue = year
        ' the period list is filled when the term changes
        frm.cmbHoc_ky.SelectedValue = 1
        frm.cmbHoc_ky.SelectedValue = 2
        frm.luDot.EditValue = dot
        frm.grvDanhSach.FocusedRowHandle = 0
        Return frm
    End Function

    <Fact>
    Public Sub ChiaSoLuongPhong_DividesASubjectsCandidatesIntoRoomsOfTheTypedCapacity_PlacesThem_GeneratesTheExam_AndWithdrawsIt()
        Dim year As Integer = Date.Today.Year + 4
        Dim k = ChiaData(year), dot = k(0)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim notices As Integer
            ' A WinForms timer runs on the UI thread, so its Tick fires inside the modal message
            ' loops the screen's dialogs run. Every 50 ms it answers whatever modal window is
            ' open.
            Using answers As New Timer With {.Interval = 50}
                ' the confirmation is answered Yes, the capacity asked for is typed as 2
                AddHandler answers.Tick, Sub()
                                             ' Each open modal form gets "2" in its first text
                                             ' box, if it has one. Its Yes or OK button, compared
                                             ' with the & mnemonic removed, is clicked, and a form
                                             ' without one is closed. Forms titled Thông báo are
                                             ' counted so the test can tell when the automatic
                                             ' division has finished.
                                             For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                                 Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                 If box IsNot Nothing Then box.Text = "2"
                                                 Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) {"Yes", "OK"}.Contains(x.Text.Replace("&", "")))
                                                 If b IsNot Nothing Then b.PerformClick() Else f.Close()
                                                 If f.Text = "Thông báo" Then notices += 1
                                             Next
                                         End Sub
                answers.Start()
                Using frm = OpenChia(year, dot)
                    Dim view = frm.grvDanhSach
                    Assert.Equal(1, view.RowCount)
                    ' ChiaData enrolled three students, so the subject's total must be 3 before
                    ' any division.
                    Assert.Equal(3, CInt(view.GetRowCellValue(0, "Tong_so")))
                    frm.mneChiaPhongTheoSoLuong.PerformClick()
                    Dim rooms = Connect.SelectTable("SELECT Ten_phong, Si_so FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & " ORDER BY Ten_phong")
                    ' Three candidates at a capacity of 2 need two rooms: the first full at 2, the
                    ' second holding the remaining 1.
                    Assert.Equal({"P 1:2", "P 2:1"}, rooms.Rows.Cast(Of DataRow)().Select(Function(r) r("Ten_phong") & ":" & r("Si_so")).ToArray())
                    Assert.Equal(2, frm.grvDanhSachPhong.RowCount)
                    ' the automatic division (by name, numbers two digits long) fills the rooms in turn; it ends with its third notice
                    frm.btnChiaTuDong.PerformClick()
                    Dim placed = Function() Connect.SelectTable("SELECT p.Ten_phong, t.SBD FROM TCT_DotThi_ThiSinh t JOIN TCT_DotThi_Phong p ON p.ID_dot_thi_phong = t.ID_dot_thi_phong WHERE p.ID_dot_thi = " & dot & " ORDER BY t.SBD")
                    Dim until = Date.Now.AddSeconds(20)
                    ' The automatic division keeps running after PerformClick returns. The loop
                    ' pumps messages, so the timer can keep answering, until three notices have
                    ' been seen or 20 seconds pass.
                    While notices < 3 AndAlso Date.Now < until
                        Application.DoEvents()
                    End While
                    ' Numbers are two digits wide and run across rooms in order: 01 and 02 fill P
                    ' 1's two seats and 03 goes to P 2.
                    Assert.Equal({"P 1:01", "P 1:02", "P 2:03"}, placed().Rows.Cast(Of DataRow)().Select(Function(r) r("Ten_phong") & ":" & r("SBD")).ToArray())
                    ' locked, then generated into the exam organisation: each room with its candidates and their numbers
                    frm.btnKhoa.PerformClick()
                    frm.btnGenToChuThi.PerformClick()
                    ' Follows each generated detail row back through its exam room to the exam of
                    ' this period. It is a lambda so the same query can be run again after the
                    ' withdrawal and expected to return no rows.
                    Dim made = Function() Connect.SelectTable("SELECT p.Ten_phong, c.So_bao_danh FROM MARK_TochucThiChiTiet_TC c JOIN MARK_ToChucThiPhong_TC p ON p.ID_phong_thi = c.ID_phong_thi JOIN MARK_TochucThi_TC t ON t.ID_thi = p.ID_thi_main WHERE t.ID_dot_thi = " & dot & " ORDER BY c.So_bao_danh")
                    Assert.Equal({"P 1:01", "P 1:02", "P 2:03"}, made().Rows.Cast(Of DataRow)().Select(Function(r) r("Ten_phong") & ":" & r("So_bao_danh")).ToArray())
                    ' the first room's candidates as generated
                    frm.grvDanhSachPhong.FocusedRowHandle = Enumerable.Range(0, 2).First(Function(h) Equals(frm.grvDanhSachPhong.GetRowCellValue(h, "Ten_phong"), "P 1"))
                    Dim caption As String = Nothing
                    ' The timer is paused while Steps drives the candidate viewer, so only that
                    ' helper handles the windows opened then. It is restarted before the
                    ' withdrawal, whose confirmations it answers again.
                    answers.Stop()
                    DirectoryScreenTests.Steps(Sub() frm.btnXemDanhSachThiSinh.PerformClick(), "", Sub(d As lorlaVia_XemDanhSachThiSinh) caption = d.grvDanhSach.ViewCaption)
                    answers.Start()
                    ' P 1 was given two seats, so its viewer caption must report two students.
                    Assert.Equal("Tổng số 2 sinh viên", caption)
                    ' the generated exam is withdrawn, then the subject is unlocked
                    frm.btnThuHoiLaiToChucThi.PerformClick()
                    Assert.Empty(made().Rows)
                    frm.btnMoKhoa.PerformClick()
                    ' Only the lock flag is read back, from the plan row of this period.
                    Assert.False(CBool(Connect.ExecuteScalar("SELECT isLock FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot)))
                End Using
            End Using
        Finally
            RemoveChia(k)
        End Try
    End Sub

    <Fact>
    Public Sub ChiaSoLuongPhong_DividesASubjectIntoTheTypedNumberOfRooms_ResizesOne_AndDeletesOne()
        Dim year As Integer = Date.Today.Year + 4
        Dim k = ChiaData(year)
        ' Renders the rooms as "name:size" pairs joined by commas and ordered by name, so each
        ' step's result fits in one string comparison.
        Dim rooms = Function() String.Join(",", Connect.SelectTable("SELECT Ten_phong, Si_so FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & k(0) & " ORDER BY Ten_phong").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = OpenChia(year, k(0))
                ' Divides by number of rooms, with the answer script confirming Yes and giving 2.
                ' Three candidates over two rooms gives sizes 2 and 1.
                DirectoryScreenTests.Steps(Sub() frm.mneChiaPhongTheoSoPhong.PerformClick(), "Yes,OK=2")
                Assert.Equal("P 1:2,P 2:1", rooms())
                Dim room = Function(name As String) Enumerable.Range(0, frm.grvDanhSachPhong.RowCount).First(Function(h) Equals(frm.grvDanhSachPhong.GetRowCellValue(h, "Ten_phong"), name))
                frm.grvDanhSachPhong.FocusedRowHandle = room("P 2")
                ' The room is found by name, because the grid order is not tied to the table.
                ' Resizing P 2 to 3 leaves P 1 at 2.
                DirectoryScreenTests.Steps(Sub() frm.btnThayDoiSiSoDuKien.PerformClick(), "OK=3")
                Assert.Equal("P 1:2,P 2:3", rooms())
                frm.grvDanhSachPhong.FocusedRowHandle = room("P 1")
                ' After P 1 is deleted, the one room left is expected under the name P 1 with its
                ' size of 3. The plan row's room count drops to 1.
                DirectoryScreenTests.Steps(Sub() frm.btnXoaPhongThi.PerformClick(), "Yes,OK")
                Assert.Equal("P 1:3", rooms())
                Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT So_luong_phong FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & k(0))))
            End Using
        Finally
            RemoveChia(k)
        End Try
    End Sub

    <Fact>
    Public Sub DotThiTheoKy_AssignsATermsCreditClassToTheExamPeriod()
        Dim year As Integer = Date.Today.Year + 4
        Dim namHoc As String = year & "-" & (year + 1)
        ' Builds the chain a credit class hangs from: a registration term (term 2 of namHoc, round
        ' 1), then a 3-credit subject offering in that term, then the credit class itself. The
        ' screen can only offer the class through that chain.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 1)")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ten_mon) VALUES (990061, N'Môn gán thi')")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (990061, " & ky & ", 3)")
        Dim loptc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & montc & ", N'GM-LHP')")
        Assert.True(Program.SignIn("admin"))
        ' The period is inserted after SignIn because its creator column takes gobjUser.UserID,
        ' which is read only once someone has signed in. The period list then shows it as the
        ' signed-in user's own.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, ID_cb_tao) VALUES (2, N'" & namHoc & "', N'1', 1, N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
        Try
            Using frm As New lorlaVia_DotThiTheoKy()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                frm.grvDanhSach.FocusedRowHandle = 0
                ' GridColumn7 opens the lorlaVia_ChonDoiTuongThi picker. The candidate row for the
                ' seeded credit class is focused by id, and its GridColumn38 cell is pressed to
                ' assign the class to the period.
                CatalogueScreenTests.Through(Of lorlaVia_ChonDoiTuongThi)(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn7),
                    Sub(d)
                        Dim candidates = d.grvDanhSachChon
                        candidates.FocusedRowHandle = Enumerable.Range(0, candidates.RowCount).First(Function(h) Equals(candidates.GetRowCellValue(h, "ID_lop_tc"), loptc))
                        CatalogueScreenTests.PressCell(candidates, d.GridColumn38)
                    End Sub)
            End Using
            ' The assignment must have written a subject row for the period carrying both the
            ' credit class and the class's subject 990061.
            Assert.Equal(990061, CInt(Connect.ExecuteScalar("SELECT ID_mon FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & " AND ID_lop_tc = " & loptc)))
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & loptc & vbCrLf &
                            "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon = 990061" & vbCrLf &
                            "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub
    <Fact>
    Public Sub DotThiTheoKy_GivesTheTickedLecturersAccessToAnExamPeriod()
        Dim year As Integer = Date.Today.Year + 4
        ' Two lecturers with codes PQ-1 and PQ-2. The period is created by admin, and its access
        ' list holds only admin's id.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'00000000-0000-0000-0000-0000000000d1', N'PQ-1', N'Phân quyền 1'), (N'00000000-0000-0000-0000-0000000000d2', N'PQ-2', N'Phân quyền 2')")
        Assert.True(Program.SignIn("admin"))
        Dim admin = CStr(mdlCommon.gobjUser.UserID)
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, ID_cb_tao, ID_cb_pham_vi) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', 1, N'" & admin & "', N'" & admin & "')")
        ' Ticks the row whose Ma_cb equals the code. First throws if that code is missing from the
        ' grid, so a missing lecturer fails the test at this point.
        Dim tick = Sub(view As DevExpress.XtraGrid.Views.Grid.GridView, ma As String) view.SetRowCellValue(Enumerable.Range(0, view.RowCount).First(Function(h) Equals(view.GetRowCellValue(h, "Ma_cb"), ma)), "Chon", True)
        Try
            Using frm As New lorlaVia_DotThiTheoKy()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                frm.grvDanhSach.FocusedRowHandle = 0
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn10), "",
                    Sub(d As lorlaVia_PhanQuyen)
                        ' Both lecturers are ticked in the catalogue and added. admin is then
                        ' ticked in the granted list and removed before saving, so the stored list
                        ' should hold exactly the two new ids.
                        tick(d.grvDanhMuc, "PQ-1")
                        tick(d.grvDanhMuc, "PQ-2")
                        d.btnThem.PerformClick()
                        tick(d.grvDanhSach, "admin")
                        d.btnXoa.PerformClick()
                        d.btnCapNhat.PerformClick()
                    End Sub)
            End Using
            ' ID_cb_pham_vi is read as comma-separated ids and sorted before comparing, because
            ' the screen's order of ids is not part of what is tested.
            Dim scope = CStr(Connect.ExecuteScalar("SELECT ID_cb_pham_vi FROM TCT_DotThi WHERE ID_dot_thi = " & dot)).Split(","c)
            Assert.Equal({"00000000-0000-0000-0000-0000000000d1", "00000000-0000-0000-0000-0000000000d2"}, scope.OrderBy(Function(x) x).ToArray())
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM PLAN_GiaoVien WHERE Ma_cb LIKE N'PQ-%'")
        End Try
    End Sub
    <Fact>
    Public Sub DotThiTheoKy_AssignsExamComponentsToACreditClass_AndRemovesOne()
        Dim year As Integer = Date.Today.Year + 4
        Assert.True(Program.SignIn("admin"))
        ' The period is created after SignIn so that ID_cb_tao holds the signed-in user and the
        ' period shows in that user's list.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, ID_cb_tao) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', 1, N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
        Dim loptc = NewId("INSERT INTO PLAN_LopTinChi_TC (Ten_lop_hp) VALUES (N'TP-LHP')")
        ' Two exam components are seeded. The subject's single row for the credit class starts at
        ' component 0, meaning none yet.
        Dim tp = {NewId("INSERT INTO dmThanhPhanThi (Ten_thanh_phan) VALUES (N'TP Lý thuyết')"), NewId("INSERT INTO dmThanhPhanThi (Ten_thanh_phan) VALUES (N'TP Thực hành')")}
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990111, N'TP-M', N'Môn thành phần')" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, ID_lop_tc, [Group], ID_thanh_phan_thi, ID_hinh_thuc, So_tin_chi) VALUES (" & dot & ", 990111, " & loptc & ", 0, 0, 0, 3)")
        Dim parts = Function() Connect.SelectTable("SELECT ID_thanh_phan_thi FROM TCT_DotThi_Mon WHERE ID_lop_tc = " & loptc & " ORDER BY ID_thanh_phan_thi").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray()
        Try
            Using frm As New lorlaVia_DotThiTheoKy()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                frm.grvDanhSach.FocusedRowHandle = 0
                ' GridColumn12 opens lorlaVia_GanThanhPhanThi. The first handler drives that
                ' dialog, the second drives the lorlaVia_TCT_ChonThanhPhanThi picker it opens, and
                ' "Yes" answers the removal confirmation.
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn12), "Yes",
                    Sub(d As lorlaVia_GanThanhPhanThi)
                        ' the subject is focused: its credit classes are listed
                        d.grvDanhSachMon.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
                        d.grvDanhSachMon.FocusedRowHandle = 0
                        Assert.Equal("TP-LHP", d.grvDanhSach.GetRowCellValue(0, "Ten_lop_hp"))
                        d.grvDanhSach.FocusedRowHandle = 0
                        CatalogueScreenTests.PressCell(d.grvDanhSach, d.GridColumn9)
                        ' The picker's handler below has already run inside the GridColumn9 press.
                        ' That is why both components are stored by the time this check runs,
                        ' replacing the component-0 row.
                        Assert.Equal(tp, parts())
                        Dim shown = d.grvDanhSachThanhPhanThi
                        shown.FocusedRowHandle = Enumerable.Range(0, shown.RowCount).First(Function(h) Equals(shown.GetRowCellValue(h, "ID_thanh_phan_thi"), tp(1)))
                        ' Pressing GridColumn12 on the second component's row removes it after the
                        ' confirmation, which leaves only the first component's row.
                        CatalogueScreenTests.PressCell(shown, d.GridColumn12)
                    End Sub,
                    Sub(c As lorlaVia_TCT_ChonThanhPhanThi)
                        For h As Integer = 0 To c.grvDanhSachThanhPhanThi.RowCount - 1
                            If tp.Contains(CInt(c.grvDanhSachThanhPhanThi.GetRowCellValue(h, "ID_thanh_phan_thi"))) Then c.grvDanhSachThanhPhanThi.SetRowCellValue(h, "Chon", True)
                        Next
                        c.btnLuu.PerformClick()
                    End Sub)
            End Using
            Assert.Equal({tp(0)}, parts())
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon = 990111" & vbCrLf & "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & loptc & vbCrLf &
                            "DELETE FROM dmThanhPhanThi WHERE ID_thanh_phan_thi IN (" & tp(0) & ", " & tp(1) & ")")
        End Try
    End Sub
    ' Two subjects without credit classes (class 0): one subject's row ticked, the other's focused; both get the component.
    <Fact>
    Public Sub GanThanhPhanThi_GivesTheFocusedSubjectTheComponent_BesideATickedSubjectOfClass0()
        Dim year As Integer = Date.Today.Year + 4
        Assert.True(Program.SignIn("admin"))
        ' The period is created after SignIn so that its creator is the signed-in user.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, ID_cb_tao) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', 1, N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
        Dim tp = NewId("INSERT INTO dmThanhPhanThi (Ten_thanh_phan) VALUES (N'TP Vấn đáp')")
        ' Subjects A (3 credits) and B (2 credits) are both added to the period with credit class
        ' 0 and component 0.
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990131, N'TQ-A', N'Môn A'), (990132, N'TQ-B', N'Môn B')" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, ID_lop_tc, [Group], ID_thanh_phan_thi, ID_hinh_thuc, So_tin_chi) VALUES (" & dot & ", 990131, 0, 0, 0, 0, 3), (" & dot & ", 990132, 0, 0, 0, 0, 2)")
        Dim parts = Function(mon As Integer) Connect.SelectTable("SELECT ID_thanh_phan_thi FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & " AND ID_mon = " & mon).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray()
        Try
            ' The dialog is built directly with the period, term 2 and the namHoc text, without
            ' going through the period screen.
            Using d As New lorlaVia_GanThanhPhanThi(dot, 2, year & "-" & (year + 1))
                d.Show()
                ' Every subject row is ticked through the bound DataTable, then the focus is moved
                ' away and back to row 0 so the class list for the ticked subjects is loaded.
                For Each r As DataRow In CType(d.grcDanhSachMon.DataSource, DataTable).Rows
                    r("Chon") = True
                Next
                d.grvDanhSachMon.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
                d.grvDanhSachMon.FocusedRowHandle = 0
                Dim v = d.grvDanhSach
                ' Uses DataRowCount and looks rows up by subject id. Subject A's row is ticked and
                ' subject B's row only focused, so the test shows both kinds of row take part in
                ' the GridColumn9 assignment.
                Dim rowOf = Function(mon As Integer) Enumerable.Range(0, v.DataRowCount).First(Function(h) CInt(v.GetRowCellValue(h, "ID_mon")) = mon)
                v.SetRowCellValue(rowOf(990131), "Chon", True)
                v.FocusedRowHandle = rowOf(990132)
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(v, d.GridColumn9), "",
                    Sub(c As lorlaVia_TCT_ChonThanhPhanThi)
                        For h As Integer = 0 To c.grvDanhSachThanhPhanThi.RowCount - 1
                            If CInt(c.grvDanhSachThanhPhanThi.GetRowCellValue(h, "ID_thanh_phan_thi")) = tp Then c.grvDanhSachThanhPhanThi.SetRowCellValue(h, "Chon", True)
                        Next
                        c.btnLuu.PerformClick()
                    End Sub)
            End Using
            ' Each subject ends with exactly one row, holding the new component.
            Assert.Equal({tp}, parts(990131))
            Assert.Equal({tp}, parts(990132))
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon IN (990131, 990132)" & vbCrLf & "DELETE FROM dmThanhPhanThi WHERE ID_thanh_phan_thi = " & tp)
        End Try
    End Sub
    <Fact>
    Public Sub DotThiTheoKy_AddsAnExamVersion_NumbersTheTickedOne_AndDeletesIt()
        Dim year As Integer = Date.Today.Year + 4
        Assert.True(Program.SignIn("admin"))
        ' The period is created after SignIn so that its creator is the signed-in user.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, ID_cb_tao) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', 1, N'" & CStr(mdlCommon.gobjUser.UserID) & "')")
        Dim loptc = NewId("INSERT INTO PLAN_LopTinChi_TC (Ten_lop_hp) VALUES (N'TD-LHP')")
        ' The subject starts with one version, group 1. A plan row under group 5 is seeded, and
        ' the class is given teaching sessions running to the 18th of December, which is the end
        ' date the version must later show.
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990121, N'TD-M', N'Môn tách đề')" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, ID_lop_tc, [Group], ID_thanh_phan_thi, ID_hinh_thuc, So_tin_chi, So_phut_thi, ID_nguon_du_lieu) VALUES (" & dot & ", 990121, " & loptc & ", 1, 0, 0, 3, 90, 0)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi) VALUES (" & dot & ", N'990121', 5, 0)" & vbCrLf &
                        "INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & loptc & ", 1, 0, 3, '" & year & "-09-01', '" & year & "-12-18')")
        ' Lists the period's version numbers in ascending order, so the sequence 1,2 then 1,5 then
        ' 1 can be checked step by step.
        Dim groups = Function() Connect.SelectTable("SELECT [Group] FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & " ORDER BY [Group]").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray()
        Try
            Using frm As New lorlaVia_DotThiTheoKy()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                frm.grvDanhSach.FocusedRowHandle = 0
                ' The script answers Yes to confirmations and 5 to the numbering prompt.
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn8), "Yes,OK=5",
                    Sub(d As lorlaVia_TachDe)
                        ' the subject is focused: its versions are listed
                        d.grvDanhSachMon.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
                        d.grvDanhSachMon.FocusedRowHandle = 0
                        Dim v = d.grvDanhSach
                        v.FocusedRowHandle = 0
                        ' The GridColumn8 cell adds a version after group 1, which gives the new
                        ' one group 2.
                        CatalogueScreenTests.PressCell(v, d.GridColumn8)
                        Assert.Equal({1, 2}, groups())
                        Dim added = Enumerable.Range(0, v.RowCount).First(Function(h) CInt(v.GetRowCellValue(h, "Group")) = 2)
                        v.SetRowCellValue(added, "Chon", True)
                        ' the ticked version shows its class's last teaching day
                        d.btnLoadNgayKetThuc_.PerformClick()
                        Assert.Equal(New Date(year, 12, 18), CDate(v.GetRowCellValue(added, "Ngay_ket_thuc")))
                        ' Nhập mã đề, answered 5 by the script, renumbers the ticked version. The
                        ' update then stores it, so group 2 becomes 5.
                        d.btnNhapMaDe.PerformClick()
                        d.btnCapNhat.PerformClick()
                        Assert.Equal({1, 5}, groups())
                        v.FocusedRowHandle = Enumerable.Range(0, v.RowCount).First(Function(h) CInt(v.GetRowCellValue(h, "Group")) = 5)
                        ' GridColumn9 deletes the focused group-5 version. The plan row seeded
                        ' under group 5 must be removed with it, which the check on
                        ' TCT_DotThi_DuKienMoPhong confirms.
                        CatalogueScreenTests.PressCell(v, d.GridColumn9)
                    End Sub)
            End Using
            Assert.Equal({1}, groups())
            Assert.Empty(Connect.SelectTable("SELECT * FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot).Rows)
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM dmMonHoc WHERE ID_mon = 990121" & vbCrLf &
                            "DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & loptc & vbCrLf & "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & loptc)
        End Try
    End Sub
    ' A unit's count of a shift lowered and the question answered No: the count stays as its slots are.
    <Fact>
    Public Sub GanCanBoCoiThiDuKien_KeepsTheCountWhenLoweringItIsRefused()
        ' Uses the GanData layout: k(0) is the period and k(1), k(2) are the two units.
        Dim k = GanData()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
            Assert.True(Program.SignIn("admin"))
            ' Dialogs("No") refuses the question raised when a unit's count is lowered.
            Using frm As New lorlaVia_GanCanBoCoiThiDuKien(), answer As New Dialogs("No")
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = Date.Today.Year + 4
                frm.luDot.EditValue = k(0)
                Dim view = frm.grvDanhSach
                ' Picks the first row with a positive ID_gan_cb, which is the period's real shift.
                Dim h = Enumerable.Range(0, view.RowCount).First(Function(r) CInt(view.GetRowCellValue(r, "ID_gan_cb")) > 0)
                view.FocusedRowHandle = h
                view.SetRowCellValue(h, "DK." & k(1), 3)
                ' The count is raised to 3, which creates three slots, and then lowered to 1. The
                ' lowering is refused, so the table must still show a count of 3 and three slots.
                view.SetRowCellValue(h, "DK." & k(1), 1)
            End Using
            Dim unit = Connect.SelectTable("SELECT d.So_luong, (SELECT COUNT(*) FROM TCT_DotThi_CanBoCoiThiDuKienChiTiet c WHERE c.ID_gan_du_kien = d.ID_gan_du_kien) FROM TCT_DotThi_CanBoCoiThiDuKienDonVi d WHERE d.ID_dv = " & k(1)).Rows(0)
            Assert.Equal({3, 3}, {CInt(unit(0)), CInt(unit(1))})
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            RemoveGan(k)
        End Try
    End Sub

    ' Quotas 3 and 1 (75 % and 25 %), and 2 + 2 invigilators in the shift: the Định mức row gives the units 3 and 1.
    <Fact>
    Public Sub GanCanBoCoiThiDuKien_GivesEachUnitItsShareOfAllInvigilators()
        ' Uses the GanData layout: k(0) is the period and k(1), k(2) are the two units.
        Dim k = GanData()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_GanCanBoCoiThiDuKien(), answer As New Dialogs()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = Date.Today.Year + 4
                frm.luDot.EditValue = k(0)
                Dim view = frm.grvDanhSach
                ' For id -1 it returns the row whose ID_gan_cb is exactly -1. For any positive id
                ' it returns the first row with a positive ID_gan_cb, so passing 1 lands on the
                ' real shift whatever its id is.
                Dim rowOf = Function(id As Integer) Enumerable.Range(0, view.RowCount).First(Function(r) If(id > 0, CInt(view.GetRowCellValue(r, "ID_gan_cb")) > 0, CInt(view.GetRowCellValue(r, "ID_gan_cb")) = id))
                ' Each triple is (row, unit, value). The quotas 3 and 1 go on the -1 row and 2
                ' each on the shift row.
                For Each v In {({-1, k(1), 3}), ({-1, k(2), 1}), ({1, k(1), 2}), ({1, k(2), 2})}
                    view.FocusedRowHandle = rowOf(v(0))
                    view.SetRowCellValue(rowOf(v(0)), "DK." & v(1), v(2))
                Next
                frm.btnTai.PerformClick()
                Dim norm = Enumerable.Range(0, view.RowCount).First(Function(r) Equals(view.GetRowCellValue(r, "Gio_bat_dau"), "Định mức"))
                ' The Định mức row is read after btnTai. The total of 4 invigilators is split 3:1
                ' as 4 × 0.75 = 3 and 4 × 0.25 = 1.
                Assert.Equal({3.0, 1.0}, {CDbl(view.GetRowCellValue(norm, "DK." & k(1))), CDbl(view.GetRowCellValue(norm, "DK." & k(2)))})
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            RemoveGan(k)
        End Try
    End Sub

    ''' <summary>A period with one room on one shift and two units; returns the period and the units.</summary>
    Private Shared Function GanData() As Integer()
        ' Both units get ID_dv_cha 0. The shift and period number are both 88, with one room on
        ' the 10th of December. The result is ordered period, first unit, second unit, as
        ' RemoveGan and the tests index it.
        Dim year As Integer = Date.Today.Year + 4
        Dim dv1 = NewId("INSERT INTO HR_DM_DONVIQUANLY (Ma_dv, Ten_dv, ID_dv_cha) VALUES (N'DV-M1', N'Đơn vị mức 1', 0)")
        Dim dv2 = NewId("INSERT INTO HR_DM_DONVIQUANLY (Ma_dv, Ten_dv, ID_dv_cha) VALUES (N'DV-M2', N'Đơn vị mức 2', 0)")
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', '" & year & "-12-01', '" & year & "-12-20')")
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (88, N'Ca mức')" & vbCrLf & "INSERT INTO dmGioThi (Tiet, Ca, Gio_bat_dau) VALUES (88, 88, N'8 giờ 00')" & vbCrLf &
                        "INSERT INTO dmMonHoc (ID_mon, Ten_mon) VALUES (990181, N'Môn mức')" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi) VALUES (" & dot & ", 990181, 1, 0)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi) VALUES (" & dot & ", N'990181', 1, 0)" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ngay_thi, Tu_tiet) VALUES (" & dot & ", N'990181', 1, 0, '" & year & "-12-10', 88)")
        Return {dot, dv1, dv2}
    End Function

    ''' <summary>
    ''' Unit details go before unit rows, because the subquery reads the unit rows. The quota rows
    ''' are removed by period, then shifts, rooms, plan, subject and period, then the catalogues and
    ''' units.
    ''' </summary>
    Private Shared Sub RemoveGan(k As Integer())
        Connect.Execute("DELETE FROM TCT_DotThi_CanBoCoiThiDuKienChiTiet WHERE ID_gan_du_kien IN (SELECT ID_gan_du_kien FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_dv IN (" & k(1) & ", " & k(2) & "))" & vbCrLf &
                        "DELETE FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_dv IN (" & k(1) & ", " & k(2) & ")" & vbCrLf &
                        "DELETE FROM TCT_DotThi_CanBoCoiThiDuKienDonVi_DinhMuc WHERE ID_dot_thi = " & k(0) & vbCrLf &
                        "DELETE FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & k(0) & vbCrLf &
                        "DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & k(0) & vbCrLf &
                        "DELETE FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & k(0) & vbCrLf & "DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & k(0) & vbCrLf &
                        "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & k(0) & vbCrLf & "DELETE FROM dmMonHoc WHERE ID_mon = 990181" & vbCrLf &
                        "DELETE FROM dmGioThi WHERE Tiet = 88" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 88" & vbCrLf &
                        "DELETE FROM HR_DM_DONVIQUANLY WHERE ID_dv IN (" & k(1) & ", " & k(2) & ")")
    End Sub

    ' The template of the period's exam sessions, one column per unit, is exported; the numbers typed in it are imported.
    <Fact>
    Public Sub GanCanBoCoiThiDuKien_ExportsTheSessionsTemplate_AndImportsTheUnitsTypedCounts()
        Dim year As Integer = Date.Today.Year + 4
        ' A fresh temp file name made from a GUID keeps runs from sharing a workbook. The Finally
        ' block deletes the file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "gancb_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim dv = NewId("INSERT INTO HR_DM_DONVIQUANLY (Ma_dv, Ten_dv, ID_dv_cha) VALUES (N'DV-IM', N'Đơn vị nhập', 0)")
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', '" & year & "-12-01', '" & year & "-12-20')")
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (97, N'Ca nhập')" & vbCrLf & "INSERT INTO dmGioThi (Tiet, Ca, Gio_bat_dau) VALUES (97, 97, N'13 giờ 00')" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ngay_thi, Tu_tiet) VALUES (" & dot & ", N'990131', 1, 0, '" & year & "-12-10', 97)")
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' the template writes its dates day first, as the school's computers read them back
            Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_GanCanBoCoiThiDuKien()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                frm.luDot.EditValue = dot
                ' The save dialog is answered with the temp path, so the template is written where
                ' the test can open it.
                DirectoryScreenTests.Steps(Sub() frm.btnXuatTemplateExcel.PerformClick(), "Save=" & file)
                Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                    Dim ws = pkg.Workbook.Worksheets("Template Import")
                    ' Row 2 holds the one shift. Its date is written day first as 10/12 of the
                    ' year, followed by the shift name, the value shown and the start time.
                    Assert.Equal({"10/12/" & year, "Ca nhập", "98", "13 giờ 00"}, Enumerable.Range(1, 4).Select(Function(c) ws.Cells(2, c).Text).ToArray())
                    ' The column for the unit is found by its code in header row 1, and 2 is typed
                    ' under it on the shift row.
                    ws.Cells(2, Enumerable.Range(1, ws.Dimension.End.Column).First(Function(c) ws.Cells(1, c).Text = "DV-IM")).Value = 2
                    pkg.Save()
                End Using
                ' The open dialog is answered with the same path and later messages with OK. In
                ' frmImport the sheet is chosen after btnImport, then synchronised.
                DirectoryScreenTests.Steps(Sub() frm.btnImportCanBoDuKien.PerformClick(), "Open=" & file & ",OK",
                    Sub(d As frmImport)
                        d.btnImport.PerformClick()
                        d.cmbChonFile.SelectedItem = "Template Import"
                        d.btnDong_bo.PerformClick()
                    End Sub)
            End Using
            Dim unit = Connect.SelectTable("SELECT d.So_luong, (SELECT COUNT(*) FROM TCT_DotThi_CanBoCoiThiDuKienChiTiet c WHERE c.ID_gan_du_kien = d.ID_gan_du_kien) FROM TCT_DotThi_CanBoCoiThiDuKienDonVi d WHERE d.ID_dv = " & dv).Rows(0)
            ' The import must have stored a count of 2 for the unit and created two detail slots.
            Assert.Equal({2, 2}, {CInt(unit(0)), CInt(unit(1))})
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM TCT_DotThi_CanBoCoiThiDuKienChiTiet WHERE ID_gan_du_kien IN (SELECT ID_gan_du_kien FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_dv = " & dv & ")" & vbCrLf &
                            "DELETE FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_dv = " & dv & vbCrLf &
                            "DELETE FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM dmGioThi WHERE Tiet = 97" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 97" & vbCrLf &
                            "DELETE FROM HR_DM_DONVIQUANLY WHERE ID_dv = " & dv)
        End Try
    End Sub
    ' The planned-invigilator screen's three lists (counts per unit, invigilators, totals) exported as one workbook.
    <Fact>
    Public Sub GanCanBoCoiThiDuKien_ExportsItsThreeListsToExcel()
        Dim year As Integer = Date.Today.Year + 4
        ' A fresh temp file name made from a GUID keeps runs from sharing a workbook. The Finally
        ' block deletes the file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "gancbx_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim dv = NewId("INSERT INTO HR_DM_DONVIQUANLY (Ma_dv, Ten_dv, ID_dv_cha) VALUES (N'DV-XU', N'Đơn vị xuất', 0)")
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay) VALUES (2, N'" & year & "-" & (year + 1) & "', N'1', '" & year & "-12-01', '" & year & "-12-20')")
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (99, N'Ca xuất')" & vbCrLf & "INSERT INTO dmGioThi (Tiet, Ca, Gio_bat_dau) VALUES (99, 99, N'15 giờ 00')" & vbCrLf &
                        "INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ngay_thi, Tu_tiet) VALUES (" & dot & ", N'990141', 1, 0, '" & year & "-12-11', 99)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_GanCanBoCoiThiDuKien()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                frm.luDot.EditValue = dot
                DirectoryScreenTests.Steps(Sub() frm.btnXuatExcel.PerformClick(), "Save=" & file)
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                ' Sheet names and their order are fixed as three. The unit's name must appear in
                ' the cell texts of the sheet at index 1.
                Assert.Equal({"Số lượng", "Chi tiết", "Tổng hợp"}, pkg.Workbook.Worksheets.Select(Function(w) w.Name).ToArray())
                Assert.Contains(pkg.Workbook.Worksheets(1).Cells.Select(Function(c) c.Text), Function(t) t.Contains("Đơn vị xuất"))
            End Using
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_dv = " & dv & vbCrLf & "DELETE FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM dmGioThi WHERE Tiet = 99" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 99" & vbCrLf & "DELETE FROM HR_DM_DONVIQUANLY WHERE ID_dv = " & dv)
        End Try
    End Sub
    <Fact>
    Public Sub GanCanBoCoiThiDuKien_HidesAndRenamesTheColumnsSetInTheFieldSettings()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_GanCanBoCoiThiDuKien()
                frm.Show()
                ' Takes the first visible column that is bound to a field, so there is something
                ' for the settings to hide and rename.
                Dim column = frm.grvDanhSach.Columns.First(Function(c) c.Visible AndAlso c.FieldName <> "")
                DirectoryScreenTests.Steps(Sub() frm.btnThietLapTruongHienThi.PerformClick(), "OK",
                    Sub(d As frmThietLapThongTinFieldName)
                        Dim v = d.grvDanhSach
                        Dim h = Enumerable.Range(0, v.RowCount).First(Function(r) Equals(v.GetRowCellValue(r, "FieldName"), column.FieldName))
                        v.SetRowCellValue(h, "isActive", False)
                        v.SetRowCellValue(h, "Caption", "Cột đổi tên")
                        d.btnLuu.PerformClick()
                    End Sub)
                ' The column object read before opening the dialog must itself now be hidden and
                ' renamed, with no need to reopen the screen.
                Assert.False(column.Visible)
                Assert.Equal("Cột đổi tên", column.Caption)
            End Using
        Finally
            ' Every row of the field-settings table is deleted, including the one saved here.
            Connect.Execute("DELETE FROM PLAN_GanCanBoCoiThiDuKienFieldName")
        End Try
    End Sub
    ' The ticked room's candidates are numbered by student code from the typed start, with the typed number of digits.
    <Fact>
    Public Sub ChiaSoLuongPhong_NumbersTheTickedRoomsCandidatesByStudentCode_AndTheTickedSubjectsByName()
        Dim year As Integer = Date.Today.Year + 4
        Dim k = ChiaData(year)
        ' One room holding all three students, inserted in the order f3, f1, f2, so the result
        ' shows the numbering follows student code and not insertion order.
        Dim room = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Si_so) VALUES (" & k(0) & ", N'990041', 0, 0, N'P 1', 3)")
        Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv) VALUES (" & room & ", N'00000000-0000-0000-0000-0000000000f3'), (" & room & ", N'00000000-0000-0000-0000-0000000000f1'), (" & room & ", N'00000000-0000-0000-0000-0000000000f2')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = OpenChia(year, k(0))
                frm.grvDanhSachPhong.SetRowCellValue(0, "Chon", True)
                ' the three questions (order by student code, start, digits) are each answered 3
                Dim numbers = Function() Connect.SelectTable("SELECT s.Ma_sv, t.SBD FROM TCT_DotThi_ThiSinh t JOIN STU_HoSoSinhVien s ON s.ID_sv = t.ID_sv WHERE t.ID_dot_thi_phong = " & room & " ORDER BY s.Ma_sv").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)).ToArray()
                DirectoryScreenTests.Steps(Sub() frm.btnDanhSoBaoDanh.PerformClick(), "OK=3")
                ' Three digits from 3 in student-code order gives 003, 004 and 005.
                Assert.Equal({"CP-SV1:003", "CP-SV2:004", "CP-SV3:005"}, numbers())
                ' the ticked subjects' rooms numbered again: by name (2), from 2, two digits
                frm.grvDanhSach.SetRowCellValue(0, "Chon", True)
                DirectoryScreenTests.Steps(Sub() frm.btnDanhSoBaoDanhCacMon.PerformClick(), "OK=2")
                ' Each student's name ends with the same digit as their code, so ordering by name
                ' keeps the order of SV1, SV2, SV3. Two digits from 2 gives 02, 03 and 04.
                Assert.Equal({"CP-SV1:02", "CP-SV2:03", "CP-SV3:04"}, numbers())
            End Using
        Finally
            RemoveChia(k)
        End Try
    End Sub
    ' The same jobs for the ticked subjects: divided by the typed capacity, locked, generated, withdrawn and unlocked.
    <Fact>
    Public Sub ChiaSoLuongPhong_DividesLocksGeneratesWithdrawsAndUnlocksTheTickedSubjects()
        Dim year As Integer = Date.Today.Year + 4
        Dim k = ChiaData(year)
        ' Reads the plan row's isLock and isGen as two booleans, in that order.
        Dim planned = Function() Connect.SelectTable("SELECT isLock, isGen FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & k(0)).Rows(0).ItemArray.Select(Function(v) CBool(v)).ToArray()
        Dim made = Function() CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_ToChucThiPhong_TC p JOIN MARK_TochucThi_TC t ON t.ID_thi = p.ID_thi_main WHERE t.ID_dot_thi = " & k(0)))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = OpenChia(year, k(0))
                ' Row 0 is ticked again before every button, so each bulk action sees the subject
                ' ticked whatever the previous one left. Each action is answered Yes, with 2 at
                ' prompts.
                Dim press = Sub(item As DevExpress.XtraBars.BarItem)
                                frm.grvDanhSach.SetRowCellValue(0, "Chon", True)
                                DirectoryScreenTests.Steps(Sub() item.PerformClick(), "Yes,OK=2")
                            End Sub
                press(frm.btnChiTheoSoLuongTichNhieu)
                ' A capacity of 2 for three candidates gives rooms of 2 and 1.
                Assert.Equal("P 1:2,P 2:1", String.Join(",", Connect.SelectTable("SELECT Ten_phong, Si_so FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & k(0) & " ORDER BY Ten_phong").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1))))
                ' the rooms get their exam day (set in the exam schedule screen)
                Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = '" & year & "-12-12', Tu_tiet = 0 WHERE ID_dot_thi = " & k(0))
                press(frm.btnKhoaNhieu)
                Assert.Equal({True, False}, planned())
                press(frm.btnGenNhieu)
                ' Generating makes one exam room for each of the two division rooms.
                Assert.Equal(2, made())
                press(frm.btnThuHoiToChucThiNhieu)
                Assert.Equal(0, made())
                press(frm.btnMoKhoaNhieu)
                Assert.Equal({False, False}, planned())
            End Using
        Finally
            ' Removes temp0.xls through temp20.xls from the application's folder, if they exist.
            For i As Integer = 0 To 20
                IO.File.Delete(IO.Path.Combine(Application.StartupPath, "temp" & i & ".xls"))
            Next
            RemoveChia(k)
        End Try
    End Sub
    ' Divided again at the typed capacity into as many rooms as it already has, the subject's rooms and plan row take the new sizes.
    <Fact>
    Public Sub ChiaSoLuongPhong_RewritesTheRoomSizesWhenTheTickedSubjectKeepsItsNumberOfRooms()
        Dim year As Integer = Date.Today.Year + 4
        Dim k = ChiaData(year)
        ' Two rooms of size 1 each, holding 2 seats for 3 candidates. Redividing at a capacity of
        ' 2 also needs two rooms, so the room count stays the same.
        Connect.Execute("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Si_so) VALUES (" & k(0) & ", N'990041', 0, 0, N'P 1', 1), (" & k(0) & ", N'990041', 0, 0, N'P 2', 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = OpenChia(year, k(0))
                frm.grvDanhSach.SetRowCellValue(0, "Chon", True)
                DirectoryScreenTests.Steps(Sub() frm.btnChiTheoSoLuongTichNhieu.PerformClick(), "Yes,OK=2")
            End Using
            Assert.Equal("P 1:2,P 2:1", String.Join(",", Connect.SelectTable("SELECT Ten_phong, Si_so FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & k(0) & " ORDER BY Ten_phong").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1))))
            ' The plan row records the capacity typed (2) and the number of rooms (2).
            Assert.Equal("2:2", String.Join(",", Connect.SelectTable("SELECT Si_so_max, So_luong_phong FROM TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & k(0)).Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1))))
        Finally
            RemoveChia(k)
        End Try
    End Sub
    ' A period made by another lecturer, who has not given the user access, is listed only when all periods are shown.
    <Fact>
    Public Sub DotThiTheoKy_ListsOtherLecturersPeriodsOnlyWhenAllAreShown()
        Dim year As Integer = Date.Today.Year + 4
        ' The period's creator and access list are a lecturer id other than the signed-in user's.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, ID_cb_tao, ID_cb_pham_vi) VALUES (2, N'" & year & "-" & (year + 1) & "', N'9', 1, N'KHAC-CB', N'KHAC-CB')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DotThiTheoKy()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                Dim listed = Function() Enumerable.Range(0, frm.grvDanhSach.RowCount).Select(Function(h) CInt(frm.grvDanhSach.GetRowCellValue(h, "ID_dot_thi"))).ToList()
                Assert.DoesNotContain(dot, listed())
                ' Ticking Hiển thị tất cả must reload the list with every period of the term, this
                ' one included.
                frm.chkHienThiTatCa.Checked = True
                Assert.Contains(dot, listed())
            End Using
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot)
        End Try
    End Sub
    ' One room per credit class of the ticked subject, holding that class's students numbered in name order.
    <Fact>
    Public Sub ChiaSoLuongPhong_MakesOneRoomPerCreditClassOfTheTickedSubject()
        Dim year As Integer = Date.Today.Year + 4
        Dim k = ChiaData(year)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = OpenChia(year, k(0))
                frm.grvDanhSach.SetRowCellValue(0, "Chon", True)
                ' The wait runs inside the Steps action so its dialogs keep being answered. It
                ' ends once the plan row records one room, or after 20 seconds.
                DirectoryScreenTests.Steps(Sub()
                                               frm.btnChiaTheoSoLuongLopTinChi.PerformClick()
                                               ' the rooms are filled after an awaited step; the period's plan counts them at the end
                                               Dim until = Date.Now.AddSeconds(20)
                                               While Connect.SelectTable("SELECT * FROM TCT_DotThi_DuKienMoPhong WHERE So_luong_phong = 1 AND ID_dot_thi = " & k(0)).Rows.Count = 0 AndAlso Date.Now < until
                                                   Application.DoEvents()
                                               End While
                                           End Sub, "Yes,OK")
            End Using
            Dim placed = Connect.SelectTable("SELECT p.Ten_phong, p.Si_so, s.Ma_sv, t.SBD FROM TCT_DotThi_ThiSinh t JOIN TCT_DotThi_Phong p ON p.ID_dot_thi_phong = t.ID_dot_thi_phong JOIN STU_HoSoSinhVien s ON s.ID_sv = t.ID_sv WHERE p.ID_dot_thi = " & k(0) & " ORDER BY t.SBD")
            ' All three students are in one credit class, so there is one room of 3. It is
            ' numbered 001 to 003, and with these names that is also student-code order.
            Assert.Equal({"P 1/3 CP-SV1:001", "P 1/3 CP-SV2:002", "P 1/3 CP-SV3:003"}, placed.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & "/" & r(1) & " " & r(2) & ":" & r(3)).ToArray())
        Finally
            RemoveChia(k)
        End Try
    End Sub
    ' In the manual division dialog of a room, ticked unplaced students are added to the room and a ticked one removed.
    <Fact>
    Public Sub ChiaSoLuongPhong_AddsAndRemovesTheTickedStudentsOfARoomByHand()
        Dim year As Integer = Date.Today.Year + 4
        Dim k = ChiaData(year)
        ' An empty room of 3 seats for the manual division dialog to fill.
        Dim room = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Si_so) VALUES (" & k(0) & ", N'990041', 0, 0, N'P 1', 3)")
        Dim inRoom = Function() String.Join(",", Connect.SelectTable("SELECT s.Ma_sv FROM TCT_DotThi_ThiSinh t JOIN STU_HoSoSinhVien s ON s.ID_sv = t.ID_sv WHERE t.ID_dot_thi_phong = " & room & " ORDER BY s.Ma_sv").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        Dim added As String = Nothing
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = OpenChia(year, k(0))
                frm.grvDanhSachPhong.FocusedRowHandle = 0
                DirectoryScreenTests.Steps(Sub() frm.btnChiaThuCong.PerformClick(), "Yes,OK",
                    Sub(d As lorlaVia_ChiaSinhVienThuCong)
                        Dim tick = Sub(v As DevExpress.XtraGrid.Views.Grid.GridView, ma As String) v.SetRowCellValue(Enumerable.Range(0, v.RowCount).First(Function(h) Equals(v.GetRowCellValue(h, "Ma_sv"), ma)), "Chon", True)
                        tick(d.grvDanhSachTapSinhVien, "CP-SV1")
                        tick(d.grvDanhSachTapSinhVien, "CP-SV3")
                        d.btnThemSv.PerformClick()
                        ' The room's contents are captured between the add and the removal, so
                        ' both steps can be checked after the dialog closes.
                        added = inRoom()
                        tick(d.grvDanhSach, "CP-SV1")
                        d.btnXoaSv.PerformClick()
                    End Sub)
            End Using
            Assert.Equal("CP-SV1,CP-SV3", added)
            Assert.Equal("CP-SV3", inRoom())
        Finally
            RemoveChia(k)
        End Try
    End Sub
    ' Students added by hand to two chosen rooms go to the room with free seats, not to one that already holds more than its size.
    <Fact>
    Public Sub ChiaSinhVienThuCong_AddsTheTickedStudentsToTheRoomWithFreeSeats_NotToAnOverfullOne()
        Dim year As Integer = Date.Today.Year + 4
        Dim k = ChiaData(year)
        ' P 1 has 1 seat and already holds CP-SV1 and CP-SV2, while P 2 has 3 seats and is empty.
        Dim full = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Si_so) VALUES (" & k(0) & ", N'990041', 0, 0, N'P 1', 1)")
        Dim free = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Si_so) VALUES (" & k(0) & ", N'990041', 0, 0, N'P 2', 3)")
        Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv, ID_loai_doi_tuong_thi) VALUES (" & full & ", N'00000000-0000-0000-0000-0000000000f1', 0), (" & full & ", N'00000000-0000-0000-0000-0000000000f2', 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ChiaSinhVienThuCong(full, k(0), 990041, 0, 0), answer As New Dialogs("Yes")
                frm.Show()
                ' Both rooms are chosen as targets, passed as their ids separated by a comma and a
                ' space.
                frm.cmbID_phong.SetEditValue(full & ", " & free)
                Dim v = frm.grvDanhSachTapSinhVien
                v.SetRowCellValue(Enumerable.Range(0, v.RowCount).First(Function(h) Equals(v.GetRowCellValue(h, "Ma_sv"), "CP-SV3")), "Chon", True)
                frm.btnThemSv.PerformClick()
            End Using
            ' CP-SV3 must end in P 2, and P 1 must keep only its two original students.
            Assert.Equal("P 1:CP-SV1,P 1:CP-SV2,P 2:CP-SV3", String.Join(",", Connect.SelectTable("SELECT p.Ten_phong, s.Ma_sv FROM TCT_DotThi_ThiSinh t JOIN TCT_DotThi_Phong p ON p.ID_dot_thi_phong = t.ID_dot_thi_phong JOIN STU_HoSoSinhVien s ON s.ID_sv = t.ID_sv WHERE p.ID_dot_thi = " & k(0) & " ORDER BY p.Ten_phong, s.Ma_sv").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1))))
        Finally
            RemoveChia(k)
        End Try
    End Sub
End Class
