''' <summary>This school's end-of-module exam timetable, built in code: the rows of the caller's table under its title lines.</summary>
Public Class rptBRARATOR_LichThiKetThucHocPhan
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        ShowCandidates(dt, "Ngay_thi|Ngày thi|1", "Ca_thi|Ca|0.5", "So_phong|Phòng|0.8")
    End Sub
End Class
