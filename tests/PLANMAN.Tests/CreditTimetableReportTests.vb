' Checks the print items, checks and scheduling tools of the credit timetable screen
' frmXepThoiKhoaBieuTinChiVALLALIN against rows the tests build. MakeData extends the plan and
' credit class of TimetableGridTests and TimetableScreenTests with a faculty, department, major,
' site, curriculum, building, floor, lecturer, student and timetable hours; DropData removes them
' in reverse. Tests that need none of these extras call MakePlan and MakeCreditClass directly.
' Open loads the screen on the test period, and TimetableGridTests.Modals passes each dialog the
' screen raises to a handler that fills it in or reads it. Print joins every text a print item
' leaves in dialogs, report previews and Excel files, and the tests look for expected substrings
' in that text.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The print items of the credit timetable screen (menu 203): each shows the term's credit class made by the test.
<Collection("Program")>
Public Class CreditTimetableReportTests
    Private Shared Function NewId(sql As String) As Integer
        ' Appends SELECT @@IDENTITY to an INSERT so the same batch returns the new row's identity,
        ' which CInt then converts.
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' The credit class of TimetableScreenTests (Tuesday, periods 1-3, weeks 1-2 of 2029, 3 credits) taught by a lecturer of
    ' a department of a faculty, with one student of its administrative class; that class has the faculty, a major, a site
    ' and a curriculum holding the subject; the room lies in a building of the site; periods 1-6 are defined.
    ' Returns faculty, department, major, site, first period id, curriculum, building, floor.
    Private Shared Function MakeData(ByRef ids As Integer(), ByRef tc As Integer(), ByRef gv As String) As Integer()
        ' In this file, ids(1) is week 1, ids(3) the training system, ids(4) the administrative
        ' class and ids(5) the year. tc(0) is the period, tc(1) the subject, tc(2) the credit
        ' subject, tc(3) the credit class and tc(4) the room.
        ids = TimetableGridTests.MakePlan(2029)
        tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim khoa = NewId("INSERT INTO dmKhoa (Ma_khoa, Ten_khoa) VALUES (N'K-G', N'Khoa Kỹ thuật G')")
        Dim bm = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn Mạng G', " & khoa & ")")
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh) VALUES (N'CN-G', N'Mạng máy tính G')")
        Dim cs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so, Dia_chi) VALUES (N'CS-G', N'Cơ sở G', N'Số 1 phố G')")
        Dim dt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he, Khoa_hoc) VALUES (" & ids(3) & ", 2091)")
        Dim nha = NewId("INSERT INTO dmToaNha (ID_co_so, Ten_nha) VALUES (" & cs & ", N'Nhà G')")
        Dim tang = NewId("INSERT INTO dmTang (Ten_tang) VALUES (N'Tầng G')")
        ' One GUID serves as both the lecturer's ID_cb and the student's ID_sv, so DropData can
        ' remove both people by one key.
        gv = Guid.NewGuid().ToString()
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, SDT, ID_bm, id_khoa) VALUES (N'" & gv & "', N'GV-G', N'Nguyễn Văn Giảng', N'0900', " & bm & ", " & khoa & ")")
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & gv & "', N'SV-G', N'Sinh viên G')")
        ' Places the student in administrative class ids(4). The next line registers them in
        ' credit class tc(3) with Huy_dang_ky and Rut_bot_hoc_phan both 0.
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & gv & "', " & ids(4) & ", 0)")
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Rut_bot_hoc_phan) VALUES (N'" & gv & "', " & tc(3) & ", 0, 0)")
        ' Adds the subject to the curriculum. The next line gives it a department and the short
        ' name MTC-G, which the weekly class layout prints.
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon) VALUES (" & dt & ", " & tc(1) & ")")
        Connect.Execute("UPDATE dmMonHoc SET ID_bm = " & bm & ", Ten_viet_tat = N'MTC-G' WHERE ID_mon = " & tc(1))
        Connect.Execute("UPDATE PLAN_MonTinChi_TC SET So_tin_chi = 3 WHERE ID_mon_tc = " & tc(2))
        Connect.Execute("UPDATE dmPhongHoc SET ID_co_so = " & cs & ", ID_nha = " & nha & ", ID_tang = " & tang & ", Suc_chua = 40 WHERE ID_phong = " & tc(4))
        Connect.Execute("UPDATE STU_Lop SET ID_khoa = " & khoa & ", ID_chuyen_nganh = " & cn & ", ID_co_so_dt = " & cs & ", ID_dt = " & dt & ", Nien_khoa = N'2091-2095' WHERE ID_lop = " & ids(4))
        ' Assigns every session of the credit class to the lecturer, with Loai_tiet 1.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = N'" & gv & "', Loai_tiet = 1 WHERE ID_lop_tc = " & tc(3))
        ' The id of this first hour row is kept. DropData deletes every dmGioHoc row with an id at
        ' or above it, which covers the five rows inserted after it.
        Dim gio = NewId("INSERT INTO dmGioHoc (Ca, Tiet, Gio_bat_dau, Gio_ket_thuc) VALUES (0, 0, N'07:00', N'07:50')")
        For t = 1 To 5
            ' Ca is t \ 3 by integer division. For example, t = 1 and 2 give Ca 0, and t = 3 to 5
            ' give Ca 1.
            Connect.Execute("INSERT INTO dmGioHoc (Ca, Tiet, Gio_bat_dau, Gio_ket_thuc) VALUES (" & (t \ 3) & ", " & t & ", N'0" & (7 + t) & ":00', N'0" & (7 + t) & ":50')")
        Next
        Return {khoa, bm, cn, cs, gio, dt, nha, tang}
    End Function

    Private Shared Sub DropData(ids As Integer(), tc As Integer(), gv As String, d As Integer())
        ' Removes dependent rows before the rows they point at: hours and people first, curriculum
        ' detail before curriculum, building before site, and department before faculty. The
        ' credit class and the plan go last.
        Connect.Execute("DELETE FROM dmGioHoc WHERE ID >= " & d(4))
        For Each t In {"PLAN_GiaoVien", "STU_HoSoSinhVien", "STU_DanhSach", "STU_DanhSachLopTinChi"}
            ' The lecturer table is keyed by ID_cb and the three student tables by ID_sv; all of
            ' them use the same GUID.
            Connect.Execute("DELETE FROM " & t & If(t = "PLAN_GiaoVien", " WHERE ID_cb", " WHERE ID_sv") & " = N'" & gv & "'")
        Next
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & d(5))
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & d(5))
        Connect.Execute("DELETE FROM dmToaNha WHERE ID_nha = " & d(6))
        Connect.Execute("DELETE FROM dmTang WHERE ID_tang = " & d(7))
        Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & d(3))
        Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & d(2))
        Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & d(1))
        Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & d(0))
        TimetableScreenTests.DropCreditClass(tc)
        TimetableGridTests.DropPlan(ids)
    End Sub

    ' Opens the screen on the test's period and week 1, chooses its level, faculty, major, intake, class and department,
    ' presses the print item and answers its dialogs (the lists tick the test's room or lecturer, inputs are typed in turn,
    ' the date range is the term, a save dialog gets a file); returns the texts of the preview or of the file written.
    Private Shared Function Print(item As String, inputs As String, Optional more As Action(Of Integer(), String) = Nothing) As String
        Dim ids As Integer() = Nothing, tc As Integer() = Nothing, gv As String = Nothing
        Dim d = MakeData(ids, tc, gv)
        ' more edits the data after it is made and before the screen opens. It receives the
        ' credit-class ids and the lecturer key.
        If more IsNot Nothing Then more(tc, gv)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' The list holds temp0.xls to temp20.xls beside the program. Its last entry is a unique
        ' .xlsx in the temp folder, which is the path given to the save dialog.
        Dim files = Enumerable.Range(0, 21).Select(Function(i) IO.Path.Combine(Application.StartupPath, "temp" & i & ".xls")).Concat({IO.Path.Combine(IO.Path.GetTempPath(), "tkb-g-" & Guid.NewGuid().ToString("N") & ".xlsx")}).ToList()
        Try
            ' Switches to the program's school culture so dates and numbers format as in the
            ' expected texts. The caller's culture is restored in Finally.
            Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
            Assert.True(Program.SignIn("admin"))
            ' inputs holds one answer per text prompt, split on ";". For example,
            ' "03/09/2029;16/09/2029" answers two prompts in turn, and "" still yields one empty
            ' answer.
            Dim typed As New Queue(Of String)(inputs.Split(";"c))
            Using frm = Open(ids, tc), answer As New TimetableGridTests.Modals(Function(f) Respond(f, typed, files.Last()))
                frm.cmbHe.SelectedValue = ids(3)
                frm.cmbKhoa.SelectedValue = d(0)
                frm.cmbChuyenNganh.SelectedValue = d(2)
                frm.cmbKhoaHoc.SelectedValue = 2091
                ' The class box takes the class id as a string.
                frm.cmbLop.EditValue = CStr(ids(4))
                frm.cmbBoMon.EditValue = d(1)
                ' Old files are cleared just before the click, so any file read below was written
                ' by this print item.
                files.ForEach(Sub(x) IO.File.Delete(x))
                ' Clicks the screen's private field named after item with a leading underscore,
                ' found by reflection. An unknown name makes GetField return Nothing, and the
                ' click then throws.
                CType(frm.GetType().GetField("_" & item, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), ToolStripItem).PerformClick()
                ' Starts with the texts the Modals helper took from dialogs, then adds the texts
                ' of every open report preview.
                Dim texts = answer.Texts.Concat(Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().ToList().SelectMany(Function(p) TimetableGridTests.ReportTexts(p))).ToList()
                ' (the temp*.xls files lie beside the test runner, shared with other runs: each one readable is taken)
                For Each file In files.Where(Function(x) IO.File.Exists(x))
                    Try
                        Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                            texts.AddRange(pkg.Workbook.Worksheets.SelectMany(Function(ws) ws.Cells.Select(Function(c) c.Text)))
                        End Using
                    Catch ex As Exception
                    End Try
                Next
                ' Drops empty texts and turns line breaks into spaces. This way an expected row
                ' such as "P-TKB | TKB-TC.1" matches consecutive non-empty texts even across
                ' wrapped cells.
                Return String.Join(" | ", texts.Where(Function(x) x <> "")).Replace(vbCrLf, " ").Replace(vbLf, " ")
            End Using
        Finally
            ' Only the unique save file is deleted here; the temp*.xls files are cleared before
            ' the click of the next Print call.
            IO.File.Delete(files.Last())
            Threading.Thread.CurrentThread.CurrentCulture = culture
            DropData(ids, tc, gv, d)
        End Try
    End Function

    ' The screen opened on the test's period and week 1, its data loaded.
    Friend Shared Function Open(ids As Integer(), tc As Integer()) As frmXepThoiKhoaBieuTinChiVALLALIN
        ' Every choice is set before btnReload is pressed: year ids(5), term 1, period tc(0) and
        ' week ids(1).
        Dim frm As New frmXepThoiKhoaBieuTinChiVALLALIN()
        frm.Show()
        frm.cmbNamHoc.SelectedValue = ids(5)
        frm.cmbHocKy.SelectedValue = 1
        frm.luDot.EditValue = tc(0)
        frm.cmbTuanThu.SelectedValue = ids(1)
        frm.btnReload.PerformClick()
        Return frm
    End Function

    ''' <summary>
    ''' Handles one dialog for Print and returns True when it did. The branches are tried in order
    ''' and the first match wins. Controls are searched two levels deep: the form's own controls and
    ''' their children.
    ''' </summary>
    Private Shared Function Respond(f As Form, typed As Queue(Of String), file As String) As Boolean
        Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
        Dim room = TryCast(f, lorlaVia_ChonPhongHoc), teacher = TryCast(f, lorlaVia_ChonGiaoVien)
        Dim v = If(room IsNot Nothing, room.grvDanhSach, If(teacher IsNot Nothing, teacher.grvDanhSach, Nothing))
        If v IsNot Nothing Then
            ' Ticks rows whose room number or lecturer code is P-TKB or GV-G, the test's room and
            ' lecturer. Both codes are tried in either list.
            For h = 0 To v.RowCount - 1
                If {"P-TKB", "GV-G"}.Contains(Convert.ToString(v.GetRowCellValue(h, If(room Is Nothing, "Ma_cb", "So_phong")))) Then v.SetRowCellValue(h, "Chon", True)
            Next
            If room IsNot Nothing Then room.btnDuyet.PerformClick() Else teacher.btnDuyet.PerformClick()
        ElseIf TypeOf f Is frmChon_TuNgayDenNgay Then
            Dim days = all.OfType(Of DateTimePicker)().ToList()
            ' Sets 3 to 16 September 2029, the two weeks of the test term.
            days(0).Value = New Date(2029, 9, 3) : days(1).Value = New Date(2029, 9, 16)
            all.OfType(Of Button)().First(Function(b) b.Text = "Chọn").PerformClick()
        ElseIf all.OfType(Of ComboBox)().Any(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown) Then
            all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
            ' Button texts are compared with any & mnemonic marker removed, so "&Save" matches.
            all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
        ElseIf all.OfType(Of TextBox)().Any() AndAlso typed.Count > 0 Then
            ' The next queued input goes into the first text box. With the queue empty, this
            ' branch is skipped.
            all.OfType(Of TextBox)().First().Text = typed.Dequeue()
            all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
        Else
            ' Any other form is left unanswered.
            Return False
        End If
        Return True
    End Function

    ' Each print item of the screen (a row: the item, what its dialogs are answered, texts its preview or file shows).
    <Theory>
    <InlineData("printTheoBoMon", "", "BỘ MÔN BỘ MÔN MẠNG G", "Môn tín chỉ TKB | 3 | TKB-TC | TKB-TC.1 | 04/09/2029 | 11/09/2029 | Nguyễn Văn Giảng | Thứ 3, tiết 1-3 | P-TKB")>
    <InlineData("printTheoKhoa", "", "KHOA KHOA KỸ THUẬT G", "Môn tín chỉ TKB | 3 | TKB-TC | TKB-TC.1 | 04/09/2029 | 11/09/2029 | Nguyễn Văn Giảng | Thứ 3, tiết 1-3 | P-TKB")>
    <InlineData("btnTKBTuan", "", "Tuần 1 (03/09/2029 - 09/09/2029)", "TKB-TC | Môn tín chỉ TKB | 3 | TKB-TC.1 | Nguyễn Văn Giảng | Thứ 3, tiết 1-3 | P-TKB")>
    <InlineData("btnPrintAllKy", "", "Hệ: TKB Đợt:1", "Môn tín chỉ TKB | 3 | TKB-TC | TKB-TC.1 | 04/09/2029 | 11/09/2029 | Nguyễn Văn Giảng | Thứ 3, tiết 1-3 | P-TKB")>
    <InlineData("mnLichMoPhong", "", "Thứ 2 | Thứ 3", "P-TKB | TKB-TC.1")>
    <InlineData("btnInTienDo", "", "Từ ngày | Đến ngày | 03 | 10", "TKB-TC | Môn tín chỉ TKB | 3 | TKB-TC.1 | 3 | Nguyễn Văn Giảng | P-TKB | Thứ 3, tiết 1-3 | 04/09/2029 | 11/09/2029 | H | H")>
    <InlineData("btnInTheoLop", "1", "Lớp: TKB-L1", "TKB-TC | Môn tín chỉ TKB | TKB-L1 | TKB-TC.1 | LT  | 1 | CS-G | GV-G | Giảng | 3 | 3 | 123--- | P-TKB | 12")>
    <InlineData("btnInTkbTheoNgay", "04/09/2029", "Kiểm Tra Thực Hiện Giảng Dạy", "P-TKB | 12---- | GV-G | Nguyễn Văn Giảng | TKB-TC | Môn tín chỉ TKB | TKB-TC.1")>
    <InlineData("btnInLichTuNgayDenNgay", "03/09/2029;16/09/2029", "Từ ngày: 03/09/2029 đến ngày: 16/09/2029", "TKB-TC | Môn tín chỉ TKB | TKB-L1 | TKB-TC.1 | 1 | LT  | CS-G | GV-G | Giảng | 3 | 3 | 123--- | P-TKB | 12")>
    <InlineData("btnInLichTuNgayDenNgay", "05/09/2029;11/09/2029", "Từ ngày: 05/09/2029 đến ngày: 11/09/2029", "TKB-TC | Môn tín chỉ TKB | TKB-L1 | TKB-TC.1")>
    <InlineData("btnInTheoPhong", "", "Phòng: P-TKB", "TKB-TC | Môn tín chỉ TKB | TKB-L1 | TKB-TC.1 | LT  | CS-G | GV-G | Giảng | 3 | 3 | 123--- | P-TKB | 12")>
    <InlineData("btnInTheoGiaoVien", "1", "Giáo viên: Nguyễn Văn Giảng -Mã cán bộ: GV-G -Khoa Kỹ thuật G", "TKB-TC | Môn tín chỉ TKB | TKB-L1 | TKB-TC.1 | LT  | CS-G | GV-G | Giảng | 3 | 3 | 123--- | P-TKB | 12")>
    <InlineData("btnInTheoLopVALLALIN", "", "LỚP TKB-L1 HỆ HỆ THỬ TKB NGÀNH MẠNG MÁY TÍNH G | Số 1 phố G", "TKB-TC | Môn tín chỉ TKB | 3 | TKB-TC.1 | CS-G | 04/09/2029 | 11/09/2029 | Nguyễn Văn Giảng | 0900")>
    <InlineData("btnThoiKhoaBieuChiTietVALLALIN", "", "LỚP TKB-L1 HỆ HỆ THỬ TKB", "TKB-TC | Môn tín chỉ TKB | 3 | TKB-TC.1 | LT  | 1 | 3 | Sáng | 1 | 3 | P-TKB | Nguyễn Văn Giảng | 04/09/2029 | 11/09/2029")>
    <InlineData("btnInThoiKhoaBieuTheoKhoa_PELRINO", "", "THỜI KHÓA BIỂU KHOA KỸ THUẬT G", "TKB-TC | TKB-TC.1 | 3 | LT | 1 | 3 | 1-3 | P-TKB | 04/09/2029 đến 11/09/2029")>
    <InlineData("btnInTkbTheoLopHanhChinhMauNgang", "", "LỊCH HỌC CHO SV ĐÀO TẠO THEO HỌC CHẾ TÍN HỌC KỲ 1 NĂM HỌC 2029-2030 | TKB-L1", "1 | TKB-TC | 3 | TKB-TC.1 | 1 | 04/09-11/09/2029 | 2 | 3 | 3 | 3 | 1->3 | P-TKB | TKB-L1")>
    <InlineData("btnInTheoLop_MauTuan", "", "Thực hiện từ ngày 03 tháng 09 năm 2029 | Thứ | Tiết | TKB-L1", "BA | 1-2 | MTC-G | 3-4 | MTC-G | 5-6 | TƯ")>
    <InlineData("btnKeHoachDaoTao", "", "KẾ HOẠCH ĐÀO TẠO HỌC KỲ 01 NĂM HỌC 2029-2030", "Môn tín chỉ TKB | 3 | TKB-L1 | 1 | 04/09/2029 | 11/09/2029 | Nguyễn Văn Giảng 0900 | Khoa Kỹ thuật G")>
    <InlineData("btnKeHoachDaoTaoLopVALLALIN", "", "Lớp: TKB-L1", "Môn tín chỉ TKB | 3 | TKB-L1 | 1 | 04/09/2029 | 11/09/2029 | Nguyễn Văn Giảng 0900 | Khoa Kỹ thuật G")>
    <InlineData("btnInThoiKhoaBieuTheoLopTuan", "", "THỜI KHÓA BIỂU TUẦN 2 NĂM HỌC 2029-2030 - KHOA K-G", "TKB-L1 | TKB-TC - Môn tín chỉ TKB (1-3) P-TKB Nguyễn Văn Giảng")>
    <InlineData("btnInTKBTheoGiaoVien", "", "Giáo viên | Ngày", "Nguyễn Văn Giảng | Sáng | Môn tín chỉ TKB 3 giờ Bắt đầu lúc 07:00 Lớp: TKB-L1 Phòng/Xưởng: P-TKB")>
    <InlineData("btnInTkbTheoLopHanhChinh_DORRINOR", "", "Lớp | Ngày", "TKB-L1 | Sáng | Môn tín chỉ TKB 3 giờ Bắt đầu lúc 07:00 GV 1: Nguyễn Văn Giảng Phòng/Xưởng: P-TKB")>
    <InlineData("btnInTkbTheoLopHanhChinhCoSo_DORRINOR", "", "Tên lớp | Ngày", "TKB-L1 | Sáng | Môn tín chỉ TKB 3 giờ Bắt đầu lúc 07:00 GV 1: Nguyễn Văn Giảng Phòng/Xưởng: P-TKB")>
    <InlineData("btnInTheoKhoaHoc", "", "CN-G TKB - KHÓA 2091 KỲ I", "Ba | Sáng | Môn tín chỉ TKB (tiết 1,2,3)")>
    <InlineData("btnInTheoKhoaHoc_PRITELIX", "Ban hành G", "THỜI KHÓA BIỂU KHÓA 2091 | HỌC KỲ 01 NĂM HỌC 2029-2030 | HỌC TỪ NGÀY 03/09/2029 - 16/09/2029 | Ban hành G", "Môn tín chỉ TKB(3..) P: P-TKB GV: Nguyễn Văn Giảng 04/09/2029-11/09/2029")>
    <InlineData("btnInTKBTheoKhoa_OBSADEX", "", "KHÓA 2091 HỆ TKB", "3 | Sáng | 1-2 | Môn tín chỉ TKB | 3-4 | Môn tín chỉ TKB")>
    <InlineData("btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX", "", "LỚP TKB-L1 (CƠ SỞ G)", "1 | 03/09 đến 09/09 | TKB-TC | 2 | 10/09 đến 16/09 | TKB-TC")>
    <InlineData("btnInTkbTheoLopHanhChinhMauMon_DORRINOR", "", "LỚP TKB-L1 (CƠ SỞ G)", "TKB-TC: Môn tín chỉ TKB | Nguyễn Văn Giảng | P-TKB | S5")>
    <InlineData("btnOBSATEC_ThoiKhoaBieuLop", "", "Thời khóa biểu Học kỳ I năm học 2029-2030", "1 | TKB-L1 | TKB-TC | Môn tín chỉ TKB")>
    <InlineData("btnLANNONIA_TkbLopHanhChinh", "", "THỨ | 2 | 3", "TKB-L1 | Môn tín chỉ TKB Nguyễn Văn Giảng P-TKB Bắt đầu 04.09.2029")>
    Public Sub PrintItem_ShowsTheTermsCreditClass(item As String, inputs As String, title As String, row As String)
        ' Both the title and the row must appear as substrings of the joined text. For
        ' printTheoBoMon, for example, the title is the department heading and the row is the
        ' class's cells from subject name to room.
        Dim texts = Print(item, inputs)
        Assert.Contains(title, texts)
        Assert.Contains(row, texts)
    End Sub

    ' A second lecturer takes week 2 of the session (same section, day, periods and room): each lecturer's row shows his own week.
    <Fact>
    Public Sub InTheoLop_ShowsEachLecturerOnlyTheWeeksHeTeaches()
        Dim gv2 = Guid.NewGuid().ToString()
        Try
            ' Runs between MakeData and the screen opening. It adds lecturer GV-H and copies the
            ' session to week 2 under GV-H, starting on the original end date. It then cuts the
            ' original lecturer's session to week 1, ending on its start date.
            Dim texts = Print("btnInTheoLop", "1", Sub(tc, gv)
                                                       Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'" & gv2 & "', N'GV-H', N'Trần Văn Hai')")
                                                       Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, ID_phong, Tu_ngay, Den_ngay, ID_cb, Loai_tiet) SELECT ID_lop_tc, Thu, Tiet, So_tiet, 2, 2, Tu_nam, Den_nam, ID_phong, Den_ngay, Den_ngay, N'" & gv2 & "', Loai_tiet FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc(3))
                                                       Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = 1, Den_ngay = Tu_ngay WHERE ID_cb = N'" & gv & "'")
                                                   End Sub)
            ' The trailing week marks differ: 1- for the first lecturer and -2 for the second.
            Assert.Contains("GV-G | Giảng | 3 | 3 | 123--- | P-TKB | 1-", texts)
            Assert.Contains("GV-H | Hai | 3 | 3 | 123--- | P-TKB | -2", texts)
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv2 & "'")
        End Try
    End Sub

    Private Shared Function Locked(ky As Integer) As Boolean
        ' ISNULL turns a NULL flag into 0, so a period that was never locked reads as False.
        Return CBool(Connect.ExecuteScalar("SELECT ISNULL(lock_ds_lop, 0) FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky))
    End Function

    <Fact>
    Public Sub Khoa_LocksAndUnlocksTheChosenPeriodOnly()
        Dim ids = TimetableGridTests.MakePlan(2029)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' Another period, term 2 of the same year, starts unlocked and must stay unlocked when the
        ' test period is locked.
        Dim other = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, lock_ds_lop) VALUES (2, N'2029-2030', 1, 0) SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = CreditTimetableReportTests.Open(ids, tc), answer As New Dialogs()
                ' The caption names what the next click will do and flips after each click.
                Assert.Equal("Khóa lịch", frm.mnKhoa.Text)
                frm.mnKhoa.PerformClick()
                Assert.True(Locked(tc(0)))
                Assert.False(Locked(other))
                Assert.Equal("Mở khóa", frm.mnKhoa.Text)
                frm.mnKhoa.PerformClick()
                Assert.False(Locked(tc(0)))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & other)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    <Fact>
    Public Sub DangKyTuDong_RegistersTheStudentsOfItsClassesInTheTypedPeriodsLectureClasses()
        Dim ids = TimetableGridTests.MakePlan(2029)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim sv = Guid.NewGuid().ToString()
        ' Adds two members of the administrative class: sv with Trang_thai 0 and sv & "x" with
        ' Trang_thai 1. Only the first is expected in the credit class.
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & sv & "', " & ids(4) & ", 0), (N'" & sv & "x', " & ids(4) & ", 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = CreditTimetableReportTests.Open(ids, tc), answer As New TimetableGridTests.Modals(Function(f)
                                                                                                             ' Answers the prompt with the period id; forms
                                                                                                             ' without a text box are left to the helper.
                                                                                                             Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                                                                             If box Is Nothing Then Return False
                                                                                                             box.Text = CStr(tc(0))
                                                                                                             f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                                                                                             Return True
                                                                                                         End Function)
                frm.btnDangKyTuDong.PerformClick()
                ' Some message seen during the run must end with "Thành công".
                Assert.Contains(answer.Seen, Function(x) x.EndsWith("Thành công"))
            End Using
            Dim rows = Connect.SelectTable("SELECT ID_sv, Duyet FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & tc(3))
            ' Single fails if no student, or more than one, was registered.
            Assert.Equal(sv, CStr(rows.Rows.Cast(Of DataRow)().Single()("ID_sv")))
            Assert.True(CBool(rows.Rows(0)("Duyet")))
        Finally
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & tc(3))
            ' Removes both list members by their class.
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop = " & ids(4))
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' The text of field in the grid row whose key field holds key.
    Private Shared Function Cell(v As DevExpress.XtraGrid.Views.Grid.GridView, key As String, value As String, field As String) As String
        ' Single fails unless exactly one row's key matches value.
        Return Convert.ToString(v.GetRowCellValue(Enumerable.Range(0, v.RowCount).Single(Function(h) Convert.ToString(v.GetRowCellValue(h, key)) = value), field))
    End Function

    <Fact>
    Public Sub KiemTraLichLopHanhChinh_ShowsTheClassesBusyPeriodsOfEachDayOfTheWeek()
        Dim ids As Integer() = Nothing, tc As Integer() = Nothing, gv As String = Nothing
        Dim d = MakeData(ids, tc, gv)
        Dim days As String() = Nothing, culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
            Assert.True(Program.SignIn("admin"))
            Using frm = Open(ids, tc), answer As New TimetableGridTests.Modals(Function(f)
                                                                                  Dim l = TryCast(f, lorlaVia_LichLopHanhChinhTheoTuanThu)
                                                                                  If l Is Nothing Then Return False
                                                                                  l.btnTai.PerformClick()
                                                                                  ' Reads the day columns T_0 to T_6 of class TKB-L1
                                                                                  ' from inside the dialog, before it closes.
                                                                                  days = Enumerable.Range(0, 7).Select(Function(t) Cell(l.grvDanhSach, "Ten_lop", "TKB-L1", "T_" & t)).ToArray()
                                                                                  Return False
                                                                              End Function)
                frm.mnKiemTraLichBanLopHanhChinh.PerformClick()
            End Using
            ' Each day has six characters, one per period. The Tuesday session of periods 1-3
            ' marks 123--- in T_1, and every other day stays empty.
            Assert.Equal({"------", "123---", "------", "------", "------", "------", "------"}, days)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            DropData(ids, tc, gv, d)
        End Try
    End Sub

    <Fact>
    Public Sub KiemTraLichTrung_ListsTheClassesSessionsThatClashInTheirClassAndRoom()
        Dim ids = TimetableGridTests.MakePlan(2029)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' A second credit class, TKB-TC.2, of the same subject for the same administrative class.
        Dim ltc = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & tc(2) & ", N'TKB-TC.2', N'" & ids(4) & "', 2, 0, 0, 0) SELECT @@IDENTITY"))
        ' Its session starts at period 2, inside the first class's periods 1-3. It uses the same
        ' room tc(4), on 4 September 2029 in week 1.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, ID_phong, Tu_ngay, Den_ngay) VALUES (" & ltc & ", 1, 2, 2, 1, 1, 2029, 2029, " & tc(4) & ", '2029-09-04', '2029-09-04')")
        Dim clashes As New List(Of String)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = Open(ids, tc), answer As New TimetableGridTests.Modals(Function(f)
                                                                                  Dim k = TryCast(f, lorlaVia_ThongKeTrungSuKien)
                                                                                  If k Is Nothing Then Return False
                                                                                  k.btnTongHopTrungPhamVi.PerformClick()
                                                                                  For Each g In {k.grcTrungPhamVi, k.grcTrungPhongHoc}
                                                                                      ' Joins each grid's rows as class:description, the
                                                                                      ' scope grid first and then the room grid.
                                                                                      clashes.Add(String.Join(",", CType(g.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("Ten_lop_tc").ToString & ":" & r("Dien_giai").ToString)))
                                                                                  Next
                                                                                  Return False
                                                                              End Function)
                frm.mnKiemTraLichTrung.PerformClick()
            End Using
            ' the second class starts within the first one's periods (its class and room): a clash in both lists
            Assert.Equal({"TKB-TC.2:Sự kiện check,TKB-TC.1:Sự kiện trùng", "TKB-TC.2:Sự kiện check,TKB-TC.1:Sự kiện trùng"}, clashes)
        Finally
            ' Two statements run in one batch, deleting the sessions before their class.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & ltc & vbCrLf & "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub



    ' "Xếp theo danh sách" and "Xếp theo lớp phạm vi" open their scheduler on the period: its session list shows the class.
    <Theory, InlineData("btnXepList", "Xếp lịch thủ công: "), InlineData("btnXepLichTheoPhamVi", "Xếp lịch theo lớp phạm vi: ")>
    Public Sub XepLich_OpensTheSchedulerOnThePeriodsSessions(item As String, dialog As String)
        Dim ids As Integer() = Nothing, tc As Integer() = Nothing, gv As String = Nothing
        Dim d = MakeData(ids, tc, gv)
        Dim rows As New List(Of String)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = Open(ids, tc), answer As New TimetableGridTests.Modals(Function(f)
                                                                                  ' Any dialog with a private grvSuKien property is
                                                                                  ' taken as the scheduler, and its session rows are
                                                                                  ' read by reflection.
                                                                                  Dim p = f.GetType().GetProperty("grvSuKien", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                                                  If p Is Nothing Then Return False
                                                                                  Dim v = CType(p.GetValue(f), DevExpress.XtraGrid.Views.Grid.GridView)
                                                                                  ' Each row becomes its class name, day, periods,
                                                                                  ' room and lecturer joined by spaces.
                                                                                  rows.AddRange(Enumerable.Range(0, v.RowCount).Select(Function(h) String.Join(" ", {"Ten_lop_tc", "Thu", "Tiet", "So_phong", "Ho_ten"}.Select(Function(c) v.GetRowCellValue(h, c)))))
                                                                                  Return False
                                                                              End Function)
                CType(frm.GetType().GetField("_" & item, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), ToolStripItem).PerformClick()
                ' The only dialog seen must be the scheduler bearing the item's title.
                Assert.Equal({dialog}, answer.Seen)
            End Using
            Assert.Equal({"TKB-TC.1 3 1-3 P-TKB Nguyễn Văn Giảng"}, rows)
        Finally
            DropData(ids, tc, gv, d)
        End Try
    End Sub

    ' Only the first class is chosen; a session of another class starts within its later periods in the same room.
    <Fact>
    Public Sub KiemTraLichTrung_ListsARoomClashWithALaterStartingSessionOfAClassNotChosen()
        Dim ids = TimetableGridTests.MakePlan(2029)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' A second administrative class, TKB-L2, so the clashing class lies outside the chosen
        ' class's scope.
        Dim lop2 = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'TKB-L2', " & ids(3) & ", 2091, 0)")
        Dim ltc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & tc(2) & ", N'TKB-TC.2', N'" & lop2 & "', 2, 0, 0, 0)")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_nam, Den_nam, ID_phong, Tu_ngay, Den_ngay) VALUES (" & ltc & ", 1, 2, 2, 1, 1, 2029, 2029, " & tc(4) & ", '2029-09-04', '2029-09-04')")
        Dim clashes As String = Nothing
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm = Open(ids, tc), answer As New TimetableGridTests.Modals(Function(f)
                                                                                  Dim k = TryCast(f, lorlaVia_ThongKeTrungSuKien)
                                                                                  If k Is Nothing Then Return False
                                                                                  ' Only the first administrative class is chosen for
                                                                                  ' the check.
                                                                                  k.cmbLop.EditValue = ids(4).ToString()
                                                                                  k.btnTongHopTrungPhamVi.PerformClick()
                                                                                  clashes = String.Join(",", CType(k.grcTrungPhongHoc.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("Ten_lop_tc").ToString & ":" & r("Dien_giai").ToString))
                                                                                  Return False
                                                                              End Function)
                frm.mnKiemTraLichTrung.PerformClick()
            End Using
            ' Only the room list is read. The chosen class is the one checked, and the other
            ' class's session is the clash.
            Assert.Equal("TKB-TC.1:Sự kiện check,TKB-TC.2:Sự kiện trùng", clashes)
        Finally
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & ltc & vbCrLf & "DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc & vbCrLf & "DELETE FROM STU_Lop WHERE ID_lop = " & lop2)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub

    ' A holiday on the Tuesday of week 1 meets the Tuesday sessions (no lecturer) of three classes: the check lists the chosen
    ' class's only, and with no class chosen every class's, one without an administrative class too.
    <Fact>
    Public Sub LichTrungNgayNghiLe_ListsTheSessionsOfTheChosenClass_OrOfEveryClassWhenNoneIsChosen()
        Dim ids = TimetableGridTests.MakePlan(2029)
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        Dim lop2 = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'TKB-L2', " & ids(3) & ", 2091, 0)")
        Dim nghi = NewId("INSERT INTO PLAN_NgayNghiLe (Ten_ngay_nghi_le, Tu_ngay, Den_ngay) VALUES (N'Nghỉ G', '2029-09-04', '2029-09-04')")
        ' the third class has no administrative class
        Dim sessions = {ids(4), lop2, 0}.Select(Function(l, i) New ESS.Bussines.Su_kienModel With {.ID = i + 1, .ID_lop_tc = i + 1, .ID_lops = If(l = 0, New List(Of Integer), New List(Of Integer) From {l}), .ID_cb = "0", .Thu = 1, .Tiet = 0, .So_tiet = 3, .Tu_tuan = 1, .Den_tuan = 2, .isXep = True}).ToList()
        Dim classes = {"TKB-TC.1", "TKB-TC.2", "TKB-TC.3"}.Select(Function(n, i) New ESS.Bussines.LopTinChiModel With {.ID_lop_tc = i + 1, .Ten_lop_tc = n}).ToList()
        Try
            Assert.True(Program.SignIn("admin"))
            ' The form receives the sessions and classes directly, with period tc(0), term 1 and
            ' the year.
            Using frm As New lorlaVia_ThongKeLichTrungNgayNghiLe(sessions, classes, tc(0), 1, "2029-2030"), answer As New Dialogs()
                frm.Show()
                ' Choosing administrative class ids(4) keeps only the session of TKB-TC.1.
                frm.cmbLop.EditValue = ids(4).ToString()
                frm.btnTongHopTrungPhamVi.PerformClick()
                Assert.Equal({"TKB-TC.1"}, CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("Ten_lop_tc").ToString()))
                ' no class chosen: every class's sessions
                frm.cmbLop.EditValue = ""
                frm.btnTongHopTrungPhamVi.PerformClick()
                ' Sorted by name because only the set of classes is asserted, not their order.
                Assert.Equal({"TKB-TC.1", "TKB-TC.2", "TKB-TC.3"}, CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("Ten_lop_tc").ToString()).OrderBy(Function(n) n))
            End Using
        Finally
            ' Deletes the holiday and the second class in one batch.
            Connect.Execute("DELETE FROM PLAN_NgayNghiLe WHERE ID = " & nghi & vbCrLf & "DELETE FROM STU_Lop WHERE ID_lop = " & lop2)
            TimetableScreenTests.DropCreditClass(tc)
            TimetableGridTests.DropPlan(ids)
        End Try
    End Sub
End Class
