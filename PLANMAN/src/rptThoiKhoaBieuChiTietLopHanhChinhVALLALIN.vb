''' <summary>The detailed term timetable of an administrative class, one row per session.</summary>
Public Class rptThoiKhoaBieuChiTietLopHanhChinhVALLALIN
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de_hoc_ky As String, ByVal Tieu_de_lop As String, ByVal Co_so As String)
        MyBase.New(dt, "Ky_hieu:Mã HP;Ten_mon:Tên học phần;So_tin_chi:Số TC;Ten_lop_hp:Lớp học phần;Tinh_chat:LT/TH;Si_so:Sĩ số;Thu:Thứ;Ca_hoc:Buổi;Tiet:Tiết BĐ;So_tiet:Số tiết;So_phong:Phòng;Ho_ten:Giảng viên;Tu_ngay:Từ ngày;Den_ngay:Đến ngày",
                   {Tieu_de_hoc_ky, Tieu_de_lop, Co_so})
    End Sub
End Class
