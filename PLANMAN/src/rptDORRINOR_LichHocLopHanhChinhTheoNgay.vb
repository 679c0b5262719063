''' <summary>The timetable of an administrative class by week: one row per week, a morning and an afternoon column per day.</summary>
Public Class rptDORRINOR_LichHocLopHanhChinhTheoNgay
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable)
        MyBase.New(dt, "Tuan_thu:Tuần;Thoi_gian:Thời gian;" & String.Join(";", Enumerable.Range(0, 6).Select(Function(t) String.Format(
                   "S{0}:Thứ {1} Sáng;C{0}:Thứ {1} Chiều", t, t + 2))))
    End Sub
End Class
