''' <summary>An exam document of the exam screens, built in code: the rows of the caller's table under its Tieu_de1.</summary>
Public Class rptBELTAREX_BienBanBanGiaoBaiThi
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        ShowTable(dt, FirstValue(dt, "Tieu_de1"))
    End Sub
End Class
