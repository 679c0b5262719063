''' <summary>The exam screens' confirmation of the papers' state, built in code: a sheet for each room under the school and its Tieu_de_phong.</summary>
Public Class rptPhieuXacNhanHienTrangDeThi
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        GetReportHeader()
        ShowTable(dt, String.Join(vbCrLf, {gTieu_de_ten_bo, gTieu_de_ten_truong, "[Tieu_de_phong]"}.Where(Function(t) t <> "")), "#", "Ten_mon|Môn thi|2.5", "Ngay_thi|Ngày thi|1", "Gio_thi|Giờ thi|0.8", "Thoi_gian_lam_bai|Phút|0.6", "So_luong|Số SV|0.6", "Ten_lop|Lớp|1.5", "Khoa_hoc|Khóa|0.6")
        ShowSheets("Tieu_de_phong")
    End Sub
End Class
