' Checks two log screens against rows the tests write themselves: the user-event list, filtered by
' the day in its date edit, and the period column of the credit-class session log. Each test
' deletes its rows in Finally, so a failed assertion leaves no data behind.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The history of a function: SaveLog records what a user did, and lorlaVia_TraLog lists the day its date edit holds.
<Collection("Program")>
Public Class LogTests
    <Fact>
    Public Sub SaveLog_IsListedOnTheDayChosenInTheDateEdit()
        Assert.True(Program.SignIn("admin"))
        mdlCommon.SaveLog(615, LoaiSuKien.Them, "Thêm cơ sở thử nhật ký")
        ' The row is dated yesterday at 09:00, so it stays out of today's default list and only
        ' shows once the date edit moves back one day.
        Connect.Execute("INSERT INTO SYS_SuKienNguoiDung (Chuc_nang, ID_phan_he, Thoi_diem, Su_kien, UserName, Noi_dung) VALUES (N'615', 13, @d, 1, N'admin', N'Sửa hôm trước')",
                        {New SqlClient.SqlParameter("@d", Date.Today.AddDays(-1).AddHours(9))})
        Try
            Using frm As New lorlaVia_TraLog(615), answer As New Dialogs()
                frm.Show()
                ' Every grid row is re-read on each call, so the list is checked again after the
                ' date changes.
                Dim shown = Function() Enumerable.Range(0, frm.grvDanhSach.RowCount).Select(Function(h) CStr(frm.grvDanhSach.GetRowCellValue(h, "Noi_dung"))).ToList()
                Assert.Contains("Thêm cơ sở thử nhật ký", shown())
                Assert.DoesNotContain("Sửa hôm trước", shown())
                frm.dtpThoiGian.EditValue = Date.Today.AddDays(-1)
                Assert.Equal({"Sửa hôm trước"}, shown().ToArray())
                ' Dialogs records any dialog the screen raised, and none may appear.
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Connect.Execute("DELETE FROM SYS_SuKienNguoiDung WHERE Noi_dung IN (N'Thêm cơ sở thử nhật ký', N'Sửa hôm trước')")
        End Try
    End Sub

    ' The history of a credit class's sessions (lorlaVia_LogSuKien) shows a session from the 10th period as period 10.
    <Fact>
    Public Sub LogSuKien_ShowsATwoDigitPeriod()
        ' The row stores Tiet 9, and the assertion expects the grid to show 10.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC_Log (ActionFlag, ID_lop_tc, RecID, Thu, Tiet, So_tiet) VALUES (1, 909066, 0, 2, 9, 2)")
        Try
            Using frm As New lorlaVia_LogSuKien(Nothing, 909066, 0), answer As New Dialogs()
                frm.Show()
                Assert.Empty(answer.Seen)
                Assert.Equal("10", CStr(frm.grvDanhSach.GetRowCellValue(0, "Tiet")))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC_Log WHERE ID_lop_tc = 909066")
        End Try
    End Sub
End Class
