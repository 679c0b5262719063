''' <summary>An exam document of the exam screens, built in code: the rows of the caller's table under its Tieu_de1.</summary>
Public Class rptPhieuXacNhanHienTrangDeThi
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        ShowTable(dt, FirstValue(dt, "Tieu_de1"), "#", "Tieu_de_phong|Phòng|2.5", "Ten_mon|Môn thi|2.5", "Ngay_thi|Ngày thi|1", "Gio_thi|Giờ thi|0.8", "Thoi_gian_lam_bai|Phút|0.6", "So_luong|Số SV|0.6", "Ten_lop|Lớp|1.5", "Khoa_hoc|Khóa|0.6")
    End Sub
End Class
