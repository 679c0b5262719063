''' <summary>
''' Prints a DevExpress report from a DataTable passed to the constructor, with its label controls
''' bound to the table's columns and rows grouped by the "Tuan" column. The constructor sets the
''' data source before calling Binding, then adds the grouping.
''' </summary>
Public Class rptVELVORIA_LichThiKetThucHocPhanPhongMay
    Sub New(ByVal dt As DataTable)
        InitializeComponent()
        ' Binding passes the current DataSource to each binding, so it has to be set first.
        Me.DataSource = dt
        Binding()
        Me.GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Tuan"))
    End Sub
    Public Sub Binding()
        Me.Tuan.DataBindings.Add("Text", DataSource, "Tuan")
        Me.Thu.DataBindings.Add("Text", DataSource, "Thu")
        ' Shows the date as two-digit day, two-digit month and four-digit year.
        Me.Ngay_thi.DataBindings.Add("Text", DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        ' Several controls show a column with a different name, such as Gio_thi showing
        ' Gio_bat_dau.
        Me.Gio_thi.DataBindings.Add("Text", DataSource, "Gio_bat_dau")
        Me.So_phong.DataBindings.Add("Text", DataSource, "So_phong")
        Me.So_luong.DataBindings.Add("Text", DataSource, "Si_so_da_chia")
        Me.Ten_lop.DataBindings.Add("Text", DataSource, "Ten_lops")
        Me.Ten_lop_hp.DataBindings.Add("Text", DataSource, "Ten_lop_hps")
        Me.Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        Me.Ky_hieu.DataBindings.Add("Text", DataSource, "Ky_hieu")

        ' The title and signature fields are bound to table columns too.
        Me.Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Me.Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Me.Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Me.Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        Me.Tieu_de_noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Me.Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Me.Tieu_de_chuc_danh1.DataBindings.Add("Text", DataSource, "Tieu_de_chuc_danh1")
    End Sub
End Class
