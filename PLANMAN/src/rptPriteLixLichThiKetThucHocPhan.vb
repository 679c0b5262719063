' Prints end-of-course exam schedule rows from a caller-supplied DataTable by binding each report
' control's Text to a column of the same name, except Khoa_hocs, which reads "Khoa_hoc". The
' constructor sets DataSource before calling Binding because every binding reads Me.DataSource.
Imports DevExpress.XtraReports.UI
Public Class rptPriteLixLichThiKetThucHocPhan
    Public Sub New(dt As DataTable)
        InitializeComponent()
        Me.DataSource = dt
        Binding()
    End Sub

    Public Sub Binding()
        Me.Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Me.Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")

        Me.Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Me.Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")

        Me.Chuyen_nganh.DataBindings.Add("Text", Me.DataSource, "Chuyen_nganh")
        Me.Khoa_hocs.DataBindings.Add("Text", Me.DataSource, "Khoa_hoc")
        Me.Ten_lops.DataBindings.Add("Text", Me.DataSource, "Ten_lops")
        Me.So_luong.DataBindings.Add("Text", Me.DataSource, "So_luong")
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.Ten_khoa.DataBindings.Add("Text", Me.DataSource, "Ten_khoa")
        Me.Ten_hinh_thuc.DataBindings.Add("Text", Me.DataSource, "Ten_hinh_thuc")
        Me.Ten_ca.DataBindings.Add("Text", Me.DataSource, "Ten_ca")
        ' The format string prints the date as two-digit day/two-digit month/four-digit year, so
        ' day 5 of month 3 starts "05/03/".
        Me.Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        ' These two columns have no format string, so they show the value's default text.
        Me.Gio_bat_dau.DataBindings.Add("Text", Me.DataSource, "Gio_bat_dau")
        Me.Thoi_gian_lam_bai.DataBindings.Add("Text", Me.DataSource, "Thoi_gian_lam_bai")

    End Sub

End Class
