' Builds a DevExpress report from a DataTable passed to the constructor. Header and signature
' labels come from global values, detail labels are bound to the table's columns, and rows are
' grouped by Mo_ta. DataSource must be set before Binding runs, because every binding reads
' Me.DataSource.
Imports Microsoft.VisualBasic

Public Class rptLichThiKetThucHocPhan
    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)
        InitializeComponent()
        Me.DataSource = dt
        Me.Tieu_de.Text = Tieu_de
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Me.Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Me.Tieu_de_ngay_ky.Text = gTieu_de_noi_ky + GetReportDate()
        ' The total counts every row of dt, so a 5-row table shows 5. A dt of Nothing would fail
        ' here.
        Me.Tong_so.Text = "Tổng cộng :" & dt.Rows.Count() & " phòng"
        Me.Tieu_chuc_danh1.Text = gTieu_de_chuc_danh1
        Me.Tieu_chuc_danh2.Text = gTieu_de_chuc_danh2
        Me.Tieu_chuc_danh3.Text = gTieu_de_chuc_danh3
        Me.Tieu_nguoi_ki1.Text = gTieu_de_nguoi_ky1
        Me.Tieu_nguoi_ki2.Text = gTieu_de_nguoi_ky2
        Me.Tieu_nguoi_ki3.Text = gTieu_de_nguoi_ky3

        Binding()
        Me.GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Mo_ta"))
    End Sub

    Sub Binding()
        Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Ten_hinh_thuc.DataBindings.Add("Text", Me.DataSource, "Ten_hinh_thuc")
        Khoa_hocs.DataBindings.Add("Text", Me.DataSource, "Khoa_hocs")
        Ten_lops.DataBindings.Add("Text", Me.DataSource, "Ten_lops")
        So_sv.DataBindings.Add("Text", Me.DataSource, "So_sv")
        ' Only Ngay_thi gets a format string, giving a two-digit day and month, then a four-digit
        ' year.
        Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Gio_thi.DataBindings.Add("Text", Me.DataSource, "Gio_thi")
        So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
        Thu.DataBindings.Add("Text", Me.DataSource, "Thu")
        Mo_ta.DataBindings.Add("Text", Me.DataSource, "Mo_ta")
    End Sub

End Class
