''' <summary>The detailed exam timetable of the exam-room screen: the exam timetable (rptLichThi) of the view's rows serves.</summary>
Public Class rptLichThiChiTiet
    Inherits rptLichThi

    Public Sub New(dv As DataView, Tieu_de As String, Tieu_de_phu As String)
        MyBase.New(dv.ToTable(), Tieu_de, Tieu_de_phu)
    End Sub
End Class
