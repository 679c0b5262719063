''' <summary>The attendance list of a credit class: its students with blank columns for the sessions.</summary>
Public Class rptDanhSachDiemDanhTN
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable)
        MyBase.New(dt, "Ma_sv:Mã SV;Ho_ten:Họ và tên;Ngay_sinh:Ngày sinh;" & String.Join(";", Enumerable.Range(1, 10).Select(Function(i) "+B" & i & ":" & i)) & ";+Ky_ten:Ghi chú",
                   {"DANH SÁCH ĐIỂM DANH", TieuDeLop(dt)})
    End Sub

    ''' <summary>The subject, class and term of the list, from its first row.</summary>
    Friend Shared Function TieuDeLop(ByVal dt As DataTable) As String
        If dt.Rows.Count = 0 Then Return ""
        Dim r As DataRow = dt.Rows(0)
        Return String.Format("Học phần: {0} - Lớp: {1} - Học kỳ {2} năm học {3}", r("Ten_mon"), r("Ten_lop_hp"), r("Hoc_ky"), r("Nam_hoc"))
    End Function
End Class
