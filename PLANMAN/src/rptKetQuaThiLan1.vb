' Prints exam results from the DataTable given to the constructor: each label's Text is bound to a
' column of that table, so the fields change per row. The titles and signer captions are also read
' from the table.
Imports DevExpress.XtraReports.UI

Public Class rptKetQuaThiLan1
    Public Sub New(ByVal dt As DataTable)
        InitializeComponent()
        ' DataSource must be set before Binding runs, because every binding names DataSource as
        ' its source.
        Me.DataSource = dt
        Binding()
    End Sub

    Public Sub Binding()
        ' Renders dates as a two-digit day, a two-digit month, then the four-digit year.
        Ngay_thi.DataBindings.Add("Text", DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Ca_thi.DataBindings.Add("Text", DataSource, "Ca_thi")
        Gio_thi.DataBindings.Add("Text", DataSource, "Gio_thi")
        ' The room label reads the So_phong column, not a column matching its own name.
        Ten_phong.DataBindings.Add("Text", DataSource, "So_phong")
        Dot_thi.DataBindings.Add("Text", DataSource, "Dot_thi")
        ' Both So_phach1 and So_phach2 show the same So_phach value.
        So_phach1.DataBindings.Add("Text", DataSource, "So_phach")
        So_phach2.DataBindings.Add("Text", DataSource, "So_phach")
        Ma_sv.DataBindings.Add("Text", DataSource, "Ma_sv")
        Ho_dem.DataBindings.Add("Text", DataSource, "Ho_dem")
        Ten.DataBindings.Add("Text", DataSource, "Ten")
        Ngay_sinh.DataBindings.Add("Text", DataSource, "Ngay_sinh", "{0:dd/MM/yyyy}")
        Ghi_chu_thi.DataBindings.Add("Text", DataSource, "Ghi_chu_thi")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", DataSource, "Tieu_de3")
        Tieu_de4.DataBindings.Add("Text", DataSource, "Tieu_de4")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        ' This label is not bound. It joins the global gTieu_de_noi_ky with blank day, month and
        ' year placeholders for filling in by hand, so it reads the same on every row.
        Ngay_thang_nam.Text = gTieu_de_noi_ky + ", ngày .... tháng .... năm ........"
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")
        Tieu_de_nguoi_ky3.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky3")
        Tieu_de_nguoi_ky4.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky4")

    End Sub

End Class
