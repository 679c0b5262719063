' Fills a DevExpress exam-schedule report from a DataTable. The constructor sets the data source,
' the period title and the heading and signature labels from global values, then calls Binding to
' attach detail cells to columns. Binding binds against Me.DataSource, so it must run after the
' DataSource is assigned.
Imports DevExpress.XtraReports.UI

Public Class rptPELRINO_LichThiTheoLopTinChi
    Public Sub New(ByVal dt As DataTable,
                   ByVal Tieu_de_dot As String)
        InitializeComponent()
        Me.DataSource = dt
        Me.Tieu_de_dot.Text = Tieu_de_dot
        Me.Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Me.Tieu_de_chuc_danh1.Text = gTieu_de_chuc_danh1
        Me.Tieu_de_nguoi_ky1.Text = gTieu_de_nguoi_ky1
        Me.Tieu_de_chuc_danh2.Text = gTieu_de_chuc_danh2
        Me.Tieu_de_nguoi_ky2.Text = gTieu_de_nguoi_ky2
        ' The signing-place label is the global text with GetReportDate() appended.
        Me.Tieu_de_noi_ky.Text = gTieu_de_noi_ky & GetReportDate()
        Binding()
    End Sub

    Sub Binding()
        ' Exam dates print as two-digit day and month with a four-digit year.
        Me.Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Me.Cathi_Giothi.DataBindings.Add("Text", Me.DataSource, "Cathi_Giothi")
        Me.Ten_lop_hp.DataBindings.Add("Text", Me.DataSource, "Ten_lop_hps")
        Me.So_tin_chi.DataBindings.Add("Text", Me.DataSource, "So_tin_chi")
        Me.Ten_hinh_thuc.DataBindings.Add("Text", Me.DataSource, "Ten_hinh_thuc")
        Me.Thoi_gian_lam_bai.DataBindings.Add("Text", Me.DataSource, "Thoi_gian_lam_bai")
        Me.So_tin_chi.DataBindings.Add("Text", Me.DataSource, "So_tin_chi")
        ' The SLSV cell shows the Si_so_da_chia column.
        Me.SLSV.DataBindings.Add("Text", Me.DataSource, "Si_so_da_chia")
        Me.Ten_phong.DataBindings.Add("Text", Me.DataSource, "Ten_phong")
        Me.So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
    End Sub
End Class
