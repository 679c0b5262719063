' Drives the planning settings screens end to end against the database. Each test inserts its own
' rows, signs in as admin and works a form through its controls. It then reads the tables back and
' deletes its rows in a Finally block, children before parents. Modal acts on dialogs that block
' the test's call, using a timer that keeps firing inside the dialog's message loop. EditAndSave
' puts one value into a grid row and clicks a save button. Being in the Program collection, these
' tests are not run by xUnit in parallel with other tests of that collection.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Parameter screens: a value edited in the grid is written back by the save button; the receipt settings
' are changed per programme through the row's button; a registration period's description is edited.
<Collection("Program")>
Public Class SettingsTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>Runs the action on each modal form that opens (each time it shows), then closes it.</summary>
    Private Class Modal
        Implements IDisposable
        ''' <summary>
        ''' One entry per showing of a modal form: its caption, a colon, then the texts of its
        ''' labels joined by spaces, so tests can check which messages appeared.
        ''' </summary>
        Public ReadOnly Seen As New List(Of String)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread and keeps ticking while ShowDialog or a
        ''' nested dialog runs its own message loop, which is what lets the test reach a form that
        ''' has blocked its call.
        ''' </summary>
        Private ReadOnly mTimer As New Timer With {.Interval = 50}
        ''' <summary>
        ''' Forms already taken up; HashSet.Add returns False for a member, so each showing is
        ''' handled once even though ticks repeat every 50 ms.
        ''' </summary>
        Private ReadOnly mDone As New HashSet(Of Form)
        Public Sub New(act As Action(Of Form))
            AddHandler mTimer.Tick, Sub()
                                        ' ToList evaluates the filter, with its Add side effect,
                                        ' over the open forms before any action runs.
                                        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso mDone.Add(x)).ToList()
                                            Seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                            ' Dropping the form on close lets a later showing of
                                            ' the same instance be handled again, which the
                                            ' period-rules test relies on when its dialog reopens.
                                            AddHandler f.FormClosed, Sub() mDone.Remove(f)
                                            ' BeginInvoke lets the tick handler end at once; the
                                            ' action runs later from the message queue, so any
                                            ' dialog it opens is caught by a later tick, and the
                                            ' form is then closed unless it was disposed.
                                            f.BeginInvoke(Sub()
                                                              act(f)
                                                              If Not f.IsDisposed Then f.Close()
                                                          End Sub)
                                        Next
                                    End Sub
            mTimer.Start()
        End Sub
        ''' <summary>
        ''' Once the timer is disposed, modals shown afterwards are no longer handled.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            mTimer.Dispose()
        End Sub
    End Class

    ''' <summary>Edits the value of the test's row in the screen's grid and presses the screen's save button.</summary>
    Private Shared Sub EditAndSave(view As DevExpress.XtraGrid.Views.Grid.GridView, id As Integer, field As String, value As Object, save As Button)
        ' Data rows keep handles 0 to DataRowCount-1, and First throws if no row carries the id,
        ' so the test fails early when its row is not listed.
        view.ExpandAllGroups()
        Dim h = Enumerable.Range(0, view.DataRowCount).First(Function(r) CInt(view.GetRowCellValue(r, "ID")) = id)
        view.FocusedRowHandle = h
        view.SetRowCellValue(h, field, value)
        ' The Dialogs instance lives only around the click, so it covers just what the save button
        ' shows.
        Using answer As New Dialogs()
            save.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ThietLapBienLaiDanhSach_ChangesAProgrammesReceiptSettingsThroughItsRowButton()
        ' All three receipt flags start off, so every True read later can only come from the
        ' dialog.
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ biên lai thử')")
        Connect.Execute("INSERT INTO dmBienLaiThietLap (ID_he, Cho_phep_nop_online, Thu_hoc_phi, Thu_khoan_khac) VALUES (" & idHe & ", 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThietLapBienLaiDanhSach()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' Focusing the test's row and the button column, then opening the editor, exposes
                ' the editor's button as a child control of ActiveEditor.
                view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).First(Function(r) CInt(view.GetRowCellValue(r, "ID_he")) = idHe)
                view.FocusedColumn = frm.GridColumn7
                view.ShowEditor()
                ' Modal must exist before the click, because the row button shows the receipt
                ' dialog and does not return until it closes. Two flags are ticked and saved and
                ' the third is left off.
                Using m As New Modal(Sub(f)
                                         Dim d = TryCast(f, lorlaVia_ThietLapBienLai)
                                         If d Is Nothing Then Return
                                         d.chkChoPhepNopOnline.Checked = True
                                         d.chkThuHocPhi.Checked = True
                                         d.btnLuu.PerformClick()
                                     End Sub)
                    view.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
                End Using
                ' The focused grid row reflects the change once the dialog closes, without
                ' reopening the screen.
                Assert.True(CBool(view.GetFocusedDataRow()("Cho_phep_nop_online")))
            End Using
            Dim row = Connect.SelectTable("SELECT Cho_phep_nop_online, Thu_hoc_phi, Thu_khoan_khac, Log FROM dmBienLaiThietLap WHERE ID_he = " & idHe).Rows(0)
            ' True, True, False: the two ticked flags and the untouched one, followed by the log
            ' text written for the signed-in admin.
            Assert.Equal({True, True, False}, {CBool(row(0)), CBool(row(1)), CBool(row(2))})
            Assert.Equal("admin cập nhật", row("Log"))
        Finally
            Connect.Execute("DELETE FROM dmBienLaiThietLap WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    <Fact>
    Public Sub ThietLapThamSo_DangKyTinChi_DanhSach_AddsARuleForEachCohortOfTheProgramme()
        ' Two classes of this programme, with cohorts 46 and 47, are what the rule screen is
        ' expected to fan out over.
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ quy định thử')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa quy định thử')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'2090-2091', 1)")
        Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, ID_chuyen_nganh, Khoa_hoc, Ra_truong) VALUES (N'ST-L46', " & idHe & ", " & idKhoa & ", 0, 46, 0), (N'ST-L47', " & idHe & ", " & idKhoa & ", 0, 47, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThietLapThamSo_DangKyTinChi_DanhSach()
                frm.Show()
                ' Counts showings of the rule dialog only; other modals reaching the action are
                ' just recorded and closed by Modal.
                Dim shown As Integer = 0
                Using m As New Modal(Sub(f)
                                         Dim d = TryCast(f, lorlaVia_ThietLapThamSo_DangKyTinChi)
                                         If d Is Nothing Then Return
                                         shown += 1
                                         ' shown again after the save: left through its close box
                                         If shown = 2 Then Return
                                         If shown > 2 Then d.cmdClose.PerformClick() : Return
                                         ' First showing: period, programme, department 0, credit
                                         ' bounds and the first date window, then save.
                                         d.cmbKy_dang_ky.SelectedValue = ky
                                         d.cmbID_he.SelectedValue = idHe
                                         d.cmbID_khoa.SelectedValue = 0
                                         d.txtSo_tc_min_bt.Text = "10" : d.txtSo_tc_max_bt.Text = "25"
                                         d.txtSo_tc_min_yeu.Text = "8" : d.txtSo_tc_max_yeu.Text = "14"
                                         d.dtpTu_ngay1.Value = New Date(2090, 8, 1) : d.dtpTu_ngay1.Checked = True
                                         d.dtpDen_ngay1.Value = New Date(2090, 8, 15) : d.dtpDen_ngay1.Checked = True
                                         d.cmdSave.PerformClick()
                                     End Sub)
                    ' cmdAdd returns only after the dialog sequence ends. Exactly two showings are
                    ' expected, and no Seen entry may start with the checked caption.
                    frm.cmdAdd.PerformClick()
                    Assert.Equal(2, shown)
                    Assert.DoesNotContain(m.Seen, Function(s) s.StartsWith("Lưu ý"))
                End Using
                ' One rule per cohort, each with the typed maximum of 25, read in cohort order as
                ' 46:25 and 47:25.
                Dim rules = Connect.SelectTable("SELECT Khoa_hoc, So_hoc_trinh_max_bt FROM PLAN_QuyDinhSoTinChi_TC WHERE ID_he = " & idHe & " AND Ky_dang_ky = " & ky & " ORDER BY Khoa_hoc")
                Assert.Equal({"46:25", "47:25"}, rules.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
                ' Querying the DataView's underlying table skips any view filter; two rows of the
                ' programme mean the list was refreshed with both rules.
                Dim shownRows = CType(frm.grvDanhSach.DataSource, DataView).Table.Select("ID_he = " & idHe)
                Assert.Equal(2, shownRows.Length)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_QuyDinhSoTinChi_TC WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    <Fact>
    Public Sub TaoHocKyDangKy_SuaMoTa_ShowsAndSavesTheDescriptionOfTheChosenPeriod()
        ' A school year five years ahead (in 2025 this gives 2030-2031) keeps the period apart
        ' from other data.
        Dim namHoc = (Date.Now.Year + 5) & "-" & (Date.Now.Year + 6)
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Mo_ta_chi_tiet) VALUES (2, N'" & namHoc & "', 3, N'Mô tả cũ')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_TaoHocKyDangKy_SuaMoTa(), answer As New Dialogs()
                frm.Show()
                ' Picking term 2, the year and dot 3 matches the inserted row; the assertion shows
                ' the choice alone loads its stored description.
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbNam_hoc.SelectedValue = namHoc
                frm.cmbDot.SelectedItem = "3"
                Assert.Equal("Mô tả cũ", frm.txtMo_ta_chi_tiet.Text)
                frm.txtMo_ta_chi_tiet.Text = "Đợt đăng ký bổ sung"
                frm.cmdAdd.PerformClick()
            End Using
            ' The new text is read straight from the table after the form is gone.
            Assert.Equal("Đợt đăng ký bổ sung", Connect.ExecuteScalar("SELECT Mo_ta_chi_tiet FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky))
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    <Fact>
    Public Sub TaoHocKyDangKy_SuaMoTa_OpenedForAPeriod_ShowsThatPeriodAndItsDescription()
        Dim namHoc = (Date.Now.Year + 5) & "-" & (Date.Now.Year + 6)
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Mo_ta_chi_tiet) VALUES (2, N'" & namHoc & "', 3, N'Mô tả cũ')")
        ' Filled from inside the dialog, since ShowDialog blocks until Modal closes the form.
        Dim shown As String = ""
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_TaoHocKyDangKy_SuaMoTa(), m As New Modal(Sub(f)
                                                                                   Dim d = TryCast(f, lorlaVia_TaoHocKyDangKy_SuaMoTa)
                                                                                   If d IsNot Nothing Then shown = String.Join("|", d.cmbDot.Text, d.cmbHoc_ky.Text, d.cmbNam_hoc.Text, d.txtMo_ta_chi_tiet.Text)
                                                                               End Sub)
                ' The expected string reads dot, term, year and description from the form's
                ' controls and must match the inserted row's values.
                frm.ShowDialog(3, 2, namHoc, Date.Today, Date.Today, False, "Mô tả cũ")
            End Using
            Assert.Equal("3|2|" & namHoc & "|Mô tả cũ", shown)
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    <Fact>
    Public Sub TaoHocKyDangKy_AnsweringNoToTheUpdateOfAnExistingPeriod_ReportsNoSuccessAndKeepsTheFormOpen()
        Dim namHoc = (Date.Now.Year + 6) & "-" & (Date.Now.Year + 7)
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        ' Weeks 1 and 2 of the year plan span 2 to 15 September 2020, while the existing term 1
        ' dot 1 period covers only 2 to 8 September.
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 1, '2020-09-02', '2020-09-08'), (" & idKh & ", 2, '2020-09-09', '2020-09-15')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '2020-09-02', '2020-09-08')")
        Try
            Assert.True(Program.SignIn("admin"))
            ' Abort is a start value, so None afterwards proves the action ran and read the result
            ' after cmdAdd.
            Dim result As DialogResult = DialogResult.Abort
            Using frm As New lorlaVia_TaoHocKyDangKy(), m As New Modal(Sub(f)
                                                                              If TypeOf f Is lorlaVia_TaoHocKyDangKy Then
                                                                                  ' The action ignores the further modal cmdAdd brings
                                                                                  ' up, so Modal only records and closes it. That is
                                                                                  ' the negative answer the test name means.
                                                                                  CType(f, lorlaVia_TaoHocKyDangKy).cmdAdd.PerformClick()
                                                                                  result = f.DialogResult
                                                                              End If
                                                                          End Sub)
                frm.ShowDialog(1, 1, namHoc, New Date(2020, 9, 2), New Date(2020, 9, 15), False)
                Assert.Contains(m.Seen, Function(s) s.Contains("đã tồn tại"))
                Assert.DoesNotContain(m.Seen, Function(s) s.Contains("Cập nhật thành công"))
            End Using
            ' None means cmdAdd set no dialog result, and the stored end date must still be 8
            ' September rather than the requested 15.
            Assert.Equal(DialogResult.None, result)
            Assert.Equal(New Date(2020, 9, 8), CDate(Connect.ExecuteScalar("SELECT Den_ngay FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)))
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & idKh)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    <Fact>
    Public Sub ParameterScreens_SaveTheValuesEditedInTheirGrids()
        Dim tables = {"PLAN_ThamSoTuDong", "Plan_ThamSoDiTruyen", "Plan_ThamSoDanhGiaThichNghi"}
        ' ToArray runs the inserts once; left lazy, every later read of ids would insert new rows.
        Dim ids = tables.Select(Function(t) NewId("INSERT INTO " & t & " (Ten_tham_so, Toan_tu, Gia_tri, isActive) VALUES (N'ST-thử', N'<=', 1, 0)")).ToArray()
        Dim idDk = NewId("INSERT INTO PLAN_TinhChatDangKy (Ten_loai, Active, Diem_chus) VALUES (N'ST-loại', 0, N'D')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThietLapThamSoTkb()
                frm.Show()
                EditAndSave(frm.grvDanhSach, ids(0), "Gia_tri", 2.5, frm.btnCapNhap)
            End Using
            Using frm As New lorlaVia_ThietLapThamSoDiTruyen()
                frm.Show()
                EditAndSave(frm.grvDanhSach, ids(1), "Gia_tri", 2.5, frm.btnCapNhap)
                ' A second save on the same screen checks that the boolean column is written as
                ' well as the value column.
                EditAndSave(frm.grvDanhSach, ids(1), "isActive", True, frm.btnCapNhap)
            End Using
            Assert.True(CBool(Connect.ExecuteScalar("SELECT isActive FROM Plan_ThamSoDiTruyen WHERE ID = " & ids(1))))
            Using frm As New lorlaVia_ThietLapThamSoDanhGiaThichNghi()
                frm.Show()
                EditAndSave(frm.grvDanhSach, ids(2), "Gia_tri", 2.5, frm.btnCapNhap)
            End Using
            ' Each screen must have stored 2.5 in its own table.
            For i As Integer = 0 To 2
                Assert.Equal(2.5, CDbl(Connect.ExecuteScalar("SELECT Gia_tri FROM " & tables(i) & " WHERE ID = " & ids(i))))
            Next
            Using frm As New lorlaVia_ThietLapDieuKienDangKy()
                frm.Show()
                ' This screen saves through btnLuu and stores a comma-separated text value.
                EditAndSave(frm.grvDanhSach, idDk, "Diem_chus", "D,F", frm.btnLuu)
            End Using
            Assert.Equal("D,F", Connect.ExecuteScalar("SELECT Diem_chus FROM PLAN_TinhChatDangKy WHERE ID = " & idDk))
        Finally
            For i As Integer = 0 To 2
                Connect.Execute("DELETE FROM " & tables(i) & " WHERE ID = " & ids(i))
            Next
            Connect.Execute("DELETE FROM PLAN_TinhChatDangKy WHERE ID = " & idDk)
        End Try
    End Sub

    <Fact>
    Public Sub ThietLapBienLai_ShowsAnAfternoonPaymentWindowOnThe24HourClock()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ biên lai chiều')")
        ' The window opens at 14:30, so only a 24-hour display yields the expected text.
        Connect.Execute("INSERT INTO dmBienLaiThietLap (ID_he, Cho_phep_nop_online, Thu_hoc_phi, Thu_khoan_khac, Tu_ngay_nop, Den_ngay_nop) VALUES (" & idHe & ", 0, 0, 0, '2090-08-01 14:30:00', '2090-08-20 17:00:00')")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim row = Connect.SelectTable("SELECT ID_he, Cho_phep_nop_online, Thu_hoc_phi, Thu_khoan_khac, Tu_ngay_nop, Den_ngay_nop FROM dmBienLaiThietLap WHERE ID_he = " & idHe).Rows(0)
            ' Built from the selected row and shown modeless so the test can read its pickers
            ' directly.
            Using d As New lorlaVia_ThietLapBienLai(row)
                d.Show()
                ' Time first, then day, month and year.
                Assert.Equal({"14:30:00 : 01/08/2090", "17:00:00 : 20/08/2090"}, {d.dtpTuNgayNop.Text, d.dtpDenNgayNop.Text})
            End Using
        Finally
            Connect.Execute("DELETE FROM dmBienLaiThietLap WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' A check of lorlaVia_ThietLapThamSoDanhGiaThichNghi whose value is cleared is saved empty, beside another one edited.
    <Fact>
    Public Sub DanhGiaThichNghi_SavesAClearedValueWithTheOthers()
        Dim ids = {NewId("INSERT INTO Plan_ThamSoDanhGiaThichNghi (Ten_tham_so, Toan_tu, Gia_tri, isActive) VALUES (N'ST-trống', N'=', 1, 0)"),
                   NewId("INSERT INTO Plan_ThamSoDanhGiaThichNghi (Ten_tham_so, Toan_tu, Gia_tri, isActive) VALUES (N'ST-sửa', N'<=', 1, 0)")}
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThietLapThamSoDanhGiaThichNghi()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' The first row is cleared without saving; the single save in EditAndSave on the
                ' second row must write both rows.
                view.SetRowCellValue(Enumerable.Range(0, view.DataRowCount).First(Function(r) CInt(view.GetRowCellValue(r, "ID")) = ids(0)), "Gia_tri", DBNull.Value)
                EditAndSave(view, ids(1), "Gia_tri", 2.5, frm.btnCapNhap)
            End Using
            ' Convert.ToString turns a stored NULL into an empty string and 2.5 into "2.5" under
            ' the invariant culture.
            Assert.Equal({"", "2.5"}, ids.Select(Function(i) Convert.ToString(Connect.ExecuteScalar("SELECT Gia_tri FROM Plan_ThamSoDanhGiaThichNghi WHERE ID = " & i), Globalization.CultureInfo.InvariantCulture)).ToArray())
        Finally
            Connect.Execute("DELETE FROM Plan_ThamSoDanhGiaThichNghi WHERE ID IN (" & ids(0) & ", " & ids(1) & ")")
        End Try
    End Sub
End Class
