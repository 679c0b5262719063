' Turns a DataTable into a DevExpress report: the constructor makes the table the report's data
' source, then binds each label's Text to a column of it.
Imports DevExpress.XtraReports.UI
Public Class rptLichKiemTraDuKienKetThucHocPhan
    Sub New(dt As DataTable)
        InitializeComponent()
        Me.DataSource = dt
        ' Binding must run after DataSource is set, because each binding takes the DataSource
        ' value at the moment it is added.
        Binding()
    End Sub
    Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")

        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")

        ' This label reads the column Ngay_thi_info, not Ngay_thi, so the table must supply that
        ' name.
        Ngay_thi.DataBindings.Add("Text", DataSource, "Ngay_thi_info")
        Gio_bat_dau.DataBindings.Add("Text", DataSource, "Gio_bat_dau")
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        Ten_lops.DataBindings.Add("Text", DataSource, "Ten_lops")
        Thoi_gian_lam_bai.DataBindings.Add("Text", DataSource, "Thoi_gian_lam_bai")
        Ten_hinh_thuc.DataBindings.Add("Text", DataSource, "Ten_hinh_thuc")
        So_phong.DataBindings.Add("Text", DataSource, "So_phong")
        Giao_vien1.DataBindings.Add("Text", DataSource, "Giao_vien1")
        Giao_vien2.DataBindings.Add("Text", DataSource, "Giao_vien2")

    End Sub
End Class
