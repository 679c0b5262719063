' Drives the registration screens through their own controls against the database. Each test
' inserts its own rows, mostly through MakeData, signs in as admin and works the form with a
' Dialogs object whose Seen texts it checks. It then reads the stored rows and deletes its data in
' Finally. MakeData returns the new identities keyed by short names, and Remove reads those same
' keys; OpenTheoKeHoach adds the key kh so Remove also deletes the plan year it made. Registered
' gives most tests their result: the sorted IDs of the live registrations in the fixture's credit
' class.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The registration screens of the main menu: students of administrative classes registered into the credit classes
' of a registration period.
<Collection("Program")>
Public Class RegistrationTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' An administrative class with two students, and a period (2099-2100, the newest) with one subject open to all
    ' and its credit class (40 places) meeting Thứ 2 periods 1-3.
    Friend Shared Function MakeData() As Dictionary(Of String, Integer)
        ' Keys he, khoa, cn, lop, ky, mon, montc and ltc are the ones Remove and the tests read;
        ' the two students have fixed IDs DK-SV1 and DK-SV2 instead of keys, and Remove finds them
        ' by the prefix DK-SV.
        Dim k As New Dictionary(Of String, Integer)
        k("he") = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'DK-Hệ')")
        k("khoa") = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'DK-Khoa')")
        k("cn") = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'DK-CN')")
        ' The class ties together the type, faculty and speciality just made, with intake 2099 and
        ' programme 99901, the same number the curriculum row and the students' ID_dt_sv use.
        k("lop") = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_dt, Tinh_chat, Ra_truong) VALUES (N'DK-Lớp', " & k("he") & ", " & k("khoa") & ", 2099, " & k("cn") & ", 99901, 0, 0)")
        For i As Integer = 1 To 2
            ' Student i gets ID DK-SVi and code DKi; OpenTheoKeHoach enters DK1 to load the first.
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'DK-SV" & i & "', N'DK" & i & "', N'Sinh viên thử " & i & "')")
            Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai, ID_dt_sv) VALUES (N'DK-SV" & i & "', " & k("lop") & ", 0, 99901)")
        Next
        ' OpenTheoKeHoach later rewrites this period's Nam_hoc to a school year its screen lists.
        k("ky") = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'2099-2100', 1, '2099-09-01', '2099-12-31')")
        k("mon") = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'DK-M', N'DK Cơ sở dữ liệu')")
        ' Puts the subject in semester 1 of programme 99901's curriculum; one TheoKeHoach test
        ' deletes this row so the subject is reachable only through the scope row below.
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (99901, " & k("mon") & ", 1, 3)")
        k("montc") = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi, Ky_hieu_lop_tc) VALUES (" & k("ky") & ", " & k("mon") & ", 3, N'DK-M')")
        Connect.Execute("INSERT INTO PLAN_PhamViDangKy_TC (ID_mon_tc, ID_he, Khoa_hoc, ID_khoa, ID_nganh, ID_chuyen_nganh) VALUES (" & k("montc") & ", 0, 0, 0, 0, 0)")
        ' ID_lops holds the administrative class's ID as text; So_sv_max 40 is the count
        ' LopHanhChinh's expected 38 free places start from.
        k("ltc") = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, isThuc_hanh, ID_lop_lt, Huy_lop, So_sv_max, ID_lops) VALUES (" & k("montc") & ", N'DK-L1', 1, 0, 0, 0, 40, N'" & k("lop") & "')")
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc, Tu_ngay, Den_ngay) VALUES (" & k("ltc") & ", 0, 0, 3, 0, '2099-09-01', '2099-12-31')")
        Return k
    End Function

    ''' <summary>
    ''' Deletes rows that refer to others before the rows they refer to: events before credit
    ''' classes, classes and scopes before the credit subject, that before the subject and period,
    ''' class lists before students and class, the class before its type, faculty and speciality.
    ''' Deleting by key or by the DK-SV prefix also clears fee settings, debts, logs and
    ''' registrations the screens wrote.
    ''' </summary>
    Friend Shared Sub Remove(k As Dictionary(Of String, Integer))
        ' The key kh exists only after OpenTheoKeHoach has run, so other tests skip this delete.
        If k.ContainsKey("kh") Then Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & k("kh"))
        Connect.Execute("DELETE FROM ACC_BienLaiThietLap WHERE ID_he = " & k("he"))
        Connect.Execute("DELETE FROM ACC_TongHopCongNoHocPhi WHERE ID_sv LIKE N'DK-SV%'")
        Connect.Execute("DELETE FROM Log_DangKy_TC WHERE ID_sv LIKE N'DK-SV%'")
        Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv LIKE N'DK-SV%'")
        ' Events are found through a subquery on the subject, so those of every class of the
        ' subject go, including a class a test added itself.
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & k("montc") & ")")
        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & k("montc"))
        Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & k("montc"))
        Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & k("montc"))
        ' Deletes by programme number, not by key, so it also runs without effect when a test
        ' already deleted the row.
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 99901")
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & k("mon"))
        Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & k("ky"))
        Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv LIKE N'DK-SV%'")
        Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv LIKE N'DK-SV%'")
        Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & k("lop"))
        Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & k("khoa"))
        Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & k("cn"))
        Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & k("he"))
    End Sub

    ''' <summary>
    ''' Leaves out cancelled registrations (Huy_dang_ky other than 0) and orders by ID, so tests
    ''' compare against a sorted array such as {DK-SV1, DK-SV2}; an empty result means nothing live
    ''' is left.
    ''' </summary>
    Private Shared Function Registered(k As Dictionary(Of String, Integer)) As String()
        Return Connect.SelectTable("SELECT ID_sv FROM STU_DanhSachLopTinChi WHERE Huy_dang_ky = 0 AND ID_lop_tc = " & k("ltc") & " ORDER BY ID_sv").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub ChoNhieu_RegistersTheTickedStudentsInTheTickedCreditClass()
        Dim k = MakeData()
        ' DK-SV2 owes more than the programme's limit, which the unticked debt-check box leaves aside.
        Connect.Execute("INSERT INTO ACC_BienLaiThietLap (ID_he, isCheckCongNoDangKyTrenPM, CongNoToiDaKhiDangKy) VALUES (" & k("he") & ", 1, 500000)")
        ' 800000 owed is 300000 above the 500000 limit set just above; the final check still
        ' expects DK-SV2 registered.
        Connect.Execute("INSERT INTO ACC_TongHopCongNoHocPhi (ID_sv, Thieu_thua) VALUES (N'DK-SV2', 800000)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New Dialogs("OK"), frm As New lorlaVia_DangKyLopHocPhanTinChiChoNhieu()
                frm.Show()
                ' The search must load the fixture class's two students into grvDanhSach, as the
                ' next assertion requires.
                frm.TreeViewLop1.txtTimKiem.Text = "DK-Lớp"
                frm.TreeViewLop1.btnSearch.PerformClick()
                Dim sv = frm.grvDanhSach
                Assert.Equal(2, sv.RowCount)
                sv.SetRowCellValue(0, "Chon", True)
                sv.SetRowCellValue(1, "Chon", True)
                sv.FocusedRowHandle = 1
                sv.SelectRow(1)
                Dim hp = frm.grvHocPhan
                ' The credit-class grid must list the fixture's class DK-L1 in its first row.
                Assert.Equal("DK-L1", hp.GetRowCellValue(0, "Ten_lop_tc"))
                hp.SetRowCellValue(0, "Chon", True)
                frm.btnAdd.PerformClick()
                ' The completion text must be among the messages shown; the stored rows are
                ' checked only after the form is disposed.
                Assert.Contains(answer.Seen, Function(s) s.Contains("Hoàn tất đăng ký"))
            End Using
            Assert.Equal({"DK-SV1", "DK-SV2"}, Registered(k))
        Finally
            Remove(k)
        End Try
    End Sub

    ' The class tree groups the classes of an intake under one node per speciality, whatever their names.
    <Fact>
    Public Sub ChoNhieu_ClassTreeHasOneNodePerSpecialityOfAnIntake()
        Dim he = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'DK-Hệ')")
        Dim cn = {NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'DK-CN1')"), NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'DK-CN2')")}
        Try
            For i As Integer = 1 To 3
                ' cn(1 - i Mod 2) gives i=1 → cn(0), i=2 → cn(1), i=3 → cn(0), so DK-CN1 has
                ' classes A1 and A3 and DK-CN2 has A2; ID_khoa is the fixed value 1, not a key.
                Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Ra_truong) VALUES (N'DK-A" & i & "', " & he & ", 1, 2099, " & cn(1 - i Mod 2) & ", 0)")
            Next
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DangKyLopHocPhanTinChiChoNhieu()
                frm.Show()
                ' Single fails if the type's node is missing or appears twice; Nodes(0) is its
                ' first child, the node the speciality nodes hang under.
                Dim khoa = frm.TreeViewLop1.trvLop.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Hệ: DK-Hệ").Nodes(0)
                Assert.Equal({"C.Ngành: DK-CN1", "C.Ngành: DK-CN2"}, khoa.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                ' 2 is DK-CN1's class count from the split worked out above.
                Assert.Equal(2, khoa.Nodes(0).Nodes.Count)
            End Using
        Finally
            ' One batch of three deletes, with classes first because they refer to the
            ' specialities and the type.
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_he = " & he & vbCrLf & "DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh IN (" & cn(0) & ", " & cn(1) & ")" & vbCrLf & "DELETE FROM dmHe WHERE ID_he = " & he)
        End Try
    End Sub

    <Fact>
    Public Sub ChoNhieu_CancelsTheTickedRegistrationOfTheTickedStudents()
        Dim k = MakeData()
        ' Both students start with a live, approved registration (Duyet 1) in DK-L1, which the
        ' screen must list for the selected student.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Rut_bot_hoc_phan, Duyet) VALUES (N'DK-SV1', " & k("ltc") & ", 0, 0, 1), (N'DK-SV2', " & k("ltc") & ", 0, 0, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New Dialogs("OK"), frm As New lorlaVia_DangKyLopHocPhanTinChiChoNhieu()
                frm.Show()
                frm.TreeViewLop1.txtTimKiem.Text = "DK-Lớp"
                frm.TreeViewLop1.btnSearch.PerformClick()
                Dim sv = frm.grvDanhSach
                sv.SetRowCellValue(0, "Chon", True)
                sv.SetRowCellValue(1, "Chon", True)
                sv.SelectRow(0)
                Assert.Equal("DK-L1", frm.grvHocPhanDangKy.GetRowCellValue(0, "Ten_lop_tc"))
                frm.grvHocPhanDangKy.SetRowCellValue(0, "Chon", True)
                frm.btnDelete.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Đã lưu thành công"))
            End Using
            ' Registered skips cancelled rows, so this holds whether the screen deleted the
            ' registrations or marked them cancelled.
            Assert.Empty(Registered(k))
        Finally
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub LopHanhChinh_RegistersTheClassStudentsInTheChosenCreditClassOfASubject()
        Dim k = MakeData()
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New Dialogs("OK"), frm As New lorlaVia_DangKyLopHocPhanTinChi_LopHanhChinh()
                frm.Show()
                frm.trvLop.txtTimKiem.Text = "DK-Lớp"
                frm.trvLop.btnSearch.PerformClick()
                ' The subject grid is filled from the class found by the search; its first row
                ' must be the fixture's subject.
                Assert.Equal("DK Cơ sở dữ liệu", frm.grvMonHoc.GetRowCellValue(0, "Ten_mon"))
                frm.grvMonHoc.FocusedRowHandle = 0
                frm.grvMonHoc.SelectRow(0)
                Dim hp = frm.grvHocPhan
                Assert.Equal("DK-L1", hp.GetRowCellValue(0, "Ten_lop_tc"))
                hp.SelectRow(0)
                hp.SetRowCellValue(0, "Chon", True)
                Dim sv = frm.grvDanhSachSinhVien
                ' After a credit class is ticked, the student grid must hold the administrative
                ' class's two students.
                Assert.Equal(2, sv.RowCount)
                sv.SetRowCellValue(0, "Chon", True)
                sv.SetRowCellValue(1, "Chon", True)
                frm.btnDangKy.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Hoàn tất đăng ký"))
                ' Con_trong is the places left after saving: 40 places minus the 2 students just
                ' registered gives 38.
                Assert.Equal(38, CInt(hp.GetRowCellValue(0, "Con_trong")))
            End Using
            Assert.Equal({"DK-SV1", "DK-SV2"}, Registered(k))
        Finally
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub MoKhoaTKB_ApprovesTheTickedRequestsOfThePeriod()
        Dim year As Integer = Date.Now.Year + 5
        ' The school year is written as year-(year+1), e.g. 2031-2032 for year 2031, while
        ' luNamHoc is later given the first year as a number.
        Dim namHoc As String = year & "-" & (year + 1)
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '2030-09-01', '2030-12-31')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten) VALUES (N'DK-GV', N'DK-GV', N'Giảng viên yêu cầu')")
        ' Two unapproved requests from one teacher; identities grow, so r1 < r2, and the check
        ' after the form, ordered by ID, reads r1 first.
        Dim r1 = NewId("INSERT INTO Plan_DangKyMoKhoaTKB (Ky_dang_ky, ID_cb_yeu_cau, Noi_dung, Duyet) VALUES (" & ky & ", N'DK-GV', N'Mở 1', 0)")
        Dim r2 = NewId("INSERT INTO Plan_DangKyMoKhoaTKB (Ky_dang_ky, ID_cb_yeu_cau, Noi_dung, Duyet) VALUES (" & ky & ", N'DK-GV', N'Mở 2', 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New Dialogs("OK"), frm As New lorlaVia_DangKyMoKhoaTKB()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = year
                frm.luDot.EditValue = ky
                Dim v = frm.grvDanhSach
                ' Once semester, year and period are set, grvDanhSach must hold the period's two
                ' requests.
                Assert.Equal(2, v.RowCount)
                Assert.Equal("Tổng có 2 yêu cầu, 2 yêu cầu chưa duyệt", v.ViewCaption)
                ' Searches handles 0 and 1 for the row whose ID is r2 rather than assuming the
                ' grid's order, and ticks only that row.
                v.SetRowCellValue(Enumerable.Range(0, 2).First(Function(h) CInt(v.GetRowCellValue(h, "ID")) = r2), "Chon", True)
                frm.btnDuyet.PerformClick()
                ' The caption recounts after approval: 2 requests, 2 - 1 = 1 still unapproved.
                Assert.Equal("Tổng có 2 yêu cầu, 1 yêu cầu chưa duyệt", v.ViewCaption)
            End Using
            Dim rows = Connect.SelectTable("SELECT ID, Duyet, ID_cb_xu_ly FROM Plan_DangKyMoKhoaTKB WHERE Ky_dang_ky = " & ky & " ORDER BY ID").Rows
            Assert.False(CBool(rows(0)("Duyet")))
            Assert.True(CBool(rows(1)("Duyet")))
            ' The approved request records the signed-in user's ID as the one who handled it.
            Assert.Equal(gobjUser.UserID, CStr(rows(1)("ID_cb_xu_ly")))
        Finally
            ' Requests go before the teacher and period they refer to, and the period before the
            ' plan year.
            Connect.Execute("DELETE FROM Plan_DangKyMoKhoaTKB WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'DK-GV'")
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub

    <Fact>
    Public Sub MoKhoaTKB_Item_SavesARequestForTheChosenClassesWithTheirSubjects()
        Dim k = MakeData()
        Try
            Assert.True(Program.SignIn("admin"))
            ' Opened with the fixture's period and the credit class ID as text, the form needs
            ' only the content typed in before saving.
            Using answer As New Dialogs("OK"), frm As New lorlaVia_DangKyMoKhoaTKB_Item(k("ky"), CStr(k("ltc")))
                frm.Show()
                frm.txtNoi_dung.Text = "Đổi phòng"
                frm.btnLuu.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Hoàn thành"))
            End Using
            ' Single fails unless the save wrote exactly one request for the period; the five
            ' columns come back in the order selected.
            Dim r = Connect.SelectTable("SELECT ID_lop_tcs, Noi_dung, Ky_hieus, Ten_mons, ID_cb_yeu_cau FROM Plan_DangKyMoKhoaTKB WHERE Ky_dang_ky = " & k("ky")).Rows.Cast(Of DataRow)().Single()
            ' The request keeps the class ID text as given, the subject's code and name found from
            ' that class, and the signed-in user as requester.
            Assert.Equal({CStr(k("ltc")), "Đổi phòng", "DK-M", "DK Cơ sở dữ liệu", gobjUser.UserID}, r.ItemArray.Select(Function(v) CStr(v)).ToArray())
        Finally
            ' The request refers to the period, so it is deleted before Remove deletes the period.
            Connect.Execute("DELETE FROM Plan_DangKyMoKhoaTKB WHERE Ky_dang_ky = " & k("ky"))
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub PhamVi_NarrowsFacultiesAndIntakesToTheChosenProgrammeType()
        Dim k = MakeData()
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer As New Dialogs("OK"), frm As New lorlaVia_LopHocPhanTinChi_PhamVi()
                frm.Show()
                frm.cmbID_he.SelectedValue = k("he")
                ' Choosing the fixture's type must narrow the faculty list to exactly the
                ' fixture's faculty, the only faculty with a class of that new type.
                Assert.Equal({k("khoa")}, CType(frm.cmbID_khoa.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CInt(r("ID_khoa"))).ToArray())
                frm.cmbID_khoa.SelectedValue = k("khoa")
                ' The intakes of that type and faculty must then be only 2099, the fixture class's
                ' intake.
                Assert.Equal({2099}, CType(frm.cmbKhoa_hoc.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CInt(r("Khoa_hoc"))).ToArray())
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Remove(k)
        End Try
    End Sub

    ' Opened for editing with the subject's row (the overload that takes its table), "Cập nhật" stores the scope for that subject.
    <Fact>
    Public Sub PhamVi_EditedFromTheSubjectsRow_SavesTheScopeOfThatSubject()
        Dim k = MakeData()
        Try
            Assert.True(Program.SignIn("admin"))
            ' The callback returns at once for any form that is not the scope form; on the scope
            ' form it picks the fixture's type and presses Cập nhật.
            Using m As New ModalForms(Sub(f)
                                          Dim d = TryCast(f, lorlaVia_LopHocPhanTinChi_PhamVi)
                                          If d Is Nothing Then Return
                                          d.cmbID_he.SelectedValue = k("he")
                                          d.cmdSaveUpdate.PerformClick()
                                      End Sub), frm As New lorlaVia_LopHocPhanTinChi_PhamVi()
                ' The overload takes the subject's row table, True, a MonTinChi_Bussines for the
                ' period and the subject's current scope rows, which hold only MakeData's row of
                ' zeros.
                frm.ShowDialog(Connect.SelectTable("SELECT * FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & k("montc")), True, New ESS.Bussines.MonTinChi_Bussines(k("ky")), Connect.SelectTable("SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & k("montc")))
            End Using
            ' Exactly one scope row must carry the fixture's type for the subject, so a second
            ' save of the same scope would fail this.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_PhamViDangKy_TC WHERE ID_he = " & k("he") & " AND ID_mon_tc = " & k("montc"))))
        Finally
            ' Removes the saved scope by its type before Remove deletes the type.
            Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_he = " & k("he"))
            Remove(k)
        End Try
    End Sub

    ' The plan screen (the one given, else a new one) on the period (moved to a school year the screen offers) with student DK1 entered by code.
    Friend Shared Function OpenTheoKeHoach(k As Dictionary(Of String, Integer), Optional frm As lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach = Nothing) As lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach
        ' The period's Nam_hoc and a new plan year both become year-(year+1), matching the value
        ' cmbNamHoc is then given.
        Dim year As Integer = Date.Now.Year + 5
        Connect.Execute("UPDATE PLAN_HocKyDangKy_TC SET Nam_hoc = N'" & year & "-" & (year + 1) & "' WHERE Ky_dang_ky = " & k("ky"))
        ' Stored under kh so that Remove deletes the plan year too.
        k("kh") = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & year & "-" & (year + 1) & "')")
        Assert.True(Program.SignIn("admin"))
        ' A caller may hand in its own form; either way the caller disposes it, as each test does
        ' with Using.
        If frm Is Nothing Then frm = New lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach()
        frm.Show()
        frm.cmbNamHoc.SelectedValue = year
        frm.cmbHocKy.SelectedValue = 1
        frm.luDot.EditValue = k("ky")
        frm.txtMa_sv.Text = "DK1"
        ' Control.OnKeyDown is protected, so reflection calls it on the code box with Enter,
        ' raising the box's KeyDown handlers as a key press would; that loads student DK1.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.txtMa_sv, {New KeyEventArgs(Keys.Enter)})
        Assert.Equal("DK Cơ sở dữ liệu", frm.grvDanhSachMon.GetRowCellValue(0, "Ten_mon"))
        ' Tests that press buttons rely on DK-L1 being the first row of bgrvDanhSach.
        Assert.Equal("DK-L1", frm.bgrvDanhSach.GetRowCellValue(0, "Ten_lop_tc"))
        Return frm
    End Function

    ' Presses the button the class grid shows in the column for the first class.
    Friend Shared Sub PressInRow(v As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView, column As DevExpress.XtraGrid.Columns.GridColumn)
        ' The column's in-place editor exists only while it is shown, so the cell is focused and
        ' the editor opened before its Button child is looked for; First fails if the editor holds
        ' no Button.
        v.FocusedRowHandle = 0
        v.FocusedColumn = column
        v.ShowEditor()
        v.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
    End Sub

    <Fact>
    Public Sub TheoKeHoach_RegistersTheStudentInTheCreditClassChosenForAPlannedSubject()
        Dim k = MakeData()
        ' Saved before the Try so Finally can put it back even when the test fails.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' The school's computers write dates day first (the screen's SQL reads them with style 103).
            Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
            Using answer As New Dialogs("Yes"), frm = OpenTheoKeHoach(k)
                PressInRow(frm.bgrvDanhSach, frm.colDang_ky)
                Assert.Contains(answer.Seen, Function(s) s.Contains("thành công"))
            End Using
            ' Only DK-SV1, the student entered by code, may be registered; DK-SV2 stays out.
            Assert.Equal({"DK-SV1"}, Registered(k))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub TheoKeHoach_LoadsAStudentWhoseScopeOpensASubjectOutsideHisCurriculum()
        Dim k = MakeData()
        ' With the curriculum row gone, the subject reaches the student only through MakeData's
        ' scope row.
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 99901")
        Try
            ' No answer is given to Dialogs, and loading must show no message at all.
            Using answer As New Dialogs(), frm = OpenTheoKeHoach(k)
                Assert.Empty(answer.Seen)
                ' The subject must still be listed, flagged False in isMon_dung_tien_do.
                Assert.Equal(False, frm.grvDanhSachMon.GetRowCellValue(0, "isMon_dung_tien_do"))
            End Using
        Finally
            Remove(k)
        End Try
    End Sub

    <Fact>
    Public Sub TheoKeHoach_CancelsTheStudentsRegistrationAndFreesItsPlace()
        Dim k = MakeData()
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Rut_bot_hoc_phan, Duyet) VALUES (N'DK-SV1', " & k("ltc") & ", 0, 0, 1)")
        ' One live registration out of 40 places, so the free places start at 39.
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Cho_trong = 39 WHERE ID_lop_tc = " & k("ltc"))
        Try
            Using answer As New Dialogs("Yes"), frm = OpenTheoKeHoach(k)
                PressInRow(frm.bgrvDanhSach, frm.colHuy)
                Assert.Contains(answer.Seen, Function(s) s.Contains("Xác nhận Hủy đăng ký"))
            End Using
            Assert.Empty(Registered(k))
            ' Cancelling must give the place back: 39 + 1 = 40.
            Assert.Equal(40, CInt(Connect.ExecuteScalar("SELECT Cho_trong FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("ltc"))))
        Finally
            Remove(k)
        End Try
    End Sub

    ' Deleting a registration also takes the student out of the class linked to it (ID_lop_con) and gives that class
    ' its place back.
    <Fact>
    Public Sub TheoKeHoach_DeletesTheRegistrationAndFreesThePlaceOfItsLinkedClass()
        Dim k = MakeData()
        ' A second class of the same subject with 40 places and 39 free, whose ID_lop_con points
        ' at the fixture's class.
        Dim con = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, isThuc_hanh, ID_lop_lt, Huy_lop, So_sv_max, Cho_trong, ID_lop_con) VALUES (" & k("montc") & ", N'DK-L1-C', 2, 0, 0, 0, 40, 39, " & k("ltc") & ")")
        ' DK-SV1 is registered in both classes, so deleting the registration in DK-L1 must also
        ' reach the one in the linked class.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Rut_bot_hoc_phan, Duyet) VALUES (N'DK-SV1', " & k("ltc") & ", 0, 0, 1), (N'DK-SV1', " & con & ", 0, 0, 1)")
        Try
            Using answer As New Dialogs("Yes"), frm = OpenTheoKeHoach(k)
                PressInRow(frm.bgrvDanhSach, frm.colXoa)
                Assert.Contains(answer.Seen, Function(s) s.Contains("Xóa Đăng kí lớp học phần cho sinh viên thành công"))
            End Using
            ' The count has no Huy_dang_ky filter, so the linked registration must be gone, not
            ' just cancelled; its class's free places then go from 39 to 40.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & con)))
            Assert.Equal(40, CInt(Connect.ExecuteScalar("SELECT Cho_trong FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & con)))
        Finally
            ' Remove deletes every class of the subject, so the linked class goes along with the
            ' fixture's.
            Remove(k)
        End Try
    End Sub
End Class
