''' <summary>
''' Builds a report over the DataTable passed to the constructor, which becomes the report's data
''' source. Each named control's Text is then bound to a column of that table, so every column named
''' in Binding must exist in the table.
''' </summary>
Public Class rptIXLAVIO_DanhSachTruongNhomTruongDoan
    Sub New(ByVal dt As DataTable)
        InitializeComponent()
        ' Set before Binding runs, because each binding reads DataSource.
        DataSource = dt
        Binding()
    End Sub
    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        ' The Noi_ky control shows the Ngay_thang_nam column.
        Noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        TieuDe3.DataBindings.Add("Text", DataSource, "Tieu_de3")
        STT.DataBindings.Add("Text", DataSource, "TTCS")
        TenCoSo.DataBindings.Add("Text", DataSource, "Ten_co_so")
        STT1.DataBindings.Add("Text", DataSource, "TTSV")
        HoTen.DataBindings.Add("Text", DataSource, "Ho_ten")
        Lop.DataBindings.Add("Text", DataSource, "Ten_lop")
        SDT.DataBindings.Add("Text", DataSource, "Dienthoai_canhan")
        GhiChu.DataBindings.Add("Text", DataSource, "Chuc_danh")
    End Sub
End Class
