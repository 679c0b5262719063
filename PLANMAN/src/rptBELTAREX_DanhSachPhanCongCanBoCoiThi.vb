''' <summary>The invigilators assigned to the exam rooms of one campus on one exam day.</summary>
Public Class rptBELTAREX_DanhSachPhanCongCanBoCoiThi
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de_ky_thi As String, ByVal Tieu_de_dia_diem As String, ByVal Tieu_de_ngay_thi As String)
        MyBase.New(dt, "Ky_hieu:Mã HP;Ten_mon:Học phần;Ten_phong:Phòng thi;So_phong:Phòng;Gio_bat_dau:Giờ thi;Si_so:Số SV;Ma_cb1:Mã CB 1;Giao_vien1:Cán bộ coi thi 1;Ma_cb2:Mã CB 2;Giao_vien2:Cán bộ coi thi 2",
                   {"DANH SÁCH PHÂN CÔNG CÁN BỘ COI THI", Tieu_de_ky_thi, Tieu_de_dia_diem, Tieu_de_ngay_thi})
    End Sub
End Class
