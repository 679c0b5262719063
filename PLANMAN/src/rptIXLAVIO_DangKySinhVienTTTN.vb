''' <summary>
''' Prints a report from a DataTable: the constructor makes that table the report's data source,
''' binds each label's Text to a column of the same name, and groups rows under GroupHeader1 by
''' Ten_loai_phong.
''' </summary>
Public Class rptIXLAVIO_DangKySinhVienTTTN

    Public Sub New(ByVal dt As DataTable)
        InitializeComponent()
        ' Binding reads Me.DataSource, so the table must be assigned before it is called.
        Me.DataSource = dt
        Call Binding()
        ' Each distinct Ten_loai_phong value gets its own group header.
        GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Ten_loai_phong"))
    End Sub

    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
        ' This is the only label whose column name differs from its control name: Noi_ky shows
        ' Ngay_thang_nam.
        Noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky2")

        'Tiêu đề
        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")

        Ten_loai_phong.DataBindings.Add("Text", Me.DataSource, "Ten_loai_phong")
        Ten_co_so.DataBindings.Add("Text", Me.DataSource, "Ten_co_so")
        Thoi_gian.DataBindings.Add("Text", Me.DataSource, "Thoi_gian")
        Ten_lop_hp.DataBindings.Add("Text", Me.DataSource, "Ten_lop_hp")
        Si_so.DataBindings.Add("Text", Me.DataSource, "Si_so")
    End Sub

End Class
