''' <summary>
''' The candidates of one exam room with their component marks, under rptDanhSachPhongThiKemDiemThanhPhan_MainReport:
''' dt holds the students and a column "TP.&lt;ID_thanh_phan&gt;" for each component that dtTP lists (ID_thanh_phan,
''' Ky_hieu, Ten_thanh_phan); dt's Tieu_de1 is the title.
''' </summary>
Public Class rptDanhSachPhongThiKemDiemThanhPhan
    Inherits rptDanhSachBang

    Public Sub Binding(dt As DataTable, dtTP As DataTable)
        Dim fields As New List(Of String) From {"#|STT|0.5", "So_bao_danh|SBD|0.8", "Ma_sv|Mã SV|1.2", "Ho_dem|Họ đệm|2", "Ten|Tên|1", "Ngay_sinh|Ngày sinh|1.2", "Ten_lop|Lớp|1.3"}
        If dtTP IsNot Nothing Then
            For Each r As DataRow In dtTP.Rows
                fields.Add("TP." & r("ID_thanh_phan").ToString() & "|" & r("Ky_hieu").ToString() & "|0.7")
            Next
        End If
        ShowTable(dt, FirstValue(dt, "Tieu_de1"), fields.ToArray())
    End Sub
End Class
