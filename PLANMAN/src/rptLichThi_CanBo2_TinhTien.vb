''' <summary>
''' Builds a printed report from a DataTable, one detail row per record. The constructor fills the
''' header labels from its title arguments, the current date and the global ministry and school
''' names. It then calls Binding, which links each detail label to a column of that same table.
''' Money columns use thousands separators.
''' </summary>
Public Class rptLichThi_CanBo2_TinhTien
    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String, Optional ByVal Tieu_de_plus As String = "")
        InitializeComponent()

        Me.DataSource = dt
        Tieu_de_bao_cao.Text = Tieu_de
        ' The subtitle is shown in upper case, and the default empty argument leaves it blank.
        Me.Tieu_de_plus.Text = Tieu_de_plus.ToUpper
        ' The day and month have no zero padding, so the 5th shows as "Ngày 5".
        Ngay_thang_nam.Text = "Ngày " & Date.Now.Day & " tháng " & Date.Now.Month & " năm " & Date.Now.Year
        Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong

        ' Binding reads Me.DataSource, so it has to run after the table is assigned above.
        Binding()
    End Sub

    Private Sub Binding()
        Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ma_cb")
        Bo_mon.DataBindings.Add("Text", Me.DataSource, "Bo_mon")

        'Từ ngoài thanh toán thêm nữa
        Ho_ten2.DataBindings.Add("Text", Me.DataSource, "Can_bo_coi2")
        So_thi_trong_gio.DataBindings.Add("Text", Me.DataSource, "So_thi_Thuong_26")
        ' With the "###,###" pattern, 1500000 shows as "1,500,000", while a zero amount prints as
        ' an empty string.
        Muc_chi_trong_gio.DataBindings.Add("Text", Me.DataSource, "Muc_trong_gio_hanh_chinh_hoc_di", "{0:###,###}")
        Thanh_tien_trong_gio.DataBindings.Add("Text", Me.DataSource, "So_thi_Thuong_26_Tien", "{0:###,###}")

        So_buoi_ngoai_gio.DataBindings.Add("Text", Me.DataSource, "So_ThiDi_NgoaiGio")
        Muc_chi_ngoai_gio.DataBindings.Add("Text", Me.DataSource, "Muc_ngoai_gio_hanh_chinh_hoc_di", "{0:###,###}")
        Thanh_tien_ngoai_gio.DataBindings.Add("Text", Me.DataSource, "So_ThiDi_NgoaiGio_Tien", "{0:###,###}")

        Tong_tien_Z.DataBindings.Add("Text", Me.DataSource, "Tong_tien", "{0:###,###}")

    End Sub
End Class
