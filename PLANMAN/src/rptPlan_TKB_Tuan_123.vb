Imports DevExpress.XtraReports.UI
''' <summary>
''' The weekly class timetable (rptPlan_TKB_Tuan) with a note under the table, as
''' rptPlan_TKB_Tuan_GiangVien_123 is for teachers.
''' </summary>
Public Class rptPlan_TKB_Tuan_123
    Inherits rptPlan_TKB_Tuan

    Public Sub New(ByVal dv As DataView, ByVal Ten_khoa As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String,
                   ByVal Don_vi As String, ByVal Tieu_de As String, ByVal Ghi_chu As String)
        MyBase.New(dv, Ten_khoa, Hoc_ky, Nam_hoc, Tuan, Don_vi, Tieu_de)
        Dim footer As New ReportFooterBand With {.HeightF = 23}
        footer.Controls.Add(New XRLabel With {.Multiline = True, .Text = Ghi_chu, .WidthF = PageWidth - Margins.Left - Margins.Right, .HeightF = 23,
                                              .Font = New Font("Arial", 9.75!, FontStyle.Bold)})
        Bands.Add(footer)
    End Sub
End Class
