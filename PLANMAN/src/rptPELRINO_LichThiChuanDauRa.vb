''' <summary>
''' Builds the exam-schedule report from a DataTable: the constructor creates the controls, sets the
''' table as the data source, and only then calls Binding. Binding attaches each label's Text to a
''' named column, so the table must contain every column named there.
''' </summary>
Public Class rptPELRINO_LichThiChuanDauRa
    Sub New(ByVal dt As DataTable)
        InitializeComponent()
        Me.DataSource = dt
        Binding()

    End Sub

    Sub Binding()

        ' The format string shows the date as day/month/four-digit year, so 5 March appears as
        ' 05/03 followed by the year.
        Me.Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Me.Cathi_Giothi.DataBindings.Add("Text", Me.DataSource, "Cathi_Giothi")
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.So_tin_chi.DataBindings.Add("Text", Me.DataSource, "So_tin_chi")
        Me.Ten_hinh_thuc.DataBindings.Add("Text", Me.DataSource, "Ten_hinh_thuc")
        Me.Thoi_gian_lam_bai.DataBindings.Add("Text", Me.DataSource, "Thoi_gian_lam_bai")
        Me.So_tin_chi.DataBindings.Add("Text", Me.DataSource, "So_tin_chi")
        ' The SLSV label reads the Si_so_da_chia column, so the differing names must stay paired
        ' if either is renamed.
        Me.SLSV.DataBindings.Add("Text", Me.DataSource, "Si_so_da_chia")
        Me.Ten_phong.DataBindings.Add("Text", Me.DataSource, "Ten_phong")
        Me.So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")

        ' Heading and signer fields come from the same table as the schedule rows.
        Me.Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Me.Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")

        Me.Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Me.Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
        Me.Tieu_de_chuc_danh1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh1")
        Me.Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        Me.Tieu_de_chuc_danh2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh2")
        Me.Tieu_de_nguoi_ky2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky2")
        ' This label takes the Ngay_thang_nam column, not a column named after itself.
        Me.Tieu_de_noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")
    End Sub

End Class
