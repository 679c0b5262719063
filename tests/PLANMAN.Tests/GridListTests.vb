Imports Xunit
Imports ESSConnect
Imports PLANMAN

' A list screen: its grid shows the table's rows, and the button in the focused row's cell acts on that row.
<Collection("Program")>
Public Class GridListTests
    <Fact>
    Public Sub DanhMucCoSo_ListsCampuses_AndDeletesTheFocusedOne()
        Connect.Execute("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'GT-CS1', N'Cơ sở thử 1'), (N'GT-CS2', N'Cơ sở thử 2')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DanhMucCoSo()
                frm.Show()
                Dim view = frm.grvDanhSach
                Dim rows = Enumerable.Range(0, view.RowCount).Select(Function(h) CStr(view.GetRowCellValue(h, "Ma_co_so"))).ToList()
                Assert.Contains("GT-CS1", rows)
                Dim target As Integer = rows.IndexOf("GT-CS2")
                view.FocusedRowHandle = target
                Assert.Equal("Cơ sở thử 2", view.GetFocusedDataRow()("Ten_co_so"))
                view.FocusedColumn = frm.GridColumn8
                view.ShowEditor()
                Using answer As New Dialogs("Yes")
                    view.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
                    Assert.NotEmpty(answer.Seen)
                End Using
                Dim after = Enumerable.Range(0, view.RowCount).Select(Function(h) CStr(view.GetRowCellValue(h, "Ma_co_so"))).ToList()
                Assert.DoesNotContain("GT-CS2", after)
                Assert.Contains("GT-CS1", after)
            End Using
            Assert.Equal(0, Connect.SelectTable("SELECT ID_co_so FROM dmCoSoDaoTao WHERE Ma_co_so = N'GT-CS2'").Rows.Count)
        Finally
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE Ma_co_so LIKE N'GT-CS%'")
        End Try
    End Sub
End Class
