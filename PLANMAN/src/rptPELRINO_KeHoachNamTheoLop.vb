''' <summary>
''' The year's teaching plan of one faculty, class by class: term, class, subject, credits, theory and
''' practice periods and the lecturers (Ho_ten); frmKeHoachMonChiTietList_New exports one per faculty sheet.
''' </summary>
Public Class rptPELRINO_KeHoachNamTheoLop
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable)
        MyBase.New(dt, "Ten_he:Hệ;Chuyen_nganh:Chuyên ngành;Ten_lop:Lớp;Hoc_ky:Học kỳ;Ky_hieu:Mã môn;Ten_mon:Tên môn;So_hoc_trinh:Số TC;Ly_thuyet:LT;Thuc_hanh:TH;Ho_ten:Giảng viên",
                   {"KẾ HOẠCH NĂM HỌC THEO LỚP", If(dt.Rows.Count > 0, "Khoa: " & dt.Rows(0)("Ten_khoa").ToString(), "")})
    End Sub
End Class
