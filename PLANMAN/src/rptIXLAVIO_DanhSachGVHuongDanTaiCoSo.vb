''' <summary>
''' Shows rows from a passed DataTable by setting it as the report's data source and binding each
''' label's Text to a named column.
''' </summary>
Public Class rptIXLAVIO_DanhSachGVHuongDanTaiCoSo
    Public Sub New(ByVal dt As DataTable)
        Me.InitializeComponent()
        Me.DataSource = dt
        ' Must run after DataSource is set, because every binding below reads DataSource.
        Binding()
    End Sub
    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        ' This control takes column Ngay_thang_nam, not a column named after the control.
        Noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        TieuDe3.DataBindings.Add("Text", DataSource, "Tieu_de3")

        ' Each third argument must match a column name in dt.
        HoTen.DataBindings.Add("Text", DataSource, "Ho_ten")
        Khoa.DataBindings.Add("Text", DataSource, "Ten_khoa")
        SDT.DataBindings.Add("Text", DataSource, "Dien_thoai")
        ThoiGianHuongDan.DataBindings.Add("Text", DataSource, "Thoi_gian")
        NoiHuongDan.DataBindings.Add("Text", DataSource, "So_phong")
        LopHuongDan.DataBindings.Add("Text", DataSource, "Ten_lop_hp")
    End Sub

End Class
