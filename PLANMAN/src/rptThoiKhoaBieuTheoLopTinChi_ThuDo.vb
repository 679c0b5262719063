''' <summary>The teaching timetable of the chosen credit classes, one row per class with its sessions listed.</summary>
Public Class rptThoiKhoaBieuTheoLopTinChi_ThuDo
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String, ByVal So As String)
        MyBase.New(dt, "Ten_mon:Học phần;So_tin_chi:Số TC;Ten_lop_hp:Lớp học phần;Ho_ten_gvs:Giảng viên;So_phongs:Phòng;Thus:Thứ (tiết);Ngays:Thời gian",
                   {So, Tieu_de})
    End Sub
End Class
