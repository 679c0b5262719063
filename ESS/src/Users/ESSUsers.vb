' The signed-in user (mdlCommon.gobjUser) and the user's rights, as loaded by ESS.Bussines.Users_Bussines.
Namespace ESS.Objects

    ''' <summary>Rights of a user on one function (SYS_Quyen.ID_quyen = gFunctionID).</summary>
    Public Class ESSUsersQuyen
        Public Property ID_quyen As Integer
        Public Property Xem As Boolean
        Public Property Them As Boolean
        Public Property Sua As Boolean
        Public Property Xoa As Boolean
    End Class

    ''' <summary>The rights of a user, one entry per function.</summary>
    Public Class ESSUsersQuyenCollection
        Private ReadOnly mItems As New List(Of ESSUsersQuyen)

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Public ReadOnly Property Quyen(idx As Integer) As ESSUsersQuyen
            Get
                Return mItems(idx)
            End Get
        End Property

        Public Sub Add(q As ESSUsersQuyen)
            mItems.Add(q)
        End Sub

        ''' <summary>Index of the entry of function ID_quyen, or -1 when the user has no right on it.</summary>
        Public Function Tim_idx(ID_quyen As Integer) As Integer
            Return mItems.FindIndex(Function(q) q.ID_quyen = ID_quyen)
        End Function
    End Class

    ''' <summary>The administrative classes (STU_Lop.ID_lop) that a user may see.</summary>
    Public Class ESSUsersLopAccess
        Private ReadOnly mLops As New List(Of Integer)

        Public Sub New(dsID_lop As String)
            For Each s As String In If(dsID_lop, "").Split(","c)
                Dim id As Integer
                If Integer.TryParse(s.Trim(), id) AndAlso Not mLops.Contains(id) Then mLops.Add(id)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mLops.Count
            End Get
        End Property

        Public ReadOnly Property UsersLopAcess(idx As Integer) As Integer
            Get
                Return mLops(idx)
            End Get
        End Property
    End Class

    ''' <summary>A user of the program (SYS_NguoiDung). UserID is the user's PLAN_GiaoVien.ID_cb.</summary>
    Public Class ESSUsers
        Public Property UserID As String = ""
        Public Property UserName As String = ""
        Public Property FullName As String = ""
        Public Property ID_dv As Integer
        Public Property ID_khoa As Integer
        Public Property ID_Bomon As Integer
        Public Property ID_phong As Integer
        ''' <summary>Comma-separated ID_lop / ID_dt that the user's scope is limited to ("" = all).</summary>
        Public Property dsID_lop As String = ""
        Public Property dsID_dt As String = ""
        ''' <summary>Subjects (ID_mon) the user teaches; Nothing when the user's scope is not limited to them.</summary>
        Public Property dtPhamViMonDay As DataTable
        Public Property ESSQuyen As New ESSUsersQuyenCollection

        Public ReadOnly Property LopAaccess As ESSUsersLopAccess
            Get
                Return New ESSUsersLopAccess(dsID_lop)
            End Get
        End Property
    End Class

End Namespace

Namespace ESS.Utility
    ''' <summary>The rights table of a screen (callers only create it).</summary>
    Public Class BangQuyenHan
    End Class
End Namespace
