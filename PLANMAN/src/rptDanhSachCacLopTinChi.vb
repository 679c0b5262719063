' Builds a DevExpress report listing credit classes from a DataTable. The constructor sets the
' data source and header texts, then Binding ties each detail cell's Text to a column of that
' table.
Imports DevExpress.XtraReports.UI

Public Class rptDanhSachCacLopTinChi
    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)
        InitializeComponent()
        Me.DataSource = dt
        Me.Tieu_de.Text = Tieu_de
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Me.Tieu_de_ngay_ky.Text = gTieu_de_noi_ky & GetReportDate()
        Me.Tieu_de_truong.Text = "của Hiệu Trưởng " & gTieu_de_ten_truong & ")"
        ' The total is the row count, so 3 rows print "Tổng cộng :3 học phần".
        Me.Tong_so.Text = "Tổng cộng :" & dt.Rows.Count & " học phần"
        Binding()
    End Sub
    Sub Binding()
        Ten_lop_hp.DataBindings.Add("Text", Me.DataSource, "Ten_lop_hp")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        STT_lop.DataBindings.Add("Text", Me.DataSource, "STT_lop")
        ' The cell and column names differ here: So_hoc_trinh shows So_tin_chi, and So_sv shows
        ' Si_so.
        So_hoc_trinh.DataBindings.Add("Text", Me.DataSource, "So_tin_chi")
        Ten_lops.DataBindings.Add("Text", Me.DataSource, "Ten_lops")
        Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ma_cb")
        Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Ma_bo_mon.DataBindings.Add("Text", Me.DataSource, "Ma_bo_mon")
        So_sv.DataBindings.Add("Text", Me.DataSource, "Si_so")
    End Sub
End Class
