''' <summary>
''' A week's timetable of administrative classes: one row per class, a morning and an afternoon
''' column for each day of the week (dtNgays: ThuID, Thu, Ngay).
''' </summary>
Public Class rptLichHocLopHanhChinhTheoTuan
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal dtNgays As DataTable)
        MyBase.New(dt, "Ten_lop:Lớp;" & String.Join(";", dtNgays.Rows.Cast(Of DataRow).Select(Function(r) String.Format(
                   "T_{0}_C0:{1} {2:dd/MM} Sáng;T_{0}_C1:{1} {2:dd/MM} Chiều", r("ThuID"), r("Thu"), r("Ngay")))))
    End Sub
End Class
