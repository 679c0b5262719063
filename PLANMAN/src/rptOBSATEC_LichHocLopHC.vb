''' <summary>
''' Shows one DataTable in this report by setting it as the data source and binding each label's
''' Text to a column, in most cases one with the same name. The constructor must run
''' InitializeComponent, then assign DataSource, then call Binding, because Binding uses both the
''' created controls and the assigned source.
''' </summary>
Public Class rptOBSATEC_LichHocLopHC
    Public Sub New(ByVal dt As DataTable)
        MyBase.New()
        Me.InitializeComponent()
        ' This must come before Binding, since every binding is given Me.DataSource as it stands
        ' at this moment.
        Me.DataSource = dt
        Call Binding()
    End Sub
    ''' <summary>
    ''' Each column name passed here has to exist in the supplied table for its binding to resolve.
    ''' </summary>
    Sub Binding()
        Me.Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Me.Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
        Me.Ngay_thang_nam.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")
        Me.Tieu_de_chuc_danh1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh1")
        Me.Tieu_de_chuc_danh2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh2")
        Me.Tieu_de_chuc_danh3.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh3")
        Me.Tieu_de_chuc_danh4.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh4")
        Me.Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        Me.Tieu_de_nguoi_ky2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky2")
        Me.Tieu_de_nguoi_ky3.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky3")
        Me.Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Me.Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        Me.Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Me.Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.So_tin_chi.DataBindings.Add("Text", Me.DataSource, "So_tin_chi")
        Me.Tong_tiet.DataBindings.Add("Text", Me.DataSource, "Tong_tiet")
        Me.Ly_thuyet.DataBindings.Add("Text", Me.DataSource, "Ly_thuyet")
        Me.Thuc_hanh.DataBindings.Add("Text", Me.DataSource, "Thuc_hanh")
        Me.Kiem_tra.DataBindings.Add("Text", Me.DataSource, "Kiem_tra")
        ' Tu_ngay and Den_ngay feed controls named differently from the columns; the format string
        ' shows zero-padded day and month, then a four-digit year, separated by slashes.
        Me.Ngay_bat_dau.DataBindings.Add("Text", Me.DataSource, "Tu_ngay", "{0:dd/MM/yyyy}")
        Me.Ngay_ket_thuc.DataBindings.Add("Text", Me.DataSource, "Den_ngay", "{0:dd/MM/yyyy}")
        ' T_0 through T_6 are seven columns bound unformatted to controls of the same names.
        Me.T_0.DataBindings.Add("Text", Me.DataSource, "T_0")
        Me.T_1.DataBindings.Add("Text", Me.DataSource, "T_1")
        Me.T_2.DataBindings.Add("Text", Me.DataSource, "T_2")
        Me.T_3.DataBindings.Add("Text", Me.DataSource, "T_3")
        Me.T_4.DataBindings.Add("Text", Me.DataSource, "T_4")
        Me.T_5.DataBindings.Add("Text", Me.DataSource, "T_5")
        Me.T_6.DataBindings.Add("Text", Me.DataSource, "T_6")
        Me.Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Me.Ten_khoa.DataBindings.Add("Text", Me.DataSource, "Ten_khoa")
        Me.So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
        Me.Ten_hinh_thuc.DataBindings.Add("Text", Me.DataSource, "Ten_hinh_thuc")
    End Sub

End Class
