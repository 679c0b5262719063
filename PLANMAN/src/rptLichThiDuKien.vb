''' <summary>The planned exam schedule of an exam period with its invigilators, one row per exam room.</summary>
Public Class rptLichThiDuKien
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)
        MyBase.New(dt, "Ngay_thi:Ngày thi;Thoi_gian:Giờ thi;Thoi_gian_lam_bai:Số phút;Ky_hieu:Mã HP;Ten_mon:Học phần;Ten_hinh_thuc:Hình thức;Ten_phong:Phòng thi;Si_so:Số SV;Giao_vien1:Cán bộ coi thi 1;Giao_vien2:Cán bộ coi thi 2;Ten_khoa:Khoa",
                   {Tieu_de})
    End Sub
End Class
