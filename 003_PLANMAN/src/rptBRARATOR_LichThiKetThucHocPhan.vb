''' <summary>This school's end-of-module exam timetable, built in code: the rows of the caller's table under its title lines.</summary>
Public Class rptBRARATOR_LichThiKetThucHocPhan
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        ShowTable(dt, TitleOf(dt))
    End Sub
End Class
