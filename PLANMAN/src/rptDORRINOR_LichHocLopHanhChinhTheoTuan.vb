''' <summary>The timetable of an administrative class by subject: one row per subject, one column per weekday.</summary>
Public Class rptDORRINOR_LichHocLopHanhChinhTheoTuan
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable)
        MyBase.New(dt, "Ten_mon:Học phần;Ho_ten:Giảng viên;So_phong:Phòng;T0:Thứ 2;T1:Thứ 3;T2:Thứ 4;T3:Thứ 5;T4:Thứ 6;T5:Thứ 7")
    End Sub
End Class
