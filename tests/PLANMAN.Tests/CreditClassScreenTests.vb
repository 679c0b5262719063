' Drives the buttons of two credit-class screens end to end against the database: each test seeds
' rows, presses a button, answers the dialog that opens through a callback, then checks the rows
' or grid the screen left behind. Run builds its period with the TimetableClashTests helpers,
' reached by reflection. Run305 seeds a term of its own three years ahead. Both pass the screen
' and a dictionary of the created keys to the test's job, then delete what they made in a Finally.
' The act callback ignores forms of other types, so a test can assert inside it. Where a test
' seeds rows around a harness call, its own Finally deletes them after the harness's cleanup has
' run.
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The untested buttons of two credit-class screens: the credit-class plan of a period (menu 302, on the period that
' TimetableClashTests makes: subject TC-M, lecture classes A and B, practice group A1 of A) and the timetable plan of credit
' classes (menu 305).
<Collection("Program")>
Public Class CreditClassScreenTests
    ''' <summary>
    ''' Looks up a Shared non-public helper of TimetableClashTests by name and invokes it with args.
    ''' A misspelt name makes GetMethod return Nothing, so the Invoke then fails.
    ''' </summary>
    Private Shared Function Clash(name As String, ParamArray args As Object()) As Object
        Return GetType(TimetableClashTests).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    ''' <summary>
    ''' Prefixes the text with "SELECT COUNT(*) FROM ", so callers pass a table and its WHERE or
    ''' JOIN clause. For example, "PLAN_LopTinChi_TC WHERE ID_lop_tc = 12" counts the rows with that
    ''' key.
    ''' </summary>
    Private Shared Function Count(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM " & sql))
    End Function

    ' Opens menu 302 on the period, focuses lecture class A, answers the dialogs with act, runs job.
    Friend Shared Sub Run(act As Action(Of Form), job As Action(Of lorlaVia_LopHocPhanTinChi_DanhSach, Dictionary(Of String, Integer)), Optional button As String = "")
        ' MakePeriod returns the keys the tests look up under names such as "A", "A1", "skA1",
        ' "lop", "phong", "ky" and "he"; Remove takes the same dictionary back.
        Dim k = CType(Clash("MakePeriod"), Dictionary(Of String, Integer))
        ' MakePeriod runs before the Try, so everything after it ends in Remove, even when an
        ' assertion inside job fails.
        Try
            ' The Using disposes the screen and the dialog answerer before the Finally removes the
            ' period, so the screen is closed before its rows go.
            Using frm = CType(Clash("OpenPeriod"), lorlaVia_LopHocPhanTinChi_DanhSach), answer As New ModalForms(act, button)
                frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                frm.grvLopTinChiLT_List.SelectRow(0)
                job(frm, k)
            End Using
        Finally
            Clash("Remove", k)
        End Try
    End Sub

    <Fact>
    Public Sub AddingPracticeGroups_NumbersThemAfterTheGroupsOfTheLectureClass()
        ' The act returns on any other form, so only the add-practice-group dialog is filled in;
        ' it asks for two groups.
        Run(Sub(f)
                Dim th = TryCast(f, lorlaVia_LopHocPhanTinChi_ThemLopTH)
                If th Is Nothing Then Return
                th.txtSo_nhom.Text = "2"
                th.cmdAdd.PerformClick()
            End Sub,
            Sub(frm, k)
                frm.Add_Lop_TH.PerformClick()
                ' With A1 holding number 1, the two new groups must follow it: asking for 2 groups
                ' gives STT_lop 1, 2 and 3, read back as strings in that order.
                Assert.Equal({"1", "2", "3"}, Connect.SelectTable("SELECT STT_lop FROM PLAN_LopTinChi_TC WHERE ID_lop_lt = " & k("A") & " ORDER BY STT_lop").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
                ' The join counts the sessions of every practice group of A; three are expected
                ' across A1 and the two new groups.
                Assert.Equal(3, Count("PLAN_SukiensTinChi_TC s JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc WHERE l.ID_lop_lt = " & k("A")))
            End Sub)
    End Sub

    <Fact>
    Public Sub AddingSessionsToATickedPracticeGroup_AddsTheMissingOnes()
        Run(Sub(f)
                ' Only the session-count dialog is answered, with a count of 3.
                Dim n = TryCast(f, lorlaVia_LopHocPhan_SoCapTiet)
                If n Is Nothing Then Return
                n.txtSo_cap_tiet.Text = "3"
                n.Button1.PerformClick()
            End Sub,
            Sub(frm, k)
                ' Ticks practice row 0 by setting its Chon cell to 1, so the add-sessions button
                ' has a ticked group to work on.
                frm.grvLopTinChiTH_List.SetRowCellValue(0, "Chon", 1)
                frm.Add_CapTiet_TH.PerformClick()
                ' A1 must then have three sessions on Thu = 3 in the period's room. The enum is
                ' cast to its integer for the query, and two of those sessions must carry the
                ' eCO_TC type.
                Assert.Equal(3, Count("PLAN_SukiensTinChi_TC WHERE Thu = 3 AND ID_phong = " & k("phong") & " AND ID_lop_tc = " & k("A1")))
                Assert.Equal(2, Count("PLAN_SukiensTinChi_TC WHERE Loai_tiet = " & CInt(ESS.EnumNConst_TC.eLOAI_TIET.eCO_TC) & " AND ID_lop_tc = " & k("A1")))
            End Sub)
    End Sub

    ' (The practice list's menu:) deleting the focused practice group, then the focused practice session.
    <Fact>
    Public Sub DeletingThePracticeGroupFromItsMenu_KeepsTheLectureClass()
        ' No act is given: the only dialog is the confirmation, which the button "Yes" answers.
        Run(Nothing, Sub(frm, k)
                         frm.grvLopTinChiTH_List.FocusedRowHandle = 0
                         frm.Del_Lop_TH.PerformClick()
                         ' A1's row must be gone while lecture class A stays.
                         Assert.Equal(0, Count("PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("A1")))
                         Assert.Equal(1, Count("PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("A")))
                     End Sub, "Yes")
    End Sub

    <Fact>
    Public Sub DeletingThePracticeSession_KeepsItsGroup()
        ' "OK" answers the message this delete shows.
        Run(Nothing, Sub(frm, k)
                         frm.grvLopTinChiTH_List.FocusedRowHandle = 0
                         frm.Del_CapTiet_TH.PerformClick()
                         ' The session skA1 must be gone and its group A1 must remain.
                         Assert.Equal(0, Count("PLAN_SukiensTinChi_TC WHERE ID = " & k("skA1")))
                         Assert.Equal(1, Count("PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("A1")))
                     End Sub, "OK")
    End Sub

    ' The scope by class (dialog lorlaVia_PhamViDangKyLop): it lists the period's credit classes open to the whole school (not
    ' TC-K, of a subject open to one faculty); the class picked in the tree is opened to the ticked one.
    <Fact>
    Public Sub DistributingByClass_OpensTheTickedCreditClassToThePickedClass()
        ' The major and subject are made outside Run, so the Finally below removes them after Run
        ' has removed the period.
        Dim cn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'TC-CN')")
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TC-K', N'TC Môn của khoa')")
        Try
            Run(Sub(f)
                    Dim d = TryCast(f, lorlaVia_PhamViDangKyLop)
                    If d Is Nothing Then Return
                    ' Picking the class node loads the credit classes open to the whole school
                    ' into grvHocPhan.
                    d.trvLop.FocusANode("TC-Lớp")
                    Dim v = CType(d.grvHocPhan.DataSource, DataView)
                    ' The names are sorted before comparing, so the grid's own order does not
                    ' matter. TC-K must be absent.
                    Assert.Equal({"TC-A", "TC-A1", "TC-B"}, v.Cast(Of DataRowView)().Select(Function(r) CStr(r("Ten_lop_hp"))).OrderBy(Function(x) x))
                    ' Single also checks that TC-B is listed once. Ticking its Chon cell and
                    ' pressing add moves it to the chosen list.
                    v.Cast(Of DataRowView)().Single(Function(r) CStr(r("Ten_lop_hp")) = "TC-B")("Chon") = True
                    d.cmdAdd.PerformClick()
                    Assert.Equal(1, d.grvHocPhanChon.RowCount)
                End Sub,
                Sub(frm, k)
                    ' Moves the period's class to faculty 0 and programme 0 under the new major
                    ' TC-CN, before the dialog opens.
                    Connect.Execute("UPDATE STU_Lop SET ID_khoa = 0, ID_dt = 0, ID_chuyen_nganh = " & cn & " WHERE ID_lop = " & k("lop"))
                    ' Gives TC-K a subject-term in the period and a credit class. It also adds a
                    ' scope row bound to one faculty, which keeps TC-K out of the dialog's list.
                    Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, ID_mon, So_tin_chi) VALUES (" & k("ky") & ", " & mon & ", 2)")
                    Connect.Execute("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop) VALUES (" & montc & ", N'TC-K', 1, 0)")
                    Connect.Execute("INSERT INTO PLAN_PhamViDangKy_TC (ID_mon_tc, ID_he, Khoa_hoc, ID_khoa, ID_nganh, ID_chuyen_nganh) VALUES (" & montc & ", " & k("he") & ", 2099, 7, 0, 0)")
                    frm.cmdPhanBoLopTinChi_TheoLop.PerformClick()
                    ' The class's scope rows must equal exactly {B}, so any row for A, A1 or TC-K
                    ' fails the test.
                    Assert.Equal({k("B")}, Connect.SelectTable("SELECT ID_lop_tc FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop = " & k("lop")).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
                    ' Clears the scope rows the dialog wrote for the class before Run removes the
                    ' period.
                    Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop = " & k("lop"))
                End Sub)
        Finally
            ' This suffix selects every subject-term of TC-K, and the two deletes below share it.
            ' The deletes run children first: scope, credit classes, subject-term, subject, major.
            Dim ofMon = " IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE ID_mon = " & mon & ")"
            Connect.Execute("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc" & ofMon)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc" & ofMon)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn)
        End Try
    End Sub

    ' The class toolbar of the scope by class (ESSToolBar_Full, dialog lorlaVia_PhanPhamViDangKyLop): a level and then a
    ' faculty picked narrow its class list to that faculty's classes.
    <Fact>
    Public Sub ClassToolbar_PickingAFaculty_ListsOnlyItsClasses()
        ' Seeds one level, two faculties, one class per faculty and one student per class.
        Dim he = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'TB-Hệ')")
        Dim khoa = {NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'TB-Khoa 1')"), NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'TB-Khoa 2')")}
        ' The index i names the classes TB-Lớp0 and TB-Lớp1. ToArray runs the inserts once and
        ' allows lops(0) and lops(1); a lazy query would insert again on each use.
        Dim lops = khoa.Select(Function(kh, i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Ra_truong) VALUES (N'TB-Lớp" & i & "', " & he & ", " & kh & ", 2031, 0)")).ToArray()
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'TB-SV0', " & lops(0) & ", 0), (N'TB-SV1', " & lops(1) & ", 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The toolbar sits on a plain form that is shown, so its controls exist before the
            ' combo values are set.
            Using f As New Form(), tb As New ESSToolBar_Full()
                f.Controls.Add(tb)
                f.Show()
                ' The level is set before the faculty. Faculty khoa(1) must leave TB-Lớp1 alone in
                ' dvLop and become the toolbar's ID_khoa.
                tb.cmbID_he.ComboBox.SelectedValue = he
                tb.cmbID_khoa.ComboBox.SelectedValue = khoa(1)
                Assert.Equal({"TB-Lớp1"}, tb.dvLop.Cast(Of DataRowView)().Select(Function(r) CStr(r("Ten_lop"))))
                Assert.Equal(khoa(1), tb.ID_khoa)
            End Using
        Finally
            ' Deletes children before parents: students, classes, faculties, level.
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop IN (" & lops(0) & ", " & lops(1) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & lops(0) & ", " & lops(1) & ")")
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa IN (" & khoa(0) & ", " & khoa(1) & ")")
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & he)
        End Try
    End Sub

    ''' <summary>
    ''' Fixed ID_cb of the lecturer that Run305 inserts. The lecturer assertions and the timetable
    ''' test compare with it, and the cleanup deletes by it.
    ''' </summary>
    Private Const GV As String = "E0000000-0000-0000-0000-0000000000E1"

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' Opens menu 305 on a term of its own (the "Mở" dialog, then "Xem"): subject KG-M1 of a department of no faculty (as the
    ' administrator), its credit class KG-M1-01 with one session, open to class KG-Lớp (level 1, major KG-CN); lecturer GV of
    ' the department. Other dialogs go to act; job gets the screen, the keys and the dialogs seen.
    Private Shared Sub Run305(act As Action(Of Form), job As Action(Of lorlaVia_KeHoachGiangDay_LopTinCHi, Dictionary(Of String, Integer), ModalForms))
        ' y is used for the school year "y-(y+1)", the term's range, KG-Lớp's cohort and the
        ' tests' combos. The tests recompute it as Date.Today.Year + 3, so the two must agree.
        Dim y As Integer = Date.Today.Year + 3
        Dim k As New Dictionary(Of String, Integer)
        k("ky") = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & y & "-" & (y + 1) & "', 1, '" & y & "-09-03', '" & y & "-12-30')")
        k("bm") = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn KG', 0)")
        k("mon") = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'KG-M1', N'Môn kế hoạch', " & k("bm") & ")")
        ' The subject-term is in the new term with code KG-M1, and its credit class KG-M1-01
        ' allows 20 to 60 students.
        k("montc") = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi, Ly_thuyet, Thuc_hanh, Ky_hieu_lop_tc) VALUES (" & k("mon") & ", " & k("ky") & ", 3, 30, 15, N'KG-M1')")
        k("ltc") = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, So_sv_min, So_sv_max, Huy_lop) VALUES (" & k("montc") & ", N'KG-M1-01', 1, 20, 60, 0)")
        ' KG-M1-01's one session is on Thu 2 from period 1 for 3 periods, within the term's range.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & k("ltc") & ", 2, 1, 3, '" & y & "-09-03', '" & y & "-12-16')")
        k("cn") = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'KG-CN')")
        ' KG-Lớp is of level 1, faculty 0 and programme 0, in cohort y and major KG-CN.
        k("lop") = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_dt, Ra_truong) VALUES (N'KG-Lớp', 1, 0, " & y & ", " & k("cn") & ", 0, 0)")
        ' Opens KG-M1-01 to KG-Lớp from the start. The distribution tests below work from this
        ' row.
        Connect.Execute("INSERT INTO PLAN_PhamViDangKyLop_TC (ID_lop_tc, ID_lop) VALUES (" & k("ltc") & ", " & k("lop") & ")")
        ' An active lecturer of the department, keyed by GV.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'" & GV & "', N'KG-GV', N'KG Giảng viên', " & k("bm") & ", 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_KeHoachGiangDay_LopTinCHi(), answer As New ModalForms(
                Sub(f)
                    Dim mo = TryCast(f, lorlaVia_MoHocKyDangKy)
                    If mo Is Nothing Then
                        If act IsNot Nothing Then act(f)
                        Return
                    End If
                    ' Setting a value a combo already has raises no change. Going through term 2
                    ' first makes the final pick of term 1 a real change, made with year y already
                    ' in place, before the term key is chosen.
                    mo.cmbHoc_ky.SelectedValue = 2
                    mo.cmbNam_hoc.SelectedValue = y
                    mo.cmbHoc_ky.SelectedValue = 1
                    mo.cmbKy_dang_ky.SelectedValue = k("ky")
                    mo.cmdOpen.PerformClick()
                End Sub)
                ' The screen is shown before its buttons are pressed. cmdMo brings up the
                ' open-term dialog answered above, then btnView loads the term's classes.
                frm.Show()
                frm.cmdMo.PerformClick()
                frm.btnView.PerformClick()
                ' answer is passed on so a job can read the texts of the dialogs it saw.
                job(frm, k, answer)
            End Using
        Finally
            ' Deletes children before parents: scope, sessions, every credit class of the
            ' subject-term (including any a test added to it), subject-term, subject, lecturer,
            ' department, class, major, term.
            Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop = " & k("lop"))
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & k("ltc"))
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & k("montc"))
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & k("montc"))
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & k("mon"))
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & GV & "'")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & k("bm"))
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & k("lop"))
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & k("cn"))
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & k("ky"))
        End Try
    End Sub

    <Fact>
    Public Sub ClassesOfCohortAndMajor_AreListedInAMessage()
        ' With cohort y and major KG-CN chosen, cmdClass must name KG-Lớp in one of the messages
        ' it shows; answer.Seen holds their texts.
        Run305(Nothing, Sub(frm, k, answer)
                            frm.cmbKhoa_hoc.SelectedValue = Date.Today.Year + 3
                            frm.cmbID_chuyen_nganh.SelectedValue = k("cn")
                            frm.cmdClass.PerformClick()
                            Assert.Contains(answer.Seen, Function(s) s.Contains("KG-Lớp"))
                        End Sub)
    End Sub

    ' (dialog lorlaVia_PhamViDangKyLopHanhChinh_TheoLopTinChi) for the class picked in the tree, which has KG-M1-01, it hides the
    ' other class KG-M1-02 of that subject (as ticked by default) and offers KG-M2-01; the ticked one is opened to the class.
    <Fact>
    Public Sub DistributingTheCreditClasses_OpensTheTickedOneToThePickedClass()
        ' The second subject is made before Run305, so this Finally runs after Run305's cleanup.
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'KG-M2', N'Môn kế hoạch 2')")
        ' Declared outside the lambdas so the Finally can delete the class the job inserts.
        Dim ltc As Integer = 0
        Try
            Run305(Sub(f)
                       Dim d = TryCast(f, lorlaVia_PhamViDangKyLopHanhChinh_TheoLopTinChi)
                       If d Is Nothing Then Return
                       d.trvLop.FocusANode("KG-Lớp")
                       Dim v = CType(d.grvHocPhan.DataSource, DataView)
                       ' Only KG-M2-01 may be listed, because KG-M1-01 is already open to KG-Lớp.
                       Assert.Equal({"KG-M2-01"}, v.Cast(Of DataRowView)().Select(Function(r) CStr(r("Ten_lop_hp"))))
                       v(0)("Chon") = True
                       d.cmdAdd.PerformClick()
                   End Sub,
                   Sub(frm, k, answer)
                       ' KG-M1-02 shares KG-M1's subject-term, so Run305's cleanup deletes it
                       ' together with KG-M1-01.
                       Connect.Execute("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop) VALUES (" & k("montc") & ", N'KG-M1-02', 2, 0)")
                       ' Puts KG-M2 in the same term with its class KG-M2-01.
                       Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & mon & ", " & k("ky") & ", 2)")
                       ltc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, Huy_lop) VALUES (" & montc & ", N'KG-M2-01', 1, 0)")
                       frm.cmdPhanBo_LopTinChi.PerformClick()
                       ' Exactly one scope row must join KG-M2-01 to KG-Lớp.
                       Assert.Equal(1, Count("PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = " & ltc & " AND ID_lop = " & k("lop")))
                   End Sub)
        Finally
            ' Children first: scope, class, subject-term, subject.
            Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = " & ltc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
        End Try
    End Sub

    ' (dialog lorlaVia_PhanGiangVienGiangDay, from both buttons) the lecturer dragged from the list onto a class's first or
    ' second lecturer column (grid columns 29, 30) shows there and is saved as that lecturer of the class.
    <Fact>
    Public Sub AssigningLecturers_SavesTheDroppedLecturerOfTheClass()
        ' The act lambda captures the variable, not its value. The first button's dialog drops
        ' into column 29; the job sets 30 before the second button, so each dialog fills its own
        ' column.
        Dim col As Integer = 29
        Run305(Sub(f)
                   Dim d = TryCast(f, lorlaVia_PhanGiangVienGiangDay)
                   If d Is Nothing Then Return
                   Dim fl = d.fgLop
                   ' Rows from Rows.Fixed onward are the data rows. For example, with one fixed
                   ' row and four rows, Range(1, 3) yields 1, 2 and 3. Single fails if the
                   ' lecturer is listed zero times or twice.
                   Dim gv = d.fgGiaoVien, r = Enumerable.Range(gv.Rows.Fixed, gv.Rows.Count - gv.Rows.Fixed).Single(Function(i) CStr(gv(i, "Ho_ten")) = "KG Giảng viên")
                   ' The drag from the lecturer list (its mouse move starts a system drag that Xvfb cannot end) keeps the lecturer thus.
                   Dim setField = Sub(name As String, value As Object) GetType(lorlaVia_PhanGiangVienGiangDay).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(d, value)
                   setField("ID_cb", gv(r, "ID_cb"))
                   setField("Ho_ten", gv(r, "Ho_ten"))
                   setField("Drop", True)
                   ' Finds KG-M1-01's row the same way among the class grid's data rows.
                   Dim lr = Enumerable.Range(fl.Rows.Fixed, fl.Rows.Count - fl.Rows.Fixed).Single(Function(i) CStr(fl(i, "Ten_lop_tc")) = "KG-M1-01")
                   ' GetCellRect gives the cell in the grid's client coordinates, and two pixels
                   ' in from its corner keeps the point inside the cell. PointToScreen converts
                   ' the point because DragEventArgs carries screen coordinates.
                   Dim cell = fl.GetCellRect(lr, col, True)
                   Dim pt = fl.PointToScreen(New Drawing.Point(cell.X + 2, cell.Y + 2))
                   ' OnDragDrop is protected on Control, so reflection calls it on the grid. That
                   ' raises the grid's DragDrop event with Copy as both the allowed and the
                   ' current effect.
                   GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fl, {New DragEventArgs(New DataObject("x"), 0, pt.X, pt.Y, DragDropEffects.Copy, DragDropEffects.Copy)})
                   ' The lecturer's name must show in the target cell straight after the drop.
                   Assert.Equal("KG Giảng viên", fl(lr, col))
               End Sub,
               Sub(frm, k, answer)
                   ' The first button drops into column 29 and the second into 30. The class row
                   ' must then hold GV in both ID_cb and ID_cb2.
                   frm.cmdGanGiangVien.PerformClick()
                   col = 30
                   frm.cmdGanGiangVienChinh.PerformClick()
                   Assert.Equal({GV, GV}, Connect.SelectTable("SELECT ID_cb, ID_cb2 FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("ltc")).Rows(0).ItemArray.Select(Function(x) CStr(x)))
               End Sub)
    End Sub

    ' (dialog lorlaVia_PhamViDangKyChuyenNganh_TheoLopTinChi) the ticked credit class is opened to the programme of the class
    ' picked in the tree, and moves to the lower list under that programme's intake and major.
    <Fact>
    Public Sub DistributingByMajor_AddsThePickedProgrammeToTheTickedClass()
        ' The programme is made before Run305 and deleted after it.
        Dim dt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (Ghi_chu) VALUES (N'CTĐT KG')")
        Try
            Run305(Sub(f)
                       Dim d = TryCast(f, lorlaVia_PhamViDangKyChuyenNganh_TheoLopTinChi)
                       If d Is Nothing Then Return
                       ' The dialog lists on the second pick of the tree (on Windows the tree picks its first node when it shows).
                       d.TreeViewChuyenNganh1.trvLop.SelectedNode = d.TreeViewChuyenNganh1.trvLop.Nodes(0)
                       ' Focusing KG-Lớp is the second pick of the tree, after the first node
                       ' chosen above.
                       d.TreeViewChuyenNganh1.FocusANode("KG-Lớp")
                       ' Ticks KG-M1 by its code; Single fails if the code is listed zero times or
                       ' twice.
                       CType(d.grvHocPhan.DataSource, DataView).Cast(Of DataRowView)().Single(Function(r) CStr(r("Ky_hieu")) = "KG-M1")("Chon") = True
                       d.cmdAdd.PerformClick()
                       Dim chosen = CType(d.grvHocPhanChon.DataSource, DataView).Cast(Of DataRowView)().Single(Function(r) CStr(r("Ky_hieu")) = "KG-M1")
                       ' The chosen row must read the cohort, a dash and the major code set in the
                       ' job: cohort y and code KGCN give "y-KGCN".
                       Assert.Equal((Date.Today.Year + 3) & "-KGCN", chosen("Chuyen_nganh_dk"))
                   End Sub,
                   Sub(frm, k, answer)
                       ' Before the dialog opens, the programme gets major KG-CN and cohort y. The
                       ' major gets the code KGCN, and the class joins the programme.
                       Connect.Execute("UPDATE PLAN_ChuongTrinhDaoTao SET ID_chuyen_nganh = " & k("cn") & ", Khoa_hoc = " & (Date.Today.Year + 3) & " WHERE ID_dt = " & dt)
                       Connect.Execute("UPDATE dmChuyenNganh SET Ma_chuyen_nganh = N'KGCN' WHERE ID_chuyen_nganh = " & k("cn"))
                       Connect.Execute("UPDATE STU_Lop SET ID_dt = " & dt & " WHERE ID_lop = " & k("lop"))
                       frm.cmdTheo_CN.PerformClick()
                       ' ID_dts must read "0," followed by the programme's key; programme 57, for
                       ' example, gives "0,57".
                       Assert.Equal("0," & dt, Connect.ExecuteScalar("SELECT ID_dts FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("ltc")))
                   End Sub)
        Finally
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & dt)
        End Try
    End Sub

    ' (dialog lorlaVia_PhamViDangKyChuyenNganh_TheoLopTinChi) with "only the subjects of the term" unticked, the upper list
    ' shows the credit class that the programme has in no term (the class, with a student, is in its first term), whether
    ' "hide the classes given out" is ticked or not.
    <Fact>
    Public Sub DistributingByMajor_WithoutTheTermOnlyTick_ListsTheClassesOfEveryTerm()
        Dim dt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (Ghi_chu) VALUES (N'CTĐT KG')")
        ' Collects one "flag: codes" entry per pass; the job reads it after the dialog has closed.
        Dim listed As New List(Of String)
        Try
            Run305(Sub(f)
                       Dim d = TryCast(f, lorlaVia_PhamViDangKyChuyenNganh_TheoLopTinChi)
                       If d Is Nothing Then Return
                       ' Unticks "only the subjects of the term" once, before both passes.
                       d.optHocPhanDungKy.Checked = False
                       ' Runs both values of the hide tick. Each pass picks the first node and
                       ' then the class again, so the list loads under the tick just set.
                       For Each hide In {False, True}
                           d.optAn_LopDaPhan.Checked = hide
                           d.TreeViewChuyenNganh1.trvLop.SelectedNode = d.TreeViewChuyenNganh1.trvLop.Nodes(0)
                           d.TreeViewChuyenNganh1.FocusANode("KG-Lớp")
                           Dim v = CType(d.grvHocPhan.DataSource, DataView)
                           ' A DataView of Nothing is recorded as empty (for example "True: "), so
                           ' a missing list fails the assertion instead of throwing.
                           listed.Add(hide & ": " & If(v Is Nothing, "", String.Join(",", v.Cast(Of DataRowView)().Select(Function(r) CStr(r("Ky_hieu"))))))
                       Next
                   End Sub,
                   Sub(frm, k, answer)
                       Dim y = Date.Today.Year + 3
                       Connect.Execute("UPDATE PLAN_ChuongTrinhDaoTao SET ID_chuyen_nganh = " & k("cn") & ", Khoa_hoc = " & y & " WHERE ID_dt = " & dt)
                       ' Gives the class the programme and the school years "y-(y+4)", then adds
                       ' one student to it.
                       Connect.Execute("UPDATE STU_Lop SET ID_dt = " & dt & ", Nien_khoa = N'" & y & "-" & (y + 4) & "' WHERE ID_lop = " & k("lop"))
                       Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'KG-SV1', " & k("lop") & ", 0)")
                       frm.cmdTheo_CN.PerformClick()
                       ' Both passes must list KG-M1 and nothing else.
                       Assert.Equal({"False: KG-M1", "True: KG-M1"}, listed)
                   End Sub)
        Finally
            ' Deletes the student, then the programme.
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv = N'KG-SV1'")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & dt)
        End Try
    End Sub

    ' The plan's three timetable views (by room, by lecturer, by credit class) open in the main window on the term's session.
    <Fact>
    Public Sub TimetableViews_ShowTheTermsSession()
        ' The room is made before Run305 and deleted after it.
        Dim room = NewId("INSERT INTO dmPhongHoc (So_phong) VALUES (N'KG-P1')")
        Try
            Run305(Nothing, Sub(frm, k, answer)
                                ' Puts the term's session in KG-P1 with lecturer GV, then btnView
                                ' reloads the screen after the update.
                                Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & room & ", ID_cb = N'" & GV & "' WHERE ID_lop_tc = " & k("ltc"))
                                frm.btnView.PerformClick()
                                ' My.Forms of the PLANMAN assembly is Friend, so it is read
                                ' through reflection. Its lorlaVia_Main property gives the main
                                ' window, in which the views open as MDI children.
                                Dim forms = GetType(lorlaVia_Main).Assembly.GetType("PLANMAN.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                                Dim main = CType(forms.GetType().GetProperty("lorlaVia_Main").GetValue(forms), Form)
                                main.Show()
                                ' Joins every cell of a grid, fixed rows and columns included,
                                ' with "|", using blank for Nothing. A row "KG Giảng viên", "x"
                                ' gives "KG Giảng viên|x", so "KG Giảng viên|" asserts a cell
                                ' ending with the name.
                                Dim cells = Function(fg As C1.Win.C1FlexGrid.C1FlexGrid) String.Join("|", From r In Enumerable.Range(0, fg.Rows.Count), c In Enumerable.Range(0, fg.Cols.Count) Select CStr(If(fg(r, c), "").ToString))
                                frm.cmdThongKe_PH.PerformClick()
                                ' Single expects exactly one view of this type, and the Using
                                ' closes it before the next button is pressed.
                                Using v = main.MdiChildren.OfType(Of lorlaVia_XemThoiKhoaBieuPhongHoc)().Single()
                                    ' The room view must show the class, the room and the lecturer
                                    ' in one cell, joined by " - ".
                                    Assert.Contains("KG-M1-01 - KG-P1 - KG Giảng viên", cells(v.fgPhong))
                                End Using
                                frm.cmdThongKe_GV.PerformClick()
                                Using v = main.MdiChildren.OfType(Of lorlaVia_XemThoiKhoaBieuGiaoVien)().Single()
                                    Assert.Contains("KG Giảng viên|", cells(v.fgGiaoVien))
                                End Using
                                frm.cmdThongKe_LTC.PerformClick()
                                Using v = main.MdiChildren.OfType(Of lorlaVia_XemThoiKhoaBieuLopTinChi)().Single()
                                    ' The credit-class view must show the class with its room.
                                    Assert.Contains("KG-M1-01 - KG-P1", cells(v.fgLopTinChi))
                                End Using
                                main.Dispose()
                            End Sub)
        Finally
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & room)
        End Try
    End Sub

    ' With a cohort chosen, choosing a faculty lists only that faculty's classes of the cohort: KG-M3-01 (subject of a
    ' department of faculty Khoa KG), not KG-M1-01.
    <Fact>
    Public Sub FacultyChosenWithACohort_ListsOnlyThatFacultysClasses()
        ' A faculty, a department of it and a subject of that department, all made before Run305.
        Dim khoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa KG')")
        Dim bm = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn KG3', " & khoa & ")")
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'KG-M3', N'Môn kế hoạch 3', " & bm & ")")
        Dim ltc As Integer = 0
        Try
            Run305(Nothing, Sub(frm, k, answer)
                                ' KG-M3 gets a subject-term, its class KG-M3-01 and a session on
                                ' Thu 3. The class is opened to KG-Lớp too, so both classes share
                                ' the cohort.
                                Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi, Ly_thuyet, Ky_hieu_lop_tc) VALUES (" & mon & ", " & k("ky") & ", 2, 30, N'KG-M3')")
                                ltc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, So_sv_min, So_sv_max, Huy_lop) VALUES (" & montc & ", N'KG-M3-01', 1, 20, 60, 0)")
                                Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & ltc & ", 3, 1, 3, '" & (Date.Today.Year + 3) & "-09-03', '" & (Date.Today.Year + 3) & "-12-16')")
                                Connect.Execute("INSERT INTO PLAN_PhamViDangKyLop_TC (ID_lop_tc, ID_lop) VALUES (" & ltc & ", " & k("lop") & ")")
                                ' Sets cohort y, then btnView reloads the screen with the new
                                ' class.
                                frm.cmbKhoa_hoc.SelectedValue = Date.Today.Year + 3
                                frm.btnView.PerformClick()
                                ' Clearing the faculty combo first makes setting khoa a change,
                                ' even if that faculty was already picked.
                                frm.cmbID_khoa.SelectedIndex = -1
                                frm.cmbID_khoa.SelectedValue = khoa
                                ' Distinct collapses repeated rows of one class; only KG-M3-01 may
                                ' remain.
                                Assert.Equal({"KG-M3-01"}, CType(frm.fg.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("Ten_lop_tc"))).Distinct())
                                ' A search then replaces the faculty filter on the cohort's classes, not on the faculty's.
                                frm.txtSearch.Text = "KG-M1"
                                ' KG-M1-01's department is in faculty 0, so finding it proves that
                                ' the search ignores the faculty pick.
                                frm.btnSearch.PerformClick()
                                Assert.Equal({"KG-M1-01"}, CType(frm.fg.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("Ten_lop_tc"))).Distinct())
                            End Sub)
        Finally
            ' Children first: scope, session, class, subject-term, subject, department, faculty.
            Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = " & ltc)
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & ltc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ltc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & bm)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & khoa)
        End Try
    End Sub

    ' Typing in the search box narrows the list to the subjects whose name or code starts with the text.
    <Fact>
    Public Sub TypingInTheSearchBox_NarrowsTheList()
        Run305(Nothing, Sub(frm, k, answer)
                            ' Setting Text alone, without the search button, narrows fg's
                            ' DataView: KG-M1 leaves one row and KG-X none.
                            frm.txtSearch.Text = "KG-M1"
                            Assert.Equal(1, CType(frm.fg.DataSource, DataView).Count)
                            frm.txtSearch.Text = "KG-X"
                            Assert.Equal(0, CType(frm.fg.DataSource, DataView).Count)
                        End Sub)
    End Sub

    ' 302 "Thêm cặp tiết": an emptied count is refused with a message and the dialog stays open.
    <Fact>
    Public Sub AddingSessions_AnEmptyCountIsRefusedWithAMessage()
        ' Dialogs("OK") answers the message box of the refusal. The count dialog is opened
        ' directly, without menu 302.
        Using answer As New Dialogs("OK"), n As New lorlaVia_LopHocPhan_SoCapTiet()
            n.Show()
            n.txtSo_cap_tiet.Text = ""
            n.Button1.PerformClick()
            ' Tag being Nothing while the dialog is still visible means it neither returned a
            ' count nor closed.
            Assert.Null(n.Tag)
            Assert.True(n.Visible)
            Assert.NotEmpty(answer.Seen)
        End Using
    End Sub

    ' (dialog lorlaVia_PhamViDangKyLopHanhChinh_TheoLopTinChi) with the major of two classes picked in the tree, the ticked credit
    ' class is opened to both classes; its rows ticked, it is removed from both again.
    <Fact>
    Public Sub DistributingTheCreditClasses_ToTheClassesOfAMajor_RemovesThemFromEachClass()
        ' Declared outside the lambdas so the Finally can remove the second class.
        Dim lop2 As Integer = 0
        Try
            Run305(Sub(f)
                       Dim d = TryCast(f, lorlaVia_PhamViDangKyLopHanhChinh_TheoLopTinChi)
                       If d Is Nothing Then Return
                       ' Flattens the tree two levels below its top nodes, which is where the
                       ' major node sits.
                       Dim majors = d.trvLop.trvLop.Nodes.Cast(Of TreeNode)().SelectMany(Function(h) h.Nodes.Cast(Of TreeNode)()).SelectMany(Function(kh) kh.Nodes.Cast(Of TreeNode)())
                       ' Selecting the major node covers every class under it: KG-Lớp and KG-Lớp2.
                       d.trvLop.trvLop.SelectedNode = majors.Single(Function(n) n.Text = "C.Ngành: KG-CN")
                       CType(d.grvHocPhan.DataSource, DataView).Cast(Of DataRowView)().Single(Function(r) CStr(r("Ten_lop_hp")) = "KG-M1-01")("Chon") = True
                       d.cmdAdd.PerformClick()
                       ' One chosen row per class of the major.
                       Assert.Equal(2, d.grvHocPhanChon.RowCount)
                       ' optAll2 ticks every chosen row, so remove takes both.
                       d.optAll2.Checked = True
                       d.cmdRemove.PerformClick()
                   End Sub,
                   Sub(frm, k, answer)
                       ' The second class shares level, cohort and major with KG-Lớp. It is made
                       ' before the button, so the dialog's tree includes it.
                       lop2 = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_dt, Ra_truong) VALUES (N'KG-Lớp2', 1, 0, " & (Date.Today.Year + 3) & ", " & k("cn") & ", 0, 0)")
                       frm.cmdPhanBo_LopTinChi.PerformClick()
                       ' No scope row may remain for KG-M1-01, including the one Run305 seeded for
                       ' KG-Lớp.
                       Assert.Equal(0, Count("PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = " & k("ltc")))
                   End Sub)
        Finally
            ' Run305's cleanup clears only KG-Lớp's scope rows, so lop2's are deleted here before
            ' the class itself.
            Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop = " & lop2)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & lop2)
        End Try
    End Sub
End Class
