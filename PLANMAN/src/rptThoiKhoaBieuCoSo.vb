''' <summary>
''' Builds a weekly timetable report from a DataSet and fills its header and signature labels from
''' global settings. The constructor sets the data source first, then calls Bingding to bind
''' faculty, class, session, weekday and date cells. After that it tries to bind the report title
''' and week from TDBC, and groups rows by Ten_khoa.
''' </summary>
Public Class rptThoiKhoaBieuCoSo
    Dim _ds As DataSet
    Public Sub New(ByVal ds As DataSet)
        InitializeComponent()
        Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' The signing line is the place prefix followed directly by the text returned by
        ' GetReportDate().
        Tieu_de_ngay_ki.Text = gTieu_de_noi_ky & GetReportDate()
        Tieu_de_chuc_danh1.Text = gTieu_de_chuc_danh1
        Tieu_de_chuc_danh2.Text = gTieu_de_chuc_danh2
        Tieu_de_chuc_danh3.Text = gTieu_de_chuc_danh3
        Tieu_de_nguoi_ki1.Text = gTieu_de_nguoi_ky1
        Tieu_de_nguoi_ki2.Text = gTieu_de_nguoi_ky2
        Tieu_de_nguoi_ki3.Text = gTieu_de_nguoi_ky3

        ' Bingding binds against Me.DataSource, so the DataSource must be assigned before that
        ' call.
        Me.DataSource = ds
        _ds = ds
        Call Bingding()

        ' Errors here are swallowed; if the title binding throws, the Tuan binding below it is
        ' skipped.
        Try
            Me.Tieu_de_bao_cao.DataBindings.Add("Text", Me.DataSource, "TDBC.Tieu_de_bao_cao")
            Me.Tuan.DataBindings.Add("Text", Me.DataSource, "TDBC.Tuan_thu")
        Catch ex As Exception
        End Try

        GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Ten_khoa"))

    End Sub

    Sub Bingding()
        Ten_khoa.DataBindings.Add("Text", Me.DataSource, "Ten_khoa")
        Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Thoi_gian.DataBindings.Add("Text", Me.DataSource, "Ca_hoc")


        Tuan.DataBindings.Add("Text", Me.DataSource, "dt_Ke_hoach_tuan.Noi_dung")


        ' Weekday cells take TKB members 0 to 6 in order, Thu_2 first and CN last.
        Thu_2.DataBindings.Add("Text", DataSource, "TKB.0")
        Thu_3.DataBindings.Add("Text", DataSource, "TKB.1")
        Thu_4.DataBindings.Add("Text", DataSource, "TKB.2")
        Thu_5.DataBindings.Add("Text", DataSource, "TKB.3")
        Thu_6.DataBindings.Add("Text", DataSource, "TKB.4")
        Thu_7.DataBindings.Add("Text", DataSource, "TKB.5")
        CN.DataBindings.Add("Text", DataSource, "TKB.6")

        nThu_2.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.1", "{0:dd/MM/yyyy}")
        nThu_3.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.2", "{0:dd/MM/yyyy}")
        nThu_4.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.3", "{0:dd/MM/yyyy}")
        nThu_5.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.4", "{0:dd/MM/yyyy}")
        nThu_6.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.5", "{0:dd/MM/yyyy}")
        nThu_7.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.6", "{0:dd/MM/yyyy}")
        ' Unlike the cells above, nCN uses member .0, while Thu_2 to Thu_7 use .1 to .6.
        nCN.DataBindings.Add("Text", DataSource, "dt_Ke_hoach_tuan_chi_tiet.Thu.0", "{0:dd/MM/yyyy}")


    End Sub
End Class
