''' <summary>This school's table of candidates against anonymised codes for one bag, two candidates a line, built in code.</summary>
Public Class rptBELTAREX_BangDoiChieuSoPhach
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        ShowTable(dt, If(FirstValue(dt, "Tui_so") = "", "", "TÚI SỐ " & FirstValue(dt, "Tui_so") & vbCrLf & FirstValue(dt, "Ten_mon")), "STT1|STT|0.5", "Ma_sv1|Mã SV|1.2", "So_phach1|Số phách|1", "Ghi_chu_thi1|Ghi chú|1",
                  "STT2|STT|0.5", "Ma_sv2|Mã SV|1.2", "So_phach2|Số phách|1", "Ghi_chu_thi2|Ghi chú|1")
    End Sub
End Class
