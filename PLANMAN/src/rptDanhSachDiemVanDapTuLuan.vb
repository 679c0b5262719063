''' <summary>A list of exam candidates, built in code from the caller's table (students, with the titles in its Tieu_de columns).</summary>
Public Class rptDanhSachDiemVanDapTuLuan
    Inherits rptDanhSachBang

    Public Sub New(dt As DataTable)
        ShowCandidates(dt)
    End Sub
End Class
