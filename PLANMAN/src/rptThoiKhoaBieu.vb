''' <summary>
''' A printed report over the timetable rows in dt: the constructor fills its header text from the
''' arguments, the shared signature globals and the current date, and binds the detail controls to
''' columns of dt. Just before printing, XrLine1 is shown only if Ten_bo_mon has text.
''' </summary>
Public Class rptThoiKhoaBieu
    Sub New(ByVal dt As DataTable, ByVal Tieu_de_nam_hoc As String, ByVal Tieu_de_dot_hoc As String, ByVal Ten_bo_mon As String)
        InitializeComponent()
        Me.DataSource = dt
        Me.Ten_bo_mon.Text = Ten_bo_mon
        Me.Tieu_de_nam_hoc.Text = Tieu_de_nam_hoc
        Me.Tieu_de_dot_hoc.Text = Tieu_de_dot_hoc
        Tieu_de_chuc_danh_1.Text = gTieu_de_chuc_danh1
        Tieu_de_chuc_danh_2.Text = gTieu_de_chuc_danh2
        Tieu_de_chuc_danh_3.Text = gTieu_de_chuc_danh3
        Tieu_de_nguoi_ky_1.Text = gTieu_de_nguoi_ky1
        Tieu_de_nguoi_ky_2.Text = gTieu_de_nguoi_ky2
        Tieu_de_nguoi_ky_3.Text = gTieu_de_nguoi_ky3
        ' Day and Month are joined as plain integers, so a single-digit day prints as 5, not 05.
        ' The date is read when the report is built.
        Ngay_thang_nam.Text = gTieu_de_noi_ky & ", ngày " & Date.Now.Day & " tháng " & Date.Now.Month & " năm " & Date.Now.Year
        ' Each binding names a column of dt by string, so these names must match the table's
        ' column names.
        Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ma_cb")
        Giao_vien.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Ten_lop_tc.DataBindings.Add("Text", Me.DataSource, "Ten_lop_tc")
        Thoi_gian.DataBindings.Add("Text", Me.DataSource, "Thoi_gian")
        Thu.DataBindings.Add("Text", Me.DataSource, "Thu")
        Tiet.DataBindings.Add("Text", Me.DataSource, "Tiet")
        So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
    End Sub

    Private Sub rptThoiKhoaBieu_BeforePrint(sender As Object, e As Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        Try
            ' Trim means a value of only spaces hides the line just as an empty one does.
            If Ten_bo_mon.Text.Trim() = String.Empty Then
                XrLine1.Visible = False
            Else
                XrLine1.Visible = True
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
