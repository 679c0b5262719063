' Tests for the subject import screen and the general import screen, driven end to end. Each test
' first writes .xlsx workbooks to the temp folder with EPPlus. It then opens the screen, and a
' Dialogs scope supplies the file path for the open prompt and collects the messages shown in
' Seen. The test clicks the screen's buttons in the order a user would: open the workbook, pick a
' sheet, then synchronise. It checks the result in the screen's table dt and in the database
' through Connect. Finally blocks delete the rows and files each test created, even when an
' assertion fails.
Imports Xunit
Imports ESSConnect
Imports OfficeOpenXml
Imports PLANMAN

' frmImportMonHoc: a workbook of subjects is read and synchronised into dmMonHoc; frmImport: the sheet that the screens'
' imports read.
<Collection("Program")>
Public Class ExcelImportTests
    <Fact>
    Public Sub ImportMonHoc_AddsNewSubjects_AndUpdatesKnownOnes()
        ' The GUID in "N" format (32 hex digits, no hyphens) gives each run its own file, so
        ' parallel or repeated runs never open each other's workbook.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "monhoc_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using pkg As New ExcelPackage()
            Dim ws = pkg.Workbook.Worksheets.Add("MonHoc")
            ' Row 1 holds these headers and data starts at row 2; EPPlus cells are 1-based, so
            ' header index c goes to column c + 1.
            Dim head = {"Ky_hieu", "Ten_viet_tat", "Ten_mon", "So_tin_chi", "Ly_thuyet", "Thuc_hanh", "Tu_hoc", "Huong_dan_hoc_tap", "Thuc_tap",
                        "Ky_hieu_tinh_chat_mon", "Ky_hieu_bo_mon", "Ky_hieu_hinh_thuc_thi", "Ky_hieu_hinh_thuc_thi_khac"}
            For c As Integer = 0 To head.Length - 1
                ws.Cells(1, c + 1).Value = head(c)
            Next
            ' Only Ky_hieu, Ten_mon and So_tin_chi are filled, and every other column stays empty.
            ' IM-001 is a new subject, while IM-002 matches the row seeded below.
            ws.Cells(2, 1).Value = "IM-001" : ws.Cells(2, 3).Value = "Môn nhập mới" : ws.Cells(2, 4).Value = 3
            ws.Cells(3, 1).Value = "IM-002" : ws.Cells(3, 3).Value = "Tên đã sửa" : ws.Cells(3, 4).Value = 2
            pkg.SaveAs(New IO.FileInfo(file))
        End Using
        ' IM-002 is seeded with an old name before the screen opens. The sync must overwrite it
        ' rather than add a second row, which is what the count of 2 and the new name checked
        ' afterwards prove.
        Connect.Execute("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'IM-002', N'Tên cũ')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmImportMonHoc(), answer As New Dialogs() With {.FileName = file}
                frm.Show()
                ' With FileName set, the import button opens the workbook without a real prompt,
                ' and its sheet names fill cmbChonFile.
                frm.btnImport.PerformClick()
                Assert.Equal("MonHoc", frm.cmbChonFile.Items(0))
                frm.cmbChonFile.SelectedIndex = 0
                ' Selecting the sheet loads its rows into dt; the header row is not counted, so
                ' the two data rows give 2.
                Assert.Equal(2, frm.dt.Rows.Count)
                answer.FileName = ""
                frm.btnDong_bo.PerformClick()
                ' Success is judged only by the text of a shown message containing the success
                ' word.
                Assert.Contains(answer.Seen, Function(s) s.Contains("Thành công"))
            End Using
            ' The LIKE prefix limits the check to this test's subjects, and the ordering puts
            ' IM-001 first.
            Dim rows = Connect.SelectTable("SELECT Ky_hieu, Ten_mon FROM dmMonHoc WHERE Ky_hieu LIKE N'IM-%' ORDER BY Ky_hieu")
            Assert.Equal(2, rows.Rows.Count)
            Assert.Equal("Môn nhập mới", rows.Rows(0)("Ten_mon"))
            Assert.Equal("Tên đã sửa", rows.Rows(1)("Ten_mon"))
        Finally
            Connect.Execute("DELETE FROM dmMonHoc WHERE Ky_hieu LIKE N'IM-%'")
            IO.File.Delete(file)
        End Try
    End Sub

    ' A sheet picked from one workbook is not imported once another workbook is opened and no sheet of it is picked.
    <Fact>
    Public Sub Import_AnotherFileOpened_DropsTheSheetOfTheFirst()
        ' Workbooks A and B each get an "SV" sheet whose second row holds that file's own name, so
        ' the row loaded from A can be told apart from B's.
        Dim files = {"A", "B"}.Select(Function(n) IO.Path.Combine(IO.Path.GetTempPath(), "import" & n & "_" & Guid.NewGuid().ToString("N") & ".xlsx")).ToArray()
        For Each file In files
            Using pkg As New ExcelPackage()
                Dim ws = pkg.Workbook.Worksheets.Add("SV")
                ws.Cells(1, 1).Value = "Ma_sv" : ws.Cells(2, 1).Value = IO.Path.GetFileName(file)
                pkg.SaveAs(New IO.FileInfo(file))
            End Using
        Next
        Try
            Using frm As New frmImport(), answer As New Dialogs() With {.FileName = files(0)}
                frm.Show()
                frm.btnImport.PerformClick()
                frm.cmbChonFile.SelectedIndex = 0
                Assert.Equal(1, frm.dt.Rows.Count)
                ' Workbook B is opened but none of its sheets is picked, so A's sheet must not
                ' survive into the sync.
                answer.FileName = files(1)
                frm.btnImport.PerformClick()
                frm.btnDong_bo.PerformClick()
                ' After the sync, the screen's Tag must read as True and dt must be empty, so no
                ' row of A was carried over.
                Assert.True(CBool(frm.Tag))
                Assert.Equal(0, frm.dt.Rows.Count)
            End Using
        Finally
            For Each file In files
                IO.File.Delete(file)
            Next
        End Try
    End Sub

    ' A damaged workbook opened after a good one: the error is shown, the cursor comes back and the first one's sheets go.
    <Fact>
    Public Sub Import_DamagedFileOpened_ShowsTheErrorAndDropsTheSheetsOfTheFirst()
        Dim files = {"A", "B"}.Select(Function(n) IO.Path.Combine(IO.Path.GetTempPath(), "import" & n & "_" & Guid.NewGuid().ToString("N") & ".xlsx")).ToArray()
        Using pkg As New ExcelPackage()
            pkg.Workbook.Worksheets.Add("SV").Cells(1, 1).Value = "Ma_sv"
            pkg.Workbook.Worksheets(1).Cells(2, 1).Value = "SV1"
            pkg.SaveAs(New IO.FileInfo(files(0)))
        End Using
        ' Plain text saved under an .xlsx name makes opening the second workbook fail.
        IO.File.WriteAllText(files(1), "not a workbook")
        Try
            Using frm As New frmImport(), answer As New Dialogs() With {.FileName = files(0)}
                frm.Show()
                frm.btnImport.PerformClick()
                frm.cmbChonFile.SelectedIndex = 0
                answer.FileName = files(1)
                frm.btnImport.PerformClick()
                ' One array compares three things at once: the cursor back to default, the sheet
                ' list emptied, and dt emptied.
                Assert.Equal({Cursors.Default.ToString(), "0", "0"}, {frm.Cursor.ToString(), CStr(frm.cmbChonFile.Items.Count), CStr(frm.dt.Rows.Count)})
                Assert.Contains(answer.Seen, Function(s) s.StartsWith("Thông báo"))
            End Using
        Finally
            For Each file In files
                IO.File.Delete(file)
            Next
        End Try
    End Sub
End Class
