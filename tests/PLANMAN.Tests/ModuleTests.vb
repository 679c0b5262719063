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
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso msgText.DeclaringType.IsInstanceOfType(x)).ToList()
                                           seen.Add(CStr(msgText.GetValue(f)))
                                           f.Close()
                                       Next
                                   End Sub
            timer.Start()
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
                Assert.Equal({"Mật khẩu xác nhận không trùng khớp mật khẩu đã khai báo"}, Said(AddressOf frm.btnLuu.PerformClick).ToArray())
                frm.txtMatKhauXacNhan.Text = "MatKhauMoi1"
                Assert.Equal({"Thay đổi thành công"}, Said(AddressOf frm.btnLuu.PerformClick).ToArray())
            End Using
        Finally
            API.SSO.mdlCommonSSO.LinkApiSSO = link
            server.Stop()
        End Try
    End Sub
End Class
