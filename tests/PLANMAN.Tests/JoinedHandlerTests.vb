' Drives two editing forms through their controls against the live database and checks both the
' controls and the stored rows. Each test inserts its own rows, signs in as admin and shows the
' form. It then sets values, or raises protected Control events by reflection, and removes its
' rows in Finally. The Program collection keeps these tests from running in parallel with other
' tests of that xUnit collection, since they share one sign-in and one database.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Handlers whose control is on screen but had lost its Handles clause (joined again): each test presses the
' control and checks the handler's result.
<Collection("Program")>
Public Class JoinedHandlerTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    <Fact>
    Public Sub MonTuongDuongItem_SecondCourses_TakeTheRestOfTheWeight_AndDeleteClearsThem()
        Dim m1 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'JH-M1', N'Môn một', 3)")
        Dim m2 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'JH-M2', N'Môn hai', 2)")
        ' OnKeyDown is protected, so it is fetched by reflection and invoked on a lookup to press
        ' Delete as the keyboard would.
        Dim keyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_MonTuongDuong_Item()
                frm.Show()
                frm.luID_mon1.EditValue = m1
                frm.nrTy_le1.Value = 60
                frm.luID_mon2.EditValue = m2
                ' The second weight is the rest of 100: 100 - 60 = 40.
                Assert.Equal(40D, frm.nrTy_le2.Value)
                ' Delete on the second lookup clears it and hands its weight back, so the first
                ' weight goes from 60 to 100.
                keyDown.Invoke(frm.luID_mon2, {New KeyEventArgs(Keys.Delete)})
                Assert.Null(frm.luID_mon2.EditValue)
                Assert.Equal(100D, frm.nrTy_le1.Value)
                frm.luID_mon_tuong_duong1.EditValue = m1
                frm.nrTy_le_tuong_duong1.Value = 70
                frm.luID_mon_tuong_duong2.EditValue = m2
                ' The equivalent side keeps the same rule: 70 leaves 30, and deleting the first
                ' equivalent gives the second all 100.
                Assert.Equal(30D, frm.nrTy_le_tuong_duong2.Value)
                keyDown.Invoke(frm.luID_mon_tuong_duong1, {New KeyEventArgs(Keys.Delete)})
                Assert.Equal(100D, frm.nrTy_le_tuong_duong2.Value)
                Using m As New TimetableGridTests.Modals()
                    frm.btnLuu.PerformClick()
                End Using
            End Using
            Dim row = Connect.SelectTable("SELECT Ty_le1, ID_mon2, ID_mon_tuong_duong1, Ty_le_tuong_duong2 FROM dmMonHocTuongDuong WHERE ID_mon1 = " & m1).Rows(0)
            ' Cleared lookups are stored as 0, so the saved row reads 100, 0, 0, 100.
            Assert.Equal({100, 0, 0, 100}, row.ItemArray.Select(Function(v) CInt(v)).ToArray())
        Finally
            ' The equivalence row names both subjects, so it is deleted before them.
            Connect.Execute("DELETE FROM dmMonHocTuongDuong WHERE ID_mon1 = " & m1)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & m1 & ", " & m2 & ")")
        End Try
    End Sub

    <Fact>
    Public Sub ThongKeDangKy_PrintsTheUnregisteredStudents()
        ' The registration data of StatisticsTests (a class of two students, one registered).
        Dim helper = Function(name As String) GetType(StatisticsTests).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' ids(0) is the registration period chosen in luDot and ids(6) the class whose tree node
        ' is selected; the same array is handed back to DeleteRegistrations in Finally.
        Dim ids = CType(helper("NewRegistrations").Invoke(Nothing, Nothing), Integer())
        ' A school year five years ahead, written as two years joined by "-", the form that
        ' cmbNam_hoc is given here.
        Dim namHoc = (Date.Now.Year + 5) & "-" & (Date.Now.Year + 6)
        Dim idTieuDe = NewId("INSERT INTO SYS_BaoCaoTieuDe (Tieu_de_ten_bo, Tieu_de_Ten_truong) VALUES (N'Bộ thử', N'Trường thử')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDangKy()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = namHoc
                frm.luDot.EditValue = ids(0)
                Dim tree = frm.trvLop.trvLop
                ' First throws unless a top-level node's Tag equals the class id.
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = ids(6))
                ' The menu item is clicked first; the print button then runs inside the Modals
                ' scope, whose Texts must name the unregistered student and not the registered
                ' one.
                frm.mnuSinhvienChuaDangky.PerformClick()
                Using m As New TimetableGridTests.Modals()
                    frm.cmddsChuaDangKy.PerformClick()
                    Assert.Contains("Trần Thị Bình", m.Texts)
                    Assert.DoesNotContain("Nguyễn Văn An", m.Texts)
                End Using
            End Using
        Finally
            helper("DeleteRegistrations").Invoke(Nothing, {ids})
            Connect.Execute("DELETE FROM SYS_BaoCaoTieuDe WHERE ID = " & idTieuDe)
        End Try
    End Sub
End Class
