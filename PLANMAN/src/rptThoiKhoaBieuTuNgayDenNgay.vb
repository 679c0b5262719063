' Fills a report from a DataTable, taking header captions from the caller and school, signer and
' signing-place text from shared mdlCommon values. The constructor sets the table as DataSource
' before calling Binding, which reads that DataSource to tie each field control to a column.
Imports PLANMAN.mdlCommon

Public Class rptThoiKhoaBieuTuNgayDenNgay
    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal Tieu_de5 As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.DataSource = dt

        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Me.Tieu_de1.Text = Tieu_de1
        Me.Tieu_de2.Text = Tieu_de2
        ' The third to fifth captions go to lbTiets, lbTuans and Ngay_bat_dau, not to further
        ' title lines.
        Me.lbTiets.Text = Tieu_de3
        Me.lbTuans.Text = Tieu_de4
        Me.Ngay_bat_dau.Text = Tieu_de5
        ' The result of GetReportDate is appended after the shared signing-place prefix.
        Tieu_de_noi_ky.Text = gTieu_de_noi_ky & mdlCommon.GetReportDate()

        Tieu_de_chuc_danh1.Text = gTieu_de_chuc_danh1
        Tieu_de_chuc_danh2.Text = gTieu_de_chuc_danh2

        Tieu_de_nguoi_ky1.Text = gTieu_de_nguoi_ky1
        Tieu_de_nguoi_ky2.Text = gTieu_de_nguoi_ky2
        Binding()
    End Sub
    Public Sub Binding()
        ' Several controls read columns under other names, such as Ma_mon from Ky_hieu and Ho_ten
        ' from Ten.
        Ma_mon.DataBindings.Add("Text", DataSource, "Ky_hieu")
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        Ma_cb.DataBindings.Add("Text", DataSource, "Ma_cb")
        Ho_ten.DataBindings.Add("Text", DataSource, "Ten")
        Thu.DataBindings.Add("Text", DataSource, "Thu")
        Ten_lop.DataBindings.Add("Text", DataSource, "Ten_lop")
        So_phong.DataBindings.Add("Text", DataSource, "So_phong")
        Tiet.DataBindings.Add("Text", DataSource, "Tiets")
        Tuan_hoc.DataBindings.Add("Text", DataSource, "Tuans")
        Ten_lop_hp.DataBindings.Add("Text", DataSource, "Ten_lop_hp")
        Si_so.DataBindings.Add("Text", DataSource, "Si_so")
        Ma_co_so.DataBindings.Add("Text", DataSource, "Ma_co_so")
        Tinh_chat.DataBindings.Add("Text", DataSource, "Tinh_chat")
        So_tiet.DataBindings.Add("Text", DataSource, "So_tiet")
    End Sub
End Class
