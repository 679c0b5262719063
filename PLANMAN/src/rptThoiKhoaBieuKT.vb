' Builds a DevExpress report over the DataTable passed to the constructor, binding heading and
' detail labels to its columns and filling the signature and header labels from global values.
' Before printing, the line under the third heading is shown only when that heading has text.
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing

Public Class rptThoiKhoaBieuKT
    Sub New(ByVal dt As DataTable)
        InitializeComponent()
        Me.DataSource = dt
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", DataSource, "Tieu_de3")
        Tieu_de_chuc_danh_1.Text = gTieu_de_chuc_danh1
        Tieu_de_chuc_danh_3.Text = gTieu_de_chuc_danh3
        Tieu_de_nguoi_ky_1.Text = gTieu_de_nguoi_ky1
        Tieu_de_nguoi_ky_3.Text = gTieu_de_nguoi_ky3

        Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' Day, month and year come from the current clock unpadded, so 5 March prints as 5 and 3.
        Ngay_thang_nam.Text = gTieu_de_noi_ky & ", ngày " & DateTime.Now.Day & " tháng " & DateTime.Now.Month & " năm " & DateTime.Now.Year

        'Detail
        Ky_hieu_lop_tc.DataBindings.Add("Text", DataSource, "Ky_hieu_lop_tc")
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        So_tc.DataBindings.Add("Text", DataSource, "So_tc")
        Ten_lop_tc.DataBindings.Add("Text", DataSource, "Ten_lop_tc")
        Tu_ngay.DataBindings.Add("Text", DataSource, "Tu_ngay")
        Den_ngay.DataBindings.Add("Text", DataSource, "Den_ngay")
        ' This label binds to the column Ho_ten rather than a matching name, so the table must
        ' supply that column.
        Giao_vien.DataBindings.Add("Text", DataSource, "Ho_ten")
        Thoi_gian.DataBindings.Add("Text", DataSource, "Thoi_gian")
        So_phong.DataBindings.Add("Text", DataSource, "So_phong")
    End Sub

    Private Sub rptThoiKhoaBieu_BeforePrint(sender As Object, e As PrintEventArgs) Handles Me.BeforePrint
        Try
            ' Trim makes a whitespace-only heading count as blank; any exception is swallowed,
            ' leaving the line's visibility unchanged.
            If Tieu_de3.Text.Trim = String.Empty Then
                XrLine1.Visible = False
            Else
                XrLine1.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
