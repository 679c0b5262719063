''' <summary>The attendance list of a credit class, with So_cot blank columns for the sessions.</summary>
Public Class rptDanhSachDiemDanhLopTinChi
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String, ByVal So_cot As Integer)
        MyBase.New(dt, "Ma_sv:Mã SV;Ho_dem:Họ đệm;Ten:Tên;Ngay_sinh:Ngày sinh;Ten_lop:Lớp;" & String.Join(";", Enumerable.Range(1, So_cot).Select(Function(i) "+B" & i & ":" & i)),
                   {"DANH SÁCH ĐIỂM DANH", Tieu_de, If(dt.Rows.Count = 0, "", String.Format("Học phần: {0} - Lớp: {1} - Giảng viên: {2}", dt.Rows(0)("Ten_mon"), dt.Rows(0)("Ten_lop_hp"), dt.Rows(0)("Ho_ten_gv")))})
    End Sub
End Class
