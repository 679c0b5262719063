''' <summary>
''' A DevExpress report that shows the rows of a given DataTable, binding each label's Text to one
''' column and grouping rows by the Ten_co_so column. The constructor builds the controls, sets the
''' table as the report's data source, then adds the bindings and the grouping.
''' </summary>
Public Class rptIXLAVIO_DangKyGiangVienHDLS
    Public Sub New(ByVal dt As DataTable)
        InitializeComponent()
        ' Set before Binding runs, because every binding there takes Me.DataSource as its source.
        Me.DataSource = dt
        Call Binding()
        ' Rows sharing a Ten_co_so value fall under one group header; that column is also shown
        ' through BenhVien_CoSo.
        GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Ten_co_so"))
    End Sub
    Private Sub Binding()
        ' Each third argument is a column name that dt's columns have to match.
        Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")

        ' Unlike the other labels, Noi_ky is fed from the Ngay_thang_nam column, not one named
        ' after it.
        Noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")

        Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky2")

        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")

        BenhVien_CoSo.DataBindings.Add("Text", Me.DataSource, "Ten_co_so")
        HoTenGV.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Khoa.DataBindings.Add("Text", Me.DataSource, "Ten_khoa")
        Lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop_hp")
        SoSV.DataBindings.Add("Text", Me.DataSource, "Si_so")
        SCCN.DataBindings.Add("Text", Me.DataSource, "Ten_cas")
        ThoiGian.DataBindings.Add("Text", Me.DataSource, "Thoi_gian")
        SoBuoi.DataBindings.Add("Text", Me.DataSource, "So_buoi")
        SDT.DataBindings.Add("Text", Me.DataSource, "Dien_thoai")
    End Sub
End Class
