' Drives the timetable and planning screens to check four things: the term kept from one screen to
' the next, sheet imports into PLAN_SukiensTinChi_TC, class listing with and without a filter, and
' lecturer ids handed between dialogs. Dialogs are answered by TimetableGridTests.Modals, whose
' handler receives each dialog form and returns a Boolean. The shared Import handler picks the
' file and presses the buttons on each kind of dialog it recognises. Fixture rows from MakePlan
' and MakeCreditClass are dropped in Finally blocks, together with the temp Excel files, and
' changed mdlCommon fields are restored there.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The term kept between screens, the credit timetable screen's imports and "show all", and lecturer ids (GUID text)
' written into SQL text by the screens.
<Collection("Program")>
Public Class TermAndImportTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' The term and year chosen on the teaching-notice screen are the ones the next screen's term and year lists show.
    <Fact>
    Public Sub GiayBaoGiangDay_TheChosenTermAndYearAreShownByTheNextScreen()
        ' The Nam_hoc text is the school year y to y+1, starting four years back.
        Dim y = Today.Year - 4
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & y & "-" & (y + 1) & "')")
        ' gHocKy and gNamHoc are private shared fields of mdlCommon, reached through reflection.
        ' Their values are saved here and written back in Finally, so the screens' changes do not
        ' outlive the test.
        Dim kept = {"gHocKy", "gNamHoc"}.Select(Function(n) GetType(mdlCommon).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)).ToList()
        Dim old = kept.Select(Function(f) f.GetValue(Nothing)).ToList()
        Try
            Assert.True(Program.SignIn("admin"))
            ' The first form is disposed at End Using, so only the shared fields can carry the
            ' choice to the second screen.
            Using frm As New frmGiayBaoGiangDay()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = idKh
                ' Index 1 is the second term entry, which the next screen is expected to show as
                ' 02.
                frm.cmbHoc_ky.SelectedIndex = 1
            End Using
            Using frm As New frmKeHoachMonChuyenNganh()
                frm.Show()
                Assert.Equal("02", frm.cmbHocKy.Text)
                Assert.Equal(y & "-" & (y + 1), frm.cmbNamHoc.Text)
            End Using
        Finally
            kept(0).SetValue(Nothing, old(0)) : kept(1).SetValue(Nothing, old(1))
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' Answers the import dialogs: picks the file, imports its rows (updating the sessions it names, adding the others),
    ' closes the dialog; other dialogs are closed.
    Friend Shared Function Import(f As Form, file As String) As Boolean
        ' Collects each top-level control and its direct children, so buttons nested deeper are
        ' not found.
        Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
        ' Clicks the first button whose caption, with any ampersand removed, equals text. First
        ' throws when no button matches.
        Dim press = Sub(text As String) all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
        Dim sheet = TryCast(f, frmImport), choice = TryCast(f, lorlaVia_LuaChonPhuongAnUpdateLich)
        ' For frmImportTKB the file is chosen and imported, but False is returned, unlike the
        ' other recognised kinds.
        If TypeOf f Is frmImportTKB Then
            press("Chọn tệp...") : press("Nhập")
            Return False
        ElseIf sheet IsNot Nothing Then
            ' btnImport runs first, and setting SelectedIndex to 0 afterwards throws unless
            ' cmbChonFile holds an entry by then. btnDong_bo is pressed last.
            sheet.btnImport.PerformClick() : sheet.cmbChonFile.SelectedIndex = 0 : sheet.btnDong_bo.PerformClick()
        ElseIf choice IsNot Nothing Then
            ' The radio option is checked before btnDuyet is pressed.
            choice.rdUpdateDaCoChuCoThiInsert.Checked = True : choice.btnDuyet.PerformClick()
        ElseIf all.OfType(Of Button)().Any(Function(b) b.Text.Replace("&", "") = "Open") Then
            ' A dialog with an Open button gets the path typed into its first DropDown-style
            ' combo.
            all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
            press("Open")
        Else
            ' Returns False for any dialog this function does not recognise.
            Return False
        End If
        Return True
    End Function

    ' Each import item of the credit timetable screen (menu 203) reads a sheet row (class, weekday 4, period 2, 2 periods,
    ' room, lecturer code, dates) into a session of the class on Wednesday, periods 2-3, in the room, with the lecturer.
    <Fact>
    Public Sub XepThoiKhoaBieuTinChiVALLALIN_ImportItemsReadTheSheetsSessions()
        Dim ids = TimetableGridTests.MakePlan(2031)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim gv = Guid.NewGuid().ToString()
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'" & gv & "', N'GV-NHAP', N'Giảng viên nhập')")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "tkb-h-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
            ' Loads one header row and one data row starting at A1. The values traced below are
            ' Thu 4, Tiet 2 and So_tiet 2.
            pkg.Workbook.Worksheets.Add("TKB").Cells("A1").LoadFromArrays({New Object() {"Ten_lop_hp", "Thu", "Tiet", "So_tiet", "So_phong", "Ma_cb", "Tu_ngay", "Den_ngay"},
                                                                          New Object() {"TKB-TC.1", 4, 2, 2, "P-TKB", "GV-NHAP", New Date(2031, 9, 3), New Date(2031, 9, 16)}})
            pkg.Save()
        End Using
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = CreditTimetableReportTests.Open(ids, tc), answer As New TimetableGridTests.Modals(Function(f) Import(f, file))
                ' The two import items run one after the other on the same file.
                frm.mnImportThoiKhoaBieu.PerformClick()
                frm.cmbImport_TKB.PerformClick()
                ' Each import reports one row imported out of one, so the message is expected
                ' twice.
                Assert.Equal(2, answer.Seen.Where(Function(s) s.Contains("Đã nhập 1/1 dòng")).Count)
                Dim rows = Connect.SelectTable("SELECT Thu, Tiet, So_tiet, ID_phong, ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " AND Thu <> 1")
                ' Each import adds one row, stored as Thu 2, Tiet 1 and So_tiet 2. Weekday 4 is
                ' stored two lower and period 2 one lower, with room tc(4) and the GUID of the
                ' lecturer coded GV-NHAP.
                Assert.Equal({"2 1 2 " & tc(4) & " " & gv, "2 1 2 " & tc(4) & " " & gv}, rows.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)))
                frm.btnReload.PerformClick()
                Dim v = frm.bgrvDanhSach, h = Enumerable.Range(0, v.RowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = tc(3))
                ' After btnReload, the class row's Thu_2 cell shows periods 2-3: stored Tiet 1 is
                ' displayed as 2, and 2 periods end at 3.
                Assert.Contains("Tiết: 2-3", CStr(v.GetRowCellValue(h, "Thu_2")))
            End Using
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' "Hiển thị tất cả" lists every credit class of the period, also those of the classes the class filter leaves out.
    <Fact>
    Public Sub XepThoiKhoaBieuTinChiVALLALIN_ShowAllListsTheClassesOutsideTheFilter()
        Dim ids = TimetableGridTests.MakePlan(2031)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim lop2 = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'TKB-L2', " & ids(3) & ", 2091, 0)")
        ' A second credit class, TKB-TC.2, with ID_mon_tc tc(2), is tied through ID_lops to the
        ' new class TKB-L2 rather than to the fixture's class.
        Dim ltc2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & tc(2) & ", N'TKB-TC.2', N'" & lop2 & "', 2, 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = CreditTimetableReportTests.Open(ids, tc), answer As New TimetableGridTests.Modals()
                Dim v = frm.bgrvDanhSach
                ' Only names starting with TKB-TC. are kept, so other credit classes of the period
                ' do not affect the checks.
                Dim shown = Function() Enumerable.Range(0, v.RowCount).Select(Function(i) CStr(v.GetRowCellValue(i, "Ten_lop_tc"))).Where(Function(n) n.StartsWith("TKB-TC.")).ToArray()
                ' Filtering the class combo by ids(4) leaves only TKB-TC.1 listed.
                frm.cmbLop.EditValue = CStr(ids(4))
                Assert.Equal({"TKB-TC.1"}, shown())
                ' Ticking the box brings TKB-TC.2 back even though the class filter is still set.
                frm.ckHienThiTatCa.Checked = True
                Assert.Equal({"TKB-TC.1", "TKB-TC.2"}, shown())
            End Using
        Finally
            ' The added credit class and class are deleted before the fixture they sit on.
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc2)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & lop2)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' "Chọn tất cả" in the lecturer list of the screen's print by lecturer ticks every lecturer (ids are GUID text), and
    ' Duyệt returns them.
    <Fact>
    Public Sub XepThoiKhoaBieuTinChiVALLALIN_PrintByLecturer_ChooseAllTicksEveryLecturer()
        Dim ids = TimetableGridTests.MakePlan(2031)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim gv = Guid.NewGuid().ToString()
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'" & gv & "', N'GV-ALL', N'Giảng viên tất cả')")
        ' chosen stays Nothing if the lecturer list never opened, and the final assertion then
        ' throws.
        Dim chosen As DataTable = Nothing
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = CreditTimetableReportTests.Open(ids, tc), answer As New TimetableGridTests.Modals(
                Function(f)
                    Dim list = TryCast(f, lorlaVia_ChonGiaoVien)
                    If list Is Nothing Then Return False
                    ' chkAll ticks every lecturer before btnDuyet, and the list's Tag is then read
                    ' as the returned DataTable.
                    list.chkAll.Checked = True
                    list.btnDuyet.PerformClick()
                    chosen = TryCast(list.Tag, DataTable)
                    Return True
                End Function)
                frm.btnInTheoGiaoVien.PerformClick()
            End Using
            ' The new lecturer's GUID text must be among the returned ID_cb values.
            Assert.Contains(gv, chosen.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ID_cb"))))
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' The scheduling screens opened by the credit timetable screen ("Xếp lịch", its own for ELRETEC; by scope; by room)
    ' update the sessions named in a sheet and add the others, with the lecturer of the code given (ids are GUID text).
    <Theory>
    <InlineData("btnXepList", "")>
    <InlineData("btnXepList", "ELRETEC")>
    <InlineData("btnXepLichTheoPhamVi", "")>
    <InlineData("btnXepLichTheoPhong", "")>
    Public Sub XepLich_SheetUpdateWritesTheSessionsWithTheirLecturer(button As String, school As String)
        Dim ids = TimetableGridTests.MakePlan(2031)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim gv = Guid.NewGuid().ToString()
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'" & gv & "', N'GV-XL', N'Giảng viên xếp lịch')")
        ' This is the ID of the fixture's session for tc(3). The sheet's first row names it so
        ' that session is updated, while the second row carries ID 0 and so becomes a new session.
        Dim sk = CInt(Connect.ExecuteScalar("SELECT ID FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3)))
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "tkb-h-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
            pkg.Workbook.Worksheets.Add("TKB").Cells("A1").LoadFromArrays({New Object() {"ID", "ID_lop_tc", "Ma_cb", "So_phong", "Thu", "Tiet", "So_tiet", "Tu_tuan", "Den_tuan"},
                New Object() {sk, tc(3), "GV-XL", "P-TKB", 4, "2-3", 2, 1, 2}, New Object() {0, tc(3), "GV-XL", "", "CN", "5", 1, 2, 2}})
            pkg.Save()
        End Using
        ' Each case sets the school code, so it is saved here and restored in Finally.
        Dim code = mdlCommon.gMa_truong
        Try
            Assert.True(Program.SignIn("admin"))
            mdlCommon.gMa_truong = school
            Using frm = CreditTimetableReportTests.Open(ids, tc), answer As New TimetableGridTests.Modals(
                Function(f)
                    ' A scheduling screen exposes btnCapNhatLichTuExcel as a non-public property,
                    ' since VB WithEvents fields are properties. When it is present, its bar item
                    ' is clicked and the screen closed; any other dialog goes to Import.
                    Dim item = f.GetType().GetProperty("btnCapNhatLichTuExcel", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                    If item Is Nothing Then Return Import(f, file)
                    CType(item.GetValue(f), DevExpress.XtraBars.BarItem).PerformClick()
                    f.Close()
                    Return True
                End Function)
                ' The theory's button name is looked up by reflection on the credit timetable form
                ' and clicked as a ToolStripItem.
                CType(frm.GetType().GetProperty(button, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm), ToolStripItem).PerformClick()
            End Using
            ' ORDER BY ID expects the existing session to come first and the added one after it.
            Dim rows = Connect.SelectTable("SELECT ID, Thu, Tiet, So_tiet, ID_phong, Tu_tuan, Den_tuan, ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3) & " ORDER BY ID")
            ' The named session should become Thu 2, Tiet 1 (from "2-3"), So_tiet 2, room tc(4),
            ' weeks 1-2, with lecturer gv. The added row's unknown ID is skipped; it should become
            ' Thu 6 (CN), Tiet 4 (from "5"), 1 period, room 0 for the empty cell, weeks 2-2, with
            ' gv.
            Assert.Equal({sk & " 2 1 2 " & tc(4) & " 1 2 " & gv, "6 4 1 0 2 2 " & gv}, rows.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray.Skip(If(CInt(r(0)) = sk, 0, 1)))))
        Finally
            mdlCommon.gMa_truong = code
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' On the supplementary-course screen (menu) a lecturer dragged from the list onto the lecturer cell of a session is
    ' assigned to it (ids are GUID text).
    <Fact>
    Public Sub LopVaLichBoSungKienThuc_ALecturerDroppedOnASessionIsAssignedToIt()
        Dim year As Integer = Date.Today.Year + 3
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & year & "-" & (year + 1) & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan) VALUES (0, N'" & year & "-" & (year + 1) & "', 1, '2030-07-01', '2030-07-21', 1, 3)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'KT-M1', N'Môn kéo thả')")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & idMon & ", " & ky & ", 2)")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & monTc & ", N'KT-M1-01', 0)")
        ' The session starts on Thu 0 and Tiet 0, with no ID_cb given.
        Dim sk = NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & lopTc & ", 0, 0, 2, 1, 3)")
        Dim gv = Guid.NewGuid().ToString()
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'" & gv & "', N'GV-KT', N'Giảng viên kéo thả')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_QuanLyLopVaLichMonBoSungKienThuc(), answer As New TimetableGridTests.Modals()
                frm.Show()
                ' Selecting year - 1 first makes the switch to year a real change of value.
                frm.cmbNamHoc.SelectedValue = year - 1
                frm.cmbNamHoc.SelectedValue = year
                frm.luDot.EditValue = ky
                ' The credit class in row 0 is focused and selected before the drop.
                frm.grvDanhSachLop.FocusedRowHandle = 0
                frm.grvDanhSachLop.SelectRow(0)
                ' The lecturer's DataRow becomes the dragged data, and indexing (0) throws if no
                ' row has Ma_cb GV-KT.
                Dim teacher = CType(frm.grcGiaoVien.DataSource, DataTable).Select("Ma_cb = 'GV-KT'")(0)
                Dim host = frm.grcDanhSachSuKien.Controls.OfType(Of DataGridView)().First()
                Dim hit = Function(p As Point) frm.grvDanhSachSuKien.CalcHitInfo(frm.grcDanhSachSuKien.PointToClient(p))
                ' Walks every cell row by row, mapping index i to column i Mod ColumnCount and row
                ' i \ ColumnCount; with 4 columns, i = 6 is column 2, row 1. Each cell centre, in
                ' screen coordinates, is hit-tested until one lands on row 0 of the Ho_ten column.
                Dim pt = Enumerable.Range(0, host.ColumnCount * host.RowCount).Select(Function(i) host.GetCellDisplayRectangle(i Mod host.ColumnCount, i \ host.ColumnCount, False)).
                    Select(Function(r) host.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))).First(Function(p) hit(p).RowHandle = 0 AndAlso hit(p).Column?.FieldName = "Ho_ten")
                ' OnDragDrop is protected on Control, so it is invoked through reflection. The
                ' DragEventArgs carries the lecturer row at screen point pt, with key state 0 and
                ' Move as the effect.
                GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm.grcDanhSachSuKien,
                    {New DragEventArgs(New DataObject(teacher), 0, pt.X, pt.Y, DragDropEffects.All, DragDropEffects.Move)})
                Assert.Equal(CObj("Giảng viên kéo thả"), frm.grvDanhSachSuKien.GetRowCellValue(0, "Ho_ten"))
            End Using
            ' The lecturer's GUID text must be stored as the session's ID_cb, and both sides are
            ' compared as Objects.
            Assert.Equal(CObj(gv), Connect.ExecuteScalar("SELECT ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID = " & sk))
        Finally
            ' Cleanup deletes in dependency order: the lecturer, sessions, credit class, credit
            ' subject, subject, term and then the year.
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub
End Class
