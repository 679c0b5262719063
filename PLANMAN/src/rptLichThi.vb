' Builds a DevExpress report over the given DataTable: the constructor fills header labels from
' its arguments, today's date and global values, then binds each detail cell to a column of that
' table.
Imports DevExpress.XtraReports.UI
Public Class rptLichThi

    Public Sub New(ByVal dt As DataTable, Tieu_de As String, Optional Tieu_de_plus As String = "")
        ' This call is required by the designer.
        InitializeComponent()
        ' Binding reads Me.DataSource, so this must be set before Binding() runs.
        Me.DataSource = dt
        Tieu_de_bao_cao.Text = Tieu_de
        Me.Tieu_de_plus.Text = Tieu_de_plus.ToUpper
        Ngay_thang_nam.Text = "Ngày " & Date.Now.Day() & " tháng " & Date.Now.Month & " năm " & Date.Now.Year
        Nguoi_lap.Text = gobjUser.FullName
        Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Binding()
    End Sub
    Private Sub Binding()
        Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        ' Unlike the other bindings, this one applies a day/month/year format string.
        Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Thoi_gian.DataBindings.Add("Text", Me.DataSource, "Thoi_gian_thi")
        Hinh_thuc.DataBindings.Add("Text", Me.DataSource, "Hinh_thuc")
        Khoa_hoc.DataBindings.Add("Text", Me.DataSource, "Khoa_hoc")
        Tuan_thu.DataBindings.Add("Text", Me.DataSource, "Tuan_thu")
        Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")

    End Sub
End Class
