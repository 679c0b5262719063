''' <summary>
''' The attendance list of one credit class under rptDanhSachDiemDanh_ALL: its students
''' (STU_DanhSachLopTinChi_LoadByLop) headed by the course and the class with its timetable.
''' </summary>
Public Class rptDanhSachDiemDanh
    Inherits rptDanhSachBang

    Public Sub Binding(dt As DataTable, TenMon As String, TenLopTC As String)
        ShowTable(dt, "DANH SÁCH ĐIỂM DANH" & vbCrLf & "Môn: " & TenMon & " - Lớp: " & TenLopTC,
                  "#|STT|0.5", "Ma_sv|Mã SV|1.2", "Ho_dem|Họ đệm|2", "Ten|Tên|1", "Ngay_sinh|Ngày sinh|1.2", "Ten_lop|Lớp|1.5", "Ghi_chu|Ghi chú|1.5")
    End Sub
End Class
