' Drives the class-opening screen from end to end against the live database. Each test that builds
' the timetable fixture with Make adds its own rows through Connect, opens the screen with Open,
' and presses buttons or menu items while a TimetableGridTests.Modals hook answers the dialogs. It
' then checks the grid and the tables. The answering helpers (Yes, Typing, Drive, Fill) add each
' message box's title and text to a seen list, so a test can compare the exact run of prompts.
' Those tests call Drop in Finally: it disposes the dialogs held in Shown and deletes what the
' jobs added to the fixture's registration period, dependants before the rows they point to.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The jobs of the class-opening screen (frmMoLopVaPhanPhong, menu 301): creating, splitting, copying and deleting credit
' classes, giving them lecturers, rooms and administrative classes, and registering students in them.
<Collection("Program")>
Public Class ClassOpeningTests
    ' The timetable fixture (term 1 of 2031: weeks 1-2, system TKB, class TKB-L1) with its credit class TKB-TC.1, and a
    ' training programme of that system teaching the class's subject (2 credits, 30 periods); returns plan ids, credit
    ' class ids and the programme.
    Friend Shared Function Make() As Integer()()
        ' From the uses below: ids(3) is the system (ID_he) and ids(4) is the administrative class
        ' TKB-L1 (ID_lop).
        Dim ids = TimetableGridTests.MakePlan(2031)
        ' From the uses below: tc(0) is the registration period (Ky_dang_ky), tc(1) the subject
        ' (ID_mon), tc(2) the subject offer (ID_mon_tc), tc(3) the credit class (ID_lop_tc) and
        ' tc(4) its room (ID_phong).
        Dim tc = TimetableScreenTests.MakeCreditClass(ids)
        ' The INSERT and SELECT @@IDENTITY run as one batch, so the scalar is the new row's
        ' identity. CInt turns it into an Integer.
        Dim cn = CInt(Connect.ExecuteScalar("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'Chuyên ngành mở lớp') SELECT @@IDENTITY"))
        ' ID_khoa 0, Khoa_hoc 2091 and this specialty are the values that the scope test later
        ' expects to find in PLAN_PhamViDangKy_TC, in the order "ID_he:0:2091:specialty".
        Dim dt = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh) VALUES (" & ids(3) & ", 0, 2091, " & cn & ") SELECT @@IDENTITY"))
        ' So_hoc_trinh 2 and Ly_thuyet 30 are the programme's credits and periods. KiemTra expects
        ' them to be written back to the offer as "2:30:0", and the class-making dialogs copy them
        ' as "2:30".
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, So_hoc_trinh, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, Tu_hoc, Thao_luan, Thi_nghiem, Tich_hop, Kiem_tra, Ky_thu) VALUES (" & dt & ", " & tc(1) & ", 2, 30, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1)")
        ' Gives TKB-L1 the programme's ID_khoa and specialty, so that the administrative class
        ' matches the programme it is later linked to.
        Connect.Execute("UPDATE STU_Lop SET ID_khoa = 0, ID_chuyen_nganh = " & cn & " WHERE ID_lop = " & ids(4))
        ' The jagged result is read everywhere as d(0) for plan ids, d(1) for credit class ids and
        ' d(2) = {programme ID_dt, specialty id}. Drop relies on this layout.
        Return New Integer()() {ids, tc, New Integer() {dt, cn}}
    End Function

    ''' <summary>
    ''' Fixed ids let Drop delete the test students by value, even when a test failed before it
    ''' inserted them.
    ''' </summary>
    Private Const Sv1 As String = "00000000-0000-0000-0000-00000000f1a1", Sv2 As String = "00000000-0000-0000-0000-00000000f1a2"

    ' Two students of the class TKB-L1 registered in the fixture's credit class: SV-G1 Trần Bình, SV-G2 Lê An.
    Private Shared Sub Students(d As Integer()(), Optional register As Boolean = True)
        ' Item1 is the student id, Item2 the code that the asserts sort and compare, and Item3 the
        ' name.
        For Each s In {(Sv1, "SV-G1", "Trần Bình"), (Sv2, "SV-G2", "Lê An")}
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & s.Item1 & "', N'" & s.Item2 & "', N'" & s.Item3 & "')")
            ' Trang_thai 0 is the status that Studying() makes sure exists. The auto-registration
            ' tests pick students up by it.
            Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & s.Item1 & "', " & d(0)(4) & ", 0)")
            ' Duyet 1 marks the registration approved. With register False, the students are only
            ' enrolled in TKB-L1, which leaves them for the auto-registration jobs to register.
            If register Then Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky, Rut_bot_hoc_phan, Chuyen_nganh2) VALUES (N'" & s.Item1 & "', " & d(1)(3) & ", 1, 0, 0, 0)")
        Next
    End Sub

    ' Removes the fixture and every subject offer, class and session the jobs added to its period.
    Friend Shared Sub Drop(d As Integer()())
        ' The dialogs the hooks answered are disposed here, and the shared list is emptied, so the
        ' next test starts without forms left over from this one.
        Shown.ForEach(Sub(f) f.Dispose())
        Shown.Clear()
        Dim ky = d(1)(0)
        ' Puts the fixture class back on its own offer, which Tách lớp moves it off, before the
        ' period's rows are deleted.
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_mon_tc = " & d(1)(2) & " WHERE ID_lop_tc = " & d(1)(3))
        ' Kept as SQL text, not as ids, so every statement below evaluates it afresh. It has to be
        ' used before the classes (48) and the offers (50) it selects from are gone, which fixes
        ' the order of these deletes.
        Dim lops = "(SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & ky & "))"
        ' User-event log rows are matched by the texts the jobs write: the offer id followed by a
        ' space, the fixture class id at the end, or any class of the period after "ID_lop_tc: "
        ' or "ID_lop_tc =".
        Connect.Execute("DELETE FROM SYS_SuKienNguoiDung WHERE Noi_dung LIKE N'%ID_mon_tc=" & d(1)(2) & " %' OR Noi_dung LIKE N'%ID_lop_tc: " & d(1)(3) & "' OR EXISTS (SELECT * FROM PLAN_LopTinChi_TC l WHERE l.ID_lop_tc IN " & lops & " AND (Noi_dung LIKE CONCAT(N'%ID_lop_tc: ', l.ID_lop_tc) OR Noi_dung LIKE CONCAT(N'%ID_lop_tc =', l.ID_lop_tc)))")
        ' Registrations and clash-scan records go before the classes they refer to.
        Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc IN " & lops)
        Connect.Execute("DELETE FROM Plan_QuetLichSinhVien WHERE ID_lop_tc IN " & lops)
        ' Removes TKB-L1's enrolments and also the test students' enrolments in classes that tests
        ' created, such as TKB-L2.
        Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop = " & d(0)(4) & " OR ID_sv IN (N'" & Sv1 & "', N'" & Sv2 & "')")
        Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv IN (N'" & Sv1 & "', N'" & Sv2 & "')")
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN " & lops)
        ' Also matches the fixture class by id directly, besides the period's classes.
        Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc IN " & lops & " OR ID_lop_tc = " & d(1)(3))
        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN " & lops)
        ' Offer scopes go before the offers; deleting the offers by period also removes the copies
        ' that Tách lớp, Sao chép and Chuyển lớp made.
        Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & ky & ")")
        Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & ky)
        Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & d(0)(4))
        ' Registration log rows that the auto-registration jobs may write for the test students.
        Connect.Execute("DELETE FROM Log_DangKy_TC WHERE ID_sv IN (N'" & Sv1 & "', N'" & Sv2 & "')")
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & d(2)(0))
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & d(2)(0))
        Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & d(2)(1))
        ' The fixture itself is dropped last, after everything that refers to it, and the plan
        ' after the credit class.
        TimetableScreenTests.DropCreditClass(d(1))
        TimetableGridTests.DropPlan(d(0))
    End Sub

    ' The screen on the fixture's period, its credit class focused (and ticked when asked).
    Friend Shared Function Open(d As Integer()(), Optional tick As Boolean = True) As frmMoLopVaPhanPhong
        ' Every screen test signs in as admin. The lock test relies on it, since unlocking is
        ' refused to admin.
        Assert.True(Program.SignIn("admin"))
        Dim frm As New frmMoLopVaPhanPhong()
        frm.Show()
        Application.DoEvents()
        ' Year, term and period are set before the reload, so the list holds the fixture period's
        ' classes.
        frm.cmbNamHoc.SelectedValue = 2031
        frm.cmbHocKy.SelectedValue = 1
        frm.luDot.EditValue = d(1)(0)
        frm.btnReload.PerformClick()
        Dim v = frm.bgrvDanhSach
        ' Single fails the test at once if the fixture class is missing from the list or appears
        ' twice.
        v.FocusedRowHandle = Enumerable.Range(0, v.DataRowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = d(1)(3))
        ' Ticked rows (Chon) feed the jobs that work on ticked classes; the focused row feeds the
        ' jobs on the focused class. Open(d, False) leaves the class focused but unticked.
        If tick Then v.SetRowCellValue(v.FocusedRowHandle, "Chon", True)
        Return frm
    End Function

    ' The texts a dialog shows (a message box draws its own).
    Private Shared Function Said(f As Form) As String
        ' A message box may keep its text in a non-public msgbox_text field instead of a control.
        ' The field is read when the form's type has one.
        Dim box = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Looks two levels deep: each top control and its direct children. Texts are joined with
        ' spaces, so a box with an OK button and a label reads "OK Hoàn thành".
        Return String.Join(" ", f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).Select(Function(c) c.Text)) & If(box Is Nothing, "", " " & CStr(box.GetValue(f)))
    End Function

    ' Presses Yes (or OK) on a message box, recording what it said.
    Private Shared Function Yes(seen As List(Of String), f As Form) As Boolean
        ' Entries take the form "title: texts". The asserts compare against that form, e.g. "Thông
        ' báo: OK Hoàn thành".
        seen.Add(f.Text & ": " & Said(f))
        ' The & mnemonic marker is stripped, so "&Yes" matches too. A form with neither button is
        ' only recorded.
        Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) {"Yes", "OK"}.Contains(x.Text.Replace("&", "")))
        If b IsNot Nothing Then b.PerformClick()
        ' Reports to the Modals hook whether a button was pressed.
        Return b IsNot Nothing
    End Function

    ' Types the next of typed into an input box and saves a save dialog to file; other boxes are answered Yes.
    Private Shared Function Typing(seen As List(Of String), typed As Queue(Of String), file As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' The same two-level walk as Said, because the save dialog's fields sit inside
                   ' containers.
                   Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
                   ' A combo box in DropDown style marks a save dialog: its editable text is the
                   ' file name.
                   Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   Dim text = all.OfType(Of TextBox)().FirstOrDefault()
                   If box IsNot Nothing Then
                       box.Text = file
                   ElseIf text IsNot Nothing AndAlso f.Text = "Nhập" AndAlso typed.Count > 0 Then
                       text.Text = typed.Dequeue()
                   End If
                   ' Anything that is not a save dialog is recorded and answered like a message
                   ' box.
                   If box Is Nothing Then Return Yes(seen, f)
                   ' First throws if a save dialog has no Save button, so the file is always
                   ' written through the dialog's own button.
                   all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                   Return True
               End Function
    End Function

    ' The dialogs answered, disposed by Drop (the screen leaves them to Mono's finalizer, which may then abort the run).
    Private Shared ReadOnly Shown As New List(Of Form)

    ' Answers the dialog of type T with act (its faults recorded, so that the run goes on) and message boxes with Yes.
    Private Shared Function Drive(Of T As Form)(seen As List(Of String), act As Action(Of T)) As Func(Of Form, Boolean)
        Return Function(f)
                   ' Forms of any other type are taken to be message boxes.
                   If Not TypeOf f Is T Then Return Yes(seen, f)
                   ' Kept so that Drop disposes it.
                   Shown.Add(f)
                   Try
                       act(DirectCast(f, T))
                   Catch ex As Exception
                       ' The exception message goes into seen instead of escaping from the hook.
                       ' Tests that assert on seen, for example that it is empty, then fail on it.
                       seen.Add("fault: " & ex.Message)
                   End Try
                   ' Returns False for the driven dialog, where Yes returns whether it pressed a
                   ' button.
                   Return False
               End Function
    End Function

    ' In a class-making dialog (lorlaVia_ThemLopTinChi or its VALLALIN form): the fixture's subject ticked and loaded,
    ' its session given day 2 period 0 and the period's two weeks, then saved.
    Private Shared Sub Fill(f As Form, d As Integer()(), prefix As String)
        ' Looks a dialog member up by name through reflection, public or not, so the designer's
        ' controls are reachable. The calls on its Object result below are late-bound.
        Dim c = Function(name As String) f.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f)
        ' The system is set before the subjects are opened, so the subject list is built for the
        ' fixture's system.
        c("luID_he").EditValue = d(0)(3)
        ' Only lorlaVia_ThemLopTinChi has the prefix box; the VALLALIN form is filled without one.
        If TypeOf f Is lorlaVia_ThemLopTinChi Then c("txtTienToLopTc").Text = prefix
        c("luMonHoc").ShowPopup()
        Dim m As DevExpress.XtraGrid.Views.Grid.GridView = c("grvMonHoc")
        ' Ticks the fixture's subject inside the open popup. Single fails if the subject is
        ' missing from the list.
        m.SelectRow(Enumerable.Range(0, m.DataRowCount).Single(Function(i) CInt(m.GetRowCellValue(i, "ID_mon")) = d(1)(1)))
        c("luMonHoc").ClosePopup()
        ' Loading turns the ticked subjects into class rows with their sessions in
        ' grvDanhSachLopSuKien.
        c("btnTai").PerformClick()
        Dim g As DevExpress.XtraGrid.Views.Grid.GridView = c("grvDanhSachLopSuKien"), w As DevExpress.XtraGrid.Views.Grid.GridView = c("grvKeHoachTuan")
        For Each col In {"Tu_tuan", "Den_tuan"}
            ' Row 0 of the week plan gives the start week and row 1 the end week, which are the
            ' period's two weeks.
            Dim wk = w.GetDataRow(If(col = "Tu_tuan", 0, 1))
            g.SetRowCellValue(0, col, wk("Tuan_thu"))
            ' Replace maps "Tu_tuan" to "Tu_ngay" and "Den_tuan" to "Den_ngay", so each week
            ' number goes in with its date from the same plan row.
            g.SetRowCellValue(0, col.Replace("tuan", "ngay"), wk(col.Replace("tuan", "ngay")))
        Next
        ' Day 2 and period 0 are what the saved sessions show in the asserts ("…:2:0:…").
        g.SetRowCellValue(0, "Thu", 2)
        g.SetRowCellValue(0, "Tiet", 0)
        c("btnLuu").PerformClick()
    End Sub

    ' Tạo lớp tín chỉ (and the context menu's Thêm lớp, here with a name prefix, and Tạo lớp phi chính quy with its own
    ' dialog): in the dialog the subject of the programme is ticked and loaded, its session given a day and the period's
    ' weeks; saving adds the subject offer, its class and the session, and the list shows the class.
    <Fact>
    Public Sub TaoLopTinChi_AddsTheTickedSubjectsClassWithItsSession()
        Dim d = Make()
        ' The dialog hook closes over prefix, so changing it before the next press changes what
        ' the next dialog is filled with.
        Dim seen As New List(Of String), prefix = ""
        Try
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              ' Both class-making dialogs are filled the same way;
                                                              ' any other form is a message box answered Yes.
                                                              If Not TypeOf f Is lorlaVia_ThemLopTinChi AndAlso Not TypeOf f Is lorlaVia_ThemLopTinChiVALLALIN Then Return Yes(seen, f)
                                                              Shown.Add(f)
                                                              Try
                                                                  Fill(f, d, prefix)
                                                              Catch ex As Exception
                                                                  seen.Add("fault: " & ex.Message)
                                                              End Try
                                                              Return False
                                                          End Function), frm = Open(d, False)
                ' The first dialog is filled with an empty prefix, which gives "TKB-TC 1".
                frm.btnTaoLopTinChi.PerformClick()
                prefix = "B-"
                frm.mnThemLop.PerformClick()
                ' The VALLALIN dialog has no prefix box, and its class comes out as "TKB-TC 01".
                frm.btnTaoLopTinChiPhiChinhQuy.PerformClick()
                ' Four names: the fixture's TKB-TC.1 and the three classes made here, sorted so
                ' the order of creation does not matter.
                Assert.Equal({"B-TKB-TC 1", "TKB-TC 01", "TKB-TC 1", "TKB-TC.1"}, Enumerable.Range(0, frm.bgrvDanhSach.DataRowCount).Select(Function(i) CStr(frm.bgrvDanhSach.GetRowCellValue(i, "Ten_lop_tc"))).OrderBy(Function(x) x))
            End Using
            ' Each entry is cut at its first capital B and trimmed, so only the title and the
            ' start of the message are compared.
            Assert.Equal({"Thông báo: OK Hoàn thành", "Thông báo: OK Hoàn thành", "Xác nhận: Yes No Lưu lại hoàn tất!"}, seen.Select(Function(x) x.Split("B"c)(0).Trim()))
            ' The pattern '%TKB-TC %1' needs a space after TKB-TC, so it matches the three new
            ' classes but not TKB-TC.1.
            Dim r = Connect.SelectTable("SELECT l.Ten_lop_hp, m.So_tin_chi, m.Ly_thuyet, l.Tu_tuan, l.Den_tuan, s.Thu, s.Tiet, s.Tu_tuan, s.Den_tuan FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_SukiensTinChi_TC s ON s.ID_lop_tc = l.ID_lop_tc WHERE m.Ky_dang_ky = " & d(1)(0) & " AND l.Ten_lop_hp LIKE N'%TKB-TC %1' ORDER BY 1")
            ' Example: "TKB-TC 1:2:30:1:2:2:0:1:2" reads as name, 2 credits, 30 theory periods,
            ' class weeks 1–2, day 2, period 0, session weeks 1–2.
            Assert.Equal({"B-TKB-TC 1:2:30:1:2:2:0:1:2", "TKB-TC 01:2:30:1:2:2:0:1:2", "TKB-TC 1:2:30:1:2:2:0:1:2"}, r.Rows.Cast(Of DataRow)().Select(Function(x) String.Join(":", x.ItemArray)))
        Finally
            Drop(d)
        End Try
    End Sub

    ' The rows of table (a query's columns joined by ":") of the classes of the fixture's period, by class name.
    Private Shared Function Classes(d As Integer()(), cols As String) As List(Of String)
        ' cols goes into the query unchanged and may hold expressions. Each row's values are
        ' joined by ":" in class-name order.
        Return Connect.SelectTable("SELECT " & cols & " FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = " & d(1)(0) & " ORDER BY l.Ten_lop_hp").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToList()
    End Function

    ' Tách lớp (context menu) moves the focused class onto a copy of its subject offer; Sao chép lớp copies the class
    ' (named from the count of its subject's classes) with its session under a copy of the offer, without taking the
    ' class's own session for a clash.
    <Fact>
    Public Sub TachLopAndSaoChep_PutTheClassUnderACopyOfItsSubject()
        Dim d = Make()
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d)
                frm.mnTachLop.PerformClick()
                ' After Tách lớp, the class no longer points at the original offer (False), and
                ' the period holds two offers.
                Assert.Equal({"TKB-TC.1:False"}, Classes(d, "l.Ten_lop_hp, l.ID_mon_tc = " & d(1)(2)))
                Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & d(1)(0))))
                ' The split is undone, one offer left, and the grid reloaded, so that Sao chép
                ' starts from the fixture's single class.
                Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_mon_tc = " & d(1)(2) & " WHERE ID_lop_tc = " & d(1)(3))
                Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & d(1)(0) & " AND ID_mon_tc <> " & d(1)(2))
                frm.btnReload.PerformClick()
                Dim v = frm.bgrvDanhSach
                ' Row 0 is the only class after the reload.
                v.FocusedRowHandle = 0
                frm.btnSaoChepLopTinChi.PerformClick()
                ' With one class of the subject, the copy is named TKB-TC02.
                Assert.Equal({"TKB-TC.1", "TKB-TC02"}, Enumerable.Range(0, v.DataRowCount).Select(Function(i) CStr(v.GetRowCellValue(i, "Ten_lop_tc"))).OrderBy(Function(x) x))
            End Using
            ' seen(1) is the second box shown, after the confirmation.
            Assert.Equal("Thông báo: Thành công  Ok", seen(1))
            ' The copy takes the same slot as the original, yet no clash ("bị trùng") is reported.
            Assert.DoesNotContain(seen, Function(x) x.Contains("bị trùng"))
            ' The subquery leaves out the fixture class's own sessions, hence its empty last
            ' field. The copy has day 1, period 0, 3 periods, weeks 1–2, under a new offer
            ' (False).
            Assert.Equal({"TKB-TC.1:True:", "TKB-TC02:False:1,0,3,1,2"}, Classes(d, "l.Ten_lop_hp, l.ID_mon_tc = " & d(1)(2) & ", (SELECT CONCAT(Thu, ',', Tiet, ',', So_tiet, ',', Tu_tuan, ',', Den_tuan) FROM PLAN_SukiensTinChi_TC s WHERE s.ID_lop_tc = l.ID_lop_tc AND l.ID_lop_tc <> " & d(1)(3) & ")"))
        Finally
            Drop(d)
        End Try
    End Sub

    ' Xóa nhiều lớp deletes the ticked classes once confirmed, skipping (on Yes) those with students registered.
    <Fact>
    Public Sub XoaNhieuLop_DeletesTheTickedClassesWithoutStudents()
        Dim d = Make()
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d)
                ' Students are registered after the screen has loaded, so the first deletion meets
                ' a class that has registrations.
                Students(d)
                frm.btnXoaNhieuLop.PerformClick()
                ' The Yes on the warning skips the class with students, so it survives the first
                ' run.
                Assert.Equal({"TKB-TC.1"}, Classes(d, "l.Ten_lop_hp"))
                ' With the registrations removed, the second run deletes the class and the grid
                ' empties.
                Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & d(1)(3))
                frm.btnXoaNhieuLop.PerformClick()
                Assert.Empty(Classes(d, "l.Ten_lop_hp"))
                Assert.Equal(0, frm.bgrvDanhSach.DataRowCount)
            End Using
            Assert.Contains(seen, Function(x) x.Contains("Lớp TKB-TC.1 này đã có sinh viên đăng ký"))
            Assert.Equal("Thành công: OK Thành công", seen.Last().Trim())
        Finally
            Drop(d)
        End Try
    End Sub

    ' Chia nhóm thực hành (bar item and context menu) adds practice groups under the focused theory class, with copies
    ' of its sessions and its students dealt out in the order chosen (by student code, the dialog's first choice).
    <Fact>
    Public Sub ChiaNhomThucHanh_AddsPracticeGroupsWithTheClassSessionsAndStudents()
        Dim d = Make()
        Students(d)
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Drive(Of frmChiNhomTH)(seen, Sub(t)
                                                                                         ' Example: with mSo_nhom 0 the dialog gets 2 groups
                                                                                         ' (N1, N2). On the second run mSo_nhom is 2, so it
                                                                                         ' gets 3 and N3 is added. These are the groups the
                                                                                         ' final assert expects.
                                                                                         t.nuSoNhom.Value = Math.Max(2, t.mSo_nhom + 1)
                                                                                         ' Both copies are asked for: the theory class's
                                                                                         ' sessions and its registrations.
                                                                                         t.chkChoPhepSaoChepSuKien.Checked = True
                                                                                         t.chkChoPhepSaoChepDangKy.Checked = True
                                                                                         t.btnSave.PerformClick()
                                                                                     End Sub)), frm = Open(d, False)
                ' The bar item works on the class focused by Open. The grid may reload afterwards,
                ' so the class is focused again by id before the context menu is used.
                frm.btnChiaNhomThucHanh.PerformClick()
                Dim v = frm.bgrvDanhSach
                v.FocusedRowHandle = Enumerable.Range(0, v.DataRowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop_tc")) = d(1)(3))
                frm.mnChiaNhomTH.PerformClick()
            End Using
            ' An empty seen means no message box appeared and the dialog action raised nothing.
            Assert.Empty(seen)
            Dim who = "(SELECT STRING_AGG(h.Ma_sv, ',') FROM STU_DanhSachLopTinChi x JOIN STU_HoSoSinhVien h ON h.ID_sv = x.ID_sv WHERE x.ID_lop_tc = l.ID_lop_tc)"
            Dim sk = "(SELECT CONCAT(COUNT(*), ',', MIN(So_tiet)) FROM PLAN_SukiensTinChi_TC s WHERE s.ID_lop_tc = l.ID_lop_tc)"
            ' Columns: name, STT_lop, belongs to the class, is practice, "session count,periods"
            ' and student codes. SV-G1 goes to N1 and SV-G2 to N2 by code, N3 gets no one, and the
            ' theory class keeps both.
            Assert.Equal({"TKB-TC.1:1:True:False:1,3:SV-G1,SV-G2", "TKB-TC.1 - N1:1:True:True:1,3:SV-G1", "TKB-TC.1 - N2:2:True:True:1,3:SV-G2", "TKB-TC.1 - N3:3:True:True:1,3:"},
                         Classes(d, "l.Ten_lop_hp, l.STT_lop, l.ID_lop_lt = " & d(1)(3) & " OR l.ID_lop_tc = " & d(1)(3) & ", l.isThuc_hanh, " & sk & ", " & who))
        Finally
            Drop(d)
        End Try
    End Sub
    ' A lecturer dragged onto the class and a room dropped on its room cell become (once confirmed) the class's and its
    ' sessions' lecturer and room.
    <Fact>
    Public Sub DragLecturerAndRoom_AssignsThemToTheClassAndItsSessions()
        Dim d = Make()
        ' A lecturer id of the same fixed form as the student ids, deleted by value in Finally.
        Const gv As String = "00000000-0000-0000-0000-00000000f1c1"
        ' The subject and the new lecturer share ID_bm 9072. The lecturer row is later taken from
        ' the screen's lecturer list.
        Connect.Execute("UPDATE dmMonHoc SET ID_bm = 9072 WHERE ID_mon = " & d(1)(1))
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'" & gv & "', N'GV-G', N'Giảng viên kéo', 9072, 1)")
        ' A room of capacity 60, which is dropped onto the class's room cell.
        Dim ph = CInt(Connect.ExecuteScalar("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'P-KEO', 60) SELECT @@IDENTITY"))
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d, False)
                ' The drop point is computed on the DataGridView that the grid control hosts,
                ' since its cells have real screen rectangles.
                Dim host = frm.grcDanhSach.Controls.OfType(Of DataGridView)().First()
                Dim dropOn = Sub(field As String, row As DataRow)
                                 Dim col = host.Columns(frm.bgrvDanhSach.Columns.ColumnByFieldName(field).Name)
                                 ' Scrolling the column into view gives the cell a non-empty
                                 ' display rectangle.
                                 host.FirstDisplayedScrollingColumnIndex = col.Index
                                 ' The last row is the fixture class, the only one listed.
                                 Dim cell = host.GetCellDisplayRectangle(col.Index, host.Rows.Count - 1, False)
                                 ' The point is 2 pixels inside the cell, in screen coordinates,
                                 ' as DragEventArgs carries them.
                                 Dim pt = host.PointToScreen(New Point(cell.X + 2, cell.Y + 2))
                                 ' OnDragDrop is protected on Control, so it is invoked through
                                 ' reflection to raise the grid's DragDrop with the lecturer's or
                                 ' room's DataRow as the dragged data.
                                 GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcDanhSach,
                                     {New DragEventArgs(New DataObject(row), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move)})
                             End Sub
                dropOn("Ten_lop_tc", CType(frm.grcGiaoVien.DataSource, DataTable).Select("ID_cb = '" & gv & "'").Single())
                dropOn("Ten_phong", CType(frm.grcPhongHoc.DataSource, DataTable).Select("ID_phong = " & ph).Single())
                Assert.Equal({"Giảng viên kéo", "P-KEO"}, {"Ho_ten", "Ten_phong"}.Select(Function(c) CStr(frm.bgrvDanhSach.GetRowCellValue(0, c))))
            End Using
            ' One confirmation per drop.
            Assert.Equal(2, seen.Count)
            ' The class row and its session both end up with the lecturer and the room.
            Assert.Equal(gv & ":" & ph & ":" & gv & ":" & ph, String.Join(":", Connect.SelectTable("SELECT l.ID_cb, l.ID_phong, s.ID_cb, s.ID_phong FROM PLAN_LopTinChi_TC l JOIN PLAN_SukiensTinChi_TC s ON s.ID_lop_tc = l.ID_lop_tc WHERE l.ID_lop_tc = " & d(1)(3)).Rows(0).ItemArray))
        Finally
            Drop(d)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & gv & "'")
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & ph)
        End Try
    End Sub

    ' The status "studying" (0) that registration requires, when not there yet; returns whether it was added.
    Private Shared Function Studying() As Boolean
        ' Returns False when status 0 is already there, so Finally deletes it only when this test
        ' added it.
        If Connect.SelectTable("SELECT ID_tt FROM dmTrangThaiHoc WHERE ID_tt = 0").Rows.Count > 0 Then Return False
        Connect.Execute("INSERT INTO dmTrangThaiHoc (ID_tt, Trang_thai) VALUES (0, N'Đang học')")
        Return True
    End Function

    ' Đăng ký tự động registers the students studying in the ticked class's administrative classes; the checked run
    ' lists those failing a check (here a student on leave) for the user, who may register them anyway.
    <Fact>
    Public Sub DangKyTuDong_RegistersTheStudentsOfTheClassScope()
        Dim d = Make()
        Students(d, False)
        Dim tt = Studying()
        ' A second status, which is used to put SV-G2 on leave for the checked run.
        Connect.Execute("INSERT INTO dmTrangThaiHoc (ID_tt, Trang_thai) VALUES (9073, N'Tạm dừng thử')")
        Dim seen As New List(Of String), warned As New List(Of String)
        ' Lists the approved (Duyet = 1) registrations of the fixture class as sorted student
        ' codes.
        Dim registered = Function() Connect.SelectTable("SELECT h.Ma_sv FROM STU_DanhSachLopTinChi x JOIN STU_HoSoSinhVien h ON h.ID_sv = x.ID_sv WHERE x.Duyet = 1 AND x.ID_lop_tc = " & d(1)(3) & " ORDER BY 1").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
        Try
            Using answer As New TimetableGridTests.Modals(Drive(Of lorlaVia_DanhSachImportWarning)(seen, Sub(w)
                                                                                                            ' Records each warning row as "code: explanation"
                                                                                                            ' before anything is approved.
                                                                                                            warned.AddRange(Enumerable.Range(0, w.grvDanhSach.DataRowCount).Select(Function(i) CStr(w.grvDanhSach.GetRowCellValue(i, "Ma_sv")) & ": " & CStr(w.grvDanhSach.GetRowCellValue(i, "Dien_giai"))))
                                                                                                            w.chkCheckAll.Checked = True
                                                                                                            ' With every row ticked, approving registers the
                                                                                                            ' warned students anyway.
                                                                                                            w.btnDuyet.PerformClick()
                                                                                                        End Sub)), frm = Open(d)
                frm.btnDangKyTuDongChoSinhVien.PerformClick()
                Assert.Equal({"SV-G1", "SV-G2"}, registered())
                ' Registrations are cleared and SV-G2 is put on the leave status, so the checked
                ' run has exactly one student to warn about.
                Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & d(1)(3))
                Connect.Execute("UPDATE STU_DanhSach SET Trang_thai = 9073 WHERE ID_sv = N'" & Sv2 & "'")
                frm.btnDangKyTuDongChoSinhVienCoKiemDuyet.PerformClick()
            End Using
            Assert.Equal({"SV-G2: Sinh viên này đang trạng thái: Tạm dừng thử"}, warned)
            Assert.Equal({"SV-G1", "SV-G2"}, registered())
            ' One box per run: the plain run's and the checked run's.
            Assert.Equal({"Thông báo: Thành công  Ok", "Thông báo: OK Hoàn thành!!"}, seen)
        Finally
            Drop(d)
            Connect.Execute("DELETE FROM dmTrangThaiHoc WHERE ID_tt = 9073" & If(tt, " OR ID_tt = 0", ""))
        End Try
    End Sub
    ' The checked run registers a student of the scope who is in a class of another subject (only the same subject counts).
    <Fact>
    Public Sub DangKyTuDongCoKiemDuyet_RegistersAStudentTakingAnotherSubject()
        Dim d = Make()
        Students(d, False)
        Dim tt = Studying()
        Dim mon = CInt(Connect.ExecuteScalar("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TKB-KHAC', N'Môn khác') SELECT @@IDENTITY"))
        ' An offer and a class of another subject in the same period. SV-G1 is registered there,
        ' so the checked run meets an existing registration of a different subject.
        Dim mtc = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, Ky_hieu_lop_tc) VALUES (" & d(1)(0) & ", " & mon & ", N'TKB-KHAC') SELECT @@IDENTITY"))
        Dim ltc = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & mtc & ", N'TKB-KHAC.1', 1, 0, 0, 0) SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky, Rut_bot_hoc_phan, Chuyen_nganh2) VALUES (N'" & Sv1 & "', " & ltc & ", 1, 0, 0, 0)")
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d)
                frm.btnDangKyTuDongChoSinhVienCoKiemDuyet.PerformClick()
            End Using
            Assert.Equal({"Thông báo: OK Hoàn thành!!"}, seen)
            ' Both students are registered, so the registration in the other subject did not hold
            ' SV-G1 back.
            Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM STU_DanhSachLopTinChi WHERE Duyet = 1 AND ID_lop_tc = " & d(1)(3))))
        Finally
            Drop(d)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            If tt Then Connect.Execute("DELETE FROM dmTrangThaiHoc WHERE ID_tt = 0")
        End Try
    End Sub

    ' Quét tính chất môn học marks a student whose best past grade of the subject is F as retaking it (1); a past grade
    ' row with no letter yet leaves the student a first-time learner (0).
    <Fact>
    Public Sub QuetTinhChatMonHoc_MarksRetakesFromThePastLetterGrades()
        Dim d = Make()
        Students(d)
        ' Starts both students at Hoc_lai 0, so any 1 afterwards comes from the scan.
        Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Hoc_lai = 0, Tinh_chat_mon = 0 WHERE ID_lop_tc = " & d(1)(3))
        ' Links TKB-L1 to the programme and sets the subject's Nhom_tu_chon to 0.
        Connect.Execute("UPDATE STU_Lop SET ID_dt = " & d(2)(0) & " WHERE ID_lop = " & d(0)(4))
        Connect.Execute("UPDATE PLAN_ChuongTrinhDaoTaoChiTiet SET Nhom_tu_chon = 0 WHERE ID_dt = " & d(2)(0))
        ' SV-G1's past grade row has an empty letter and SV-G2's has F. Both have TBCMH 3, so only
        ' the letter differs.
        For Each s In {(Sv1, ""), (Sv2, "F")}
            Dim diem = CInt(Connect.ExecuteScalar("INSERT INTO MARK_Diem_TC (ID_sv, ID_mon) VALUES (N'" & s.Item1 & "', " & d(1)(1) & ") SELECT @@IDENTITY"))
            Connect.Execute("INSERT INTO MARK_DiemThi_TC (ID_diem, Hoc_ky_thi, Nam_hoc_thi, TBCMH, Diem_chu) VALUES (" & diem & ", 1, N'2030-2031', 3, N'" & s.Item2 & "')")
        Next
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d)
                frm.btnQuetTinhChatMonHoc.PerformClick()
            End Using
            Assert.Equal({"Thông báo: OK Hoàn thành"}, seen)
            ' Only SV-G2, whose letter is F, is marked as retaking (1).
            Assert.Equal({"SV-G1:0", "SV-G2:1"}, Connect.SelectTable("SELECT h.Ma_sv, x.Hoc_lai FROM STU_DanhSachLopTinChi x JOIN STU_HoSoSinhVien h ON h.ID_sv = x.ID_sv WHERE x.ID_lop_tc = " & d(1)(3) & " ORDER BY 1").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
        Finally
            ' Grade details are deleted before their grade rows. Both hang on the fixture's
            ' subject, so they go before Drop.
            Connect.Execute("DELETE FROM MARK_DiemThi_TC WHERE ID_diem IN (SELECT ID_diem FROM MARK_Diem_TC WHERE ID_mon = " & d(1)(1) & ")")
            Connect.Execute("DELETE FROM MARK_Diem_TC WHERE ID_mon = " & d(1)(1))
            Drop(d)
        End Try
    End Sub
    ' Quét cập nhật giáo viên / phòng theo lịch give the ticked class its first placed session's lecturer and room; Cập
    ' nhật giáo viên cho sự kiện gives its sessions the lecturer set on the class row; Chuẩn hóa phạm vi makes the
    ' subject's registration scope that of most of its registered students.
    <Fact>
    Public Sub LecturerRoomAndScopeScans_CopyBetweenTheClassAndItsSessions()
        Dim d = Make()
        Students(d)
        Const gvA As String = "00000000-0000-0000-0000-00000000f1c2", gvB As String = "00000000-0000-0000-0000-00000000f1c3"
        ' The session gets lecturer A while the class row has none, so the lecturer scan has
        ' something to copy.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = N'" & gvA & "' WHERE ID_lop_tc = " & d(1)(3))
        Dim seen As New List(Of String)
        ' Reads the class's lecturer and room and the session's lecturer, joined by ":".
        Dim cls = Function() String.Join(":", Connect.SelectTable("SELECT l.ID_cb, l.ID_phong, s.ID_cb FROM PLAN_LopTinChi_TC l JOIN PLAN_SukiensTinChi_TC s ON s.ID_lop_tc = l.ID_lop_tc WHERE l.ID_lop_tc = " & d(1)(3)).Rows(0).ItemArray)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d)
                frm.btnQuetUpdateGiaoVienGiangDayTheoLich.PerformClick()
                frm.btnQuetUpdatePhongHocTheoLich.PerformClick()
                ' The class took lecturer A and the room d(1)(4) from its session.
                Assert.Equal(gvA & ":" & d(1)(4) & ":" & gvA, cls())
                ' The lecturer is changed on the grid row only; the next button carries it to the
                ' class and its sessions.
                frm.bgrvDanhSach.SetRowCellValue(frm.bgrvDanhSach.FocusedRowHandle, "ID_cb", gvB)
                frm.btnCapNhatGiaoVienChoSuKien.PerformClick()
                Assert.Equal(gvB & ":" & d(1)(4) & ":" & gvB, cls())
                frm.btnChuanHoaPhamViMonTinChi.PerformClick()
            End Using
            ' Single: the offer ends up with exactly one scope row, holding the values Make gave
            ' the programme and TKB-L1.
            Assert.Equal(d(0)(3) & ":0:2091:" & d(2)(1), String.Join(":", Connect.SelectTable("SELECT ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & d(1)(2)).Rows.Cast(Of DataRow)().Single().ItemArray))
            ' Five boxes in all, four of them saying "Hoàn thành".
            Assert.Equal({5, 4}, {seen.Count, seen.Where(Function(x) x.Contains("Hoàn thành")).Count()})
        Finally
            Drop(d)
        End Try
    End Sub

    ' In the scope tab, Thêm phạm vi opens the focused class to the administrative class focused among the others and
    ' Bỏ phạm vi takes one back.
    <Fact>
    Public Sub PhamVi_AddsAndRemovesTheClassesAdministrativeClasses()
        Dim d = Make()
        ' TKB-L2 has the fixture class's system, course year and specialty and is not graduated.
        Dim l2 = CInt(Connect.ExecuteScalar("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong, ID_chuyen_nganh) VALUES (N'TKB-L2', " & d(0)(3) & ", 2091, 0, " & d(2)(1) & ") SELECT @@IDENTITY"))
        Dim scope = Function() CStr(Connect.ExecuteScalar("SELECT ID_lops FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & d(1)(3)))
        Try
            ' Modals with no handler; its Seen list is checked for emptiness at the end.
            Using answer As New TimetableGridTests.Modals(), frm = Open(d, False)
                frm.tabGiaoVien.SelectedPage = frm.tab_phamvi
                frm.bgrvDanhSach.FocusedRowHandle = 0
                ' Focuses the row for an administrative class name and the given column, opens its
                ' editor and clicks the editor's first button.
                Dim press = Sub(view As DevExpress.XtraGrid.Views.Grid.GridView, column As DevExpress.XtraGrid.Columns.GridColumn, lop As String)
                                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = lop)
                                view.FocusedColumn = column
                                view.ShowEditor()
                                Dim edit = CType(view.ActiveEditor, DevExpress.XtraEditors.ButtonEdit)
                                edit.PerformButtonClick(edit.Properties.Buttons(0))
                            End Sub
                press(frm.grvDaoTaoChuaChon, frm.GridColumn27, "TKB-L2")
                ' The scope string lists TKB-L2's id first, then TKB-L1's.
                Assert.Equal(l2 & "," & d(0)(4), scope())
                press(frm.grvDaoTao, frm.GridColumn15, "TKB-L1")
                ' After TKB-L1 is removed, the scope holds TKB-L2 alone, and the chosen-classes
                ' grid agrees.
                Assert.Equal(CStr(l2), scope())
                Assert.Equal({"TKB-L2"}, Enumerable.Range(0, frm.grvDaoTao.DataRowCount).Select(Function(i) CStr(frm.grvDaoTao.GetRowCellValue(i, "Ten_lop"))))
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Drop(d)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & l2)
        End Try
    End Sub
    ' Kiểm tra sự kiện shows the focused class's sessions; Thêm sự kiện (focused class) and Thêm sự kiện chung (ticked
    ' classes) add, once the weeks, periods and sessions a week are typed (here the defaults), unplaced sessions in the
    ' class's room with its lecturer.
    <Fact>
    Public Sub ThemSuKien_AddsUnplacedSessionsToTheClass()
        Dim d = Make()
        Const gv As String = "00000000-0000-0000-0000-00000000f1c4"
        ' The sessions get a lecturer, which the new sessions must carry over.
        Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = N'" & gv & "' WHERE ID_lop_tc = " & d(1)(3))
        Dim seen As New List(Of String), shown As New List(Of String)
        Try
            ' From the timetable that Kiểm tra sự kiện opens, keeps the cell texts containing
            ' "Phòng", which are the placed sessions.
            Using answer As New TimetableGridTests.Modals(Drive(Of lorlaVia_ViewTkbLop)(seen, Sub(f) shown.AddRange(CType(f.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)().SelectMany(Function(r) r.ItemArray.Select(Function(x) Convert.ToString(x)).Where(Function(x) x.Contains("Phòng")))))), frm = Open(d)
                frm.btnKiemTraSuKien.PerformClick()
                frm.btnThemSuKien.PerformClick()
                frm.btnThemSuKienChungChoNhieuLopTinChi.PerformClick()
            End Using
            ' The fixture's one placed session: subject, room P-TKB, periods 1–3, weeks 1–2.
            Assert.Equal({"Môn tín chỉ TKB" & vbCrLf & "Phòng: P-TKB" & vbCrLf & "Tiết: 1-3" & vbCrLf & "Tuần : 1-2" & vbCrLf & "GV: "}, shown)
            ' Each add asks for confirmation, then weeks, periods and sessions a week through
            ' three "Nhập" boxes, answered Yes with their preset values. A final notice ends the
            ' run.
            Assert.Equal({"Xác nhận", "Nhập", "Nhập", "Nhập", "Xác nhận", "Nhập", "Nhập", "Nhập", "Thông báo"}, seen.Select(Function(x) x.Split(":"c)(0)))
            ' Ordered by day, the two new sessions (day −1, period −1, i.e. unplaced, 5 periods,
            ' weeks 1–2) come before the original (day 1, period 0, 3 periods). All three have the
            ' class's room and lecturer.
            Assert.Equal({"-1:-1:5:1:2:" & d(1)(4) & ":" & gv, "-1:-1:5:1:2:" & d(1)(4) & ":" & gv, "1:0:3:1:2:" & d(1)(4) & ":" & gv},
                         Connect.SelectTable("SELECT Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, ID_phong, ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & d(1)(3) & " ORDER BY Thu, ID").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)))
        Finally
            Drop(d)
        End Try
    End Sub
    ' Đăng ký tự động lớp thực hành registers the students of the theory class's scope in the ticked practice groups by
    ' their group (specialty or not, by the subject's knowledge block; both alike here): group n gets the students of
    ' group n.
    <Fact>
    Public Sub DangKyTuDongLopThucHanh_RegistersEachStudentGroupInItsPracticeGroup()
        Dim d = Make()
        Students(d, False)
        Dim tt = Studying()
        ' A knowledge block is put on the programme's subject line, and TKB-L1 is linked to the
        ' programme. This is how the job can find the subject's block.
        Dim kt = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_ChuongTrinhDaoTaoKienThuc (Ten_kien_thuc) VALUES (N'Chuyên ngành thử') SELECT @@IDENTITY"))
        Connect.Execute("UPDATE PLAN_ChuongTrinhDaoTaoChiTiet SET Kien_thuc = " & kt & " WHERE ID_dt = " & d(2)(0))
        Connect.Execute("UPDATE STU_Lop SET ID_dt = " & d(2)(0) & " WHERE ID_lop = " & d(0)(4))
        ' SV-G1 is in group 1 and SV-G2 in group 2 in both group fields, so the job gives the same
        ' result whichever field it reads.
        Connect.Execute("UPDATE STU_DanhSach SET ToKhongChuyenNganh = CASE ID_sv WHEN N'" & Sv1 & "' THEN 1 ELSE 2 END, ToChuyenNganh = CASE ID_sv WHEN N'" & Sv1 & "' THEN 1 ELSE 2 END WHERE ID_lop = " & d(0)(4))
        Dim groups As New List(Of Integer)
        For g = 1 To 2
            ' Practice groups N1 and N2 hang under the fixture class through ID_lop_lt, with
            ' STT_lop = group number and the same scope.
            groups.Add(CInt(Connect.ExecuteScalar("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & d(1)(2) & ", N'TKB-TC.1 - N" & g & "', N'" & d(0)(4) & "', " & g & ", 0, 1, " & d(1)(3) & ") SELECT @@IDENTITY")))
            ' Each group gets an unplaced session (day and period −1) over weeks 1–2.
            Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & groups.Last() & ", -1, -1, 2, 1, 2)")
        Next
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d, False)
                ' Practice classes are listed only after this is checked and the list is reloaded.
                frm.chkHienThiLopThucHanh.Checked = True
                frm.btnReload.PerformClick()
                Dim v = frm.bgrvDanhSach
                For i = 0 To v.DataRowCount - 1
                    ' Only the two practice groups are ticked. The theory class is unticked, so no
                    ' one is registered in it.
                    v.SetRowCellValue(i, "Chon", groups.Contains(CInt(v.GetRowCellValue(i, "ID_lop_tc"))))
                Next
                frm.btnDangKyTuDongChoSinhVienLopThucHanh.PerformClick()
            End Using
            Assert.Equal({"Thông báo: OK Thành công"}, seen)
            ' Group n got the student of group n.
            Assert.Equal({"TKB-TC.1 - N1:SV-G1", "TKB-TC.1 - N2:SV-G2"}, Connect.SelectTable("SELECT l.Ten_lop_hp, h.Ma_sv FROM STU_DanhSachLopTinChi x JOIN STU_HoSoSinhVien h ON h.ID_sv = x.ID_sv JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = x.ID_lop_tc WHERE x.Duyet = 1 AND l.ID_lop_lt = " & d(1)(3) & " ORDER BY 1").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)))
        Finally
            Drop(d)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoKienThuc WHERE ID_kien_thuc = " & kt)
            If tt Then Connect.Execute("DELETE FROM dmTrangThaiHoc WHERE ID_tt = 0")
        End Try
    End Sub
    ' The checks against the programme (2 credits, 30 + 0 periods) and the subject plan (20 + 10 periods) of the class's
    ' administrative class: Kiểm tra số tín chỉ (focused class, confirmed) and Kiểm tra tín chỉ toàn bộ (every class)
    ' take the programme's credits (also in place of a fractional value), the period checks of the ticked classes the plan's
    ' or the programme's periods.
    <Fact>
    Public Sub KiemTra_TakeTheCreditsAndPeriodsOfTheProgrammeOrPlan()
        Dim d = Make()
        Connect.Execute("UPDATE STU_Lop SET ID_dt = " & d(2)(0) & " WHERE ID_lop = " & d(0)(4))
        ' The offer's credits are set to 1, unlike the programme's 2, so the check has something
        ' to correct.
        Connect.Execute("UPDATE PLAN_MonTinChi_TC SET So_tin_chi = 1 WHERE ID_mon_tc = " & d(1)(2))
        ' A subject plan of 20 theory and 10 practice periods for TKB-L1. The plan check takes its
        ' periods from here.
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (Hoc_ky, Nam_hoc, ID_lop, ID_mon, Ly_thuyet, Thuc_hanh) VALUES (1, N'2031-2032', " & d(0)(4) & ", " & d(1)(1) & ", 20, 10)")
        Dim seen As New List(Of String), states As New List(Of String)
        Dim state = Sub() states.Add(String.Join(":", Connect.SelectTable("SELECT So_tin_chi, Ly_thuyet, Thuc_hanh FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & d(1)(2)).Rows(0).ItemArray))
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d)
                ' A snapshot "credits:theory:practice" of the offer is taken after each button.
                For Each b In {frm.btnKiemTraSoTinChi, frm.btnKiemTraSoTietVoiKeHoachMon, frm.btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao}
                    b.PerformClick()
                    state()
                Next
                ' 3 and then the fractional 2.4 are written and the list reloaded, and the full
                ' check runs each time.
                For Each tc In {"3", "2.4"}
                    Connect.Execute("UPDATE PLAN_MonTinChi_TC SET So_tin_chi = " & tc & " WHERE ID_mon_tc = " & d(1)(2))
                    frm.btnReload.PerformClick()
                    frm.btnKiemTraTinChiToanBo.PerformClick()
                    state()
                Next
            End Using
            ' Example: the credit check gives "2::" (periods still empty), the plan check
            ' "2:20:10", the programme check "2:30:0". Both full checks put 3 and 2.4 back to
            ' "2:30:0".
            Assert.Equal({"2::", "2:20:10", "2:30:0", "2:30:0", "2:30:0"}, states)
            ' Each box's text is taken from "Thành công" up to its first line feed, with any
            ' trailing "  Ok" dropped.
            Assert.Equal({"Thành công", "Thành công: 1", "Thành công: 1", "Thành công", "Thành công"}, seen.Where(Function(x) x.Contains("Thành công")).Select(Function(x) x.Substring(x.IndexOf("Thành công")).Split(ChrW(10))(0).Replace("  Ok", "").Trim()))
        Finally
            Drop(d)
        End Try
    End Sub
    ' Chuyển lớp sang môn khác (typed subject code and periods) moves the ticked classes onto an offer of that subject
    ' with that subject's credits as the catalogue holds them (2.5 stays 2.5), and writes the outcome of each class to a
    ' workbook.
    <Fact>
    Public Sub ChuyenLopSangMonKhac_MovesTheTickedClassesToTheTypedSubject()
        Dim d = Make()
        ' The new subject's catalogue credits are 2.5, which the moved offer must keep unrounded.
        Dim mon = CInt(Connect.ExecuteScalar("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'TKB-MOI', N'Môn mới', 2.5) SELECT @@IDENTITY"))
        ' The fixture's offer gets ID_co_so_dao_tao 0.
        Connect.Execute("UPDATE PLAN_MonTinChi_TC SET ID_co_so_dao_tao = 0 WHERE ID_mon_tc = " & d(1)(2))
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "G-ChuyenMon.xlsx")
        Dim seen As New List(Of String)
        Try
            ' The "Nhập" boxes get, in order, the subject code and then 15 and 15 periods. The
            ' save dialog gets the temp file.
            Using answer As New TimetableGridTests.Modals(Typing(seen, New Queue(Of String)({"TKB-MOI", "15", "15"}), file)), frm = Open(d)
                frm.btnChuyenCacLopTinChiSangMonKhac.PerformClick()
            End Using
            ' Expected: new subject id, code TKB-MOI, 2.5 credits, 15 and 15 periods, and period
            ' offset 0, i.e. the same period. The 2.5 is joined as text on both sides, so both use
            ' the same culture's format.
            Assert.Equal(mon & ":TKB-MOI:" & 2.5 & ":15:15:0", String.Join(":", Connect.SelectTable("SELECT m.ID_mon, m.Ky_hieu_lop_tc, m.So_tin_chi, m.Ly_thuyet, m.Thuc_hanh, m.Ky_dang_ky - " & d(1)(0) & " FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE l.ID_lop_tc = " & d(1)(3)).Rows(0).ItemArray))
            ' EPPlus reads the saved workbook; a cell with the class name and one with "Thành
            ' công" show the class's outcome.
            Using book As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim cells = book.Workbook.Worksheets.Single().Cells.Select(Function(c) c.Text).ToList()
                Assert.Contains("TKB-TC.1", cells)
                Assert.Contains("Thành công", cells)
            End Using
        Finally
            Drop(d)
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
        End Try
    End Sub
    ' Khóa (admin, confirmed) locks the period's classes, tells every lecturer so, and turns into Mở khóa, which only the
    ' software's own account may use.
    <Fact>
    Public Sub Khoa_LocksThePeriodAndNotifiesTheLecturers()
        Dim d = Make()
        Dim seen As New List(Of String)
        ' The lock's notice is found by its content, "Thời khoá biểu học kỳ 01 năm học 2031-2032
        ' …", because no id for it is known.
        Dim sent = "(SELECT ID_thong_bao FROM Plan_ThongBao WHERE Noi_dung LIKE N'Thời khoá biểu học kỳ 01 năm học 2031-2032 %')"
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d, False)
                ' The first press (confirmed) locks and renames the button. The second, still as
                ' admin, is refused with the contact message.
                frm.btnKhoa.PerformClick()
                Assert.Equal("Mở khóa", frm.btnKhoa.Text)
                frm.btnKhoa.PerformClick()
            End Using
            ' The period stays locked after the refused unlock.
            Assert.True(CBool(Connect.ExecuteScalar("SELECT lock_ds_lop FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & d(1)(0))))
            ' One notice titled "Khóa thời khoá biểu", whose text ends in "đã được quản trị
            ' khóa.", with as many recipients as there are rows in PLAN_GiaoVien.
            Assert.Equal("Khóa thời khoá biểu:True:" & Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_GiaoVien"), String.Join(":", Connect.SelectTable("SELECT Tieu_de, Noi_dung LIKE N'% đã được quản trị khóa.', (SELECT COUNT(*) FROM Plan_ThongBao_NguoiNhan n WHERE n.ID_thong_bao = t.ID_thong_bao) FROM Plan_ThongBao t WHERE ID_thong_bao IN " & sent).Rows.Cast(Of DataRow)().Single().ItemArray))
            Assert.Equal(2, seen.Count)
            Assert.Contains("Vui lòng liên hệ với đơn vị phần mềm để mở khóa dữ liệu này", seen(1))
        Finally
            Connect.Execute("DELETE FROM Plan_ThongBao_NguoiNhan WHERE ID_thong_bao IN " & sent)
            Connect.Execute("DELETE FROM Plan_ThongBao WHERE ID_thong_bao IN " & sent)
            ' Removes the user-event row that the lock writes, which Drop does not match.
            Connect.Execute("DELETE FROM SYS_SuKienNguoiDung WHERE Noi_dung = N'admin khóa dữ liệu lớp tín chỉ.'")
            Drop(d)
        End Try
    End Sub
    ' Tạo lớp môn con makes, for each ticked sub-subject of the focused class's subject, the classes still missing
    ' (linked to the class, with copies of its sessions when asked): pressed twice, it makes them once.
    <Fact>
    Public Sub TaoLopTinChiMonCon_AddsTheMissingSubSubjectClassesOnce()
        Dim d = Make()
        ' A sub-subject with 15 theory periods is linked to the fixture's subject, with 1
        ' sub-credit.
        Dim con = CInt(Connect.ExecuteScalar("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, Ly_thuyet, Thuc_hanh) VALUES (N'TKB-CON', N'Môn con', 15, 0) SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO MARK_MonChaCon (ID_mon_cha, ID_mon_con, So_tin_chi_mon_con) VALUES (" & d(1)(1) & ", " & con & ", 1)")
        ' Gives the fixture class the bounds, weeks, dates and room that a sub-subject class can
        ' copy.
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET So_sv_min = 1, So_sv_max = 50, Tu_tuan = 1, Den_tuan = 2, Tu_ngay = '2031-09-03', Den_ngay = '2031-09-16', ID_phong = " & d(1)(4) & " WHERE ID_lop_tc = " & d(1)(3))
        Connect.Execute("UPDATE PLAN_MonTinChi_TC SET ID_co_so_dao_tao = 0 WHERE ID_mon_tc = " & d(1)(2))
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Drive(Of lorlaVia_TaoLopTinChiMonCon)(seen, Sub(f)
                                                                                                     f.grvDanhSach.SetRowCellValue(0, "Chon", True)
                                                                                                     f.chkChoPhepSaoChepLich.Checked = True
                                                                                                     f.btnGen.PerformClick()
                                                                                                     ' Generating twice must create the missing class
                                                                                                     ' once; the second run still reports success.
                                                                                                     f.btnGen.PerformClick()
                                                                                                 End Sub)), frm = Open(d, False)
                frm.btnTaoLopTinChiMonCon.PerformClick()
            End Using
            Assert.Equal({"Thông báo: Thành công  Ok", "Thông báo: Thành công  Ok"}, seen)
            ' Exactly one class: the sub-subject's offer TKB-CON, named "TKB-TC.1 C1", linked to
            ' the fixture class by ID_lop_con, with 1 credit and a copied 3-period session.
            Assert.Equal({"TKB-CON:TKB-TC.1 C1:" & d(1)(3) & ":1:3"}, Connect.SelectTable("SELECT m.Ky_hieu_lop_tc, l.Ten_lop_hp, l.ID_lop_con, m.So_tin_chi, (SELECT MAX(So_tiet) FROM PLAN_SukiensTinChi_TC s WHERE s.ID_lop_tc = l.ID_lop_tc) FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.ID_mon = " & con).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)))
        Finally
            Drop(d)
            Connect.Execute("DELETE FROM MARK_MonChaCon WHERE ID_mon_con = " & con)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & con)
        End Try
    End Sub
    ' Phân phạm vi tự động gives each class of a subject, when the subject has as many classes as administrative classes
    ' study it this term (by their programme), one of those classes and its programme.
    <Fact>
    Public Sub PhanPhamViTuDong_GivesEachClassAnAdministrativeClassStudyingTheSubject()
        Dim d = Make()
        ' TKB-L1 gets the programme and the school years 2031-2035 for this term, and the class's
        ' scope is emptied, so the job has a class to fill.
        Connect.Execute("UPDATE STU_Lop SET ID_dt = " & d(2)(0) & ", Nien_khoa = N'2031-2035' WHERE ID_lop = " & d(0)(4))
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_lops = N'' WHERE ID_lop_tc = " & d(1)(3))
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d, False)
                frm.mnPhanPhamViTuDong.PerformClick()
                ' The grid row shows TKB-L1's id as its scope right after the job.
                Assert.Equal(CStr(d(0)(4)), CStr(frm.bgrvDanhSach.GetRowCellValue(0, "ID_lops")))
            End Using
            Assert.Single(seen)
            ' The stored class holds the programme in ID_dts and TKB-L1 in ID_lops.
            Assert.Equal(d(2)(0) & ":" & d(0)(4), String.Join(":", Connect.SelectTable("SELECT ID_dts, ID_lops FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & d(1)(3)).Rows(0).ItemArray))
        Finally
            Drop(d)
        End Try
    End Sub
    ' Quét danh sách đăng ký ngoài phạm vi lists the registrations in the ticked classes of students whose administrative
    ' class is outside the class's scope, with the scope's class names.
    <Fact>
    Public Sub DangKyNgoaiPhamVi_ListsTheStudentsRegisteredOutsideTheScope()
        Dim d = Make()
        Students(d)
        ' A second administrative class, which becomes the fixture class's only scope.
        Dim l2 = CInt(Connect.ExecuteScalar("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'TKB-L2', " & d(0)(3) & ", 2091, 0) SELECT @@IDENTITY"))
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_lops = N'" & l2 & "' WHERE ID_lop_tc = " & d(1)(3))
        ' SV-G2 moves into TKB-L2, inside the scope. SV-G1 stays in TKB-L1, outside it.
        Connect.Execute("UPDATE STU_DanhSach SET ID_lop = " & l2 & " WHERE ID_sv = N'" & Sv2 & "'")
        Dim seen As New List(Of String), listed As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Drive(Of lorlaVia_DanhSachDangKyNgoaiPhamVi)(seen, Sub(f)
                                                                                                             Dim v = f.grvDanhSach
                                                                                                             listed.AddRange(Enumerable.Range(0, v.DataRowCount).Select(Function(i) String.Join(":", {"Ma_sv", "Ten_lop", "Pham_vi"}.Select(Function(c) Convert.ToString(v.GetRowCellValue(i, c))))))
                                                                                                         End Sub)), frm = Open(d)
                frm.btnQuetDanhSachDangKyNgoaiPhamVi.PerformClick()
            End Using
            Assert.Empty(seen)
            ' Only SV-G1 is listed, with the class TKB-L1 and the scope text shown.
            Assert.Equal({"SV-G1:TKB-L1:TKB-L1, TKB-L2"}, listed)
        Finally
            Drop(d)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & l2)
        End Try
    End Sub
    ' Dự báo trùng lịch records, for each student of the ticked class, the periods of each of their classes clashing with
    ' their other classes (weeks x periods, over the class's load); Xem danh sách dự báo trùng shows those records.
    <Fact>
    Public Sub DuBaoTrungLich_RecordsAndShowsTheStudentsClashes()
        Dim d = Make()
        Students(d)
        ' A second class whose session has the same slot as the fixture's (day 1, period 0, 3
        ' periods, weeks 1–2), with SV-G1 registered in both.
        Dim l2 = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & d(1)(2) & ", N'TKB-TC.2', N'', 2, 0, 0, 0) SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & l2 & ", 1, 0, 3, 1, 2)")
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky) VALUES (N'" & Sv1 & "', " & l2 & ", 1, 0)")
        Dim seen As New List(Of String), shown = -1
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(seen, f)), frm = Open(d)
                frm.btnDuBaoTrungLichChoSinhVien.PerformClick()
                frm.btnXemDanhSachSinhVienDuBaoTrung.PerformClick()
                ' The list window stays open after the button, so it is found among the open forms
                ' and disposed here.
                Using w = Application.OpenForms.OfType(Of lorlaVia_DanhSachSinhVienDuBaoTrung)().Single()
                    shown = w.grvDanhSach.DataRowCount
                End Using
            End Using
            Assert.Equal({"Xác nhận", "Thông báo"}, seen.Select(Function(x) x.Split(":"c)(0)))
            ' Each class of SV-G1 gets one record naming the other class; the records are ordered
            ' by class id.
            Assert.Equal({"TKB-TC.1 trùng TKB-TC.2", "TKB-TC.2 trùng TKB-TC.1"}, Connect.SelectTable("SELECT Ket_qua FROM Plan_QuetLichSinhVien WHERE ID_sv = N'" & Sv1 & "' ORDER BY ID_lop_tc").Rows.Cast(Of DataRow)().Select(Function(r)
                                                                                                                                                                                                   Dim k = CStr(r(0))
                                                                                                                                                                                                   ' The overlap is full: 3 periods × 2 weeks = 6 of
                                                                                                                                                                                                   ' the class's 6, hence "Kq: 6/6 (100%)".
                                                                                                                                                                                                   Assert.StartsWith("T.gian: " & Now.ToString("dd/MM/yyyy") & " - Kq: 6/6 (100%)", k)
                                                                                                                                                                                                   ' The second line of the record, up to its colon,
                                                                                                                                                                                                   ' reads "class trùng class".
                                                                                                                                                                                                   Return k.Split(ChrW(10))(1).Split(":"c)(0).Trim()
                                                                                                                                                                                               End Function))
            ' The view lists one student, SV-G1, the only one with a clash.
            Assert.Equal(1, shown)
        Finally
            Drop(d)
        End Try
    End Sub
    ' Periods 0-2 of weeks 1-2 against periods 2-4 of week 1 share one period of one week, whichever class is scanned.
    <Fact>
    Public Sub DuBaoTrungLich_CountsOnlyThePeriodsAndWeeksThatOverlap()
        Dim d = Make()
        Students(d)
        Dim l2 = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop, isThuc_hanh, ID_lop_lt) VALUES (" & d(1)(2) & ", N'TKB-TC.2', N'', 2, 0, 0, 0) SELECT @@IDENTITY"))
        ' The second class holds periods 2–4 of week 1 only, so its load is 3 × 1 = 3.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & l2 & ", 1, 2, 3, 1, 1)")
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky) VALUES (N'" & Sv1 & "', " & l2 & ", 1, 0)")
        Try
            Using answer As New TimetableGridTests.Modals(Function(f) Yes(New List(Of String), f)), frm = Open(d)
                frm.btnDuBaoTrungLichChoSinhVien.PerformClick()
            End Using
            ' Example: the fixture's periods 0–2 in weeks 1–2 (load 6) meet periods 2–4 in week 1
            ' at period 2 of week 1. That gives 1/6 for the fixture and 1/3 for the second class.
            Assert.Equal({"Kq: 1/6", "Kq: 1/3"}, Connect.SelectTable("SELECT Ket_qua FROM Plan_QuetLichSinhVien WHERE ID_sv = N'" & Sv1 & "' ORDER BY ID_lop_tc").Rows.Cast(Of DataRow)().Select(Function(r) Text.RegularExpressions.Regex.Match(CStr(r(0)), "Kq: \d+/\d+").Value))
        Finally
            Drop(d)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling the reason prompt of the unpaid-fees list (lorlaVia_ThongKeChuaNopHocPhiTheoDot)
    ''' leaves the ticked registration uncancelled. It works on a registration row of its own,
    ''' without the fixture.
    ''' </summary>
    <Fact>
    Public Sub ChuaNopHocPhiTheoDot_CancellingTheReasonPrompt_CancelsNoRegistration()
        Dim id = CInt(Connect.ExecuteScalar("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Ly_do) VALUES (N'" & Sv1 & "', -7, 0, N'') SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            ' the list as the class-opening screen's scan gives it, the registration ticked
            Dim dt = Connect.SelectTable("SELECT ID, CONVERT(BIT,1) AS Chon, Ly_do FROM STU_DanhSachLopTinChi WHERE ID = " & id)
            Using frm As New lorlaVia_ThongKeChuaNopHocPhiTheoDot(dt, "ĐỢT 1")
                frm.Show()
                ' Yes to the confirmation; the reason prompt has no such button and is cancelled
                Using answer As New Dialogs("Yes")
                    frm.btnHuy.PerformClick()
                End Using
            End Using
            ' Huy_dang_ky is still false for the registration.
            Assert.False(CBool(Connect.ExecuteScalar("SELECT Huy_dang_ky FROM STU_DanhSachLopTinChi WHERE ID = " & id)))
        Finally
            ' The registration row is removed even if the form fails.
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID = " & id)
        End Try
    End Sub

    ' The class timetable that Kiểm tra sự kiện opens splits the weeks where the set of sessions changes: a session of week
    ' 8 only, the last week, shows under "Tuần 8 - 8", not under the whole span.
    <Fact>
    Public Sub ViewTkbLop_ShowsASessionOfTheLastWeekOnlyUnderThatWeek()
        ' A hand-built session table with the columns that lorlaVia_ViewTkbLop reads.
        Dim dt As New DataTable
        For Each c In {"ID", "Thu", "Tiet", "So_tiet", "Tu_tuan", "Den_tuan", "ID_mon"}
            dt.Columns.Add(c, GetType(Integer))
        Next
        dt.Columns.Add("isLocked", GetType(Boolean))
        For Each c In {"Ten_mon", "So_phong", "Ho_ten"}
            dt.Columns.Add(c, GetType(String))
        Next
        ' Session 1 is day 0, periods 0–2, weeks 1–8; session 2 is day 1, weeks 8–8 only.
        dt.Rows.Add(1, 0, 0, 3, 1, 8, 1, False, "Môn A", "P1", "")
        dt.Rows.Add(2, 1, 0, 3, 8, 8, 2, False, "Môn B", "P2", "")
        Using frm As New lorlaVia_ViewTkbLop(dt, "Lớp thử")
            frm.Show()
            Dim rows = CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)()
            ' The rows split at week 8: two rows labelled "Tuần 1 - 7" with nothing on day 1, then
            ' "Tuần 8 - 8" with Môn B in its first row.
            Assert.Equal({"Tuần 1 - 7|", "Tuần 1 - 7|", "Tuần 8 - 8|Môn B", "Tuần 8 - 8|"}, rows.Select(Function(r) r("Nhip") & "|" & Convert.ToString(r("T_1")).Split(CChar(vbCr))(0)))
        End Using
    End Sub

    ' Tạo lớp tín chỉ: the class split into two practice groups and Lưu pressed again on the same classes; the second
    ' save reuses the stored groups and adds no second copy of them or of their sessions, only a session added to a group.
    <Fact>
    Public Sub TaoLopTinChi_SavedAgain_KeepsOneCopyOfEachPracticeGroup()
        Dim d = Make()
        ' The group count prompt gets "2" and other boxes are answered Yes. The empty file name
        ' would only be used if a save dialog appeared.
        Dim seen As New List(Of String), inputs = Typing(seen, New Queue(Of String)({"2"}), "")
        Try
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              If Not TypeOf f Is lorlaVia_ThemLopTinChi Then Return inputs(f)
                                                              Shown.Add(f)
                                                              Try
                                                                  Fill(f, d, "")
                                                                  Dim c = Function(name As String) f.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f)
                                                                  Dim g As DevExpress.XtraGrid.Views.Grid.GridView = c("grvDanhSachLopSuKien")
                                                                  g.FocusedRowHandle = 0
                                                                  ' The column is found by its editor,
                                                                  ' btnThemLopThucHanh, not by name.
                                                                  g.FocusedColumn = g.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().First(Function(x) x.ColumnEdit Is c("btnThemLopThucHanh"))
                                                                  g.ShowEditor()
                                                                  ' OnClick is protected, so it is invoked through
                                                                  ' reflection on the active editor to press the
                                                                  ' button in that cell.
                                                                  GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g.ActiveEditor, {EventArgs.Empty})
                                                                  ' The first save stores the class and its two
                                                                  ' practice groups.
                                                                  c("btnLuu").PerformClick()
                                                                  ' a session added to the first group, on Wednesday
                                                                  g.FocusedRowHandle = Enumerable.Range(0, g.DataRowCount).First(Function(h) CBool(g.GetRowCellValue(h, "isThuc_hanh")))
                                                                  Dim n1 = g.GetRowCellValue(g.FocusedRowHandle, "ID_lop_tc")
                                                                  g.FocusedColumn = g.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().First(Function(x) x.ColumnEdit Is c("btnThemSk"))
                                                                  g.ShowEditor()
                                                                  GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g.ActiveEditor, {EventArgs.Empty})
                                                                  ' The new session is the last row of that group; it
                                                                  ' is moved to day 3.
                                                                  g.SetRowCellValue(Enumerable.Range(0, g.DataRowCount).Last(Function(h) g.GetRowCellValue(h, "ID_lop_tc").Equals(n1)), "Thu", 3)
                                                                  ' The second save must reuse the stored groups and
                                                                  ' add only this session.
                                                                  c("btnLuu").PerformClick()
                                                              Catch ex As Exception
                                                                  seen.Add("fault: " & ex.Message)
                                                              End Try
                                                              Return False
                                                          End Function), frm = Open(d, False)
                frm.btnTaoLopTinChi.PerformClick()
            End Using
            ' Three "Hoàn thành" boxes: the group split and the two saves.
            Assert.Equal(3, seen.Where(Function(x) x.EndsWith("Hoàn thành")).Count())
            ' N1 has its day-2 session and the new day-3 one; N2 keeps its single day-2 session.
            ' No group or session was duplicated.
            Assert.Equal({"TKB-TC 1 N1:2:0:1:2", "TKB-TC 1 N1:3:0:1:2", "TKB-TC 1 N2:2:0:1:2"}, Connect.SelectTable("SELECT l.Ten_lop_hp, s.Thu, s.Tiet, s.Tu_tuan, s.Den_tuan FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_SukiensTinChi_TC s ON s.ID_lop_tc = l.ID_lop_tc WHERE m.Ky_dang_ky = " & d(1)(0) & " AND l.isThuc_hanh = 1 ORDER BY l.Ten_lop_hp, s.Thu").Rows.Cast(Of DataRow)().Select(Function(x) String.Join(":", x.ItemArray)))
        Finally
            Drop(d)
        End Try
    End Sub
    ' Tạo lớp tín chỉ: two subjects loaded, then the first unticked and a third ticked and loaded again; each subject's
    ' class is saved with its own session only.
    <Fact>
    Public Sub TaoLopTinChi_ReloadedSubjects_SaveEachClassWithItsOwnSession()
        Dim d = Make()
        ' Two more subjects, TKA-TC and TKC-TC, taught by the same programme, so they appear in
        ' the dialog's subject list.
        Dim mons = {"TKA", "TKC"}.Select(Function(k) CInt(Connect.ExecuteScalar("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & k & "-TC', N'Môn tín chỉ " & k & "') SELECT @@IDENTITY"))).ToArray()
        For Each m In mons
            Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, So_hoc_trinh, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, Tu_hoc, Thao_luan, Thi_nghiem, Tich_hop, Kiem_tra, Ky_thu) VALUES (" & d(2)(0) & ", " & m & ", 2, 30, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1)")
        Next
        Dim seen As New List(Of String)
        Try
            Using answer As New TimetableGridTests.Modals(Function(f)
                                                              If Not TypeOf f Is lorlaVia_ThemLopTinChi Then Return Yes(seen, f)
                                                              Shown.Add(f)
                                                              Try
                                                                  Dim c = Function(name As String) f.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f)
                                                                  c("luID_he").EditValue = d(0)(3)
                                                                  Dim m As DevExpress.XtraGrid.Views.Grid.GridView = c("grvMonHoc")
                                                                  Dim row = Function(id As Integer) Enumerable.Range(0, m.DataRowCount).Single(Function(i) CInt(m.GetRowCellValue(i, "ID_mon")) = id)
                                                                  ' First pass ticks TKA and the fixture's subject.
                                                                  ' Second pass unticks TKA and ticks TKC, and loads
                                                                  ' again. Each pass ends with a load.
                                                                  For Each ticks In {({mons(0), d(1)(1)}, New Integer() {}), ({mons(1)}, {mons(0)})}
                                                                      c("luMonHoc").ShowPopup()
                                                                      For Each id In ticks.Item2 : m.UnselectRow(row(id)) : Next
                                                                      For Each id In ticks.Item1 : m.SelectRow(row(id)) : Next
                                                                      c("luMonHoc").ClosePopup()
                                                                      c("btnTai").PerformClick()
                                                                  Next
                                                                  Dim g As DevExpress.XtraGrid.Views.Grid.GridView = c("grvDanhSachLopSuKien"), w As DevExpress.XtraGrid.Views.Grid.GridView = c("grvKeHoachTuan")
                                                                  ' Every loaded class row gets the period's weeks,
                                                                  ' day 2 and period 0.
                                                                  For h = 0 To g.DataRowCount - 1
                                                                      For Each col In {"Tu_tuan", "Den_tuan"}
                                                                          Dim wk = w.GetDataRow(If(col = "Tu_tuan", 0, 1))
                                                                          g.SetRowCellValue(h, col, wk("Tuan_thu"))
                                                                          g.SetRowCellValue(h, col.Replace("tuan", "ngay"), wk(col.Replace("tuan", "ngay")))
                                                                      Next
                                                                      g.SetRowCellValue(h, "Thu", 2)
                                                                      g.SetRowCellValue(h, "Tiet", 0)
                                                                  Next
                                                                  c("btnLuu").PerformClick()
                                                              Catch ex As Exception
                                                                  seen.Add("fault: " & ex.Message)
                                                              End Try
                                                              Return False
                                                          End Function), frm = Open(d, False)
                frm.btnTaoLopTinChi.PerformClick()
            End Using
            ' Only the save's box appears, with no fault recorded.
            Assert.Equal({"Thông báo: OK Hoàn thành"}, seen.Select(Function(x) x.Trim()))
            ' TKB-TC 1 and TKC-TC 1 are each saved with one day-2, period-0 session, and no TKA
            ' class remains.
            Assert.Equal({"TKB-TC 1:2:0", "TKC-TC 1:2:0"}, Connect.SelectTable("SELECT l.Ten_lop_hp, s.Thu, s.Tiet FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_SukiensTinChi_TC s ON s.ID_lop_tc = l.ID_lop_tc WHERE m.Ky_dang_ky = " & d(1)(0) & " AND l.Ten_lop_hp LIKE N'%-TC 1' ORDER BY l.Ten_lop_hp").Rows.Cast(Of DataRow)().Select(Function(x) String.Join(":", x.ItemArray)))
        Finally
            Drop(d)
            ' The extra subjects are removed after Drop has cleared the period's offers and the
            ' programme rows that use them.
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(", ", mons) & ")")
        End Try
    End Sub
End Class
