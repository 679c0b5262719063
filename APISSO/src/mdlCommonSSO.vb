' Wraps calls to a single sign-on user API and holds its connection settings. A module-level base
' URL is joined to fixed relative paths, the caller's JSON string is sent unchanged as the request
' body through RestSharp, and the HTTP status picks what text comes back. ChangePassword reads the
' reply's JSON code and turns it into a user-facing message. CreateUser hands back the raw reply
' body. A nested class holds OpenID Connect client settings with default values.
Imports RestSharp
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Net
Imports System.Web
Imports System.Web.Script.Serialization


Public Module mdlCommonSSO
    Public Class objSSO
        Private mAuthority As String = ""
        Private mClientId As String = "YOUR_CLIENT_ID"
        Private mClientSecret As String = "YOUR_CLIENT_SECRET"
        ''' <summary>
        ''' OpenID Connect expects scope as one space-separated string, and offline_access asks for
        ''' a refresh token.
        ''' </summary>
        Private mScope As String = "openid profile offline_access api1"

        Private mRedirectUri As String = "http://localhost/signin-oidc"
        Private mPostLogoutRedirectUri As String = "http://localhost/"

        Private mLinkApi As String = "http://localhost/"
        Public Property LinkApi As String
            Get
                Return mLinkApi
            End Get
            Set(value As String)
                mLinkApi = value
            End Set
        End Property
        Public Property PostLogoutRedirectUri As String
            Get
                Return mPostLogoutRedirectUri
            End Get
            Set(value As String)
                mPostLogoutRedirectUri = value
            End Set
        End Property
        Public Property RedirectUri As String
            Get
                Return mRedirectUri
            End Get
            Set(value As String)
                mRedirectUri = value
            End Set
        End Property
        Public Property Scope As String
            Get
                Return mScope
            End Get
            Set(value As String)
                mScope = value
            End Set
        End Property

        Public Property ClientSecret As String
            Get
                Return mClientSecret
            End Get
            Set(value As String)
                mClientSecret = value
            End Set
        End Property

        Public Property ClientId As String
            Get
                Return mClientId
            End Get
            Set(value As String)
                mClientId = value
            End Set
        End Property

        Public Property Authority As String
            Get
                Return mAuthority
            End Get
            Set(value As String)
                mAuthority = value
            End Set
        End Property

    End Class
    Private _LinkSSO As String = "http://localhost/"
    Private _LinkApiSSO As String = "http://localhost/"
    Public Property LinkApiSSO As String
        Get
            Return _LinkApiSSO
        End Get
        Set(value As String)
            _LinkApiSSO = value
        End Set
    End Property
    Public Property Link As String
        Get
            Return _LinkSSO
        End Get
        Set(value As String)
            _LinkSSO = value
        End Set
    End Property

    ''' <summary>
    ''' Mirrors the JSON envelope the SSO API returns. Every member is a String, recordsTotal
    ''' included, so numbers arrive as text.
    ''' </summary>
    Public Class ResponseSso

        Public Property code As String

        Public Property message As String

        Public Property result As String

        Public Property recordsTotal As String

        Public Property icon As String

    End Class
    Public Class ResponseCode
        ''' <summary>
        ''' ChangePassword compares ResponseSso.code with this value by exact string equality, so
        ''' "0" or " 0000" counts as failure.
        ''' </summary>
        Public Const Success As String = "0000"
    End Class
    ''' <summary>
    ''' Sends Json as the body of a PUT. It returns a fixed success text when the reply code equals
    ''' ResponseCode.Success, the API's own message for any other code, or a fixed connection text.
    ''' </summary>
    Public Function ChangePassword(Json As String) As String
        Dim client As RestClient = New RestClient(_LinkApiSSO & "sso/api/user/UpdatePassword")
        client.Timeout = -1
        Dim request As RestRequest = New RestRequest(Method.PUT)
        request.AddHeader("Content-Type", "application/json")
        request.AddParameter("application/json", Json, ParameterType.RequestBody)
        Dim response As IRestResponse = client.Execute(request)


        ' Only HTTP 200 counts as reaching the API. Any other status, including a request that
        ' never connected, gives the fixed connection text without reading the body.
        If response.StatusCode = HttpStatusCode.OK Then
            Dim objSSO As ResponseSso = JsonConvert.DeserializeObject(Of ResponseSso)(response.Content)
            If objSSO.code = ResponseCode.Success Then
                Return "Thay đổi thành công"
            Else
                Return objSSO.message
            End If
        Else
            Return "Hiện tại không kết nối được api, vui lòng thử lại!!"
        End If
    End Function
    ''' <summary>
    ''' Sends Json as the body of a POST. On HTTP 200 it returns the reply body unparsed, so the
    ''' caller must read its code. Any other status returns the same fixed text as ChangePassword,
    ''' which comes back as a plain string like a body would.
    ''' </summary>
    Public Function CreateUser(Json As String) As String
        Dim client As RestClient = New RestClient(_LinkApiSSO & "sso/api/user/insert")
        client.Timeout = -1
        Dim request As RestRequest = New RestRequest(Method.POST)
        request.AddHeader("Content-Type", "application/json")
        request.AddParameter("application/json", Json, ParameterType.RequestBody)
        Dim response As IRestResponse = client.Execute(request)

        If response.StatusCode = HttpStatusCode.OK Then
            Return response.Content
        Else
            Return "Hiện tại không kết nối được api, vui lòng thử lại!!"
        End If
    End Function

End Module
