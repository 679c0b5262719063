''' <summary>The sheet for the final exam marks of a credit class's students.</summary>
Public Class rptDanhSachDiemCuoiKy
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)
        MyBase.New(dt, "Ma_sv:Mã SV;Ho_ten:Họ và tên;Ngay_sinh:Ngày sinh;+So_to:Số tờ;+Diem_so:Điểm số;+Diem_chu:Điểm chữ;+Ky_ten:Ký tên;+Ghi_chu:Ghi chú",
                   {Tieu_de, rptDanhSachDiemDanhTN.TieuDeLop(dt)}, False)
    End Sub
End Class
