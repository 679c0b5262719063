''' <summary>
''' Report that uses the given DataTable as its source, fills header labels from the title and row
''' count, then binds detail labels to columns.
''' </summary>
Public Class rptDanhSachCacLopTinChiKhongGiaoVien

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)
        InitializeComponent()
        Me.DataSource = dt
        Me.Tieu_de.Text = Tieu_de
        Me.Tieu_de_truong.Text = "của Hiệu Trưởng " & gTieu_de_ten_truong & ")"
        Me.Tong_so.Text = "Ấn định danh sách có :" & dt.Rows.Count
        ' Must follow the DataSource assignment, since Binding reads DataSource.
        Binding()
    End Sub

    Public Sub Binding()

        Ten_lop_hp.DataBindings.Add("Text", DataSource, "Ten_lop_hp")
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        Ky_hieu.DataBindings.Add("Text", DataSource, "Ky_hieu")
        ' Label So_hoc_trinh shows the So_tin_chi column.
        So_hoc_trinh.DataBindings.Add("Text", DataSource, "So_tin_chi")
        Ten_lops.DataBindings.Add("Text", DataSource, "Ten_lops")
        Ma_khoa.DataBindings.Add("Text", DataSource, "Ma_khoa")
        So_sv.DataBindings.Add("Text", DataSource, "So_sv")

    End Sub

End Class
