' Tests for list screens, each signed in as admin, with their rows seeded directly through
' Connect. The grid is read through the GridView's row handles. The campus test focuses a row,
' opens the editor of its button column and clicks the editor's button, then checks that the row
' left both the grid and the table. The lecturer picker test ticks rows by setting their Chon
' cells and reads the IDs the screen returns in arrID_cb. Finally blocks delete the seeded rows by
' their code prefix.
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
                ' Row handles 0 to RowCount - 1 are mapped to their codes in order, so a code's
                ' list index is its row handle.
                Dim rows = Enumerable.Range(0, view.RowCount).Select(Function(h) CStr(view.GetRowCellValue(h, "Ma_co_so"))).ToList()
                Assert.Contains("GT-CS1", rows)
                Dim target As Integer = rows.IndexOf("GT-CS2")
                view.FocusedRowHandle = target
                Assert.Equal("Cơ sở thử 2", view.GetFocusedDataRow()("Ten_co_so"))
                ' The focused cell must be in GridColumn8 before ShowEditor, so that the active
                ' editor is that column's button editor. Its first Button is then clicked.
                view.FocusedColumn = frm.GridColumn8
                view.ShowEditor()
                ' This Dialogs scope answers the delete confirmation with "Yes"; a non-empty Seen
                ' shows that a confirmation was actually asked.
                Using answer As New Dialogs("Yes")
                    view.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
                    Assert.NotEmpty(answer.Seen)
                End Using
                Dim after = Enumerable.Range(0, view.RowCount).Select(Function(h) CStr(view.GetRowCellValue(h, "Ma_co_so"))).ToList()
                Assert.DoesNotContain("GT-CS2", after)
                Assert.Contains("GT-CS1", after)
            End Using
            ' The row must also be gone from dmCoSoDaoTao, not only from the grid.
            Assert.Equal(0, Connect.SelectTable("SELECT ID_co_so FROM dmCoSoDaoTao WHERE Ma_co_so = N'GT-CS2'").Rows.Count)
        Finally
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE Ma_co_so LIKE N'GT-CS%'")
        End Try
    End Sub

    <Fact>
    Public Sub BoMonChonGiaoVien_ReturnsTheTickedLecturers()
        ' Fixed GUID strings let the test find its own lecturers among any others in the grid.
        Dim ids = {"00000000-0000-0000-0000-0000000000c1", "00000000-0000-0000-0000-0000000000c2", "00000000-0000-0000-0000-0000000000c3"}
        For i As Integer = 0 To 2
            Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'" & ids(i) & "', N'GV-T" & i & "', N'Giảng viên thử " & i & "', 1)")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmBoMonChonGiaoVien() With {.ID_bm = 999}, answer As New Dialogs()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' Clicking with nothing ticked must give the warning checked below, rather than
                ' returning an empty choice.
                frm.cmdAdd.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Chưa chọn cán bộ nào"))
                For h As Integer = 0 To view.RowCount - 1
                    Dim id As String = CStr(view.GetRowCellValue(h, "ID_cb"))
                    ' Only the first and third lecturers are ticked; the second stays unticked.
                    If id = ids(0) OrElse id = ids(2) Then view.SetRowCellValue(h, "Chon", True)
                Next
                frm.cmdAdd.PerformClick()
                ' The IDs are compared as sorted strings, so the order in which the screen
                ' collects them does not matter.
                Assert.Equal({ids(0), ids(2)}, frm.arrID_cb.Cast(Of Object)().Select(Function(o) CStr(o)).OrderBy(Function(x) x).ToArray())
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE Ma_cb LIKE N'GV-T%'")
        End Try
    End Sub
End Class
