' Drives PLANMAN's plan screens and their dialogs end to end against the database through Connect.
' Each test inserts its own rows, signs in as admin and opens a form. It answers the modals that
' appear, either with a handler given to PlanTests.OnModal or with a Dialogs object, then checks
' the grid's cells or the rows stored. NewId and KeyPress are the shared helpers: NewId returns
' the identity of a row it inserts, and KeyPress feeds a typed character to a control. Every test
' ends with a Finally block that deletes what it set up, whether or not an assertion failed. The
' Collection attribute puts the class in xUnit's "Program" collection, so these tests never run in
' parallel with each other over the same database.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The dialogs around the plans (choose subjects, place periods, create a plan from the Open dialog, import a timetable)
' and the other plan screens, reached as the program reaches them.
<Collection("Program")>
Public Class KeHoachDialogTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>
    ''' Calls the protected Control.OnKeyPress through reflection, so the control's KeyPress
    ''' handling runs as if the key were typed. This needs no focus and no window message, and no
    ''' KeyDown or KeyUp comes with it. Tests select cells before calling it, because the placement
    ''' they check lands in the selected cells.
    ''' </summary>
    Private Shared Sub KeyPress(c As Control, key As Char)
        ' NonPublic and Instance are both needed because OnKeyPress is a Protected instance
        ' method. MethodInfo.Invoke dispatches virtually, so an override in the control's own
        ' class is what runs.
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyPressEventArgs(key)})
    End Sub

    ' Specialisations' plan (menu 103): a digit typed over the weeks of a subject with practice periods asks the theory and
    ' practice periods a week (the dialog's columns named, those of what remains read-only), placed until the plan's periods run out and saved.
    <Fact>
    Public Sub KeHoachMonChuyenNganh_AsksTheoryAndPracticePeriodsAWeek_ForASubjectWithPractice()
        ' A school year five years ahead: namHoc joins the year and the next with a hyphen, e.g.
        ' nam = 2030 gives "2030-2031", while the year combo below takes nam itself as its
        ' SelectedValue.
        Dim nam = Date.Today.Year + 5
        Dim namHoc = nam & "-" & (nam + 1)
        ' The later SQL uses plan(1) and plan(2) as week ids (ID_kh_tuan), and the grid names its
        ' week columns after them, "T_" & id on this screen.
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'NST-M1', N'Môn có thực hành')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'NST-LOP1', 30, 0)")
        ' The subject gets 4 theory and 3 practice periods in term 1. The practice periods are
        ' what bring up the NhapSoTiet dialog; a subject with none, as in the group-row test, gets
        ' no dialog.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 4, 3)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), columns As String = ""
            ' The handler returns at once for any modal that is not the NhapSoTiet dialog. The
            ' list seen is checked for two entries only after the form and the answerer are
            ' disposed.
            Using frm As New frmKeHoachMonChuyenNganh(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       Dim n = TryCast(d, frmKeHoachMonChuyenNganh_NhapSoTiet)
                                                       If n Is Nothing Then Return
                                                       ' Each header gets a trailing * when its column is
                                                       ' read-only, so the assertion pins both the names
                                                       ' and the fact that only the two per-week columns
                                                       ' can be edited.
                                                       columns = String.Join(",", n.Controls.OfType(Of DataGridView)().Single().Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText & If(c.ReadOnly, "*", "")))
                                                       ' Only the first source row is set, to 2 theory and
                                                       ' 2 practice a week; the stored rows below show
                                                       ' these values applied week by week until the
                                                       ' periods run out.
                                                       n._source(0).So_tiet_ly_thuyet_tuan_temp = 2
                                                       n._source(0).So_tiet_thuc_hanh_tuan_temp = 2
                                                       ' The Đồng ý button is found by its text among the
                                                       ' buttons of the dialog's only FlowLayoutPanel, and
                                                       ' pressing it accepts the values set above.
                                                       n.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)().First(Function(b) b.Text = "Đồng ý").PerformClick()
                                                   End Sub)
                frm.Show()
                ' Year and term go in before Load is pressed, because Load reads them to fill the
                ' grid.
                frm.cmbNamHoc.SelectedValue = nam
                frm.cmbHocKy.SelectedValue = 1
                frm.btnLoad.PerformClick()
                Dim view = frm.grvDanhSach
                ' Finds the subject's data row by its name; Single fails the test if the subject
                ' is missing or listed twice.
                Dim h = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_mon")) = "Môn có thực hành")
                view.ClearSelection()
                ' Two cells of the same row are selected, so the single key press below covers two
                ' weeks of this subject.
                view.SelectCell(h, view.Columns("T_" & plan(1)))
                view.SelectCell(h, view.Columns("T_" & plan(2)))
                ' The key goes to the first DataGridView inside the grid control. The digit 5 only
                ' starts the placement here; the stored values come from the dialog, not from the
                ' 5.
                KeyPress(frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), "5"c)
                ' Save writes the placement; the rows are read back from PLAN_KehoachMonChiTiet
                ' after the form is gone.
                frm.btnSave.PerformClick()
            End Using
            Assert.Equal(2, seen.Count)
            Assert.Equal("ID*,Học kỳ*,LT còn lại*,TH còn lại*,Số tiết LT/tuần,Số tiết TH/tuần", columns)
            ' Worked: 4 theory, 3 practice, 2+2 asked a week. Week one takes 2 theory and 2
            ' practice, leaving 2 and 1; week two takes 2 theory and only the 1 practice left,
            ' hence ":2:1". Rows are ordered by week id, so the expected order needs plan(1) below
            ' plan(2).
            Assert.Equal({plan(1) & ":2:2", plan(2) & ":2:1"}, Connect.SelectTable("SELECT ID_kh_tuan, So_tiet_ly_thuyet, So_tiet_thuc_hanh FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon & " ORDER BY ID_kh_tuan").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1) & ":" & r(2)))
        Finally
            ' Cleanup deletes detail rows before the subject plan, and the plan before the class
            ' and subject it refers to, then the term plan last.
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' 103's group rows add up each week's and each term's periods placed, practice ones too, while the cells show them as "7+3TH".
    <Fact>
    Public Sub KeHoachMonChuyenNganh_GroupRowsSumTheWeeksTheoryAndPracticePeriods()
        Dim nam = Date.Today.Year + 5
        Dim namHoc = nam & "-" & (nam + 1)
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN tổng tuần')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'NTT-M1', N'Môn tổng thực hành')")
        ' Both classes are put in one new specialisation, so their rows sit under one group row
        ' whose caption starts with its name.
        Dim lops = {1, 2}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_chuyen_nganh, Khoa_hoc, Ra_truong) VALUES (N'NTT-LOP" & i & "', " & idCn & ", 30, 0)")).ToArray()
        ' Each class plans the subject with 14 theory and 6 practice periods in term 1, 20 in all.
        Dim kms = lops.Select(Function(l) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & l & ", " & idMon & ", 1, N'" & namHoc & "', 14, 6)")).ToArray()
        ' GroupText is a non-public ColumnView method, fetched by reflection to read the text a
        ' group row shows, its summaries included.
        Dim groupText = GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("GroupText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim shown As New List(Of String)
            Using frm As New frmKeHoachMonChuyenNganh(),
                  answer = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                      Dim n = CType(d, frmKeHoachMonChuyenNganh_NhapSoTiet)
                                                                      ' Every row the dialog lists gets 7 theory and 3
                                                                      ' practice a week.
                                                                      For Each s In n._source
                                                                          s.So_tiet_ly_thuyet_tuan_temp = 7 : s.So_tiet_thuc_hanh_tuan_temp = 3
                                                                      Next
                                                                      n.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)().First(Function(b) b.Text = "Đồng ý").PerformClick()
                                                                  End Sub)
                frm.Show()
                frm.cmbNamHoc.SelectedValue = nam
                frm.cmbHocKy.SelectedValue = 1
                frm.btnLoad.PerformClick()
                Dim view = frm.grvDanhSach
                ' Both classes' rows for this subject, in grid order; rows(0) is the one whose
                ' cells are read below.
                Dim rows = Enumerable.Range(0, view.DataRowCount).Where(Function(i) CStr(view.GetRowCellValue(i, "Ten_mon")) = "Môn tổng thực hành").ToArray()
                view.ClearSelection()
                For Each h In rows
                    view.SelectCell(h, view.Columns("T_" & plan(1)))
                    view.SelectCell(h, view.Columns("T_" & plan(2)))
                Next
                ' One key press covers all four selected cells, two weeks in each of the two rows.
                KeyPress(frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), "7"c)
                ' Worked: the week cell shows 7 theory plus 3 practice as "7+3TH", and the term
                ' column Hoc_ky_1 sums the two weeks, 14+6TH, which is each class's whole
                ' allotment.
                shown.Add(view.GetRowCellDisplayText(rows(0), "T_" & plan(1)) & " " & view.GetRowCellDisplayText(rows(0), "Hoc_ky_1"))
                ' Walks the visible rows, keeps the group rows and reads their text through
                ' GroupText. Only the group of this test's specialisation is kept, so other groups
                ' in the grid cannot change the result.
                shown.AddRange(Enumerable.Range(0, view.RowCount).Select(Function(i) view.GetVisibleRowHandle(i)).Where(Function(h) view.IsGroupRow(h)).Select(Function(h) CStr(groupText.Invoke(view, {h}))).Where(Function(t) t.StartsWith("Chuyên ngành: CN tổng tuần")))
            End Using
            ' In the group text, 40 matches both classes' term totals, 2 × (14+6), and each 20
            ' matches both classes' periods in one week, 2 × (7+3).
            Assert.Equal({"7+3TH 14+6TH", "Chuyên ngành: CN tổng tuần 0, 40, 0, 0, 20, 20"}, shown)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' 103: a digit typed over the weeks of a group row and of a subject of that group places the subject's periods (the
    ' group row has no plan of its own).
    <Fact>
    Public Sub KeHoachMonChuyenNganh_DigitOverAGroupRowAndItsSubject_PlacesTheSubjectsPeriods()
        Dim nam = Date.Today.Year + 5
        Dim namHoc = nam & "-" & (nam + 1)
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN dòng nhóm')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'NDN-M1', N'Môn dòng nhóm')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_chuyen_nganh, Khoa_hoc, Ra_truong) VALUES (N'NDN-LOP1', " & idCn & ", 30, 0)")
        ' 8 theory periods and no practice: with nothing to ask, no dialog may come up, which the
        ' empty Seen below checks.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 8, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The Dialogs object, made with "OK", records in Seen the modals it meets; this test
            ' requires that it meets none.
            Using frm As New frmKeHoachMonChuyenNganh(), answer As New Dialogs("OK")
                frm.Show()
                frm.cmbNamHoc.SelectedValue = nam
                frm.cmbHocKy.SelectedValue = 1
                frm.btnLoad.PerformClick()
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_mon")) = "Môn dòng nhóm")
                view.ClearSelection()
                ' GetParentRowHandle gives the group row above the subject. Both rows get their
                ' two week cells selected, so the key press meets cells of a row without a plan
                ' mixed with the subject's.
                For Each r In {view.GetParentRowHandle(h), h}
                    view.SelectCell(r, view.Columns("T_" & plan(1)))
                    view.SelectCell(r, view.Columns("T_" & plan(2)))
                Next
                KeyPress(frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), "4"c)
                ' Worked: 4 in each of the two weeks uses exactly the subject's 8 theory periods;
                ' the values are read from the subject row.
                Assert.Equal({"4", "4"}, {"T_" & plan(1), "T_" & plan(2)}.Select(Function(c) Convert.ToString(view.GetRowCellValue(h, c))))
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Term timetable export (menu 207): the system filter keeps its classes' subjects, the department filter its subjects,
    ' and Delete over a subject's selected weeks (confirmed) removes its periods there.
    <Fact>
    Public Sub XuatTKB_FiltersBySystemAndDepartment_AndDeletesTheSelectedWeeks()
        ' A fixed year far ahead; the term plan and the subject plans below are all for term 1 of
        ' it.
        Const namHoc As String = "2072-2073"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        ' Two systems: class 0 joins A and class 1 joins B, so filtering on B must leave subject 1
        ' alone.
        Dim hes = {"Hệ TKB A", "Hệ TKB B"}.Select(Function(t) NewId("INSERT INTO dmHe (Ten_he) VALUES (N'" & t & "')")).ToArray()
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'BM xuất TKB')")
        Dim lops = {0, 1}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'XTL-" & i & "', " & hes(i) & ", 72, 0)")).ToArray()
        ' Only subject 0 belongs to the department; subject 1's department is NULL, so the
        ' department filter must drop it.
        Dim mons = {0, 1}.Select(Function(i) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'XTM-" & i & "', N'Môn lọc " & i & "', " & If(i = 0, idBm.ToString, "NULL") & ")")).ToArray()
        ' Each class plans its own subject with 8 theory periods and STT_mon 1.
        Dim khs = {0, 1}.Select(Function(i) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon) VALUES (" & lops(i) & ", " & mons(i) & ", 1, N'" & namHoc & "', 8, 0, 1)")).ToArray()
        ' Subject 0 starts with 4 periods in each of weeks plan(1) and plan(2); these are what the
        ' Delete below must remove.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & khs(0) & ", " & plan(1) & ", 4), (" & khs(0) & ", " & plan(2) & ", 4)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmKeHoachMonChiTiet_Xuat_TKB()
                frm.Show()
                ' The Open dialog gets term and year as "term;year" and is opened; within this
                ' Using it is the only modal the handler sees.
                Using open = PlanTests.OnModal(seen, Sub(d)
                                                         CType(d, frmKeHoachMonChiTietOpen).luHocKyNamHoc.EditValue = "1;" & namHoc
                                                         CType(d, frmKeHoachMonChiTietOpen).cmdOpen.PerformClick()
                                                     End Sub)
                    frm.cmdOpen.PerformClick()
                End Using
                Dim fg = frm.fg
                ' Reads the first-column texts of the rows below the fixed ones and keeps this
                ' test's subjects. It is a function so each call reads the grid again after a
                ' filter change.
                Dim shown = Function() Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Select(Function(i) CStr(fg(i, 0))).Where(Function(t) t.StartsWith("Môn lọc")).ToList()
                Assert.Equal({"Môn lọc 0", "Môn lọc 1"}, shown().OrderBy(Function(t) t))
                ' Setting SelectedValue alone applies the system filter; no button is pressed.
                frm.cmbID_he.SelectedValue = hes(1)
                Assert.Equal({"Môn lọc 1"}, shown())
                ' 0 lifts the system filter: the row of subject 0, in system A, has to be found
                ' again just below.
                frm.cmbID_he.SelectedValue = 0
                ' Rows are matched by comparing the ID_kh_mon cell's text with the id turned to a
                ' string.
                Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "ID_kh_mon")) = khs(0).ToString)
                ' Selects from week plan(1) to week plan(2) in that row; on this screen the week
                ' columns are named "T." plus the week id.
                fg.Select(r, fg.Cols.IndexOf("T." & plan(1)), r, fg.Cols.IndexOf("T." & plan(2)))
                Using answer As New Dialogs("Yes")
                    ' Delete is raised as a real key press reaches the program: the form's KeyDown
                    ' first, then the grid's KeyUp, both through their protected On methods.
                    For Each k In {Tuple.Create(CType(frm, Control), "OnKeyDown"), Tuple.Create(CType(fg, Control), "OnKeyUp")}
                        GetType(Control).GetMethod(k.Item2, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(k.Item1, {New KeyEventArgs(Keys.Delete)})
                    Next
                    ' A single confirmation covers the delete of both selected weeks.
                    Assert.Single(answer.Seen)
                End Using
                ' With the system filter lifted, the department filter keeps subject 0 only.
                frm.cmbID_bo_mon.SelectedValue = idBm
                Assert.Equal({"Môn lọc 0"}, shown())
            End Using
            Assert.Single(seen)
            ' Worked: both 4-period weeks were selected and deleted, so no detail rows are left
            ' for subject 0.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & khs(0))))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", khs) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", khs) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he IN (" & String.Join(",", hes) & ")")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' 207: a digit typed over a subject's weeks, Xếp kế hoạch: the grid shows the periods in every week selected, not yet saved, and Còn lại
    ' counts them; Delete (confirmed) over one of them takes it off.
    <Fact>
    Public Sub XuatTKB_TypedPeriodsShowInTheSelectedWeeks_AndInWhatRemains()
        Const namHoc As String = "2076-2077"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'XTP-LOP1', 76, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'XTP-M1', N'Môn gõ tiết')")
        ' 30 theory and 15 practice periods; the typed 3s come off the theory, leaving practice at
        ' 15.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 15, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), shown As New List(Of String)
            Using frm As New frmKeHoachMonChiTiet_Xuat_TKB()
                frm.Show()
                Dim fg = frm.fg
                ' The row is searched for again on every call instead of being kept as an index,
                ' so later snapshots still find it after the grid changes.
                Dim row = Function() Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "ID_kh_mon")) = idKhMon.ToString)
                ' Joins week plan(1), week plan(2), theory remaining and practice remaining, in
                ' that order, into one string per snapshot.
                Dim cells = Function() String.Join(" ", {"T." & plan(1), "T." & plan(2), "Ly_thuyet_con_lai", "Thuc_hanh_con_lai"}.Select(Function(c) Convert.ToString(fg(row(), c))))
                ' One handler answers both modals: the Open dialog gets term 1 and is opened, and
                ' any other modal is cast to the XepTiet dialog and saved unchanged.
                Using answer = PlanTests.OnModal(seen, Sub(d)
                                                           If TypeOf d Is frmKeHoachMonChiTietOpen Then
                                                               CType(d, frmKeHoachMonChiTietOpen).luHocKyNamHoc.EditValue = "1;" & namHoc
                                                               CType(d, frmKeHoachMonChiTietOpen).cmdOpen.PerformClick()
                                                           Else
                                                               CType(d, frmKeHoachMonChiTietXepTiet).cmdSave.PerformClick()
                                                           End If
                                                       End Sub)
                    frm.cmdOpen.PerformClick()
                    fg.Select(row(), fg.Cols.IndexOf("T." & plan(1)), row(), fg.Cols.IndexOf("T." & plan(2)))
                    ' Here the key goes straight to fg, not to a child grid inside it.
                    KeyPress(fg, "3"c)
                    shown.Add(cells())
                End Using
                ' Only week plan(1) is selected for the Delete.
                fg.Select(row(), fg.Cols.IndexOf("T." & plan(1)))
                Using answer As New Dialogs("Yes")
                    ' Only the grid's KeyUp is raised here, without the form's KeyDown that the
                    ' other Delete tests send first.
                    GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fg, {New KeyEventArgs(Keys.Delete)})
                End Using
                shown.Add(cells())
            End Using
            ' Two modals were met, which the handler treats as the Open dialog and the XepTiet
            ' dialog.
            Assert.Equal(2, seen.Count)
            ' Worked: 30 − 2×3 = 24 theory remains after typing. Deleting week one's 3 leaves that
            ' cell empty while week two keeps its 3, and the theory remaining rises back to 27;
            ' practice stays 15.
            Assert.Equal({"3 3 24 15", " 3 27 15"}, shown)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' 207: Delete pressed over weeks of a row other than the grid's first (the form's KeyDown reloads the grid before the
    ' grid's KeyUp deletes), confirmed, removes that row's weeks and leaves the first row's.
    <Fact>
    Public Sub XuatTKB_DeleteOnALaterRow_RemovesThatRowsWeeksOnly()
        Const namHoc As String = "2073-2074"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        ' Class 0 gets Khoa_hoc 74 and class 1 gets 73; the test relies only on class 1's row not
        ' being first, which it asserts below.
        Dim lops = {0, 1}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'XTD-LOP" & i & "', " & (74 - i) & ", 0)")).ToArray()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'XTD-M1', N'Môn xóa dòng')")
        Dim khs = lops.Select(Function(l) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon) VALUES (" & l & ", " & idMon & ", 1, N'" & namHoc & "', 8, 0, 1)")).ToArray()
        ' Both plans get 4 periods in each of the two weeks, four detail rows in all.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES " & String.Join(", ", khs.SelectMany(Function(k) {plan(1), plan(2)}.Select(Function(t) "(" & k & ", " & t & ", 4)"))))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmKeHoachMonChiTiet_Xuat_TKB()
                frm.Show()
                Using open = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                        CType(d, frmKeHoachMonChiTietOpen).luHocKyNamHoc.EditValue = "1;" & namHoc
                                                                        CType(d, frmKeHoachMonChiTietOpen).cmdOpen.PerformClick()
                                                                    End Sub)
                    frm.cmdOpen.PerformClick()
                End Using
                Dim fg = frm.fg
                Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "ID_kh_mon")) = khs(1).ToString)
                ' Guards the case under test: if this row were the first, deleting it would not
                ' tell whether the form's reload keeps the right row.
                Assert.True(r > fg.Rows.Fixed)
                fg.Select(r, fg.Cols.IndexOf("T." & plan(1)), r, fg.Cols.IndexOf("T." & plan(2)))
                Using answer As New Dialogs("Yes")
                    For Each k In {Tuple.Create(CType(frm, Control), "OnKeyDown"), Tuple.Create(CType(fg, Control), "OnKeyUp")}
                        GetType(Control).GetMethod(k.Item2, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(k.Item1, {New KeyEventArgs(Keys.Delete)})
                    Next
                End Using
            End Using
            ' Worked: of the four rows only khs(0)'s two remain. The query has no ORDER BY, which
            ' does not matter here because both values are equal.
            Assert.Equal({khs(0), khs(0)}, Connect.SelectTable("SELECT ID_kh_mon FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", khs) & ")").Rows.Cast(Of DataRow).Select(Function(x) CInt(x(0))))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", khs) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", khs) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' 207: Mở học kỳ on a term of two weeks, then on a term of one: the grid's week headers are the second term's only.
    <Fact>
    Public Sub XuatTKB_OpeningATermOfFewerWeeks_ShowsOnlyItsWeeks()
        Const namHoc As String = "2078-2079"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        ' Adds a third week to the year plan, whose ID_kh is plan(0); the id this insert returns
        ' is not needed.
        NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & plan(0) & ", 3, '2091-01-08', '2091-01-14')")
        ' Term 2 of the same year spans week 3 only.
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (2, N'" & namHoc & "', 3, 3)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'XTK-LOP1', 78, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'XTK-M1', N'Môn hai kỳ')")
        ' The subject is planned in both terms, so each open has a row to show.
        Dim khs = {1, 2}.Select(Function(k) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon) VALUES (" & idLop & ", " & idMon & ", " & k & ", N'" & namHoc & "', 8, 0, 1)")).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmKeHoachMonChiTiet_Xuat_TKB()
                frm.Show()
                ' Opens term 1 and then term 2 in the same form, each through its own answerer.
                ' The second open has to take away the week columns the first one built.
                For Each hk In {1, 2}
                    Using open = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                            CType(d, frmKeHoachMonChiTietOpen).luHocKyNamHoc.EditValue = hk & ";" & namHoc
                                                                            CType(d, frmKeHoachMonChiTietOpen).cmdOpen.PerformClick()
                                                                        End Sub)
                        frm.cmdOpen.PerformClick()
                    End Using
                Next
                Dim fg = frm.fg
                ' Reads grid row 2 across the non-fixed columns and drops empty texts; only "3"
                ' may remain, so no header for weeks 1 or 2 is left.
                Assert.Equal({"3"}, Enumerable.Range(fg.Cols.Fixed, fg.Cols.Count - fg.Cols.Fixed).Select(Function(c) Convert.ToString(fg(2, c))).Where(Function(t) t <> ""))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", khs) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Placing periods by hand on the subject-plan screen (102): the dialog shows the subject's theory, practice and total
    ' periods, the periods a week edited in it are totalled under its grid, and the week cells take theory plus practice, the week keeping each apart.
    <Fact>
    Public Sub KeHoachMonChiTiet_XepTiet_TotalsTheEditedPeriodsAWeek_AndPlacesThem()
        Const namHoc As String = "2074-2075"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'XTT-LOP1', 74, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'XTT-M1', N'Môn tổng tiết')")
        ' 30 theory and 10 practice, 40 in all, which the dialog must show as 30/10/40.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 10)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), totals As String = "", subject As String = ""
            ' OpenTermPlan gives the subject-plan form already opened on this year, and both it
            ' and the answerer write to seen.
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       Dim x = TryCast(d, frmKeHoachMonChiTietXepTiet)
                                                       If x Is Nothing Then Return
                                                       ' Reads the subject's totals from the dialog's first
                                                       ' row before anything is edited.
                                                       subject = String.Join("/", {"Tong_so_ly_thuyet", "Tong_so_thuc_hanh", "Tong_so"}.Select(Function(c) x.grvDanhSach.GetRowCellValue(0, c)))
                                                       ' Sets 2 practice periods a week; the theory value
                                                       ' is left as it came in, the typed 4.
                                                       x.grvDanhSach.SetRowCellValue(0, "So_tiet_thuc_hanh", 2)
                                                       ' The labels under the dialog's grid sum the edit
                                                       ' before it is saved: 4 and 2.
                                                       totals = x.lblTong_ly_thuyet.Text & "+" & x.lblTong_thuc_hanh.Text
                                                       x.cmdSave.PerformClick()
                                                   End Sub)
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = idKhMon)
                view.ClearSelection()
                ' Focus and selection are both put on the week cell before the key press.
                view.FocusedRowHandle = h
                view.FocusedColumn = view.Columns("T." & plan(1))
                view.SelectCell(h, view.Columns("T." & plan(1)))
                KeyPress(frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), "4"c)
                ' Worked: the week cell holds theory plus practice, 4 + 2 = 6.
                Assert.Equal("6", view.GetRowCellValue(h, "T." & plan(1)).ToString)
            End Using
            Assert.Equal("4+2", totals)
            Assert.Equal("30/10/40", subject)
            ' The stored row keeps the sum and both parts: So_tiet 6, theory 4, practice 2.
            Assert.Equal({6, 4, 2}, Connect.SelectTable("SELECT So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon & " AND ID_kh_tuan = " & plan(1)).Rows(0).ItemArray.Select(Function(o) CInt(o)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The bridging-course plan (104), opened and loaded: a key over a week with practice typed in the dialog
    ' stores that week, so that Tải shows it again with what remains less it; the Delete key removes it.
    <Fact>
    Public Sub KeHoachMonChiTietLienThong_StoresThePlacedWeek_AndDeleteRemovesIt()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ LTX')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN LTX')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa LTX')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, ID_khoa, Ra_truong) VALUES (N'LTX-K1', " & idHe & ", 1, " & idCn & ", " & idKhoa & ", 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LTX-M1', N'Môn liên thông xếp')")
        ' The bridging plan row is stored with Hoc_ky 0, 15 theory and 15 practice periods and
        ' So_hoc_trinh 2.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon, So_hoc_trinh) VALUES (" & idLop & ", " & idMon & ", 0, N'', 15, 15, 1, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New lorlaVia_KeHoachMonChiTietLienThong()
                frm.Show()
                ' The class lookup's popup is opened so its view has rows, the class is picked by
                ' name, and the popup is closed again.
                frm.luLop.ShowPopup()
                Dim classes = frm.luLop.Properties.View
                classes.SelectRow(Enumerable.Range(0, classes.RowCount).Single(Function(i) CStr(classes.GetRowCellValue(i, "Ten_lop")) = "LTX-K1"))
                frm.luLop.ClosePopup()
                ' The date range is set before Tải, which loads the grid and its week columns; the
                ' test then works on the column T.2.
                frm.dtpTuNgay.Value = New Date(2030, 3, 4, 9, 30, 0)
                frm.dtpDenNgay.Value = New Date(2030, 3, 24, 9, 30, 0)
                frm.btnTai.PerformClick()
                Dim view = frm.grvDanhSach, grid = frm.grcDanhSach.Controls.OfType(Of DataGridView)().First()
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ky_hieu")) = "LTX-M1")
                Using answer = PlanTests.OnModal(seen, Sub(d)
                                                           Dim x = TryCast(d, frmKeHoachMonChiTietXepTiet)
                                                           If x Is Nothing Then Return
                                                           ' Practice is set to 2 in the dialog; the typed 4
                                                           ' becomes the week's theory.
                                                           x.grvDanhSach.SetRowCellValue(0, "So_tiet_thuc_hanh", 2)
                                                           x.cmdSave.PerformClick()
                                                       End Sub)
                    view.FocusedRowHandle = h
                    view.ClearSelection()
                    view.FocusedColumn = view.Columns("T.2")
                    view.SelectCell(h, view.Columns("T.2"))
                    KeyPress(grid, "4"c)
                End Using
                ' Tải is pressed again so the grid is rebuilt from the database, and the subject's
                ' row handle is found anew after the reload.
                frm.btnTai.PerformClick()
                h = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ky_hieu")) = "LTX-M1")
                ' The week cell shows theory/practice as "4/2". Worked: 15 − 4 = 11 theory and 15
                ' − 2 = 13 practice remain.
                Assert.Equal("4/2,11,13", String.Join(",", {"T.2", "Ly_thuyet_con_lai", "Thuc_hanh_con_lai"}.Select(Function(c) view.GetRowCellValue(h, c))))
                view.SelectCell(h, view.Columns("T.2"))
                Using answer As New Dialogs("Yes")
                    ' On this screen the Delete goes through the grid's KeyDown, not through the
                    ' KeyUp used on screen 207.
                    GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New KeyEventArgs(Keys.Delete)})
                    Assert.Single(answer.Seen)
                End Using
            End Using
            ' Only the XepTiet modal went through seen; the confirmation was taken by the Dialogs
            ' answerer.
            Assert.Single(seen)
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' The subject-plan screen's Open dialog creates the term's plan (its Create button), then opens it: the subject's
    ' periods are spread over the chosen weeks and shown.
    <Fact>
    Public Sub KeHoachMonChiTietOpen_CreatesTheTermsPlan_ThenOpensIt()
        Const namHoc As String = "2076-2077"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'OTM-LOP1', 76, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'OTM-M1', N'Môn tạo khi mở')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 9, 4)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' One handler fills both dialogs. Create gets term 1 of the year and weeks 1 to 2. The
            ' Open dialog presses Create, which the first branch answers, and then opens term 1.
            Using frm As New frmKeHoachMonChiTietList_New(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmKeHoachMonChiTietCreate Then
                                                           Dim c = CType(d, frmKeHoachMonChiTietCreate)
                                                           c.luHocKy.EditValue = 1
                                                           c.luNamHoc.EditValue = namHoc
                                                           c.luTuTuan.EditValue = 1
                                                           c.luDenTuan.EditValue = 2
                                                           c.cmdCreate.PerformClick()
                                                       ElseIf TypeOf d Is frmKeHoachMonChiTietOpen Then
                                                           Dim o = CType(d, frmKeHoachMonChiTietOpen)
                                                           o.cmdCreate.PerformClick()
                                                           o.luHocKyNamHoc.EditValue = "1;" & namHoc
                                                           o.cmdOpen.PerformClick()
                                                       End If
                                                   End Sub)
                frm.Show()
                frm.barMo.PerformClick()
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = idKhMon)
                ' Worked: 9 + 4 = 13 periods over two weeks are spread as 7 and then 6.
                Assert.Equal({"7", "6"}, {view.GetRowCellValue(h, "T." & plan(1)).ToString, view.GetRowCellValue(h, "T." & plan(2)).ToString})
            End Using
            ' Three modals are recorded over the whole run.
            Assert.Equal(3, seen.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The year plan's Open dialog (screen 101) creates a year plan (its Create button): the new year is listed to be opened.
    <Fact>
    Public Sub KeHoachNamOpen_CreatesAYearPlan_AndListsIt()
        Const namHoc As String = "2078-2079"
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), years As New List(Of String)
            Using frm As New frmLapKeHoachNamList_New(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmLapKeHoachNamCreate Then
                                                           ' The Create dialog is driven through its controls:
                                                           ' its only TextBox gets the year, its first
                                                           ' NumericUpDown the week count 4, and then its Tạo
                                                           ' button is pressed.
                                                           d.Controls.OfType(Of TextBox)().Single().Text = namHoc
                                                           d.Controls.OfType(Of NumericUpDown)().First().Value = 4
                                                           d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Tạo").PerformClick()
                                                       ElseIf TypeOf d Is frmKeHoachNamOpen_New Then
                                                           Dim o = CType(d, frmKeHoachNamOpen_New)
                                                           o.cmdCreate.PerformClick()
                                                           ' Collects the years listed in the Open dialog's
                                                           ' year lookup after the create.
                                                           years.AddRange(CType(o.luNamHoc.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Nam_hoc"))))
                                                       End If
                                                   End Sub)
                frm.Show()
                frm.btnMoKeHoach.PerformClick()
            End Using
            Assert.Equal(3, seen.Count)
            Assert.Contains(namHoc, years)
            ' Four week rows join the year plan of that year, matching the 4 entered in the
            ' dialog.
            Assert.Equal(4, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KeHoachTuan t JOIN PLAN_KeHoachNam n ON n.ID_kh = t.ID_kh WHERE n.Nam_hoc = N'" & namHoc & "'")))
        Finally
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Choosing a class's subjects (102, Chọn môn): ticking all the curriculum subjects of the filtered term adds just those,
    ' the periods edited in the chosen list are saved, and ticking all the chosen ones removes their plans.
    <Fact>
    Public Sub ChonMonLop_AddsTheFilteredTermsSubjects_SavesTheirPeriods_AndRemovesThem()
        Const namHoc As String = "2080-2081"
        PlanTests.NewTermPlan(namHoc)
        ' A curriculum with no system; its detail rows give each subject a term number (Ky_thu)
        ' and its theory periods.
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (NULL)")
        Dim mons = {"CML-A", "CML-B", "CML-C"}.Select(Function(k) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & k & "', N'Môn " & k & "')")).ToArray()
        ' A is in term 1 with 30, B in term 2 with 45, and C in term 2 with 15.
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, Ly_thuyet, So_hoc_trinh) VALUES (" & idDt & ", " & mons(0) & ", 1, 30, 2), (" & idDt & ", " & mons(1) & ", 2, 45, 3), (" & idDt & ", " & mons(2) & ", 2, 15, 1)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, Khoa_hoc, Ra_truong, Lop_chuyen_nganh) VALUES (N'CML-LOP1', " & idDt & ", 80, 0, 1)")
        ' Subject A is already planned for the class, so adding term 2's subjects must keep it,
        ' once.
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & mons(0) & ", 1, N'" & namHoc & "', 30)")
        ' A snapshot of the class's planned subjects as "Ky_hieu:theory", ordered by code and read
        ' straight from the database.
        Dim planned = Function() String.Join(",", Connect.SelectTable("SELECT m.Ky_hieu, k.Ly_thuyet FROM PLAN_KeHoachMon k JOIN dmMonHoc m ON m.ID_mon = k.ID_mon WHERE k.ID_lop = " & idLop & " ORDER BY m.Ky_hieu").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1)))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), states As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       Dim c = TryCast(d, frmKeHoachMonChiTietChonMonLop)
                                                       If c Is Nothing Then Return
                                                       ' Filters the curriculum list to term 2, so ticking
                                                       ' all picks B and C only.
                                                       c.luKyThu.EditValue = 2
                                                       c.chkAll.Checked = True
                                                       c.btnThem.PerformClick()
                                                       ' After Thêm the database already holds B and C with
                                                       ' their curriculum periods, next to A.
                                                       states.Add(planned())
                                                       Dim v = c.grvViewMonTrongKy
                                                       ' B's theory is changed to 40 in the chosen list;
                                                       ' the second snapshot shows the save kept it.
                                                       v.SetRowCellValue(Enumerable.Range(0, v.DataRowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_mon")) = mons(1)), "Ly_thuyet", 40)
                                                       c.cmdSave.PerformClick()
                                                       states.Add(planned())
                                                       ' chkAll1 ticks every chosen subject, A included, so
                                                       ' Xóa removes all three plans.
                                                       c.chkAll1.Checked = True
                                                       c.btnXoa.PerformClick()
                                                   End Sub)
                Dim view = frm.grvDanhSach
                ' The class is chosen by focusing its row on the main form before Chọn môn is
                ' pressed.
                view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "CML-LOP1")
                frm.barChonMon.PerformClick()
            End Using
            Assert.Equal({"CML-A:30,CML-B:45,CML-C:15", "CML-A:30,CML-B:40,CML-C:15"}, states)
            ' Worked: nothing is left for the class, not even A, which was planned before the
            ' dialog opened.
            Assert.Equal("", planned())
            Assert.Equal(3, seen.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Importing a timetable from Excel (credit timetable screen 203, Chức năng > Import): the rows are shown with their
    ' errors, and Nhập writes the sessions of the rows without one.
    <Fact>
    Public Sub ImportTKB_ShowsTheSheetsRowsWithTheirErrors_AndWritesTheGoodOnes()
        Dim idTc = NewId("INSERT INTO PLAN_LopTinChi_TC (Ten_lop_hp) VALUES (N'IMP-HP1')")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'P-IMP')")
        ' A file name made unique by a GUID in the temp folder; Finally deletes the file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "IMP-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
            Dim ws = pkg.Workbook.Worksheets.Add("TKB")
            ' A header row, a row for the existing credit class with room P-IMP, and a row naming
            ' a class that does not exist, with no room.
            Dim cells = {({"Ten_lop_hp", "Thu", "Tiet", "So_tiet", "So_phong"}), ({"IMP-HP1", "3", "1", "3", "P-IMP"}), ({"IMP-KHONG", "4", "2", "2", ""})}
            For r = 0 To 2
                For c = 0 To 4
                    ' In the data rows, columns 1 to 3 (Thu, Tiet, So_tiet) are written as numbers
                    ' and the rest as text.
                    ws.Cells(r + 1, c + 1).Value = If(r > 0 AndAlso c > 0 AndAlso c < 4, CObj(CInt(cells(r)(c))), cells(r)(c))
                Next
            Next
            ' The workbook is saved and closed by End Using before the import reads it.
            pkg.Save()
        End Using
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), errors As New List(Of String)
            Using frm As New frmXepThoiKhoaBieuTinChiVALLALIN(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' Flattens the dialog's controls two levels deep,
                                                       ' its children and theirs, which is where the
                                                       ' buttons, grid and combo boxes are looked for.
                                                       Dim all = d.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
                                                       ' In the import dialog, Chọn tệp... raises the file
                                                       ' dialog handled by the other branch. The grid's Loi
                                                       ' column is then read, one entry a row, before Nhập
                                                       ' is pressed.
                                                       If TypeOf d Is frmImportTKB Then
                                                           all.OfType(Of Button)().First(Function(b) b.Text = "Chọn tệp...").PerformClick()
                                                           errors.AddRange(CType(all.OfType(Of DataGridView)().Single().DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Loi"))))
                                                           all.OfType(Of Button)().First(Function(b) b.Text = "Nhập").PerformClick()
                                                       ElseIf all.OfType(Of ComboBox)().Any(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown) Then
                                                           all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                                           all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                                       End If
                                                   End Sub)
                frm.Show()
                frm.mnImportThoiKhoaBieu.PerformClick()
            End Using
            ' The good row has an empty error; the other is rejected because no credit class of
            ' that name exists.
            Assert.Equal({"", "không có lớp tín chỉ"}, errors)
            Assert.Equal(3, seen.Count)
            ' Worked: one session is stored for IMP-HP1, and the sheet's Thu 3 and Tiet 1 are read
            ' back as 1 and 0, with 3 periods in room P-IMP.
            Assert.Equal("1:0:3:" & idPhong, String.Join(",", Connect.SelectTable("SELECT Thu, Tiet, So_tiet, ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & idTc).Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray))))
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & idTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & idTc)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
        End Try
    End Sub

    ' The choose-subjects dialog's column settings (Cài đặt thông tin): a renamed column and a hidden one apply to both
    ' subject lists.
    <Fact>
    Public Sub ChonMonLop_AppliesTheUsersColumnSettings()
        Const namHoc As String = "2082-2083"
        PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong, Lop_chuyen_nganh) VALUES (N'CMS-LOP1', 82, 0, 1)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'CMS-M1', N'Môn cài đặt')")
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        ' The highest settings id before the test, so that Finally deletes only the rows the
        ' test's save adds.
        Dim lastId = CInt(Connect.ExecuteScalar("SELECT ISNULL(MAX(ID), 0) FROM PLAN_ThietLapThongTinChonMonKeHoachMonFieldName"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), shown As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' In the column-settings dialog, Ten_mon is renamed
                                                       ' Học phần and Ky_hieu made inactive, then Lưu saves
                                                       ' both.
                                                       Dim t = TryCast(d, lorlaVia_ChuongTrinhDaoTaoFieldName)
                                                       If t IsNot Nothing Then
                                                           Dim v = t.grvDanhSach
                                                           Dim row = Function(f As String) Enumerable.Range(0, v.DataRowCount).Single(Function(h) CStr(v.GetRowCellValue(h, "FieldName")) = f)
                                                           v.SetRowCellValue(row("Ten_mon"), "Caption", "Học phần")
                                                           v.SetRowCellValue(row("Ky_hieu"), "isActive", False)
                                                           t.btnLuu.PerformClick()
                                                       ElseIf TypeOf d Is frmKeHoachMonChiTietChonMonLop Then
                                                           Dim c = CType(d, frmKeHoachMonChiTietChonMonLop)
                                                           ' Opens the settings dialog from inside the
                                                           ' choose-subjects dialog; the captions are read once
                                                           ' that call returns.
                                                           c.btnCaiDatThongTinMonSuDung.PerformClick()
                                                           For Each g In {c.grvViewCTDTChiTiet, c.grvViewMonTrongKy}
                                                               ' For each of the two subject lists, records
                                                               ' Ten_mon's caption and whether Ky_hieu is visible.
                                                               shown.Add(g.Columns("Ten_mon").Caption & "," & g.Columns("Ky_hieu").Visible)
                                                           Next
                                                       End If
                                                   End Sub)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "CMS-LOP1")
                frm.barChonMon.PerformClick()
            End Using
            Assert.Equal({"Học phần,False", "Học phần,False"}, shown)
            ' Four modals are recorded in all.
            Assert.Equal(4, seen.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_ThietLapThongTinChonMonKeHoachMonFieldName WHERE ID > " & lastId)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Copy a class's plan (menu 105): the system, intake and specialisation chosen list their classes to tick.
    <Fact>
    Public Sub KeHoachNam_SaoChepTheoLop_ListsTheClassesOfTheChosenSystemIntakeAndSpecialisation()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ liệt kê')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN liệt kê')")
        Dim lops = {"LK-A", "LK-B"}.Select(Function(t) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, Ra_truong) VALUES (N'" & t & "', " & idHe & ", 84, " & idCn & ", 0)")).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim listed As New List(Of String)
            Using frm As New frmKeHoachNam_SaoChepTheoLop(),
                  answer = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                      ' The handler acts only when the modal is the copy
                                                                      ' form itself, raised by ShowDialog below; any other
                                                                      ' modal is left alone.
                                                                      If d IsNot frm Then Return
                                                                      frm.cmbID_he.SelectedValue = idHe
                                                                      ' Intake 84, the Khoa_hoc given to both classes.
                                                                      frm.cmbKhoa_hoc.SelectedValue = 84
                                                                      frm.cmbID_chuyen_nganh.SelectedValue = idCn
                                                                      Dim v = frm.grvLopGan
                                                                      ' The class list is read only after all three
                                                                      ' filters are set.
                                                                      listed.AddRange(Enumerable.Range(0, v.DataRowCount).Select(Function(i) CStr(v.GetRowCellValue(i, "Ten_lop"))))
                                                                  End Sub)
                frm.ShowDialog()
            End Using
            Assert.Equal({"LK-A", "LK-B"}, listed.OrderBy(Function(t) t))
        Finally
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' The choose-subjects dialog: focusing another class in its class list shows that class's curriculum and chosen subjects.
    <Fact>
    Public Sub ChonMonLop_ShowsTheListsOfTheFocusedClass()
        Const namHoc As String = "2086-2087"
        PlanTests.NewTermPlan(namHoc)
        ' Two curricula, one a class, each holding one different subject in term 1, so the lists
        ' tell the classes apart.
        Dim dts = {0, 1}.Select(Function(i) NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (NULL)")).ToArray()
        Dim mons = {"CSW-A", "CSW-B"}.Select(Function(k) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & k & "', N'Môn " & k & "')")).ToArray()
        Dim lops = {0, 1}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, Khoa_hoc, Ra_truong, Lop_chuyen_nganh) VALUES (N'CSW-LOP" & i & "', " & dts(i) & ", 86, 0, 1)")).ToArray()
        For i = 0 To 1
            Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, Ly_thuyet) VALUES (" & dts(i) & ", " & mons(i) & ", 1, 30)")
            Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & lops(i) & ", " & mons(i) & ", 1, N'" & namHoc & "', 30)")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), shown As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       Dim c = TryCast(d, frmKeHoachMonChiTietChonMonLop)
                                                       If c Is Nothing Then Return
                                                       ' Clears any find text first, so the lookup by name
                                                       ' runs over all the class rows.
                                                       c.grvLop.ApplyFindFilter("")
                                                       ' Moves focus from CSW-LOP0, the class focused on
                                                       ' the main form, to CSW-LOP1.
                                                       c.grvLop.FocusedRowHandle = Enumerable.Range(0, c.grvLop.DataRowCount).Single(Function(i) CStr(c.grvLop.GetRowCellValue(i, "Ten_lop")) = "CSW-LOP1")
                                                       For Each g In {c.grvViewCTDTChiTiet, c.grvViewMonTrongKy}
                                                           ' Records each list's caption and its Ky_hieu
                                                           ' values, so both the heading and the rows must
                                                           ' follow the newly focused class.
                                                           shown.Add(g.ViewCaption & ":" & String.Join(",", Enumerable.Range(0, g.DataRowCount).Select(Function(i) CStr(g.GetRowCellValue(i, "Ky_hieu")))))
                                                       Next
                                                   End Sub)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "CSW-LOP0")
                frm.barChonMon.PerformClick()
            End Using
            Assert.Equal({"CHƯƠNG TRÌNH ĐÀO TẠO LỚP CSW-LOP1:CSW-B", "MÔN ĐÃ CHỌN CỦA LỚP CSW-LOP1:CSW-B"}, shown)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt IN (" & String.Join(",", dts) & ")")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt IN (" & String.Join(",", dts) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The subject-plan screen's Open dialog: the system chosen there limits the classes whose plans are opened.
    <Fact>
    Public Sub KeHoachMonChiTietOpen_OpensThePlansOfTheChosenSystemsClasses()
        Const namHoc As String = "2084-2085"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim hes = {"Hệ mở KH A", "Hệ mở KH B"}.Select(Function(t) NewId("INSERT INTO dmHe (Ten_he) VALUES (N'" & t & "')")).ToArray()
        ' A week symbol that each class below is marked with in week plan(1).
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'Ô', N'Học mở KH')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'OKH-M1', N'Môn mở theo hệ')")
        Dim lops = {0, 1}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'OKH-LOP" & i & "', " & hes(i) & ", 2080, 0)")).ToArray()
        For Each l In lops
            ' Each class is given a PLAN_KeHoachLop row for week plan(1) carrying the symbol, next
            ' to its subject plan.
            Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & l & ", " & plan(1) & ", " & idKyHieu & ")")
            Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & l & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmKeHoachMonChiTietList_New(),
                  answer = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                      Dim o = CType(d, frmKeHoachMonChiTietOpen)
                                                                      o.luHocKyNamHoc.EditValue = "1;" & namHoc
                                                                      ' Chooses system B, to which only class 1 belongs.
                                                                      o.luID_he.EditValue = hes(1)
                                                                      o.cmdOpen.PerformClick()
                                                                  End Sub)
                frm.Show()
                frm.barMo.PerformClick()
                Dim view = frm.grvDanhSach
                ' Only this test's classes are compared, and Distinct folds any repeated rows of a
                ' class into one name.
                Assert.Equal({"OKH-LOP1"}, Enumerable.Range(0, view.RowCount).Select(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop"))).Where(Function(t) t.StartsWith("OKH-")).Distinct())
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & idKyHieu)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he IN (" & String.Join(",", hes) & ")")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
End Class
