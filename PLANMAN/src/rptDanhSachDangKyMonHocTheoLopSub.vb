''' <summary>
''' The course list under rptDanhSachDangKyMonHocTheoLop: its caller fills DataSource with two courses a row
''' (TT1, Ky_hieu1, Ten_mon1, So_tin_chi1 on the left, TT2... on the right) and calls Binding.
''' </summary>
Public Class rptDanhSachDangKyMonHocTheoLopSub
    Inherits rptDanhSachBang

    Public Sub Binding()
        ShowTable(TryCast(DataSource, DataTable), "",
                  "TT1|TT|0.5", "Ky_hieu1|Ký hiệu|1", "Ten_mon1|Tên môn|3", "So_tin_chi1|Số TC|0.7",
                  "TT2|TT|0.5", "Ky_hieu2|Ký hiệu|1", "Ten_mon2|Tên môn|3", "So_tin_chi2|Số TC|0.7")
    End Sub
End Class
