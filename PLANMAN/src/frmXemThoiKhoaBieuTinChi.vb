''' <summary>Shows one candidate timetable (a table of sessions) in the class timetable viewer.</summary>
Public Class frmXemThoiKhoaBieuTinChi
    Inherits lorlaVia_ViewTkbLop

    Public Sub New(ByVal dt As DataTable)
        MyBase.New(dt, "THỜI KHÓA BIỂU")
        Text = "Xem thời khóa biểu"
    End Sub
End Class
