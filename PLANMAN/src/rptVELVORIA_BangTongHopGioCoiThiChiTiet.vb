''' <summary>
''' A report that takes a DataTable as its data source and, in its constructor, binds the Text of
''' each of its labels to a column of that same table by column name.
''' </summary>
Public Class rptVELVORIA_BangTongHopGioCoiThiChiTiet
    Public Sub New(ByVal dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()
        ' The data source is assigned before Binding is called, because each binding reads
        ' Me.DataSource at the moment it is added, so reversing these steps would bind to an unset
        ' source.
        Me.DataSource = dt
        ' Add any initialization after the InitializeComponent() call.
        Call Binding()
    End Sub
    Public Sub Binding()
        ' Every binding maps a control's Text to the column named in the third argument, so these
        ' names must match the DataTable's columns.
        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", Me.DataSource, "Tieu_de3")
        Tieu_de4.DataBindings.Add("Text", Me.DataSource, "Tieu_de4")
        ' The control and column names differ here: Tieu_de_noi_ky shows the Ngay_thang_nam
        ' column.
        Tieu_de_noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        So_tin_chi.DataBindings.Add("Text", Me.DataSource, "So_tin_chi")
        Ten_lops.DataBindings.Add("Text", Me.DataSource, "Ten_lops")
        Ten_lop_hps.DataBindings.Add("Text", Me.DataSource, "Ten_lop_hps")
        Thu.DataBindings.Add("Text", Me.DataSource, "Thu")
        ' This is the only binding with a format string, so the value prints as two-digit day,
        ' two-digit month and four-digit year, slash-separated.
        Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        So_luong.DataBindings.Add("Text", Me.DataSource, "So_luong")
        Gio_bat_dau.DataBindings.Add("Text", Me.DataSource, "Gio_bat_dau")
        So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
        So_phut_thi.DataBindings.Add("Text", Me.DataSource, "So_phut_thi")
        Ho_ten_cb1.DataBindings.Add("Text", Me.DataSource, "Ho_ten_cb1")
        Ho_ten_cb2.DataBindings.Add("Text", Me.DataSource, "Ho_ten_cb2")
    End Sub
End Class
