''' <summary>The credit classes with their timetable and weeks, ordered by Order_by (subject or teacher) when given.</summary>
Public Class rptBELTAREX_DanhSachLopHocPhan_TKB
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Order_by As String)
        MyBase.New(Sorted(dt, Order_by), "Ten_mon_ky_hieu:Học phần;Ky_hieu_lop_tc:Mã lớp;Ten_lop_hp:Lớp học phần;So_tin_chi:Số TC;Si_so:Sĩ số;Ho_ten:Giảng viên;TKB:Thứ, tiết, phòng;Tuan_hoc:Tuần học",
                   {"DANH SÁCH LỚP HỌC PHẦN VÀ THỜI KHÓA BIỂU"})
    End Sub

    Private Shared Function Sorted(ByVal dt As DataTable, ByVal Order_by As String) As DataTable
        If Order_by <> "" Then dt.DefaultView.Sort = Order_by
        Return dt
    End Function
End Class
