''' <summary>
''' The training programme of one term under rptVELVORIA_ChuongTrinhDaoTaoTheoKy_MainReport: the term's table,
''' passed to Binding.
''' </summary>
Public Class rptVELVORIA_ChuongTrinhDaoTaoTheoKy
    Inherits rptDanhSachBang

    Public Sub Binding(dt As DataTable)
        ShowTable(dt, "")
    End Sub
End Class
