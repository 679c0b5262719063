Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The untested buttons of three credit-class screens: the credit-class plan of a period (menu 302, on the period that
' TimetableClashTests makes: subject TC-M, lecture classes A and B, practice group A1 of A), the timetable plan of credit
' classes (menu 305) and the exam plan's credit classes by round (menu 405).
<Collection("Program")>
Public Class CreditClassScreenTests
    Private Shared Function Clash(name As String, ParamArray args As Object()) As Object
        Return GetType(TimetableClashTests).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    Private Shared Function Count(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM " & sql))
    End Function

    ' Opens menu 302 on the period, focuses lecture class A, answers the dialogs with act, runs job.
    Private Shared Sub Run(act As Action(Of Form), job As Action(Of lorlaVia_LopHocPhanTinChi_DanhSach, Dictionary(Of String, Integer)))
        Dim k = CType(Clash("MakePeriod"), Dictionary(Of String, Integer))
        Try
            Using frm = CType(Clash("OpenPeriod"), lorlaVia_LopHocPhanTinChi_DanhSach), answer As New ModalForms(act)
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
        Run(Sub(f)
                Dim th = TryCast(f, lorlaVia_LopHocPhanTinChi_ThemLopTH)
                If th Is Nothing Then Return
                th.txtSo_nhom.Text = "2"
                th.cmdAdd.PerformClick()
            End Sub,
            Sub(frm, k)
                frm.Add_Lop_TH.PerformClick()
                Assert.Equal({"1", "2", "3"}, Connect.SelectTable("SELECT STT_lop FROM PLAN_LopTinChi_TC WHERE ID_lop_lt = " & k("A") & " ORDER BY STT_lop").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
                Assert.Equal(3, Count("PLAN_SukiensTinChi_TC s JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc WHERE l.ID_lop_lt = " & k("A")))
            End Sub)
    End Sub

    <Fact>
    Public Sub AddingSessionsToATickedPracticeGroup_AddsTheMissingOnes()
        Run(Sub(f)
                Dim n = TryCast(f, lorlaVia_LopHocPhan_SoCapTiet)
                If n Is Nothing Then Return
                n.txtSo_cap_tiet.Text = "3"
                n.Button1.PerformClick()
            End Sub,
            Sub(frm, k)
                frm.grvLopTinChiTH_List.SetRowCellValue(0, "Chon", 1)
                frm.Add_CapTiet_TH.PerformClick()
                Assert.Equal(3, Count("PLAN_SukiensTinChi_TC WHERE Thu = 3 AND ID_phong = " & k("phong") & " AND ID_lop_tc = " & k("A1")))
            End Sub)
    End Sub

    ' The scope by class (dialog lorlaVia_PhamViDangKyLop): the class picked in the tree is opened to the ticked credit class.
    <Fact>
    Public Sub DistributingByClass_OpensTheTickedCreditClassToThePickedClass()
        Dim cn = CInt(Connect.ExecuteScalar("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'TC-CN') SELECT @@IDENTITY"))
        Try
            Run(Sub(f)
                    Dim d = TryCast(f, lorlaVia_PhamViDangKyLop)
                    If d Is Nothing Then Return
                    d.trvLop.FocusANode("TC-Lớp")
                    Dim v = CType(d.grvHocPhan.DataSource, DataView)
                    v.Cast(Of DataRowView)().Single(Function(r) CStr(r("Ten_lop_hp")) = "TC-B")("Chon") = True
                    d.cmdAdd.PerformClick()
                    Assert.Equal(1, d.grvHocPhanChon.RowCount)
                End Sub,
                Sub(frm, k)
                    Connect.Execute("UPDATE STU_Lop SET ID_khoa = 0, ID_dt = 0, ID_chuyen_nganh = " & cn & " WHERE ID_lop = " & k("lop"))
                    frm.cmdPhanBoLopTinChi_TheoLop.PerformClick()
                    Assert.Equal({k("B")}, Connect.SelectTable("SELECT ID_lop_tc FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop = " & k("lop")).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
                    Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop = " & k("lop"))
                End Sub)
        Finally
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & cn)
        End Try
    End Sub
End Class
