' Builds a report from the DataTable passed to the constructor, binding each label's text to one
' column and grouping rows by the "Tuan" column. The table becomes the report's data source before
' any binding is made, because every binding reads it.
Imports DevExpress.XtraReports.UI

Public Class rptVELVORIA_LichThiKetThucHocPhan
    Public Sub New(dt As DataTable)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = dt
        ' Must follow the DataSource assignment, since Binding passes the current DataSource to
        ' each label.
        Binding()

        ' Rows that share a Tuan value appear together under the GroupHeader1 band, sorted
        ' ascending by default.
        GroupHeader1.GroupFields.Add(New GroupField("Tuan"))
    End Sub
    Sub Binding()
        Tuan.DataBindings.Add("Text", DataSource, "Tuan")
        Thu.DataBindings.Add("Text", DataSource, "Thu")
        ' The format string prints the date as day/month/year, so the fifth of March shows as
        ' 05/03 followed by the four-digit year.
        Ngay_thi.DataBindings.Add("Text", DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Gio_thi.DataBindings.Add("Text", DataSource, "Gio_bat_dau")
        So_phong.DataBindings.Add("Text", DataSource, "So_phong")
        Ten_lop_hps.DataBindings.Add("Text", DataSource, "Ten_lop_hps")
        Ten_lops.DataBindings.Add("Text", DataSource, "Ten_lops")
        So_luong.DataBindings.Add("Text", DataSource, "Si_so_da_chia")
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        Ky_hieu.DataBindings.Add("Text", DataSource, "Ky_hieu")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        Tieu_de_noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")
    End Sub
End Class
