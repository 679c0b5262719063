' Integration tests that drive PLANMAN screens against the live database through Connect. Most
' tests insert their own rows before the Try, sign in as admin, open a form and press its buttons
' as a user would, then check what the form shows or what ends up in the tables. The Finally
' blocks delete dependent rows before the rows they point to, so a failed assertion still removes
' the test data. Modal windows raised by a screen are answered by the Dialogs, ModalForms or
' OnModal object created in the same Using block, which must exist before the button that raises
' them is pressed. Excel input is built with EPPlus into a temp file that is deleted afterwards.
Imports System.Reflection
Imports Xunit
Imports ESSConnect
Imports OfficeOpenXml
Imports PLANMAN

' Screens whose library (ESS) must store or give back what the screen hands it or reads, grouped by screen.
<Collection("Program")>
Public Class LibraryResultTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' ---- 603 frmImportMonHoc: a new subject keeps its second exam form and its study-guide periods.
    <Fact>
    Public Sub ImportMonHoc_StoresANewSubjectsSecondExamFormAndStudyGuide()
        ' The exam form is created first so its ID can be compared with what the import stores;
        ' its Ky_hieu LR-VD is the code written into column 13 of the sheet.
        Dim idHt = NewId("INSERT INTO dmHinhThucThi (Ky_hieu, Ten_hinh_thuc) VALUES (N'LR-VD', N'Vấn đáp thử')")
        ' A Guid in "N" format (32 hex digits, no hyphens) makes the temp name unique, so leftover
        ' files from earlier runs cannot clash with this one.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "lr_monhoc_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New ExcelPackage()
            Dim ws = pkg.Workbook.Worksheets.Add("MonHoc")
            ' Column order matters: column 8 is Huong_dan_hoc_tap and column 13 is
            ' Ky_hieu_hinh_thuc_thi_khac, the two cells filled below and checked afterwards.
            Dim head = {"Ky_hieu", "Ten_viet_tat", "Ten_mon", "So_tin_chi", "Ly_thuyet", "Thuc_hanh", "Tu_hoc", "Huong_dan_hoc_tap", "Thuc_tap",
                        "Ky_hieu_tinh_chat_mon", "Ky_hieu_bo_mon", "Ky_hieu_hinh_thuc_thi", "Ky_hieu_hinh_thuc_thi_khac"}
            ' EPPlus cells are 1-based, so head(0) goes to column 1 and head(12) to column 13.
            For c As Integer = 0 To head.Length - 1
                ws.Cells(1, c + 1).Value = head(c)
            Next
            ' Row 2 is the only data row: code in column 1, name in column 3 and So_tin_chi 2 in
            ' column 4.
            ws.Cells(2, 1).Value = "LR-M1" : ws.Cells(2, 3).Value = "Môn hai hình thức thi" : ws.Cells(2, 4).Value = 2
            ' Column 8 gets 5 study-guide periods and column 13 gets the second exam form's code;
            ' these are the two values the test expects the import to store.
            ws.Cells(2, 8).Value = 5 : ws.Cells(2, 13).Value = "LR-VD"
            ' The file is written and the package disposed before the form opens, so the file is
            ' complete and closed when the import reads it.
            pkg.SaveAs(New IO.FileInfo(file))
        End Using
        Try
            Assert.True(Program.SignIn("admin"))
            ' Dialogs gets the spreadsheet path as its FileName, so the file prompt raised by
            ' btnImport is answered with this file.
            Using frm As New frmImportMonHoc(), answer As New Dialogs() With {.FileName = file}
                frm.Show()
                frm.btnImport.PerformClick()
                ' Selects the first entry that the import placed in cmbChonFile before
                ' synchronising.
                frm.cmbChonFile.SelectedIndex = 0
                ' The FileName is cleared before Đồng bộ so that no later prompt is answered with
                ' the spreadsheet path.
                answer.FileName = ""
                frm.btnDong_bo.PerformClick()
                ' answer.Seen collects the texts of the messages the screen showed; one of them
                ' must report "Thành công".
                Assert.Contains(answer.Seen, Function(s) s.Contains("Thành công"))
            End Using
            ' Rows(0) throws if LR-M1 was not stored, so a missing subject fails here before the
            ' value checks run.
            Dim row = Connect.SelectTable("SELECT ID_hinh_thuc_thi_khac, Huong_dan_hoc_tap FROM dmMonHoc WHERE Ky_hieu = N'LR-M1'").Rows(0)
            ' The stored ID_hinh_thuc_thi_khac must equal the ID of the LR-VD row, so the code
            ' from the sheet has to be resolved to that ID.
            Assert.Equal(idHt, CInt(row(0)))
            ' The 5 from column 8 is compared as a Double, because the column may come back as a
            ' decimal or float type.
            Assert.Equal(5.0, CDbl(row(1)))
        Finally
            ' The subject is deleted by its code because the import chose its ID; it is deleted
            ' before the exam form it refers to.
            Connect.Execute("DELETE FROM dmMonHoc WHERE Ky_hieu = N'LR-M1'")
            Connect.Execute("DELETE FROM dmHinhThucThi WHERE ID_hinh_thuc = " & idHt)
            ' Runs even when an assertion failed, so no temp workbook is left behind.
            IO.File.Delete(file)
        End Try
    End Sub

    ' ---- 609 frmGiaoVienList: a lecturer's e-mail and "Thỉnh giảng" are stored when added and when edited; Sửa opens
    ' a visiting lecturer with "Thỉnh giảng" ticked.
    <Fact>
    Public Sub GiaoVienList_StoresTheLecturersEmailAndVisitingFlag()
        ' A department is needed because the lecturer dialog's cmbBoMon is set to it before
        ' saving.
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn LR')")
        ' The modal callback captures email and visiting, so reassigning them before Sửa changes
        ' what the second opening of frmGiaoVien types.
        Dim email = "lr.them@truong.vn", visiting = True
        ' One entry per opening of frmGiaoVien, holding the "Thỉnh giảng" state the dialog showed
        ' before the callback changed it.
        Dim opened As New List(Of Boolean)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmGiaoVienList(),
                  answer = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                      ' Other modal windows are left untouched; only the
                                                                      ' lecturer dialog is filled.
                                                                      If Not TypeOf d Is frmGiaoVien Then Return
                                                                      ' The boxes are taken in the order of the dialog's
                                                                      ' Controls collection: the first two are used as
                                                                      ' code and name, so reordering the designer's
                                                                      ' controls changes which boxes this test fills.
                                                                      Dim boxes = d.Controls.OfType(Of TextBox)().ToList()
                                                                      Dim lbl = d.Controls.OfType(Of Label)().First(Function(l) l.Text = "Email")
                                                                      boxes(0).Text = "LR-CB1"
                                                                      boxes(1).Text = "Giảng viên LR"
                                                                      ' The e-mail box is found by position: the TextBox
                                                                      ' whose Top is 3 px above the "Email" label's Top,
                                                                      ' on the same row as that label.
                                                                      boxes.First(Function(b) b.Top = lbl.Top - 3).Text = email
                                                                      Dim chk = d.Controls.OfType(Of CheckBox)().First(Function(c) c.Text = "Thỉnh giảng")
                                                                      ' Recorded before the checkbox is set, so opened
                                                                      ' holds what the dialog showed for this lecturer.
                                                                      opened.Add(chk.Checked)
                                                                      chk.Checked = visiting
                                                                      CType(d, frmGiaoVien).cmbBoMon.SelectedValue = idBm
                                                                      ' Saving through the dialog's own "Lưu" button runs
                                                                      ' the same path as a user's click.
                                                                      d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Lưu").PerformClick()
                                                                  End Sub)
                frm.Show()
                frm.btnThemGv.PerformClick()
                ' Reads the row again on each call; Convert.ToString turns each column into text,
                ' so Thinh_giang is compared as "1" or "0".
                Dim stored = Function() Connect.SelectTable("SELECT Email, Thinh_giang FROM PLAN_GiaoVien WHERE Ma_cb = N'LR-CB1'").Rows(0).ItemArray.Select(Function(v) Convert.ToString(v))
                Assert.Equal({"lr.them@truong.vn", "1"}, stored())
                Dim view = frm.grvDanhSachGiaoVien
                ' Single throws unless exactly one grid row has code LR-CB1, and Sửa acts on the
                ' focused row.
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ma_cb")) = "LR-CB1")
                ' Set before Sửa so the captured values give the edit a new e-mail and clear the
                ' visiting flag.
                email = "lr.sua@truong.vn" : visiting = False
                frm.btnSuaGv.PerformClick()
                Assert.Equal({"lr.sua@truong.vn", "0"}, stored())
                ' The first opening (Thêm) showed the box unticked; the second (Sửa) must show the
                ' True saved by the first.
                Assert.Equal({False, True}, opened)
            End Using
        Finally
            ' Department links are removed before the lecturer and the department they join.
            Connect.Execute("DELETE FROM dmBoMonGiangVien WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE Ma_cb = N'LR-CB1'")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
        End Try
    End Sub

    ' ---- 612 frmLopList: "Cơ sở đào tạo" shows each listed class's campus.
    <Fact>
    Public Sub LopList_ShowsEachClassesCampus()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ cơ sở LR')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN cơ sở LR')")
        Dim cs = {NewId("INSERT INTO dmCoSoDaoTao (Ten_co_so) VALUES (N'Cơ sở LR Một')"), NewId("INSERT INTO dmCoSoDaoTao (Ten_co_so) VALUES (N'Cơ sở LR Hai')")}
        ' Two classes share level, course 77 and speciality, and differ only in campus, so each
        ' grid row shows a different campus name.
        Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, ID_khoa, Ra_truong, So_sv, ID_co_so_dt) VALUES (N'LR-CS1', " & idHe & ", 77, " & idCn & ", 0, 0, 0, " & cs(0) & "), " &
                        "(N'LR-CS2', " & idHe & ", 77, " & idCn & ", 0, 0, 0, " & cs(1) & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmLopList()
                frm.Show()
                Dim tree = frm.TreeViewChuyenNganh.trvLop
                ' Selecting the parent of the LR-CS1 node makes the grid list the classes under
                ' it, both test classes among them.
                tree.SelectedNode = SubjectTests.FindNode(tree.Nodes, "LR-CS1").Parent
                ' Each grid row becomes its formatted class name, a space and its formatted
                ' campus, in grid order.
                Assert.Equal({"LR-CS1 Cơ sở LR Một", "LR-CS2 Cơ sở LR Hai"},
                             frm.grdViewLop.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(frm.Ten_lop.Index).FormattedValue & " " & r.Cells(frm.Ten_co_so.Index).FormattedValue))
            End Using
        Finally
            ' The classes go first because they point at the campuses, speciality and level
            ' deleted after them.
            Connect.Execute("DELETE FROM STU_Lop WHERE Ten_lop IN (N'LR-CS1', N'LR-CS2')")
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so IN (" & cs(0) & ", " & cs(1) & ")")
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' ---- 607 lorlaVia_KiemTraRangBuocMon: a student code that matches no student says so.
    <Fact>
    Public Sub KiemTraRangBuocMon_SaysAnUnknownStudentCodeIsNotFound()
        ' OnKeyDown is protected, so it is reached by reflection; invoking it raises KeyDown on
        ' the text box as an Enter press without focus or a message loop.
        Dim enter = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        Assert.True(Program.SignIn("admin"))
        Using frm As New lorlaVia_KiemTraRangBuocMon(), answer As New Dialogs()
            frm.Show()
            ' A code that no student row has.
            frm.txtMa_sv.Text = "LR-KHONG-CO"
            enter.Invoke(frm.txtMa_sv, {New KeyEventArgs(Keys.Enter)})
            ' The exact text of the label is compared, including its wording and marks.
            Assert.Equal("Không tìm thấy dữ liệu sinh viên phù hợp theo mã này", frm.lbThongTinSinhVien.Text)
        End Using
    End Sub

    ' ---- 302 lorlaVia_LopHocPhanTinChi_DanhSach, "Thêm lớp thực hành": the new group is a practice class of the lecture class,
    ' named after it, and listed among its practice groups.
    <Fact>
    Public Sub LopHocPhanTinChi_AddedPracticeGroupIsAPracticeClassOfTheLectureClass()
        Dim k = TimetableClashTests.MakePeriod()
        Try
            Using frm = TimetableClashTests.OpenPeriod(),
                  answer As New ModalForms(Sub(f)
                                               Dim th = TryCast(f, lorlaVia_LopHocPhanTinChi_ThemLopTH)
                                               If th Is Nothing Then Return
                                               th.txtSo_nhom.Text = "1"
                                               th.cmdAdd.PerformClick()
                                           End Sub)
                ' Focusing and selecting row 0 makes the first lecture class the one Add_Lop_TH
                ' works on.
                frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                frm.grvLopTinChiLT_List.SelectRow(0)
                frm.Add_Lop_TH.PerformClick()
                ' STT_lop = 2 picks the group the button added next to the existing one; Rows(0)
                ' throws if no such group was stored.
                Dim added = Connect.SelectTable("SELECT isThuc_hanh, Ten_lop_hp FROM PLAN_LopTinChi_TC WHERE ID_lop_lt = " & k("A") & " AND STT_lop = 2").Rows(0)
                ' The new group must be flagged as practice and named after the lecture class:
                ' "TC-A" then " - N2" for group 2.
                Assert.Equal({"True", "TC-A - N2"}, added.ItemArray.Select(Function(v) Convert.ToString(v)))
                ' Clearing and reselecting row 0 refreshes the practice grid for that lecture
                ' class.
                frm.grvLopTinChiLT_List.ClearSelection()
                frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                frm.grvLopTinChiLT_List.SelectRow(0)
                Dim th = frm.grvLopTinChiTH_List
                ' Group numbers are sorted as strings, which matches numeric order while they stay
                ' single digits.
                Assert.Equal({"1", "2"}, Enumerable.Range(0, th.RowCount).Select(Function(h) CStr(th.GetRowCellValue(h, "STT_lop"))).OrderBy(Function(x) x))
            End Using
        Finally
            TimetableClashTests.Remove(k)
        End Try
    End Sub

    ' ---- 302 lorlaVia_LopHocPhanTinChi_DanhSach: the room look-up of the lecture and practice class grids shows the room's name.
    <Fact>
    Public Sub LopHocPhanTinChi_RoomLookUpShowsTheRoomsName()
        Dim k = TimetableClashTests.MakePeriod()
        Try
            Using frm = TimetableClashTests.OpenPeriod()
                ' The room column must show the room's name through its look-up, not the stored
                ' ID.
                Assert.Equal("TC-P1", frm.grvLopTinChiLT_List.GetRowCellDisplayText(1, frm.colID_phong))
                frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                ' Selecting the first lecture class fills the practice grid; its row 0 must show
                ' the same room name.
                frm.grvLopTinChiLT_List.SelectRow(0)
                Assert.Equal("TC-P1", frm.grvLopTinChiTH_List.GetRowCellDisplayText(0, frm.colID_phong1))
            End Using
        Finally
            TimetableClashTests.Remove(k)
        End Try
    End Sub

    ' ---- 302 lorlaVia_LopHocPhanTinChi_DanhSach, opened on a period: the subject list draws "Tên học phần" (its rows' Ten_mon)
    ' in the list's own font (Times New Roman 12), Vietnamese marks included.
    <Fact>
    Public Sub LopHocPhanTinChi_SubjectListDrawsTheSubjectsName()
        Dim k = TimetableClashTests.MakePeriod()
        Try
            Using frm = TimetableClashTests.OpenPeriod()
                ' The subject list is the single DataGridView inside grcHocPhanTC; Single fails if
                ' there are none or several.
                Dim grid = frm.grcHocPhanTC.Controls.OfType(Of DataGridView)().Single()
                Dim col = grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.HeaderText = "Tên học phần").Index
                Dim row = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(col).FormattedValue) = "TC Mạng máy tính").Index
                ' cutOverflow False returns the whole cell rectangle even when the cell is partly
                ' scrolled out of view.
                Dim cell = grid.GetCellDisplayRectangle(col, row, False)
                Using shot As New System.Drawing.Bitmap(grid.Width, grid.Height)
                    ' DrawToBitmap renders the grid as it would appear on screen, into a bitmap of
                    ' the grid's own size.
                    grid.DrawToBitmap(shot, New System.Drawing.Rectangle(0, 0, grid.Width, grid.Height))
                    ' The letters: pixels of the cell unlike its back colour (taken at the cell's empty right end).
                    Dim back = shot.GetPixel(cell.Right - 4, cell.Top + 4)
                    ' Counts the pixels inside the cell, 1 px in from each edge, whose brightness
                    ' (0 to 1) differs from the background by more than 0.3; black text (0) on
                    ' white (1) counts, and anti-aliased grey near the background does not.
                    Dim ink = Aggregate x In Enumerable.Range(cell.Left + 1, cell.Width - 2) From y In Enumerable.Range(cell.Top + 1, cell.Height - 2)
                              Where Math.Abs(shot.GetPixel(x, y).GetBrightness() - back.GetBrightness()) > 0.3 Into Count()
                    ' More than 50 differing pixels means glyphs were drawn; a cell left empty, or
                    ' drawn in a colour close to its background, gives almost none.
                    Assert.True(ink > 50, "Tên học phần drawn with " & ink & " pixels")
                End Using
            End Using
        Finally
            TimetableClashTests.Remove(k)
        End Try
    End Sub

    ' ---- 302 lorlaVia_LopHocPhanTinChi_DanhSach, "Thêm học phần tín chỉ": the programme subjects offered for the chosen level and
    ' term show their exercise and discussion periods ("Bài tập", "Thảo luận").
    <Fact>
    Public Sub LopHocPhanTinChi_AddSubjectListShowsTheProgrammesExerciseAndDiscussionPeriods()
        Dim k = TimetableClashTests.MakePeriod()
        ' A programme for level k("he") and course 2099, so the add dialog has subjects to offer
        ' when that level is chosen.
        Dim dt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he, Khoa_hoc) VALUES (" & k("he") & ", 2099)")
        ' The subject's detail carries 8 exercise periods (Bai_tap) and 7 in Bai_tap_lon, the two
        ' values the dialog must show.
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, He_so) VALUES (" & dt & ", " & k("mon") & ", 1, 3, 30, 0, 8, 7, 1)")
        ' Two shifts with codes 81 and 82 exist while the dialog runs, and are removed in the
        ' Finally.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (81, N'Ca LR sáng'), (82, N'Ca LR chiều')")
        ' Filled inside the modal callback and checked after the Using, once the dialog has
        ' closed.
        Dim shown As String = ""
        Try
            Using frm = TimetableClashTests.OpenPeriod(),
                  answer As New ModalForms(Sub(f)
                                               Dim d = TryCast(f, lorlaVia_LopHocPhanTinChi_TaoLop)
                                               If d Is Nothing Then Return
                                               d.cmbID_he.SelectedValue = k("he")
                                               d.cmbKy_thu.SelectedIndex = 0
                                               ' Row 0's display texts for Ky_hieu, Bai_tap and
                                               ' Bai_tap_lon are joined with "|".
                                               shown = String.Join("|", {"Ky_hieu", "Bai_tap", "Bai_tap_lon"}.Select(Function(c) d.grvHocPhanTC.GetRowCellDisplayText(0, c)))
                                           End Sub)
                frm.Them_HocPhan.PerformClick()
            End Using
            ' "TC-M|8|7": the subject's code and then the 8 and 7 from the programme detail
            ' inserted above.
            Assert.Equal("TC-M|8|7", shown)
        Finally
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca IN (81, 82)")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & dt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & dt)
            TimetableClashTests.Remove(k)
        End Try
    End Sub

    ' ---- 302 lorlaVia_LopHocPhanTinChi_DanhSach: a catalogue class without level or speciality does not stop the screen; the
    ' period's subjects are listed.
    <Fact>
    Public Sub LopHocPhanTinChi_ListsThePeriodsSubjects_WithAClassWithoutLevelOrSpeciality()
        ' ID_he and speciality are left out of the insert, giving a class with no level and no
        ' speciality.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Tinh_chat, Ra_truong) VALUES (N'LR-KHONG-HE', 2097, 0, 0)")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'2097-2098', 1, '2097-09-01', '2097-12-31')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LR-302', N'Môn LR không hệ')")
        Dim idMonTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, Ky_hieu_lop_tc) VALUES (" & ky & ", " & idMon & ", 3, N'LR-302')")
        ' The registration scope uses 0 for level, faculty, field and speciality, with course
        ' 2097.
        Connect.Execute("INSERT INTO PLAN_PhamViDangKy_TC (ID_mon_tc, ID_he, Khoa_hoc, ID_khoa, ID_nganh, ID_chuyen_nganh) VALUES (" & idMonTc & ", 0, 2097, 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The dialog answerer is built with "Chọn".
            Using frm As New lorlaVia_LopHocPhanTinChi_DanhSach(), answer As New Dialogs("Chọn")
                frm.Show()
                ' Opening a period prompts for the registration period; the one message seen must
                ' be that prompt.
                frm.Open_KeHoachKy.PerformClick()
                Assert.Equal({"Chọn đợt đăng ký: "}, answer.Seen)
                ' Exactly one subject is listed, and it is the one inserted for this period.
                Assert.Equal(1, frm.grvHocPhanTC.RowCount)
                Assert.Equal("Môn LR không hệ", frm.grvHocPhanTC.GetRowCellValue(0, "Ten_mon"))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & idMonTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & idMonTc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
        End Try
    End Sub

    ' ---- 301 frmMoLopVaPhanPhong, "Tạo lớp phi chính quy" (lorlaVia_ThemLopTinChiVALLALIN), import of a timetable sheet: the
    ' sheet's classes are stored as the lecture classes the import makes; a class without a week list runs the whole term
    ' (weeks 1-2 from their first day), and a week list of a range and then a single week spans both (weeks 1-2 from week
    ' 1's Monday).
    <Fact>
    Public Sub ThemLopTinChiVALLALIN_ImportedClassIsStoredAsALectureClass()
        ' d comes from the shared helper; d(1)(0) is used below as the registration period the
        ' classes are read from.
        Dim d = ClassOpeningTests.Make()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh, Ly_thuyet, Thuc_hanh) VALUES (N'LR-NHAP', N'Môn LR nhập', 2, 30, 0)")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "lr_tkb_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New ExcelPackage(New IO.FileInfo(file))
            ' LoadFromArrays writes from A1: a header row, then a class with no week list and a
            ' class whose TuanHoc is "1-1;2".
            pkg.Workbook.Worksheets.Add("TKB").Cells("A1").LoadFromArrays({
                New Object() {"NgayDau", "TuanDau", "MaHP", "MalopHP", "NhomTKB", "TenLopHP", "TuanHoc", "TKB", "Ten_lops", "Khoa", "KhoaHoc", "SL", "MaGV"},
                New Object() {"2031-09-03", 1, "LR-NHAP", "LR-NHAP", "1", "LR-NHAP 1", "", "", "", "", "", 40, ""},
                New Object() {"2031-09-03", 1, "LR-NHAP", "LR-NHAP", "2", "LR-NHAP 2", "1-1;2", "", "", "", "", 40, ""}})
            ' Save writes to the FileInfo passed to the constructor.
            pkg.Save()
        End Using
        Try
            ' Forms other than the dialog are handed to the shared import helper with the file
            ' path, and its result is returned; the dialog itself has its timetable import button
            ' pressed and returns False.
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim dlg = TryCast(f, lorlaVia_ThemLopTinChiVALLALIN)
                                                              If dlg Is Nothing Then Return TermAndImportTests.Import(f, file)
                                                              dlg.btnImportTkbBELTAREX.PerformClick()
                                                              Return False
                                                          End Function),
                  frm = ClassOpeningTests.Open(d, False)
                frm.btnTaoLopTinChiPhiChinhQuy.PerformClick()
                Assert.Contains(answer.Seen, Function(x) x.Contains("Thành công"))
            End Using
            ' Only lecture classes of this period named "LR-NHAP " plus something are read,
            ' ordered by name so class 1 precedes class 2.
            Dim stored = Connect.SelectTable("SELECT l.Ten_lop_hp, l.isThuc_hanh, l.Tu_tuan, l.Den_tuan, l.Tu_ngay, l.Den_ngay FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = " & d(1)(0) & " AND l.Ten_lop_hp LIKE N'LR-NHAP %' ORDER BY l.Ten_lop_hp")
            ' Each row becomes name:practice:from week:to week:from date:to date, with null dates
            ' as "". Class 1 (no week list) gives weeks 1-2 from 2031-09-03 to 2031-09-10; class 2
            ' ("1-1;2") gives weeks 1-2 from 2031-09-01 to 2031-09-14.
            Assert.Equal({"LR-NHAP 1:False:1:2:2031-09-03:2031-09-10", "LR-NHAP 2:False:1:2:2031-09-01:2031-09-14"}, stored.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r(0), r(1), r(2), r(3), If(IsDBNull(r(4)), "", CDate(r(4)).ToString("yyyy-MM-dd")), If(IsDBNull(r(5)), "", CDate(r(5)).ToString("yyyy-MM-dd")))))
        Finally
            ClassOpeningTests.Drop(d)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            IO.File.Delete(file)
        End Try
    End Sub

    ' ---- 106 frmSaoChepAllNamCuSangNamMoi, then 102 frmKeHoachMonChiTietList_New: a copied week shows its periods, in the grid
    ' and in the department's progress print.
    <Fact>
    Public Sub SaoChepNamCuSangNamMoi_CopiedWeekShowsItsPeriodsInTheSubjectPlanAndItsPrint()
        ' Years are counted from today, so the data follows the calendar. With y as the start year
        ' the two school years are "y-(y+1)" and "(y+1)-(y+2)".
        Dim y = Date.Today.Year - 3
        Dim nams = {y & "-" & (y + 1), (y + 1) & "-" & (y + 2)}
        ' One term plan per school year; element 2 of each result is used below as the week ID
        ' (ID_kh_tuan) of that plan.
        Dim plans = nams.Select(Function(n) PlanTests.NewTermPlan(n)).ToArray()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ LR')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN LR')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (" & idHe & ")")
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn LR sao chép')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'LR-SN', N'Môn LR sao chép', " & idBm & ")")
        ' The registration period lies in the new year and spans weeks 1 to 2.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan) VALUES (1, N'" & nams(1) & "', 1, 1, 2)")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (" & idDt & ", " & idMon & ", 1, 3)")
        ' LR-LOP0 and LR-LOP1 get courses 60 and 61 and school spans y-(y+4) and (y+1)-(y+5), so
        ' LR-LOP1 sits one year after LR-LOP0.
        Dim lops = {0, 1}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, ID_dt, Khoa_hoc, Nien_khoa, Ra_truong) VALUES (N'LR-LOP" & i & "', " & idHe & ", " & idCn & ", " & idDt & ", " & (60 + i) & ", N'" & (y + i) & "-" & (y + i + 4) & "', 0)")).ToArray()
        ' Only LR-LOP0 has a subject plan, in term 1 of the old year.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, So_hoc_trinh) VALUES (" & lops(0) & ", " & idMon & ", 1, N'" & nams(0) & "', 30, 15, 3)")
        ' That plan has 6 periods (4 theory, 2 practice) in the old plan's week; the 6 is what
        ' must reappear after the copy.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (" & idKhMon & ", " & plans(0)(2) & ", 6, 4, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' getGlobalHocKy is set to -1 before the copy screen opens.
            mdlCommon.getGlobalHocKy = -1
            Using frm As New frmSaoChepAllNamCuSangNamMoi()
                frm.Show()
                frm.cmbHoc_ky_from.SelectedValue = 1
                frm.cmbHoc_ky_to.SelectedValue = 1
                ' The year combos take start years: y copies to y+1.
                frm.cmbNam_hoc_from.SelectedValue = y
                frm.cmbNam_hoc_to.SelectedValue = y + 1
                ' The lists are matched before ckAll ticks them all for the copy.
                frm.btnKhopDanhSach.PerformClick()
                frm.ckAll.Checked = True
                frm.btnImportKeHoachMon.PerformClick()
            End Using
            Dim seen As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(nams(1), seen)
                Dim view = frm.grvDanhSach
                ' The copied row must appear for LR-LOP1, the class one course later than LR-LOP0.
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "LR-LOP1")
                ' Week columns are named "T." followed by the week ID, here the new plan's week.
                Assert.Equal("6", view.GetRowCellValue(h, "T." & plans(1)(2)).ToString)
                Using answer = PlanTests.OnModal(seen, Sub(d)
                                                           Dim bm = TryCast(d, lorlaVia_LuaChonBoMon)
                                                           If bm Is Nothing Then Return
                                                           ' The department is ticked by setting Chon on its
                                                           ' row in the grid's DataView, then saved.
                                                           CType(bm.grvDanhSach.DataSource, DataView).Cast(Of DataRowView).Single(Function(r) CInt(r("ID_bm")) = idBm)("Chon") = True
                                                           bm.btnLuu.PerformClick()
                                                       End Sub)
                    ' The period must be chosen before the department progress print is asked for.
                    frm.luDot.EditValue = ky
                    frm.barKeHoachGiangDayBoMon.PerformClick()
                End Using
                ' The print preview's texts must include the copied 6 periods.
                Assert.Contains("6", PlanTests.PreviewTexts())
            End Using
        Finally
            ' The subquery reaches the detail rows of the copied plan as well, whose ID_kh_mon
            ' this test never learned.
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            For Each n In nams
                PlanTests.DeleteTermPlan(n)
            Next
            ' Files matching temp*.xls in the application folder are deleted once the print has
            ' run.
            For Each f In IO.Directory.GetFiles(Application.StartupPath, "temp*.xls")
                IO.File.Delete(f)
            Next
        End Try
    End Sub

    ' ---- 514 lorlaVia_ThongKeHocLai_caiThien_MoLop: per campus and subject, the students to retake (below 4) or improve (below
    ' 5.5) in their main (n1) or second (n2) programme; the update saves them.
    <Fact>
    Public Sub ThongKeHocLai_caiThien_MoLop_CountsRetakesAndImprovementsPerProgramme_AndSavesThem()
        ' Seven years ahead, so these periods and year plans stay apart from other data.
        Dim year = Date.Today.Year + 7
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & year & "-" & (year + 1) & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Khoa_xep_TKB, Tu_tuan, Den_tuan) VALUES (1, N'" & year & "-" & (year + 1) & "', 1, 1, 1, 15)")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ LR thống kê')")
        Dim idCs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'LR-CS', N'Cơ sở LR')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LR-HL', N'Môn LR học lại')")
        ' Programmes 9931 and 9932 both have the subject in term 1, with 3 credits.
        For Each dt In {9931, 9932}
            Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (" & dt & ", " & idMon & ", 1, 3)")
        Next
        ' The second class's own programme (9933) lacks the subject, which its student takes in his second programme (9932).
        Dim lops = {9931, 9933}.Select(Function(dt) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_dt, ID_co_so_dt, Khoa_hoc, Ra_truong) VALUES (N'LR-TK" & dt & "', " & idHe & ", " & dt & ", " & idCs & ", 46, 0)")).ToArray()
        ' Students: main programme failed, main programme low pass, second programme failed, main programme good.
        Dim diem = {3.0, 5.0, 2.0, 8.0}
        For i As Integer = 0 To 3
            ' Students 0, 1 and 3 go to the first class with ToChuyenNganh 0; student 2 goes to
            ' the second class with ToChuyenNganh 9932.
            Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai, ToChuyenNganh) VALUES (N'LR-SV" & i & "', " & lops(If(i = 2, 1, 0)) & ", 0, " & If(i = 2, 9932, 0) & ")")
            ' Each student's mark row names the programme it counts under: 9932 for student 2,
            ' 9931 for the others.
            Dim d = NewId("INSERT INTO MARK_Diem_TC (ID_sv, ID_mon, ID_dt) VALUES (N'LR-SV" & i & "', " & idMon & ", " & If(i = 2, 9932, 9931) & ")")
            ' InvariantCulture keeps "." as the decimal point in the SQL; under a comma culture
            ' 5.5 would become "5,5" and split into two values.
            Connect.Execute("INSERT INTO MARK_DiemThi_TC (ID_diem, TBCMH, Lan_thi) VALUES (" & d & ", " & diem(i).ToString(Globalization.CultureInfo.InvariantCulture) & ", 1)")
        Next
        ' The grid columns read back, in the order of the expected values below.
        Dim cols = {"Ten_co_so", "so_sv_n1_HocLai", "so_sv_n2_HocLai", "so_sv_n1_caithiendiem", "so_sv_n2_caithiendiem", "Tong_so_sinhvien"}
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeHocLai_caiThien_MoLop(), answer As New Dialogs()
                frm.Show()
                frm.luDot.EditValue = ky
                frm.cmbID_he.SelectedValue = idHe
                frm.cmbTu_khoa.SelectedValue = 46
                frm.cmbDen_khoa.SelectedValue = 46
                frm.cmbID_co_so.SelectedValue = idCs
                frm.cmdTongHop.PerformClick()
                Dim view = frm.grvDanhSachHocPhan
                Assert.Equal(1, view.RowCount)
                ' Traced from the scores: 3.0 (main, below 4) is a retake, 5.0 (main, 4 to 5.5) an
                ' improvement, 2.0 (second programme) a retake, 8.0 neither; so 1, 1, 1, 0, and a
                ' total of 3.
                Assert.Equal({"Cơ sở LR", "1", "1", "1", "0", "3"}, cols.Select(Function(c) Convert.ToString(view.GetRowCellValue(0, c))))
                frm.cmdLuu_Duyet.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Cập nhật thành công"))
            End Using
            ' Rows(0) throws if the update stored nothing for this period.
            Dim saved = Connect.SelectTable("SELECT a.ID_co_so, a.so_sv_n1_HocLai, a.so_sv_n2_HocLai, a.so_sv_n1_caithiendiem, a.so_sv_n2_caithiendiem, a.Tong_so_sinhvien FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo a WHERE a.ID_ky_dang_ky = " & ky).Rows(0)
            ' The saved row must carry the campus ID and the same counts, compared as Integers.
            Assert.Equal({idCs, 1, 1, 1, 0, 3}, saved.ItemArray.Select(Function(v) CInt(v)))
        Finally
            ' The detail rows that go with the saved totals are removed before the totals.
            Connect.Execute("DELETE FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB WHERE ID_ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo WHERE ID_ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM MARK_DiemThi_TC WHERE ID_diem IN (SELECT ID_diem FROM MARK_Diem_TC WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM MARK_Diem_TC WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' Its automatic class creation ("Tạo lớp tự động") makes each campus's classes in that campus's own credit subject, for the
    ' programmes and classes of the subject's retake students; pressed again, it makes them afresh, so each campus keeps one class.
    <Fact>
    Public Sub ThongKeHocLai_caiThien_MoLop_AutoCreationTwiceKeepsOneClassPerCampus()
        Dim year = Date.Today.Year + 8
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & year & "-" & (year + 1) & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Khoa_xep_TKB, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay) VALUES (1, N'" & year & "-" & (year + 1) & "', 1, 1, 1, 15, '" & year & "-09-01', '" & year & "-12-15')")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ LR mở lớp')")
        ' The class belongs to programme 9941, which reappears in the classes' ID_dts.
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_dt, Khoa_hoc, Ra_truong) VALUES (N'LR-ML', " & idHe & ", 9941, 46, 0)")
        Dim cs = {1, 2}.Select(Function(i) NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'LR-ML" & i & "', N'Cơ sở LR " & i & "')")).ToArray()
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn LR mở lớp')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'LR-ML', N'Môn LR mở lớp', " & idBm & ")")
        ' One detail row ties the class to the subject, giving the retake students' class and
        ' programme.
        Connect.Execute("INSERT INTO PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_Sub (ID_ky_dang_ky, ID_lop, ID_mon) VALUES (" & ky & ", " & lop & ", " & idMon & ")")
        For Each c In cs
            ' Each campus gets a totals row for the subject with 20 students, one class to open
            ' and Da_mo 0.
            Connect.Execute("INSERT INTO PLAN_ThongKe_HocLaiCaiThien_TheoCoSo (ID_ky_dang_ky, ID_co_so, ID_mon, So_tin_chi, Tong_so_sinhvien, So_lop_mo, Da_mo) VALUES (" & ky & ", " & c & ", " & idMon & ", 3, 20, 1, 0)")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeHocLai_caiThien_MoLop(), answer As New Dialogs()
                frm.Show()
                frm.luDot.EditValue = ky
                frm.cmbID_he.SelectedValue = idHe
                frm.cmbTu_khoa.SelectedValue = 46
                frm.cmbDen_khoa.SelectedValue = 46
                frm.cmdView.PerformClick()
                ' The expected class size must be typed before automatic creation runs.
                frm.txtSo_sv_lop_DuKien.Text = "30"
                frm.cmdTaoLopTuDong.PerformClick()
                ' Pressed a second time to check that creation replaces the first run's classes
                ' instead of adding to them.
                frm.cmdTaoLopTuDong.PerformClick()
                ' Both presses must finish with their own "Tạo xong" message.
                Assert.Equal(2, answer.Seen.Where(Function(s) s.Contains("Tạo xong")).Count())
            End Using
            ' Classes of the subject with their campus, ordered by campus and then by class ID.
            Dim made = Connect.SelectTable("SELECT m.ID_co_so_dao_tao, l.Ten_lop_hp, l.ID_dts, l.ID_lops FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.ID_mon = " & idMon & " ORDER BY m.ID_co_so_dao_tao, l.ID_lop_tc")
            ' Exactly one row per campus is expected: campus ID, name "LR-ML-HL 1", ID_dts
            ' "0,9941" and ID_lops "0," plus the class ID; a second set from the repeat press
            ' would add rows and fail.
            Assert.Equal(cs.Select(Function(c) c & ":LR-ML-HL 1:0,9941:0," & lop), made.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)))
        Finally
            ' Classes, scopes and credit subjects made by the screen are found through the
            ' subject, since their IDs are not known here.
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_Sub WHERE ID_ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo WHERE ID_ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so IN (" & String.Join(",", cs) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & lop)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    ' ---- 518 frmTimKiem: the columns of each search are filled: the busy lecturer's code and the busy room's building, the free
    ' room's capacity, building and type, the free class's level and faculty.
    <Fact>
    Public Sub TimKiem_FillsTheColumnsOfTheBusyAndFreeSearches()
        Const namHoc As String = "2078-2079"
        ' plan(0) is used as the year combo's value and plan(1) as the week ID of the timetable
        ' event.
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ LR tìm')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa LR tìm')")
        Dim idNha = NewId("INSERT INTO dmToaNha (Ma_nha, Ten_nha) VALUES (N'LR-N', N'Nhà LR')")
        Dim idLoai = NewId("INSERT INTO dmLoaiPhong (Ten_loai_phong) VALUES (N'Phòng LR')")
        ' Two rooms with capacity 45 in the same building and of the same type; only LR-P1 gets
        ' booked.
        Dim rooms = {"LR-P1", "LR-P2"}.Select(Function(p) NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua, ID_nha, ID_loai_phong, Thiet_bi) VALUES (N'" & p & "', 45, " & idNha & ", " & idLoai & ", N'Máy chiếu')")).ToArray()
        ' LR-BAN gets the timetable event and LR-ROI stays free.
        Dim lops = {"LR-BAN", "LR-ROI"}.Select(Function(l) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Ra_truong) VALUES (N'" & l & "', " & idHe & ", " & idKhoa & ", 78, 0)")).ToArray()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LR-TM', N'Môn LR tìm')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc) VALUES (" & lops(0) & ", " & idMon & ", 1, N'" & namHoc & "')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'LR-ID-CB', N'LR-MA-CB', N'Giảng viên LR', 1)")
        ' One event: weekday 2, period 1, 3 periods long, with the lecturer in room LR-P1, for
        ' LR-BAN's subject plan in the plan's week.
        Connect.Execute("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_kh_tuan, Thu, Tiet, So_tiet, ID_cb, ID_phong, Ca_hoc) VALUES (" & idKhMon & ", " & plan(1) & ", 2, 1, 3, N'LR-ID-CB', " & rooms(0) & ", 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' OnModal is given an empty list and no callback.
            Using answer = PlanTests.OnModal(New List(Of String)), frm As New frmTimKiem()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = plan(0)
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbTuan_thu.SelectedValue = plan(1)
                frm.cmbID_nha.SelectedValue = idNha
                ' The filters narrow each search to this year, term, week, building and level.
                frm.cmbID_he.SelectedValue = idHe
                ' The rows of the result grid as it shows them: its bound cells joined by "|".
                Dim found = Function(opt As RadioButton)
                                ' Ticking the option first selects which search cmdTimKiem runs.
                                opt.Checked = True
                                frm.cmdTimKiem.PerformClick()
                                ' The new-row placeholder is skipped; Convert.ToString turns
                                ' DBNull into "", which yields the empty slots between "|".
                                Return frm.grdViewKetQua.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
                                    Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value)))).ToList()
                            End Function
                ' The busy-lecturer search starts with the lecturer's code, then name, subject,
                ' class and room.
                Assert.StartsWith("LR-MA-CB|Giảng viên LR|Môn LR tìm|LR-BAN|LR-P1|", found(frm.optGiao_vien_ban).Single())
                Assert.StartsWith("LR-P1||Nhà LR|LR-BAN|Giảng viên LR|", found(frm.optPhong_hoc_ban).Single())
                ' Only LR-P2 is free; its row shows capacity 45, building and type names and the
                ' equipment text.
                Assert.Equal({"LR-P2|45||Nhà LR|Phòng LR|Máy chiếu"}, found(frm.optPhong_hoc_roi))
                ' Only LR-ROI is free; its row shows level, faculty and course 78.
                Assert.Equal({"LR-ROI|Hệ LR tìm|Khoa LR tìm|78"}, found(frm.optLop_roi))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_Sukiens WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'LR-ID-CB'")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong IN (" & String.Join(",", rooms) & ")")
            Connect.Execute("DELETE FROM dmLoaiPhong WHERE ID_loai_phong = " & idLoai)
            Connect.Execute("DELETE FROM dmToaNha WHERE ID_nha = " & idNha)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' ---- 330 lorlaVia_ThietLapBienLaiDanhSach: after a programme's settings are saved through its row's "Cài đặt" button, the
    ' reloaded list still shows "Tên hệ" (the first column).
    <Fact>
    Public Sub ThietLapBienLaiDanhSach_ReloadedListShowsTheProgrammesName()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ biên lai LR')")
        ' The receipt settings row for the level, which the list shows and the "Cài đặt" button
        ' opens.
        Connect.Execute("INSERT INTO dmBienLaiThietLap (ID_he, Cho_phep_nop_online, Thu_hoc_phi, Thu_khoan_khac) VALUES (" & idHe & ", 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThietLapBienLaiDanhSach(),
                  answer As New ModalForms(Sub(f) If TypeOf f Is lorlaVia_ThietLapBienLai Then CType(f, lorlaVia_ThietLapBienLai).btnLuu.PerformClick())
                frm.Show()
                Dim view = frm.grvDanhSach
                ' Re-evaluated on each call, because saving reloads the list and the row's
                ' position can change.
                Dim row = Function() Enumerable.Range(0, view.DataRowCount).First(Function(r) CInt(view.GetRowCellValue(r, "ID_he")) = idHe)
                view.FocusedRowHandle = row()
                ' Pressing GridColumn7's cell on the focused row opens the settings dialog.
                CatalogueScreenTests.PressCell(view, frm.GridColumn7)
                Assert.Contains(answer.Seen, Function(s) s.Contains("Thành công"))
                ' The grid's single inner DataGridView, which holds the drawn rows.
                Dim grid = frm.grcDanhSach.Controls.OfType(Of DataGridView)().Single()
                Dim col = grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.HeaderText = "Tên hệ")
                ' The inner grid's row is taken one place after the view's row handle, and its
                ' "Tên hệ" cell must still show the level's name.
                Assert.Equal("Hệ biên lai LR", CStr(grid.Rows(row() + 1).Cells(col.Index).FormattedValue))
                ' The column's displayed width must equal its full width, so the column is not
                ' clipped or scrolled partly out of view.
                Assert.Equal(col.Width, grid.GetColumnDisplayRectangle(col.Index, False).Width)
            End Using
        Finally
            Connect.Execute("DELETE FROM dmBienLaiThietLap WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub
End Class
