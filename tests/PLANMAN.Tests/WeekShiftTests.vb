' Drives the year-plan week-shift form against a live database. Each test inserts a small chain of
' rows (plan type, plan symbol, class, subject, registration round, credit module, class week
' plan, credit class, one session in week 1), sets the form's round, clicks its buttons and checks
' the result. Every row the test added is deleted in a Finally block. The first test checks the
' saved session, and the second checks the loaded grid without saving.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The year plan's week shift (lorlaVia_DichChuyenTuanTheoKeHoachNam) saving a shifted session.
<Collection("Program")>
Public Class WeekShiftTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' A practice session (Loai_tiet 1) in week 1 of a class taught in week 2 moves to week 2 and stays a practice session.
    <Fact>
    Public Sub DichChuyenTuanTheoKeHoachNam_KeepsTheShiftedSessionsLessonType()
        Const namHoc As String = "2052-2053"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        ' Plan type 1 is inserted only when it is absent, using IDENTITY_INSERT so its key is
        ' exactly the 1 that the symbol row refers to. hasType records whether it already existed,
        ' so cleanup deletes it only if this test added it.
        Dim hasType = CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM dmLoaiKeHoach WHERE ID_loai_ke_hoach = 1")) > 0
        If Not hasType Then Connect.Execute("SET IDENTITY_INSERT dmLoaiKeHoach ON INSERT INTO dmLoaiKeHoach (ID_loai_ke_hoach) VALUES (1) SET IDENTITY_INSERT dmLoaiKeHoach OFF")
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu, ID_loai_ke_hoach) VALUES (N'Ψ', N'Học thực hành', 1)")
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'WS-LOP', 52, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'WS-M1', N'Môn thực hành')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '2090-09-01', '2090-12-31')")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, Ky_hieu_lop_tc, ID_mon, So_tin_chi, He_so) VALUES (" & ky & ", N'WSM1', " & idMon & ", 2, 1)")
        ' Links the class to plan(2) under the new symbol, and the test expects the session to
        ' land in week 2 because of this entry.
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & lop & ", " & plan(2) & ", " & idKyHieu & ")")
        ' ID_lops holds class IDs as text: a single ID here, and a comma list in the second test.
        Dim tc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, Huy_lop) VALUES (" & monTc & ", N'WSM1_1', N'" & lop & "', 0)")
        ' The session starts and ends in week 1 (Tu_tuan = Den_tuan = 1), is marked scheduled
        ' (Da_xep_lich 1) and has lesson type 1.
        Dim sk = NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, ID_cb, Thu, Tiet, So_tiet, Loai_tiet, Da_xep_lich, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay) VALUES (" & tc & ", 0, 2, 1, 3, 1, 1, 1, 1, '2090-09-04', '2090-09-10')")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The form takes plan(0) and the class IDs as a string. The Dialogs object shares the
            ' Using block, so both are disposed after the clicks.
            Using frm As New lorlaVia_DichChuyenTuanTheoKeHoachNam(plan(0), CStr(lop)), answer As New Dialogs("OK")
                frm.Show()
                ' The test chooses the round, loads, then saves, in that order.
                frm.luDot.EditValue = ky
                frm.btnTai.PerformClick()
                frm.btnLuu.PerformClick()
            End Using
            Dim r = Connect.SelectTable("SELECT Tu_tuan, Loai_tiet FROM PLAN_SukiensTinChi_TC WHERE ID = " & sk).Rows(0)
            ' Joining both columns with a space checks them in one assertion: "2 1" means Tu_tuan
            ' moved from 1 to 2 and Loai_tiet stayed 1.
            Assert.Equal("2 1", r(0) & " " & r(1))
        Finally
            ' Cleanup runs even when an assertion fails. It removes rows in reverse order of
            ' creation, so each row goes before the rows it references.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID = " & sk)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop = " & lop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & lop)
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & idKyHieu)
            If Not hasType Then Connect.Execute("DELETE FROM dmLoaiKeHoach WHERE ID_loai_ke_hoach = 1")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' A credit class shared by two classes, both taught in week 2: each class keeps its own row in the list.
    <Fact>
    Public Sub DichChuyenTuanTheoKeHoachNam_ListsASharedCreditClassUnderEachOfItsClasses()
        Const namHoc As String = "2052-2053"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim hasType = CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM dmLoaiKeHoach WHERE ID_loai_ke_hoach = 1")) > 0
        If Not hasType Then Connect.Execute("SET IDENTITY_INSERT dmLoaiKeHoach ON INSERT INTO dmLoaiKeHoach (ID_loai_ke_hoach) VALUES (1) SET IDENTITY_INSERT dmLoaiKeHoach OFF")
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu, ID_loai_ke_hoach) VALUES (N'Ψ', N'Học lý thuyết', 1)")
        Dim lopA = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'WS-A', 52, 0)")
        Dim lopB = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'WS-B', 52, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'WS-M2', N'Môn chung')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '2090-09-01', '2090-12-31')")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, Ky_hieu_lop_tc, ID_mon, So_tin_chi, He_so) VALUES (" & ky & ", N'WSM2', " & idMon & ", 2, 1)")
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & lopA & ", " & plan(2) & ", " & idKyHieu & ")")
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & lopB & ", " & plan(2) & ", " & idKyHieu & ")")
        Dim tc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, Huy_lop) VALUES (" & monTc & ", N'WSM2_1', N'" & lopA & "," & lopB & "', 0)")
        ' The lesson type is 0 here, unlike the first test, and the session is again in week 1
        ' only.
        Dim sk = NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, ID_cb, Thu, Tiet, So_tiet, Loai_tiet, Da_xep_lich, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay) VALUES (" & tc & ", 0, 2, 1, 3, 0, 1, 1, 1, '2090-09-04', '2090-09-10')")
        Try
            Assert.True(Program.SignIn("admin"))
            ' Both class IDs go in as one comma-separated string, matching the credit class's
            ' ID_lops text.
            Using frm As New lorlaVia_DichChuyenTuanTheoKeHoachNam(plan(0), lopA & "," & lopB), answer As New Dialogs("OK")
                frm.Show()
                frm.luDot.EditValue = ky
                frm.btnTai.PerformClick()
                Dim rows = CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)()
                ' Sorting the names makes the check independent of grid order. Assert.Equal still
                ' demands exactly one row per class, so the one shared credit class must yield two
                ' rows.
                Assert.Equal({"WS-A", "WS-B"}, rows.Select(Function(r) r("Ten_lop").ToString()).OrderBy(Function(s) s))
                ' Every listed row must propose week 2 as its new start week.
                Assert.All(rows, Sub(r) Assert.Equal("2", r("Tu_tuan_new").ToString()))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID = " & sk)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            ' Both classes' plan entries are removed, since this test made two.
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop IN (" & lopA & ", " & lopB & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & lopA & ", " & lopB & ")")
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & idKyHieu)
            If Not hasType Then Connect.Execute("DELETE FROM dmLoaiKeHoach WHERE ID_loai_ke_hoach = 1")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
End Class
