' Drives the program's catalogue and registration screens end to end against the database that
' Connect reaches. Each test inserts its own rows, signs in as admin and shows a form. It then
' presses grid cells or buttons and checks both the database and what the screens show, and it
' deletes its rows in a Finally block. Steps is the shared engine: it runs a timer on the message
' loop, hands each modal form of the program's own assembly to the next handler in order, answers
' any other dialog from an answer string, and rethrows the first failure of a handler. NewId and
' RowOf supply identity keys and grid row handles, while the Dialogs class answers message boxes
' for tests that press buttons directly. The tests belong to the xUnit collection "Program", so
' they do not run in parallel with the other tests of that collection.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Catalogue screens of periods, exam slots and rooms: grid row buttons open item dialogs that save.
<Collection("Program")>
Public Class DirectoryScreenTests
    ''' <summary>
    ''' Puts test data in a year four ahead of today. Academic-year strings are built as Year &amp;
    ''' "-" &amp; (Year + 1), so a current year Y gives "(Y+4)-(Y+5)", while the year look-ups on
    ''' the screens are given Year itself as an integer.
    ''' </summary>
    Private Shared ReadOnly Year As Integer = Date.Today.Year + 4

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>
    ''' Scans row handles 0 to RowCount-1 and returns the first whose cell in field equals value.
    ''' The shared Object.Equals compares boxed values by type as well as value, so value must have
    ''' the type the grid returns. First throws InvalidOperationException when no row matches, which
    ''' fails the test at that point.
    ''' </summary>
    Private Shared Function RowOf(view As DevExpress.XtraGrid.Views.Grid.GridView, field As String, value As Object) As Integer
        Return Enumerable.Range(0, view.RowCount).First(Function(h) Equals(view.GetRowCellValue(h, field), value))
    End Function

    ''' <summary>Runs press; the n-th modal form of the program that opens is handed to steps(n) on a turn of the
    ''' message loop of its own (so a step may open the next one) and closed after it (a step's failure is thrown at the end); other dialogs (message
    ''' boxes) are recorded in the list returned and answered through the first button that answer names
    ''' ("Yes,OK=5,Save=x.xlsx": Yes, or OK after typing 5 in the text box, or Save after typing the file name), or closed.</summary>
    Friend Shared Function Steps(press As Action, answer As String, ParamArray handlers() As Action(Of Form)) As List(Of String)
        ' State that the tick handler and the code after press share. seen gathers dialog texts.
        ' taken lists the program forms already handed to a handler, in handler order, so
        ' taken.Count is the index of the next handler. failure holds the first exception a
        ' handler threw.
        Dim seen As New List(Of String), taken As New List(Of Form), failure As Exception = Nothing
        ' A WinForms Timer ticks through the message loop on the UI thread. Its ticks keep
        ' arriving while press is blocked inside a modal dialog's own loop, which is how dialogs
        ' opened by press get answered. The Using disposes the timer once press returns.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       ' ToList takes a snapshot of OpenForms because clicking or
                                       ' closing inside the loop changes that collection. A taken
                                       ' form stays modal while its handler runs, so without the
                                       ' taken check a later tick would hand it to a second
                                       ' handler.
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso Not taken.Contains(x)).ToList()
                                           ' A form counts as one of the program's dialogs when
                                           ' its type lives in the assembly that defines
                                           ' lorlaVia_Main. Once every handler has been used,
                                           ' further program forms fall to the answer branch, just
                                           ' like message boxes.
                                           If f.GetType().Assembly Is GetType(lorlaVia_Main).Assembly AndAlso taken.Count < handlers.Length Then
                                               ' Handlers are matched by the order in which forms
                                               ' open, not by form type. With two handlers, the
                                               ' first program dialog goes to handlers(0) and the
                                               ' second to handlers(1). A lambda typed for another
                                               ' form class throws when it is invoked on the wrong
                                               ' form, and that exception becomes the failure.
                                               Dim handler = handlers(taken.Count)
                                               taken.Add(f)
                                               ' BeginInvoke queues the handler instead of running
                                               ' it inside the tick, so the tick returns and the
                                               ' timer keeps ticking. The handler can then press a
                                               ' button that opens a further dialog or message box,
                                               ' and a later tick answers that dialog while the
                                               ' handler is still waiting on it.
                                               f.BeginInvoke(Sub()
                                                                 Try
                                                                     handler(f)
                                                                 Catch ex As Exception
                                                                     ' If(failure, ex) keeps only the first exception.
                                                                     ' The form is still closed afterwards, so press can
                                                                     ' return and the original failure is reported at the
                                                                     ' end.
                                                                     failure = If(failure, ex)
                                                                 End Try
                                                                 ' Closing the form ends its modal loop even when the
                                                                 ' handler neither saved nor cancelled, so press can
                                                                 ' return. The IsDisposed check skips a form that has
                                                                 ' already been disposed.
                                                                 If Not f.IsDisposed Then f.Close()
                                                             End Sub)
                                           Else
                                               ' Each dialog not given to a handler is recorded as
                                               ' its caption, a colon, and the texts of the Labels
                                               ' sitting directly on it, joined by spaces. Tests
                                               ' search these strings, for example for "Thành
                                               ' công". Labels nested inside panels are left out of
                                               ' the record.
                                               seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                               ' Descendants collects every control at any depth,
                                               ' so the button, combo box and text box searches
                                               ' below also find controls inside panels.
                                               Dim all = Descendants(f)
                                               ' answer is a comma-separated list of options, each
                                               ' either Button or Button=Text. The first option
                                               ' whose button exists on this dialog, compared with
                                               ' the & mnemonic markers removed, is the one used.
                                               ' With "Yes,OK=5", a box that offers OK but not Yes
                                               ' gets "5" typed and then OK clicked.
                                               Dim a = answer.Split(","c).Select(Function(x) x.Split("="c)).FirstOrDefault(Function(x) all.OfType(Of Button)().Any(Function(b) b.Text.Replace("&", "") = x(0)))
                                               ' When none of the listed buttons is on the dialog,
                                               ' it is closed directly and only its recorded text
                                               ' remains.
                                               If a Is Nothing Then f.Close() : Continue For
                                               ' Text goes into the first DropDown-style combo box,
                                               ' or into the first text box when there is none. The
                                               ' export test's "Save=" option relies on this to
                                               ' type the file path before Save is clicked.
                                               Dim box = If(all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown), all.OfType(Of TextBox)().FirstOrDefault())
                                               ' Only an option containing "=" carries text. A
                                               ' dialog with no box at all still gets its button
                                               ' pressed.
                                               If a.Length > 1 AndAlso box IsNot Nothing Then box.Text = a(1)
                                               ' First cannot fail here, because the option was
                                               ' chosen only when a button with that text exists on
                                               ' the dialog.
                                               all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = a(0)).PerformClick()
                                           End If
                                       Next
                                   End Sub
            ' The timer starts before press so that dialogs opened by press are seen. press blocks
            ' while a modal dialog it opened is showing, so the Using ends only after those
            ' dialogs close.
            timer.Start()
            press()
        End Using
        ' the program leaves its closed dialogs undisposed; their message boxes would lay them out once their fonts are finalized
        taken.ForEach(Sub(f) f.Dispose())
        ' Rethrows the first handler failure through ExceptionDispatchInfo, so the test fails with
        ' the handler's own stack trace. Exceptions thrown by press itself propagate directly out
        ' of the Using block.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        ' Returns the recorded texts in the order the dialogs opened, which the campus test uses
        ' to check both the refusal and the success message.
        Return seen
    End Function

    ''' <summary>
    ''' Walks the tree in pre-order: each child, then that child's descendants, then the next child.
    ''' ToList materialises the walk once, so the several OfType queries in a tick do not walk the
    ''' tree again.
    ''' </summary>
    Private Shared Function Descendants(c As Control) As List(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Descendants(x))).ToList()
    End Function

    ''' <summary>
    ''' Adds an exam slot through the add cell, checks its stored start text and the grid's computed
    ''' length, edits its order, then deletes it. Tiet values show one above what dmGioThi stores:
    ''' 83 is typed in the dialog, 82 is stored.
    ''' </summary>
    <Fact>
    Public Sub DanhMucGioThi_AddsEditsAndDeletesAnExamSlot_WithItsLength()
        ' Shift 94 and a slot at Tiet 80 give the grid a known row to focus. The Finally deletes
        ' everything with Ca 94, including the rows the dialog adds.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (94, N'Ca thi thử')" & vbCrLf &
                        "INSERT INTO dmGioThi (Tiet, Ca, Gio_bat_dau) VALUES (80, 94, N'6 giờ 00')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioThi()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' The inserted Tiet 80 row is found by 81, because the grid shows Tiet one above
                ' the stored value.
                view.FocusedRowHandle = RowOf(view, "Tiet", 81)
                ' The cell in GridColumn6 opens the item dialog for a new slot, as the later query
                ' for Tiet 82 shows. The empty answer leaves message boxes to be recorded and
                ' closed.
                Dim seen = Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn6), "",
                    Sub(d As lorlaVia_DanhMucGioThi_Item)
                        d.nrTiet.Value = 83
                        d.luCa.EditValue = 94
                        d.nrThu_tu_ca.Value = 2
                        ' A start of 7:05 and an end of 7:50 make a 45-minute slot, which is
                        ' checked from the grid further down.
                        d.dtpTuGio.Value = Date.Today.AddHours(7).AddMinutes(5)
                        d.dtpDenGio.Value = Date.Today.AddHours(7).AddMinutes(50)
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Contains(seen, Function(s) s.Contains("Thành công"))
                ' The 7:05 time picker value is stored as the text "7 giờ 05", and Tiet 83 typed
                ' in the dialog is stored as 82.
                Assert.Equal("7 giờ 05", Connect.ExecuteScalar("SELECT Gio_bat_dau FROM dmGioThi WHERE Tiet = 82 AND Ca = 94"))
                view.FocusedRowHandle = RowOf(view, "Tiet", 83)
                ' The length comes from start and end: 7:50 - 7:05 = 45 minutes, shown as "45
                ' phút".
                Assert.Equal("45 phút", view.GetFocusedRowCellValue("Thoi_gian"))
                ' GridColumn7 opens the dialog on the focused row, which must load Tiet as 83, the
                ' stored 82 plus one.
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn7), "",
                    Sub(d As lorlaVia_DanhMucGioThi_Item)
                        Assert.Equal(83D, d.nrTiet.Value)
                        d.nrThu_tu_ca.Value = 3
                        d.btnLuu.PerformClick()
                    End Sub)
                ' Only the order was changed, so the row is still found by its stored Tiet 82, now
                ' with Thu_tu_ca 3.
                Assert.Equal(3, CInt(Connect.ExecuteScalar("SELECT Thu_tu_ca FROM dmGioThi WHERE Tiet = 82 AND Ca = 94")))
                ' The row is focused again by its shown Tiet 83 before the delete cell is pressed.
                view.FocusedRowHandle = RowOf(view, "Tiet", 83)
                ' GridColumn8 deletes only after a confirmation box, which the "Yes" answer
                ' accepts.
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn8), "Yes")
                ' No row with Tiet 82 remains, so the row the dialog added is gone.
                Assert.Equal(0, Connect.SelectTable("SELECT ID FROM dmGioThi WHERE Tiet = 82").Rows.Count)
            End Using
        Finally
            ' Deletes dmGioThi rows before their dmCaHoc shift, child rows first.
            Connect.Execute("DELETE FROM dmGioThi WHERE Ca = 94" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 94")
        End Try
    End Sub

    ''' <summary>
    ''' Two dialogs open in a chain. The symbol list opened by btnCaiDatKyHieu presses its add cell,
    ''' and the item dialog that opens goes to the second handler. Tiet 2 to 4 as entered are stored
    ''' as 1 to 3.
    ''' </summary>
    <Fact>
    Public Sub DanhMucGioThi_SetsUpAnExamSlotSymbol()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioThi()
                frm.Show()
                Steps(Sub() frm.btnCaiDatKyHieu.PerformClick(), "",
                    Sub(s As lorlaVia_DanhMucKyHieuGioThi)
                        ' The add column is found by its editor, btnThem, rather than by the
                        ' column's name.
                        s.grvDanhSach.FocusedRowHandle = 0
                        CatalogueScreenTests.PressCell(s.grvDanhSach, s.grvDanhSach.Columns.First(Function(c) c.ColumnEdit Is s.btnThem))
                    End Sub,
                    Sub(d As lorlaVia_DanhMucKyHieuGioThi_Item)
                        ' Entered 2 and 4 are stored as 1 and 3, and So_tiet is 3 = 3 - 1 + 1.
                        d.nrTuTiet.Value = 2
                        d.nrDenTiet.Value = 4
                        d.txtKy_hieu.Text = "KH-T"
                        d.btnLuu.PerformClick()
                    End Sub)
            End Using
            ' Rows(0) throws if the save stored nothing, which fails the test before the
            ' comparison.
            Dim row = Connect.SelectTable("SELECT Tu_tiet, Den_tiet, So_tiet FROM TCT_KyHieuGioThi WHERE Ky_hieu = N'KH-T'").Rows(0)
            Assert.Equal({1, 3, 3}, {CInt(row(0)), CInt(row(1)), CInt(row(2))})
        Finally
            ' The symbol is the only key the test owns, so cleanup deletes by Ky_hieu.
            Connect.Execute("DELETE FROM TCT_KyHieuGioThi WHERE Ky_hieu = N'KH-T'")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a time row with practice hours for a new level, checks what is stored, deletes only its
    ''' practice hours through their own grid row, edits the row, then deletes it.
    ''' </summary>
    <Fact>
    Public Sub DanhMucGioHocRangBuoc_AddsALevelsTermPeriodWithPracticeHours_ClearsThemAndDeletesIt()
        ' For a year Y the string is "Y-(Y+1)". Stored Nam_hoc is expected in this form even
        ' though the dialog's year look-up is given the integer Year.
        Dim namHoc = Year & "-" & (Year + 1)
        ' The new level's identity lets the saved query pick out only this test's rows.
        Dim he = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ ràng buộc')")
        ' A Tiet 70 row under ID_he 0 gives the grid a row to focus before adding.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (95, N'Ca ràng buộc')" & vbCrLf &
                        "INSERT INTO dmGioHocRangBuoc (Tiet, Ca, ID_he, Hoc_ky, Nam_hoc) VALUES (70, 95, 0, 2, N'" & namHoc & "')")
        ' Queries again on every call, so each assertion sees the database as the last dialog left
        ' it.
        Dim saved = Function() Connect.SelectTable("SELECT ID, Tiet, Nam_hoc, TimeStartPractice FROM dmGioHocRangBuoc WHERE ID_he = " & he)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioHocRangBuoc()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' The stored Tiet 70 row is shown as 71, one above the stored value.
                view.FocusedRowHandle = RowOf(view, "Tiet", 71)
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn6), "",
                    Sub(d As lorlaVia_DanhMucGioHocRangBuoc_Item)
                        d.nrTiet.Value = 73
                        d.luCa.EditValue = 95
                        d.luID_he.EditValue = he
                        d.luHocKy.EditValue = 2
                        d.luNamHoc.EditValue = Year
                        d.dtpTuGio.Value = Date.Today.AddHours(7)
                        d.dtpDenGio.Value = Date.Today.AddHours(8)
                        ' The practice pickers are ticked before their values are set.
                        ' TimeStartPractice is then expected as 13:00:00.
                        d.dtpTuGioKhac.Checked = True
                        d.dtpTuGioKhac.Value = Date.Today.AddHours(13)
                        d.dtpDenGioKhac.Checked = True
                        d.dtpDenGioKhac.Value = Date.Today.AddHours(14)
                        d.btnLuu.PerformClick()
                    End Sub)
                Dim row = saved().Rows(0)
                ' Typed 73 is stored as "72", Nam_hoc as the year string, and the practice start
                ' as 13:00:00.
                Assert.Equal({"72", namHoc, "13:00:00"}, {row("Tiet").ToString(), row("Nam_hoc").ToString(), row("TimeStartPractice").ToString()})
                ' the practice hours show as a row of their own; deleting it clears them only
                view.FocusedRowHandle = RowOf(view, "Gio_bat_dau", "13 giờ 00")
                ' The practice hours appear as a separate grid row of type "Thực hành", located by
                ' its start text.
                Assert.Equal("Thực hành", view.GetFocusedRowCellValue("Loai_gio"))
                ' Deleting that practice row after "Yes" clears TimeStartPractice. The next line
                ' reads Rows(0), which would throw if the whole row had gone.
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn8), "Yes")
                Assert.IsType(Of DBNull)(saved().Rows(0)("TimeStartPractice"))
                ' The main row is found by the ID captured before, since its Tiet is still the
                ' stored 72 plus one.
                view.FocusedRowHandle = RowOf(view, "ID", row("ID"))
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn7), "",
                    Sub(d As lorlaVia_DanhMucGioHocRangBuoc_Item)
                        ' The edit dialog must load the level that was saved.
                        Assert.Equal(he, CInt(d.luID_he.EditValue))
                        d.nrTiet.Value = 75
                        d.btnLuu.PerformClick()
                    End Sub)
                ' Typed 75 is stored as 74, one below.
                Assert.Equal(74, CInt(saved().Rows(0)("Tiet")))
                view.FocusedRowHandle = RowOf(view, "ID", row("ID"))
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn8), "Yes")
                ' Deleting the main row removes the stored row completely.
                Assert.Equal(0, saved().Rows.Count)
            End Using
        Finally
            ' Deleting by Ca 95 also catches the rows the dialog saved; the level row goes last.
            Connect.Execute("DELETE FROM dmGioHocRangBuoc WHERE Ca = 95" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 95" & vbCrLf &
                            "DELETE FROM dmHe WHERE ID_he = " & he)
        End Try
    End Sub

    <Fact>
    Public Sub DanhSachDotDangKyDuKien_AddsEditsAndDeletesAPlannedRound()
        ' The period's identity filters the saved query and is the value chosen in the dialog's
        ' luDot.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & Year & "-" & (Year + 1) & "', 1)")
        Dim saved = Function() Connect.SelectTable("SELECT Ky_dang_ky_du_kien, Mo_ta_chi_tiet, Chon_dang_ky FROM PLAN_HocKyDangKyDuKien_TC WHERE Ky_dang_ky = " & ky)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhSachDotDangKyDuKien()
                frm.Show()
                ' The screen is set to term 2 and Year, matching the inserted period, before row 0
                ' is focused.
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = Year
                Dim view = frm.grvDanhSach
                ' Row 0 is focused before the add. The last check expects row 0 to hold
                ' Ky_dang_ky_du_kien 0 once the period's only planned round is deleted.
                view.FocusedRowHandle = 0
                Dim seen = Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn13), "",
                    Sub(d As lorlaVia_DanhSachDotDangKyDuKien_Item)
                        d.luHocKy.EditValue = 2
                        d.luNamHoc.EditValue = Year
                        d.luDot.EditValue = ky
                        d.nrDot.Value = 2
                        d.txtMo_ta_chi_tiet.Text = "Dự kiến thử"
                        d.chkChon_dang_ky.Checked = True
                        d.btnLuu.PerformClick()
                    End Sub)
                ' No recorded dialog may begin with "Erro", a prefix that the error messages are
                ' checked against.
                Assert.DoesNotContain(seen, Function(s) s.StartsWith("Erro"))
                ' Identity of the saved planned round, used to find its grid row.
                Dim id = CInt(saved().Rows(0)("Ky_dang_ky_du_kien"))
                Assert.True(CBool(saved().Rows(0)("Chon_dang_ky")))
                view.FocusedRowHandle = RowOf(view, "Ky_dang_ky_du_kien", id)
                ' Dot_chinh 1 matches the Dot of the period inserted for this test.
                Assert.Equal(1, CInt(view.GetFocusedRowCellValue("Dot_chinh")))
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn14), "",
                    Sub(d As lorlaVia_DanhSachDotDangKyDuKien_Item)
                        ' The edit dialog keeps luDot disabled, so the period of a planned round
                        ' cannot change.
                        Assert.False(d.luDot.Enabled)
                        d.txtMo_ta_chi_tiet.Text = "Dự kiến sửa"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Equal("Dự kiến sửa", saved().Rows(0)("Mo_ta_chi_tiet"))
                view.FocusedRowHandle = RowOf(view, "Ky_dang_ky_du_kien", id)
                ' GridColumn15 deletes after the "Yes" confirmation.
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn15), "Yes")
                Assert.Equal(0, saved().Rows.Count)
                Assert.Equal(0, CInt(view.GetRowCellValue(0, "Ky_dang_ky_du_kien")))
            End Using
        Finally
            ' Planned rounds are deleted before their period.
            Connect.Execute("DELETE FROM PLAN_HocKyDangKyDuKien_TC WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    <Fact>
    Public Sub HinhThucThi_Phong_SavesTheRoomsChosenExamForm()
        ' Builds a chain of identities: campus, a building on it, a floor, an exam form, and a
        ' room joined to all three.
        Dim cs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'HT-CS', N'Cơ sở hình thức')")
        Dim nha = NewId("INSERT INTO dmToaNha (ID_co_so, Ten_nha) VALUES (" & cs & ", N'Nhà HT')")
        Dim tang = NewId("INSERT INTO dmTang (Ten_tang) VALUES (N'Tầng HT')")
        Dim hinhThuc = NewId("INSERT INTO dmHinhThucThi (Ten_hinh_thuc) VALUES (N'Thi máy thử')")
        Dim phong = NewId("INSERT INTO dmPhongHoc (So_phong, ID_co_so, ID_nha, ID_tang) VALUES (N'HT-101', " & cs & ", " & nha & ", " & tang & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            ' A Dialogs instance answers the message boxes of direct button presses, where Steps
            ' is not used. It is declared second, so End Using disposes it, stopping its timer,
            ' before the form.
            Using frm As New lorlaVia_HinhThucThi_Phong(), answer As New Dialogs()
                frm.Show()
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = RowOf(view, "ID_phong", phong)
                ' ShowEditor, setting ActiveEditor.EditValue and CloseEditor commit the exam form
                ' into the grid's data before btnCapNhat reads it.
                view.FocusedColumn = frm.GridColumn1
                view.ShowEditor()
                view.ActiveEditor.EditValue = hinhThuc
                view.CloseEditor()
                frm.btnCapNhat.PerformClick()
                ' The success message recorded by the Dialogs instance shows the update ran to
                ' completion.
                Assert.Contains(answer.Seen, Function(s) s.Contains("Thành công"))
                Assert.Equal(hinhThuc, CInt(Connect.ExecuteScalar("SELECT ID_hinh_thuc FROM dmPhongHoc WHERE ID_phong = " & phong)))
                ' After reloading, the row must show the exam form's name, Ten_hinh_thuc, not just
                ' its ID.
                frm.btnLoad.PerformClick()
                Assert.Equal("Thi máy thử", frm.grvDanhSach.GetRowCellValue(RowOf(frm.grvDanhSach, "ID_phong", phong), "Ten_hinh_thuc"))
            End Using
        Finally
            ' Deletes the room first, then the rows it refers to.
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & phong & vbCrLf & "DELETE FROM dmHinhThucThi WHERE ID_hinh_thuc = " & hinhThuc & vbCrLf &
                            "DELETE FROM dmTang WHERE ID_tang = " & tang & vbCrLf & "DELETE FROM dmToaNha WHERE ID_nha = " & nha & vbCrLf &
                            "DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & cs)
        End Try
    End Sub
    ' An administrative class's students marked under the planned subjects they registered in (all, or the approved
    ' ones only), with their credits and the codes of the other subjects they took.
    <Fact>
    Public Sub DangKyLopHocPhanTinChiChoNhieu_PrintsTheClassesRegistrations_AndTheApprovedOnes()
        ' A fixed year far from Year keeps these periods apart from the other tests' periods. The
        ' newer 2098-2099 period is why the tool bar's year is set explicitly further down.
        Const namHoc As String = "2097-2098"
        Dim he = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'KQ-Hệ')")
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'KQ-CN')")
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Ra_truong) VALUES (N'KQ-Lớp', " & he & ", 1, 2097, " & cn & ", 0)")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & namHoc & "', 1)")
        ' a newer period that the tool bar shows first
        Dim newer = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'2098-2099', 1)")
        ' 990081 is in the class's plan (PLAN_KeHoachMon) with 3 units, while 990082 is only
        ' registered, making it the "other subject" whose code is listed.
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990081, N'KQ-A', N'Môn kế hoạch'), (990082, N'KQ-B', N'Môn ngoài')" & vbCrLf &
                        "INSERT INTO PLAN_KeHoachMon (ID_lop, Hoc_ky, Nam_hoc, ID_mon, So_hoc_trinh) VALUES (" & lop & ", 1, N'" & namHoc & "', 990081, 3)")
        Dim ltc As New List(Of Integer)
        ' Each string is spliced in as "ID_mon, So_tin_chi". ltc(0) is the credit class of the
        ' planned subject (3 credits) and ltc(1) that of the other subject (2 credits).
        For Each m In {"990081, 3", "990082, 2"}
            Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi) VALUES (" & ky & ", " & m & ")")
            ltc.Add(NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & montc & ", N'KQ-L')"))
        Next
        ' Two students in the class, both with Trang_thai 0.
        For i As Integer = 1 To 2
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'KQ-SV" & i & "', N'KQ" & i & "', N'Sinh viên Kq" & i & "')" & vbCrLf &
                            "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'KQ-SV" & i & "', " & lop & ", 0)")
        Next
        ' the first student has the planned subject approved and the other not yet; the second the planned one, not yet approved
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Duyet) VALUES (N'KQ-SV1', " & ltc(0) & ", 0, 1), (N'KQ-SV1', " & ltc(1) & ", 0, 0), (N'KQ-SV2', " & ltc(0) & ", 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DangKyLopHocPhanTinChiChoNhieu(), answer As New Dialogs()
                frm.Show()
                ' Selects namHoc in the tool bar rather than the newer period shown first.
                frm.EssToolBarTC1.cmbNam_hoc.SelectedItem = namHoc
                ' Searches the class tree for the test class by name before printing.
                frm.TreeViewLop1.txtTimKiem.Text = "KQ-Lớp"
                frm.TreeViewLop1.btnSearch.PerformClick()
                ' For each student code, takes preview texts from that code onward, keeps the
                ' first 7, drops empty ones and joins them with spaces, giving one line per
                ' student.
                Dim rows = Function(preview As List(Of String)) {"KQ1", "KQ2"}.Select(Function(ma) String.Join(" ", preview.SkipWhile(Function(t) t <> ma).Take(7).Where(Function(t) t <> ""))).ToArray()
                frm.btnKetQuaDangKyMonHocLopHanhChinh.PerformClick()
                Dim texts = PlanTests.PreviewTexts()
                ' ToUpper lets the heading match whatever casing the report uses for the class
                ' name.
                Assert.Contains("KẾT QUẢ ĐĂNG KÝ MÔN HỌC LỚP KQ-LỚP", texts.Select(Function(t) t.ToUpper()))
                Assert.Contains("Môn kế hoạch", texts)
                ' KQ1 is marked x under the planned subject, lists the other code KQ-B, and has 3
                ' + 2 = 5 credits. KQ2 is marked x and has 3 credits.
                Assert.Equal({"KQ1 Sinh viên Kq1 x KQ-B, 5", "KQ2 Sinh viên Kq2 x 3"}, rows(texts))
                frm.btnKetQuaDuyetDangKyMonHoc.PerformClick()
                ' Approved registrations only: KQ1 keeps x and 3 because the unapproved KQ-B drops
                ' out, while KQ2, with nothing approved, shows 0 and no mark.
                Assert.Equal({"KQ1 Sinh viên Kq1 x 3", "KQ2 Sinh viên Kq2 0"}, rows(PlanTests.PreviewTexts()))
                ' Neither print raised a message box.
                Assert.Empty(answer.Seen)
            End Using
        Finally
            ' The KQ- and KQ-L prefixes catch every student and credit class row this test made;
            ' the two periods are deleted by ID.
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv LIKE N'KQ-SV%'" & vbCrLf & "DELETE FROM STU_DanhSach WHERE ID_sv LIKE N'KQ-SV%'" & vbCrLf &
                            "DELETE FROM STU_HoSoSinhVien WHERE ID_sv LIKE N'KQ-SV%'" & vbCrLf & "DELETE FROM PLAN_LopTinChi_TC WHERE Ten_lop_hp = N'KQ-L'" & vbCrLf &
                            "DELETE FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & ky & vbCrLf & "DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & lop & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon IN (990081, 990082)" & vbCrLf & "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky IN (" & ky & ", " & newer & ")" & vbCrLf &
                            "DELETE FROM STU_Lop WHERE ID_lop = " & lop & vbCrLf & "DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn & vbCrLf & "DELETE FROM dmHe WHERE ID_he = " & he)
        End Try
    End Sub
    ' The invigilators planned for an exam period: each room's exam with its week, day, time, candidates and two invigilators.
    <Fact>
    Public Sub GanCanBoCoiThiDuKien_PrintsThePlannedInvigilatorsOfThePeriodsRooms()
        ' A faculty with one department; its name is expected to be printed alongside the
        ' invigilators.
        Dim khoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa coi thi')")
        Dim bm = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'BM coi thi', " & khoa & ")")
        ' A year plan whose week rows give the printed week label.
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & Year & "-" & (Year + 1) & "')")
        Dim phong = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'IN-201')")
        ' The period is named '2' and runs from 1 to 20 December; the heading prints it as "ĐỢT
        ' II" with those dates.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay) VALUES (2, N'" & Year & "-" & (Year + 1) & "', N'2', '" & Year & "-12-01', '" & Year & "-12-20')")
        ' Week 15 runs from 8 to 14 December and contains the exam day, 10 December. Slot Tiet 96
        ' starts "9 giờ 30".
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & kh & ", 15, '" & Year & "-12-08', '" & Year & "-12-14')" & vbCrLf &
                        "INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (96, N'Ca in')" & vbCrLf & "INSERT INTO dmGioThi (Tiet, Ca, Gio_bat_dau) VALUES (96, 96, N'9 giờ 30')" & vbCrLf &
                        "INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990091, N'IN-M', N'Môn in coi thi')" & vbCrLf &
                        "INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm) VALUES (N'IN-CB1', N'IN-CB1', N'Giám thị Một', " & bm & "), (N'IN-CB2', N'IN-CB2', N'Giám thị Hai', " & bm & ")")
        ' The room's exam: one subject, 10 December, Tu_tiet 96 linking it to the slot, Si_so 2,
        ' room IN-201 and the two invigilators.
        Dim room = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, Ngay_thi, Tu_tiet, Si_so, ID_phong, ID_cb_coi_thi1, ID_cb_coi_thi2) VALUES (" & dot & ", N'990091', '" & Year & "-12-10', 96, 2, " & phong & ", N'IN-CB1', N'IN-CB2')")
        ' Two candidates, matching Si_so 2.
        Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv) VALUES (" & room & ", N'IN-SV1'), (" & room & ", N'IN-SV2')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_GanCanBoCoiThiDuKien()
                frm.Show()
                ' Term, year and period must be chosen before printing, so the print covers this
                ' period.
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = Year
                frm.luDot.EditValue = dot
                ' The print options dialog is handled by pressing btnIn; no other dialog is
                ' expected.
                Dim seen = Steps(Sub() frm.btnDanhSachCanBoCoiThiDuKien.PerformClick(), "", Sub(d As frmTuyChonInTCT) d.btnIn.PerformClick())
                Assert.Empty(seen)
            End Using
            ' Reads the preview texts after the form has been closed.
            Dim texts = PlanTests.PreviewTexts()
            Assert.Contains("(ĐỢT II: TỪ 01/12 ĐẾN 20/12)", texts)
            ' Takes 10 texts starting at the one that begins "Tuần 15" and joins them into one
            ' printed row.
            Dim row = String.Join(" ", texts.SkipWhile(Function(t) Not t.StartsWith("Tuần 15")).Take(10))
            ' DayOfWeek is Sunday = 0, so "Chủ nhật" comes first and 10 December maps to its day
            ' name.
            Dim thu = {"Chủ nhật", "Thứ hai", "Thứ ba", "Thứ tư", "Thứ năm", "Thứ sáu", "Thứ bảy"}(New Date(Year, 12, 10).DayOfWeek)
            ' Week with its dates, day, date, start, room, candidate count, the faculty name
            ' twice, then both invigilators.
            Assert.Equal("Tuần 15 (8 - 14/12/" & Year & ") " & thu & " 10/12/" & Year & " 9 giờ 30 IN-201 2 Khoa coi thi Khoa coi thi Giám thị Một Giám thị Hai", row)
        Finally
            ' Also removes rows in the CanBoCoiThiDuKien tables tied to the period, which the test
            ' never inserts itself; the DonVi rows go first, selected through their parent.
            Connect.Execute("DELETE FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_gan_cb IN (SELECT ID_gan_cb FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & dot & ")" & vbCrLf &
                            "DELETE FROM TCT_DotThi_CanBoCoiThiDuKien WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & room & vbCrLf &
                            "DELETE FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & dot & vbCrLf & "DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot & vbCrLf &
                            "DELETE FROM PLAN_GiaoVien WHERE ID_cb LIKE N'IN-CB%'" & vbCrLf & "DELETE FROM dmMonHoc WHERE ID_mon = 990091" & vbCrLf &
                            "DELETE FROM dmGioThi WHERE Tiet = 96" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 96" & vbCrLf & "DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & kh & vbCrLf &
                            "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh & vbCrLf & "DELETE FROM dmPhongHoc WHERE ID_phong = " & phong & vbCrLf &
                            "DELETE FROM dmBoMon WHERE ID_bm = " & bm & vbCrLf & "DELETE FROM dmKhoa WHERE ID_khoa = " & khoa)
        End Try
    End Sub
    ' A code too long for the column is refused with the database's message (the dialog stays open); a fitting one is saved.
    <Fact>
    Public Sub DanhMucCoSo_AddsACampus_AndEditsIt()
        ' An existing campus gives the grid a row to focus before adding.
        Connect.Execute("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'DC-CS1', N'Cơ sở có sẵn')")
        Dim saved = Function() Connect.SelectTable("SELECT Ten_co_so, Dia_chi, isNgoai_tinh FROM dmCoSoDaoTao WHERE Ma_co_so = N'DC-CS2'")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucCoSo()
                frm.Show()
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = RowOf(view, "Ma_co_so", "DC-CS1")
                ' Both saves run in one handler, because the dialog stays open after the refused
                ' save.
                Dim seen = Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn6), "",
                    Sub(d As lorlaVia_DanhMucCoSo_Item)
                        ' A code of 201 characters is expected to be too long for the column.
                        d.txtMa_co_so.Text = New String("X"c, 201)
                        d.btnLuu.PerformClick()
                        d.txtMa_co_so.Text = "DC-CS2"
                        d.txtTen_co_so.Text = "Cơ sở mới"
                        d.txtDia_chi.Text = "Số 1 phố Thử"
                        d.chkIsNgoai_tinh.Checked = True
                        d.btnLuu.PerformClick()
                    End Sub)
                ' ItemArray values become strings, so the stored bit reads "True".
                Assert.Equal({"Cơ sở mới", "Số 1 phố Thử", "True"}, saved().Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
                ' Exactly two message boxes, in order: the refusal without "Thành công", then the
                ' success.
                Assert.Equal({False, True}, seen.Select(Function(x) x.Contains("Thành công")).ToArray())
                view.FocusedRowHandle = RowOf(view, "Ma_co_so", "DC-CS2")
                ' The edit dialog must load the ticked checkbox from the stored row.
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn7), "",
                    Sub(d As lorlaVia_DanhMucCoSo_Item)
                        Assert.True(d.chkIsNgoai_tinh.Checked)
                        d.txtTen_co_so.Text = "Cơ sở đổi tên"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Equal("Cơ sở đổi tên", saved().Rows(0)("Ten_co_so"))
                ' The grid row must show the new name without a manual reload.
                Assert.Equal("Cơ sở đổi tên", view.GetRowCellValue(RowOf(view, "Ma_co_so", "DC-CS2"), "Ten_co_so"))
            End Using
        Finally
            ' The LIKE pattern removes both the existing campus and the added one.
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE Ma_co_so LIKE N'DC-CS%'")
        End Try
    End Sub
    ' A period's registrations are backed up, changed, brought back from the backup, and the backup is deleted.
    <Fact>
    Public Sub DanhSachDotDangKy_RestoresAPeriodsRegistrationsFromItsBackup_AndDeletesTheBackup()
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & Year & "-" & (Year + 1) & "', 1)")
        ' ID_mon 990101 has no dmMonHoc row here, since only the registration chain matters to
        ' this test.
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky) VALUES (990101, " & ky & ")")
        Dim loptc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc) VALUES (" & montc & ")")
        ' The registration's ID must come back unchanged after the restore.
        Dim reg = NewId("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc) VALUES (N'RS-SV1', " & loptc & ")")
        ' Lists the class's registrations as "ID:ID_sv" joined by commas, so one string shows both
        ' which rows and whose.
        Dim registered = Function() String.Join(",", Connect.SelectTable("SELECT ID, ID_sv FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & loptc).Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
        ' Reads the backup records kept for this period.
        Dim backup = Function() Connect.SelectTable("SELECT Ten_bang_backup FROM PLAN_DanhSachKyDangKyBackup WHERE Ky_dang_ky = " & ky)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhSachDotDangKy()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = Year
                ' the list is read when the term changes
                frm.cmbHoc_ky.SelectedValue = 1
                ' Going through term 1 first makes sure the value really changes to 2, which fires
                ' the reload.
                frm.cmbHoc_ky.SelectedValue = 2
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = 0
                ' GridColumn18 takes the backup after "Yes", leaving exactly one backup record.
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn18), "Yes")
                Assert.Equal(1, backup().Rows.Count)
                ' Changes the data after the backup: the original registration is deleted and
                ' RS-SV2 added, so the restore has a visible effect.
                Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID = " & reg & vbCrLf & "INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc) VALUES (N'RS-SV2', " & loptc & ")")
                ' GridColumn19 opens the restore dialog, and "Yes" answers the confirmations its
                ' buttons raise.
                Steps(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn19), "Yes",
                    Sub(d As lorlaVia_RetoreDuLieuSinhVienDangKy)
                        ' Presses a cell of the backup list, finding the column by its editor.
                        Dim press = Sub(edit As Object) CatalogueScreenTests.PressCell(d.grvDanhSach, d.grvDanhSach.Columns.First(Function(c) c.ColumnEdit Is edit))
                        d.grvDanhSach.FocusedRowHandle = 0
                        press(d.btnRetore)
                        ' After the restore, only the original row is left, with the same ID and
                        ' RS-SV1; RS-SV2 is gone.
                        Assert.Equal(reg & ":RS-SV1", registered())
                        ' Deletes the backup; both its record and its table must be gone
                        ' afterwards.
                        press(d.btnXoa)
                    End Sub)
            End Using
            Assert.Equal(0, backup().Rows.Count)
            Assert.Empty(Connect.SelectTable("SELECT name FROM sys.tables WHERE name LIKE N'stu_danhsachloptinchi_2%'").Rows)
        Finally
            ' Drops any backup table still named by a record, before the records themselves are
            ' deleted.
            For Each r As DataRow In backup().Rows
                Connect.Execute("DROP TABLE " & CStr(r(0)))
            Next
            Connect.Execute("DELETE FROM PLAN_DanhSachKyDangKyBackup WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & loptc & vbCrLf &
                            "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & loptc & vbCrLf &
                            "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf &
                            "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub
    ' The grid export shared by the catalogue screens writes the list as shown (the file is then opened by the desktop).
    <Fact>
    Public Sub DanhMucGioThi_ExportsTheListToExcel()
        ' A unique temporary .xlsx path, typed into the save dialog through the "Save=" answer.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "giothi_" & Guid.NewGuid().ToString("N") & ".xlsx")
        ' A known slot row that the exported sheet must contain.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (98, N'Ca xuất')" & vbCrLf & "INSERT INTO dmGioThi (Tiet, Ca, Gio_bat_dau) VALUES (79, 98, N'6 giờ 15')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioThi()
                frm.Show()
                ' opening the written file goes through xdg-open, which a machine without a desktop lacks
                Steps(Sub()
                          Try
                              frm.btnXuatExcel.PerformClick()
                          Catch ex As ComponentModel.Win32Exception
                          End Try
                      End Sub, "Save=" & file)
            End Using
            ' Opens the written workbook with EPPlus and collects the text of its first sheet's
            ' cells.
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim texts = pkg.Workbook.Worksheets(1).Cells.Select(Function(c) c.Text).ToList()
                Assert.Contains("Ca xuất", texts)
                Assert.Contains("6 giờ 15", texts)
            End Using
        Finally
            ' File.Delete does not throw when the file is missing, so cleanup also works if the
            ' export failed.
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM dmGioThi WHERE Ca = 98" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 98")
        End Try
    End Sub
    ' The automatic registration of the ticked classes: each student goes into the class's credit class, unless already in it.
    <Fact>
    Public Sub DangKyLopHocPhanTinChiChoNhieu_RegistersTheTickedClassesStudentsAutomatically()
        Const namHoc As String = "2096-2097"
        Dim he = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'TD-Hệ')")
        Dim khoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'TD-Khoa')")
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'TD-CN')")
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, ID_chuyen_nganh, Khoa_hoc, Ra_truong) VALUES (N'TD-Lớp', " & he & ", " & khoa & ", " & cn & ", 2096, 0)")
        ' Period dates from September to December, with ky used for the credit subject.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '2096-09-01', '2096-12-31')")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990151, N'TD-M', N'Môn tự động')" & vbCrLf &
                        "INSERT INTO PLAN_KeHoachMon (ID_lop, Hoc_ky, Nam_hoc, ID_mon) VALUES (" & lop & ", 1, N'" & namHoc & "', 990151)")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi) VALUES (" & ky & ", 990151, 3)")
        ' ID_lops holds the class's ID as text, tying the credit class to the class.
        Dim ltc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop, ID_lops) VALUES (" & montc & ", N'TD-L1', 1, 0, N'" & lop & "')")
        For i As Integer = 1 To 2
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'TD-SV" & i & "', N'TD" & i & "', N'Sinh viên tự động " & i & "')" & vbCrLf &
                            "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'TD-SV" & i & "', " & lop & ", 0)")
        Next
        ' TD-SV2 is already registered and approved, so the run must report that student as
        ' registered before.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Duyet) VALUES (N'TD-SV2', " & ltc & ", 0, 1)")
        ' Filled by the handler and checked only after the form has closed.
        Dim log As String() = Nothing
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DangKyLopHocPhanTinChiChoNhieu()
                frm.Show()
                frm.EssToolBarTC1.cmbNam_hoc.SelectedItem = namHoc
                Steps(Sub() frm.btnDangKyTuDong.PerformClick(), "",
                    Sub(d As frmDangKyTuDong)
                        Dim classes = d.grvDanhSachLop
                        ' Ticks the test class's Chon cell so the run covers that class.
                        classes.SetRowCellValue(RowOf(classes, "ID_lop", lop), "Chon", True)
                        d.btnExcel.PerformClick()
                        ' Polls with DoEvents for up to 30 seconds, until the result grid has a
                        ' data source.
                        Dim until = Date.Now.AddSeconds(30)
                        While d.grcLyDo.DataSource Is Nothing AndAlso Date.Now < until
                            Application.DoEvents()
                        End While
                        ' If the data source never arrived, CType gives Nothing and .Rows throws,
                        ' which Steps rethrows as the failure. Lines are sorted so the order of
                        ' the comparison is fixed.
                        log = CType(d.grcLyDo.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Ma_sv")) & ": " & CStr(r("Ly_do"))).OrderBy(Function(x) x).ToArray()
                    End Sub)
            End Using
            Assert.Equal({"TD1: Đăng ký thành công.", "TD2: Đã được đăng ký từ trước."}, log)
            ' Two active registrations: TD-SV2's earlier one plus TD-SV1's new one.
            Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM STU_DanhSachLopTinChi WHERE Huy_dang_ky = 0 AND ID_lop_tc = " & ltc)))
        Finally
            ' Deletes temp0.xls to temp20.xls in the startup folder; missing files are ignored.
            For i As Integer = 0 To 20
                IO.File.Delete(IO.Path.Combine(Application.StartupPath, "temp" & i & ".xls"))
            Next
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & ltc & vbCrLf & "DELETE FROM STU_DanhSach WHERE ID_lop = " & lop & vbCrLf &
                            "DELETE FROM STU_HoSoSinhVien WHERE ID_sv LIKE N'TD-SV%'" & vbCrLf & "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc & vbCrLf &
                            "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf & "DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & lop & vbCrLf &
                            "DELETE FROM dmMonHoc WHERE ID_mon = 990151" & vbCrLf & "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM STU_Lop WHERE ID_lop = " & lop & vbCrLf & "DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn & vbCrLf &
                            "DELETE FROM dmKhoa WHERE ID_khoa = " & khoa & vbCrLf & "DELETE FROM dmHe WHERE ID_he = " & he)
        End Try
    End Sub
    ' A subject whose every section clashes with the student's timetable is logged, and the subjects after it are still registered.
    <Fact>
    Public Sub DangKyTuDong_GoesOnToTheNextSubjectAfterOneWithNoFreeSection()
        Const namHoc As String = "2095-2096"
        Dim he = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'TK-Hệ')")
        Dim khoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'TK-Khoa')")
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'TK-CN')")
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, ID_chuyen_nganh, Khoa_hoc, Ra_truong) VALUES (N'TK-Lớp', " & he & ", " & khoa & ", " & cn & ", 2095, 0)")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '2095-09-01', '2095-12-31')")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990155, N'TK-A', N'A môn trùng'), (990156, N'TK-B', N'B môn trống'), (990157, N'TK-C', N'C môn đã học')" & vbCrLf &
                        "INSERT INTO PLAN_KeHoachMon (ID_lop, Hoc_ky, Nam_hoc, ID_mon) VALUES (" & lop & ", 1, N'" & namHoc & "', 990155)" & vbCrLf &
                        "INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'TK-SV1', N'TK1', N'Sinh viên trùng lịch')" & vbCrLf &
                        "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'TK-SV1', " & lop & ", 0)")
        ' Sections A1 and A2 (class's) and C1 (another class's, the student's) meet on Monday, periods 1-3; B1 has no session.
        Dim montc = {990155, 990156, 990157}.Select(Function(m) NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi) VALUES (" & ky & ", " & m & ", 3)")).ToArray()
        ' Each pair is {index into montc, section number}: A1, A2, B1, C1, with names such as
        ' "TK-L01". C's ID_lops is "0", so C1 is tied to no class.
        Dim ltc = {({0, 1}), ({0, 2}), ({1, 1}), ({2, 1})}.Select(Function(x) NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop, ID_lops) VALUES (" & montc(x(0)) & ", N'TK-L" & x(0) & x(1) & "', " & x(1) & ", 0, N'" & If(x(0) = 2, "0", CStr(lop)) & "')")).ToArray()
        ' Sessions on Thu 2, Tiet 1, 3 periods all term for A1, A2 and C1. B1 has none.
        For Each l In {ltc(0), ltc(1), ltc(3)}
            Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & l & ", 2, 1, 3, '2095-09-01', '2095-12-31')")
        Next
        ' The student already attends C1, so both A sections clash with it.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Duyet) VALUES (N'TK-SV1', " & ltc(3) & ", 0, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DangKyLopHocPhanTinChiChoNhieu()
                frm.Show()
                frm.EssToolBarTC1.cmbNam_hoc.SelectedItem = namHoc
                Steps(Sub() frm.btnDangKyTuDong.PerformClick(), "",
                    Sub(d As frmDangKyTuDong)
                        d.grvDanhSachLop.SetRowCellValue(RowOf(d.grvDanhSachLop, "ID_lop", lop), "Chon", True)
                        d.btnExcel.PerformClick()
                        Dim until = Date.Now.AddSeconds(30)
                        While d.grcLyDo.DataSource Is Nothing AndAlso Date.Now < until
                            Application.DoEvents()
                        End While
                    End Sub)
            End Using
            ' Expects B1 and C1 only: A is skipped for clashing, and B after it is still
            ' registered. ORDER BY relies on ltc(2) being below ltc(3) in insertion order.
            Assert.Equal({ltc(2), ltc(3)}, Connect.SelectTable("SELECT ID_lop_tc FROM STU_DanhSachLopTinChi WHERE Huy_dang_ky = 0 AND ID_sv = N'TK-SV1' ORDER BY ID_lop_tc").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        Finally
            For i As Integer = 0 To 20
                IO.File.Delete(IO.Path.Combine(Application.StartupPath, "temp" & i & ".xls"))
            Next
            Dim ltcs = String.Join(",", ltc)
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc IN (" & ltcs & ")" & vbCrLf & "DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (" & ltcs & ")" & vbCrLf &
                            "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN (" & ltcs & ")" & vbCrLf & "DELETE FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM STU_DanhSach WHERE ID_lop = " & lop & vbCrLf & "DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'TK-SV1'" & vbCrLf &
                            "DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & lop & vbCrLf & "DELETE FROM dmMonHoc WHERE ID_mon IN (990155, 990156, 990157)" & vbCrLf &
                            "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf & "DELETE FROM STU_Lop WHERE ID_lop = " & lop & vbCrLf &
                            "DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn & vbCrLf & "DELETE FROM dmKhoa WHERE ID_khoa = " & khoa & vbCrLf & "DELETE FROM dmHe WHERE ID_he = " & he)
        End Try
    End Sub
    <Fact>
    Public Sub DanhSachDotDangKy_ListsTheYearPlansAndTheWeeksOfTheFocusedOne()
        Const namHoc As String = "2093-2094"
        ' plan(0) is the ID_kh used to find the year row.
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim caption As String = Nothing
            Using frm As New lorlaVia_DanhSachDotDangKy()
                frm.Show()
                Steps(Sub() frm.btnKeHoachNamDanhSach.PerformClick(), "",
                    Sub(d As lorlaVia_DanhSachKeHoachNam)
                        ' Focusing the year row fills the week grid, whose caption is read here.
                        d.grvDanhSachNam.FocusedRowHandle = RowOf(d.grvDanhSachNam, "ID_kh", plan(0))
                        caption = d.grvDanhSachTuan.ViewCaption
                    End Sub)
            End Using
            Assert.Equal("Kế hoạch năm " & namHoc & " có 2 tuần", caption)
        Finally
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
    ' A student's registration deleted from the plan screen frees its place, and the history shows it before and after.
    <Fact>
    Public Sub TheoKeHoach_DeletesTheStudentsRegistration_AndShowsItsHistory()
        ' VB names ignore case, so this local year hides the shared Year field inside this test
        ' and is five years ahead, not four.
        Dim year As Integer = Date.Now.Year + 5
        Dim namHoc = year & "-" & (year + 1)
        Dim he = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'XK-Hệ')")
        Dim khoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'XK-Khoa')")
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'XK-CN')")
        ' ID_dt 99902 ties the class, the student's ID_dt_sv and the PLAN_ChuongTrinhDaoTaoChiTiet
        ' row together.
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_dt, Tinh_chat, Ra_truong) VALUES (N'XK-Lớp', " & he & ", " & khoa & ", 2099, " & cn & ", 99902, 0, 0)")
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'XK-SV1', N'XK1', N'Sinh viên xoá')" & vbCrLf &
                        "INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai, ID_dt_sv) VALUES (N'XK-SV1', " & lop & ", 0, 99902)")
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '" & year & "-09-01', '" & year & "-12-31')")
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ky_hieu, Ten_mon) VALUES (990161, N'XK-M', N'Môn xoá đăng ký')" & vbCrLf &
                        "INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (99902, 990161, 1, 3)")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, Ky_hieu_lop_tc) VALUES (" & ky & ", 990161, 3, N'XK-M')")
        Connect.Execute("INSERT INTO PLAN_PhamViDangKy_TC (ID_mon_tc, ID_he, Khoa_hoc, ID_khoa, ID_nganh, ID_chuyen_nganh) VALUES (" & montc & ", 0, 0, 0, 0, 0)")
        ' 40 places with 39 free, one being taken by the registration inserted next.
        Dim ltc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, isThuc_hanh, ID_lop_lt, Huy_lop, So_sv_max, Cho_trong, ID_lops) VALUES (" & montc & ", N'XK-L1', 1, 0, 0, 0, 40, 39, N'" & lop & "')")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc, Tu_ngay, Den_ngay) VALUES (" & ltc & ", 0, 0, 3, 0, '" & year & "-09-01', '" & year & "-12-31')" & vbCrLf &
                        "INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Rut_bot_hoc_phan, Duyet) VALUES (N'XK-SV1', " & ltc & ", 0, 0, 1)")
        ' Reads the log dialog: its first control is a SplitContainer, each panel's first control
        ' a DataGridView bound to a DataTable, and the result is their row counts.
        Dim history = Function(d As lorlaVia_DanhSachLopHocPhan_TinChi_Log) {CType(d.Controls(0), SplitContainer).Panel1, CType(d.Controls(0), SplitContainer).Panel2}.Select(Function(p) CType(CType(p.Controls(0), DataGridView).DataSource, DataTable).Rows.Count).ToArray()
        Dim before As Integer() = Nothing, after As Integer() = Nothing
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach()
                frm.Show()
                frm.cmbNamHoc.SelectedValue = year
                frm.cmbHocKy.SelectedValue = 1
                frm.luDot.EditValue = ky
                frm.txtMa_sv.Text = "XK1"
                ' Calls the protected OnKeyDown through reflection with Enter, raising the text
                ' box's KeyDown as a keypress would.
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.txtMa_sv, {New KeyEventArgs(Keys.Enter)})
                ' Counts taken before the delete.
                Steps(Sub() frm.btnLichSu.PerformClick(), "", Sub(d As lorlaVia_DanhSachLopHocPhan_TinChi_Log) before = history(d))
                frm.bgrvDanhSach.FocusedRowHandle = 0
                ' colXoa deletes the focused registration after "Yes".
                Dim seen = Steps(Sub() CatalogueScreenTests.PressCell(frm.bgrvDanhSach, frm.colXoa), "Yes")
                Assert.Contains(seen, Function(x) x.Contains("Xóa Đăng kí lớp học phần cho sinh viên thành công"))
                Steps(Sub() frm.btnLichSu.PerformClick(), "", Sub(d As lorlaVia_DanhSachLopHocPhan_TinChi_Log) after = history(d))
            End Using
            ' registrations, then log lines: the registration is gone and its deletion logged
            Assert.Equal({1, 0}, before)
            ' After the delete: 0 registrations and 1 log line.
            Assert.Equal({0, 1}, after)
            ' Freeing the place brings Cho_trong from 39 back to 40.
            Assert.Equal(40, CInt(Connect.ExecuteScalar("SELECT Cho_trong FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc)))
        Finally
            ' Also deletes Log_DangKy_TC rows, which the deletion writes for the student.
            Connect.Execute("DELETE FROM Log_DangKy_TC WHERE ID_sv = N'XK-SV1'" & vbCrLf & "DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = N'XK-SV1'" & vbCrLf &
                            "DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & ltc & vbCrLf & "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc & vbCrLf &
                            "DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & montc & vbCrLf & "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & montc & vbCrLf &
                            "DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 99902" & vbCrLf & "DELETE FROM dmMonHoc WHERE ID_mon = 990161" & vbCrLf &
                            "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf & "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh & vbCrLf &
                            "DELETE FROM STU_DanhSach WHERE ID_sv = N'XK-SV1'" & vbCrLf & "DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'XK-SV1'" & vbCrLf &
                            "DELETE FROM STU_Lop WHERE ID_lop = " & lop & vbCrLf & "DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn & vbCrLf &
                            "DELETE FROM dmKhoa WHERE ID_khoa = " & khoa & vbCrLf & "DELETE FROM dmHe WHERE ID_he = " & he)
        End Try
    End Sub

    ' (Menu 413) A two-hour exam slot: its length is kept, so a later start moves the end by two hours.
    <Fact>
    Public Sub DanhMucGioThi_ATwoHourSlotsEndFollowsItsStart()
        ' A Tiet 84 slot in shift 89 gives the grid a row to focus.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (89, N'Ca thi dài')" & vbCrLf &
                        "INSERT INTO dmGioThi (Tiet, Ca, Gio_bat_dau) VALUES (84, 89, N'6 giờ 00')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioThi()
                frm.Show()
                ' The stored 84 row is shown as 85.
                frm.grvDanhSach.FocusedRowHandle = RowOf(frm.grvDanhSach, "Tiet", 85)
                Steps(Sub() CatalogueScreenTests.PressCell(frm.grvDanhSach, frm.GridColumn6), "",
                    Sub(d As lorlaVia_DanhMucGioThi_Item)
                        d.nrTiet.Value = 87
                        d.luCa.EditValue = 89
                        ' The end is set two hours after 7:00; moving the start to 8:00 afterwards
                        ' must carry the end along.
                        d.dtpTuGio.Value = Date.Today.AddHours(7)
                        d.dtpDenGio.Value = Date.Today.AddHours(9)
                        d.dtpTuGio.Value = Date.Today.AddHours(8)
                        d.btnLuu.PerformClick()
                    End Sub)
            End Using
            ' "100000" is the end as digits for 10:00:00, two hours after 8:00; typed Tiet 87 is
            ' stored as 86.
            Assert.Equal("100000", Connect.ExecuteScalar("SELECT Gio_ket_thuc_code FROM dmGioThi WHERE Tiet = 86 AND Ca = 89"))
        Finally
            Connect.Execute("DELETE FROM dmGioThi WHERE Ca = 89" & vbCrLf & "DELETE FROM dmCaHoc WHERE Ca = 89")
        End Try
    End Sub

    ' (Menu 413, Cài đặt ký hiệu) An exam slot symbol added and then saved again from the same dialog is stored once.
    <Fact>
    Public Sub DanhMucKyHieuGioThi_ASecondSaveAfterAnAdd_StoresTheSymbolOnce()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucGioThi()
                frm.Show()
                Steps(Sub() frm.btnCaiDatKyHieu.PerformClick(), "",
                    Sub(s As lorlaVia_DanhMucKyHieuGioThi)
                        s.grvDanhSach.FocusedRowHandle = 0
                        ' In the symbol list, GridColumn6 is the cell that opens the item dialog.
                        CatalogueScreenTests.PressCell(s.grvDanhSach, s.GridColumn6)
                    End Sub,
                    Sub(d As lorlaVia_DanhMucKyHieuGioThi_Item)
                        d.nrTuTiet.Value = 1
                        d.nrDenTiet.Value = 3
                        d.txtKy_hieu.Text = "KH-2L"
                        d.btnLuu.PerformClick()
                        ' A second save right after the first must not add another row.
                        d.btnLuu.PerformClick()
                    End Sub)
            End Using
            ' The symbol is stored exactly once.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM TCT_KyHieuGioThi WHERE Ky_hieu = N'KH-2L'")))
        Finally
            Connect.Execute("DELETE FROM TCT_KyHieuGioThi WHERE Ky_hieu = N'KH-2L'")
        End Try
    End Sub
End Class
