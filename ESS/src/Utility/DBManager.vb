' ESS.DBManager.mdlCommon: the lists that the exam screens bind their look-ups to (registration rounds
' of a term, campuses, faculties, departments).
Imports System.Data.SqlClient

Namespace ESS.DBManager
    ''' <summary>
    ''' Each function returns a fresh DataTable straight from ESSConnect.Connect.SelectTable; the
    ''' module keeps no state between calls.
    ''' </summary>
    Public Module mdlCommon

        ''' <summary>Registration rounds (PLAN_HocKyDangKy_TC) of term Hoc_ky of year Nam_hoc, with the text Hien_thi.</summary>
        Public Function GetDot(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
            ' Hien_thi is built in SQL as round, term/year and the two dates in dd/mm/yyyy form
            ' (CONVERT style 103). The rows come sorted by Dot, and a Nothing Nam_hoc is sent as
            ' an empty string.
            Return ESSConnect.Connect.SelectTable(
                "SELECT a.Ky_dang_ky, a.Dot, a.Mo_ta_chi_tiet, a.Hoc_ky, a.Nam_hoc, a.Tu_ngay, a.Den_ngay, " &
                "CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " &
                "FROM PLAN_HocKyDangKy_TC a WHERE a.Hoc_ky = @Hoc_ky AND a.Nam_hoc = @Nam_hoc ORDER BY a.Dot",
                {New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", If(Nam_hoc, ""))})
        End Function

        Public Function GetCoSo() As DataTable
            ' The campus, faculty and department look-ups pass True and FiveMinutes to
            ' SelectTable, which GetDot does not. Each is sorted by its display name for the combo
            ' lists.
            Return ESSConnect.Connect.SelectTable("SELECT ID_co_so, Ma_co_so, Ten_co_so FROM dmCoSoDaoTao ORDER BY Ten_co_so", True,
                                                  ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        End Function

        Public Function GetKhoa() As DataTable
            Return ESSConnect.Connect.SelectTable("SELECT ID_khoa, Ma_khoa, Ten_khoa FROM dmKhoa ORDER BY Ten_khoa", True,
                                                  ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        End Function

        ''' <summary>
        ''' Each department row carries ID_khoa, so a department list can be narrowed to one
        ''' faculty.
        ''' </summary>
        Public Function GetBoMon() As DataTable
            Return ESSConnect.Connect.SelectTable("SELECT ID_bm, Ma_bo_mon, Bo_mon, ID_khoa FROM dmBoMon ORDER BY Bo_mon", True,
                                                  ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        End Function

    End Module
End Namespace
