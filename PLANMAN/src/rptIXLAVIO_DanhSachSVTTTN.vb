''' <summary>
''' Builds a DevExpress report over a caller-supplied DataTable: the constructor sets it as the data
''' source, binds each label's Text to a column, then groups rows by the Loai_co_so column.
''' </summary>
Public Class rptIXLAVIO_DanhSachSVTTTN
    Public Sub New(dt As DataTable)
        InitializeComponent()
        DataSource = dt

        ' Each binding passes the current DataSource, so this call must come after dt is assigned.
        Binding()

        GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Loai_co_so"))
    End Sub

    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        ' Noi_ky displays the Ngay_thang_nam column, not a column matching its own name.
        Noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")

        BenhVien.DataBindings.Add("Text", DataSource, "Loai_co_so")
        TenCoSo.DataBindings.Add("Text", DataSource, "Ten_co_so")
        ' Khoa is filled from So_phong.
        Khoa.DataBindings.Add("Text", DataSource, "So_phong")
        HoTen.DataBindings.Add("Text", DataSource, "Ho_ten")
        Lop.DataBindings.Add("Text", DataSource, "Ten_lop")
        SDTTruongNhom.DataBindings.Add("Text", DataSource, "Dienthoai_canhan")

    End Sub

End Class
