Imports ESS.Objects

Namespace ESS.Bussines
    ' The timetable of the SYVEREL screens: the same engine as ThoiKhoaBieu_OISP.
    Public Class ThoiKhoaBieu_SYVEREL
        Inherits ThoiKhoaBieu_OISP

        Public Sub New()
        End Sub

        Public Sub New(Ky_dang_ky As Integer, Tu_tuan As Integer, Den_tuan As Integer, Tuan_thu As Integer, LoadAll As Boolean)
            MyBase.New(Ky_dang_ky, Tu_tuan, Den_tuan, Tuan_thu, LoadAll)
        End Sub

        Public Sub New(Ky_dang_ky As Integer, Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer, Tuan_thu As Integer, LoadAll As Boolean)
            MyBase.New(Ky_dang_ky, Tu_nam, Den_nam, Tu_tuan, Den_tuan, Tuan_thu, LoadAll)
        End Sub
    End Class

    ' The session writes of the SYVEREL screens: those of SuKien_TinChi_OISP, without a loaded list.
    Public Class SuKien_TinChi_SYVEREL
        Inherits SuKien_TinChi_OISP
    End Class
End Namespace
