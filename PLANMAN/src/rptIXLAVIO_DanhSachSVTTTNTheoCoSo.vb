' A DevExpress report built from a DataTable: the constructor makes the table its data source,
' binds each label's Text to a column of it, and groups the rows by the Tieu_de_group column.
Imports DevExpress.XtraReports.UI

Public Class rptIXLAVIO_DanhSachSVTTTNTheoCoSo
    Public Sub New(dt As DataTable)
        MyBase.New
        InitializeComponent()
        Me.DataSource = dt
        ' Binding reads Me.DataSource, so it must run after the table is assigned.
        Binding()
        GroupHeader2.GroupFields.Add(New GroupField("Tieu_de_group"))
    End Sub

    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
        Noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        TieuDe3.DataBindings.Add("Text", Me.DataSource, "Tieu_de3")
        ' This is the same column the group is keyed on, so each group header shows its own key
        ' value.
        ThongTinGroup.DataBindings.Add("Text", Me.DataSource, "Tieu_de_group")
        HoTen.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Khoa.DataBindings.Add("Text", Me.DataSource, "So_phong")
    End Sub
End Class
