' Drives the planning screens end to end against a live database. Each test inserts its own rows
' through Connect, using names and school years no other test uses, then signs in, opens a screen,
' answers the dialogs that screen raises, and checks the grid, a printed preview or the tables.
' Its rows are deleted in a Finally block, children before parents. OnModal is the shared dialog
' driver: a polling timer records each new modal form in a seen list and runs the test's act on
' it, so the final seen counts cover every prompt a flow raised. NewTermPlan, OpenTermPlan and
' DeleteTermPlan create, open and remove the two-week term most tests build on, and the Collection
' attribute keeps these tests from running in parallel with others in xUnit's "Program"
' collection.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The plans: a term's subject plan (classes, subjects, periods per week) opened, edited and saved through its screens.
<Collection("Program")>
Public Class PlanTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' Acts once on each modal form that opens (act gets the form: a dialog the screen opens to ask for its settings),
    ' then closes it when still open; notes each one's title and labels in seen (and what the act threw, after ! ). The act runs after the timer's tick,
    ' so that the dialogs it opens in turn are answered too.
    Friend Shared Function OnModal(seen As List(Of String), Optional act As Action(Of Form) = Nothing) As Timer
        ' The 50 ms interval sets how soon a new dialog is noticed. The timer ticks on the UI
        ' thread, so Tick runs only while a message loop is pumping, which the modal loop of a
        ' dialog provides while the test's click is still blocked inside it.
        Dim tm As New Timer With {.Interval = 50}
        ' done holds every form already handled. HashSet.Add returns False for a form already in
        ' it, so the Where filter picks new modal forms and marks them in the same step, and a
        ' dialog still open on the next tick is not acted on twice.
        Dim done As New HashSet(Of Form)
        AddHandler tm.Tick, Sub()
                                ' ToList copies the matches before the loop, because closing forms
                                ' or opening new ones changes Application.OpenForms while it would
                                ' be enumerated. Only forms with Modal set are taken, so a screen
                                ' shown with Show is left alone, while a form shown with
                                ' ShowDialog, including the one under test, is handled.
                                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso done.Add(x)).ToList()
                                    ' The entry is recorded before the act runs, so it shows the
                                    ' dialog as it opened, e.g. "Xác nhận: Nhập tên lớp ghép".
                                    ' Only Label controls placed directly on the form are read;
                                    ' texts inside panels are left out, and a form with no such
                                    ' label is recorded as its title and ": ", as in "Thông báo:
                                    ' ".
                                    seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                    ' BeginInvoke queues the act on the form's own message loop
                                    ' instead of running it inside the Tick handler. The handler
                                    ' returns at once, so when a click in the act opens another
                                    ' modal dialog, only this queued call blocks, and later ticks
                                    ' still find and answer that new dialog.
                                    f.BeginInvoke(Sub()
                                                      Try
                                                          If act IsNot Nothing Then act(f)
                                                      Catch ex As Exception
                                                          ' A failing act is recorded after the dialog's own
                                                          ' entry instead of being rethrown, since it would
                                                          ' surface on the message loop and not in the test.
                                                          ' The dialog is still closed below, so the test's
                                                          ' blocked click can return and the test fails on its
                                                          ' own assertions.
                                                          seen.Add("! " & ex.Message)
                                                      End Try
                                                      ' The act's own click often closes the dialog. The
                                                      ' check skips forms already disposed or hidden and
                                                      ' closes whatever the act left open, so a dialog the
                                                      ' act does not answer cannot hang the test.
                                                      If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                                  End Sub)
                                Next
                            End Sub
        ' Callers hold the returned timer in a Using block. Disposing it stops the ticks, so
        ' dialogs raised after that block ends are neither answered nor recorded.
        tm.Start()
        Return tm
    End Function

    ' The texts on the pages of a report preview (by default the last one a print button showed), which is closed.
    Friend Shared Function PreviewTexts(Optional f As Form = Nothing) As List(Of String)
        ' Without a form argument, the last ReportPreviewForm in OpenForms is taken, the most
        ' recently opened one. Last throws when no preview is open, so a print that showed nothing
        ' fails the test instead of returning an empty list.
        f = If(f, Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().Last())
        ' The report is read from the preview form's non-public instance field named "report"
        ' through reflection. If that field were renamed, GetField would return Nothing and the
        ' chained GetValue would throw.
        Dim report = CType(f.GetType().GetField("report", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraReports.UI.XtraReport)
        ' The preview is closed before its pages are read, so no preview is left open after this
        ' helper, even when it is called from inside an OnModal act. The pages are then read from
        ' the report object taken out above.
        f.Close()
        ' The bricks of every page are flattened in page order and only their Text is kept, giving
        ' one flat list of printed texts. Tests check membership, e.g. Contains("Ø"), never
        ' position.
        Return report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Select(Function(b) b.Text).ToList()
    End Function

    ' A year plan with a term of two weeks; returns the plan and its week ids.
    Friend Shared Function NewTermPlan(namHoc As String) As Integer()
        ' The year row is inserted first because both week rows need its new ID_kh. The returned
        ' array is {ID_kh, week 1 id, week 2 id}, which tests index as plan(0), plan(1) and
        ' plan(2).
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        ' The term row is keyed by Nam_hoc, not by ID_kh, and spans week numbers 1 to 2 of term 1,
        ' so the two weeks inserted below make up the whole term that "1;" & namHoc opens on the
        ' screens.
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, 2)")
        ' The two weeks are consecutive seven-day spans with Tuan_thu 1 and 2. Their identity
        ' values, not their week numbers, name the screens' week columns, as in "T." & plan(1).
        Return {idKh, NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 1, '2090-09-04', '2090-09-10')"),
                NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 2, '2090-09-11', '2090-09-17')")}
    End Function

    Friend Shared Sub DeleteTermPlan(namHoc As String)
        ' Weeks are deleted first because they are found through the year row's Nam_hoc. Deleting
        ' the year first would leave this subquery empty and the week rows behind. All three
        ' deletes match on namHoc alone, so every test uses a namHoc that no other data shares.
        Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh IN (SELECT ID_kh FROM PLAN_KeHoachNam WHERE Nam_hoc = N'" & namHoc & "')")
        Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & namHoc & "'")
        Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE Nam_hoc = N'" & namHoc & "'")
    End Sub

    ' The subject-plan screen opened on term 1 of namHoc through its Open dialog.
    Friend Shared Function OpenTermPlan(namHoc As String, seen As List(Of String)) As frmKeHoachMonChiTietList_New
        ' The screen is shown before its open button is clicked, so the dialog that click raises
        ' runs in front of a live screen. The form is returned still open, and the caller disposes
        ' it.
        Dim frm As New frmKeHoachMonChiTietList_New()
        frm.Show()
        ' The timer is created before barMo is clicked, because that click blocks inside the open
        ' dialog until the act answers it. The dialog's entry is the first one added to seen,
        ' which is why tests expect exactly one entry right after opening.
        Using open = OnModal(seen, Sub(d)
                                       Dim o = CType(d, frmKeHoachMonChiTietOpen)
                                       ' The lookup's value joins the term number and the school
                                       ' year with a semicolon, so "1;" & namHoc picks term 1 of
                                       ' that year. The clinical placement test later sets its
                                       ' combo box in the same form.
                                       o.luHocKyNamHoc.EditValue = "1;" & namHoc
                                       o.cmdOpen.PerformClick()
                                   End Sub)
            ' When PerformClick returns, the open dialog has been answered. Leaving the Using
            ' block disposes this timer, so the callers' own timers, created after OpenTermPlan
            ' returns, are the only ones answering later dialogs.
            frm.barMo.PerformClick()
        End Using
        Return frm
    End Function

    ' (Menu 101) A term plan of namHoc and a class of each name (of the intake of namHoc's first year), the year-plan screen
    ' opened on the plan through its Open dialog: act on its class list, then "In kế hoạch theo lớp"; returns the preview's
    ' texts. The plan and the classes are deleted after.
    Friend Shared Function PrintYearPlanByClass(namHoc As String, names As String(), act As Action(Of DevExpress.XtraGrid.Views.Grid.GridView)) As List(Of String)
        Dim plan = NewTermPlan(namHoc)
        ' Khoa_hoc is the two characters of namHoc after its first two, so "2094-2095" gives 94.
        ' Each name becomes one class row, which act then meets in the year-plan grid.
        Dim lops = names.Select(Function(l) NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'" & l & "', " & namHoc.Substring(2, 2) & ", 0)")).ToArray()
        Try
            ' The admin sign-in is asserted before any screen opens, so a failed sign-in stops the
            ' test before a form is shown.
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' The screen and the timer are both disposed when the block ends, also when the Return
            ' inside it leaves early. The Finally below still runs after that and deletes the
            ' classes and the plan.
            Using frm As New frmLapKeHoachNamList_New(),
                  answer = OnModal(seen, Sub(d)
                                             ' The year-plan open dialog is given plan(0), the
                                             ' year row's ID_kh, not a school-year text as the
                                             ' subject-plan dialog is.
                                             CType(d, frmKeHoachNamOpen_New).luNamHoc.EditValue = plan(0)
                                             CType(d, frmKeHoachNamOpen_New).cmdOpen.PerformClick()
                                         End Sub)
                frm.Show()
                frm.btnMoKeHoach.PerformClick()
                ' act receives the grid view after the plan has loaded, e.g. to tick the Chon
                ' cells of the classes to print, before the print button reads the ticks.
                act(frm.grvDanhSach)
                frm.btnInKeHoachTheoLop.PerformClick()
                Return PreviewTexts()
            End Using
        Finally
            ' The classes are removed before the term plan, using the ids collected when they were
            ' inserted.
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            DeleteTermPlan(namHoc)
        End Try
    End Function

    ''' <summary>
    ''' A subject plan with 30 theory periods holds 5 periods in week 1 only. Once the plan is
    ''' opened, the row of subject KH-M1 shows its class, "5" under week 1 and an empty cell under
    ''' week 2. Changing Ly_thuyet to 45 raises one question, which Dialogs answers, and the table
    ''' then holds 45.
    ''' </summary>
    <Fact>
    Public Sub KeHoachMonChiTiet_OpensATermPlan_ListingItsSubjectsAndWeeks_AndSavesAnEditedPeriodCount()
        Const namHoc As String = "2090-2091"
        Dim plan = NewTermPlan(namHoc)
        ' A period kind whose symbol is Ly_thuyet, the same name as the plan column edited below;
        ' the Finally deletes it by its id.
        Dim idLoai = NewId("INSERT INTO dmLoaiTiet (Ten_loai, Ky_hieu, isActive) VALUES (N'Lý thuyết', N'Ly_thuyet', 1)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'KH-LOP1', 90, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'KH-M1', N'Môn kế hoạch')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 0, 1)")
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & idKhMon & ", " & plan(1) & ", 5)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' Using evaluates OpenTermPlan first, so the open dialog is answered inside that
            ' helper before the Dialogs object exists, and seen holds exactly that one entry.
            Using frm = OpenTermPlan(namHoc, seen), answer As New Dialogs("Yes")
                Assert.Equal(1, seen.Count)
                Dim view = frm.grvDanhSach
                ' Single fails the test both when the subject is missing and when it is listed
                ' twice, so the row count is checked as well as the row found.
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ky_hieu")) = "KH-M1")
                Assert.Equal("KH-LOP1", view.GetRowCellValue(h, "Ten_lop"))
                ' Week columns are named "T." plus the week's identity. ToString turns the stored
                ' number into "5", and week 2, which has no detail row, gives "".
                Assert.Equal("5", view.GetRowCellValue(h, "T." & plan(1)).ToString)
                Assert.Equal("", view.GetRowCellValue(h, "T." & plan(2)).ToString)
                view.FocusedRowHandle = h
                ' The cell is set through the view, so the screen's cell-change handling runs as
                ' it does for a typed edit; that handling raises the one question counted next.
                view.SetRowCellValue(h, "Ly_thuyet", 45)
                Assert.Equal(1, answer.Seen.Count)
            End Using
            ' Read after the screen is disposed, so this checks the stored row and not the grid.
            Assert.Equal(45, CInt(Connect.ExecuteScalar("SELECT Ly_thuyet FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)))
        Finally
            ' Rows are deleted in reverse of their inserts: detail rows before the plan, the plan
            ' before its subject and class, and the period kind before the term plan.
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmLoaiTiet WHERE ID_loai_tiet = " & idLoai)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Grouped by class, each group row sums its own class's periods of each week (a class without periods: 0).
    <Fact>
    Public Sub KeHoachMonChiTiet_GroupRowsSumTheirOwnClassesWeeks()
        Const namHoc As String = "2014-2015"
        Dim plan = NewTermPlan(namHoc)
        ' Two classes of the same intake. The first gets two plans of the same subject and the
        ' second gets one, so each group must add up the plans within its own class without taking
        ' in the other class's.
        Dim lops = {"GT-LOP1", "GT-LOP2"}.Select(Function(l) NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'" & l & "', 14, 0)")).ToArray()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'GT-M1', N'Môn tổng tuần')")
        Dim kms = {lops(0), lops(0), lops(1)}.Select(Function(l) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & l & ", " & idMon & ", 1, N'" & namHoc & "', 30, 0)")).ToArray()
        ' Worked sums: GT-LOP1 has 4 and 1 in week 1 and 3 in week 2, which gives 5 and 3.
        ' GT-LOP2's plan has no detail rows, which gives 0 and 0. These are the endings asserted
        ' below.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & kms(0) & ", " & plan(1) & ", 4), (" & kms(1) & ", " & plan(1) & ", 1), (" & kms(1) & ", " & plan(2) & ", 3)")
        ' GroupText is a non-public method of the grid's ColumnView that builds the text a group
        ' row shows. It is fetched once by reflection and later invoked with each group row
        ' handle.
        Dim groupText = GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("GroupText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), rows As String()
            Using frm = OpenTermPlan(namHoc, seen)
                Dim view = frm.grvDanhSach
                ' Visible indices 0 to RowCount-1 are mapped to row handles and only group rows
                ' are kept. Their texts are read before End Using disposes the screen.
                rows = Enumerable.Range(0, view.RowCount).Select(Function(i) view.GetVisibleRowHandle(i)).Where(Function(h) view.IsGroupRow(h)).Select(Function(h) CStr(groupText.Invoke(view, {h}))).ToArray()
            End Using
            ' (the week columns' sums come last)
            Assert.Equal(2, rows.Length)
            ' The second argument is Assert.True's failure message, so a mismatch prints the whole
            ' group text.
            Assert.True(rows(0).StartsWith("Tên lớp: GT-LOP1 ") AndAlso rows(0).EndsWith(", 5, 3"), rows(0))
            Assert.True(rows(1).StartsWith("Tên lớp: GT-LOP2 ") AndAlso rows(1).EndsWith(", 0, 0"), rows(1))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' "Kế hoạch: Tổng tiết" and "Còn lại": a subject's planned periods (each kind once when none is chosen for the total), less
    ' those its weeks already hold, in total and by kind.
    <Fact>
    Public Sub KeHoachMonChiTiet_ShowsTheTotalPeriods_AndThoseLeftToPlace()
        Const namHoc As String = "2010-2011"
        Dim plan = NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'TTC-LOP1', 10, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TTC-M1', N'Môn còn lại')")
        ' Theory 20 plus practice 10 makes the planned total of 30 that Tong_tiet should show.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 20, 10)")
        ' Each of the two weeks holds 8 periods, split 6+2 in week 1 and 8+0 in week 2.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (" & idKhMon & ", " & plan(1) & ", 8, 6, 2), (" & idKhMon & ", " & plan(2) & ", 8, 8, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = OpenTermPlan(namHoc, New List(Of String))
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = idKhMon)
                ' Worked: total 30; left in total 30-(8+8)=14; theory left 20-(6+8)=6; practice
                ' left 10-(2+0)=8. Display texts are compared, so the cells' formatting is checked
                ' as well as their values.
                Assert.Equal({"30", "14", "6", "8"}, {"Tong_tiet", "Tong_tiet_con_lai", "Ly_thuyet_con_lai", "Thuc_hanh_con_lai"}.Select(Function(f) view.GetRowCellDisplayText(h, f)))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' "Xếp theo tổng tiết": a digit typed over the selected week cells of a subject with practice periods places that many
    ' periods in each of those weeks (theory, none of its practice), kept on Save; its periods left fall by them after Tải lại.
    <Fact>
    Public Sub KeHoachMonChiTiet_PlacesTypedPeriodsInTheSelectedWeeks_AndSavesThem()
        Const namHoc As String = "2038-2039"
        Dim plan = NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'XT-LOP1', 38, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'XT-M1', N'Môn xếp tay')")
        ' 30 theory and 15 practice periods, 45 in all, and no weekly rows yet.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 15)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             If TypeOf d Is frmKeHoachMonChiTietXepTiet Then CType(d, frmKeHoachMonChiTietXepTiet).cmdSave.PerformClick()
                                         End Sub)
                ' The switch is turned on before typing. The Finally writes '0' back to the
                ' isXepKeHoachMonTheoTongTiet system parameter, so later tests do not start with
                ' the value this test leaves.
                frm.tsTuyChinhTongTiet.IsOn = True
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = idKhMon)
                ' The selection is cleared first, so only the two week cells selected next receive
                ' the typed digit. The focused cell is the first of them.
                view.ClearSelection()
                view.FocusedRowHandle = h
                view.FocusedColumn = view.Columns("T." & plan(1))
                view.SelectCell(h, view.Columns("T." & plan(1)))
                view.SelectCell(h, view.Columns("T." & plan(2)))
                ' OnKeyPress is protected on Control, so it is invoked by reflection on the first
                ' DataGridView inside the grid control. This delivers a typed '4' to the key
                ' handlers without needing keyboard focus.
                GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), {New KeyPressEventArgs("4"c)})
                frm.barLuu.PerformClick()
                ' Week 2, the second selected cell, shows 4 after saving, as does week 1.
                Assert.Equal("4", view.GetRowCellValue(h, "T." & plan(2)).ToString)
                ' Reloading reads the plan back, so the remaining total is worked out from the
                ' saved rows: 45-(4+4)=37.
                frm.btnTaiLaiDuLieu.PerformClick()
                h = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = idKhMon)
                Assert.Equal("37", view.GetRowCellDisplayText(h, "Tong_tiet_con_lai"))
            End Using
            ' Seen holds the open dialog's entry and two more raised by the typing and saving.
            Assert.Equal(3, seen.Count)
            ' Each week row is So_tiet 4, theory 4 and practice 0, joined with spaces. Ordering by
            ' ID_kh_tuan puts week 1 first.
            Assert.Equal({"4 4 0", "4 4 0"}, Connect.SelectTable("SELECT So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon & " ORDER BY ID_kh_tuan").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        Finally
            Connect.Execute("UPDATE dmThamSoHeThong SET Gia_tri = N'0' WHERE ID_tham_so = N'isXepKeHoachMonTheoTongTiet'")
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' After periods typed into a subject's week (the grid bound again to its own table), "Xóa môn học này" deletes that
    ' subject, the focused one, and leaves the class's first subject.
    <Fact>
    Public Sub KeHoachMonChiTiet_DeletesTheSubjectJustGivenTypedPeriods()
        Const namHoc As String = "2081-2082"
        Dim plan = NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'XM-LOP1', 81, 0)")
        Dim mons = {"XM-M1", "XM-M2"}.Select(Function(k) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & k & "', N'Môn " & k & "')")).ToArray()
        ' Two plans of one class, given STT_mon 1 and 2 from the Select index, so XM-M1 is the
        ' class's first subject.
        Dim kms = mons.Select(Function(m, i) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon) VALUES (" & idLop & ", " & m & ", 1, N'" & namHoc & "', 30, 0, " & (i + 1) & ")")).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             If TypeOf d Is frmKeHoachMonChiTietXepTiet Then CType(d, frmKeHoachMonChiTietXepTiet).cmdSave.PerformClick()
                                             d.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")?.PerformClick()
                                         End Sub)
                Dim view = frm.grvDanhSach
                ' DataRowCount counts only data rows, so these indices serve as data row handles.
                ' The plan of the second subject, kms(1), is the one found and focused.
                Dim h = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = kms(1))
                view.ClearSelection()
                view.FocusedRowHandle = h
                view.FocusedColumn = view.Columns("T." & plan(1))
                view.SelectCell(h, view.Columns("T." & plan(1)))
                ' Typing '3' into the focused subject's week 1 cell is what rebinds the grid, as
                ' the test's comment notes, before the delete below.
                GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), {New KeyPressEventArgs("3"c)})
                ' The delete acts on the focused row set above, so kms(1) must still be focused
                ' after the typing for kms(0) to be the one that remains.
                frm.btnMnXoaMon.PerformClick()
            End Using
            ' Only kms(0) is left for the class, compared as a sequence of integer ids.
            Assert.Equal({kms(0)}, Connect.SelectTable("SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Copying the focused class's weekly periods to the other classes chosen, for the subjects they plan too, each week
    ' keeping its theory and practice periods apart.
    <Fact>
    Public Sub KeHoachMonChiTiet_CopiesAClassesWeeksToTheChosenClasses()
        Const namHoc As String = "2036-2037"
        Dim plan = NewTermPlan(namHoc)
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ sao chép lớp')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN sao chép lớp')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SL-M1', N'Môn sao chép lớp')")
        ' Both classes share the level and specialisation made above, and each gets one plan of
        ' the same subject.
        Dim lops = {"SL-A", "SL-B"}.Select(Function(t) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, Khoa_hoc, Ra_truong) VALUES (N'" & t & "', " & idHe & ", " & idCn & ", 36, 0)")).ToArray()
        Dim kms = lops.Select(Function(l) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & l & ", " & idMon & ", 1, N'" & namHoc & "', 30)")).ToArray()
        ' Only the source plan has a weekly row: 5 periods, split 3 theory and 2 practice.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (" & kms(0) & ", " & plan(1) & ", 5, 3, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             If TypeOf d Is frmKeHoachMonChiTietCopy Then
                                                 ' The target list is set as the text of class ids;
                                                 ' here it is only lops(1), the class other than the
                                                 ' focused source.
                                                 CType(d, frmKeHoachMonChiTietCopy).cmbLopList.SetEditValue(CStr(lops(1)))
                                                 CType(d, frmKeHoachMonChiTietCopy).cmdCopy.PerformClick()
                                             ElseIf d.AcceptButton IsNot Nothing Then
                                                 d.AcceptButton.PerformClick()
                                             End If
                                         End Sub)
                Dim view = frm.grvDanhSach
                ' The source class is chosen by focusing the row of its plan, kms(0), before the
                ' copy is started.
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = kms(0))
                frm.barSaoChepKeHoach.PerformClick()
            End Using
            Assert.Equal(6, seen.Count)
            ' The target's week 1 row must hold the same 5, 3 and 2, with theory and practice kept
            ' apart rather than folded into one count.
            Assert.Equal({5, 3, 2}, Connect.SelectTable("SELECT So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & kms(1) & " AND ID_kh_tuan = " & plan(1)).Rows(0).ItemArray.Select(Function(o) CInt(o)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The copy dialog refuses a target list that holds the source class beside another class.
    <Fact>
    Public Sub KeHoachMonChiTietCopy_RefusesTheSourceClassAmongTheTargets()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ sao chép chính nó')")
        Dim lops = {"SN-A", "SN-B"}.Select(Function(t) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'" & t & "', " & idHe & ", 37, 0)")).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' The timer is created before ShowDialog, which blocks until the dialog closes. The
            ' copy form, shown modally, is the first form the act meets, and the message it raises
            ' is the second.
            Using answer = OnModal(seen, Sub(d)
                                             If TypeOf d Is frmKeHoachMonChiTietCopy Then
                                                 ' The list holds both the source class and another
                                                 ' one, written as "id, id" with a comma and a space.
                                                 CType(d, frmKeHoachMonChiTietCopy).cmbLopList.SetEditValue(lops(0) & ", " & lops(1))
                                                 CType(d, frmKeHoachMonChiTietCopy).cmdCopy.PerformClick()
                                             End If
                                         End Sub),
                  frm As New frmKeHoachMonChiTietCopy()
                ' The dialog's own ShowDialog overload is given the level, the intake 37, a 0 as
                ' it stands and the source class, lops(0).
                frm.ShowDialog(idHe, 37, 0, lops(0))
                ' Copy stays False once the list is refused.
                Assert.False(frm.Copy)
            End Using
            ' The refusal message is found through the label text recorded in seen. The act
            ' ignores that message box, so OnModal only closes it.
            Assert.Contains(seen, Function(t) t.Contains("Bạn phải chọn 2 lớp khác nhau để sao chép !"))
        Finally
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' Splitting the focused class's subject plan into more sections: each new section copies the plan and its weeks.
    <Fact>
    Public Sub KeHoachMonChiTiet_SplitsAClassesSubjectPlanIntoSections()
        Const namHoc As String = "2028-2029"
        Dim plan = NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'TL-LOP1', 28, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TL-M1', N'Môn tách lớp')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & idKhMon & ", " & plan(1) & ", 3)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             ' A prompt with a TextBox gets "2"; the original
                                             ' section plus two new ones makes the three rows
                                             ' asserted below. Every dialog is then confirmed
                                             ' through its AcceptButton.
                                             If d.Controls.OfType(Of TextBox)().Any() Then d.Controls.OfType(Of TextBox)().First().Text = "2"
                                             d.AcceptButton.PerformClick()
                                         End Sub)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = idKhMon)
                frm.btnMnTachLop.PerformClick()
                ' DataRowCount counts data rows only, so the three rows are the original plan and
                ' its two copies.
                Assert.Equal(3, Enumerable.Range(0, view.DataRowCount).Count(Function(i) CStr(view.GetRowCellValue(i, "Ky_hieu")) = "TL-M1"))
            End Using
            Assert.Equal(4, seen.Count)
            ' Each of the three plans keeps 30 theory periods and 3 periods in week 1, joined as
            ' "theory:periods".
            Assert.Equal({"30:3", "30:3", "30:3"}, Connect.SelectTable("SELECT km.Ly_thuyet, c.So_tiet FROM PLAN_KeHoachMon km JOIN PLAN_KehoachMonChiTiet c ON c.ID_kh_mon = km.ID_kh_mon WHERE km.ID_lop = " & idLop & " AND c.ID_kh_tuan = " & plan(1)).Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1)))
        Finally
            ' Cleanup goes through the class id, because the new sections' plan ids are never
            ' collected.
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ''' <summary>
    ''' An empty term: the open dialog is the only modal form raised, and the grid shows a single
    ''' placeholder row whose Ten_mon reads "Chưa có kế hoạch nào", not an empty list.
    ''' </summary>
    <Fact>
    Public Sub KeHoachMonChiTiet_OpeningATermPlanWithoutSubjects_SaysSo()
        Const namHoc As String = "2092-2093"
        NewTermPlan(namHoc)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen)
                Assert.Equal(1, seen.Count)
                Assert.Equal(1, frm.grvDanhSach.RowCount)
                Assert.Equal("Chưa có kế hoạch nào", frm.grvDanhSach.GetRowCellValue(0, "Ten_mon"))
            End Using
        Finally
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Merging the plans of one subject in two classes: a name too long for the merged class is refused with a message;
    ' then both plans get the merged class, and the one without weekly periods takes those of the one that has them.
    <Fact>
    Public Sub KeHoachMonChiTiet_MergesTwoClassesPlansOfASubject()
        Const namHoc As String = "2098-2099"
        Dim plan = NewTermPlan(namHoc)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'GH-M1', N'Môn ghép')")
        Dim lops = {NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'GH-A', 98, 0)"), NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'GH-B', 98, 0)")}
        Dim kms = lops.Select(Function(l) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & l & ", " & idMon & ", 1, N'" & namHoc & "', 30)")).ToArray()
        ' Only the first plan has weekly periods: 6 in week 2. The merge should pass them on to
        ' the second plan.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & kms(0) & ", " & plan(2) & ", 6)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             ' The class chooser ticks every listed class and
                                             ' saves.
                                             If TypeOf d Is lorlaVia_LuaChonLopMonHanhChinh Then
                                                 CType(d, lorlaVia_LuaChonLopMonHanhChinh).chkAll.Checked = True
                                                 CType(d, lorlaVia_LuaChonLopMonHanhChinh).btnLuu.PerformClick()
                                             ElseIf d.Text = "Xác nhận" Then
                                                 ' The act runs after this prompt's own entry is
                                                 ' added, so seen.Count is 3 only on the first
                                                 ' prompt: the open dialog, the class chooser, then
                                                 ' the prompt. That prompt gets 501 characters; the
                                                 ' second merge's prompt keeps the name it offers.
                                                 If seen.Count = 3 Then d.Controls.OfType(Of TextBox)().First().Text = New String("X"c, 501)
                                                 d.AcceptButton.PerformClick()
                                             End If
                                         End Sub)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = kms(0))
                frm.btnGhepLop.PerformClick()
                ' Entries after the first two: the name prompt, then the message recorded by its
                ' title alone.
                Assert.Equal({"Xác nhận: Nhập tên lớp ghép", "Thông báo: "}, seen.Skip(2))
                ' The second click repeats the merge, this time with the offered name, which is
                ' accepted.
                frm.btnGhepLop.PerformClick()
            End Using
            Assert.Equal(7, seen.Count)
            ' The offered name joins the two class names with an underscore: GH-A_GH-B.
            Dim idGhep = CInt(Connect.ExecuteScalar("SELECT ID_lop_ghep FROM Plan_LopGhep WHERE Ten_lop_ghep = N'GH-A_GH-B'"))
            ' ID_lops stores the merged class ids as a comma list in the order the classes were
            ' inserted.
            Assert.Equal(lops(0) & "," & lops(1), Connect.ExecuteScalar("SELECT ID_lops FROM Plan_LopGhep WHERE ID_lop_ghep = " & idGhep))
            Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KeHoachMon WHERE ID_lop_ghep = " & idGhep)))
            ' The second plan, which had no weekly rows, now holds the first plan's 6 periods in
            ' week 2.
            Assert.Equal(6, CInt(Connect.ExecuteScalar("SELECT So_tiet FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & kms(1) & " AND ID_kh_tuan = " & plan(2))))
        Finally
            ' The merge detail rows and the merged class go first, before the plans they point at.
            Connect.Execute("DELETE FROM PLAN_LopGhepChiTiet WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM Plan_LopGhep WHERE Ten_lop_ghep = N'GH-A_GH-B'")
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' A merged class of a subject: another class's plan added to it, then taken out again, then the merged class dissolved.
    <Fact>
    Public Sub KeHoachMonChiTiet_AddsAClassToAMergedClass_TakesItOut_AndDissolvesIt()
        Const namHoc As String = "2034-2035"
        NewTermPlan(namHoc)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'GT-M1', N'Môn ghép thêm')")
        Dim lops = {"GT-A", "GT-B", "GT-C"}.Select(Function(t) NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'" & t & "', 34, 0)")).ToArray()
        Dim kms = lops.Select(Function(l) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & l & ", " & idMon & ", 1, N'" & namHoc & "', 30)")).ToArray()
        ' The merged class is built directly in the tables: its row lists two classes and two
        ' plans as comma lists, and the detail rows and ID_lop_ghep below tie both plans to it.
        Dim idGhep = NewId("INSERT INTO Plan_LopGhep (Ten_lop_ghep, ID_lops, ID_kh_mons) VALUES (N'GT-A_GT-B', N'" & lops(0) & "," & lops(1) & "', N'" & kms(0) & "," & kms(1) & "')")
        Connect.Execute("INSERT INTO PLAN_LopGhepChiTiet (ID_lop_ghep, ID_kh_mon) VALUES (" & idGhep & ", " & kms(0) & "), (" & idGhep & ", " & kms(1) & ")")
        Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = " & idGhep & " WHERE ID_kh_mon IN (" & kms(0) & "," & kms(1) & ")")
        ' A single text "class ids|plan ids" lets each step compare both lists at once.
        Dim ghep = "SELECT CONCAT(ID_lops, '|', ID_kh_mons) FROM Plan_LopGhep WHERE ID_lop_ghep = " & idGhep
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             If TypeOf d Is lorlaVia_LuaChonLopMonHanhChinh Then
                                                 CType(d, lorlaVia_LuaChonLopMonHanhChinh).chkAll.Checked = True
                                                 CType(d, lorlaVia_LuaChonLopMonHanhChinh).btnLuu.PerformClick()
                                             ElseIf d.AcceptButton IsNot Nothing Then
                                                 d.AcceptButton.PerformClick()
                                             End If
                                         End Sub)
                Dim view = frm.grvDanhSach
                ' focus finds the row of a plan by its ID_kh_mon and focuses it; Single fails the
                ' test if the plan is not listed exactly once.
                Dim focus = Sub(km As Integer) view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = km)
                focus(kms(0))
                ' Adding from the merged class's focused plan; the chooser ticks all classes, so
                ' GT-C's plan joins.
                frm.btnGhepThemLop.PerformClick()
                ' Both lists now hold all three ids, each appended in insertion order.
                Assert.Equal(String.Join(",", lops) & "|" & String.Join(",", kms), Connect.ExecuteScalar(ghep))
                Assert.Equal(idGhep, CInt(Connect.ExecuteScalar("SELECT ID_lop_ghep FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & kms(2))))
                focus(kms(2))
                ' Taking out the class of the focused plan kms(2) should restore the original
                ' two-member lists.
                frm.btnXoaLopKhoiLopGhep.PerformClick()
                Assert.Equal(lops(0) & "," & lops(1) & "|" & kms(0) & "," & kms(1), Connect.ExecuteScalar(ghep))
                ' The removed plan's ID_lop_ghep goes back to 0. CInt of a NULL scalar would
                ' throw, so a NULL here fails the test as well.
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT ID_lop_ghep FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & kms(2))))
                focus(kms(0))
                ' Dissolving from a remaining member, kms(0), removes the merged class row itself.
                frm.btnXoaGhepLop.PerformClick()
            End Using
            Assert.Equal(7, seen.Count)
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM Plan_LopGhep WHERE ID_lop_ghep = " & idGhep)))
            ' The sum is 0 only when all three plans hold 0. A NULL sum would make CInt throw, so
            ' plans left NULL fail too.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT SUM(ID_lop_ghep) FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon)))
        Finally
            Connect.Execute("DELETE FROM PLAN_LopGhepChiTiet WHERE ID_lop_ghep = " & idGhep)
            Connect.Execute("DELETE FROM Plan_LopGhep WHERE ID_lop_ghep = " & idGhep)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The specialisations' plan takes each class's subjects of the term from its curriculum, then lists them.
    <Fact>
    Public Sub KeHoachMonChuyenNganh_TakesTheTermsSubjectsFromTheCurriculum()
        ' The year is taken from today's date, so the class's Nien_khoa below starts at the year
        ' the screen's year combo is set to.
        Dim nam = Date.Today.Year + 5
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN kế hoạch thử')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_chuyen_nganh) VALUES (" & idCn & ")")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'CN-M1', N'Môn chương trình')")
        ' The curriculum holds the subject twice: term 1 with 30 theory and 15 practice, and term
        ' 2 with 30 theory only.
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, Ly_thuyet, Thuc_hanh, So_hoc_trinh) VALUES (" & idDt & ", " & idMon & ", 1, 30, 15, 3), (" & idDt & ", " & idMon & ", 2, 30, 0, 2)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, ID_chuyen_nganh, Khoa_hoc, Nien_khoa, Ra_truong) VALUES (N'CN-LOP1', " & idDt & ", " & idCn & ", 31, N'" & nam & "-" & (nam + 4) & "', 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmKeHoachMonChuyenNganh(), answer As New Dialogs("Yes")
                frm.Show()
                ' The year combo takes the starting year as a number, not a school-year text.
                frm.cmbNamHoc.SelectedValue = nam
                frm.cmbHocKy.SelectedValue = 1
                ' Load, synchronise, then load again: the second load lists the plan rows the
                ' synchronisation created.
                frm.btnLoad.PerformClick()
                frm.btnDongBo.PerformClick()
                frm.btnLoad.PerformClick()
                Dim view = frm.grvDanhSach
                ' Single with no predicate asserts that exactly one data row is listed, so the
                ' term 2 row was not taken.
                Dim h = Enumerable.Range(0, view.DataRowCount).Single()
                ' Con_lai 45 is the term 1 row's 30 theory plus 15 practice.
                Assert.Equal({"Môn chương trình", "CN-LOP1", "45"}, {view.GetRowCellValue(h, "Ten_mon"), view.GetRowCellValue(h, "Ten_lop"), view.GetRowCellValue(h, "Con_lai")})
                Assert.Equal(2, answer.Seen.Count)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
        End Try
    End Sub

    ' The specialisations' plan: a digit typed over the selected week cells of a subject places that many periods a week
    ' (the last week takes what remains), saved as the subject plan's weekly periods.
    <Fact>
    Public Sub KeHoachMonChuyenNganh_PlacesTypedPeriodsInTheSelectedWeeks_AndSavesThem()
        Dim nam = Date.Today.Year + 4
        Dim namHoc = nam & "-" & (nam + 1)
        Dim plan = NewTermPlan(namHoc)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'CNT-M1', N'Môn xếp tiết')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'CNT-LOP1', 29, 0)")
        ' 4 theory periods and no weekly rows yet.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 4, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmKeHoachMonChuyenNganh(), answer As New Dialogs("OK")
                frm.Show()
                frm.cmbNamHoc.SelectedValue = nam
                frm.cmbHocKy.SelectedValue = 1
                frm.btnLoad.PerformClick()
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_mon")) = "Môn xếp tiết")
                view.ClearSelection()
                ' This screen names its week columns "T_" plus the week id, not "T." as the
                ' subject-plan screen does.
                view.SelectCell(h, view.Columns("T_" & plan(1)))
                view.SelectCell(h, view.Columns("T_" & plan(2)))
                ' A typed '3' is delivered through the protected OnKeyPress, as in the
                ' subject-plan tests.
                GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), {New KeyPressEventArgs("3"c)})
                frm.btnSave.PerformClick()
                Assert.Equal(1, answer.Seen.Count)
            End Using
            ' Worked: 3 periods go into the first week, and the last week takes what remains,
            ' 4-3=1.
            Assert.Equal({plan(1) & ":3", plan(2) & ":1"}, Connect.SelectTable("SELECT ID_kh_tuan, So_tiet_ly_thuyet FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon & " ORDER BY ID_kh_tuan").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The bridging-course plan: the focused plan's periods and class counts typed in, its credits taken from the curriculum.
    <Fact>
    Public Sub KeHoachMonChiTietLienThong_UpdatesAPlansFigures_AndItsCreditsFromTheCurriculum()
        ' A curriculum with no level; its only row gives the subject 3 credits in term 1, the
        ' value the credits button should copy.
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (NULL)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LTC-M1', N'Môn liên thông số')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (" & idDt & ", " & idMon & ", 1, 3)")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ LTC')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN LTC')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa LTC')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, ID_khoa, ID_dt, Khoa_hoc, Ra_truong) VALUES (N'LTC-K1', " & idHe & ", " & idCn & ", " & idKhoa & ", " & idDt & ", 1, 0)")
        ' Term 0 and no Nam_hoc; the plan starts at 30 theory, 10 practice and 1 credit.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Ly_thuyet, Thuc_hanh, So_hoc_trinh) VALUES (" & idLop & ", " & idMon & ", 0, 30, 10, 1)")
        ' A weekly row with week id 0 and its own date span, which lies inside the range loaded
        ' below.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, Tu_ngay, Den_ngay, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (" & idKhMon & ", 0, '2030-03-11', '2030-03-17', 4, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' value is shared by every act call. Each dialog with a TextBox gets the next number,
            ' so the four prompts receive 11, 12, 13 and 14 in click order.
            Dim seen As New List(Of String), value = 10
            Using frm As New lorlaVia_KeHoachMonChiTietLienThong(),
                  answer = OnModal(seen, Sub(d)
                                             If d.Controls.OfType(Of TextBox)().Any() Then
                                                 value += 1
                                                 d.Controls.OfType(Of TextBox)().First().Text = value.ToString
                                             End If
                                             If d.AcceptButton IsNot Nothing Then d.AcceptButton.PerformClick()
                                         End Sub)
                frm.Show()
                ' The class is picked by opening the lookup's popup, selecting its row in the
                ' popup view and closing the popup.
                frm.luLop.ShowPopup()
                Dim classes = frm.luLop.Properties.View
                classes.SelectRow(Enumerable.Range(0, classes.RowCount).Single(Function(i) CStr(classes.GetRowCellValue(i, "Ten_lop")) = "LTC-K1"))
                frm.luLop.ClosePopup()
                frm.dtpTuNgay.Value = New Date(2030, 3, 4)
                frm.dtpDenNgay.Value = New Date(2030, 3, 24)
                frm.btnTai.PerformClick()
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ky_hieu")) = "LTC-M1")
                ' Click order fixes the values: theory 11, practice 12, practice classes 13,
                ' theory classes 14. The credits button then takes its value from the curriculum.
                For Each bar In {frm.btnCapNhatSoTietLyThuyet, frm.btnCapNhatSoTietThucHanh, frm.btnCapNhatSoLopThucHanh, frm.btnCapNhatSoLopLyThuyet, frm.btnCapNhatSoTinChiTheoCTDT}
                    bar.PerformClick()
                Next
            End Using
            Assert.Equal(5, seen.Count)
            ' Ly_thuyet 11, Thuc_hanh 12, So_top 13, So_lop_LT 14, and So_hoc_trinh 3 from the
            ' curriculum in place of the stored 1.
            Assert.Equal("11,12,13,14,3", Connect.ExecuteScalar("SELECT CONCAT(Ly_thuyet, ',', Thuc_hanh, ',', So_top, ',', So_lop_LT, ',', So_hoc_trinh) FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' The year plan: a symbol per class and week, chosen over the selected week cells, saved and printed per class.
    <Fact>
    Public Sub LapKeHoachNam_MarksSelectedWeeksOfAClass_SavesAndPrintsThem()
        Const namHoc As String = "2094-2095"
        Dim plan = NewTermPlan(namHoc)
        ' A symbol made for this test. The Finally deletes it by id after the class rows that use
        ' it.
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'Ø', N'Thực tập thử')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'KHN-LOP1', 94, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmLapKeHoachNamList_New(),
                  answer = OnModal(seen, Sub(d)
                                             ' Two dialogs are answered: the open dialog gets the
                                             ' year's ID_kh, and the add dialog gets the symbol
                                             ' and saves it.
                                             If TypeOf d Is frmKeHoachNamOpen_New Then
                                                 CType(d, frmKeHoachNamOpen_New).luNamHoc.EditValue = plan(0)
                                                 CType(d, frmKeHoachNamOpen_New).cmdOpen.PerformClick()
                                             ElseIf TypeOf d Is frmLapKeHoachNamAdd Then
                                                 CType(d, frmLapKeHoachNamAdd).cmbNghi.SelectedValue = idKyHieu
                                                 CType(d, frmLapKeHoachNamAdd).cmdSave.PerformClick()
                                             End If
                                         End Sub)
                frm.Show()
                frm.btnMoKeHoach.PerformClick()
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "KHN-LOP1")
                view.ClearSelection()
                ' Only week 2's cell of the class is selected, so only that week should get the
                ' symbol.
                view.SelectCell(h, view.Columns("T." & plan(2)))
                frm.cmdKeHoach.PerformClick()
                ' Clicking update after choosing the symbol puts it into the grid, where "Ø" is
                ' checked next.
                frm.btnCapNhat.PerformClick()
                Assert.Equal("Ø", view.GetRowCellValue(h, "T." & plan(2)))
                ' Ticking Chon picks the class the per-class print lists.
                view.SetRowCellValue(h, "Chon", True)
                frm.btnInKeHoachTheoLop.PerformClick()
                Dim texts = PreviewTexts()
                Assert.Contains("KHN-LOP1", texts)
                Assert.Contains("Ø", texts)
            End Using
            Assert.Equal(3, seen.Count)
            ' The mark is stored as a PLAN_KeHoachLop row of that class and week 2's id.
            Assert.Equal(idKyHieu, CInt(Connect.ExecuteScalar("SELECT ID_ky_hieu FROM PLAN_KeHoachLop WHERE ID_lop = " & idLop & " AND ID_kh_tuan = " & plan(2))))
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & idKyHieu)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The year plan's open dialog lists the levels of the classes planned in the year's first term; the level chosen
    ' there limits the classes the year plan shows.
    <Fact>
    Public Sub KeHoachNamOpen_ListsThePlannedClassesLevels_AndOpensThePlanForTheChosenOne()
        Const namHoc As String = "2068-2069"
        Dim plan = NewTermPlan(namHoc)
        Dim hes = {"Hệ mở A", "Hệ mở B"}.Select(Function(t) NewId("INSERT INTO dmHe (Ten_he) VALUES (N'" & t & "')")).ToArray()
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'Ø', N'Học mở')")
        ' Two classes on different levels, named MO-LOP0 and MO-LOP1 by index.
        Dim lops = {0, 1}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'MO-LOP" & i & "', " & hes(i) & ", 68, 0)")).ToArray()
        ' Only the first class has a mark, in week 1 of the term, so only its level counts as
        ' planned.
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & lops(0) & ", " & plan(1) & ", " & idKyHieu & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), levels As New List(Of String)
            Using frm As New frmLapKeHoachNamList_New(),
                  answer = OnModal(seen, Sub(d)
                                             Dim o = TryCast(d, frmKeHoachNamOpen_New)
                                             If o Is Nothing Then Return
                                             o.luNamHoc.EditValue = plan(0)
                                             ' The level list is read after the year is set, from
                                             ' the lookup's DataTable, so it reflects the classes
                                             ' planned in that year.
                                             levels.AddRange(CType(o.luID_he.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Ten_he"))))
                                             o.luID_he.EditValue = hes(0)
                                             o.cmdOpen.PerformClick()
                                         End Sub)
                frm.Show()
                frm.btnMoKeHoach.PerformClick()
                Dim view = frm.grvDanhSach
                ' Only rows starting with "MO-" are compared, since the grid also lists classes
                ' other tests or the database hold.
                Assert.Equal({"MO-LOP0"}, Enumerable.Range(0, view.RowCount).Select(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop"))).Where(Function(t) t.StartsWith("MO-")))
            End Using
            Assert.Equal(1, seen.Count)
            Assert.Equal({"Hệ mở A"}, levels)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & idKyHieu)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he IN (" & String.Join(",", hes) & ")")
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Creating a year plan from the year-plan screen: the year, its weeks from the given Monday and its two terms.
    <Fact>
    Public Sub LapKeHoachNam_CreatesAYearPlanWithItsWeeksAndTerms()
        Const namHoc As String = "2048-2049"
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmLapKeHoachNamList_New(),
                  answer = OnModal(seen, Sub(d)
                                             If Not TypeOf d Is frmLapKeHoachNamCreate Then Return
                                             ' The dialog holds exactly one TextBox and one
                                             ' DateTimePicker, so Single finds them; the date is
                                             ' the Monday the weeks start from.
                                             d.Controls.OfType(Of TextBox)().Single().Text = namHoc
                                             d.Controls.OfType(Of DateTimePicker)().Single().Value = New Date(2048, 9, 7)
                                             Dim nums = d.Controls.OfType(Of NumericUpDown)().ToList()
                                             ' 6 weeks in all and 4 of them in term 1, as the
                                             ' stored terms show below.
                                             nums(0).Value = 6
                                             nums(1).Value = 4
                                             d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Tạo").PerformClick()
                                         End Sub)
                frm.Show()
                frm.btnTaoMoi.PerformClick()
            End Using
            Assert.Equal(2, seen.Count)
            Dim idKh = CInt(Connect.ExecuteScalar("SELECT ID_kh FROM PLAN_KeHoachNam WHERE Nam_hoc = N'" & namHoc & "'"))
            ' The sixth and last week begins 5×7 = 35 days after the Monday given.
            Assert.Equal(New Date(2048, 10, 12), CDate(Connect.ExecuteScalar("SELECT MAX(Tu_ngay) FROM PLAN_KeHoachTuan WHERE ID_kh = " & idKh)))
            ' Term 1 takes weeks 1 to 4 and term 2 the remaining weeks 5 to 6.
            Assert.Equal({"1:1-4", "2:5-6"}, Connect.SelectTable("SELECT Hoc_ky, Tu_tuan, Den_tuan FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & namHoc & "' ORDER BY Hoc_ky").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1) & "-" & r(2)))
        Finally
            ' DeleteTermPlan removes the year, the weeks and the terms the screen created, since
            ' all of them match this namHoc.
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Creating the term's plan from the subject-plan screen: each subject plan of the term still without weeks gets its
    ' periods spread evenly over the chosen weeks.
    <Fact>
    Public Sub KeHoachMonChiTiet_CreatesTheTermPlan_SpreadingEachSubjectsPeriodsOverTheWeeks()
        Const namHoc As String = "2046-2047"
        Dim plan = NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'TM-LOP1', 46, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TM-M1', N'Môn tạo mới')")
        ' 9 theory and 4 practice periods, with no weekly rows yet.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 9, 4)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmKeHoachMonChiTietList_New(),
                  answer = OnModal(seen, Sub(d)
                                             If Not TypeOf d Is frmKeHoachMonChiTietCreate Then Return
                                             Dim c = CType(d, frmKeHoachMonChiTietCreate)
                                             ' Term 1 of namHoc across weeks 1 to 2, the two weeks
                                             ' NewTermPlan made.
                                             c.luHocKy.EditValue = 1
                                             c.luNamHoc.EditValue = namHoc
                                             c.luTuTuan.EditValue = 1
                                             c.luDenTuan.EditValue = 2
                                             c.cmdCreate.PerformClick()
                                         End Sub)
                frm.Show()
                frm.barTaoMoi.PerformClick()
            End Using
            Assert.Equal(2, seen.Count)
            ' Worked: 9 theory over 2 weeks gives 5 then 4, the first week taking the odd period;
            ' 4 practice gives 2 and 2.
            Assert.Equal({"5+2", "4+2"}, Connect.SelectTable("SELECT So_tiet_ly_thuyet, So_tiet_thuc_hanh FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon & " ORDER BY ID_kh_tuan").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "+" & r(1)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Choosing a class's subjects by hand: a curriculum subject ticked and moved to the term's list gets its plan with
    ' the curriculum's periods, and the subject-plan screen lists it.
    <Fact>
    Public Sub KeHoachMonChiTiet_ChoosesAClassesSubjectFromItsCurriculum()
        Const namHoc As String = "2026-2027"
        NewTermPlan(namHoc)
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (NULL)")
        Dim mons = {"CM-A", "CM-B"}.Select(Function(k) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & k & "', N'Môn " & k & "')")).ToArray()
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, Ly_thuyet, So_hoc_trinh) VALUES (" & idDt & ", " & mons(0) & ", 1, 30, 2), (" & idDt & ", " & mons(1) & ", 1, 45, 3)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, Khoa_hoc, Ra_truong) VALUES (N'CM-LOP1', " & idDt & ", 26, 0)")
        ' CM-A is already planned for the class, so only CM-B is left to choose.
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & mons(0) & ", 1, N'" & namHoc & "', 30)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             If Not TypeOf d Is frmKeHoachMonChiTietChonMonLop Then Return
                                             Dim c = CType(d, frmKeHoachMonChiTietChonMonLop)
                                             ' The tick is set on the DataView behind the
                                             ' chooser's grid, in the row of CM-B.
                                             CType(c.grvViewCTDTChiTiet.DataSource, DataView).Cast(Of DataRowView).Single(Function(r) CInt(r("ID_mon")) = mons(1))("Chon") = True
                                             c.btnThem.PerformClick()
                                         End Sub)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "CM-LOP1")
                frm.barChonMon.PerformClick()
                ' Both subjects are listed for the class, sorted so the check does not depend on
                ' the grid's order.
                Assert.Equal({"CM-A", "CM-B"}, Enumerable.Range(0, view.DataRowCount).Where(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "CM-LOP1").Select(Function(i) CStr(view.GetRowCellValue(i, "Ky_hieu"))).OrderBy(Function(k) k))
            End Using
            Assert.Equal(2, seen.Count)
            ' The new plan takes the curriculum's 45 theory periods and 3 credits.
            Assert.Equal("45,3", Connect.ExecuteScalar("SELECT CONCAT(Ly_thuyet, ',', So_hoc_trinh) FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop & " AND ID_mon = " & mons(1)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Choosing subjects automatically for the chosen classes: the class's curriculum subjects of this term (counted from
    ' its intake year) not yet planned are added with the curriculum's periods; then the focused one is deleted.
    <Fact>
    Public Sub KeHoachMonChiTiet_ChoosesTheCurriculumsTermSubjects_AndDeletesOne()
        Const namHoc As String = "2044-2045"
        Dim plan = NewTermPlan(namHoc)
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'H', N'Học tự động')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (NULL)")
        Dim mons = {"TD-A", "TD-B"}.Select(Function(k) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & k & "', N'Môn " & k & "')")).ToArray()
        ' TD-A is a term 3 subject and TD-B a term 4 subject.
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, Ly_thuyet, Thuc_hanh, So_hoc_trinh) VALUES (" & idDt & ", " & mons(0) & ", 3, 30, 15, 3), (" & idDt & ", " & mons(1) & ", 4, 20, 0, 2)")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ chọn tự động')")
        ' Worked: the intake year is the one Nien_khoa starts with. Term 1 of the year after it is
        ' the class's third term, so TD-A matches and TD-B does not.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_dt, Khoa_hoc, Nien_khoa, Ra_truong) VALUES (N'TD-LOP1', " & idHe & ", " & idDt & ", 43, N'2043-2047', 0)")
        ' Gives the class a marked week in the term's week 1.
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & idLop & ", " & plan(1) & ", " & idKyHieu & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             If TypeOf d Is lorlaVia_ChonLops Then
                                                 Dim c = CType(d, lorlaVia_ChonLops)
                                                 c.cmbHe.SelectedValue = idHe
                                                 ' The class is ticked in the chooser's DataTable,
                                                 ' moved across with btnAdd, then saved.
                                                 CType(c.grcDanhSachLop.DataSource, DataTable).Select("ID_lop = " & idLop)(0)("Chon") = True
                                                 c.btnAdd.PerformClick()
                                                 c.btnLuu.PerformClick()
                                             ElseIf d.AcceptButton IsNot Nothing Then
                                                 d.AcceptButton.PerformClick()
                                             End If
                                         End Sub)
                frm.barChonMonTuDong.PerformClick()
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "TD-LOP1")
                ' ?.ToString yields Nothing for an empty cell, so a missing figure fails the
                ' comparison instead of throwing.
                Assert.Equal({"TD-A", "30", "15"}, {view.GetRowCellValue(h, "Ky_hieu"), view.GetRowCellValue(h, "Ly_thuyet")?.ToString, view.GetRowCellValue(h, "Thuc_hanh")?.ToString})
                view.FocusedRowHandle = h
                ' Deleting the focused new plan should leave the class without plans.
                frm.btnMnXoaMon.PerformClick()
            End Using
            Assert.Equal(5, seen.Count)
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & idKyHieu)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The focused plan's periods and class counts typed in, then its credits and periods taken back from the class's
    ' curriculum.
    <Fact>
    Public Sub KeHoachMonChiTiet_UpdatesAPlansFigures_AndTakesThemBackFromTheCurriculum()
        Const namHoc As String = "2042-2043"
        NewTermPlan(namHoc)
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (NULL)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'CS-M1', N'Môn cập nhật số')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, Ly_thuyet, Thuc_hanh, So_hoc_trinh) VALUES (" & idDt & ", " & idMon & ", 1, 30, 15, 3)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, Khoa_hoc, Ra_truong) VALUES (N'CS-LOP1', " & idDt & ", 42, 0)")
        ' The plan starts at 1 theory, 1 practice and 1 credit, so every change below can be seen.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, So_hoc_trinh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 1, 1, 1)")
        Dim figures = "SELECT CONCAT(Ly_thuyet, ',', Thuc_hanh, ',', So_lop_LT, ',', So_top, ',', So_hoc_trinh) FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), value = 10
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             If d.Controls.OfType(Of TextBox)().Any() Then
                                                 value += 1
                                                 d.Controls.OfType(Of TextBox)().First().Text = value.ToString
                                             End If
                                             If d.AcceptButton IsNot Nothing Then d.AcceptButton.PerformClick()
                                         End Sub)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ky_hieu")) = "CS-M1")
                ' Click order: theory 11, practice 12, theory classes 13, practice classes 14.
                ' This order differs from the bridging-course test.
                For Each bar In {frm.btnCapNhapSoLyThuyet, frm.btnCapNhapSoThucHanh, frm.btnCapNhapSoLopLT, frm.btnCapNhapSoLopTH}
                    bar.PerformClick()
                Next
                ' The figures text lists Ly_thuyet, Thuc_hanh, So_lop_LT, So_top and So_hoc_trinh,
                ' the credits still 1.
                Assert.Equal("11,12,13,14,1", Connect.ExecuteScalar(figures))
                ' These three take credits 3, theory 30 and practice 15 from the class's
                ' curriculum.
                For Each bar In {frm.btnCapNhatSoTc, frm.btnCapNhatSoTietLyThuyetTheoCtdt, frm.btnCapNhatSoTietThucHanhTheoCtdt}
                    bar.PerformClick()
                Next
            End Using
            Assert.Equal(12, seen.Count)
            ' The class counts typed earlier, 13 and 14, are untouched by the curriculum buttons.
            Assert.Equal("30,15,13,14,3", Connect.ExecuteScalar(figures))
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The focused class's weekly periods of a subject copied to the other class ticked among those planning it; then the
    ' ticked plans locked and unlocked, as the function's log lists.
    <Fact>
    Public Sub KeHoachMonChiTiet_CopiesASubjectsWeeksToAnotherClass_AndLocksAndUnlocksPlans()
        Const namHoc As String = "2040-2041"
        Dim plan = NewTermPlan(namHoc)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SC-M1', N'Môn sao chép tiến độ')")
        Dim lops = {"SC-LOP1", "SC-LOP2"}.Select(Function(t) NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'" & t & "', 40, 0)")).ToArray()
        Dim kms = lops.Select(Function(l) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & l & ", " & idMon & ", 1, N'" & namHoc & "', 30)")).ToArray()
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & kms(0) & ", " & plan(2) & ", 6)")
        ' tick is used for every class chooser: it sets Chon on each row of the DataView and
        ' saves.
        Dim tick = Sub(d As Form, lop As Integer)
                       Dim p = CType(d, lorlaVia_LuaChonLopMonHanhChinh)
                       For Each r As DataRowView In CType(p.grvDanhSach.DataSource, DataView)
                           ' lop 0 ticks every row; any other value ticks only that class's row.
                           r("Chon") = lop = 0 OrElse CInt(r("ID_lop")) = lop
                       Next
                       p.btnLuu.PerformClick()
                   End Sub
        Try
            Assert.True(Program.SignIn("admin"))
            ' lopChon is captured by the act, so changing it later changes which class the next
            ' chooser ticks.
            Dim seen As New List(Of String), lopChon = lops(1)
            Using frm = OpenTermPlan(namHoc, seen),
                  answer = OnModal(seen, Sub(d)
                                             If TypeOf d Is lorlaVia_LuaChonLopMonHanhChinh Then
                                                 tick(d, lopChon)
                                             ElseIf d.AcceptButton IsNot Nothing Then
                                                 d.AcceptButton.PerformClick()
                                             End If
                                         End Sub)
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = kms(0))
                frm.btnSaoChepKeHoachMon.PerformClick()
                ' The ticked class's plan gets the 6 periods of week 2.
                Assert.Equal(6, CInt(Connect.ExecuteScalar("SELECT So_tiet FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & kms(1) & " AND ID_kh_tuan = " & plan(2))))
                ' Set to 0 before locking, so both plans are ticked for lock and unlock.
                lopChon = 0
                ' Each pair is a button and the number of locked plans expected after it: 2 after
                ' locking, 0 after unlocking.
                For Each x In {Tuple.Create(frm.btnKhoa, 2), Tuple.Create(frm.btnMoKhoa, 0)}
                    x.Item1.PerformClick()
                    ' Lock is cast to INT before SUM, and the sum counts the plans of this subject
                    ' that are locked.
                    Assert.Equal(x.Item2, CInt(Connect.ExecuteScalar("SELECT SUM(CAST(Lock AS INT)) FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon)))
                Next
                frm.barLog.PerformClick()
                ' The log screen is not modal, so it is found in OpenForms after barLog and
                ' disposed here.
                Using log = Application.OpenForms.OfType(Of lorlaVia_TraLog)().Single()
                    Assert.Contains("admin mở khóa lớp SC-LOP2 môn Môn sao chép tiến độ", Enumerable.Range(0, log.grvDanhSach.RowCount).Select(Function(h) CStr(log.grvDanhSach.GetRowCellValue(h, "Noi_dung"))))
                End Using
            End Using
            Assert.Equal(12, seen.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            ' Log rows are found by the subject name they mention, because their ids are never
            ' collected.
            Connect.Execute("DELETE FROM SYS_SuKienNguoiDung WHERE Noi_dung LIKE N'%Môn sao chép tiến độ%'")
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' Copying last year's plans to this year: a class of the previous intake is matched with the class of the same rank
    ' in the next one on their common curriculum subject, and its term plan with its weekly periods is copied over.
    <Fact>
    Public Sub SaoChepNamCuSangNamMoi_MatchesThePreviousIntakesClasses_AndCopiesTheirPlans()
        ' Four years back from today; the two school years below are consecutive.
        Dim y = Date.Today.Year - 4
        Dim nams = {y & "-" & (y + 1), (y + 1) & "-" & (y + 2)}
        Dim plans = nams.Select(Function(n) NewTermPlan(n)).ToArray()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ sao chép năm')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN sao chép năm')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (" & idHe & ")")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SN-M1', N'Môn sao chép năm')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (" & idDt & ", " & idMon & ", 1, 3)")
        ' Classes of consecutive intakes, Khoa_hoc 70 and 71, whose Nien_khoa start at y and y+1,
        ' on the same curriculum.
        Dim lops = {0, 1}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, ID_dt, Khoa_hoc, Nien_khoa, Ra_truong) VALUES (N'SN-LOP" & i & "', " & idHe & ", " & idCn & ", " & idDt & ", " & (70 + i) & ", N'" & (y + i) & "-" & (y + i + 4) & "', 0)")).ToArray()
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, So_hoc_trinh) VALUES (" & lops(0) & ", " & idMon & ", 1, N'" & nams(0) & "', 30, 3)")
        ' The older class's plan holds 6 theory periods in week 2 of the older year.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet) VALUES (" & idKhMon & ", " & plans(0)(2) & ", 6, 6)")
        Try
            Assert.True(Program.SignIn("admin"))
            mdlCommon.getGlobalHocKy = -1 ' no term kept from another screen
            Using frm As New frmSaoChepAllNamCuSangNamMoi()
                frm.Show()
                frm.cmbHoc_ky_from.SelectedValue = 1
                frm.cmbHoc_ky_to.SelectedValue = 1
                ' The year combos take the starting year as a number.
                frm.cmbNam_hoc_from.SelectedValue = y
                frm.cmbNam_hoc_to.SelectedValue = y + 1
                frm.btnKhopDanhSach.PerformClick()
                Dim view = frm.grvDanhSach
                ' One matched pair is expected: the older class to the newer one, for the shared
                ' subject.
                Assert.Equal({"SN-LOP0>SN-LOP1:Môn sao chép năm"}, Enumerable.Range(0, view.RowCount).Select(Function(i) view.GetRowCellValue(i, "Ten_lop_from") & ">" & view.GetRowCellValue(i, "Ten_lop_to") & ":" & view.GetRowCellValue(i, "Ten_mon_to")))
                frm.ckAll.Checked = True
                frm.btnImportKeHoachMon.PerformClick()
            End Using
            Dim copied = Connect.SelectTable("SELECT km.Ly_thuyet, c.So_tiet_ly_thuyet, c.ID_kh_tuan FROM PLAN_KeHoachMon km JOIN PLAN_KehoachMonChiTiet c ON c.ID_kh_mon = km.ID_kh_mon WHERE km.ID_lop = " & lops(1) & " AND km.Nam_hoc = N'" & nams(1) & "'").Rows(0)
            ' The copy holds 30 theory periods and the 6 periods under the new year's week 2 id,
            ' plans(1)(2).
            Assert.Equal({"30", "6", CStr(plans(1)(2))}, copied.ItemArray.Select(Function(v) CStr(v)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            For Each n In nams
                DeleteTermPlan(n)
            Next
            ' The temp*.xls files found in the startup folder are removed once the test ends.
            For Each f In IO.Directory.GetFiles(Application.StartupPath, "temp*.xls")
                IO.File.Delete(f)
            Next
        End Try
    End Sub

    ' The year plan's symbol catalogue: a symbol added in its grid is saved and shown in the plan's legend.
    <Fact>
    Public Sub LapKeHoachNam_AddsASymbolToTheCatalogue_ShownInTheLegend()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmLapKeHoachNamList_New(),
                  answer = OnModal(seen, Sub(d)
                                             If TypeOf d Is lorlaVia_DMKeHoach_KyHieu Then
                                                 ' The catalogue dialog's single DataGridView is
                                                 ' bound to a DataTable, and the new row is added to
                                                 ' that table.
                                                 Dim dt = CType(d.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
                                                 ' Values are given in the table's column order. The
                                                 ' first and fourth are left as DBNull, and the
                                                 ' colours are stored as ARGB integers.
                                                 dt.Rows.Add(DBNull.Value, "Ж", "Ký hiệu danh mục thử", DBNull.Value, Color.Gold.ToArgb(), Color.Black.ToArgb())
                                                 ' The save button is found by its text "Lưu" among
                                                 ' the buttons of the dialog's single
                                                 ' FlowLayoutPanel.
                                                 d.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)().First(Function(b) b.Text = "Lưu").PerformClick()
                                             End If
                                         End Sub)
                frm.Show()
                frm.btnQuanLyKyHieu.PerformClick()
                ' The legend grid's DataTable is searched in every column for the new symbol's
                ' name.
                Dim legend = CType(frm.grcKyHieu.DataSource, DataTable)
                Assert.Contains(legend.Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray), Function(v) Convert.ToString(v) = "Ký hiệu danh mục thử")
            End Using
            Assert.Equal(2, seen.Count)
            ' The background colour is stored as Gold's ARGB value.
            Assert.Equal(Color.Gold.ToArgb(), CInt(Connect.ExecuteScalar("SELECT bgColor FROM dmKeHoachKyHieu WHERE Ky_hieu = N'Ж'")))
        Finally
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE Ky_hieu = N'Ж'")
        End Try
    End Sub

    ' Copying a class's year plan to the ticked classes of its level, intake and specialisation.
    <Fact>
    Public Sub KeHoachNam_SaoChepTheoLop_CopiesAClassesWeeksToTheTickedClasses()
        Const namHoc As String = "2088-2089"
        Dim plan = NewTermPlan(namHoc)
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ sao chép')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN sao chép')")
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'T', N'Thi thử')")
        ' Both classes share level, intake 88 and specialisation; only SC-A has a mark.
        Dim lops = {"SC-A", "SC-B"}.Select(Function(t) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, Ra_truong) VALUES (N'" & t & "', " & idHe & ", 88, " & idCn & ", 0)")).ToArray()
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & lops(0) & ", " & plan(1) & ", " & idKyHieu & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmKeHoachNam_SaoChepTheoLop(),
                  answer = OnModal(seen, Sub(d)
                                             ' The copy form is itself the modal form here,
                                             ' because it is shown with ShowDialog.
                                             If d Is frm Then
                                                 frm.chkAll1.Checked = True
                                                 frm.cmdCopy.PerformClick()
                                             End If
                                         End Sub)
                ' The form's own ShowDialog overload is given the source class and the school
                ' year.
                frm.ShowDialog(lops(0), namHoc)
            End Using
            Assert.Equal(2, seen.Count)
            ' SC-B now has the same symbol in week 1.
            Assert.Equal(idKyHieu, CInt(Connect.ExecuteScalar("SELECT ID_ky_hieu FROM PLAN_KeHoachLop WHERE ID_lop = " & lops(1) & " AND ID_kh_tuan = " & plan(1))))
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & idKyHieu)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The teaching notice of a term: the plans that have a lecturer, their theory periods converted by the class-size
    ' coefficient of the year, printed for the departments.
    <Fact>
    Public Sub GiayBaoGiangDay_PrintsTheTermsLecturedPlansWithConvertedPeriods()
        Const namHoc As String = "2084-2085"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, So_sv, Ra_truong) VALUES (N'GB-LOP1', 84, 60, 0)")
        ' Class-size coefficients: 1 for 1 to 50 students, 1.5 for 51 to 100.
        Connect.Execute("INSERT INTO TGQuyDoiHeSo (Nam_hoc, Tu_sinh_vien, Den_sinh_vien, He_so) VALUES (N'" & namHoc & "', 1, 50, 1), (N'" & namHoc & "', 51, 100, 1.5)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'GB-M1', N'Môn giấy báo')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'GB-CB1', N'GB-CB1', N'Giảng viên giấy báo', 1)")
        ' Two plans of the class: 30 theory with a lecturer, and 15 theory without one.
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, N'GB-CB1'), (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 15, NULL)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As New List(Of String)
            Using frm As New frmGiayBaoGiangDay(),
                  answer = OnModal(seen, Sub(d) If TypeOf d Is DevExpress.XtraReports.UI.ReportPreviewForm Then texts.AddRange(PreviewTexts(d)))
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = idKh
                frm.cmbHoc_ky.SelectedIndex = 0
                ' Only the lectured plan is listed.
                Assert.Equal(1, CType(frm.fg.DataSource, DataView).Count)
                frm.cmdPrint.PerformClick()
            End Using
            Assert.Equal(1, seen.Count)
            Assert.Contains("Môn giấy báo", texts)
            Assert.Contains("GB-LOP1", texts)
            ' Worked: 60 students fall in 51 to 100, so 30×1.5 = 45, accepted with or without two
            ' decimals.
            Assert.Contains(texts, Function(x) x = "45" OrElse x = "45.00")
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'GB-CB1'")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM TGQuyDoiHeSo WHERE Nam_hoc = N'" & namHoc & "'")
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' The notice printed for the department chosen in the filter lists only its plans, also after the term is chosen again.
    <Fact>
    Public Sub GiayBaoGiangDay_PrintsOnlyTheChosenDepartmentsPlans()
        Const namHoc As String = "2085-2086"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, So_sv, Ra_truong) VALUES (N'GD-LOP1', 85, 30, 0)")
        Dim bms = {"GD-BM1", "GD-BM2"}.Select(Function(b) NewId("INSERT INTO dmBoMon (Bo_mon, Ma_bo_mon) VALUES (N'" & b & "', N'" & b & "')")).ToArray()
        Dim mons = {0, 1}.Select(Function(i) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'GD-M" & i & "', N'Môn bộ môn " & i & "', " & bms(i) & ")")).ToArray()
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'GD-CB1', N'GD-CB1', N'Giảng viên bộ môn', 1)")
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, ID_cb) VALUES (" & idLop & ", " & mons(0) & ", 1, N'" & namHoc & "', 30, N'GD-CB1'), (" & idLop & ", " & mons(1) & ", 1, N'" & namHoc & "', 30, N'GD-CB1')")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As New List(Of String)
            Using frm As New frmGiayBaoGiangDay(),
                  answer = OnModal(seen, Sub(d) If TypeOf d Is DevExpress.XtraReports.UI.ReportPreviewForm Then texts.AddRange(PreviewTexts(d)))
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = idKh
                ' The term is set, then the department, then the term again, so the department
                ' filter must survive a term change.
                frm.cmbHoc_ky.SelectedIndex = 1
                frm.cmbID_bm.SelectedValue = bms(0)
                frm.cmbHoc_ky.SelectedIndex = 0
                ' Only the plan of GD-BM1's subject remains.
                Assert.Equal(1, CType(frm.fg.DataSource, DataView).Count)
                frm.cmdPrint.PerformClick()
            End Using
            Assert.Contains("Môn bộ môn 0", texts)
            Assert.DoesNotContain("Môn bộ môn 1", texts)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'GD-CB1'")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm IN (" & String.Join(",", bms) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' The year's teaching plan printed from the subject-plan screen for the chosen classes: their curriculum subjects of
    ' the year with periods and lecturer.
    <Fact>
    Public Sub KeHoachMonChiTiet_PrintsTheYearsTeachingPlanOfTheChosenClasses()
        Const namHoc As String = "2078-2079"
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ in kế hoạch')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN in kế hoạch')")
        Dim idCs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'IN-CS', N'Cơ sở in')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (" & idHe & ")")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'IN-M1', N'Môn in kế hoạch')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu) VALUES (" & idDt & ", " & idMon & ", 1)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, ID_co_so_dt, ID_dt, Khoa_hoc, Ra_truong) VALUES (N'IN-LOP1', " & idHe & ", " & idCn & ", " & idCs & ", " & idDt & ", 78, 0)")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'IN-CB1', N'IN-CB1', N'Nguyễn Văn In', 1)")
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, So_hoc_trinh, ID_cb) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 15, 3, N'IN-CB1')")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), texts As List(Of String)
            Using answer = OnModal(seen, Sub(d)
                                             If TypeOf d Is lorlaVia_LuaChonLopHanhChinh Then
                                                 CType(d, lorlaVia_LuaChonLopHanhChinh).chkAll.Checked = True
                                                 CType(d, lorlaVia_LuaChonLopHanhChinh).btnLuu.PerformClick()
                                             ElseIf d.Text = "Nhập" Then
                                                 ' seen.Last() is this prompt's own entry, added just
                                                 ' before the act; only the prompt whose labels
                                                 ' mention "năm học" gets namHoc.
                                                 If seen.Last().Contains("năm học") Then d.Controls.OfType(Of TextBox)().First().Text = namHoc
                                                 d.AcceptButton.PerformClick()
                                             End If
                                         End Sub), frm As New frmKeHoachMonChiTietList_New()
                frm.Show()
                frm.barKeHoachGiangDayNamHoc.PerformClick()
                texts = PreviewTexts()
            End Using
            Assert.Equal(4, seen.Count)
            Assert.Contains("Môn in kế hoạch", texts)
            ' The lecturer appears as the code "IN-CB1", then " - ", then part of the name.
            Assert.Contains(texts, Function(t) t.Contains("IN-CB1 - In"))
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'IN-CB1'")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' A merged class saved from its dialog: lecturer, room and weeks kept, and its classes' plans marked as merged.
    <Fact>
    Public Sub LopGhep_SavesAMergedClassWithItsPlans()
        Const namHoc As String = "2076-2077"
        Dim plan = NewTermPlan(namHoc)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LG-M1', N'Môn lớp ghép')")
        Dim lops = {"LG-A", "LG-B"}.Select(Function(t) NewId("INSERT INTO STU_Lop (Ten_lop, So_sv, Ra_truong) VALUES (N'" & t & "', 20, 0)")).ToArray()
        Dim kms = lops.Select(Function(l) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & l & ", " & idMon & ", 1, N'" & namHoc & "', 30)")).ToArray()
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'LG-P1', 60)")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'LG-CB1', N'LG-CB1', N'Giảng viên lớp ghép', 1)")
        ' The merged class is built in code and passed to the dialog, 20 students from each class.
        Dim ghep As New ESS.Objects.LopGhep With {.Ten_lop_ghep = "LG-A_LG-B", .Ten_mon = "Môn lớp ghép", .So_tiet = 30, .So_sv = 40}
        For i As Integer = 0 To 1
            ' "AB"(i) picks the character A or B, naming LG-A and LG-B.
            ghep.LopGhepChiTiet.Add(New ESS.Objects.LopGhepChiTiet With {.ID_kh_mon = kms(i), .ID_lop = lops(i), .So_sv = 20, .Ten_lop = "LG-" & "AB"(i)})
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmLopGhep(),
                  answer = OnModal(seen, Sub(d)
                                             If d IsNot frm Then Return
                                             frm.txtSo_lop_HocPhan.Text = "1"
                                             frm.txtSo_tiet_tuan.Text = "15"
                                             frm.cmbID_cb.SelectedValue = "LG-CB1"
                                             frm.cmbID_phong.SelectedValue = idPhong
                                             frm.cmbTu_tuan.SelectedValue = plan(1)
                                             frm.cmbDen_tuan.SelectedValue = plan(2)
                                             frm.cmdSave.PerformClick()
                                         End Sub)
                ' The dialog's own overload is given the year's ID_kh, term 1, the school year and
                ' the merged class.
                frm.ShowDialog(plan(0), 1, namHoc, ghep, True)
                Assert.True(frm.Save)
            End Using
            Assert.Equal(2, seen.Count)
            Dim row = Connect.SelectTable("SELECT ID_lop_ghep, ID_cb, ID_phong, Tu_tuan, Den_tuan FROM PLAN_LopGhep WHERE Ten_lop_ghep = N'LG-A_LG-B'").Rows(0)
            ' The stored room and weeks are compared as text with the ids set in the dialog.
            Assert.Equal({"LG-CB1", CStr(idPhong), CStr(plan(1)), CStr(plan(2))}, {CStr(row("ID_cb")), CStr(row("ID_phong")), CStr(row("Tu_tuan")), CStr(row("Den_tuan"))})
            Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KeHoachMon WHERE ID_lop_ghep = " & CInt(row("ID_lop_ghep")))))
        Finally
            Connect.Execute("DELETE FROM PLAN_LopGhepChiTiet WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM PLAN_LopGhep WHERE Ten_lop_ghep = N'LG-A_LG-B'")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'LG-CB1'")
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The report layout options: the dialog's choices become the settings the print routine applies to the table rows.
    <Fact>
    Public Sub OptionSettingReport_KeepsTheChosenRowHeights()
        Try
            Dim seen As New List(Of String)
            Using frm As New frmOptionSettingReport(),
                  answer = OnModal(seen, Sub(d)
                                             ' Reset runs first, so every setting not set here
                                             ' returns to its default, e.g. ActiveHeader False.
                                             frm.btnReset.PerformClick()
                                             frm.tgActiveDetail.EditValue = True
                                             frm.nrHighDetail.Value = 40
                                             frm.btnDuyet.PerformClick()
                                         End Sub)
                ' No sign-in is needed; the dialog writes only to mdlCommon.gOptionSettingReport.
                frm.ShowDialog()
            End Using
            Assert.True(mdlCommon.gOptionSettingReport.ActiveDetail)
            Assert.False(mdlCommon.gOptionSettingReport.ActiveHeader)
            Assert.Equal(40, mdlCommon.gOptionSettingReport.HighDetail)
        Finally
            ' A fresh OptionSettingReport replaces the global one, so later tests do not print
            ' with these settings.
            mdlCommon.gOptionSettingReport = New OptionSettingReport()
        End Try
    End Sub

    ' The clinical placement plan of a term: each department's group shows the classes placed in its weeks.
    <Fact>
    Public Sub LapKeHoachThucTapLamSang_ShowsTheClassesPlacedInTheWeeks()
        Const namHoc As String = "2072-2073"
        Dim plan = NewTermPlan(namHoc)
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn lâm sàng')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Ra_truong) VALUES (N'LS-LOP1', 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'LS-M1', N'Môn lâm sàng', " & idBm & ")")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Thuc_tap) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 1)")
        ' Tu_tuan and Den_tuan are week numbers here, so 2 to 2 is week 2 only.
        Connect.Execute("INSERT INTO PLAN_KeHoachLamSang (ID_kh_mon, ID_bm, Nhom, Tu_tuan, Den_tuan, Ca_hoc) VALUES (" & idKhMon & ", " & idBm & ", 1, 2, 2, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = OnModal(seen, Sub(d)
                                             If Not TypeOf d Is frmLapKeHoachThucTapLamSangOpen Then Return
                                             ' The open dialog's first ComboBox takes the same
                                             ' term;year value as the subject plan's.
                                             d.Controls.OfType(Of ComboBox)().First().SelectedValue = "1;" & namHoc
                                             d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Mở").PerformClick()
                                         End Sub), frm As New frmLapKeHoachThucTapLamSangList()
                frm.Show()
                frm.cmdOpen.PerformClick()
                Dim fg = frm.fg
                ' Fixed header rows are skipped, and the department's row is the one listed.
                Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Bo_mon")) = "Bộ môn lâm sàng")
                Assert.Equal("", Convert.ToString(fg(r, "T." & plan(1))))
                ' The class is shown only in week 2's column.
                Assert.Equal("LS-LOP1", Convert.ToString(fg(r, "T." & plan(2))))
            End Using
            Assert.Equal(1, seen.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachLamSang WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' The bridging-course plan's class-count prompts offer the plan's stored class counts: accepted as offered, they stay.
    <Fact>
    Public Sub KeHoachMonChiTietLienThong_ClassCountPrompts_OfferTheStoredCounts()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LTP-M1', N'Môn liên thông lớp')")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ LTP')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN LTP')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa LTP')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, ID_khoa, Khoa_hoc, Ra_truong) VALUES (N'LTP-K1', " & idHe & ", " & idCn & ", " & idKhoa & ", 1, 0)")
        ' Stored class counts: 2 practice classes and 1 theory class.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Ly_thuyet, Thuc_hanh, So_top, So_lop_LT) VALUES (" & idLop & ", " & idMon & ", 0, 30, 10, 2, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New lorlaVia_KeHoachMonChiTietLienThong(),
                  answer = OnModal(seen, Sub(d) If d.AcceptButton IsNot Nothing Then d.AcceptButton.PerformClick())
                frm.Show()
                frm.luLop.ShowPopup()
                Dim classes = frm.luLop.Properties.View
                classes.SelectRow(Enumerable.Range(0, classes.RowCount).Single(Function(i) CStr(classes.GetRowCellValue(i, "Ten_lop")) = "LTP-K1"))
                frm.luLop.ClosePopup()
                frm.dtpTuNgay.Value = New Date(2030, 3, 4)
                frm.dtpDenNgay.Value = New Date(2030, 3, 24)
                frm.btnTai.PerformClick()
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ky_hieu")) = "LTP-M1")
                frm.btnCapNhatSoLopThucHanh.PerformClick()
                frm.btnCapNhatSoLopLyThuyet.PerformClick()
            End Using
            Assert.Equal(2, seen.Count)
            ' Accepting the offered values leaves 2 and 1 unchanged.
            Assert.Equal("2,1", Connect.ExecuteScalar("SELECT CONCAT(So_top, ',', So_lop_LT) FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon))
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub
End Class
