''' <summary>An exam document of the exam screens, built in code: the rows of the caller's table under its Tieu_de1.</summary>
Public Class rptDanhSachSinhVienTheoSoPhach
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        ShowTable(dt, TitleOf(dt), "#", "So_phach|Số phách|1", "Ma_sv|Mã SV|1.2", "Ho_ten|Họ và tên|2.5", "Ngay_sinh|Ngày sinh|1.2", "So_phong|Phòng|1.2")
    End Sub
End Class
