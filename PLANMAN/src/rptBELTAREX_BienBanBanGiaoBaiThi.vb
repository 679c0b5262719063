''' <summary>An exam document of the exam screens, built in code: the rows of the caller's table under its Tieu_de1.</summary>
Public Class rptBELTAREX_BienBanBanGiaoBaiThi
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        ShowTable(dt, FirstValue(dt, "Tieu_de1"), "#", "Ky_hieu|Mã môn|1", "Ten_mon|Môn thi|2.5", "Ten_phong|Phòng thi|1", "So_phong|Phòng học|1", "So_sv|Số SV|0.7", "Tieu_de_can_bo_coi_thi|Cán bộ coi thi|3")
    End Sub
End Class
