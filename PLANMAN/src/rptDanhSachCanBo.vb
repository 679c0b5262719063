''' <summary>
''' List of the staff (PLAN_GiaoVien) with their department, faculty, title and contact, as frmGiaoVienList reads them.
''' </summary>
Public Class rptDanhSachCanBo
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable)
        MyBase.New(dt, "Ma_cb:Mã cán bộ;Ho_ten:Họ tên;gioi_tinh:Giới tính;Ngay_sinh:Ngày sinh;Bo_mon:Bộ môn;ten_khoa:Khoa;hoc_ham:Học hàm;hoc_vi:Học vị;chuc_danh:Chức danh;Chuc_vu:Chức vụ;Dien_thoai:Điện thoại;Email:Email",
                   {"DANH SÁCH CÁN BỘ"})
    End Sub
End Class
