' A DevExpress report that prints a teacher's weekly timetable from a given DataSet. The
' constructor fills the header and signature labels from global values and the report date, sets
' the DataSet as data source, then calls Bingding to bind the timetable fields, and finally binds
' the report title and week from the TDBC table.
Imports DevExpress.XtraReports.UI

Public Class rptThoiKhoaBieuGiaoVien
    Private _ds As DataSet
    Public Sub New(ByVal ds As DataSet)
        MyBase.New()
        InitializeComponent()
        Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Tieu_de_ngay_ki.Text = GetReportDate()

        Tieu_de_chuc_danh1.Text = gTieu_de_chuc_danh1
        Tieu_de_chuc_danh2.Text = gTieu_de_chuc_danh2
        Tieu_de_chuc_danh3.Text = gTieu_de_chuc_danh3
        Tieu_de_nguoi_ki1.Text = gTieu_de_nguoi_ky1
        Tieu_de_nguoi_ki2.Text = gTieu_de_nguoi_ky2
        Tieu_de_nguoi_ki3.Text = gTieu_de_nguoi_ky3

        ' The data source must be set before Bingding runs, because every binding there reads
        ' DataSource.
        Me.DataSource = ds
        _ds = ds
        Bingding()
        Try
            ' Tuan already has a binding from Bingding, so this adds a second one. Any exception
            ' is swallowed, and the report is still built without these bindings.
            Tieu_de_bao_cao.DataBindings.Add("Text", DataSource, "TDBC.Tieu_de_bao_cao")
            Tuan.DataBindings.Add("Text", DataSource, "TDBC.Tuan_thu")
        Catch ex As Exception
        End Try

    End Sub

    Sub Bingding()
        Ho_ten.DataBindings.Add("Text", DataSource, "Ho_ten")
        Thoi_gian.DataBindings.Add("Text", DataSource, "Ca_hoc")
        Tuan.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan.Noi_dung")
        ' TKB columns 0 to 6 fill the Thu_2 to CN cells in order.
        Thu_2.DataBindings.Add("Text", DataSource, "TKB.0")
        Thu_3.DataBindings.Add("Text", DataSource, "TKB.1")
        Thu_4.DataBindings.Add("Text", DataSource, "TKB.2")
        Thu_5.DataBindings.Add("Text", DataSource, "TKB.3")
        Thu_6.DataBindings.Add("Text", DataSource, "TKB.4")
        Thu_7.DataBindings.Add("Text", DataSource, "TKB.5")
        CN.DataBindings.Add("Text", DataSource, "TKB.6")
        ' Date cells use Thu.1 to Thu.6 for Thu_2 to Thu_7 and Thu.0 for CN, each formatted as
        ' dd/MM/yyyy.
        nThu_2.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.1", "{0:dd/MM/yyyy}")
        nThu_3.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.2", "{0:dd/MM/yyyy}")
        nThu_4.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.3", "{0:dd/MM/yyyy}")
        nThu_5.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.4", "{0:dd/MM/yyyy}")
        nThu_6.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.5", "{0:dd/MM/yyyy}")
        nThu_7.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.6", "{0:dd/MM/yyyy}")
        nCN.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.0", "{0:dd/MM/yyyy}")
    End Sub

End Class
