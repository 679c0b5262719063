''' <summary>The timetable of administrative classes laid across: one row per class and shift, one column per weekday.</summary>
Public Class rptTkbLopHanhChinhMauNgang_PRITELIX
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable)
        MyBase.New(dt, "Ten_lop:Lớp;Ten_ca:Buổi;T_0:Thứ 2;T_1:Thứ 3;T_2:Thứ 4;T_3:Thứ 5;T_4:Thứ 6;T_5:Thứ 7;T_6:Chủ nhật;Ghi_chu:Ghi chú")
    End Sub
End Class
