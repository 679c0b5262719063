Imports System.Configuration
Imports ESS.Bussines

''' <summary>
''' The program's start: settings, sign-in of the configured user, then the main window.
''' </summary>
Module Program
    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        mdlCommon.SetValues()
        gMa_truong = If(ConfigurationManager.AppSettings("MaTruong"), "")
        API.SSO.mdlCommonSSO.LinkApiSSO = If(ConfigurationManager.AppSettings("SsoApi"), API.SSO.mdlCommonSSO.LinkApiSSO)
        gUrl_SSO = If(ConfigurationManager.AppSettings("SsoAuthority"), "")
        If Not SignIn(If(ConfigurationManager.AppSettings("UserName"), "")) Then Return
        Application.Run(lorlaVia_Main)
    End Sub

    ''' <summary>
    ''' Loads the user and the user's rights in this subsystem from the database into gobjUser.
    ''' </summary>
    Public Function SignIn(ByVal userName As String) As Boolean
        Dim users As New Users_Bussines(gID_ph, userName)
        If users.Count = 0 Then
            Thongbao("Không tìm thấy người dùng """ & userName & """.", MsgBoxStyle.Critical, "Đăng nhập", ContentAlignment.MiddleCenter)
            Return False
        End If
        gobjUser = users.Users(0)
        Return True
    End Function
End Module
