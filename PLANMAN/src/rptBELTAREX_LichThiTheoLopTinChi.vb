' Builds a DevExpress report from a DataTable: the constructor sets the table as the data source,
' fills the header labels from its two title arguments and the footer labels from global values,
' then calls Binding to tie each detail label to a column.
Imports DevExpress.XtraReports.UI

Public Class rptBELTAREX_LichThiTheoLopTinChi

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de_nam_hoc As String, ByVal Tieu_de_thoi_gian As String)
        InitializeComponent()

        ' DataSource has to be set before Binding runs, because each binding passes DataSource as
        ' its source.
        DataSource = dt
        ' Tiêu đề trên báo cáo 
        Me.Tieu_de_nam_hoc.Text = Tieu_de_nam_hoc
        Me.Tieu_de_thoi_gian.Text = Tieu_de_thoi_gian
        ' Thông tin trường 
        Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' Thông tin ở cuối trang
        Tieu_de_chuc_danh1.Text = gTieu_de_chuc_danh1
        Tieu_de_nguoi_ky1.Text = gTieu_de_nguoi_ky1
        Tieu_de_chuc_danh2.Text = gTieu_de_chuc_danh2
        Tieu_de_nguoi_ky2.Text = gTieu_de_nguoi_ky2

        ' The signing-place text is the global prefix joined directly to GetReportDate's result,
        ' with no separator added.
        Tieu_de_noi_ky.Text = gTieu_de_noi_ky & GetReportDate()

        Binding()
    End Sub

    Public Sub Binding()
        Ten_khoa.DataBindings.Add("Text", DataSource, "Ten_khoa")
        Ky_hieu.DataBindings.Add("Text", DataSource, "Ky_hieu")
        ' The column bound here is Ten_lop_hps, which differs from the control name Ten_lop_hp.
        Ten_lop_hp.DataBindings.Add("Text", DataSource, "Ten_lop_hps")
        SLSV.DataBindings.Add("Text", DataSource, "Si_so_da_chia")
        ' The format string shows the value as two-digit day, two-digit month and four-digit year,
        ' separated by slashes.
        Ngay_thi.DataBindings.Add("Text", DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Ca_thi.DataBindings.Add("Text", DataSource, "Ky_hieu_ca_thi")
        Gio_thi.DataBindings.Add("Text", DataSource, "Gio_bat_dau")
        Ten_phong.DataBindings.Add("Text", DataSource, "So_phong")

        Ghi_chu.DataBindings.Add("Text", DataSource, "Ghi_chu")

        Ma_ca_thi.DataBindings.Add("Text", DataSource, "Ma_ca_thi")
    End Sub

End Class
