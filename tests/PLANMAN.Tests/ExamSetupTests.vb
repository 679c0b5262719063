Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Exam organisation set-up: the exam periods of a term, and what is assigned to them.
<Collection("Program")>
Public Class ExamSetupTests
    <Fact>
    Public Sub DotThiTheoKy_AddsEditsAndDeletesAnExamPeriod()
        Dim year As Integer = Date.Today.Year + 4
        Dim namHoc As String = year & "-" & (year + 1)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DotThiTheoKy()
                frm.Show()
                frm.luHocKy.EditValue = 2
                frm.luNamHoc.EditValue = year
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = 0
                Dim seen = CatalogueScreenTests.Through(Of lorlaVia_DotThi)(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn4),
                    Sub(d)
                        d.cmbHoc_ky.SelectedValue = 2
                        d.cmbNam_hoc.SelectedValue = year
                        d.nrDotThi.Value = 3
                        d.nrLanThi.Value = 1
                        d.cmbID_nguon_du_lieu.SelectedIndex = 1
                        d.txtMo_ta.Text = "Đợt thi thử"
                        d.btnLuu.PerformClick()
                    End Sub)
                Assert.Contains(seen, Function(s) s.Contains("Thành công"))
                Assert.Equal("Đợt thi thử", view.GetRowCellValue(0, "Mo_ta"))
                Dim id = CInt(view.GetRowCellValue(0, "ID_dot_thi"))
                view.FocusedRowHandle = 0
                CatalogueScreenTests.Through(Of lorlaVia_DotThi)(Sub() CatalogueScreenTests.PressCell(view, frm.GridColumn5), Sub(d)
                                                                                                                      Assert.Equal(3D, d.nrDotThi.Value)
                                                                                                                      d.nrLanThi.Value = 2
                                                                                                                      d.btnLuu.PerformClick()
                                                                                                                  End Sub)
                Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT Lan_thi FROM TCT_DotThi WHERE ID_dot_thi = " & id)))
                Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi) VALUES (" & id & ")")
                Using answer As New Dialogs("Yes")
                    CatalogueScreenTests.PressCell(view, frm.GridColumn6)
                End Using
                Assert.Equal(0, CInt(view.GetRowCellValue(0, "ID_dot_thi")))
                Assert.Equal(0, Connect.SelectTable("SELECT * FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & id).Rows.Count)
            End Using
        Finally
            Connect.Execute("DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi IN (SELECT ID_dot_thi FROM TCT_DotThi WHERE Nam_hoc = N'" & namHoc & "')")
            Connect.Execute("DELETE FROM TCT_DotThi WHERE Nam_hoc = N'" & namHoc & "'")
        End Try
    End Sub
End Class
