''' <summary>An exam document of the exam screens, built in code: the rows of the caller's table under its Tieu_de1.</summary>
Public Class rptPhieuChamThiTheoSoPhach
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        ShowTable(dt, TitleOf(dt), "#", "So_phach|Số phách|1.5", "Tui_so|Túi số|1", "So_phong|Phòng|1.5")
    End Sub
End Class
