' Drives catalogue and registration-period screens against the database: each test seeds its own
' rows, signs in as admin, works the form through its grid buttons and dialogs, checks the tables,
' and deletes what it made in Finally. Item dialogs are modal and block the test thread. Through
' therefore polls open modal forms from a UI-thread timer, fills the first dialog of the expected
' type, and records or answers every other one. PressCell clicks the button inside the focused
' grid cell, and RowOf finds the handle to focus first. Steps within a test build on each other: a
' row added by one press is found, edited, then deleted.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Catalogue screens: a grid whose row buttons open an item dialog that saves through a procedure.
<Collection("Program")>
Public Class CatalogueScreenTests
    ''' <summary>Runs press; the first dialog of type T that opens is filled by fill and closed, other dialogs are
    ''' recorded in the list returned and answered through the button named answer (or closed).</summary>
    Friend Shared Function Through(Of T As Form)(press As Action, fill As Action(Of T), Optional answer As String = "") As List(Of String)
        ' seen collects the caption and label texts of every modal form that is not a T. filled
        ' lets only the first T be filled, so a later tick that still sees the same dialog before
        ' it closes does not fill it again.
        Dim seen As New List(Of String), filled As Boolean
        ' A Windows Forms timer fires on the UI thread and keeps firing while press sits inside a
        ' dialog's ShowDialog loop, which is how the test reaches a dialog it cannot return from.
        ' The forms are polled every 50 ms, and End Using stops the timer once press has returned.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       ' ToList takes a snapshot, because clicking or closing a
                                       ' form inside the loop changes Application.OpenForms. Only
                                       ' modal forms are handled, so the modeless screen under
                                       ' test is never closed.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           If TypeOf f Is T Then
                                               ' A T seen after the first one is neither filled nor
                                               ' closed.
                                               If filled Then Continue For
                                               filled = True
                                               ' BeginInvoke runs fill after this tick handler has
                                               ' returned, so the dialog's save, and any message
                                               ' box that the save opens, runs outside the timer
                                               ' callback. Any such message box is then handled by
                                               ' a later tick of the same timer.
                                               f.BeginInvoke(Sub()
                                                                 fill(DirectCast(f, T))
                                                                 ' The dialog is closed here only if fill's save did
                                                                 ' not already dispose it. Closing it ends its
                                                                 ' ShowDialog, so press can return.
                                                                 If Not f.IsDisposed Then f.Close()
                                                             End Sub)
                                           Else
                                               ' The record has the form "caption: label texts",
                                               ' which the tests search for result messages such as
                                               ' "Thành công".
                                               seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                               ' The mnemonic ampersand is stripped before
                                               ' comparing, so "&Yes" matches "Yes". With the
                                               ' default empty answer, no captioned button matches
                                               ' and the form is simply closed.
                                               Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = answer)
                                               If b IsNot Nothing Then b.PerformClick() Else f.Close()
                                           End If
                                       Next
                                   End Sub
            ' The timer must start before press, because press does not return until the modal
            ' dialog it opens has closed.
            timer.Start()
            press()
        End Using
        Return seen
    End Function

    ''' <summary>Presses the button of the focused row's cell in the column.</summary>
    Friend Shared Sub PressCell(view As DevExpress.XtraGrid.Views.Grid.GridView, column As DevExpress.XtraGrid.Columns.GridColumn)
        ' Works on whichever row is focused, so callers set FocusedRowHandle first. Focusing the
        ' column and calling ShowEditor opens that cell's in-place editor.
        view.FocusedColumn = column
        view.ShowEditor()
        ' The first Button child of the active editor is clicked. First throws, failing the test,
        ' if the editor has no such child.
        view.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
    End Sub

    ''' <summary>
    ''' Scans handles 0 to RowCount - 1 and returns the first row whose cell in field equals value,
    ''' throwing if none does.
    ''' </summary>
    Private Shared Function RowOf(view As DevExpress.XtraGrid.Views.Grid.GridView, field As String, value As Object) As Integer
        ' The comparison uses Object.Equals on the boxed values, so the types must match: an
        ' Integer 91 does not equal a Short 91 from the grid.
        Return Enumerable.Range(0, view.RowCount).First(Function(h) Equals(view.GetRowCellValue(h, field), value))
    End Function

    <Fact>
    Public Sub DanhMucGioHoc_AddsEditsAndDeletesAPeriod()
        ' A shift numbered 91 and one period in it give the grid a row whose button columns can be
        ' pressed. Finally deletes every period of shift 91, so rows the screen added are removed
        ' too.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (91, N'Ca thử')")
        Connect.Execute("INSERT INTO dmGioHoc (Tiet, Ca, Gio_bat_dau) VALUES (90, 91, N'6 giờ 00')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioHoc()
                frm.Show()
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = RowOf(view, "Tiet", 91)
                ' The three button columns are pressed in the order add (GridColumn6), edit
                ' (GridColumn7), delete (GridColumn8). Each press acts on the row focused just
                ' before it.
                Dim seen = Through(Of lorlaVia_DanhMucGioHoc_Item)(Sub() PressCell(view, frm.GridColumn6),
                    Sub(d)
                        d.nrTiet.Value = 93
                        d.luCa.EditValue = 91
                        ' Times are built on today's date because only the time of day is entered.
                        ' The start 7:05 is expected back as "7 giờ 05", and the end 7:50 as the
                        ' code "075000".
                        d.dtpTuGio.Value = Date.Today.AddHours(7).AddMinutes(5)
                        d.dtpDenGio.Value = Date.Today.AddHours(7).AddMinutes(50)
                        d.btnLuu.PerformClick()
                    End Sub)
                ' The save's success message is not the item dialog, so Through records it in seen
                ' instead of filling it.
                Assert.Contains(seen, Function(s) s.Contains("Thành công"))
                Dim saved = Connect.SelectTable("SELECT Gio_bat_dau, Gio_ket_thuc_code, TimeStart FROM dmGioHoc WHERE Tiet = 92 AND Ca = 91")
                Assert.Equal("7 giờ 05", saved.Rows(0)("Gio_bat_dau"))
                Assert.Equal("075000", saved.Rows(0)("Gio_ket_thuc_code"))
                ' Focus is set again through RowOf because the grid is read back after the save,
                ' and handles from before may no longer point to the same row.
                view.FocusedRowHandle = RowOf(view, "Tiet", 93)
                Through(Of lorlaVia_DanhMucGioHoc_Item)(Sub() PressCell(view, frm.GridColumn7), Sub(d)
                                                                                                   ' The edit dialog must open on the focused row's
                                                                                                   ' values, so it is expected to show 93 before being
                                                                                                   ' changed to 95.
                                                                                                   Assert.Equal(93D, d.nrTiet.Value)
                                                                                                   d.nrTiet.Value = 95
                                                                                                   d.btnLuu.PerformClick()
                                                                                               End Sub)
                view.FocusedRowHandle = RowOf(view, "Tiet", 95)
                ' The Dialogs helper is given "Yes" and kept in scope for the delete press, so the
                ' confirmation the delete raises is accepted.
                Using answer As New Dialogs("Yes")
                    PressCell(view, frm.GridColumn8)
                End Using
                ' The grid itself is checked, so this also requires the screen to reload its list
                ' after deleting.
                Assert.DoesNotContain(Enumerable.Range(0, view.RowCount), Function(h) Equals(view.GetRowCellValue(h, "Tiet"), 95))
            End Using
            Assert.Equal(0, Connect.SelectTable("SELECT ID FROM dmGioHoc WHERE Tiet IN (92, 94)").Rows.Count)
        Finally
            ' Periods are deleted before the shift they point to.
            Connect.Execute("DELETE FROM dmGioHoc WHERE Ca = 91")
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca = 91")
        End Try
    End Sub

    <Fact>
    Public Sub DanhSachDotDangKy_AddsEditsAndDeletesARegistrationPeriod()
        ' A year four ahead is used because it is unlikely to hold real periods. The list then
        ' starts empty, and cleanup by its school-year text touches only rows this test made.
        Dim year As Integer = Date.Today.Year + 4
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhSachDotDangKy()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = year
                ' the list is read when the term changes
                frm.cmbHoc_ky.SelectedValue = 1
                ' Choosing term 1 first makes term 2 a real change, even if 2 was already
                ' selected, so the list is read.
                frm.cmbHoc_ky.SelectedValue = 2
                Dim view = frm.grvDanhSach
                ' Row 0 with Ky_dang_ky 0 means no saved period exists for this term yet. That
                ' row's add button is still pressed next.
                Assert.Equal(0, CInt(view.GetRowCellValue(0, "Ky_dang_ky")))
                view.FocusedRowHandle = 0
                ' GridColumn13 opens the period dialog, which the fill gives term 2, this year,
                ' round 3, two December dates and a description before saving.
                Dim seen = Through(Of lorlaVia_DotDangKyNew)(Sub() PressCell(view, frm.GridColumn13),
                    Sub(d)
                        d.luHocKy.EditValue = 2
                        d.luNamHoc.EditValue = year
                        d.luDot.EditValue = 3
                        d.dtpTuNgay.Value = New Date(year, 12, 1)
                        d.dtpDenNgay.Value = New Date(year, 12, 20)
                        d.txtMo_ta_chi_tiet.Text = "Đợt thử"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Contains(seen, Function(s) s.Contains("Thành công"))
                ' Nam_hoc is the text "year-year+1", for example 2030 gives "2030-2031". The new
                ' period's key is found by term, round and that text.
                Dim ky = CInt(Connect.ExecuteScalar("SELECT Ky_dang_ky FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky = 2 AND Dot = 3 AND Nam_hoc = N'" & year & "-" & (year + 1) & "'"))
                ' The row is found by its new key rather than by position, since the saved
                ' period's place in the reloaded list is not fixed.
                view.FocusedRowHandle = RowOf(view, "Ky_dang_ky", ky)
                Assert.Equal("Đợt thử", view.GetFocusedDataRow()("Mo_ta_chi_tiet"))
                ' GridColumn14 reopens the same dialog on the focused period. Only the description
                ' is changed, and the database must then hold it.
                Through(Of lorlaVia_DotDangKyNew)(Sub() PressCell(view, frm.GridColumn14), Sub(d)
                                                                                              d.txtMo_ta_chi_tiet.Text = "Đợt sửa"
                                                                                              d.btnLuu.PerformClick()
                                                                                          End Sub)
                Assert.Equal("Đợt sửa", Connect.ExecuteScalar("SELECT Mo_ta_chi_tiet FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky))
                ' Focus is set again because the edit reloads the list before the delete column
                ' (GridColumn15) is pressed.
                view.FocusedRowHandle = RowOf(view, "Ky_dang_ky", ky)
                Using answer As New Dialogs("Yes")
                    PressCell(view, frm.GridColumn15)
                End Using
                ' After the delete the term has no period again, so row 0 is back to Ky_dang_ky 0.
                Assert.Equal(0, CInt(view.GetRowCellValue(0, "Ky_dang_ky")))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Nam_hoc = N'" & year & "-" & (year + 1) & "'")
        End Try
    End Sub

    <Fact>
    Public Sub ChuongTrinhDaoTaoFieldName_SavesTheUsersCaptionsAndSwitches()
        Assert.True(Program.SignIn("admin"))
        ' Captions are stored per user, so the test's row carries the signed-in user's ID to
        ' appear in that user's list.
        Dim user As String = CStr(mdlCommon.gobjUser.UserID)
        ' The INSERT and SELECT @@IDENTITY run as one batch, so ExecuteScalar returns the new
        ' row's ID. isEdit starts at 1 and is not touched by the test.
        Dim id = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_ChuongTrinhDaoTaoFieldName (Caption, isActive, isEdit, UserID, FieldName) VALUES (N'Tên cũ', 1, 1, N'" & user & "', N'FN_thu') SELECT @@IDENTITY"))
        Try
            Using frm As New lorlaVia_ChuongTrinhDaoTaoFieldName(), answer As New Dialogs()
                frm.Show()
                Dim view = frm.grvDanhSach
                Dim h = RowOf(view, "ID", id)
                ' Values are set on the grid rows directly, and btnLuu saves from the grid's data.
                view.SetRowCellValue(h, "Caption", "Tên mới")
                view.SetRowCellValue(h, "isActive", False)
                frm.btnLuu.PerformClick()
                ' The screen's Tag is expected to read True after a successful save.
                Assert.True(CBool(frm.Tag))
            End Using
            Dim row = Connect.SelectTable("SELECT Caption, isActive, isEdit FROM PLAN_ChuongTrinhDaoTaoFieldName WHERE ID = " & id).Rows(0)
            Assert.Equal("Tên mới", row("Caption"))
            Assert.False(CBool(row("isActive")))
            ' isEdit was not edited, so it must survive the save unchanged.
            Assert.True(CBool(row("isEdit")))
        Finally
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoFieldName WHERE ID = " & id)
        End Try
    End Sub

    <Fact>
    Public Sub BangTheoDoiThamSoThoiKhoaBieu_ShowsTheClickedTabsScreenOnce()
        Assert.True(Program.SignIn("admin"))
        Using frm As New lorlaVia_BangTheoDoiThamSoThoiKhoaBieu(), answer As New Dialogs()
            frm.Show()
            ' Control.OnClick is protected, so reflection calls it to raise the tab pane's Click
            ' as a user click would.
            Dim click = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' The room tab is visited twice. The Single() checks below then show that a second
            ' visit does not add a second screen.
            For Each page In {frm.tabPhongHoc, frm.tabGiaoVien, frm.tabPhongHoc}
                frm.TabPaneThamSos.SelectedPage = page
                click.Invoke(frm.TabPaneThamSos, {EventArgs.Empty})
            Next
            ' Single fails if the tab holds zero or several controls, so exactly one room screen
            ' was created.
            Assert.IsType(Of lorlaVia_ThamSoPhongs)(frm.tabPhongHoc.Controls.Cast(Of Control)().Single())
            Assert.IsType(Of lorlaVia_ThamSoGiaoViens)(frm.tabGiaoVien.Controls.Cast(Of Control)().Single())
            ' The subject tab was never clicked, so its screen is only made on demand.
            Assert.Empty(frm.tabMonHoc.Controls)
        End Using
    End Sub

    <Fact>
    Public Sub ChonLop_PrintsTheClassesOfTheChosenLevelAndIntake()
        Dim he = CInt(Connect.ExecuteScalar("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ in lớp') SELECT @@IDENTITY"))
        ' Two classes are in intake 48 and one is in 49 under the same new level, so the printout
        ' must filter by intake as well as level.
        Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc) VALUES (N'CL-A', " & he & ", 48), (N'CL-B', " & he & ", 48), (N'CL-C', " & he & ", 49)")
        ' The printout is read from temp0.xls in the program's folder.
        Dim file = IO.Path.Combine(Application.StartupPath, "temp0.xls")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ChonLop(), answer As New Dialogs()
                frm.Show()
                frm.cmbHe.SelectedValue = he
                frm.cmbKhoaHoc.SelectedValue = 48
                ' The old file is deleted first, so the workbook read afterwards can only be this
                ' press's output.
                IO.File.Delete(file)
                frm.cmdLop.PerformClick()
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim texts = pkg.Workbook.Worksheets.SelectMany(Function(ws) ws.Cells.Select(Function(c) c.Text)).ToList()
                Assert.Contains("CL-A", texts)
                Assert.Contains("CL-B", texts)
                Assert.DoesNotContain("CL-C", texts)
            End Using
        Finally
            ' temp0.xls to temp20.xls are all removed in case the print wrote more files of the
            ' numbered series.
            For i As Integer = 0 To 20
                IO.File.Delete(IO.Path.Combine(Application.StartupPath, "temp" & i & ".xls"))
            Next
            ' Two statements go in one batch separated by a line break: classes first, then the
            ' level they belong to.
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_he = " & he & vbCrLf & "DELETE FROM dmHe WHERE ID_he = " & he)
        End Try
    End Sub

    <Fact>
    Public Sub GenBangVaCauTrucBang_MakesTheYearsTables_AndCopiesTheYearsRows()
        ' the shipped settings split four tables by the years of the registration periods, one year more on each side
        Dim year As Integer = Date.Today.Year + 4
        ' The lambda lists every table name in lower case. It is called before and after, so
        ' cleanup drops only the tables this test created.
        Dim tables = Function() Connect.SelectTable("SELECT name FROM sys.tables").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0)).ToLower()).ToList()
        Dim before = tables()
        ' One period in the year four ahead, and one subject offer in it, give the split a year to
        ' create tables for and a row to copy.
        Dim ky = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & year & "-" & (year + 1) & "', 1) SELECT @@IDENTITY"))
        Dim montc = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky) VALUES (990051, " & ky & ") SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_GenBangVaCauTrucBang(), answer As New Dialogs()
                frm.Show()
                ' The tables are created first and the rows copied second. Copying needs the year
                ' tables to exist already.
                frm.btnTachCauTrucBang.PerformClick()
                frm.btnTachData.PerformClick()
                ' No dialog means neither button reported an error.
                Assert.Empty(answer.Seen)
            End Using
            ' The suffix is the last two digits of the year before. For example, year 2030 gives
            ' 2030 - 2001 = 29, so the table is plan_montinchi_tc_29.
            Assert.Contains("plan_montinchi_tc_" & (year - 2001), tables())
            ' The copy for the period's own year (2030 - 2000 = 30) must hold the seeded offer
            ' under its same ID.
            Assert.Equal(montc, CInt(Connect.ExecuteScalar("SELECT ID_mon_tc FROM PLAN_MonTinChi_TC_" & (year - 2000))))
        Finally
            ' Drops every table that did not exist before the test, before the seeded rows are
            ' deleted.
            For Each t In tables().Except(before)
                Connect.Execute("DROP TABLE " & t)
            Next
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf &
                            "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    ' The year after the last registration year (padding 1) gets its copy too.
    <Fact>
    Public Sub GenBangVaCauTrucBang_MakesTheCopyOfTheYearAfterTheLast()
        Dim tables = Function() Connect.SelectTable("SELECT name FROM sys.tables").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0)).ToLower()).ToList()
        Dim before = tables()
        Dim ky = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & (Date.Today.Year + 4) & "-" & (Date.Today.Year + 5) & "', 1) SELECT @@IDENTITY"))
        ' last is the latest starting year over all periods in the table, not necessarily the
        ' test's own period.
        Dim last = CInt(Connect.ExecuteScalar("SELECT MAX(CONVERT(INT, LEFT(Nam_hoc, 4))) FROM dbo.PLAN_HocKyDangKy_TC"))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_GenBangVaCauTrucBang(), answer As New Dialogs()
                frm.Show()
                frm.btnTachCauTrucBang.PerformClick()
                Assert.Empty(answer.Seen)
            End Using
            ' The expected suffix is the two-digit year after last. For example, last 2030 gives
            ' "2031" and Substring(2, 2) gives "31".
            Assert.Contains("plan_montinchi_tc_" & CStr(last + 1).Substring(2, 2), tables())
        Finally
            For Each t In tables().Except(before)
                Connect.Execute("DROP TABLE " & t)
            Next
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    <Fact>
    Public Sub DanhSachDotDangKy_LocksUnlocksAndBacksUpAPeriodsRegistrations_AndLogsTheLocks()
        Dim year As Integer = Date.Today.Year + 4
        ' A chain is seeded: a period, a subject offer in it, a credit class of that offer, and
        ' one registration of student BK-SV, so the backup has a row to copy.
        Dim ky = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & year & "-" & (year + 1) & "', 1) SELECT @@IDENTITY"))
        Dim montc = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky) VALUES (990071, " & ky & ") SELECT @@IDENTITY"))
        Dim loptc = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc) VALUES (" & montc & ") SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc) VALUES (N'BK-SV', " & loptc & ")")
        ' Reads the period's lock flag from the database each time it is called.
        Dim locked = Function() CBool(Connect.ExecuteScalar("SELECT lock_ds_lop FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky))
        ' copy stays Nothing until the backup's table name is read, and Finally drops a table only
        ' when it is known.
        Dim copy As String = Nothing
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhSachDotDangKy(), answer As New Dialogs("Yes")
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = year
                ' the list is read when the term changes
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbHoc_ky.SelectedValue = 2
                Dim view = frm.grvDanhSach
                ' The columns are pressed in the order lock (GridColumn20), unlock (GridColumn21),
                ' backup (GridColumn18), with row 0 focused again each time. The lock is checked
                ' right after the first press and the unlock after the loop.
                For Each column In {frm.GridColumn20, frm.GridColumn21, frm.GridColumn18}
                    view.FocusedRowHandle = 0
                    PressCell(view, column)
                    If column Is frm.GridColumn20 Then Assert.True(locked())
                Next
                Assert.False(locked())
                ' the period's lock and unlock are listed in the screen's log
                frm.btnTraLog.PerformClick()
                ' The log screen opened by btnTraLog is found among the open forms, and Single
                ' requires exactly one. Using closes it.
                Using log = Application.OpenForms.OfType(Of lorlaVia_TraLog)().Single()
                    Dim shown = Enumerable.Range(0, log.grvDanhSach.RowCount).Select(Function(h) CStr(log.grvDanhSach.GetRowCellValue(h, "Noi_dung"))).ToList()
                    ' A log line must name round 1, term 2 and this school year.
                    Assert.Contains(shown, Function(t) t.Contains("khóa dữ liệu đợt 1 học kỳ 2 năm học " & year & "-"))
                End Using
            End Using
            ' The backup's table name is stored per period, and that table must contain the
            ' registered student.
            copy = CStr(Connect.ExecuteScalar("SELECT Ten_bang_backup FROM PLAN_DanhSachKyDangKyBackup WHERE Ky_dang_ky = " & ky))
            Assert.Equal("BK-SV", Connect.ExecuteScalar("SELECT ID_sv FROM " & copy))
        Finally
            If copy IsNot Nothing Then Connect.Execute("DROP TABLE " & copy)
            ' Logged events, notices and their recipients are matched by the year text they
            ' contain. Recipients go before their notices, and the data chain is deleted from
            ' registrations up to the period.
            Connect.Execute("DELETE FROM SYS_SuKienNguoiDung WHERE Chuc_nang = N'7213' AND Noi_dung LIKE N'%" & year & "-%'")
            Connect.Execute("DELETE FROM Plan_ThongBao_NguoiNhan WHERE ID_thong_bao IN (SELECT ID_thong_bao FROM Plan_ThongBao WHERE Noi_dung LIKE N'%" & year & "-%')" & vbCrLf &
                            "DELETE FROM Plan_ThongBao WHERE Noi_dung LIKE N'%" & year & "-%'" & vbCrLf &
                            "DELETE FROM PLAN_DanhSachKyDangKyBackup WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & loptc & vbCrLf &
                            "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & loptc & vbCrLf &
                            "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf &
                            "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    ' A period added for a term, year and round that already exist updates that period, with its timetable lock ticked.
    <Fact>
    Public Sub DotDangKyVALLALIN_AnExistingPeriodUpdatedFromAnAddKeepsTheTimetableLockTicked()
        Dim year As Integer = Date.Today.Year + 4
        Dim namHoc = year & "-" & (year + 1)
        Dim kh = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "') SELECT @@IDENTITY"))
        ' Term 2 of the year plan spans weeks 1 to 2 with their dates, so the dialog has weeks to
        ' read when the term changes.
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (2, N'" & namHoc & "', 1, 2)" & vbCrLf &
                        "INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & kh & ", 1, '" & year & "-09-01', '" & year & "-09-07'), (" & kh & ", 2, '" & year & "-09-08', '" & year & "-09-14')")
        ' The period that already exists has its timetable lock off. The dialog, opened empty for
        ' adding, then picks the same term, year and round.
        Dim ky = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Khoa_xep_TKB) VALUES (2, N'" & namHoc & "', 1, 0) SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Using d As New lorlaVia_DotDangKyVALLALIN(), answer As New Dialogs("Yes")
                d.Show()
                d.cmbNam_hoc.SelectedValue = year
                ' the weeks are read when the term changes
                d.cmbHoc_ky.SelectedValue = 1
                d.cmbHoc_ky.SelectedValue = 2
                d.cmbDot.SelectedValue = 1
                d.chkKhoaXepTKB.Checked = True
                d.btnLuu.PerformClick()
            End Using
            ' The existing row must now have the lock on, so the save updated it rather than
            ' leaving it unchanged.
            Assert.True(CBool(Connect.ExecuteScalar("SELECT Khoa_xep_TKB FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)))
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Nam_hoc = N'" & namHoc & "'" & vbCrLf & "DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & kh & vbCrLf &
                            "DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & namHoc & "'" & vbCrLf & "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub

    ' A period opened for editing and moved to another round is saved on itself.
    <Fact>
    Public Sub DotDangKyVALLALIN_APeriodMovedToAnotherRoundIsSavedOnItself()
        Dim year As Integer = Date.Today.Year + 4
        Dim namHoc = year & "-" & (year + 1)
        Dim kh = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "') SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (2, N'" & namHoc & "', 1, 2)" & vbCrLf &
                        "INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & kh & ", 1, '" & year & "-09-01', '" & year & "-09-07'), (" & kh & ", 2, '" & year & "-09-08', '" & year & "-09-14')")
        ' The period row is filled with its weeks, years and flags so the dialog can load it in
        ' edit mode.
        Dim ky = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Chon_dang_ky, Hoc_tu_nguyen, Ky_phu) VALUES (2, N'" & namHoc & "', 1, 1, 2, " & year & ", " & year & ", 0, 0, 0) SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim row = Connect.SelectTable("SELECT * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky).Rows(0)
            ' Passing the row to the constructor opens the dialog on that period, not an empty
            ' one.
            Using d As New lorlaVia_DotDangKyVALLALIN(row), answer As New Dialogs("Yes")
                d.Show()
                d.cmbDot.SelectedValue = 2
                d.btnLuu.PerformClick()
            End Using
            ' The same Ky_dang_ky now has round 2, so the save changed this row rather than adding
            ' or merging into another.
            Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT Dot FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)))
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Nam_hoc = N'" & namHoc & "'" & vbCrLf & "DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & kh & vbCrLf &
                            "DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & namHoc & "'" & vbCrLf & "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub

    <Fact>
    Public Sub DotDangKyNew_StoresTheChosenClassification_WithTheSemesterLeftEmpty()
        Dim year As Integer = Date.Today.Year + 4
        Dim loai = CInt(Connect.ExecuteScalar("INSERT INTO dmPhanLoaiKyDangKy (isActive, Ten_phan_loai) VALUES (1, N'Phân loại thử') SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Using d As New lorlaVia_DotDangKyNew(), answer As New Dialogs()
                d.Show()
                ' The term is left empty and the period is expected to be stored with Hoc_ky 0.
                d.luHocKy.EditValue = Nothing
                d.luNamHoc.EditValue = year
                d.luDot.EditValue = 3
                d.dtpTuNgay.Value = New Date(year, 12, 1)
                d.dtpDenNgay.Value = New Date(year, 12, 20)
                d.luID_phan_loai.EditValue = loai
                d.btnLuu.PerformClick()
            End Using
            ' The period is looked up by Hoc_ky 0, round 3 and the school year, and must carry the
            ' chosen classification.
            Assert.Equal(loai, CInt(Connect.ExecuteScalar("SELECT ID_phan_loai FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky = 0 AND Dot = 3 AND Nam_hoc = N'" & year & "-" & (year + 1) & "'")))
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky = 0 AND Dot = 3 AND Nam_hoc = N'" & year & "-" & (year + 1) & "'")
            Connect.Execute("DELETE FROM dmPhanLoaiKyDangKy WHERE ID_phan_loai = " & loai)
        End Try
    End Sub
End Class
