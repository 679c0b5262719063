''' <summary>
''' Binds the Text of heading, signer, title, date, class-name and headcount controls to columns of
''' the DataTable given to the constructor.
''' </summary>
Public Class rptIXLAVIO_ThongKeSoLuongSVTTCD
    Public Sub New(dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()
        ' DataSource must be set before Binding runs, because each binding passes DataSource and
        ' would otherwise bind to Nothing.
        DataSource = dt
        Binding()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        ' Some controls take differently named columns, for example Noi_ky shows Ngay_thang_nam
        ' and NgayTT shows Thoi_gian.
        Noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", DataSource, "Tieu_de3")
        NgayTT.DataBindings.Add("Text", DataSource, "Thoi_gian")
        TenLop.DataBindings.Add("Text", DataSource, "Ten_lop_hp")
        Si_so.DataBindings.Add("Text", DataSource, "Si_so")
    End Sub
End Class
