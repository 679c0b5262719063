' Each test inserts its own rows through Connect, opens a planning form on them, reads the rows
' its grid shows, and deletes the rows again in a Finally block, even when an assertion fails.
' NewId gives each test the keys of the rows it just inserted, so later inserts and the cleanup
' can refer to them. Both tests sign in as admin before opening a form, and they share the
' "Program" collection, so xUnit does not run them in parallel with the other tests in that
' collection.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' lorlaVia_ThongKeSoLuongMonDaMoLop: choosing a class in the class tree lists its programme's subjects, each marked
' when a credit class that takes this class is open for it.
<Collection("Program")>
Public Class CurriculumTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' frmChonMonTrongChuongTrinhDaoTao offers the programme's subjects of the other terms: year 2094-2095's first term is
    ' the third of a programme begun in 2093, so its third-term subject is left out.
    <Fact>
    Public Sub ChonMonTrongChuongTrinhDaoTao_LeavesOutTheSubjectsOfTheChosenTerm()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ chọn môn CT')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Nien_khoa_ctdt) VALUES (" & idHe & ", 0, 93, 0, N'2093-2097')")
        ' The ids keep the order of the codes: mons(0) is CM-K3, which goes into term 3, and
        ' mons(1) is CM-K4, which goes into term 4.
        Dim mons = {"CM-K3", "CM-K4"}.Select(Function(k) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & k & "', N'Môn " & k & "')")).ToArray()
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu) VALUES (" & idDt & ", " & mons(0) & ", 3), (" & idDt & ", " & mons(1) & ", 4)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim listed As String() = Nothing
            ' listed is filled only inside the callback, while the dialog is showing. If the
            ' callback never runs, listed stays Nothing and the final assertion fails.
            Using answer = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                     Dim t = CType(CType(d, frmChonMonTrongChuongTrinhDaoTao).grcMonHoc.DataSource, DataTable)
                                                                     listed = t.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Ky_hieu"))).ToArray()
                                                                 End Sub),
                  frm As New frmChonMonTrongChuongTrinhDaoTao()
                frm.ShowDialog(idHe, 0, 0, 0, 1, "2094-2095", 0)
            End Using
            Assert.Equal({"CM-K4"}, listed)
        Finally
            ' Detail rows are deleted before their programme, and the programme before the
            ' subjects and system it refers to.
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ''' <summary>
    ''' Class CT-K1 has a two-subject programme. Only CT-M1 gets a credit subject and a credit class
    ''' that names the class, so CT-M2 is the unmarked case.
    ''' </summary>
    <Fact>
    Public Sub ChoosingAClass_ListsItsSubjects_MarkingThoseWithAnOpenCreditClass()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ CT')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN CT')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (" & idHe & ")")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, ID_khoa, ID_dt, Nien_khoa, Ra_truong) VALUES (N'CT-K1', " & idHe & ", 1, " & idCn & ", 0, " & idDt & ", N'2024-2028', 0)")
        Dim mon1 = NewId("INSERT INTO MARK_MonHoc (Ky_hieu, Ten_mon) VALUES (N'CT-M1', N'Môn mở lớp')")
        Dim mon2 = NewId("INSERT INTO MARK_MonHoc (Ky_hieu, Ten_mon) VALUES (N'CT-M2', N'Môn chưa mở')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu) VALUES (" & idDt & ", " & mon1 & ", 1), (" & idDt & ", " & mon2 & ", 2)")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon) VALUES (" & mon1 & ")")
        ' ID_lops holds the class id as text, and the credit class reaches mon1 only through the
        ' credit subject monTc.
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, ID_lops, Huy_lop, Ten_lop_hp) VALUES (" & monTc & ", N'" & idLop & "', 0, N'CT-M1-01')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeSoLuongMonDaMoLop(), answer As New Dialogs()
                frm.Show()
                Dim node = FindNode(frm.trvLop.trvLop.Nodes, "CT-K1")
                frm.trvLop.trvLop.SelectedNode = node
                ' Selecting the node must not show any message that the Dialogs watcher records.
                Assert.Empty(answer.Seen)
                Dim view = frm.grvDanhSach
                ' Rows are keyed by subject code, and ToDictionary throws on a repeated code, so a
                ' subject listed twice fails the test before the count is checked.
                Dim subjects = Enumerable.Range(0, view.RowCount).ToDictionary(Function(h) CStr(view.GetRowCellValue(h, "Ky_hieu")), Function(h) CBool(view.GetRowCellValue(h, "isDaMoLop")))
                Assert.Equal(2, subjects.Count)
                Assert.True(subjects("CT-M1"))
                Assert.False(subjects("CT-M2"))
                ' The caption's count matches the two programme rows inserted for this class.
                Assert.Equal("Lớp CT-K1 có 2 môn học trong chương trình", view.ViewCaption)
            End Using
        Finally
            ' Rows are removed from the most dependent to the least: credit class, credit subject,
            ' programme details, subjects, class, programme, major, system.
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM MARK_MonHoc WHERE ID_mon IN (" & mon1 & ", " & mon2 & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first search returns the first node in pre-order whose text matches, or Nothing when
    ''' no node in any level matches.
    ''' </summary>
    Private Shared Function FindNode(nodes As TreeNodeCollection, text As String) As TreeNode
        For Each n As TreeNode In nodes
            If n.Text = text Then Return n
            Dim found = FindNode(n.Nodes, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function
End Class
