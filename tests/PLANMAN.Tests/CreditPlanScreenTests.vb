Imports System.Reflection
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The other buttons of the credit-class plan of a period (lorlaVia_LopHocPhanTinChi_DanhSach), on the period that
' TimetableClashTests makes: subject TC-M, lecture classes A (session unplaced) and B (Thứ 3 in TC-P1), group A1.
<Collection("Program")>
Public Class CreditPlanScreenTests
    Private Shared Function Clash(name As String, ParamArray args As Object()) As Object
        Return GetType(TimetableClashTests).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    Private Shared Function Count(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM " & sql))
    End Function

    Private Shared Sub Run(job As Action(Of lorlaVia_LopHocPhanTinChi_DanhSach, Dictionary(Of String, Integer)), Optional button As String = "Yes")
        Dim k = CType(Clash("MakePeriod"), Dictionary(Of String, Integer))
        Try
            Using frm = CType(Clash("OpenPeriod"), lorlaVia_LopHocPhanTinChi_DanhSach), answer As New Dialogs(button)
                job(frm, k)
            End Using
        Finally
            Clash("Remove", k)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingThePracticeGroup_RemovesTheGroupNotItsLectureClass()
        Run(Sub(frm, k)
                frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                frm.grvLopTinChiLT_List.SelectRow(0)
                frm.cmdXoa_ESSLTH.PerformClick()
                Assert.Equal(0, Count("PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("A1")))
                Assert.Equal(1, Count("PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("A")))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletingTheFocusedSession_RemovesItFromTheDatabaseAndTheGrid()
        Run(Sub(frm, k)
                frm.grvLopTinChiLT_List.FocusedRowHandle = 1
                frm.Del_CapTiet_LT.PerformClick()
                Assert.Equal(0, Count("PLAN_SukiensTinChi_TC WHERE ID = " & k("skB")))
                Assert.Equal(1, Count("PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("B")))
            End Sub, "OK")
    End Sub

    <Fact>
    Public Sub DeletingTheSubjectFromTheBar_RemovesItWithItsClassesAndScope()
        Run(Sub(frm, k)
                frm.cmdXoa_ESSHPTC.PerformClick()
                Assert.Equal(0, frm.grvHocPhanTC.RowCount)
                Assert.Equal(0, Count("PLAN_LopTinChi_TC WHERE ID_mon_tc = " & k("montc")) + Count("PLAN_MonTinChi_TC WHERE ID_mon_tc = " & k("montc")))
            End Sub)
    End Sub

    <Fact>
    Public Sub SavingFreePlaces_SetsMaxLessRegistrations()
        Run(Sub(frm, k)
                Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Cho_trong = 0 WHERE ID_mon_tc = " & k("montc"))
                frm.Save_ChoTrong_KeHoachKy.PerformClick()
                Assert.Equal(3, Count("PLAN_LopTinChi_TC WHERE Cho_trong = 40 AND ID_mon_tc = " & k("montc")))
            End Sub)
    End Sub

    <Fact>
    Public Sub TidyingTheTimetable_RemovesADuplicatedSession()
        Run(Sub(frm, k)
                Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc, ID_phong, Tu_ngay, Den_ngay) SELECT ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc, ID_phong, Tu_ngay, Den_ngay FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skB"))
                frm.ChuẩnHóaTKBToolStripMenuItem.PerformClick()
                Assert.Equal(1, Count("PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & k("B")))
                Assert.Equal(1, Count("PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & k("A")))
            End Sub)
    End Sub
End Class
