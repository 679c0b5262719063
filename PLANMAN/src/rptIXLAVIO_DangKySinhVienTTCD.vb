' A DevExpress report takes a DataTable as its data source and binds its header, signature and
' site labels to that table's columns, so a caller only constructs it, then calls CreateDocument
' and ShowPreview.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Scrolling
Public Class rptIXLAVIO_DangKySinhVienTTCD
    ' Cách đăng ký sử dụng: dim rpt = new rptIXLAVIO_DangKySinhVienTTCD(dtt)
    '                       rpt.CreateDocument()
    '                       rpt.ShowPreview()

    Public Sub New(ByVal dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = dt
        ' Binding passes the DataSource property, so it must run after the assignment above.
        Binding()
    End Sub
    Private Sub Binding()

        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        ' Noi_ky shows the Ngay_thang_nam column, not a column named after itself.
        Noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", DataSource, "Tieu_de3")

        ' Column names are matched against the supplied table, so renaming a column there means
        ' changing the string here.
        BenhVien.DataBindings.Add("Text", DataSource, "Ten_co_so")
        NgayTT.DataBindings.Add("Text", DataSource, "Thoi_gian")
        TenLop.DataBindings.Add("Text", DataSource, "Ten_lop_hp")
        Si_so.DataBindings.Add("Text", DataSource, "Si_so")

    End Sub
End Class
