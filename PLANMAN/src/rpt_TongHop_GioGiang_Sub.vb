' Numbers each detail row and binds its cells to data source columns. The counter i is reset to 0
' when printing begins and raised as each row prints, its value going into STT. DataSource must be
' set before binding is called, because binding reads it at that moment.
Imports DevExpress.XtraReports.UI

Public Class rpt_TongHop_GioGiang_Sub
    ''' <summary>
    ''' Row counter shared by both BeforePrint handlers; it holds the number of the row printed
    ''' last.
    ''' </summary>
    Dim i As Integer = 0
    ''' <summary>
    ''' Numbering starts again at 1 each time the sub-report prints, once per lecturer.
    ''' </summary>
    Private Sub Report_BeforePrint(sender As Object, e As Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        i = 0
    End Sub
    Private Sub Detail_BeforePrint(sender As Object, e As Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        i += 1
        ' The Integer turns into text implicitly, so the third row shows "3".
        STT.Text = i
    End Sub
    Public Sub binding()
        Mon_hoc.DataBindings.Add("Text", DataSource, "Ten_mon")
        Ten_lop.DataBindings.Add("Text", DataSource, "Ten_lop")
        He_so_lop.DataBindings.Add("Text", DataSource, "He_so")
        So_sinhvien.DataBindings.Add("Text", DataSource, "So_sinhvien")
        So_tiet_mon.DataBindings.Add("Text", DataSource, "Tong_tiet")
        So_tiet_thuc_day.DataBindings.Add("Text", DataSource, "So_tiet")
        So_tiet_HD.DataBindings.Add("Text", DataSource, "SoTiet_HD_SV")
        Tong_tiet_quy_doi.DataBindings.Add("Text", DataSource, "TongTiet_Da_QuyDoi")
    End Sub
End Class
