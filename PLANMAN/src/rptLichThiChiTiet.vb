''' <summary>The detailed exam timetable of the exam-room screen, built in code: one line per class exam with its rooms and invigilators.</summary>
Public Class rptLichThiChiTiet
    Inherits rptDanhSachBang

    Public Sub New(dv As DataView, Tieu_de As String, Tieu_de_phu As String)
        ShowTable(dv.ToTable(), Tieu_de & vbCrLf & Tieu_de_phu, "#", "Ten_lop|Lớp|1.2", "Ten_mon|Môn thi|2", "Ngay_thi|Ngày thi|1.3", "Phong_thi|Phòng thi (cán bộ coi thi)|2.5", "Hinh_thuc_thi|Hình thức|1")
    End Sub
End Class
