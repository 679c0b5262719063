''' <summary>
''' Builds a report from a caller-supplied DataTable: the constructor sets it as the data source,
''' binds each label's Text to a same-named column, then fills the heading labels.
''' </summary>
Public Class rptThoiKhoaBieuTheoNgay
    Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = dt
        ' Binding passes DataSource into every binding, so it must run after the assignment above.
        Call Binding()
        lblHocKyNamHoc.Text = Tieu_de
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
    End Sub
    Sub Binding()

        So_phong.DataBindings.Add("Text", DataSource, "So_phong")
        Suc_chua.DataBindings.Add("Text", DataSource, "Suc_chua")
        So_sv.DataBindings.Add("Text", DataSource, "So_sv")

        ' This control binds to the column "Tiets", not "Tiet".
        Tiet.DataBindings.Add("Text", DataSource, "Tiets")

        Ma_cb.DataBindings.Add("Text", DataSource, "Ma_cb")
        Ho_ten.DataBindings.Add("Text", DataSource, "Ho_ten")
        Ky_hieu.DataBindings.Add("Text", DataSource, "Ky_hieu")
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        Ten_lop.DataBindings.Add("Text", DataSource, "Ten_lop")

    End Sub


End Class
