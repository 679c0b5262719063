' Stand-in for the school's single-sign-on (SSO) server, a sign-in service that can't be had here.
' It answers the two calls of API.SSO.mdlCommonSSO on 127.0.0.1: sso/api/user/insert (CreateUser)
' and sso/api/user/UpdatePassword (ChangePassword), keeping its accounts in memory.
Imports System.Net
Imports System.IO
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace SsoStandIn
    Public Class SsoServer
        Private ReadOnly mListener As New HttpListener
        Private ReadOnly mUsers As New Dictionary(Of String, JObject)

        Public Sub New(prefix As String)
            mListener.Prefixes.Add(prefix)
        End Sub

        Public Sub Start()
            mListener.Start()
            Threading.Tasks.Task.Run(AddressOf Serve)
        End Sub

        Public Sub [Stop]()
            mListener.Close()
        End Sub

        Private Sub Serve()
            Do While mListener.IsListening
                Dim ctx As HttpListenerContext
                Try
                    ctx = mListener.GetContext()
                Catch ex As Exception
                    Exit Do
                End Try
                Dim body As String = New StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()
                Dim answer As Object = Handle(ctx.Request.HttpMethod, ctx.Request.Url.AbsolutePath, body)
                ctx.Response.StatusCode = If(answer Is Nothing, 404, 200)
                Dim bytes = Encoding.UTF8.GetBytes(If(answer Is Nothing, "", JsonConvert.SerializeObject(answer)))
                ctx.Response.ContentType = "application/json"
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                ctx.Response.Close()
            Loop
        End Sub

        Private Function Handle(method As String, path As String, body As String) As Object
            Dim user As JObject
            Try
                user = JObject.Parse(body)
            Catch ex As Exception
                Return Reply("0400", "Dữ liệu không hợp lệ")
            End Try
            Dim id As String = CStr(user("id"))
            SyncLock mUsers
                If method = "POST" AndAlso path.EndsWith("/sso/api/user/insert") Then
                    If String.IsNullOrEmpty(id) OrElse String.IsNullOrEmpty(CStr(user("userName"))) Then Return Reply("0400", "Thiếu mã hoặc tên đăng nhập")
                    If mUsers.Values.Any(Function(u) String.Equals(CStr(u("userName")), CStr(user("userName")), StringComparison.OrdinalIgnoreCase)) Then
                        Return Reply("0409", "Tên đăng nhập đã tồn tại")
                    End If
                    mUsers(id) = user
                    Return Reply("0000", "Thêm thành công", id)
                ElseIf method = "PUT" AndAlso path.EndsWith("/sso/api/user/UpdatePassword") Then
                    If String.IsNullOrEmpty(id) OrElse String.IsNullOrEmpty(CStr(user("passwordHash"))) Then Return Reply("0400", "Thiếu mã hoặc mật khẩu")
                    If Not mUsers.ContainsKey(id) Then mUsers(id) = New JObject(New JProperty("id", id))
                    mUsers(id)("passwordHash") = user("passwordHash")
                    Return Reply("0000", "Thay đổi thành công")
                End If
            End SyncLock
            Return Nothing
        End Function

        Private Shared Function Reply(code As String, message As String, Optional result As String = "") As Object
            Return New With {code, message, result}
        End Function

        Public Shared Sub Main(args As String())
            Dim server As New SsoServer(If(args.Length > 0, args(0), "http://127.0.0.1:55480/"))
            server.Start()
            Console.WriteLine("SSO stand-in listening")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub
    End Class
End Namespace
