' Stores notifications in Plan_ThongBao and one row per recipient in Plan_ThongBao_NguoiNhan
' through ESSConnect's Connect, and marks recipient rows as read. NotificationInsert must run
' before NotificationReceiverInsert, because it writes the new notification key into
' obj.ID_thong_bao, which the recipient insert then reads. mdtNotificationUser is a module-wide
' copy of the current user's notifications, set only through GetDataNotificationUser. The
' read-marking methods consult it to skip database writes when nothing is unread. The classes
' below carry the notification fields and report layout settings, and CheckOsVersion maps the
' running Windows version to OsVersion values.
Imports ESSConnect

Module mdlNotification
  Private mdtLoaiThongBao As DataTable
  Private mdtCaoDoThongBao As DataTable
  ''' <summary>
  ''' Holds the current user's notification rows; while it is Nothing, NotificationUpdateRead writes
  ''' without checking and NotificationClearAll writes nothing.
  ''' </summary>
  Private mdtNotificationUser As DataTable

  Public Function NotificationInsert(obj As Notification) As Integer
    Dim param(7) As SqlClient.SqlParameter

    param(0) = New SqlClient.SqlParameter("@ID_cb_tao", gobjUser.UserID)
    param(1) = New SqlClient.SqlParameter("@Tieu_de", obj.Tieu_de)
    param(2) = New SqlClient.SqlParameter("@Noi_dung", obj.Noi_dung)
    param(3) = New SqlClient.SqlParameter("@Loai_thong_bao", obj.Loai_thong_bao)
    param(4) = New SqlClient.SqlParameter("@Cap_thong_bao", obj.Cap_thong_bao)
    param(5) = New SqlClient.SqlParameter("@Url", obj.Url)
    param(6) = New SqlClient.SqlParameter("@Param", obj.Param)
    param(7) = New SqlClient.SqlParameter("@Ngay_gui", obj.Ngay_gui)

    Dim query As String = "INSERT INTO [dbo].[Plan_ThongBao] 
      ([ID_cb_tao]
      ,[Tieu_de]
      ,[Noi_dung]
      ,[Loai_thong_bao]
      ,[Cap_thong_bao]
      ,[Url]
      ,[Param]
      ,[Ngay_gui])
VALUES
      (@ID_cb_tao
      ,@Tieu_de
      ,@Noi_dung
      ,@Loai_thong_bao
      ,@Cap_thong_bao
      ,@Url
      ,@Param
      ,@Ngay_gui)
SELECT @@IDENTITY"

    obj.ID_thong_bao = Connect.ExecuteScalar(query, param)
    Return obj.ID_thong_bao
  End Function

  ''' <summary>
  ''' Adds one recipient row for obj; obj.ID_thong_bao must already hold the key returned by
  ''' NotificationInsert, otherwise the row points at notification 0.
  ''' </summary>
  Public Function NotificationReceiverInsert(ID_cb As String, obj As Notification) As Integer
    Dim param(3) As SqlClient.SqlParameter

    param(0) = New SqlClient.SqlParameter("@ID_thong_bao", obj.ID_thong_bao)
    param(1) = New SqlClient.SqlParameter("@ID_cb_nhan", ID_cb)
    param(2) = New SqlClient.SqlParameter("@Ngay_nhan", SqlDbType.DateTime)
    ' A Notification whose Ngay_nhan was never set still holds the default Date (year 1), so that
    ' case is written as NULL rather than as a real receive time.
    If CDate(obj.Ngay_nhan.ToString()) = New Date Then
      param(2).Value = DBNull.Value
    Else
      param(2).Value = obj.Ngay_nhan
    End If
    param(3) = New SqlClient.SqlParameter("@Da_doc", obj.Da_doc)

    Dim query As String = "INSERT INTO [dbo].[Plan_ThongBao_NguoiNhan] 
      ([ID_thong_bao]
      ,[ID_cb_nhan]
      ,[Ngay_nhan]
      ,[Da_doc])
VALUES
      (@ID_thong_bao
      ,@ID_cb_nhan
      ,@Ngay_nhan
      ,@Da_doc)
SELECT @@IDENTITY"

    Return Connect.ExecuteScalar(query, param)
  End Function


  ''' <summary>
  ''' Removes the notification row first and then all of its recipient rows, as two separate
  ''' statements.
  ''' </summary>
  Public Function NotificationDelete(ID_thong_bao As Integer)
    'Xóa phần save tin nhắn
    Connect.Execute("DELETE Plan_ThongBao WHERE ID_thong_bao = " & ID_thong_bao)
    'Xóa phần save ng nhận
    Connect.Execute("DELETE Plan_ThongBao_NguoiNhan WHERE ID_thong_bao = " & ID_thong_bao)
  End Function
  ''' <summary>
  ''' ID is the recipient row key, so only that one recipient's copy is removed and the notification
  ''' itself stays.
  ''' </summary>
  Public Function NotificationReceiverDelete(ID As Integer)

    'Xóa phần save ng nhận
    Connect.Execute("DELETE Plan_ThongBao_NguoiNhan WHERE ID = " & ID)
  End Function

  ''' <summary>
  ''' Cập nhật đã đọc thông báo
  ''' </summary>
  Public Function NotificationUpdateRead(ID As Integer, Optional checkData As Boolean = True) As Boolean
    ' ID is the recipient row key; reading sets Da_doc and stamps Ngay_nhan with the server's
    ' current time.
    Dim query As String = "UPDATE Plan_ThongBao_NguoiNhan SET Da_doc = 1, Ngay_nhan = GETDATE() WHERE ID = " & ID
    ' With checkData False or no cached table, the update runs unconditionally and True is
    ' returned.
    If checkData = False Or IsNothing(mdtNotificationUser) Then
      Connect.Execute(query)
      Return True
    Else
      ' Otherwise the update runs only if the cache holds an unread row with this ID. For example,
      ' if row 12 is already Da_doc = True in the cache, False is returned and nothing is written.
      ' The cached row is not changed here, so repeating a call for an unread ID writes again.
      Dim row As DataRow = mdtNotificationUser.Select("Da_doc = False AND ID = " & ID).FirstOrDefault
      If IsNothing(row) = False Then
        Connect.Execute(query)
        Return True
      Else
        Return False
      End If
    End If
  End Function

  ''' <summary>
  ''' Marks every unread recipient row of the current user as read, but only when the cache exists
  ''' and shows at least one unread row; in every other case it returns False without touching the
  ''' database. Quotes in the user ID are doubled to fit the quoted SQL literal.
  ''' </summary>
  Public Function NotificationClearAll() As Boolean
    Dim query As String = String.Format("UPDATE Plan_ThongBao_NguoiNhan SET Da_doc = 1, Ngay_nhan = GETDATE() WHERE Da_doc = 0 AND ID_cb_nhan = '{0}'", Replace(gobjUser.UserID, "'", "''"))
    If IsNothing(mdtNotificationUser) = False Then
      Dim rows() As DataRow = mdtNotificationUser.Select("Da_doc = False")
      If rows.Length > 0 Then
        Connect.Execute(query)
        Return True
      End If
    End If

    Return False
  End Function
  ''' <summary>
  ''' Builds the type lookup (codes 1 to 5 with display names) on first call and returns that same
  ''' instance afterwards, so changes a caller makes to it are seen by all later callers.
  ''' </summary>
  Public Function GetLoaiThongBao() As DataTable
    If IsNothing(mdtLoaiThongBao) Then
      Dim dt As New DataTable

      dt.Columns.Add("Loai_thong_bao", GetType(Integer))
      dt.Columns.Add("Ten_loai", GetType(String))

      dt.Rows.Add(1, "Thông báo")
      dt.Rows.Add(2, "Cảnh báo")
      dt.Rows.Add(3, "Nhắc nhở")
      dt.Rows.Add(4, "Chú ý")
      dt.Rows.Add(5, "Nguy hiểm")

      mdtLoaiThongBao = dt

      Return mdtLoaiThongBao
    Else
      Return mdtLoaiThongBao
    End If
  End Function

  ''' <summary>
  ''' Same lazy pattern for urgency levels, codes 1 to 3.
  ''' </summary>
  Public Function GetCapDoThongBao() As DataTable
    If IsNothing(mdtCaoDoThongBao) Then
      Dim dt As New DataTable

      dt.Columns.Add("Cap_thong_bao", GetType(Integer))
      dt.Columns.Add("Ten_cap", GetType(String))

      dt.Rows.Add(1, "Bình thường")
      dt.Rows.Add(2, "Gấp")
      dt.Rows.Add(3, "Rất gấp")

      mdtCaoDoThongBao = dt

      Return mdtCaoDoThongBao
    Else
      Return mdtCaoDoThongBao
    End If
  End Function

  ''' <summary>
  ''' The only way the module's notification cache is filled or replaced.
  ''' </summary>
  Public Property GetDataNotificationUser As DataTable
    Get
      Return mdtNotificationUser
    End Get
    Set
      mdtNotificationUser = Value
    End Set
  End Property

  ''' <summary>
  ''' Inserts the notification, then fans it out with one INSERT ... SELECT. Each recipient is a
  ''' user holding a role whose permission row for ID_quyen has Them = 1 and whose PLAN_GiaoVien
  ''' record is Active, excluding the current user. DISTINCT keeps a user with several matching
  ''' roles to one row. ID_quyen 0 means gFunctionID. Ngay_nhan and Da_doc are left to the columns'
  ''' defaults. If the insert returns 0 or less, no recipients are added.
  ''' </summary>
  Public Sub NotificationInsertByQuyen(obj As Notification, Optional ID_quyen As Integer = 0)
    Dim ID_tb As Integer = NotificationInsert(obj)
    If ID_tb > 0 Then
      Dim query As String = "INSERT INTO Plan_ThongBao_NguoiNhan(ID_cb_nhan, ID_thong_bao) 
SELECT DISTINCT a.UserID AS ID_cb_nhan, " & ID_tb & " ID_thong_bao FROM SYS_NguoiDungVaiTro a JOIN 
SYS_VaiTroQuyen b ON a.ID_vai_tro = b.ID_vai_tro JOIN 
PLAN_GiaoVien c ON a.UserID = c.ID_cb 
" & String.Format("WHERE b.ID_quyen = {0} AND a.UserID <> '{1}'", IIf(ID_quyen = 0, gFunctionID, ID_quyen), Replace(gobjUser.UserID, "'", "''")) & "
AND c.Active = 1 AND b.Them = 1 "
      Connect.Execute(query)
    End If
  End Sub

  Public Function CheckOsVersion() As OsVersion
    Dim osInfo As System.OperatingSystem = System.Environment.OSVersion
    Dim osVer As System.Version = osInfo.Version()
    Dim osPlatform As System.PlatformID = osInfo.Platform
    ' Anything other than the NT platform is reported as Unknow before version numbers are
    ' examined.
    If osPlatform <> PlatformID.Win32NT Then Return OsVersion.Unknow

    ' Windows 7, 8 and 8.1 report 6.1, 6.2 and 6.3; any other pair, such as 6.0, falls through to
    ' Other.
    If osVer.Major = 6 And osVer.Minor = 1 Then
      Return OsVersion.Window7
    ElseIf osVer.Major = 6 And osVer.Minor = 2 Then
      Return OsVersion.Window8
    ElseIf osVer.Major = 6 And osVer.Minor = 3 Then
      Return OsVersion.Window81
    ElseIf osVer.Major = 10 And osVer.Minor = 0 Then
      ' Windows 10 and 11 both report 10.0 and differ only by build. For example, build 19045
      ' gives Window10 and build 22631 gives Window11.
      Select Case osVer.Build
        Case Is < 22000
          Return OsVersion.Window10
        Case Else
          Return OsVersion.Window11
      End Select
    Else
      Return OsVersion.Other
    End If
  End Function


  ''' <summary>
  ''' Returns at most 20 rows of notification and recipient columns joined for ID_cb, with quotes
  ''' doubled. Unread rows come first (Da_doc 0 sorts before 1), then the newest sent, then the
  ''' newest received. The query is requested with a five-minute cache expiry.
  ''' </summary>
  Public Async Function NotificationGetData(ID_cb As String) As Task(Of DataTable)
    'des: lấy nội dung thông báo theo người dùng
    Dim query As String = "SELECT TOP 20 * FROM PLAN_ThongBao a JOIN 
Plan_ThongBao_NguoiNhan b on a.ID_thong_bao = b.ID_thong_bao 
" & String.Format("WHERE b.ID_cb_nhan = '{0}'", Replace(ID_cb, "'", "''")) & "
ORDER BY b.Da_doc ASC, a.Ngay_gui DESC, b.Ngay_nhan DESC"

    Return Await Connect.SelectTableAsync(query, False, CacheConnect.CacheExpiryTime.FiveMinutes)
  End Function


End Module

''' <summary>
''' All fields start at empty or zero except ID_sv, which starts as Nothing.
''' </summary>
Public Class NotificationParam
  Public Hoc_ky As String = ""
  Public Nam_hoc As String = ""
  Public Ky_dang_ky As Integer = 0
  Public ID_lop_tc As Integer = 0
  Public ID_mon_tc As Integer = 0
  Public ID_sv As String
  Public ID_mon As Integer = 0
  Public ID_lop As Integer = 0

End Class

''' <summary>
''' The constructor defaults the creator to the current user, Url to gFunctionID, the send time to
''' now, and the type and level to their first members. Ngay_nhan keeps the default Date, which
''' NotificationReceiverInsert turns into NULL.
''' </summary>
Public Class Notification
  Dim mID_cb_tao, mID_cb_nhan, mTieu_de, mNoi_dung, mUrl, mParam As String
  Dim mLoai_thong_bao As LoaiThongBao
  Dim mCap_thong_bao As CapDoThongBao
  Dim mNgay_gui, mNgay_nhan As Date
  Dim mDa_doc As Boolean
  Dim mID_thong_bao As Integer

  Sub New()
    mID_cb_tao = gobjUser.UserID
    mTieu_de = ""
    mNoi_dung = ""
    mLoai_thong_bao = LoaiThongBao.ThongBao
    mCap_thong_bao = CapDoThongBao.BinhThuong
    mUrl = gFunctionID
    mParam = ""
    mNgay_gui = Date.Now
    mDa_doc = False

  End Sub


  ''' <summary>
  ''' Stays 0 until NotificationInsert assigns the new database key.
  ''' </summary>
  Public Property ID_thong_bao() As Integer
    Get
      Return mID_thong_bao
    End Get
    Set(ByVal value As Integer)
      mID_thong_bao = value
    End Set
  End Property


  Public Property Da_doc() As Boolean
    Get
      Return mDa_doc
    End Get
    Set(ByVal value As Boolean)
      mDa_doc = value
    End Set
  End Property

  Public Property Ngay_nhan() As Date
    Get
      Return mNgay_nhan
    End Get
    Set(ByVal value As Date)
      mNgay_nhan = value
    End Set
  End Property

  Public Property Ngay_gui() As Date
    Get
      Return mNgay_gui
    End Get
    Set(ByVal value As Date)
      mNgay_gui = value
    End Set
  End Property


  Public Property Param() As String
    Get
      Return mParam
    End Get
    Set(ByVal value As String)
      mParam = value
    End Set
  End Property


  Public Property Url() As String
    Get
      Return mUrl
    End Get
    Set(ByVal value As String)
      mUrl = value
    End Set
  End Property
  Public Property Cap_thong_bao() As CapDoThongBao
    Get
      Return mCap_thong_bao
    End Get
    Set(ByVal value As CapDoThongBao)
      mCap_thong_bao = value
    End Set
  End Property

  Public Property Loai_thong_bao() As LoaiThongBao
    Get
      Return mLoai_thong_bao
    End Get
    Set(ByVal value As LoaiThongBao)
      mLoai_thong_bao = value
    End Set
  End Property

  Public Property Noi_dung() As String
    Get
      Return mNoi_dung
    End Get
    Set(ByVal value As String)
      mNoi_dung = value
    End Set
  End Property

  Public Property Tieu_de() As String
    Get
      Return mTieu_de
    End Get
    Set(ByVal value As String)
      mTieu_de = value
    End Set
  End Property
  Public Property ID_cb_nhan() As String
    Get
      Return mID_cb_nhan
    End Get
    Set(ByVal value As String)
      mID_cb_nhan = value
    End Set
  End Property

  Public Property ID_cb_tao() As String
    Get
      Return mID_cb_tao
    End Get
    Set(ByVal value As String)
      mID_cb_tao = value
    End Set
  End Property

End Class

''' <summary>
''' Defaults: header rows are 30 high in Times New Roman 12, detail rows are 25 high in Times New
''' Roman 10, the page is not landscape, and both Active flags start False.
''' </summary>
Public Class OptionSettingReport
  Dim mHighHeader As Integer = 30
  Dim mFontHeader As String = "Times New Roman"
  Dim mFontSizeHeader As Integer = 12

  Dim mHighDetail As Integer = 25
  Dim mFontDetail As String = "Times New Roman"
  Dim mFontSizeDetail As Integer = 10

  Dim mLandscape As Boolean = False
  Dim mActiveDetail As Boolean = False
  Dim mActiveHeader As Boolean = False


  Public Property ActiveHeader() As Boolean
    Get
      Return mActiveHeader
    End Get
    Set(ByVal value As Boolean)
      mActiveHeader = value
    End Set
  End Property
  Public Property ActiveDetail() As Boolean
    Get
      Return mActiveDetail
    End Get
    Set(ByVal value As Boolean)
      mActiveDetail = value
    End Set
  End Property
  Public Property Landscape() As Boolean
    Get
      Return mLandscape
    End Get
    Set(ByVal value As Boolean)
      mLandscape = value
    End Set
  End Property
  Public Property FontSizeHeader() As Integer
    Get
      Return mFontSizeHeader
    End Get
    Set(ByVal value As Integer)
      mFontSizeHeader = value
    End Set
  End Property

  Public Property FontHeader() As String
    Get
      Return mFontHeader
    End Get
    Set(ByVal value As String)
      mFontHeader = value
    End Set
  End Property
  Public Property HighHeader() As Integer
    Get
      Return mHighHeader
    End Get
    Set(ByVal value As Integer)
      mHighHeader = value
    End Set
  End Property
  Public Property FontSizeDetail() As Integer
    Get
      Return mFontSizeDetail
    End Get
    Set(ByVal value As Integer)
      mFontSizeDetail = value
    End Set
  End Property

  Public Property FontDetail() As String
    Get
      Return mFontDetail
    End Get
    Set(ByVal value As String)
      mFontDetail = value
    End Set
  End Property
  Public Property HighDetail() As Integer
    Get
      Return mHighDetail
    End Get
    Set(ByVal value As Integer)
      mHighDetail = value
    End Set
  End Property

End Class
