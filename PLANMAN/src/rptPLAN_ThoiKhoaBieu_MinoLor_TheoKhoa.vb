''' <summary>
''' This school's timetable of a faculty, built in code: the rows of the timetable grid's view under the ministry,
''' school, title and unit lines, with the place and the signers below.
''' </summary>
Public Class rptPLAN_ThoiKhoaBieu_MinoLor_TheoKhoa
    Inherits rptDanhSachBang

    Public Sub New(dv As DataView, Tieu_de_ten_bo As String, Tieu_de_ten_truong As String,
                   Tieu_de_chuc_danh1 As String, Tieu_de_chuc_danh2 As String, Tieu_de_chuc_danh3 As String, Tieu_de_chuc_danh4 As String,
                   Tieu_de_nguoi_ky1 As String, Tieu_de_nguoi_ky2 As String, Tieu_de_nguoi_ky3 As String, Tieu_de_nguoi_ky4 As String,
                   Tieu_de_noi_ky As String, Tieu_de As String, Tieu_de_don_vi As String)
        Landscape = True
        ShowTable(If(dv Is Nothing, Nothing, dv.ToTable()), String.Join(vbCrLf, Tieu_de_ten_bo, Tieu_de_ten_truong, Tieu_de, Tieu_de_don_vi),
                  "#|STT|0.5", "Ky_hieu|Mã học phần|1", "Ten_mon|Tên học phần|2", "So_hoc_trinh|Số tín chỉ|0.6", "Ten_lop_tc|Tên lớp tín chỉ|1.5",
                  "Giao_vien|Giáo viên|1.5", "Phong_hoc|Phòng học|1", "Thoi_gian|Thời gian|1.2", "Ten_lop_sinh_hoat|Lớp sinh hoạt|1.2", "Ten_khoa_quan_ly|Khoa quản lý|1.2")
        ShowFooter(Tieu_de_noi_ky, Tieu_de_chuc_danh1, Tieu_de_nguoi_ky1, Tieu_de_chuc_danh2, Tieu_de_nguoi_ky2,
                   Tieu_de_chuc_danh3, Tieu_de_nguoi_ky3, Tieu_de_chuc_danh4, Tieu_de_nguoi_ky4)
    End Sub
End Class
