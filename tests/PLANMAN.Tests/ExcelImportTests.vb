Imports Xunit
Imports ESSConnect
Imports OfficeOpenXml
Imports PLANMAN

' frmImportMonHoc: a workbook of subjects is read and synchronised into dmMonHoc.
<Collection("Program")>
Public Class ExcelImportTests
    <Fact>
    Public Sub ImportMonHoc_AddsNewSubjects_AndUpdatesKnownOnes()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "monhoc_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New ExcelPackage()
            Dim ws = pkg.Workbook.Worksheets.Add("MonHoc")
            Dim head = {"Ky_hieu", "Ten_viet_tat", "Ten_mon", "So_tin_chi", "Ly_thuyet", "Thuc_hanh", "Tu_hoc", "Huong_dan_hoc_tap", "Thuc_tap",
                        "Ky_hieu_tinh_chat_mon", "Ky_hieu_bo_mon", "Ky_hieu_hinh_thuc_thi", "Ky_hieu_hinh_thuc_thi_khac"}
            For c As Integer = 0 To head.Length - 1
                ws.Cells(1, c + 1).Value = head(c)
            Next
            ws.Cells(2, 1).Value = "IM-001" : ws.Cells(2, 3).Value = "Môn nhập mới" : ws.Cells(2, 4).Value = 3
            ws.Cells(3, 1).Value = "IM-002" : ws.Cells(3, 3).Value = "Tên đã sửa" : ws.Cells(3, 4).Value = 2
            pkg.SaveAs(New IO.FileInfo(file))
        End Using
        Connect.Execute("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'IM-002', N'Tên cũ')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmImportMonHoc(), answer As New Dialogs() With {.FileName = file}
                frm.Show()
                frm.btnImport.PerformClick()
                Assert.Equal("MonHoc", frm.cmbChonFile.Items(0))
                frm.cmbChonFile.SelectedIndex = 0
                Assert.Equal(2, frm.dt.Rows.Count)
                answer.FileName = ""
                frm.btnDong_bo.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("Thành công"))
            End Using
            Dim rows = Connect.SelectTable("SELECT Ky_hieu, Ten_mon FROM dmMonHoc WHERE Ky_hieu LIKE N'IM-%' ORDER BY Ky_hieu")
            Assert.Equal(2, rows.Rows.Count)
            Assert.Equal("Môn nhập mới", rows.Rows(0)("Ten_mon"))
            Assert.Equal("Tên đã sửa", rows.Rows(1)("Ten_mon"))
        Finally
            Connect.Execute("DELETE FROM dmMonHoc WHERE Ky_hieu LIKE N'IM-%'")
            IO.File.Delete(file)
        End Try
    End Sub
End Class
