''' <summary>The timetable of a faculty's credit classes, one row per session.</summary>
Public Class rptThoiKhoaBieuTheoKhoa_PELRINO
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)
        MyBase.New(dt, "Ky_hieu:Mã HP;Ten_lop_hp:Lớp học phần;So_tin_chi:Số TC;Loai_lop:Loại;Si_so:Sĩ số;Thu:Thứ;Tiets:Tiết;So_phong:Phòng;Ho_ten:Giảng viên;Giai_doan:Thời gian",
                   {"THỜI KHÓA BIỂU " & If(dt.Rows.Count > 0, dt.Rows(0)("Ten_khoa").ToString().ToUpper(), ""), Tieu_de})
    End Sub
End Class
