''' <summary>The attendance list of a postgraduate credit class, with So_cot blank columns for the sessions.</summary>
Public Class rptDanhSachDiemDanhLopTinChiSDH_PELRINO
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable)
        MyBase.New(dt, "Ma_sv:Mã HV;Ho_dem:Họ đệm;Ten:Tên;Ngay_sinh:Ngày sinh;Ten_lop:Lớp;" &
                   String.Join(";", Enumerable.Range(1, If(dt.Columns.Contains("So_cot") AndAlso dt.Rows.Count > 0, CInt(dt.Rows(0)("So_cot")), 15)).Select(Function(i) "+B" & i & ":" & i)),
                   {"DANH SÁCH ĐIỂM DANH"}.Concat(TitlesOf(dt)).ToArray())
    End Sub
End Class
