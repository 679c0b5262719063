' Builds a weekly timetable report for a class from a DataSet. The constructor first fills the
' header labels from the shared values in mdlCommon, then sets the DataSet as the report's data
' source. It then binds the detail fields and hands the "Ghi_chu" table to a subreport. Last, it
' binds the title and week number from "TDBC".
Imports DevExpress.XtraReports.UI

Public Class rptThoiKhoaBieu_ChiTiet
    Dim _ds As DataSet
    Public Sub New(ByVal ds As DataSet)
        InitializeComponent()

        ' Tiêu đề báo cáo
        Tieu_de_ten_bo.Text = mdlCommon.gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = mdlCommon.gTieu_de_ten_truong
        Tieu_de_ngay_ki.Text = mdlCommon.gTieu_de_noi_ky & mdlCommon.GetReportDate()
        Tieu_de_chuc_danh1.Text = mdlCommon.gTieu_de_chuc_danh1
        Tieu_de_chuc_danh2.Text = mdlCommon.gTieu_de_chuc_danh2
        Tieu_de_chuc_danh3.Text = mdlCommon.gTieu_de_chuc_danh3
        Tieu_de_nguoi_ki1.Text = mdlCommon.gTieu_de_nguoi_ky1
        Tieu_de_nguoi_ki2.Text = mdlCommon.gTieu_de_nguoi_ky2
        Tieu_de_nguoi_ki3.Text = mdlCommon.gTieu_de_nguoi_ky3
        '=================================
        Me.DataSource = ds
        ' Holds the same DataSet that is given to the report as its data source.
        _ds = ds
        ' Must run after DataSource is assigned, because every binding in Bingding passes
        ' Me.DataSource.
        Bingding()
        XrSubreport1.ReportSource = New rptThoiKhoaBieu_ChiTietSub(ds.Tables("Ghi_chu"))
        ' Any exception raised by these two bindings, such as one from a "TDBC" path that cannot
        ' be bound, is caught and dropped, so the report is still built.
        Try


            Me.Tieu_de_bao_cao.DataBindings.Add("Text", Me.DataSource, "TDBC.Tieu_de_bao_cao")
            Me.Tuan.DataBindings.Add("Text", Me.DataSource, "TDBC.Tuan_thu")
        Catch ex As Exception

        End Try
    End Sub

    Sub Bingding()
        Me.Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Me.Thoi_gian.DataBindings.Add("Text", Me.DataSource, "Ca_hoc")
        ' The constructor later adds a second Text binding to Tuan, from "TDBC.Tuan_thu".
        Me.Tuan.DataBindings.Add("Text", Me.DataSource, "dt_Ke_hoach_tuan.Noi_dung")

        '=========================Thời khóa biểu
        Me.Thu_2.DataBindings.Add("Text", Me.DataSource, "TKB.0")
        Me.Thu_3.DataBindings.Add("Text", Me.DataSource, "TKB.1")
        Me.Thu_4.DataBindings.Add("Text", Me.DataSource, "TKB.2")
        Me.Thu_5.DataBindings.Add("Text", Me.DataSource, "TKB.3")
        Me.Thu_6.DataBindings.Add("Text", Me.DataSource, "TKB.4")
        Me.Thu_7.DataBindings.Add("Text", Me.DataSource, "TKB.5")
        Me.CN.DataBindings.Add("Text", Me.DataSource, "TKB.6")
        '=========================Thời gian
        Me.nThu_2.DataBindings.Add("Text", Me.DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.1", "{0:dd/MM/yyyy}")
        Me.nThu_3.DataBindings.Add("Text", Me.DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.2", "{0:dd/MM/yyyy}")
        Me.nThu_4.DataBindings.Add("Text", Me.DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.3", "{0:dd/MM/yyyy}")
        Me.nThu_5.DataBindings.Add("Text", Me.DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.4", "{0:dd/MM/yyyy}")
        Me.nThu_6.DataBindings.Add("Text", Me.DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.5", "{0:dd/MM/yyyy}")
        Me.nThu_7.DataBindings.Add("Text", Me.DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.6", "{0:dd/MM/yyyy}")
        ' Sunday's date comes from column "0", which wraps the one-higher numbering around.
        Me.nCN.DataBindings.Add("Text", Me.DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.0", "{0:dd/MM/yyyy}")
    End Sub

End Class
