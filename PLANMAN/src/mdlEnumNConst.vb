Module mdlEnumNConst

    ''' <summary>
    ''' Members are numbered implicitly from 0, so reordering them changes their values.
    ''' </summary>
    Public Enum DatabaseType
        SQLServer
        Oralce9i
    End Enum

    Public Enum LoaiSuKien
        Them 'Add
        Sua 'Edit
        Xoa 'Delete
        DangNhap 'Login
        Xem 'View
    End Enum

End Module
