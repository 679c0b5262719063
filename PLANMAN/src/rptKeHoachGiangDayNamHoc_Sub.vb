''' <summary>
''' The teaching plan of one class under rptKeHoachGiangDayNamHoc: its caller passes the class's table to Binding.
''' </summary>
Public Class rptKeHoachGiangDayNamHoc_Sub
    Inherits rptDanhSachBang

    Public Sub Binding(dt As DataTable)
        ShowTable(dt, "")
    End Sub
End Class
