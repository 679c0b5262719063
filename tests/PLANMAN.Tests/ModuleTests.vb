Imports System.Reflection
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Shared modules and small screens: the password change through the sign-in stand-in, and the notice screen.
<Collection("Program")>
Public Class ModuleTests
    ''' <summary>Runs the action while every modal that opens is closed; returns the texts they showed (MessageBox text included).</summary>
    Private Shared Function Said(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim msgText As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       ' Unlike the menu test, only MessageBox forms are recorded
                                       ' and closed here; other modals stay open.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso msgText.DeclaringType.IsInstanceOfType(x)).ToList()
                                           seen.Add(CStr(msgText.GetValue(f)))
                                           f.Close()
                                       Next
                                   End Sub
            timer.Start()
            ' PerformClick returns only after its modal closes, and it is the timer, ticking
            ' inside that modal loop, that closes it.
            action()
        End Using
        Return seen
    End Function

    <Fact>
    Public Sub DoiMatKhauSSO_ChangesThePasswordThroughTheSignInServer_OnlyWhenConfirmed()
        Assert.True(Program.SignIn("admin"))
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim url = "http://127.0.0.1:" & CType(l.LocalEndpoint, Net.IPEndPoint).Port & "/"
        l.Stop()
        Dim server As New SsoStandIn.SsoServer(url)
        server.Start()
        Dim link = API.SSO.mdlCommonSSO.LinkApiSSO
        API.SSO.mdlCommonSSO.LinkApiSSO = url
        Try
            Using frm As New DoiMatKhauSSO()
                frm.Show()
                frm.txtMatKhau.Text = "MatKhauMoi1"
                frm.txtMatKhauXacNhan.Text = "MatKhauKhac"
                frm.chkDongY.Checked = True
                ' Mismatched entries must produce exactly the mismatch notice and nothing else.
                Assert.Equal({"Mật khẩu xác nhận không trùng khớp mật khẩu đã khai báo"}, Said(AddressOf frm.btnLuu.PerformClick).ToArray())
                frm.txtMatKhauXacNhan.Text = "MatKhauMoi1"
                Assert.Equal({"Thay đổi thành công"}, Said(AddressOf frm.btnLuu.PerformClick).ToArray())
            End Using
        Finally
            API.SSO.mdlCommonSSO.LinkApiSSO = link
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub QuanLyNotification_ListsTheNoticesSentInTheDateRange_AndTheFocusedOnesReceivers()
        Assert.True(Program.SignIn("admin"))
        ' Inserts a notice from the current user with the given title and send date; SELECT
        ' @@IDENTITY returns its new ID.
        Dim sent = Function(title As String, day As Date) CInt(Connect.ExecuteScalar("INSERT INTO Plan_ThongBao (ID_cb_tao, Tieu_de, Noi_dung, Loai_thong_bao, Cap_thong_bao, Ngay_gui) VALUES (@u, @t, N'', 1, 1, @d) SELECT @@IDENTITY",
                                                                                        New SqlClient.SqlParameter("@u", mdlCommon.gobjUser.UserID), New SqlClient.SqlParameter("@t", title), New SqlClient.SqlParameter("@d", day)))
        Dim recent = sent("Thông báo tuần này", Date.Today.AddDays(-1))
        sent("Thông báo tháng trước", Date.Today.AddDays(-40))
        ' Only the recent notice gets a receiver: the current user, marked as read.
        Connect.Execute("INSERT INTO Plan_ThongBao_NguoiNhan (ID_thong_bao, ID_cb_nhan, Da_doc) VALUES (@id, @cb, 1)", New SqlClient.SqlParameter("@id", recent), New SqlClient.SqlParameter("@cb", mdlCommon.gobjUser.UserID))
        Try
            Using frm As New lorlaVia_QuanLyNotification()
                frm.Show()
                ' The first list loads on a worker thread; the screen marks the end of that load in mLoad.
                Dim loaded = GetType(lorlaVia_QuanLyNotification).GetField("mLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim until As Date = Date.Now.AddSeconds(20)
                ' Polls for up to 20 seconds, pumping messages so the load can finish and fill the
                ' grid.
                Do Until CBool(loaded.GetValue(frm)) OrElse Date.Now > until
                    Application.DoEvents()
                Loop
                Dim titles = Function() Enumerable.Range(0, frm.grvDanhSach.RowCount).Select(Function(h) CStr(frm.grvDanhSach.GetRowCellValue(h, "Tieu_de"))).ToArray()
                ' Both notices fall in the default range, and the older one is listed first.
                Assert.Equal({"Thông báo tháng trước", "Thông báo tuần này"}, titles())
                ' Row 1 is the recent notice, whose single receiver is the signed-in user.
                frm.grvDanhSach.FocusedRowHandle = 1
                Assert.Equal("Quản trị hệ thống", CStr(frm.grvDanhSachNguoiNhan.GetRowCellValue(0, "Ho_ten")))
                ' A start date seven days back leaves out the notice sent 40 days ago; setting
                ' Checked makes the date count in the filter.
                frm.dtpTu_ngay.Value = Date.Today.AddDays(-7)
                frm.dtpTu_ngay.Checked = True
                frm.btnLoc.PerformClick()
                Assert.Equal({"Thông báo tuần này"}, titles())
                ' One receiver who has read the notice gives 1 / 1.
                Assert.Equal("1 / 1", CStr(frm.grvDanhSach.GetRowCellValue(0, "So_luong_xem")))
            End Using
        Finally
            ' Receivers are deleted before their notices.
            Connect.Execute("DELETE FROM Plan_ThongBao_NguoiNhan WHERE ID_thong_bao = @id", New SqlClient.SqlParameter("@id", recent))
            Connect.Execute("DELETE FROM Plan_ThongBao WHERE Tieu_de IN (N'Thông báo tuần này', N'Thông báo tháng trước')")
        End Try
    End Sub
End Class
