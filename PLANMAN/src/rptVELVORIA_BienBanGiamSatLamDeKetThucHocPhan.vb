' Builds a DevExpress report from the given DataTable: the constructor sets the data source, may
' resize two tables from global report options, binds each label to a column, then groups rows by
' the Tuan column.
Partial Public Class rptVELVORIA_BienBanGiamSatLamDeKetThucHocPhan
    Sub New(ByVal dt As DataTable)
        InitializeComponent()
        ' This must come before Binding, which passes Me.DataSource into every binding.
        Me.DataSource = dt
        ' The height is overridden only when the header option is active and differs from the
        ' designed height; otherwise the layout value stays.
        If gOptionSettingReport.ActiveHeader And gOptionSettingReport.HighHeader <> Me.XrTable1.HeightF Then
            Me.XrTable1.HeightF = gOptionSettingReport.HighHeader
        End If
        If gOptionSettingReport.ActiveDetail And gOptionSettingReport.HighDetail <> Me.XrTable2.HeightF Then
            Me.XrTable2.HeightF = gOptionSettingReport.HighDetail
        End If
        Call Binding()
        ' Each change of the Tuan value starts a new GroupHeader1 section.
        Me.GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Tuan"))
    End Sub
    Sub Binding()
        Tuan.DataBindings.Add("Text", Me.DataSource, "Tuan")
        Thu.DataBindings.Add("Text", Me.DataSource, "Thu")
        Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        ' Label and column names differ here: Gio_thi shows the Gio_bat_dau column.
        Gio_thi.DataBindings.Add("Text", Me.DataSource, "Gio_bat_dau")
        So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
        Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lops")
        Ten_lop_hp.DataBindings.Add("Text", Me.DataSource, "Ten_lop_hps")
        So_luong.DataBindings.Add("Text", Me.DataSource, "Si_so_da_chia")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")

        Tieu_de_noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")
        Tieu_de_chuc_danh1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh1")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
    End Sub
End Class
