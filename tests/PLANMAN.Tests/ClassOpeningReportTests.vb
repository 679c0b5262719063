' Prints and exports the class-opening screen's reports, bar actions and dialogs, and the simple
' timetable's class window, on a fixture built from the timetable tests' plan and credit class.
' Make returns ids[0] for the plan (class at [3] level, [4] class) and ids[1] for the credit class
' ([0] period, [1] subject, [2] subject offer, [3] credit class, [4] room). It also returns the
' site and specialisation, and Drop deletes all of these. Open shows the screen on the fixture's
' term and ticks the class. Printed reads the preview that the last button made, and Said reads a
' dialog's text. Modal handlers built with SaveTo answer save and input boxes.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Reports printed by the class-opening screen (frmMoLopVaPhanPhong, menu 301) and the student list of the simple timetable.
<Collection("Program")>
Public Class ClassOpeningReportTests
    ''' <summary>
    ''' Fixed IDs for the fixture's student and lecturer let Drop delete them by value.
    ''' </summary>
    Private Const Sv As String = "00000000-0000-0000-0000-00000000f0a1", Gv As String = "00000000-0000-0000-0000-00000000f0c1"

    ' The timetable fixture's credit class (term 1 of 2031) taught by a lecturer in a room of a training site, with one approved
    ' student of its class; returns plan ids, credit class ids and the site.
    Private Shared Function Make() As Integer()()
        Dim ids = TimetableGridTests.MakePlan(2031)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim cs = CInt(Connect.ExecuteScalar("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'CS-F', N'Bệnh viện thử') SELECT @@IDENTITY"))
        Dim cn = CInt(Connect.ExecuteScalar("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'Chuyên ngành thử') SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO dmBoMon (ID_bm, Ma_bo_mon, Bo_mon) VALUES (9071, N'BM-F', N'Bộ môn thử')")
        Connect.Execute("UPDATE dmMonHoc SET ID_bm = 9071 WHERE ID_mon = " & tc(1))
        ' The room is put at the new site, so the internship forms print the class under that
        ' site's name.
        Connect.Execute("UPDATE dmPhongHoc SET ID_co_so = " & cs & ", isNgoai_tinh = 1 WHERE ID_phong = " & tc(4))
        Connect.Execute("UPDATE STU_Lop SET ID_chuyen_nganh = " & cn & ", Nien_khoa = N'2031-2035' WHERE ID_lop = " & ids(4))
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Dien_thoai, Active) VALUES (N'" & Gv & "', N'GV-F', N'Giảng viên thử', N'0900', 1)")
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = N'" & Gv & "' WHERE ID_lop_tc = " & tc(3))
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_cb = N'" & Gv & "' WHERE ID_lop_tc = " & tc(3))
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten, Ngay_sinh) VALUES (N'" & Sv & "', N'SV-F', N'Nguyễn Văn Thử', '2010-05-06')")
        ' The student is enrolled in the fixture's class and registered, approved and not
        ' cancelled, in its credit class.
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & Sv & "', " & ids(4) & ", 0)")
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky, Rut_bot_hoc_phan, Chuyen_nganh2) VALUES (N'" & Sv & "', " & tc(3) & ", 1, 0, 0, 0)")
        ' The third element is {site, specialisation}, so Drop reads the site as d(2)(0) and the
        ' specialisation as d(2)(1).
        Return New Integer()() {ids, tc, New Integer() {cs, cn}}
    End Function

    Private Shared Sub Drop(d As Integer()())
        ' Rows that point to the student and lecturer go before them. The credit class is dropped
        ' before the plan it was made under.
        Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & Sv & "'")
        Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv = N'" & Sv & "'")
        Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'" & Sv & "'")
        Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & Gv & "'")
        Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = 9071")
        Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & d(2)(0))
        Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & d(2)(1))
        TimetableScreenTests.DropCreditClass(d(1))
        TimetableGridTests.DropPlan(d(0))
    End Sub

    ' The class-opening screen on the fixture's term with its credit class ticked.
    Private Shared Function Open(d As Integer()()) As frmMoLopVaPhanPhong
        Assert.True(Program.SignIn("admin"))
        Dim frm As New frmMoLopVaPhanPhong()
        frm.Show()
        ' DoEvents lets the form's pending load messages run before the year, term and period are
        ' set.
        Application.DoEvents()
        frm.cmbNamHoc.SelectedValue = 2031
        frm.cmbHocKy.SelectedValue = 1
        frm.luDot.EditValue = d(1)(0)
        ' The list is read only on reload, so the class must exist in the database before Open is
        ' called.
        frm.btnReload.PerformClick()
        Tick(frm, d)
        Return frm
    End Function

    ' Ticks (and focuses) the fixture's credit class in the screen's grid.
    Private Shared Sub Tick(frm As frmMoLopVaPhanPhong, d As Integer()())
        Dim v = frm.bgrvDanhSach
        ' Single throws if the credit class is missing from the list or appears twice.
        v.FocusedRowHandle = Enumerable.Range(0, v.DataRowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = d(1)(3))
        v.SetRowCellValue(v.FocusedRowHandle, "Chon", True)
    End Sub

    ' Answers the column-count box with its default and a save dialog with the file.
    Private Shared Function SaveTo(file As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' Flattens the controls one level deep, covering the form's controls and their
                   ' direct children.
                   Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
                   ' An editable (DropDown-style) combo is the text box that receives file. A form
                   ' without one keeps its typed defaults.
                   Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If box IsNot Nothing Then box.Text = file
                   Dim ok = all.OfType(Of Button)().FirstOrDefault(Function(b) {"Save", "OK"}.Contains(b.Text.Replace("&", "")))
                   ' Nothing is pressed on a form without Save or OK. A form with a button but no
                   ' editable combo is confirmed only when captioned "Nhập", so its typed value is
                   ' accepted as it stands.
                   If ok Is Nothing OrElse (box Is Nothing AndAlso f.Text <> "Nhập") Then Return False
                   ok.PerformClick()
                   ' Returns True only after pressing a button, so the caller knows this form was
                   ' answered.
                   Return True
               End Function
    End Function

    ' The texts a dialog shows (a message box draws its own).
    Private Shared Function Said(f As Form) As String
        ' Message-box forms keep their text in the private field msgbox_text rather than in a
        ' control, so it is read by reflection. Forms without that field add nothing.
        Dim box = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return String.Join(" ", f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).Select(Function(c) c.Text)) & If(box Is Nothing, "", " " & CStr(box.GetValue(f)))
    End Function

    ' The preview the last button opened, as its texts without blanks.
    Private Shared Function Printed() As List(Of String)
        Return TimetableGridTests.ReportTexts().Where(Function(t) t <> "").ToList()
    End Function

    <Fact>
    Public Sub MoLopVaPhanPhong_ClassListsPrintTheTermsCreditClassWithItsLecturer()
        Dim d = Make()
        Dim school = mdlCommon.gMa_truong
        Try
            Using answer As New TimetableGridTests.Modals(), frm = Open(d)
                For Each b In {frm.btnDanhSachLopTinChi, frm.btnDanhSachLopHocPhanDuKienMo, frm.btnDanhSachLopTinChiKemTheoGio}
                    b.PerformClick()
                    Dim t = Printed()
                    Assert.Contains("HỌC KỲ 01 NĂM HỌC 2031-2032", t)
                    ' Each class list must show, from the class name on, the same nine cells:
                    ' name, subject, code, number, class, department, lecturer code, lecturer name
                    ' and size.
                    Assert.Equal({"TKB-TC.1", "Môn tín chỉ TKB", "TKB-TC", "1", "TKB-L1", "BM-F", "GV-F", "Giảng viên thử", "1"}, t.SkipWhile(Function(x) x <> "TKB-TC.1").Take(9))
                Next
                frm.btnDanhSachLopTinChiKhongGv.PerformClick()
                ' The list without lecturers drops the department and lecturer cells and ends with
                ' its count line.
                Assert.Equal({"TKB-TC.1", "Môn tín chỉ TKB", "TKB-TC", "TKB-L1", "Ấn định danh sách có :1"}, Printed().SkipWhile(Function(x) x <> "TKB-TC.1"))
                frm.btnDanhSachLopHocPhan_TKB_BELTAREX.PerformClick()
                Assert.Equal({"Môn tín chỉ TKB (TKB-TC)", "TKB-TC", "TKB-TC.1", "Giảng viên thử", "T3,1-3,P-TKB", "1-2"}, Printed().SkipWhile(Function(x) x <> "Môn tín chỉ TKB (TKB-TC)"))
                ' Each string is "school code:expected number". gMa_truong is set to the part
                ' before the colon, and the header must read "Số:" followed by the part after it,
                ' for example "/TB-ABC" for HNMU.
                For Each s In {"BELTAREX:/TKB-XYZ", "HNMU:/TB-ABC"}
                    mdlCommon.gMa_truong = s.Split(":"c)(0)
                    frm.btnThoiKhoaBieuLopTinChi.PerformClick()
                    Dim t = Printed()
                    Assert.Equal("Số:            " & s.Split(":"c)(1), t(0))
                    Assert.Equal({"Môn tín chỉ TKB", "TKB-TC.1", "Giảng viên thử", "P-TKB", "Thứ 3(T1-3)"}, t.SkipWhile(Function(x) x <> "Môn tín chỉ TKB").Take(5))
                Next
            End Using
        Finally
            ' gMa_truong is a shared global, so it is restored for the tests that follow.
            mdlCommon.gMa_truong = school
            Drop(d)
        End Try
    End Sub

    ' The internship forms (class type 1 hospital, 2 graduation, 3 community) print the class at its room's training site.
    <Fact>
    Public Sub MoLopVaPhanPhong_InternshipFormsPrintTheClassAtItsTrainingSite()
        Dim d = Make()
        Connect.Execute("INSERT INTO dmChucDanhSinhVien (ID_chuc_danh, Chuc_danh) VALUES (9061, N'Nhóm trưởng')")
        Connect.Execute("UPDATE STU_DanhSachLopTinChi SET ID_chuc_danh = 9061 WHERE ID_sv = N'" & Sv & "'")
        Try
            Using answer As New TimetableGridTests.Modals(), frm = Open(d)
                ' Each entry holds the class type to store, the button to press, and "|"-separated
                ' texts that its printout must contain.
                Dim forms = {(1, frm.btnMauDangKySinhVienTTBV, "Bệnh viện thử|TKB-TC.1|2 tuần, từ ngày 04/09 đến ngày 11/09"),
                             (1, frm.btnSoLuongSinhVienTTBVTaiMoiCS, "SỐ LƯỢNG SINH VIÊN THỰC TẬP TẠI BỆNH VIỆN THỬ|TKB-TC.1"),
                             (1, frm.btnMauDangKyGiangVienHDLS, "Bệnh viện thử|Giảng viên thử|Từ 04/09/2031 đến 11/09/2031"),
                             (1, frm.btnDanhSachGiangVienHDLSTaiMoiCS, "HƯỚNG DẪN LÂM SÀNG TẠI BỆNH VIỆN THỬ|Giảng viên thử|0900"),
                             (1, frm.btnTongHopSinhVienTTBVTatCaCoSo, "Bệnh viện thử|Tháng 9"),
                             (3, frm.btnMauDangKySinhVienTTCD, "Bệnh viện thử|TKB-TC.1"),
                             (3, frm.btnSoLuongSinhVienTTCDTaiMoiCS, "BỆNH VIỆN THỬ|TKB-TC.1"),
                             (3, frm.btnTongHopSinhVienTTCDTatCaCoSo, "Bệnh viện thử"),
                             (2, frm.btnMauDangKySinhVienTTTN, "Bệnh viện thử|TKB-TC.1"),
                             (2, frm.btnSoLuongSinhVienTTTNTaiMoiCS, "SỐ LƯỢNG SINH VIÊN THỰC TẾ TỐT NGHIỆP TẠI BỆNH VIỆN THỬ|TKB-TC.1"),
                             (2, frm.btnDanhSachSinhVienThucTap, "Bệnh viện thử|P-TKB|Nguyễn Văn Thử|TKB-L1"),
                             (2, frm.btnDanhSachSinhVienThucTapTaiCoSo, "THỰC TẾ TỐT NGHIỆP TẠI BỆNH VIỆN THỬ|Nguyễn Văn Thử"),
                             (2, frm.btnTongHopSinhVienTTTNTatCaCoSo, "Bệnh viện thử|Chuyên ngành thử|TKB-L1"),
                             (2, frm.btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan, "Bệnh viện thử|Nguyễn Văn Thử|TKB-L1")}
                For Each f In forms
                    ' The class type is changed in the database before each press, so each form
                    ' reads it again when printing.
                    Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Loai_lop = " & f.Item1 & " WHERE ID_lop_tc = " & d(1)(3))
                    f.Item2.PerformClick()
                    Dim t = Printed()
                    For Each x In f.Item3.Split("|"c)
                        ' On failure, the message names the button and the missing text, and lists
                        ' everything printed.
                        Assert.True(t.Contains(x), f.Item2.Name & " lacks " & x & ": " & String.Join(" ¦ ", t))
                    Next
                Next
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Drop(d)
            Connect.Execute("DELETE FROM dmChucDanhSinhVien WHERE ID_chuc_danh = 9061")
        End Try
    End Sub

    ' The hospital internship form counts the Monday-to-Sunday weeks that the class's dates touch.
    <Fact>
    Public Sub MoLopVaPhanPhong_InternshipFormCountsTheWeeksTheClassSpans()
        Dim d = Make()
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Loai_lop = 1 WHERE ID_lop_tc = " & d(1)(3))
        Try
            Using answer As New TimetableGridTests.Modals(), frm = Open(d)
                ' 1 Sep 2031 is a Monday. Mon 1 to Sun 7 Sep touches one week. Thu 4 to Mon 15 Sep
                ' touches the weeks starting 1, 8 and 15 Sep, which makes three weeks.
                For Each c In {("2031-09-01", "2031-09-07", "1 tuần, từ ngày 01/09 đến ngày 07/09"),
                               ("2031-09-04", "2031-09-15", "3 tuần, từ ngày 04/09 đến ngày 15/09")}
                    Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Tu_ngay = '" & c.Item1 & "', Den_ngay = '" & c.Item2 & "' WHERE ID_lop_tc = " & d(1)(3))
                    frm.btnMauDangKySinhVienTTBV.PerformClick()
                    Dim t = Printed()
                    Assert.True(t.Contains(c.Item3), String.Join(" ¦ ", t))
                Next
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Drop(d)
        End Try
    End Sub

    ' The graduation internship summary of all sites totals each site's column (a "CS.<site>" column of its data) under the list.
    <Fact>
    Public Sub MoLopVaPhanPhong_TongHopSinhVienTTTNTatCaCoSo_TotalsEachSitesColumn()
        Dim d = Make()
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Loai_lop = 2 WHERE ID_lop_tc = " & d(1)(3))
        Try
            Using answer As New TimetableGridTests.Modals(), frm = Open(d)
                frm.btnTongHopSinhVienTTTNTatCaCoSo.PerformClick()
                ' The single registered student gives 1 in the site's column and 1 in the total
                ' under "CỘNG".
                Assert.Equal({"CỘNG", "1", "1"}, Printed().SkipWhile(Function(x) x <> "CỘNG").Take(3))
            End Using
        Finally
            Drop(d)
        End Try
    End Sub

    ' The internship summaries of the screen, on data made as the screen makes it, number their rows and total them over
    ' the whole list (each site group of the student list over its own rows) when the list runs over several pages.
    <Fact>
    Public Sub InternshipSummaries_NumberAndTotalTheirRowsOverAllPages()
        ' Builds a one-row month table whose Thang and Nam name the month columns a report prints.
        Dim months = Function(m As Integer, y As Integer)
                         Dim t As New DataTable()
                         t.Columns.Add("Thang") : t.Columns.Add("Nam")
                         t.Rows.Add(m, y)
                         Return t
                     End Function
        Dim sites As New DataTable()
        sites.Columns.Add("ID_co_so") : sites.Columns.Add("Ten_co_so")
        sites.Rows.Add(1, "Bệnh viện A") : sites.Rows.Add(2, "Bệnh viện B")

        ' 60 rows run over more than one page. With 1, 2 and 3 in the term, year and month
        ' columns, the sums are 60 (1×60), 120 (2×60) and 180 (3×60).
        Dim t1 = Texts(New rptIXLAVIO_ThongKeSVTTBVTatCaDiaDiem(Rows("ID_co_so|Ten_co_so|Tong_ky1|Tong_ky2|Ca_nam|T.9.2031|T.2.2032", 60, Function(i) {i, "CS" & i, 1, 2, 3, 1, 2}), months(9, 2031), months(2, 2032)))
        Assert.Equal({"60", "60", "120", "120", "180"}, t1.SkipWhile(Function(x) Not x.StartsWith("Tổng cộng")).Skip(1).Take(5))
        Dim t2 = Texts(New rptIXLAVIO_ThongKeSVTTCDTatCaDiaDiem(Rows("ID_co_so|Ten_co_so|Tong_ky1|Tong_ky2|Ca_nam", 60, Function(i) {i, "CS" & i, 1, 2, 3})))
        ' The text just before each site name is its row number, and it must run 1 to 60 without
        ' restarting on a new page.
        Assert.All(Enumerable.Range(1, 60), Sub(i) Assert.Equal(CStr(i), t2(t2.IndexOf("CS" & i) - 1)))
        Dim t3 = Texts(New rptIXLAVIO_ThongKeSVTTTNTatCaDiaDiem(Rows("ID_chuyen_nganh|Chuyen_nganh|ID_lop|Ten_lop|CS.1|CS.2|Tong_cong", 60, Function(i) {1, "Chuyên ngành", i, "L" & i, 1, 2, 3}), sites))
        ' CS.1 holds 1 and CS.2 holds 2 in each of 60 rows, so the totals are 60, 120 and 180.
        Assert.Equal({"CỘNG", "60", "120", "180"}, t3.SkipWhile(Function(x) x <> "CỘNG").Take(4))
        Dim t4 = Texts(New rptIXLAVIO_ThongKeSoLuongSVTTBV(Rows("Ten_lop_hp|Si_so|Thoi_gian|So_phongs|Ten_cas|T.9.2031", 60, Function(i) {"HP" & i, 2, "1 tuần", "P", "Sáng", 2}), months(9, 2031)))
        Assert.All(Enumerable.Range(1, 60), Sub(i) Assert.Equal(CStr(i), t4(t4.IndexOf("HP" & i) - 1)))
        Dim t5 = Texts(New rptIXLAVIO_ThongKeSoLuongSVTTCD(Rows("Thoi_gian|Ten_lop_hp|Si_so", 60, Function(i) {"1 tuần", "HP" & i, 2})))
        Assert.All(Enumerable.Range(1, 60), Sub(i) Assert.Equal(CStr(i), t5(t5.IndexOf("HP" & i) - 1)))
        ' Si_so 2 in each of 60 rows totals 120.
        Assert.Equal({"Tổng cộng", "120"}, t5.SkipWhile(Function(x) x <> "Tổng cộng").Take(2))
        ' Rows 1 to 3 fall in group "I. Tại A" and rows 4 to 5 in "II. Ngoài A", so each group's
        ' total counts only its own rows.
        Dim t6 = Texts(New rptIXLAVIO_DanhSachSVTTTN(Rows("Loai_co_so|Ten_co_so|So_phong|Ho_ten|Ten_lop|Dienthoai_canhan", 5, Function(i) {If(i <= 3, "I. Tại A", "II. Ngoài A"), "BV" & i, "P", "SV" & i, "L", "09"})))
        ' The indexed Where picks the text right after each "Tổng cộng", one per group.
        Assert.Equal({"3", "2"}, t6.Where(Function(x, i) i > 0 AndAlso t6(i - 1) = "Tổng cộng"))
    End Sub

    ' A table of n rows with text columns and the title columns, as the screen gives its reports.
    Private Shared Function Rows(columns As String, n As Integer, row As Func(Of Integer, Object())) As DataTable
        ' The columns are untyped, so Rows.Add stores every value as text.
        Dim t As New DataTable()
        For Each c In columns.Split("|"c)
            t.Columns.Add(c)
        Next
        ' i runs from 1, so the generated values start at 1 as the assertions expect.
        For i = 1 To n
            t.Rows.Add(row(i))
        Next
        AddTieuDe(t, "")
        Return t
    End Function

    ' The texts a report prints, page by page in reading order.
    Friend Shared Function Texts(r As DevExpress.XtraReports.UI.XtraReport) As List(Of String)
        ' CreateDocument builds the pages. Bricks are ordered top then left so each page reads row
        ' by row, and pages follow each other.
        r.CreateDocument()
        Return r.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks.OrderBy(Function(b) b.Rect.Top).ThenBy(Function(b) b.Rect.Left)).
            Select(Function(b) b.Text).Where(Function(x) x <> "").ToList()
    End Function

    ' The attendance lists are workbooks of one sheet per ticked class, split into the number of columns typed; the list exports to a workbook.
    <Fact>
    Public Sub MoLopVaPhanPhong_AttendanceListsAndTheListSaveWorkbooks()
        Dim d = Make()
        ' The save dialogs are answered with this path in the temp folder.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "F-DiemDanh.xlsx")
        Try
            Using answer As New TimetableGridTests.Modals(SaveTo(file)), frm = Open(d)
                For Each b In {frm.btnDanhSachDiemDanh, frm.btnDanhSachDiemDanhVALLALIN}
                    ' Deleted before each press, so the workbook read is this button's output.
                    IO.File.Delete(file)
                    b.PerformClick()
                    Using book As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                        Dim sheet = book.Workbook.Worksheets.Single()
                        ' One sheet is made per ticked credit class and named after it.
                        Assert.Equal("TKB-TC.1", sheet.Name)
                        Dim cells = sheet.Cells.Select(Function(c) c.Text).ToList()
                        Assert.Contains("SV-F", cells)
                        ' The given name appears in its own cell, apart from the surname and
                        ' middle name.
                        Assert.Contains("Thử", cells)
                    End Using
                Next
                IO.File.Delete(file)
                frm.btnXuatExcel.PerformClick()
                Using book As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                    Assert.Contains("TKB-TC.1", book.Workbook.Worksheets.Single().Cells.Select(Function(c) c.Text))
                End Using
            End Using
        Finally
            IO.File.Delete(file)
            Drop(d)
        End Try
    End Sub

    ' The simple timetable's class window (Xem thông tin lớp tín chỉ) prints the class's student lists.
    <Fact>
    Public Sub XepThoiKhoaBieuDonGian_ClassWindowPrintsItsStudentLists()
        Dim d = Make()
        ' The printouts are keyed by button name. rows stays -1 unless the class window actually
        ' opened and ran act.
        Dim lists As New Dictionary(Of String, List(Of String)), rows = -1
        Try
            ' The only dialog recorded is the class window itself, with the caption shown.
            Assert.Equal({"DANH SÁCH SINH VIÊN: "}, ClassWindow(d, Sub(w)
                                                                    rows = w.grvDanhSach.DataRowCount
                                                                    For Each b In {w.btnDanhSachLopTinChi, w.btnDanhSachDiemDanh, w.btnDanhSachTheoDoiThuongXuyen, w.btnDanhSachGhiDiemKetThuc}
                                                                        b.PerformClick()
                                                                        lists(b.Name) = Printed()
                                                                    Next
                                                                End Sub))
            Assert.Equal(1, rows)
            Assert.Contains("TKB-TC 1(Thứ 3 (Tiết 1-3))", lists("btnDanhSachLopTinChi"))
            Assert.Contains("Học phần: Môn tín chỉ TKB - Lớp: TKB-TC.1 - Học kỳ 1 năm học 2031-2032", lists("btnDanhSachDiemDanh"))
            Assert.Contains("BẢNG GHI ĐIỂM CC, KT KHÓA 2091", lists("btnDanhSachTheoDoiThuongXuyen"))
            Assert.Contains("BẢNG GHI ĐIỂM THI KẾT THÚC HỌC PHẦN KHÓA 2091", lists("btnDanhSachGhiDiemKetThuc"))
            ' Each of the four lists must show the student's code followed by the full name.
            Assert.All(lists.Values, Sub(t) Assert.Equal({"SV-F", "Nguyễn Văn Thử"}, t.SkipWhile(Function(x) x <> "SV-F").Take(2)))
        Finally
            Drop(d)
        End Try
    End Sub

    ' The class window deletes, withdraws approval of, approves and cancels (with the reason typed) the ticked students' registrations.
    <Fact>
    Public Sub XepThoiKhoaBieuDonGian_ClassWindowApprovesAndCancelsTheTickedStudents()
        Dim d = Make()
        Const sv2 As String = "00000000-0000-0000-0000-00000000f0a2"
        ' A second student is registered so that the ticked deletion has a row to remove while the
        ' first student stays.
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & sv2 & "', N'SV-F2', N'Trần Thị Hai')")
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky, Rut_bot_hoc_phan, Chuyen_nganh2) VALUES (N'" & sv2 & "', " & d(1)(3) & ", 1, 0, 0, 0)")
        Dim states As New List(Of String)
        Try
            ClassWindow(d, Sub(w)
                               ' Ticking row 1 and deleting must leave the second student with no
                               ' registration, giving the count "0".
                               w.grvDanhSach.SetRowCellValue(1, "Chon", True)
                               w.btnXoaNhieuSinhVien.PerformClick()
                               states.Add(CStr(Connect.ExecuteScalar("SELECT COUNT(*) FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & sv2 & "'")))
                               ' Withdraw approval, approve, then cancel run in that order, with
                               ' row 0 ticked again before each because an action may reload the
                               ' list.
                               For Each b In {w.mnHuyDuyet, w.mnDuyet, w.mnHuyDangKy}
                                   w.grvDanhSach.SetRowCellValue(0, "Chon", True)
                                   b.PerformClick()
                                   states.Add(String.Join(":", Connect.SelectTable("SELECT Duyet, Huy_dang_ky, Ly_do FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & Sv & "'").Rows(0).ItemArray))
                               Next
                           End Sub)
            ' Each state reads Duyet:Huy_dang_ky:Ly_do. The cancel reason is the input box's
            ' default text, confirmed through SaveTo.
            Assert.Equal({"0", "False:False:", "True:False:", "True:True:Mã cb:admin hủy do ...."}, states)
        Finally
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & sv2 & "'")
            Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'" & sv2 & "'")
            Drop(d)
        End Try
    End Sub

    ' Opens the simple timetable on the fixture's period and level, opens its class window on the class (Xem thông tin lớp tín chỉ),
    ' runs act in it (questions are answered Yes, a typed-text box is confirmed as it is); returns the dialogs seen.
    Private Shared Function ClassWindow(d As Integer()(), act As Action(Of frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien)) As List(Of String)
        Assert.True(Program.SignIn("admin"))
        ' Yes is pressed on any question. Other forms go to SaveTo(""), which confirms an input
        ' box captioned "Nhập". Only the class window runs act, and its handler then returns
        ' False.
        Using answer As New TimetableGridTests.Modals(Function(f)
                                                          Dim w = TryCast(f, frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien)
                                                          Dim yes = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Yes")
                                                          If yes IsNot Nothing Then yes.PerformClick()
                                                          If w Is Nothing Then Return yes IsNot Nothing OrElse SaveTo("")(f)
                                                          act(w)
                                                          Return False
                                                      End Function), frm As New frmXepThoiKhoaBieu_DonGian()
            frm.Show()
            frm.luDot.EditValue = d(1)(0)
            ' The level is taken from ids[3]. With the period, it selects the list that holds the
            ' fixture's class.
            frm.luID_he.EditValue = d(0)(3)
            frm.bgrvDanhSach.FocusedRowHandle = 0
            frm.btnXemThongTinLopTinChi.PerformClick()
            ' Seen is read before End Using disposes the helper.
            Return answer.Seen
        End Using
    End Function

    ' The registration statistics by class (menu 507) saves a sheet per ticked class with its students' credits by subject.
    <Fact>
    Public Sub ThongKeDangKyTheoLopHanhChinh_SavesASheetPerClassOfItsStudentsCredits()
        Dim d = Make()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "F-DangKyTheoLop.xlsx")
        Dim kh = CInt(Connect.ExecuteScalar("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa thử F') SELECT @@IDENTITY"))
        ' The class is given a new faculty so that it appears in the statistics screen's class
        ' tree.
        Connect.Execute("UPDATE STU_Lop SET ID_khoa = " & kh & " WHERE ID_lop = " & d(0)(4))
        ' Three credits make the student's total and the subject's line read 3.
        Connect.Execute("UPDATE PLAN_MonTinChi_TC SET So_tin_chi = 3 WHERE ID_mon_tc = " & d(1)(2))
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New TimetableGridTests.Modals(SaveTo(file)), frm As New lorlaVia_ThongKeDangKy_TheoLopHanhChinh()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = "2031-2032"
                frm.luDot.EditValue = d(1)(0)
                ' The root nodes carry the level ID in Tag. The first node three levels down is
                ' the class to tick.
                Dim heNode = frm.trvLop.trvLop.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = d(0)(3))
                heNode.Nodes(0).Nodes(0).Nodes(0).Checked = True
                frm.btnThongKeSinhVienDangKy.PerformClick()
            End Using
            Using book As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim sheet = book.Workbook.Worksheets.Single()
                Assert.Equal("TKB-L1", sheet.Name)
                Dim cells = sheet.Cells.Select(Function(c) c.Text).Where(Function(t) t <> "").ToList()
                Assert.Contains("KHOÁ 2091 - LỚP TKB-L1", cells)
                ' The row shows the code, surname and middle name, given name, birth date
                ' 2010-05-06 printed as 06/05/2010, the subject's 3 credits, and the total of 3.
                Assert.Equal({"SV-F", "Nguyễn Văn", "Thử", "06/05/2010", "3", "3"}, cells.SkipWhile(Function(t) t <> "SV-F").Take(6))
                Assert.Equal({"TKB-TC", "Môn tín chỉ TKB", "3"}, cells.SkipWhile(Function(t) t <> "TKB-TC").Take(3))
            End Using
        Finally
            IO.File.Delete(file)
            Drop(d)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & kh)
        End Try
    End Sub

    ' The bar items acting on the ticked (or focused) class set its flags, size or cancellation once confirmed.
    <Fact>
    Public Sub MoLopVaPhanPhong_BarItemsSetTheTickedClassesFlags()
        Dim d = Make()
        Dim errors As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              ' Yes is pressed on questions. A "Thông báo" box
                                                              ' without "Thành công" is kept as an error, and
                                                              ' other forms go to SaveTo("") so input boxes keep
                                                              ' their defaults.
                                                              Dim yes = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                                              If yes Is Nothing AndAlso f.Text = "Thông báo" AndAlso Not Said(f).Contains("Thành công") Then errors.Add(Said(f))
                                                              If yes Is Nothing Then Return SaveTo("")(f)
                                                              yes.PerformClick()
                                                              Return True
                                                          End Function), frm = Open(d)
                ' Each entry holds the button, an SQL expression over PLAN_LopTinChi_TC aliased a,
                ' and its expected text. Several entries undo the one before, so their order
                ' matters.
                For Each s In {(frm.btnHienThiCacLopLenCong, "isHien_thi_tren_cong", "True"), (frm.btnAnLopTrenCong, "isHien_thi_tren_cong", "False"),
                               (frm.btnChoPhepHienThiTrenCong, "isHien_thi_tren_cong", "True"), (frm.btnHienThiCacLopLenCongSV, "isHien_thi_tren_cong_sv", "True"),
                               (frm.btnAnLopTrenCongSV, "isHien_thi_tren_cong_sv", "False"), (frm.btnChuyenTinhChatLopSangTH, "isThuc_hanh", "True"),
                               (frm.btnChuyenTinhChatLopSangLT, "isThuc_hanh", "False"), (frm.btnKhoaLopTinChi, "Lock_lop_tc", "True"),
                               (frm.btnMoKhoaLopTinChi, "Lock_lop_tc", "False"), (frm.btnChuyenTinhChatLopHocLai, "(SELECT Hoc_lai FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = a.ID_lop_tc)", "1"),
                               (frm.btnXoaTinhChatLopHocLai, "(SELECT Hoc_lai FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = a.ID_lop_tc)", "0"),
                               (frm.btnCapNhatSiSoMax, "So_sv_max", "50"),
                               (frm.btnCapNhatSiSoMaxTheoSiSoPhamVi, "So_sv_max", "1"), (frm.btnHuyLopTinChi, "CONCAT(Huy_lop, ':', Ly_do)", "1:Mã cb admin hủy lớp vì ...")}
                    ' The class is ticked again before each press because an action may reload the
                    ' list and clear the tick.
                    Tick(frm, d)
                    s.Item1.PerformClick()
                    ' Convert.ToString turns bit columns into "True" or "False" and leaves DBNull
                    ' as an empty string.
                    Assert.Equal(s.Item3, Convert.ToString(Connect.ExecuteScalar("SELECT " & s.Item2 & " FROM PLAN_LopTinChi_TC a WHERE ID_lop_tc = " & d(1)(3))))
                Next
                Assert.Empty(errors)
            End Using
        Finally
            Drop(d)
        End Try
    End Sub

    ' Deleting the focused class (context menu) is refused while students are registered in it.
    <Fact>
    Public Sub MoLopVaPhanPhong_XoaLop_DeletesTheFocusedClassOnceNoStudentIsRegistered()
        Dim d = Make()
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              ' Every dialog's text is recorded, and only
                                                              ' questions are answered Yes.
                                                              seen.Add(Said(f))
                                                              Dim yes = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                                              If yes IsNot Nothing Then yes.PerformClick()
                                                              Return yes IsNot Nothing
                                                          End Function), frm = Open(d)
                frm.mnXoaLop.PerformClick()
                ' The first delete must be refused while the student is registered, and the class
                ' must remain.
                Assert.Contains(seen, Function(x) x.Contains("Lớp này đã có sinh viên đăng ký, bạn hãy hủy lớp thay vì xóa"))
                Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & d(1)(3))))
                ' The registration is removed, and the class is ticked again, so the second delete
                ' goes through.
                Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & Sv & "'")
                Tick(frm, d)
                frm.mnXoaLop.PerformClick()
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & d(1)(3))))
                ' After the delete the screen's list holds no rows.
                Assert.Equal(0, frm.bgrvDanhSach.DataRowCount)
            End Using
        Finally
            Drop(d)
        End Try
    End Sub

    ' Moving the ticked class to another registration period (its dialog) moves the class's subject offer there.
    <Fact>
    Public Sub MoLopVaPhanPhong_ChuyenDot_MovesTheTickedClassToTheChosenPeriod()
        Dim d = Make()
        ' A second period, round 2 of the same term, is the target of the move.
        Dim ky2 = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'2031-2032', 2, '2031-10-01', '2031-10-20') SELECT @@IDENTITY"))
        ' The student's exam score of period 1 of the same term, which moves with the class to period 2.
        Dim diem = CInt(Connect.ExecuteScalar("INSERT INTO MARK_Diem_TC (ID_sv, ID_mon) VALUES (N'" & Sv & "', " & d(1)(1) & ") SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO MARK_DiemThi_TC (ID_diem, Hoc_ky_thi, Nam_hoc_thi, Ky_phu) VALUES (" & diem & ", 1, N'2031-2032', 1)")
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              seen.Add(f.Text & ": " & Said(f))
                                                              ' The move dialog is given term 1, year 2031 and the
                                                              ' second period, then saved. Questions that follow
                                                              ' are answered Yes.
                                                              Dim c = TryCast(f, lorlaVia_ChuyenDotDangKyChoLopTinChi)
                                                              If c IsNot Nothing Then
                                                                  c.luHocKy.EditValue = 1
                                                                  c.luNamHoc.EditValue = 2031
                                                                  c.luKyDangKy.EditValue = ky2
                                                                  c.btnLuu.PerformClick()
                                                                  Return False
                                                              End If
                                                              Dim yes = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                                              If yes IsNot Nothing Then yes.PerformClick()
                                                              Return yes IsNot Nothing
                                                          End Function), frm = Open(d)
                frm.btnChuyenDotChoLopTinChi.PerformClick()
            End Using
            ' The completion message must be among the dialogs recorded.
            Assert.Contains(seen, Function(x) x.EndsWith("Hoàn thành !!"))
            Assert.Equal(ky2, CInt(Connect.ExecuteScalar("SELECT Ky_dang_ky FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & d(1)(2))))
            Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT Ky_phu FROM MARK_DiemThi_TC WHERE ID_diem = " & diem)))
        Finally
            Connect.Execute("DELETE FROM MARK_DiemThi_TC WHERE ID_diem = " & diem & vbCrLf & "DELETE FROM MARK_Diem_TC WHERE ID_diem = " & diem)
            Drop(d)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky2)
        End Try
    End Sub

    ' Moving the ticked class to another site (its dialog) puts it under a copy of its subject offer for that site.
    <Fact>
    Public Sub MoLopVaPhanPhong_ChuyenCoSo_MovesTheTickedClassToACopyOfItsSubjectForTheSite()
        Dim d = Make()
        ' The site numbered 9081 is added to the title table so the site chooser can offer it.
        Connect.Execute("INSERT INTO dmBaoCaoTieuDe (ID_co_so, Ten_co_so) VALUES (9081, N'Cơ sở hai')")
        Try
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              Dim c = TryCast(f, lorlaVia_ChonCoSo)
                                                              If c Is Nothing Then Return False
                                                              c.cmbID_co_co.SelectedValue = 9081
                                                              c.btnChon.PerformClick()
                                                              Return True
                                                          End Function), frm = Open(d)
                frm.btnChuyenCoSoChoLop.PerformClick()
            End Using
            Dim r = Connect.SelectTable("SELECT m.ID_mon_tc, m.ID_co_so_dao_tao, m.Ky_dang_ky, m.Ky_hieu_lop_tc FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE l.ID_lop_tc = " & d(1)(3)).Rows(0)
            ' The class must now hang on a new subject offer, not the original.
            Assert.NotEqual(d(1)(2), CInt(r("ID_mon_tc")))
            ' The new offer has the chosen site but keeps the original period and class symbol.
            Assert.Equal({"9081", CStr(d(1)(0)), "TKB-TC"}, {CStr(r("ID_co_so_dao_tao")), CStr(r("Ky_dang_ky")), CStr(r("Ky_hieu_lop_tc"))})
        Finally
            ' The class is pointed back at the original offer before the copies, meaning every
            ' other offer of the period, are deleted.
            Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_mon_tc = " & d(1)(2) & " WHERE ID_lop_tc = " & d(1)(3))
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & d(1)(0) & " AND ID_mon_tc <> " & d(1)(2))
            Connect.Execute("DELETE FROM dmBaoCaoTieuDe WHERE ID_co_so = 9081")
            Drop(d)
        End Try
    End Sub

    ' Cells edited in the class list (size, name, weeks) are saved to the class by Lưu.
    <Fact>
    Public Sub MoLopVaPhanPhong_Save_WritesTheEditedCellsToTheClass()
        Dim d = Make()
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              seen.Add(f.Text & ": " & Said(f))
                                                              ' Dialogs are only recorded, so the single success
                                                              ' message is expected to be the only one.
                                                              Return False
                                                          End Function), frm = Open(d)
                Dim v = frm.bgrvDanhSach
                ' The focused row is the class that Tick focused in Open.
                v.SetRowCellValue(v.FocusedRowHandle, "So_sv_max", 70)
                v.SetRowCellValue(v.FocusedRowHandle, "Ten_lop_tc", "TKB-TC.9")
                frm.btnSave.PerformClick()
            End Using
            Assert.Equal({"Thông báo: OK Cập nhật thành công"}, seen)
            ' The row reads size:name:class:from-week:to-week:lecturer. The name is stored as
            ' Ten_lop_hp, and the fixture's class, weeks 1 to 2 and lecturer stay as they were.
            Assert.Equal("70:TKB-TC.9:" & d(0)(4) & ":1:2:" & Gv, String.Join(":", Connect.SelectTable("SELECT So_sv_max, Ten_lop_hp, ID_lops, Tu_tuan, Den_tuan, ID_cb FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & d(1)(3)).Rows(0).ItemArray))
        Finally
            Drop(d)
        End Try
    End Sub

    ' The internship student list prints the students of a class that also has a session without a room.
    <Fact>
    Public Sub MoLopVaPhanPhong_InternshipStudentListPrintsAClassWithASessionWithoutRoom()
        Dim d = Make()
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Loai_lop = 2 WHERE ID_lop_tc = " & d(1)(3))
        Try
            Using answer As New TimetableGridTests.Modals(), frm = Open(d)
                ' The session is inserted after the screen has opened, with period 0 and no room.
                ' The print reads the database, so it sees the new session.
                Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay) VALUES (" & d(1)(3) & ", 2, 0, 3, 1, 1, '2031-09-05', '2031-09-05')")
                frm.btnDanhSachSinhVienThucTap.PerformClick()
                ' No dialog means the printout raised no error for the session without a room.
                Assert.Empty(answer.Seen)
                Assert.Contains("Nguyễn Văn Thử", Printed())
            End Using
        Finally
            Drop(d)
        End Try
    End Sub
End Class
