''' <summary>This school's marking sheet of one bag, by anonymised code, built in code: the rows of the table under the given title.</summary>
Public Class rptBRILERIX_PhieuChamThiTheoSoPhach
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable, Tieu_de As String)
        ShowTable(dt, Tieu_de, "#", "So_phach|Số phách|1.5", "Tui_so|Túi số|1", "So_phong|Phòng|1.5")
    End Sub
End Class
