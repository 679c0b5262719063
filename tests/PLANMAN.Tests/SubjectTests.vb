Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Subjects: the subject dialog hands back what was typed in it, periods of each kind included.
<Collection("Program")>
Public Class SubjectTests
    <Fact>
    Public Sub MonHoc_SaveHandsBackTheSubjectTypedIn()
        Dim idBm = CInt(Connect.ExecuteScalar("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn môn thử') SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmMonHoc(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       frm.cmbID_bm.SelectedValue = idBm
                                                       frm.txtKy_hieu.Text = "MH-THU"
                                                       frm.txtTen_mon.Text = "Môn thử"
                                                       frm.txtSo_tin_chi.Text = "3"
                                                       frm.grvDanhSach.SetRowCellValue(0, "Ly_thuyet", 30)
                                                       frm.grvDanhSach.SetRowCellValue(0, "Thuc_hanh", 15)
                                                       frm.cmdSave.PerformClick()
                                                   End Sub)
                frm.ShowDialog(0)
                Assert.False(frm.Thoat)
                Dim mon = frm.getValueFromUI()
                Assert.Equal({"MH-THU", "Môn thử"}, {mon.Ky_hieu, mon.Ten_mon})
                Assert.Equal(idBm, mon.ID_bm)
                Assert.Equal({3.0, 30.0, 15.0}, {mon.So_tin_chi, mon.Ly_thuyet, mon.Thuc_hanh})
            End Using
            Assert.Equal(1, seen.Count)
        Finally
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
        End Try
    End Sub
End Class
