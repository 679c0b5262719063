' Exercises the form through its controls, and xUnit's collection attribute keeps these tests from
' running in parallel with others sharing the program session. The lookup test seeds two periods
' in the current academic year, differing only in term, and two planned rounds under the first. It
' then checks which rows each dependent lookup receives. Seeded rows are removed in Finally even
' when an assertion fails.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The forecast summary screen: its lookups cascade from term and year to the registration period and
' its planned rounds, and its bar buttons regroup the list.
<Collection("Program")>
Public Class RegistrationForecastTests
    <Fact>
    Public Sub Lookups_NarrowThePeriodsToTheChosenTermAndYear()
        Dim year As Integer = Date.Now.Year
        Dim namHoc As String = year & "-" & (year + 1)
        ' @@IDENTITY yields the key just generated, which is kept as the period's Ky_dang_ky for
        ' the later filtering and cleanup.
        Dim ky1 = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & namHoc & "', 7) SELECT @@IDENTITY"))
        Dim ky2 = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (2, N'" & namHoc & "', 8) SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO PLAN_HocKyDangKyDuKien_TC (Ky_dang_ky, Dot) VALUES (" & ky1 & ", 1), (" & ky1 & ", 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_TongHopDanhSachDangKyDuKien()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = year
                Dim periods = CType(frm.luDot.Properties.DataSource, DataTable)
                Assert.Contains(periods.Rows.Cast(Of DataRow)(), Function(r) CInt(r("Ky_dang_ky")) = ky1)
                Assert.DoesNotContain(periods.Rows.Cast(Of DataRow)(), Function(r) CInt(r("Ky_dang_ky")) = ky2)
                frm.luDot.EditValue = ky1
                Dim rounds = CType(frm.luDotDuKien.Properties.DataSource, DataTable)
                ' Exactly the two rounds seeded under ky1 are expected.
                Assert.Equal(2, rounds.Rows.Count)
                Assert.Equal(1, mdlCommon.getGlobalHocKy)
            End Using
        Finally
            ' Rounds are deleted first because they point to their period through Ky_dang_ky.
            Connect.Execute("DELETE FROM PLAN_HocKyDangKyDuKien_TC WHERE Ky_dang_ky = " & ky1)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky IN (" & ky1 & ", " & ky2 & ")")
        End Try
    End Sub

    <Fact>
    Public Sub BarButtons_RegroupTheList()
        Using frm As New lorlaVia_TongHopDanhSachDangKyDuKien()
            frm.Show()
            frm.btnGroupSinhVien.PerformClick()
            Assert.Equal(0, frm.colMa_sv.GroupIndex)
            frm.btnGroupMon.PerformClick()
            Assert.Equal(0, frm.colKy_hieu.GroupIndex)
            ' Grouping by subject also clears the earlier grouping by student.
            Assert.Equal(-1, frm.colMa_sv.GroupIndex)
        End Using
    End Sub
End Class
