' Drives the notice screen end to end. It signs in, adds two active lecturers, opens
' lorlaVia_QuanLyNotification and waits for its first load. It then clicks the grid's button
' editor to open the item dialog, with two timers already running. One timer fills and submits
' that dialog once it appears, and the other records and closes every other modal form. Afterwards
' the database and grid are checked for one notice at level 2, received by exactly the active
' lecturers and read by none, and the Finally block removes the test rows.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' A dialog with editors filled from the database: the notice screen opens lorlaVia_NotificationItem, whose
' LookUpEdit chooses the level and whose "choose all" CheckEdit ticks every lecturer listed from PLAN_GiaoVien.
<Collection("Program")>
Public Class EditorDialogTests
    <Fact>
    Public Sub NotificationItem_SendsTheChosenLevelToEveryLecturerTickedByChooseAll()
        Assert.True(Program.SignIn("admin"))
        ' Both IDs match the cleanup's LIKE 'TB-GV%', so the Finally block removes them even if
        ' the test fails midway.
        For Each id In {"TB-GV1", "TB-GV2"}
            Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (@id, @id, N'Giảng viên nhận', 1)", {New SqlClient.SqlParameter("@id", id)})
        Next
        Dim said As New List(Of String)
        Try
            ' Both timers tick every 50 ms; they are started only after the first load, so neither
            ' acts on the screen while it is still loading.
            Using frm As New lorlaVia_QuanLyNotification(), drive As New Timer With {.Interval = 50}, closer As New Timer With {.Interval = 50}
                ' The dialog is answered as a user would; any other modal (the "sent" message) is recorded and closed.
                Dim driven As Boolean = False
                AddHandler closer.Tick, Sub()
                                            ' ToList takes a snapshot first, because closing a
                                            ' form changes Application.OpenForms during the loop.
                                            For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso Not TypeOf x Is lorlaVia_NotificationItem).ToList()
                                                said.Add(f.Text)
                                                f.Close()
                                            Next
                                        End Sub
                AddHandler drive.Tick, Sub()
                                           Dim item = Application.OpenForms.OfType(Of lorlaVia_NotificationItem)().FirstOrDefault()
                                           If item Is Nothing Then Return
                                           ' Stopping before filling the dialog means it is driven
                                           ' once, even if another tick arrives while its buttons
                                           ' are being clicked.
                                           drive.Stop()
                                           driven = True
                                           item.txtTieu_de.Text = "Thông báo gửi thử"
                                           ' Level 2 is the value read back from Cap_thong_bao
                                           ' after the dialog closes.
                                           item.luCap_thong_bao.EditValue = 2
                                           item.chkChonTatCa.Checked = True
                                           item.btnThem.PerformClick()
                                           item.btnThoat.PerformClick()
                                       End Sub
                frm.Show()
                ' The first list loads on a worker thread; the screen marks the end of that load in mLoad.
                Dim loaded = GetType(lorlaVia_QuanLyNotification).GetField("mLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim until As Date = Date.Now.AddSeconds(20)
                ' Waits at most 20 seconds; on timeout the loop just ends and the later assertions
                ' report the failure.
                Do Until CBool(loaded.GetValue(frm)) OrElse Date.Now > until
                    Application.DoEvents()
                Loop
                drive.Start()
                closer.Start()
                frm.grvDanhSach.FocusedRowHandle = 0
                frm.grvDanhSach.FocusedColumn = frm.GridColumn6
                frm.grvDanhSach.ShowEditor()
                ' Clicks the first button of the ButtonEdit in row 0's cell, which opens the item
                ' dialog; the test expects the timers to have driven it by the time this call
                ' returns.
                CType(frm.grvDanhSach.ActiveEditor, DevExpress.XtraEditors.ButtonEdit).PerformButtonClick(frm.btnThemThongBao.Buttons(0))
                Assert.True(driven)
                Assert.Equal({"Thông báo"}, said.ToArray())
                Dim sent = Connect.SelectTable("SELECT ID_thong_bao, Cap_thong_bao FROM Plan_ThongBao WHERE Tieu_de = N'Thông báo gửi thử'")
                Assert.Equal(1, sent.Rows.Count)
                Assert.Equal(2, CInt(sent.Rows(0)("Cap_thong_bao")))
                ' This query and the lecturer query both sort by ID, so the two sequences can be
                ' compared element by element.
                Dim receivers = Connect.SelectTable("SELECT ID_cb_nhan FROM Plan_ThongBao_NguoiNhan WHERE ID_thong_bao = " & CInt(sent.Rows(0)("ID_thong_bao")) & " ORDER BY ID_cb_nhan")
                Dim lecturers = Connect.SelectTable("SELECT ID_cb FROM PLAN_GiaoVien WHERE Active = 1 ORDER BY ID_cb")
                Assert.Contains("TB-GV2", lecturers.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
                ' Receivers must equal every active lecturer, not only the two inserted here.
                Assert.Equal(lecturers.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))), receivers.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
                ' The screen lists the new notice with none of its receivers having read it.
                Dim row As Integer = Enumerable.Range(0, frm.grvDanhSach.RowCount).First(Function(h) CStr(frm.grvDanhSach.GetRowCellValue(h, "Tieu_de")) = "Thông báo gửi thử")
                ' With, say, 5 active lecturers, the cell must read "0 / 5".
                Assert.Equal("0 / " & lecturers.Rows.Count, CStr(frm.grvDanhSach.GetRowCellValue(row, "So_luong_xem")))
            End Using
        Finally
            ' Receiver rows are removed before their notices, and the lecturers last.
            Connect.Execute("DELETE FROM Plan_ThongBao_NguoiNhan WHERE ID_thong_bao IN (SELECT ID_thong_bao FROM Plan_ThongBao WHERE Tieu_de = N'Thông báo gửi thử')")
            Connect.Execute("DELETE FROM Plan_ThongBao WHERE Tieu_de = N'Thông báo gửi thử'")
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb LIKE N'TB-GV%'")
        End Try
    End Sub
End Class
