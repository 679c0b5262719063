' Grid screens exercised with synthetic mouse clicks, so the grid's own hit-testing decides which
' cell and which editor button is hit. Click sends a left button-down and button-up pair to a
' control's window, then pumps the message queue. ClickCell locates a cell inside the DataGridView
' hosted by a GridView's GridControl and clicks near the cell's right edge, where editor buttons
' show. RowOf turns a field value into a row handle, or -1, for ClickCell and for the assertions.
' Most tests seed rows through Connect, sign in as admin, and delete the rows in Finally,
' dependent rows before the rows they refer to.
Imports System.Reflection
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Grids used with the mouse as a user does: the clicks reach the grid's window as the window system delivers them.
<Collection("Program")>
Public Class GridScreenTests
    ''' <summary>A left click at a point of a control: the button-down and button-up messages through the message loop's filters and its window procedure.</summary>
    Friend Shared Sub Click(c As Control, p As Point)
        ' WndProc is Protected, so reflection fetches it from Control. Invoking it runs the
        ' override of c's actual type.
        Dim wndProc = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The lParam packs client coordinates with Y in the high 16 bits and X in the low 16. For
        ' example, p = (10, 20) gives (20 << 16) Or 10 = 1310720 + 10 = 1310730.
        Dim at = New IntPtr((p.Y << 16) Or (p.X And &HFFFF))
        ' The two Windows messages are left button down and left button up. The down message
        ' carries wParam 1 (left button held) and the up message carries none.
        For Each m In {Message.Create(c.Handle, &H201, New IntPtr(1), at), Message.Create(c.Handle, &H202, IntPtr.Zero, at)}
            ' Like the message loop, a message that one of the application's message filters
            ' consumes (FilterMessage returns True) is not delivered to the window.
            If Not Application.FilterMessage(m) Then wndProc.Invoke(c, {m})
        Next
        ' what the click started runs from the message queue
        For i As Integer = 1 To 5
            ' Several passes, not one, let work that was queued while an earlier pass ran also
            ' finish before Click returns.
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>Clicks a row's cell near its right edge (where a cell's editor shows its buttons).</summary>
    Private Shared Sub ClickCell(view As DevExpress.XtraGrid.Views.Grid.GridView, handle As Integer, column As DevExpress.XtraGrid.Columns.GridColumn)
        ' The GridControl must host exactly one DataGridView; Single throws otherwise.
        Dim grid = view.GridControl.Controls.OfType(Of DataGridView)().Single()
        ' The row is scrolled into view first, because a cell that is not displayed has an empty
        ' display rectangle and the click would miss.
        view.MakeRowVisible(handle)
        ' The grid's display column is the one whose Tag holds the given GridColumn.
        Dim col = grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.Tag Is column).Index
        ' The display row is the visible index plus one when the auto filter row is shown, because
        ' that row takes the first display row. False asks for the whole cell rectangle, even if
        ' it is partly clipped.
        Dim r = grid.GetCellDisplayRectangle(col, view.GetVisibleIndex(handle) + If(view.OptionsView.ShowAutoFilterRow, 1, 0), False)
        ' Example: a cell at X = 100, width 80, Y = 40, height 20 is clicked at (180 - 6, 40 + 10)
        ' = (174, 50).
        Click(grid, New Point(r.Right - 6, r.Y + r.Height \ 2))
    End Sub

    Private Shared Function RowOf(view As DevExpress.XtraGrid.Views.Grid.GridView, field As String, value As Object) As Integer
        ' -1 is appended as a sentinel that the predicate always accepts, so a missing value gives
        ' -1 instead of an exception. Object.Equals also compares the boxed types, so Integer 98
        ' does not match a Short 98.
        Return Enumerable.Range(0, view.RowCount).Concat({-1}).First(Function(h) h = -1 OrElse Equals(view.GetRowCellValue(h, field), value))
    End Function

    ' (Menu 228) The delete button of the list's last row removes that period and the screen stays up.
    <Fact>
    Public Sub DanhMucGioHoc_DeletesTheLastRowByMouse()
        ' The shift is inserted before its periods 97 and 98, which refer to it.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (92, N'Ca chuột')")
        Connect.Execute("INSERT INTO dmGioHoc (Tiet, Ca, Gio_bat_dau) VALUES (97, 92, N'6 giờ 00'), (98, 92, N'7 giờ 00')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioHoc(), answer As New Dialogs("Yes")
                frm.Show()
                Dim view = frm.grvDanhSach
                Dim last = view.RowCount - 1
                ' The test relies on the seeded period 98 being the grid's last row, and checks
                ' this before clicking.
                Assert.Equal(98, CInt(view.GetRowCellValue(last, "Tiet_ID")))
                ' GridColumn8 holds the delete button; the Dialogs scope above answers its
                ' confirmation with "Yes".
                ClickCell(view, last, frm.GridColumn8)
                Assert.NotEmpty(answer.Seen)
                ' After the delete the grid must show period 97 but no longer 98.
                Assert.Equal(-1, RowOf(view, "Tiet_ID", 98))
                Assert.NotEqual(-1, RowOf(view, "Tiet_ID", 97))
            End Using
            ' Only one period of shift 92 must be left in the table.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM dmGioHoc WHERE Ca = 92")))
        Finally
            ' Periods are deleted before their shift.
            Connect.Execute("DELETE FROM dmGioHoc WHERE Ca = 92")
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca = 92")
        End Try
    End Sub

    ' (Menu 615) The Thêm button of the auto filter row (the one row of an empty list) adds a campus; the new row's Sửa edits it.
    <Fact>
    Public Sub DanhMucCoSo_AddsACampusByTheFilterRowsButton_AndEditsItByMouse()
        ' The lambda queries again on each call, so it reads the name as saved after each step.
        Dim saved = Function() Connect.ExecuteScalar("SELECT Ten_co_so FROM dmCoSoDaoTao WHERE Ma_co_so = N'GS-CS1'")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucCoSo()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' Clicking GridColumn6 in the auto filter row, the only row of an empty list, must
                ' open the campus item form. Steps hands that form to the lambda, which fills in
                ' the code and name and saves.
                DirectoryScreenTests.Steps(Sub() ClickCell(view, DevExpress.XtraGrid.GridControl.AutoFilterRowHandle, frm.GridColumn6), "",
                    Sub(d As lorlaVia_DanhMucCoSo_Item)
                        d.txtMa_co_so.Text = "GS-CS1"
                        d.txtTen_co_so.Text = "Cơ sở chuột"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Equal("Cơ sở chuột", saved())
                ' RowOf finds the new campus so its GridColumn7 button edits that row; only the
                ' name is changed and saved.
                DirectoryScreenTests.Steps(Sub() ClickCell(view, RowOf(view, "Ma_co_so", "GS-CS1"), frm.GridColumn7), "",
                    Sub(d As lorlaVia_DanhMucCoSo_Item)
                        d.txtTen_co_so.Text = "Cơ sở chuột đổi tên"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Equal("Cơ sở chuột đổi tên", saved())
            End Using
        Finally
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE Ma_co_so = N'GS-CS1'")
        End Try
    End Sub

    ' (Menu 228) The auto filter row's Xoá, clicked with a data row focused, acts on no row: nothing is asked or deleted.
    <Fact>
    Public Sub DanhMucGioHoc_TheFilterRowsDelete_LeavesTheFocusedRow()
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (93, N'Ca sáng')")
        Connect.Execute("INSERT INTO dmGioHoc (Tiet, Ca, Gio_bat_dau) VALUES (96, 93, N'6 giờ 00')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioHoc(), answer As New Dialogs("Yes")
                frm.Show()
                ' Clicking a GridColumn5 cell of period 96 makes that data row the focused one.
                ClickCell(frm.grvDanhSach, RowOf(frm.grvDanhSach, "Tiet_ID", 96), frm.GridColumn5)
                ' Delete is then clicked on the auto filter row's GridColumn8 with the data row
                ' still focused.
                ClickCell(frm.grvDanhSach, DevExpress.XtraGrid.GridControl.AutoFilterRowHandle, frm.GridColumn8)
                ' Seen stays empty: no confirmation was asked, even though the Dialogs scope would
                ' have answered "Yes".
                Assert.Empty(answer.Seen)
            End Using
            ' The focused period must still be in the table.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM dmGioHoc WHERE Ca = 93")))
        Finally
            Connect.Execute("DELETE FROM dmGioHoc WHERE Ca = 93")
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca = 93")
        End Try
    End Sub

    ' (Menu 413) The filter row's Thêm (a button editor with its text disabled) adds an exam slot.
    <Fact>
    Public Sub DanhMucGioThi_AddsASlotByTheFilterRowsButton()
        ' Shift 95 exists before the screen opens, so the item form's luCa look-up can be set to
        ' it.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (95, N'Ca thi lọc')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioThi()
                frm.Show()
                DirectoryScreenTests.Steps(Sub() ClickCell(frm.grvDanhSach, DevExpress.XtraGrid.GridControl.AutoFilterRowHandle, frm.GridColumn6), "",
                    Sub(d As lorlaVia_DanhMucGioThi_Item)
                        ' The item form is filled by its controls' values, as a user would leave
                        ' them, and then saved.
                        d.nrTiet.Value = 88
                        d.luCa.EditValue = 95
                        d.btnLuu.PerformClick()
                    End Sub)
            End Using
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM dmGioThi WHERE Tiet = 87 AND Ca = 95")))
        Finally
            ' Both statements run as one batch separated by a line break; exam slots are deleted
            ' before their shift.
            Connect.Execute("DELETE FROM dmGioThi WHERE Ca = 95" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 95")
        End Try
    End Sub

    ' (Menu 605) Subjects picked with the mouse in the look-ups' drop-downs are saved as the equivalence.
    <Fact>
    Public Sub MonTuongDuong_SubjectsPickedByMouseInTheDropDown_AreSaved()
        ' The INSERT and SELECT @@IDENTITY run in one batch, so the scalar is the new subject's
        ' ID_mon.
        Dim m1 = CInt(Connect.ExecuteScalar("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'GS-M1', N'Môn chuột 1', 3) SELECT @@IDENTITY"))
        Dim m2 = CInt(Connect.ExecuteScalar("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'GS-M2', N'Môn chuột 2', 2) SELECT @@IDENTITY"))
        ' pick opens a look-up's popup and clicks the first visible column of the row whose ID_mon
        ' equals id. The popup view is cast to GridView because ClickCell and RowOf need one.
        Dim pick = Sub(lu As DevExpress.XtraEditors.SearchLookUpEdit, id As Integer)
                       lu.ShowPopup()
                       Dim v = lu.Properties.PopupView
                       ClickCell(CType(v, DevExpress.XtraGrid.Views.Grid.GridView), RowOf(CType(v, DevExpress.XtraGrid.Views.Grid.GridView), "ID_mon", id), v.VisibleColumns(0))
                   End Sub
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_MonTuongDuong_DanhSach()
                frm.Show()
                ' ModalForms runs this callback for forms shown modally; any form other than the
                ' equivalence item form is left alone.
                Using m As New ModalForms(Sub(f)
                                              Dim item = TryCast(f, lorlaVia_MonTuongDuong_Item)
                                              If item Is Nothing Then Return
                                              pick(item.luID_mon1, m1)
                                              pick(item.luID_mon_tuong_duong1, m2)
                                              ' The mouse pick must also close the popup, not only
                                              ' set the value.
                                              Assert.False(item.luID_mon1.IsPopupOpen)
                                              item.btnLuu.PerformClick()
                                          End Sub)
                    ' Pressing the GridColumn9 cell opens the item form modally, and the callback
                    ' above handles it before PressCell returns.
                    CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn9)
                End Using
            End Using
            ' The saved equivalence must pair the first subject with the second.
            Assert.Equal(m2, CInt(Connect.ExecuteScalar("SELECT ID_mon_tuong_duong1 FROM dmMonHocTuongDuong WHERE ID_mon1 = " & m1)))
        Finally
            ' The equivalence is removed before the subjects it refers to.
            Connect.Execute("DELETE FROM dmMonHocTuongDuong WHERE ID_mon1 = " & m1)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & m1 & ", " & m2 & ")")
        End Try
    End Sub
    ' (Menu 509) The classes ticked in the class look-up's drop-down are the ones the statistics is asked for.
    <Fact>
    Public Sub ThongKeDuBaoDangKy_TickedClassesAreCounted()
        ' A training system, faculty and major are seeded so that the two classes below can refer
        ' to them.
        Dim he = CInt(Connect.ExecuteScalar("INSERT INTO dmHe (Ten_he, Ten_bac_hoc) VALUES (N'Hệ chuột', N'Đại học') SELECT @@IDENTITY"))
        Dim khoa = CInt(Connect.ExecuteScalar("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa chuột') SELECT @@IDENTITY"))
        Dim cn = CInt(Connect.ExecuteScalar("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN chuột') SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, ID_chuyen_nganh, Khoa_hoc, Ra_truong) VALUES (N'GS-L1', " & he & ", " & khoa & ", " & cn & ", 50, 0), (N'GS-L2', " & he & ", " & khoa & ", " & cn & ", 50, 0)")
        ' Seven years ahead keeps this term apart from existing terms and from the six-years-ahead
        ' plan of the grouping test.
        Dim year = Date.Today.Year + 7
        Connect.Execute("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & year & "-" & (year + 1) & "')")
        Dim ky = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & year & "-" & (year + 1) & "', 1) SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDuBaoDangKy(), answer As New Dialogs()
                frm.Show()
                ' The term and the system are set before the class drop-down is opened.
                frm.luDot.EditValue = ky
                frm.luID_he.EditValue = he
                Dim lu = frm.luID_lop
                ' The last Button inside the look-up is taken as its drop-down button, and it is
                ' clicked at its centre.
                Dim drop = lu.Controls.OfType(Of Button)().Last()
                Click(drop, New Point(drop.Width \ 2, drop.Height \ 2))
                Dim v = lu.Properties.View
                Dim grid = v.GridControl.Controls.OfType(Of DataGridView)().Single()
                ' The class row's display rectangle is found with the same shift for the auto
                ' filter row as in ClickCell.
                Dim r = grid.GetRowDisplayRectangle(v.GetVisibleIndex(RowOf(v, "Ten_lop", "GS-L2")) + If(v.OptionsView.ShowAutoFilterRow, 1, 0), False)
                ' The click lands in the row header, at half its width, which ticks the row rather
                ' than a cell.
                Click(grid, New Point(grid.RowHeadersWidth \ 2, r.Y + r.Height \ 2))
                frm.cmdThongKe.PerformClick()
                Assert.Empty(answer.Seen)
                Assert.Equal("GS-L2", lu.Text)
                ' The private field mID_lops, read by reflection, must hold exactly GS-L2's ID_lop
                ' as text, so only the ticked class was passed to the statistics.
                Assert.Equal(CStr(v.GetRowCellValue(RowOf(v, "Ten_lop", "GS-L2"), "ID_lop")), GetType(lorlaVia_ThongKeDuBaoDangKy).GetField("mID_lops", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm))
                ' the drop-down closed and opened again keeps the tick
                Click(drop, New Point(drop.Width \ 2, drop.Height \ 2))
                Click(drop, New Point(drop.Width \ 2, drop.Height \ 2))
                ' The look-up must be open again after the second click.
                Assert.True(lu.IsPopupOpen)
                ' After reopening, the selection holds only GS-L2's row handle.
                Assert.Equal({RowOf(v, "Ten_lop", "GS-L2")}, v.GetSelectedRows())
            End Using
        Finally
            ' Cleanup runs in reverse dependency order: term, year, classes, then major, faculty
            ' and system.
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE Nam_hoc = N'" & year & "-" & (year + 1) & "'")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_he = " & he)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & khoa)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & he)
        End Try
    End Sub
    ' (Menus 102 and 103) A term's plan loaded again is grouped as the first time: one group level per grouped column.
    <Fact>
    Public Sub KeHoachPlans_LoadedAgain_KeepOneGroupLevelPerColumn()
        ' Six years ahead keeps this plan apart from existing years and from the statistics test.
        Dim nam = Date.Today.Year + 6
        Dim namHoc = nam & "-" & (nam + 1)
        PlanTests.NewTermPlan(namHoc)
        Dim idMon = CInt(Connect.ExecuteScalar("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'GS-KH', N'Môn nạp lại') SELECT @@IDENTITY"))
        Dim idLop = CInt(Connect.ExecuteScalar("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'GS-KHLOP', 29, 0) SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 4, 0)")
        ' Grouped field names are joined in grouping order, so both the levels and their order are
        ' compared.
        Dim grouped = Function(v As DevExpress.XtraGrid.Views.Grid.GridView) String.Join(",", v.GroupedColumns.Select(Function(c) c.FieldName))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmKeHoachMonChuyenNganh(), answer As New Dialogs("OK")
                frm.Show()
                frm.cmbNamHoc.SelectedValue = nam
                frm.cmbHocKy.SelectedValue = 1
                ' Loading twice is the case under test: the second load must not add a second
                ' group level for the same column.
                frm.btnLoad.PerformClick()
                frm.btnLoad.PerformClick()
                Assert.Equal("Chuyen_nganh,Khoa_hoc", grouped(frm.grvDanhSach))
            End Using
            Dim seen As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen), answer As New Dialogs("Yes")
                ' OnModal answers the open dialog by choosing term 1 of namHoc, in the "term;year"
                ' form of the look-up's value, and opening it.
                Using open = PlanTests.OnModal(seen, Sub(d)
                                                         Dim o = CType(d, frmKeHoachMonChiTietOpen)
                                                         o.luHocKyNamHoc.EditValue = "1;" & namHoc
                                                         o.cmdOpen.PerformClick()
                                                     End Sub)
                    frm.barMo.PerformClick()
                End Using
                ' The term plan screen groups by class name only, even after its own load.
                Assert.Equal("Ten_lop", grouped(frm.grvDanhSach))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
    ' (Menu 101) A click on a class's "Chọn" cell ticks it and a second click unticks it; "In kế hoạch theo lớp" then
    ' prints the ticked class only.
    <Fact>
    Public Sub LapKeHoachNam_AClickTicksAClass_ASecondUnticksIt_AndThePrintByClassHoldsTheTickedOnly()
        Dim names = {"GS-CHON1", "GS-CHON2"}
        ' PrintYearPlanByClass runs the callback on the class grid before printing and returns the
        ' printed text.
        Dim texts = PlanTests.PrintYearPlanByClass("2012-2013", names, Sub(view)
                                                                           ' The click order ticks GS-CHON1 once and GS-CHON2
                                                                           ' twice, so the second class ends unticked.
                                                                           For Each l In {names(0), names(1), names(1)}
                                                                               ClickCell(view, RowOf(view, "Ten_lop", l), view.Columns("Chon"))
                                                                           Next
                                                                           ' True.Equals counts Nothing or DBNull as unticked,
                                                                           ' so only an actual True counts as a tick.
                                                                           Assert.Equal({True, False}, names.Select(Function(l) True.Equals(view.GetRowCellValue(RowOf(view, "Ten_lop", l), "Chon"))))
                                                                       End Sub)
        Assert.Contains(names(0), texts)
        Assert.DoesNotContain(names(1), texts)
    End Sub
End Class
