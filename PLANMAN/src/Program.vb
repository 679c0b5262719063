Imports System.Configuration
Imports ESS.Bussines

''' <summary>
''' The program's start: settings, sign-in of the configured user, then the main window.
''' </summary>
Module Program
    ''' <summary>
    ''' The culture the code is written for, a Vietnamese desktop's: dates day first (dd/MM/yyyy), as its SQL texts read
    ''' them (CONVERT(..., 103), or unconverted on the school's day-first server) and its headers print them; times on the
    ''' 24-hour clock, which the server reads (not vi-VN's SA/CH); numbers with a decimal point, as its SQL texts take them.
    ''' </summary>
    Public ReadOnly SchoolCulture As New Globalization.CultureInfo("vi-VN") With {.NumberFormat = Globalization.CultureInfo.InvariantCulture.NumberFormat}

    Sub New()
        SchoolCulture.DateTimeFormat.LongTimePattern = "HH:mm:ss"
        SchoolCulture.DateTimeFormat.ShortTimePattern = "HH:mm"
    End Sub

    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        SetUpProcess()
        mdlCommon.SetValues()
        gMa_truong = If(ConfigurationManager.AppSettings("MaTruong"), "")
        API.SSO.mdlCommonSSO.LinkApiSSO = If(ConfigurationManager.AppSettings("SsoApi"), API.SSO.mdlCommonSSO.LinkApiSSO)
        gUrl_SSO = If(ConfigurationManager.AppSettings("SsoAuthority"), "")
        If Not SignIn(If(ConfigurationManager.AppSettings("UserName"), "")) Then Return
        Application.Run(lorlaVia_Main)
    End Sub

    ''' <summary>
    ''' What the program finds on a school's desktop under .NET Framework, set for the whole process: the culture its code
    ''' is written for, and an error box for an exception that an event handler leaves, after which the user goes on.
    ''' </summary>
    Public Sub SetUpProcess()
        Threading.Thread.CurrentThread.CurrentCulture = SchoolCulture
        Globalization.CultureInfo.DefaultThreadCurrentCulture = SchoolCulture
        AddHandler Application.ThreadException, AddressOf ShowError
    End Sub

    ''' <summary>
    ''' Shows an error that an event handler left unhandled and lets the user go on, as .NET Framework's error dialog does.
    ''' </summary>
    Friend Sub ShowError(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Thongbao(e.Exception.Message, MsgBoxStyle.Critical, "Lỗi", ContentAlignment.MiddleCenter)
    End Sub

    ''' <summary>
    ''' Loads the user and the user's rights in this subsystem from the database into gobjUser, and the user's report titles.
    ''' </summary>
    Public Function SignIn(ByVal userName As String) As Boolean
        Dim users As New Users_Bussines(gID_ph, userName)
        If users.Count = 0 Then
            Thongbao("Không tìm thấy người dùng """ & userName & """.", MsgBoxStyle.Critical, "Đăng nhập", ContentAlignment.MiddleCenter)
            Return False
        End If
        gobjUser = users.Users(0)
        GetReportHeader()
        Return True
    End Function
End Module
