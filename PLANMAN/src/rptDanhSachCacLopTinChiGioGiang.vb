' Builds a DevExpress report listing credit classes, lecturers and teaching hours from a caller's
' DataTable. The constructor fills the header and total labels, then calls Binding, which needs
' DataSource to be set first.
Imports DevExpress.XtraReports.UI
Imports ESSUtility

Public Class rptDanhSachCacLopTinChiGioGiang

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)

        ' This call is required by the designer.
        InitializeComponent()
        Me.DataSource = dt
        Me.Tieu_de.Text = Tieu_de
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' The date text is appended straight after the signing-place prefix, with no separator
        ' added.
        Me.Tieu_de_ngay_ky.Text = gTieu_de_noi_ky & GetReportDate()
        Me.Tieu_de_truong.Text = "của Hiệu Trưởng " & gTieu_de_ten_truong & ")"
        ' Counts table rows, so 3 rows print "Tổng cộng :3 học phần"; a Nothing table throws here.
        Me.Tong_so.Text = "Tổng cộng :" & dt.Rows.Count & " học phần"
        Call Binding()
    End Sub

    Public Sub Binding()
        Me.Ten_lop_hp.DataBindings.Add("Text", Me.DataSource, "Ten_lop_hp")
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Me.STT_lop.DataBindings.Add("Text", Me.DataSource, "STT_lop")
        ' Here and for Si_so the column name differs from the control name, so a renamed column
        ' means changing the third argument.
        Me.So_hoc_trinh.DataBindings.Add("Text", Me.DataSource, "So_tin_chi")
        Me.Ten_lops.DataBindings.Add("Text", Me.DataSource, "Ten_lops")
        Me.Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ma_cb")
        Me.Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Me.Ma_bo_mon.DataBindings.Add("Text", Me.DataSource, "Ma_bo_mon")
        Me.So_sv.DataBindings.Add("Text", Me.DataSource, "Si_so")
        Me.Ly_thuyet.DataBindings.Add("Text", Me.DataSource, "Ly_thuyet")
        Me.Thuc_hanh.DataBindings.Add("Text", Me.DataSource, "Thuc_hanh")
    End Sub

End Class
