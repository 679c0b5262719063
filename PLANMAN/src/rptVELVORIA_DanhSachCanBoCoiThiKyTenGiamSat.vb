''' <summary>
''' A DevExpress report that shows a DataTable by binding each designer control's Text to a named
''' column and grouping rows by the "Tuan" column. InitializeComponent must run before DataSource
''' and Binding, since Binding uses the designer-created controls and the assigned DataSource.
''' </summary>
Public Class rptVELVORIA_DanhSachCanBoCoiThiKyTenGiamSat
    Public Sub New(dt As DataTable)
        InitializeComponent()
        ' Binding passes DataSource to every binding, so it has to be set first.
        DataSource = dt
        Binding()
        ' A new group header starts whenever the Tuan value changes, so the table needs a column
        ' with exactly that name.
        GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Tuan"))
    End Sub
    Sub Binding()
        Tuan.DataBindings.Add("Text", DataSource, "Tuan")
        Thu.DataBindings.Add("Text", DataSource, "Thu")
        ' Shows the date as day/month/four-digit year.
        Ngay_thi.DataBindings.Add("Text", DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        ' Some controls read columns with other names, for example Gio_thi reads Gio_bat_dau.
        Gio_thi.DataBindings.Add("Text", DataSource, "Gio_bat_dau")
        So_phong.DataBindings.Add("Text", DataSource, "So_phong")
        So_luong.DataBindings.Add("Text", DataSource, "Si_so_da_chia")
        Ten_lop.DataBindings.Add("Text", DataSource, "Ten_lops")
        Ten_lop_hp.DataBindings.Add("Text", DataSource, "Ten_lop_hps")
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        Ky_hieu.DataBindings.Add("Text", DataSource, "Ky_hieu")
        Ho_ten1.DataBindings.Add("Text", DataSource, "Giao_vien1")
        Ten_khoa1.DataBindings.Add("Text", DataSource, "Ten_khoa1")
        Ho_ten2.DataBindings.Add("Text", DataSource, "Giao_vien2")
        Ten_khoa2.DataBindings.Add("Text", DataSource, "Ten_khoa2")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        ' Tieu_de_noi_ky takes its text from the Ngay_thang_nam column.
        Tieu_de_noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_chuc_danh1.DataBindings.Add("Text", DataSource, "Tieu_de_chuc_danh1")
    End Sub
End Class
