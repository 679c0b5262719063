Imports Xunit
Imports API.SSO
Imports SsoStandIn

' The password change of DoiMatKhauSSO goes through API.SSO.mdlCommonSSO to the sign-in server.
Public Class ApiSsoTests
    Private Shared Function StartServer(ByRef url As String) As SsoServer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        url = "http://127.0.0.1:" & CType(l.LocalEndpoint, Net.IPEndPoint).Port & "/"
        l.Stop()
        Dim server As New SsoServer(url)
        server.Start()
        Return server
    End Function

    <Fact>
    Public Sub ChangePassword_ReportsTheServersAnswer()
        Dim url As String = ""
        Dim server = StartServer(url)
        Try
            mdlCommonSSO.LinkApiSSO = url
            Assert.Equal("Thay đổi thành công", mdlCommonSSO.ChangePassword("{""id"":""7"",""passwordHash"":""abc""}"))
            Assert.Equal("Thiếu mã hoặc mật khẩu", mdlCommonSSO.ChangePassword("{""id"":""7"",""passwordHash"":""""}"))
        Finally
            server.Stop()
        End Try
        Assert.Equal("Hiện tại không kết nối được api, vui lòng thử lại!!", mdlCommonSSO.ChangePassword("{""id"":""7"",""passwordHash"":""abc""}"))
    End Sub

    <Fact>
    Public Sub CreateUser_ReturnsTheRawAnswer_AndRefusesATakenUserName()
        Dim url As String = ""
        Dim server = StartServer(url)
        Try
            mdlCommonSSO.LinkApiSSO = url
            Dim first = Newtonsoft.Json.Linq.JObject.Parse(mdlCommonSSO.CreateUser("{""id"":""g1"",""userName"":""cb01""}"))
            Assert.Equal("0000", CStr(first("code")))
            Dim second = Newtonsoft.Json.Linq.JObject.Parse(mdlCommonSSO.CreateUser("{""id"":""g2"",""userName"":""CB01""}"))
            Assert.NotEqual("0000", CStr(second("code")))
        Finally
            server.Stop()
        End Try
    End Sub
End Class
