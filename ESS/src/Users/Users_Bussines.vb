' Loads users and their rights from the database (SYS_NguoiDung, SYS_NguoiDungVaiTro, SYS_VaiTroQuyen, SYS_Quyen).
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines

    ''' <summary>
    ''' Users_Bussines holds every active SYS_NguoiDung row with the given user name. The
    ''' constructor does all the loading, so Count and Users only read the list it filled; Count is
    ''' 0 when no active user matches.
    ''' </summary>
    Public Class Users_Bussines
        Private ReadOnly mUsers As New List(Of ESSUsers)

        ''' <summary>Loads the active user named UserName with the user's rights on the functions of
        ''' subsystem ID_phan_he (PLANMAN is 13).</summary>
        Public Sub New(ID_phan_he As Integer, UserName As String)
            ' The user name is sent as a SQL parameter, with Nothing turned into an empty string
            ' before it is passed.
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(
                "SELECT UserID, UserName, FullName, ID_dv, ID_khoa, ID_Bomon, ID_phong, dsID_lop, dsID_dt, Active " &
                "FROM SYS_NguoiDung WHERE UserName = @UserName",
                {New SqlParameter("@UserName", If(UserName, ""))}, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each r As DataRow In dt.Rows
                ' A NULL Active counts as active; a user is skipped only when Active holds a value
                ' that ToBool reads as false, such as 0.
                If Not IsDBNull(r("Active")) AndAlso Not ToBool(r("Active")) Then Continue For
                Dim u As New ESSUsers With {
                    .UserID = Text(r("UserID")),
                    .UserName = Text(r("UserName")),
                    .FullName = Text(r("FullName")),
                    .ID_dv = Num(r("ID_dv")),
                    .ID_khoa = Num(r("ID_khoa")),
                    .ID_Bomon = Num(r("ID_Bomon")),
                    .ID_phong = Num(r("ID_phong")),
                    .dsID_lop = Text(r("dsID_lop")),
                    .dsID_dt = Text(r("dsID_dt"))}
                LoadQuyen(u, ID_phan_he)
                ' The subject scope is looked up by UserID, the user's lecturer ID_cb, counting
                ' only rows whose isDelete is NULL or 0.
                Dim dtMon As DataTable = ESSConnect.Connect.SelectTable(
                    "SELECT DISTINCT ID_mon FROM PLAN_GiaoVienMonDay WHERE ID_cb = @ID_cb AND ISNULL(isDelete, 0) = 0",
                    {New SqlParameter("@ID_cb", u.UserID)}, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                ' dtPhamViMonDay is left Nothing when the lecturer has no such subject, which
                ' means the user's scope is not limited to subjects.
                If dtMon.Rows.Count > 0 Then u.dtPhamViMonDay = dtMon
                mUsers.Add(u)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mUsers.Count
            End Get
        End Property

        Public ReadOnly Property Users(idx As Integer) As ESSUsers
            Get
                Return mUsers(idx)
            End Get
        End Property

        ''' <summary>A right on a function is the OR of that right over the user's roles.</summary>
        Private Shared Sub LoadQuyen(u As ESSUsers, ID_phan_he As Integer)
            ' A user's roles are joined to their role rights, keeping only the functions of
            ' subsystem ID_phan_he. One function can therefore come back once per role.
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(
                "SELECT vq.ID_quyen, vq.Xem, vq.Them, vq.Sua, vq.Xoa FROM SYS_NguoiDungVaiTro nv " &
                "JOIN SYS_VaiTroQuyen vq ON vq.ID_vai_tro = nv.ID_vai_tro " &
                "JOIN SYS_Quyen q ON q.ID_quyen = vq.ID_quyen " &
                "WHERE nv.UserID = @UserID AND q.ID_phan_he = @ID_phan_he ORDER BY vq.ID_quyen",
                {New SqlParameter("@UserID", u.UserID), New SqlParameter("@ID_phan_he", ID_phan_he)}, False,
                ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each r As DataRow In dt.Rows
                Dim id As Integer = Num(r("ID_quyen"))
                ' Rows for the same ID_quyen are merged into one entry. For example, if role A
                ' gives function 5 only Xem and role B gives it only Sua, the result is one entry
                ' with Xem and Sua both true.
                Dim idx As Integer = u.ESSQuyen.Tim_idx(id)
                Dim q As ESSUsersQuyen
                If idx < 0 Then
                    q = New ESSUsersQuyen With {.ID_quyen = id}
                    u.ESSQuyen.Add(q)
                Else
                    q = u.ESSQuyen.Quyen(idx)
                End If
                q.Xem = q.Xem OrElse ToBool(r("Xem"))
                q.Them = q.Them OrElse ToBool(r("Them"))
                q.Sua = q.Sua OrElse ToBool(r("Sua"))
                q.Xoa = q.Xoa OrElse ToBool(r("Xoa"))
            Next
        End Sub

        Private Shared Function Text(v As Object) As String
            Return If(IsDBNull(v) OrElse v Is Nothing, "", v.ToString())
        End Function

        ''' <summary>
        ''' A value that is NULL or not a whole number gives 0, so 12.5 also reads as 0.
        ''' </summary>
        Private Shared Function Num(v As Object) As Integer
            Dim n As Integer
            Return If(Integer.TryParse(Text(v), n), n, 0)
        End Function

        Private Shared Function ToBool(v As Object) As Boolean
            If IsDBNull(v) OrElse v Is Nothing Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            Dim s As String = v.ToString().Trim()
            ' Only "1" or "true" in any letter case count as true. Any other text, such as "yes"
            ' or "-1", reads as false.
            Return s = "1" OrElse s.Equals("true", StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

End Namespace
