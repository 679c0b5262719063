' Drives the planning screens end to end against the database: each test inserts its own catalogue
' and plan rows, signs in, opens a screen, answers the dialog it raises with a handler that
' matches the dialog by type, then checks the screen's grid and the stored rows. NewId and Count
' wrap the two database calls the tests repeat. Credit-class tests pass two delegates to
' CreditClassScreenTests.Run, one for dialogs and one for the screen with a key lookup k; the
' others use PlanTests.OnModal or ModalForms. Values a dialog handler records sit in outer
' variables and are asserted once the dialog has closed. xUnit's "Program" collection keeps these
' tests from running in parallel with each other.
Imports Xunit
Imports ESSConnect
Imports ESS.Bussines
Imports PLANMAN

' Dialogs that take their data from the screen that opens them, opened from that screen's own items: the year plan's
' class-plan copy (101), the credit-class plan's theory-list items and its new credit subject (302), the programme
' frame's constraint and shared-elective items (619); and the lecturer dialog of the lecturer list (609).
<Collection("Program")>
Public Class DialogJoinTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>
    ''' The argument is a table name followed by an optional WHERE clause, e.g.
    ''' Count("PLAN_KeHoachLop WHERE ID_lop = 5") runs SELECT COUNT(*) FROM PLAN_KeHoachLop WHERE
    ''' ID_lop = 5.
    ''' </summary>
    Private Shared Function Count(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM " & sql))
    End Function

    ' 101 "Sao chép kế hoạch lớp": the focused class's weeks of the open plan are copied to the class ticked in the
    ' dialog (of the same level, intake and major, which the dialog lists), and the plan grid shows them.
    <Fact>
    Public Sub YearPlan_CopiesTheFocusedClassesPlanToTheTickedClass()
        ' The same year string creates the term plan and, in Finally, deletes it.
        Const namHoc As String = "2046-2047"
        ' plan(0) is the value the open dialog's year lookup takes, and plan(1) and plan(2) are
        ' week ids: they fill ID_kh_tuan and name the grid columns, so week plan(2) shows in
        ' column "T." & plan(2).
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim he = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ sao chép')")
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN sao chép')")
        Dim kyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'Ψ', N'Học sao chép')")
        ' Both classes share level, intake 46 and major, and neither has Ra_truong set, so the
        ' copy dialog lists both, the source class included.
        Dim lops = {0, 1}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, Ra_truong) VALUES (N'SC-LOP" & i & "', " & he & ", 46, " & cn & ", 0)")).ToArray()
        ' Only SC-LOP0 gets the symbol, in two weeks; after the copy SC-LOP1 must hold those same
        ' two rows.
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & lops(0) & ", " & plan(1) & ", " & kyHieu & "), (" & lops(0) & ", " & plan(2) & ", " & kyHieu & ")")
        ' Finally deletes the fixture rows even when an assertion fails, child rows first.
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), listed As New List(Of String)
            ' The handler answers two dialogs in turn: the open dialog gets the year plan and is
            ' confirmed, then the copy dialog records the classes it lists, ticks SC-LOP1 and
            ' copies.
            Using frm As New frmLapKeHoachNamList_New(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmKeHoachNamOpen_New Then
                                                           CType(d, frmKeHoachNamOpen_New).luNamHoc.EditValue = plan(0)
                                                           CType(d, frmKeHoachNamOpen_New).cmdOpen.PerformClick()
                                                       ElseIf TypeOf d Is frmKeHoachNam_SaoChepTheoLop Then
                                                           Dim c = CType(d, frmKeHoachNam_SaoChepTheoLop)
                                                           ' The tick is written straight into the DataView
                                                           ' behind the grid's "Chon" column rather than
                                                           ' through a grid cell.
                                                           Dim v = CType(c.grvLopGan.DataSource, DataView)
                                                           listed.AddRange(v.Cast(Of DataRowView).Select(Function(r) CStr(r("Ten_lop"))))
                                                           ' Single throws unless exactly one listed class is
                                                           ' named SC-LOP1, which also guards against duplicate
                                                           ' class names.
                                                           v.Cast(Of DataRowView).Single(Function(r) CStr(r("Ten_lop")) = "SC-LOP1")("Chon") = True
                                                           c.cmdCopy.PerformClick()
                                                       End If
                                                   End Sub)
                frm.Show()
                ' Opening the plan raises the open dialog answered above; the grid only holds the
                ' classes after this.
                frm.btnMoKeHoach.PerformClick()
                Dim view = frm.grvDanhSach
                ' Maps a class name to its row handle by scanning handles 0 to RowCount-1; Single
                ' fails when the name is missing or repeated.
                Dim row = Function(name As String) Enumerable.Range(0, view.RowCount).Single(Function(h) CStr(view.GetRowCellValue(h, "Ten_lop")) = name)
                ' The focused row is the copy's source, so it must be set before the copy button
                ' is clicked.
                view.FocusedRowHandle = row("SC-LOP0")
                frm.cmdCoppy_KeHoach_Lop.PerformClick()
                ' Read while the form is still open: SC-LOP1's cell for week plan(2) must show the
                ' copied symbol Ψ.
                Assert.Equal("Ψ", view.GetRowCellValue(row("SC-LOP1"), "T." & plan(2)))
            End Using
            ' Sorted before comparing, so the dialog's row order does not matter.
            Assert.Equal({"SC-LOP0", "SC-LOP1"}, listed.OrderBy(Function(x) x).ToArray())
            Assert.Contains(seen, Function(s) s.Contains("Đã sao chép thành công"))
            ' Two rows for SC-LOP1 with the symbol means both weeks were copied, not just the
            ' focused cell.
            Assert.Equal(2, Count("PLAN_KeHoachLop WHERE ID_ky_hieu = " & kyHieu & " AND ID_lop = " & lops(1)))
        Finally
            ' Plan rows that refer to the classes and symbol are removed before the classes and
            ' symbol themselves.
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & kyHieu)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & he)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' 302 theory list, "Bổ sung lớp lý thuyết": a theory class of the subject is added (next number, no theory parent)
    ' with the figures entered, and listed.
    <Fact>
    Public Sub CreditPlan_AddsATheoryClass()
        ' The first delegate runs for every dialog the screen raises and returns early on any that
        ' is not the add dialog.
        CreditClassScreenTests.Run(Sub(f)
                                       Dim d = TryCast(f, lorlaVia_LopHocPhanTinChi_ThemLop)
                                       If d Is Nothing Then Return
                                       ' 55 works as a marker: the stored row is found afterwards
                                       ' by So_sv_max = 55 for the subject.
                                       d.txtSo_sv_max.Text = "55"
                                       d.cmdAdd.PerformClick()
                                   End Sub,
                                   Sub(frm, k)
                                       frm.cmdAdd_LopLyThuyet.PerformClick()
                                       Dim added = Connect.SelectTable("SELECT ID_lop_tc, STT_lop, ID_lop_lt FROM PLAN_LopTinChi_TC WHERE So_sv_max = 55 AND ID_mon_tc = " & k("montc"))
                                       Assert.Equal(1, added.Rows.Count)
                                       ' Both columns are joined into one string, so "4 0" checks
                                       ' the class number 4 and ID_lop_lt 0 in a single assert.
                                       Assert.Equal("4 0", added.Rows(0)("STT_lop") & " " & added.Rows(0)("ID_lop_lt"))
                                       Dim v = CType(frm.grvLopTinChiLT_List.DataSource, DataView)
                                       ' The new id must be in the grid's DataView, so the list
                                       ' was reloaded after the insert.
                                       Assert.Contains(v.Cast(Of DataRowView), Function(r) CInt(r("ID_lop_tc")) = CInt(added.Rows(0)("ID_lop_tc")))
                                   End Sub)
    End Sub

    ' 302 theory list, "Thêm cặp tiết lý thuyết": the ticked theory class B (one placed session) gets the missing sessions
    ' up to the number entered, at its place.
    <Fact>
    Public Sub CreditPlan_AddsSessionsToTheTickedTheoryClass()
        CreditClassScreenTests.Run(Sub(f)
                                       Dim n = TryCast(f, lorlaVia_LopHocPhan_SoCapTiet)
                                       If n Is Nothing Then Return
                                       ' B starts with one placed session, so entering 3 should
                                       ' add two more at B's day and room.
                                       n.txtSo_cap_tiet.Text = "3"
                                       n.Button1.PerformClick()
                                   End Sub,
                                   Sub(frm, k)
                                       Dim v = CType(frm.grvLopTinChiLT_List.DataSource, DataView)
                                       ' Only B is ticked; A keeps its one session, which the last
                                       ' assertion checks.
                                       v.Cast(Of DataRowView).Single(Function(r) CInt(r("ID_lop_tc")) = k("B"))("Chon") = 1
                                       frm.Add_CapTiet_LT.PerformClick()
                                       Assert.Equal(3, Count("PLAN_SukiensTinChi_TC WHERE Thu = 1 AND ID_phong = " & k("phong") & " AND ID_lop_tc = " & k("B")))
                                       Assert.Equal(1, Count("PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & k("A")))
                                   End Sub)
    End Sub

    ' 302 theory list, "Xác định phạm vi của lớp": the subject's theory classes A and B are opened to the studying classes
    ' of the level chosen in the dialog (TC-Lớp), not to those of another level; the ticked scope row's classes are then
    ' taken off again.
    <Fact>
    Public Sub CreditPlan_OpensTheTheoryClassesToTheChosenLevel()
        ' The major is tied to a new branch, and both fixture classes are later put in this major
        ' so that only their level differs.
        Dim ng = NewId("INSERT INTO dmNganh (Ten_nganh) VALUES (N'Ngành phạm vi')")
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'CN phạm vi', " & ng & ")")
        ' Declared outside the lambdas so Finally can delete them; the zero defaults let those
        ' deletes run even if the screen action never assigned them.
        Dim he2 As Integer = 0, lop2 As Integer = 0, lop As Integer = 0, picked As Boolean = False, added As Integer() = {}
        Try
            CreditClassScreenTests.Run(Sub(f)
                                           Dim d = TryCast(f, lorlaVia_PhanPhamViDangKyLop)
                                           If d Is Nothing Then Return
                                           ' Picks the fixture level by name; picked records
                                           ' whether the combo actually took the value, and it is
                                           ' asserted after the dialog closes.
                                           d.EssToolBar_Full1.cmbID_he.ComboBox.SelectedValue = CInt(Connect.ExecuteScalar("SELECT ID_he FROM dmHe WHERE Ten_he = N'TC-Hệ'"))
                                           picked = d.EssToolBar_Full1.cmbID_he.ComboBox.SelectedIndex >= 0
                                           d.cmdAdd.PerformClick()
                                           ' lop is read through the closure, so the screen action
                                           ' must assign it before it clicks the scope button. The
                                           ' rows are captured between Add and Remove, because
                                           ' Remove takes them away again.
                                           added = Connect.SelectTable("SELECT ID_lop_tc FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop = " & lop & " ORDER BY ID_lop_tc").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray()
                                           ' Ticks only the first row of the scope grid before
                                           ' removing.
                                           CType(d.grvPhamViDangKy.DataSource, DataView)(0)("Chon") = True
                                           d.cmdRemove.PerformClick()
                                       End Sub,
                                       Sub(frm, k)
                                           ' A second level with a class of the same major and
                                           ' intake 2099 is the class that must not be opened.
                                           he2 = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ phạm vi khác')")
                                           lop2 = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, Tinh_chat) VALUES (N'PV-Lớp khác', " & he2 & ", 2099, " & cn & ", 0)")
                                           lop = k("lop")
                                           Connect.Execute("UPDATE STU_Lop SET ID_chuyen_nganh = " & cn & " WHERE ID_lop = " & lop)
                                           ' Both classes get a student with Trang_thai 0, so they
                                           ' differ only in level.
                                           Connect.Execute("INSERT INTO STU_DanhSach (ID_lop, ID_sv, Trang_thai) VALUES (" & lop & ", N'PV-SV1', 0), (" & lop2 & ", N'PV-SV2', 0)")
                                           frm.cmdPhamVi.PerformClick()
                                           Assert.True(picked)
                                           ' ORDER BY ID_lop_tc fixes the order, so A's id is
                                           ' expected below B's.
                                           Assert.Equal({k("A"), k("B")}, added)
                                           ' Zero rows for both classes after Remove: the fixture
                                           ' class's rows were taken off and the other level's
                                           ' class never received any.
                                           Assert.Equal(0, Count("PLAN_PhamViDangKyLop_TC WHERE ID_lop IN (" & lop & ", " & lop2 & ")"))
                                           ' Clears any scope rows left for the two classes inside
                                           ' the action as well.
                                           Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop IN (" & k("lop") & ", " & lop2 & ")")
                                       End Sub)
        Finally
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv IN (N'PV-SV1', N'PV-SV2')")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & lop2)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & he2)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn)
            Connect.Execute("DELETE FROM dmNganh WHERE ID_nganh = " & ng)
        End Try
    End Sub

    ' 302 subject list, "Thêm học phần tín chỉ": a subject of a programme of the chosen level and intake becomes a credit
    ' subject of the period with its scope and theory class, and the list shows it.
    <Fact>
    Public Sub CreditPlan_AddsACreditSubject()
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TC-N', N'TC Môn mới')")
        ' Assigned in the screen action before the add button is clicked; the dialog handler reads
        ' it through the closure, and Finally uses it for cleanup.
        Dim dt As Integer = 0
        ' The dialog offers the second shift of the list.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (96, N'Ca TC 1'), (97, N'Ca TC 2')")
        Try
            CreditClassScreenTests.Run(Sub(f)
                                           Dim d = TryCast(f, lorlaVia_LopHocPhanTinChi_TaoLop)
                                           If d Is Nothing Then Return
                                           ' The level comes from the programme dt, which was
                                           ' created with k("he"), so the dialog's level matches
                                           ' the programme.
                                           d.cmbID_he.SelectedValue = CInt(Connect.ExecuteScalar("SELECT ID_he FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & dt))
                                           ' 2099 matches the programme's Khoa_hoc, and the first
                                           ' period matches its detail row's Ky_thu of 1.
                                           d.cmbKhoa_hoc.SelectedValue = 2099
                                           d.cmbKy_thu.SelectedIndex = 0
                                           d.grvHocPhanTC.FocusedRowHandle = 0
                                           ' The row is both focused and selected before the add.
                                           d.grvHocPhanTC.SelectRow(0)
                                           ' One credit class with zero groups, so only the theory
                                           ' class should be created.
                                           d.txtSo_lop_tc.Text = "1"
                                           d.txtSo_nhom.Text = "0"
                                           d.cmdAdd.PerformClick()
                                       End Sub,
                                       Sub(frm, k)
                                           ' The programme and its detail row are inserted only
                                           ' after Run has supplied k, then the add button opens
                                           ' the dialog answered above.
                                           dt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he, Khoa_hoc) VALUES (" & k("he") & ", 2099)")
                                           Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh, Ly_thuyet, Thuc_hanh, He_so) VALUES (" & dt & ", " & mon & ", 1, 2, 30, 0, 1)")
                                           frm.Them_HocPhan.PerformClick()
                                           ' The credit subject is looked up by period and
                                           ' subject; exactly one row must exist.
                                           Dim montc = Connect.SelectTable("SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & k("ky") & " AND ID_mon = " & mon)
                                           Assert.Equal(1, montc.Rows.Count)
                                           Dim id = CInt(montc.Rows(0)(0))
                                           Assert.Equal(1, Count("PLAN_PhamViDangKy_TC WHERE ID_he = " & k("he") & " AND ID_mon_tc = " & id))
                                           ' ID_lop_lt = 0 marks a theory class, and exactly one
                                           ' is expected for the new subject.
                                           Assert.Equal(1, Count("PLAN_LopTinChi_TC WHERE ID_lop_lt = 0 AND ID_mon_tc = " & id))
                                           Assert.Contains(CType(frm.grvHocPhanTC.DataSource, DataView).Cast(Of DataRowView), Function(r) CInt(r("ID_mon_tc")) = id)
                                           ' Cleanup runs here because the new id is only known
                                           ' inside the action: sessions, then classes, then
                                           ' scope, then the subject.
                                           Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & id & ")")
                                           Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & id)
                                           Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & id)
                                           Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & id)
                                       End Sub)
        Finally
            ' If the action never ran, dt stays 0 and these deletes use that value.
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & dt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & dt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca IN (96, 97)")
        End Try
    End Sub

    ' The credit subject dialog opened for editing (its caller passes the subject's row and scope): saving a new name and
    ' coefficient keeps the subject's period, subject, credits and fee.
    <Fact>
    Public Sub CreditSubjectEdit_KeepsThePeriodSubjectCreditsAndFee()
        ' Same two shifts as in the add test, removed again in Finally.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (96, N'Ca TC 1'), (97, N'Ca TC 2')")
        Try
            CreditClassScreenTests.Run(Sub(f)
                                           Dim d = TryCast(f, lorlaVia_LopHocPhanTinChi_TaoLop)
                                           If d Is Nothing Then Return
                                           d.grvHocPhanTC.FocusedRowHandle = 0
                                           d.txtTen_lop_tin_chi.Text = "TC-M sửa"
                                           d.txtHe_so.Text = "2"
                                           d.cmdSaveUpdate.PerformClick()
                                       End Sub,
                                       Sub(frm, k)
                                           ' One query string is reused, before and after the
                                           ' dialog, to read the subject's row.
                                           Dim mon = "SELECT * FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & k("montc")
                                           ' Coefficient 1 and fee 450000 are fixed first, so
                                           ' afterwards the coefficient must read 2 while the fee
                                           ' stays 450000.
                                           Connect.Execute("UPDATE PLAN_MonTinChi_TC SET He_so = 1, So_tien = 450000 WHERE ID_mon_tc = " & k("montc"))
                                           Using d As New lorlaVia_LopHocPhanTinChi_TaoLop()
                                               ' The dialog gets the subject's row, the flag, a
                                               ' business object for the period and the subject's
                                               ' scope rows; the handler above fills in the name
                                               ' and coefficient and saves.
                                               d.ShowDialog(Connect.SelectTable(mon), True, New MonTinChi_Bussines(k("ky")), Connect.SelectTable("SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & k("montc")))
                                           End Using
                                           Dim r = Connect.SelectTable(mon).Rows(0)
                                           ' Column names and expected values pair by position,
                                           ' e.g. He_so to "2" and So_tien to "450000"; every
                                           ' value is compared as a string.
                                           Assert.Equal({"TC-M sửa", "2", CStr(k("ky")), CStr(k("mon")), "3", "450000"}, {"Ky_hieu_lop_tc", "He_so", "Ky_dang_ky", "ID_mon", "So_tin_chi", "So_tien"}.Select(Function(c) CStr(r(c))))
                                       End Sub)
        Finally
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca IN (96, 97)")
        End Try
    End Sub

    ' 619 subject list: "Thiết lập ràng buộc" offers the programme's subjects with the focused one chosen and stores the
    ' constraint for the programme; "Thiết lập nhóm tự chọn" opens the programme's shared elective groups and saves one.
    <Fact>
    Public Sub ProgrammeFrame_SetsAConstraintAndASharedElectiveGroupOfTheProgramme()
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN ràng buộc')")
        Dim idHep = NewId("INSERT INTO dmChuyenNganhHep (Chuyen_nganh_hep, ID_chuyen_nganh) VALUES (N'Hẹp ràng buộc', " & idCn & ")")
        ' A programme with level 0 and no intake, used only as the id the screen works on.
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (0)")
        ' Constraint type 91 is inserted for this test and deleted in Finally.
        Const loai As Integer = 91
        Connect.Execute("INSERT INTO dmLoaiRangBuoc (Loai_rang_buoc, Ten_rang_buoc) VALUES (" & loai & ", N'Học trước thử')")
        ' Select's index gives STT_mon 1 and 2. Both subjects are electives in shared group 6, the
        ' group chosen later, and the ids are returned in the order RB-M1, RB-M2.
        Dim mons = {"RB-M1", "RB-M2"}.Select(Function(kh, i)
                                                  Dim m = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & kh & "', N'Môn " & kh & "')")
                                                  Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, STT_mon, Ky_thu, So_hoc_trinh, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Tu_hoc, Tu_chon, " &
                                                                  "Kien_thuc, Nhom_tu_chon, Nhom_tu_chon_chung, So_hoc_trinh_tien_quyet, So_hoc_trinh_ly_thuyet, So_hoc_trinh_thuc_hanh, He_so) VALUES (" & idDt & ", " & m & ", " & (i + 1) & ", 1, 3, 30, 15, 0, 0, 0, 1, 1, 0, 6, 0, 2, 1, 1)")
                                                  Return m
                                              End Function).ToArray()
        ' groups starts at -1, so an unreached elective dialog fails its assertion with -1 instead
        ' of passing on a zero count.
        Dim offered As New List(Of String), chosen As Object = Nothing, groups As Integer = -1
        Try
            Assert.True(Program.SignIn("admin"))
            ' The handler answers three dialogs: the frame dialog drives the two buttons, and each
            ' button's dialog is answered by its own branch.
            Using m As New ModalForms(
                Sub(f)
                    If TypeOf f Is lorlaVia_KhungChuongTrinhDaoTao_HocPhanRangBuocItem Then
                        Dim rb = CType(f, lorlaVia_KhungChuongTrinhDaoTao_HocPhanRangBuocItem)
                        ' Records the symbols of every subject the constraint dialog offers as the
                        ' related subject.
                        offered.AddRange(CType(rb.luID_mon_rb.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Ky_hieu"))))
                        ' Read before anything is changed, so it holds the subject the dialog
                        ' preset from the frame's focus.
                        chosen = rb.luID_mon.EditValue
                        ' RB-M1 becomes the related subject of type 91, so the stored row must be
                        ' RB-M2, RB-M1, 91.
                        rb.luID_mon_rb.EditValue = mons(0)
                        rb.luLoai_rang_buoc.EditValue = loai
                        rb.btnLuu.PerformClick()
                    ElseIf TypeOf f Is lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung Then
                        Dim g = CType(f, lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung)
                        g.cmbNhom_tu_chon_chung.SelectedValue = 6
                        g.txtSo_nhom_tu_chon_dang_ky.Text = "1"
                        g.cmdAdd.PerformClick()
                        ' Two rows are expected because both programme subjects belong to group 6.
                        groups = g.grvHocPhanChon.RowCount
                    ElseIf TypeOf f Is lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh Then
                        Dim frm = CType(f, lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh)
                        ' The narrow major belongs to the fixture major passed in as idCn.
                        frm.cmbID_chuyen_nganh_hep.SelectedValue = idHep
                        Dim view = frm.grvCTDTChiTiet
                        ' Focuses RB-M2 by symbol; the constraint dialog must then preset that
                        ' subject.
                        view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(h) CStr(view.GetRowCellValue(h, "Ky_hieu")) = "RB-M2")
                        ' Constraint first, then the elective groups, each opening its own dialog.
                        frm.thietLapRangBuoc.PerformClick()
                        frm.ThietLap_TuChon.PerformClick()
                    End If
                End Sub)
                Using frm As New lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh()
                    ' The frame opens as a dialog for programme idDt and major idCn; the handler
                    ' drives it while it is open.
                    frm.ShowDialog(New ChuongTrinhDaoTao_Bussines(idDt), idCn, idDt, "Hệ thử", "CN ràng buộc", 47)
                End Using
            End Using
            Assert.Equal({"RB-M1", "RB-M2"}, offered.OrderBy(Function(x) x).ToArray())
            Assert.Equal(mons(1), CInt(chosen))
            Dim stored = Connect.SelectTable("SELECT ID_mon, ID_mon_rb, Loai_rang_buoc FROM PLAN_ChuongTrinhDaoTaoRangBuoc WHERE ID_dt = " & idDt)
            ' Each stored row is formatted as "ID_mon ID_mon_rb type", and exactly one row,
            ' RB-M2's constraint on RB-M1, is expected.
            Assert.Equal({mons(1) & " " & mons(0) & " " & loai}, stored.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2)).ToArray())
            Assert.Equal(2, groups)
            ' The saved shared group 6 must store 1 for So_nhom_tu_chon_dang_ky, the number
            ' entered.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT So_nhom_tu_chon_dang_ky FROM PLAN_ChuongTrinhDaoTaoNhomTuChonChung WHERE Nhom_tu_chon_chung = 6 AND ID_dt = " & idDt)))
        Finally
            ' Programme child rows go first, then the programme, subjects and catalogue rows.
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoNhomTuChonChung WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoRangBuoc WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            Connect.Execute("DELETE FROM dmLoaiRangBuoc WHERE Loai_rang_buoc = " & loai)
            Connect.Execute("DELETE FROM dmChuyenNganhHep WHERE ID_chuyen_nganh_hep = " & idHep)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
        End Try
    End Sub

    ' 609 "Thêm": the lecturer is stored with the department chosen in the dialog; the list's print shows the gender,
    ' academic rank, degree, title and position chosen there.
    <Fact>
    Public Sub LecturerList_StoresTheChosenDepartment_AndPrintsDegreeAndTitle()
        ' One new row in each catalogue the lecturer dialog offers, with names unique enough to
        ' find in the printout.
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn học vị')")
        Dim idHv = NewId("INSERT INTO dmHocVi (Hoc_vi, Ma_hoc_vi) VALUES (N'Tiến sĩ thử', N'TS-T')")
        Dim idCd = NewId("INSERT INTO dmChucDanh (Chuc_danh, Ma_chuc_danh) VALUES (N'Giảng viên chính thử', N'GVC-T')")
        Dim idGt = NewId("INSERT INTO dmGioiTinh (gioi_tinh) VALUES (N'Giới tính thử')")
        Dim idHh = NewId("INSERT INTO dmHocHam (Ma_hoc_ham, Ten_hoc_ham) VALUES (N'PGS-T', N'Phó giáo sư thử')")
        Dim idCv = NewId("INSERT INTO dmChucVu (Chuc_vu, Ma_chuc_vu) VALUES (N'Trưởng khoa thử', N'TK-T')")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), printed As New List(Of String)
            Using frm As New frmGiaoVienList(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If Not TypeOf d Is frmGiaoVien Then Return
                                                       ' Boxes and lists are picked by position in the
                                                       ' dialog's Controls collection: box 0 gets the code
                                                       ' and box 1 the name. The list indexes follow that
                                                       ' order too, with list 1 left untouched, so
                                                       ' reordering the dialog's controls changes which
                                                       ' field gets which value.
                                                       Dim boxes = d.Controls.OfType(Of TextBox)().ToList()
                                                       boxes(0).Text = "HV-CB1"
                                                       boxes(1).Text = "Giảng viên học vị"
                                                       Dim lists = d.Controls.OfType(Of ComboBox)().ToList()
                                                       lists(0).SelectedValue = idGt
                                                       lists(2).SelectedValue = idHh
                                                       lists(3).SelectedValue = idHv
                                                       lists(4).SelectedValue = idCd
                                                       lists(5).SelectedValue = idCv
                                                       ' The department combo is reached by name instead of
                                                       ' by position.
                                                       CType(d, frmGiaoVien).cmbBoMon.SelectedValue = idBm
                                                       ' First throws if no button reads "Lưu".
                                                       d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Lưu").PerformClick()
                                                   End Sub)
                frm.Show()
                frm.btnThemGv.PerformClick()
                ' Prints after the add, and the preview's texts are gathered for the Contains
                ' checks.
                frm.btnIn.PerformClick()
                printed.AddRange(PlanTests.PreviewTexts())
            End Using
            ' The stored lecturer, found by its code, must carry the department chosen in the
            ' dialog.
            Assert.Equal(idBm, CInt(Connect.ExecuteScalar("SELECT ID_bm FROM PLAN_GiaoVien WHERE Ma_cb = N'HV-CB1'")))
            Assert.Contains("Tiến sĩ thử", printed)
            Assert.Contains("Giảng viên chính thử", printed)
            Assert.Contains("Giới tính thử", printed)
            Assert.Contains("Phó giáo sư thử", printed)
            Assert.Contains("Trưởng khoa thử", printed)
        Finally
            ' Rows of dmBoMonGiangVien for the department are cleared as well, before the lecturer
            ' and catalogues.
            Connect.Execute("DELETE FROM dmBoMonGiangVien WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE Ma_cb = N'HV-CB1'")
            Connect.Execute("DELETE FROM dmChucDanh WHERE ID_chuc_danh = " & idCd)
            Connect.Execute("DELETE FROM dmGioiTinh WHERE id_gioi_tinh = " & idGt)
            Connect.Execute("DELETE FROM dmHocHam WHERE ID_hoc_ham = " & idHh)
            Connect.Execute("DELETE FROM dmChucVu WHERE ID_chuc_vu = " & idCv)
            Connect.Execute("DELETE FROM dmHocVi WHERE ID_hoc_vi = " & idHv)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
        End Try
    End Sub

    ' 302 subject list, "Thêm học phần tín chỉ": 90 students over 3 practice groups give each group a maximum of 30, and the
    ' new credit subject takes the fee of one credit set in the system parameters (So_tien_tin_chi), not its coefficient.
    <Fact>
    Public Sub CreditPlan_NewSubjectsGroupsShareTheMaximumEvenly()
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TC-G', N'TC Môn chia nhóm')")
        Dim dt As Integer = 0
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (96, N'Ca TC 1'), (97, N'Ca TC 2')")
        ' Sets the one-credit fee parameter to 450000; Finally resets it to '0', not to whatever
        ' it held before.
        Connect.Execute("UPDATE dmThamSoHeThong SET Gia_tri = N'450000' WHERE ID_tham_so = N'So_tien_tin_chi' AND ID_ph = 13")
        Try
            CreditClassScreenTests.Run(Sub(f)
                                           Dim d = TryCast(f, lorlaVia_LopHocPhanTinChi_TaoLop)
                                           If d Is Nothing Then Return
                                           d.cmbID_he.SelectedValue = CInt(Connect.ExecuteScalar("SELECT ID_he FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & dt))
                                           d.cmbKhoa_hoc.SelectedValue = 2099
                                           d.cmbKy_thu.SelectedIndex = 0
                                           d.grvHocPhanTC.FocusedRowHandle = 0
                                           d.grvHocPhanTC.SelectRow(0)
                                           d.txtSo_lop_tc.Text = "1"
                                           d.txtSo_sv_max.Text = "90"
                                           ' 90 students over 3 groups gives 90 / 3 = 30 per
                                           ' group.
                                           d.txtSo_nhom.Text = "3"
                                           d.cmdAdd.PerformClick()
                                       End Sub,
                                       Sub(frm, k)
                                           dt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he, Khoa_hoc) VALUES (" & k("he") & ", 2099)")
                                           ' Unlike the earlier subject test, the detail row has
                                           ' 15 practice hours, with 2 credits and coefficient 1.
                                           Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh, Ly_thuyet, Thuc_hanh, He_so) VALUES (" & dt & ", " & mon & ", 1, 2, 30, 15, 1)")
                                           frm.Them_HocPhan.PerformClick()
                                           Dim id = CInt(Connect.ExecuteScalar("SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & k("ky") & " AND ID_mon = " & mon))
                                           ' ID_lop_lt <> 0 keeps the group rows and leaves out
                                           ' the theory class.
                                           Dim groups = Connect.SelectTable("SELECT So_sv_max FROM PLAN_LopTinChi_TC WHERE ID_lop_lt <> 0 AND ID_mon_tc = " & id)
                                           ' Three rows of 30, compared as strings.
                                           Assert.Equal({"30", "30", "30"}, groups.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
                                           ' 450000 is expected although the detail row has 2
                                           ' credits, so the fee is not 2 × 450000 = 900000.
                                           Assert.Equal(450000.0, CDbl(Connect.ExecuteScalar("SELECT So_tien FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & id)))
                                           ' Same cleanup order as in the earlier add test:
                                           ' sessions, classes, scope, subject.
                                           Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & id & ")")
                                           Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & id)
                                           Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & id)
                                           Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & id)
                                       End Sub)
        Finally
            ' Runs first in Finally, so the parameter is reset even if the cleanup deletes below
            ' fail.
            Connect.Execute("UPDATE dmThamSoHeThong SET Gia_tri = N'0' WHERE ID_tham_so = N'So_tien_tin_chi' AND ID_ph = 13")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & dt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & dt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca IN (96, 97)")
        End Try
    End Sub
End Class
