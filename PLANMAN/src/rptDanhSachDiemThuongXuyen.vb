''' <summary>The sheet for the running marks (attendance, tests) of a credit class's students.</summary>
Public Class rptDanhSachDiemThuongXuyen
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)
        MyBase.New(dt, "Ma_sv:Mã SV;Ho_ten:Họ và tên;Ngay_sinh:Ngày sinh;+Diem_cc:Điểm CC;+Diem_kt1:Điểm KT1;+Diem_kt2:Điểm KT2;+Ghi_chu:Ghi chú",
                   {Tieu_de, rptDanhSachDiemDanhTN.TieuDeLop(dt)}, False)
    End Sub
End Class
