' Each test drives a planning screen against the live database through Connect, the way a user
' would. It seeds rows with inline SQL or the shared builders of StatisticsTests and the timetable
' test classes, then signs in as admin and opens the screen. It sets the screen's selectors in
' order, clicks its buttons, and then checks the grid, the printed texts, the exported workbook or
' the stored rows. The seeded rows are deleted in Finally blocks in the reverse order of their
' creation. Modal windows are intercepted with Dialogs or TimetableGridTests.Modals, and the
' scheduling tests reach into the modal scheduling form with a timer and reflection. The
' Collection attribute puts the class in xUnit's "Program" collection, so it never runs in
' parallel with other classes in that collection.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Jobs whose library result had to match what the calling screen reads: registration statistics (501, 502, 503, 508),
' the weekly teaching list's export (218), the credit-count rules (318) and credit-class scheduling (202).
<Collection("Program")>
Public Class RegistrationStatisticsTests
    ''' <summary>
    ''' The year string is built from the current year, so it moves each year. Every statistics
    ''' screen below has its year combo set to this value through SelectedValue.
    ''' </summary>
    Private Shared ReadOnly NamHoc As String = (Date.Now.Year + 5) & "-" & (Date.Now.Year + 6)

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>StatisticsTests' registration data (a class of two students TK1, TK2; TK1 registered, TK2 cancelled) around the body.</summary>
    Private Shared Sub WithRegistrations(body As Action(Of Integer()))
        ' The builder's array is indexed by position throughout. Index 0 goes to the period
        ' editor, index 3 is used as the credit class's ID_lop_tc, index 4 as an ID_lop and index
        ' 6 as a level node's Tag.
        Dim ids = StatisticsTests.NewRegistrations()
        ' Sign-in sits inside the Try, so the seeded registrations are deleted even when sign-in
        ' or any assert in the body fails.
        Try
            Assert.True(Program.SignIn("admin"))
            body(ids)
        Finally
            StatisticsTests.DeleteRegistrations(ids)
        End Try
    End Sub

    Private Shared Sub PickLevel(tree As TreeView, idHe As Integer)
        ' Only the tree's top-level nodes are searched. First throws if none of them has a Tag
        ' equal to idHe, which stops the test before any click is made.
        tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = idHe)
    End Sub

    ' ---- 501 lorlaVia_ThongKeDangKy ----

    ' The screen on the test's term, period and level.
    Private Shared Function OpenThongKeDangKy(ids As Integer()) As lorlaVia_ThongKeDangKy
        ' Show comes first so the form's Load has run before any selector is set. After that come
        ' the term, the year and the period editor, and the level node is picked last.
        Dim frm As New lorlaVia_ThongKeDangKy()
        frm.Show()
        frm.cmbHoc_ky.SelectedValue = 1
        frm.cmbNam_hoc.SelectedValue = NamHoc
        frm.luDot.EditValue = ids(0)
        PickLevel(frm.trvLop.trvLop, ids(6))
        Return frm
    End Function

    ''' <summary>
    ''' The capacity is forced to 40 so the fourth expected cell has a known value. The registered
    ''' count of 1 comes from the seeded data, where only one of the two students is still
    ''' registered.
    ''' </summary>
    <Fact>
    Public Sub ThongKeDangKy_BySubject_ShowsTheCapacityAndTheRegisteredCount()
        WithRegistrations(Sub(ids)
                              Connect.Execute("UPDATE PLAN_LopTinChi_TC SET So_sv_max = 40 WHERE ID_lop_tc = " & ids(3))
                              Using answer As New Dialogs(), frm = OpenThongKeDangKy(ids)
                                  frm.mnuDangkyHocphan.PerformClick()
                                  Dim v = frm.grvDanhSach
                                  Assert.Equal(1, v.DataRowCount)
                                  ' Columns holds every column of the view, so the comparison
                                  ' requires exactly these five columns in this order, each read
                                  ' from row 0 as text.
                                  Assert.Equal({"TK01", "Môn thống kê", "3", "40", "1"}, v.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Select(Function(c) CStr(v.GetRowCellValue(0, c.FieldName))))
                                  ' Nothing may have been collected in answer.Seen while the menu
                                  ' ran.
                                  Assert.Empty(answer.Seen)
                              End Using
                          End Sub)
    End Sub

    ''' <summary>
    ''' The list button is clicked before Modals is created, so m.Texts only holds what the print
    ''' button produces.
    ''' </summary>
    <Fact>
    Public Sub ThongKeDangKy_BaoLuuThoiHoc_PrintsTheListedStudents()
        WithRegistrations(Sub(ids)
                              Using frm = OpenThongKeDangKy(ids)
                                  frm.cmdThongKeDanhSach_BLTH.PerformClick()
                                  Using m As New TimetableGridTests.Modals()
                                      frm.cmddsDaDangKyBLTH.PerformClick()
                                      ' Both the student's full name and the level's name must
                                      ' appear among the printed texts.
                                      Assert.Contains("Nguyễn Văn An", m.Texts)
                                      Assert.Contains("Hệ thống kê", m.Texts)
                                  End Using
                              End Using
                          End Sub)
    End Sub

    ' The not-registered, registered and BLTH lists fill every column they show: TT numbers the rows, BLTH shows the birth date.
    <Fact>
    Public Sub ThongKeDangKy_StudentLists_FillEveryColumnTheyShow()
        ' Each student is given a birth date. Without it, the birth-date column of the BLTH list
        ' would be null and the all-columns check would fail.
        WithRegistrations(Sub(ids)
                              Connect.Execute("UPDATE STU_HoSoSinhVien SET Ngay_sinh = '2003-05-04' WHERE ID_sv IN (N'TK1', N'TK2')")
                              Using answer As New Dialogs(), frm = OpenThongKeDangKy(ids)
                                  ' The credit field is set once and stays the same while the
                                  ' three lists are loaded in turn into the same grid view.
                                  frm.txtSo_hoc_trinh.Text = "0"
                                  Dim v = frm.grvDanhSach
                                  ' Each click reloads grvDanhSach. Each list must then hold
                                  ' exactly one row, numbered 1 in STT, with no Nothing or DBNull
                                  ' cell. The failure message names the list's text and the
                                  ' column's caption, so a failure shows which pair was empty.
                                  For Each list In {frm.mnuSinhvienChuaDangky, frm.mnuSinhvienDangKy, frm.cmdThongKeDanhSach_BLTH}
                                      list.PerformClick()
                                      Assert.Equal(1, v.DataRowCount)
                                      Assert.Equal(1, CInt(v.GetRowCellValue(0, "STT")))
                                      Assert.All(v.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)(), Sub(c) Assert.False(v.GetRowCellValue(0, c) Is Nothing OrElse IsDBNull(v.GetRowCellValue(0, c)), list.Text & ": " & c.Caption))
                                  Next
                                  Assert.Empty(answer.Seen)
                              End Using
                          End Sub)
    End Sub

    ' ---- 502 lorlaVia_ThongKeDangKyTinChi_ ----

    ' The print of the cancelled classes shows each class's registered students under "Số SV đăng ký", as the grid does.
    <Fact>
    Public Sub ThongKeDangKyTinChi_PrintOfTheCancelledClasses_ShowsTheRegisteredCount()
        ' The credit class is marked cancelled, with minimum 5, maximum 40 and a reason. These are
        ' the fourth, fifth and seventh values expected in the printed row.
        WithRegistrations(Sub(ids)
                              Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Huy_lop = 1, So_sv_min = 5, So_sv_max = 40, Ly_do = N'Ít SV' WHERE ID_lop_tc = " & ids(3))
                              ' A scope row ties the cancelled class to the class with key ids(4).
                              ' It is deleted in the inner Finally, which runs before
                              ' WithRegistrations deletes its own data.
                              Connect.Execute("INSERT INTO PLAN_PhamViDangKyLop_TC (ID_lop_tc, ID_lop) VALUES (" & ids(3) & ", " & ids(4) & ")")
                              Try
                                  Using frm As New lorlaVia_ThongKeDangKyTinChi_()
                                      frm.Show()
                                      frm.cmbHoc_ky.SelectedValue = 1
                                      frm.cmbNam_hoc.SelectedValue = NamHoc
                                      PickLevel(frm.trvLop.trvLop, ids(6))
                                      ' Cancelled classes are chosen before the statistics are
                                      ' run, and the print is captured afterwards.
                                      frm.optLopHuy.Checked = True
                                      frm.cmdThongKe.PerformClick()
                                      Using m As New TimetableGridTests.Modals()
                                          frm.cmdPrint.PerformClick()
                                          ' If the class code is not printed, IndexOf gives -1 and
                                          ' Skip(-1) skips nothing. The seven texts taken from the
                                          ' start then fail the comparison, instead of causing an
                                          ' exception.
                                          Dim i = m.Texts.IndexOf("TK-HP1")
                                          Assert.Equal({"TK-HP1", "Môn thống kê", "3", "5", "40", "1", "Ít SV"}, m.Texts.Skip(i).Take(7))
                                      End Using
                                  End Using
                              Finally
                                  Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = " & ids(3))
                              End Try
                          End Sub)
    End Sub

    ' ---- 503 lorlaVia_ThongKeDangKy_CoVanHocTap ----

    <Fact>
    Public Sub ThongKeDangKy_CoVanHocTap_CountsApprovedAndRefusedApart_AndListsOnlyTheRefused()
        ' TK1 is approved and TK2 is refused, so one advisor ends up with one student in each
        ' state.
        WithRegistrations(Sub(ids)
                              ' TK1 approved; TK2's registration refused as the class screen stores it (not approved, with the reason)
                              Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Duyet = 1 WHERE ID_sv = N'TK1'")
                              Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Huy_dang_ky = 0, Duyet = 0, Ly_do = N'Nợ học phí' WHERE ID_sv = N'TK2'")
                              ' The advisor user is inserted with a fixed key and the user name
                              ' TK-CV3, and both students are tied to that user name.
                              Connect.Execute("INSERT INTO SYS_NguoiDung (UserID, UserName, FullName) VALUES (N'00000000-0000-0000-0000-0000000000f3', N'TK-CV3', N'Cố vấn duyệt')")
                              Connect.Execute("INSERT INTO SYS_NguoiDungCoVanHocTap (Ma_sv, UserName) VALUES (N'TK1', N'TK-CV3'), (N'TK2', N'TK-CV3')")
                              Try
                                  Using frm As New lorlaVia_ThongKeDangKy_CoVanHocTap(), answer As New Dialogs()
                                      frm.Show()
                                      frm.cmbHoc_ky.SelectedValue = 1
                                      frm.cmbNam_hoc.SelectedValue = NamHoc
                                      frm.mnuCovanPheduyet.PerformClick()
                                      ' Single on UserName lets other advisors' rows stay in the
                                      ' result, but it requires exactly one TK-CV3 row.
                                      Dim row = CType(frm.fg.DataSource, DataTable).Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("UserName")) = "TK-CV3")
                                      ' Each value is read as text. The expected counts are 2
                                      ' advised, 1 approved, 1 refused and 0 pending, which
                                      ' matches TK1 approved and TK2 refused.
                                      Assert.Equal({"2", "1", "1", "0"}, {"So_sv_covan", "So_sv_duyet", "So_sv_khong_duyet", "So_sv_chua_duyet"}.Select(Function(c) row(c).ToString()))
                                      ' The level is picked after the advisor summary and before
                                      ' the refused list, and the refused list is then read from
                                      ' the same fg.
                                      PickLevel(frm.trvLop.trvLop, ids(6))
                                      frm.mnuSinhvienKhongduocPheduyet.PerformClick()
                                      ' Single requires that the refused list holds TK2 only, so
                                      ' the approved TK1 must not be listed.
                                      Dim refused = CType(frm.fg.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()
                                      Assert.Equal({"TK2", "Nợ học phí"}, {refused("Ma_sv"), refused("Ly_do")})
                                      Assert.Empty(answer.Seen)
                                  End Using
                              Finally
                                  ' The advisor links are deleted before the user they name.
                                  Connect.Execute("DELETE FROM SYS_NguoiDungCoVanHocTap WHERE UserName = N'TK-CV3'")
                                  Connect.Execute("DELETE FROM SYS_NguoiDung WHERE UserName = N'TK-CV3'")
                              End Try
                          End Sub)
    End Sub

    ' ---- 508 lorlaVia_ThongKeDangKy_TinChiDuBao ----

    <Fact>
    Public Sub ThongKeDangKy_TinChiDuBao_ShowsTheStudentCountInItsColumn()
        WithRegistrations(Sub(ids)
                              Using frm As New lorlaVia_ThongKeDangKy_TinChiDuBao()
                                  frm.Show()
                                  frm.cmbHoc_ky.SelectedValue = 1
                                  frm.cmbNam_hoc.SelectedValue = NamHoc
                                  PickLevel(frm.trvLop.trvLop, ids(6))
                                  frm.cmdTongHop.PerformClick()
                                  ' The new-row placeholder of the DataGridView is skipped, and
                                  ' exactly one real row must remain.
                                  Dim row = frm.grdLopTinChi.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Not r.IsNewRow)
                                  ' Cells are found through the Index of the form's Ky_hieu and
                                  ' So_sv columns, so the check does not depend on column order.
                                  Assert.Equal({"TK01", "1"}, {CStr(row.Cells(frm.Ky_hieu.Index).Value), CStr(row.Cells(frm.So_sv.Index).Value)})
                              End Using
                          End Sub)
    End Sub

    ' ---- 218 lorlaVia_Xem_LichGiang_TuanThu ----

    <Fact>
    Public Sub XemLichGiangTuanThu_XuatExcell_WritesTheListShown()
        ' MakePlan's array gives the week range (ids(1) and ids(2)), and MakeCreditClass's array
        ' gives the class key (tc(3)). The period key is also passed on, as tc(0), in the
        ' scheduling tests.
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' ExecuteScalar takes the first session found for the class. The week-by-week row below is
        ' attached to that session, with 3 theory periods in week 1.
        Dim sk = CInt(Connect.ExecuteScalar("SELECT ID FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3)))
        Connect.Execute("INSERT INTO PLAN_SuKienTinChi_TC_KhauBai (ID_su_kien, Tuan_thu, So_tiet_lt, So_tiet_th, ID_phong_lich_giang) VALUES (" & sk & ", 1, 3, 0, 0)")
        Dim file = IO.Path.Combine(Application.StartupPath, "temp0.xls")
        ' Each call reopens the exported file with EPPlus and flattens the Text of every cell on
        ' every sheet. A later call therefore sees the latest export.
        Dim texts = Function()
                        Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                            Return pkg.Workbook.Worksheets.SelectMany(Function(ws) ws.Cells.Select(Function(c) c.Text)).ToList()
                        End Using
                    End Function
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_Xem_LichGiang_TuanThu(), answer As New Dialogs()
                frm.Show()
                ' the list the screen opens with
                IO.File.Delete(file)
                frm.btnExcell.PerformClick()
                ' The first export only has to contain the text Ten_lop_hp somewhere.
                Assert.Contains("Ten_lop_hp", texts())
                ' and the one loaded for the chosen weeks
                frm.cmbNamHoc.SelectedValue = 2030
                frm.cmbTu_tuan.SelectedValue = ids(1)
                frm.cmbDen_tuan.SelectedValue = ids(2)
                frm.cmbThu.SelectedIndex = 1
                frm.btnLoad_data.PerformClick()
                IO.File.Delete(file)
                frm.btnExcell.PerformClick()
                Assert.Contains("TKB-TC.1", texts())
            End Using
        Finally
            ' Cleanup removes the numbered exports from temp0.xls to temp20.xls. It then deletes
            ' the week-1 row before the class and the class before the plan.
            For i As Integer = 0 To 20
                IO.File.Delete(IO.Path.Combine(Application.StartupPath, "temp" & i & ".xls"))
            Next
            Connect.Execute("DELETE FROM PLAN_SuKienTinChi_TC_KhauBai WHERE ID_su_kien = " & sk)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' ---- 318 lorlaVia_ThietLapThamSo_DangKyTinChi_DanhSach ----

    ''' <summary>Three rules (intakes 46, 47, 48) of a level and faculty, first period only; the screen open on them. Gives {level, faculty, period}.</summary>
    Private Shared Sub WithRules(body As Action(Of lorlaVia_ThietLapThamSo_DangKyTinChi_DanhSach, Integer()))
        ' The level, faculty and registration period each get a fresh identity through NewId. The
        ' three rules differ only in Khoa_hoc, and each has So_hoc_trinh_max_bt 25.
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ quy định sửa')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa quy định sửa')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'2092-2093', 1)")
        For Each kh In {46, 47, 48}
            ' Only the first-period date columns are filled, so Tu_ngay2 and Den_ngay2 stay null.
            ' The Sua test checks that they are still null afterwards.
            Connect.Execute("INSERT INTO PLAN_QuyDinhSoTinChi_TC (Ky_dang_ky, ID_he, ID_khoa, Khoa_hoc, So_hoc_trinh_max_bt, So_hoc_trinh_max_yeu, So_hoc_trinh_min_bt, So_hoc_trinh_min_yeu, Tu_ngay1, Den_ngay1) " &
                            "VALUES (" & ky & ", " & idHe & ", " & idKhoa & ", " & kh & ", 25, 14, 10, 8, '2092-08-01', '2092-08-15')")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThietLapThamSo_DangKyTinChi_DanhSach()
                frm.Show()
                ' The body receives {idHe, idKhoa, ky} and runs while the list screen is shown.
                ' The Using closes the screen before the Finally deletes the rules, then the
                ' period, the faculty and the level.
                body(frm, {idHe, idKhoa, ky})
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_QuyDinhSoTinChi_TC WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ''' <summary>Ticks and focuses the screen's row of the rule of intake kh.</summary>
    Private Shared Sub Tick(frm As lorlaVia_ThietLapThamSo_DangKyTinChi_DanhSach, idHe As Integer, kh As Integer)
        Dim v = frm.grvDanhSach
        ' Single finds the one grid row with this level and intake. It throws if the row is
        ' missing or appears twice.
        Dim h = Enumerable.Range(0, v.DataRowCount).Single(Function(r) CInt(v.GetRowCellValue(r, "ID_he")) = idHe AndAlso CInt(v.GetRowCellValue(r, "Khoa_hoc")) = kh)
        v.FocusedRowHandle = h
        ' The row is focused first and then its Chon cell is set to True, so the most recently
        ' ticked row is also the focused one.
        v.SetRowCellValue(h, "Chon", True)
    End Sub

    <Fact>
    Public Sub ThietLapThamSo_DangKyTinChi_DanhSach_ShowsEachRulesScope_AndSuaChangesTheTickedRulesWithoutSecondPeriod()
        WithRules(Sub(frm, ids)
                      Dim v = frm.grvDanhSach
                      ' The first row of the seeded level shows its scope as level name, intake
                      ' and faculty name, joined by commas.
                      Dim h = Enumerable.Range(0, v.DataRowCount).First(Function(r) CInt(v.GetRowCellValue(r, "ID_he")) = ids(0))
                      Assert.Equal("Hệ quy định sửa, 46, Khoa quy định sửa", CStr(v.GetRowCellValue(h, frm.colTen)))
                      ' Intake 47 is ticked first and 46 second, so 46 is focused when Sua is
                      ' clicked while both rows are ticked.
                      Tick(frm, ids(0), 47)
                      Tick(frm, ids(0), 46)
                      Dim seen As New List(Of String)
                      ' The callback handles only the rule dialog. It sets the normal maximum to
                      ' 30, saves, closes the dialog if it is still visible after the save, and
                      ' returns True. Any other form returns False.
                      Using answer As New TimetableGridTests.Modals(Function(f)
                                                                        Dim d = TryCast(f, lorlaVia_ThietLapThamSo_DangKyTinChi)
                                                                        If d Is Nothing Then Return False
                                                                        d.txtSo_tc_max_bt.Text = "30"
                                                                        d.cmdSave.PerformClick()
                                                                        If d.Visible Then d.cmdClose.PerformClick()
                                                                        Return True
                                                                    End Function)
                          frm.cmdEdit.PerformClick()
                          ' Seen is copied before the Using disposes the Modals.
                          seen = answer.Seen
                      End Using
                      Assert.DoesNotContain(seen, Function(s) s.Contains("MinDate"))
                      Dim rules = Connect.SelectTable("SELECT Khoa_hoc, So_hoc_trinh_max_bt, Tu_ngay2, Den_ngay2 FROM PLAN_QuyDinhSoTinChi_TC WHERE ID_he = " & ids(0) & " ORDER BY Khoa_hoc")
                      ' Each row's values are joined with ":". Null cells print as nothing, so
                      ' intakes 46 and 47 give "46:30::" and "47:30::". Intake 48 was not ticked,
                      ' keeps 25, and gives "48:25::".
                      Assert.Equal({"46:30::", "47:30::", "48:25::"}, rules.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)))
                  End Sub)
    End Sub

    <Fact>
    Public Sub ThietLapThamSo_DangKyTinChi_DanhSach_XoaDeletesTheTickedRule()
        WithRules(Sub(frm, ids)
                      Tick(frm, ids(0), 47)
                      ' The delete is run under Dialogs given "Yes". Afterwards only the ticked
                      ' rule 47 may be missing.
                      Using answer As New Dialogs("Yes")
                          frm.cmdDelete.PerformClick()
                      End Using
                      Dim left = Connect.SelectTable("SELECT Khoa_hoc FROM PLAN_QuyDinhSoTinChi_TC WHERE ID_he = " & ids(0) & " ORDER BY Khoa_hoc")
                      Assert.Equal({46, 48}, left.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
                      ' The grid's own table must also drop the deleted rule. After the delete it
                      ' holds two rows for the level, matching the database.
                      Assert.Equal(2, CType(frm.grvDanhSach.DataSource, DataView).Table.Select("ID_he = " & ids(0)).Length)
                  End Sub)
    End Sub

    ' ---- 202 lorlaVia_ThoiKhoaBieuMain ----

    <Fact>
    Public Sub ThoiKhoaBieuMain_XepThuCong_ShowsEachClassesSessionsInItsPeriods_AndDeleteUnplacesThem()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' the class's session: Thứ 3, periods 1-3 (shift 1), room P-TKB
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Ca_hoc = 0 WHERE ID_lop_tc = " & tc(3))
        ' Control's protected OnKeyDown and OnClick are fetched by reflection. Invoking them on
        ' the grid goes through virtual dispatch to the grid's override, so its KeyDown and Click
        ' handlers run without real input.
        Dim keyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim click = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Using frm = TimetableReportTests.OpenPeriod(tc(0))
                Dim shown As String = Nothing
                ' The scheduling form is modal, so its grid is reached from a WinForms timer. The
                ' timer ticks on the UI thread while the modal loop runs, every 200 ms.
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  Dim x = TryCast(f, lorlaVia_XepThoiKhoaBieu)
                                                                  If x Is Nothing Then Return False
                                                                  ' used and closed once it has loaded (a close asked for while it loads is lost)
                                                                  Dim t As New Timer With {.Interval = 200}
                                                                  AddHandler t.Tick, Sub()
                                                                                         ' Once the form has closed or been disposed, the
                                                                                         ' timer disposes itself and stops ticking.
                                                                                         If x.IsDisposed OrElse Not x.Visible Then t.Dispose() : Return
                                                                                         ' shown is filled only once, on the first tick that
                                                                                         ' finds fg bound to a DataView. On the earlier ticks
                                                                                         ' the Close below is just repeated.
                                                                                         If shown Is Nothing AndAlso TypeOf x.fg.DataSource Is DataView Then
                                                                                             Dim fg = x.fg
                                                                                             ' Data rows start after fg's fixed header rows.
                                                                                             ' Exactly one of them must carry the class's name.
                                                                                             Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Ten_lop_tc")) = "TKB-TC.1")
                                                                                             ' The class name is read together with four cells.
                                                                                             ' The expected result "TKB-TC.1,P-TKB,P-TKB,," means
                                                                                             ' 3_1_1 and 3_1_3 hold the room, while 3_1_4 and
                                                                                             ' 2_1_1 are empty.
                                                                                             shown = String.Join(",", {"Ten_lop_tc", "3_1_1", "3_1_3", "3_1_4", "2_1_1"}.Select(Function(c) Convert.ToString(fg(r, c))))
                                                                                             ' the user clicks one of its periods and presses Delete
                                                                                             fg.Select(r, fg.Cols.IndexOf("3_1_2"))
                                                                                             click.Invoke(fg, {EventArgs.Empty})
                                                                                             keyDown.Invoke(fg, {New KeyEventArgs(Keys.Delete)})
                                                                                         End If
                                                                                         x.Close()
                                                                                     End Sub
                                                                  t.Start()
                                                                  Return True
                                                              End Function)
                    frm.tbnXepLichHoc.PerformClick()
                    Assert.DoesNotContain(answer.Seen, Function(s) s.StartsWith("Thông báo"))
                End Using
                ' shown is compared after the modal form has closed. It stays Nothing if the grid
                ' never loaded, and then the comparison fails.
                Assert.Equal("TKB-TC.1,P-TKB,P-TKB,,", shown)
            End Using
            ' After the Delete, the stored session has no day (Thu = -1).
            Assert.Equal(-1, CInt(Connect.ExecuteScalar("SELECT Thu FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))))
        Finally
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_XepThuCong_DeleteBeforeAnyClickLeavesTheFirstDaysSessionsPlaced()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' the class's session: Thứ 2 (day 0), periods 1-3 (shift 0)
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Thu = 0, Ca_hoc = 0 WHERE ID_lop_tc = " & tc(3))
        Dim keyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Using frm = TimetableReportTests.OpenPeriod(tc(0))
                Dim pressed = False
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  Dim x = TryCast(f, lorlaVia_XepThoiKhoaBieu)
                                                                  If x Is Nothing Then Return False
                                                                  Dim t As New Timer With {.Interval = 200}
                                                                  AddHandler t.Tick, Sub()
                                                                                         If x.IsDisposed OrElse Not x.Visible Then t.Dispose() : Return
                                                                                         If Not pressed AndAlso TypeOf x.fg.DataSource Is DataView Then
                                                                                             Dim fg = x.fg
                                                                                             Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Ten_lop_tc")) = "TKB-TC.1")
                                                                                             ' the user moves to the class's row by keyboard (no click on a cell yet) and presses Delete
                                                                                             fg.Select(r, fg.Cols.IndexOf("Ten_lop_tc"))
                                                                                             keyDown.Invoke(fg, {New KeyEventArgs(Keys.Delete)})
                                                                                             pressed = True
                                                                                         End If
                                                                                         x.Close()
                                                                                     End Sub
                                                                  t.Start()
                                                                  Return True
                                                              End Function)
                    frm.tbnXepLichHoc.PerformClick()
                    Assert.DoesNotContain(answer.Seen, Function(s) s.StartsWith("Thông báo"))
                End Using
                ' pressed proves that the grid loaded and that the Delete was sent. Without it, an
                ' unchanged Thu would also pass if the callback never ran.
                Assert.True(pressed)
            End Using
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT Thu FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))))
        Finally
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_XepThuCong_DroppingAClearedSessionOnAPeriodMarksItPlaced()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' the class's session as Delete leaves it: no day, period or shift, not placed
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Thu = -1, Tiet = -1, Ca_hoc = -1, Da_xep_lich = 0 WHERE ID_lop_tc = " & tc(3))
        Dim click = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim dragDrop = GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The helper fetches a private instance field of the scheduling form by name, so the state
        ' a mouse drag would set can be written directly.
        Dim field = Function(name As String) GetType(lorlaVia_XepThoiKhoaBieu).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Using frm = TimetableReportTests.OpenPeriod(tc(0))
                Dim dropped = False
                Using answer As New TimetableGridTests.Modals(Function(f)
                                                                  Dim x = TryCast(f, lorlaVia_XepThoiKhoaBieu)
                                                                  If x Is Nothing Then Return False
                                                                  Dim t As New Timer With {.Interval = 200}
                                                                  AddHandler t.Tick, Sub()
                                                                                         If x.IsDisposed OrElse Not x.Visible Then t.Dispose() : Return
                                                                                         If Not dropped AndAlso TypeOf x.fg.DataSource Is DataView Then
                                                                                             Dim fg = x.fg, lop = x.fgLopTC
                                                                                             Dim r = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Ten_lop_tc")) = "TKB-TC.1")
                                                                                             ' the user clicks the class, which lists its session below
                                                                                             fg.Select(r, fg.Cols.IndexOf("Ten_lop_tc"))
                                                                                             click.Invoke(fg, {EventArgs.Empty})
                                                                                             Dim s = lop.Rows.Fixed
                                                                                             lop.Select(s, 1)
                                                                                             ' and drags it (the fields fgLopTC's MouseMove sets before DoDragDrop) onto Thứ 3, period 1
                                                                                             field("ID").SetValue(x, CInt(lop(s, "ID")))
                                                                                             field("So_tiet").SetValue(x, CInt(lop(s, "So_tiet")))
                                                                                             field("Identity").SetValue(x, CInt(lop(s, "Identity")))
                                                                                             field("Drop").SetValue(x, True)
                                                                                             Dim cell = fg.GetCellRect(r, fg.Cols.IndexOf("3_1_1"), True)
                                                                                             ' DragEventArgs takes screen coordinates, so the
                                                                                             ' centre of the 3_1_1 cell is converted with
                                                                                             ' PointToScreen. For example, a cell at X 100 with
                                                                                             ' width 40 gives a client X of 120 before
                                                                                             ' conversion.
                                                                                             Dim pt = fg.PointToScreen(New Point(cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2))
                                                                                             ' The data object carries an empty string. The drop
                                                                                             ' handler works from the fields set above, not from
                                                                                             ' the dragged data.
                                                                                             dragDrop.Invoke(fg, {New DragEventArgs(New DataObject(""), 0, pt.X, pt.Y, DragDropEffects.Copy, DragDropEffects.Copy)})
                                                                                             dropped = True
                                                                                         End If
                                                                                         x.Close()
                                                                                     End Sub
                                                                  t.Start()
                                                                  Return True
                                                              End Function)
                    frm.tbnXepLichHoc.PerformClick()
                    Assert.DoesNotContain(answer.Seen, Function(s) s.StartsWith("Thông báo"))
                End Using
                Assert.True(dropped)
            End Using
            Dim row = Connect.SelectTable("SELECT Thu, Tiet, Ca_hoc, Da_xep_lich FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3)).Rows(0)
            ' The drop on 3_1_1 must store Thu 1, Tiet 0 and Ca_hoc 0, and mark the session
            ' placed.
            Assert.Equal("1,0,0,True", String.Join(",", CInt(row("Thu")), CInt(row("Tiet")), CInt(row("Ca_hoc")), CBool(row("Da_xep_lich"))))
        Finally
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThoiKhoaBieuMain_XepTuDong_PlacesAClassesTwoSessionsOnPeriodsThatDoNotOverlap()
        Dim ids = TimetableGridTests.MakePlan(2030)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' the class's sessions: two unplaced ones (2 and 3 periods) without room or lecturer
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))
        For Each n In {2, 3}
            Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, ID_phong, Tu_ngay, Den_ngay) VALUES (" & tc(3) & ", -1, -1, " & n & ", 1, 2, 2030, 2030, 0, '2030-09-03', '2030-09-16')")
        Next
        Try
            Using frm = TimetableReportTests.OpenPeriod(tc(0))
                Using answer As New Dialogs()
                    frm.XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem.PerformClick()
                End Using
            End Using
            ' Each stored row becomes {Thu, Tiet, So_tiet}, ordered by So_tiet, so s(0) is the
            ' 2-period session and s(1) is the 3-period one.
            Dim s = Connect.SelectTable("SELECT Thu, Tiet, So_tiet FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY So_tiet").Rows.Cast(Of DataRow)().Select(Function(r) r.ItemArray.Select(Function(x) CInt(x)).ToArray()).ToList()
            ' Both sessions must have been given a day and a period, that is, neither may keep -1.
            Assert.All(s, Sub(x) Assert.True(x(0) >= 0 AndAlso x(1) >= 0))
            ' The check passes if the days differ or one session ends no later than the other
            ' starts. For example, on the same day, s(0) at Tiet 0 for 2 periods ends at 2, so
            ' s(1) at Tiet 2 passes and s(1) at Tiet 1 fails.
            Assert.True(s(0)(0) <> s(1)(0) OrElse s(0)(1) + s(0)(2) <= s(1)(1) OrElse s(1)(1) + s(1)(2) <= s(0)(1), "overlapping: " & String.Join(" / ", s.Select(Function(x) String.Join(",", x))))
        Finally
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' ---- 318: the rule dialog left through its close box ----

    <Fact>
    Public Sub ThietLapThamSo_DangKyTinChi_DanhSach_SuaLeftThroughTheDialogsCloseBox_ChangesNoRule()
        WithRules(Sub(frm, ids)
                      Tick(frm, ids(0), 46)
                      ' The callback edits the maximum but never clicks cmdSave and returns False.
                      ' Leaving the dialog this way must write nothing.
                      Using answer As New TimetableGridTests.Modals(Function(f)
                                                                        Dim d = TryCast(f, lorlaVia_ThietLapThamSo_DangKyTinChi)
                                                                        If d IsNot Nothing Then d.txtSo_tc_max_bt.Text = "30"
                                                                        Return False
                                                                    End Function)
                          frm.cmdEdit.PerformClick()
                      End Using
                      Dim rules = Connect.SelectTable("SELECT So_hoc_trinh_max_bt FROM PLAN_QuyDinhSoTinChi_TC WHERE ID_he = " & ids(0))
                      ' All three seeded rules must still hold their maximum of 25.
                      Assert.Equal({25, 25, 25}, rules.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
                  End Sub)
    End Sub
End Class
