''' <summary>The exam results of one room, built in code (its _MainReport calls Binding(dt) for each room).</summary>
Public Class rptKetQuaThiLai
    Inherits rptDanhSachBang

    Public Sub Binding(dt As DataTable)
        ShowCandidates(dt, "Ngay_thi|Ngày thi|1", "Ca_thi|Ca|0.5", "So_phong|Phòng|0.8")
    End Sub
End Class
