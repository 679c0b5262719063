' Builds a DevExpress report from a DataTable given to the constructor, which becomes the report's
' data source; Binding then ties the Text of each named control to one column of that table.
Imports DevExpress.XtraReports.UI

Public Class rptIXLAVIO_ThongKeSVTTCDTatCaDiaDiem
    Public Sub New(ByVal dt As DataTable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' DataSource must be set before Binding runs, because every binding passes the current
        ' DataSource as its source object.
        Me.DataSource = dt

        ' Add any initialization after the InitializeComponent() call.
        Call Binding()
    End Sub
    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        ' The Noi_ky control shows the Ngay_thang_nam column, not a column named after the
        ' control.
        Noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", DataSource, "Tieu_de3")
        TenCoSo.DataBindings.Add("Text", DataSource, "Ten_co_so")
        ' HK1, HK2 and CaNam display the Tong_ky1, Tong_ky2 and Ca_nam columns.
        HK1.DataBindings.Add("Text", DataSource, "Tong_ky1")
        HK2.DataBindings.Add("Text", DataSource, "Tong_ky2")
        CaNam.DataBindings.Add("Text", DataSource, "Ca_nam")
    End Sub
End Class
