''' <summary>The term timetable of an administrative class, one row per course section.</summary>
Public Class rptThoiKhoaBieuLopHanhChinhVALLALIN
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de_hoc_ky As String, ByVal Tieu_de_lop As String, ByVal Dia_chi As String)
        MyBase.New(dt, "Ky_hieu:Mã HP;Ten_mon:Tên học phần;So_tin_chi:Số TC;Ten_lop_hp:Lớp học phần;Ma_co_so:Cơ sở;Thoi_gian_bat_dau:Bắt đầu;Thoi_gian_ket_thuc:Kết thúc;Ho_ten_gv:Giảng viên;Dien_thoai_gv:Điện thoại",
                   {Tieu_de_hoc_ky, Tieu_de_lop, Dia_chi})
    End Sub
End Class
