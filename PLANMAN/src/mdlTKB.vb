' Public module fields hold program-wide state, so all code in the project shares one timetable
' object, event lists, week plan and DataTables. Most fields start as Nothing and must be assigned
' before use.
Option Explicit On
Imports TimeEdit
Imports ESS.Bussines
Module mdlTKB

    Public gbllThoiKhoaBieu As ThoiKhoaBieu_OISP
    Public gListSuKien As List(Of Su_kienModel)
    ''' <summary>
    ''' Unlike gListSuKien, these two lists are created empty at startup, so callers can add to them
    ''' without creating them first.
    ''' </summary>
    Public gListSuKienThayDoi As New List(Of Su_kienModel)
    Public gListSuKienReThayDoi As New List(Of Su_kienModel)

    Public gListLopTinChi As List(Of LopTinChiModel)

    ''' <summary>
    ''' The flag starts as False and both ids start at zero.
    ''' </summary>
    Public gStart As Boolean = False
    Public gID_lop_tc As Integer = 0
    Public gID As Integer = 0


    Public gkhTuan As KeHoachTuan_BLL
    Public gdtLichBanGiaoVien As DataTable
    Public gdtLichBanPhongHoc As DataTable

    Public gdtLichBanNgayNghi As DataTable
    Public gdtGioHoc As DataTable
    Public gdtTiets As DataTable


    'Khai bao du lieu khung gio 
    Public gkhMonCT As KehoachMonChiTiet_BLL


End Module
