''' <summary>
''' Builds a DevExpress exam-schedule report from a DataTable whose columns feed the detail labels.
''' The constructor sets the table as DataSource, fills title, signer and date labels from global
''' values, calls Binding and then groups rows by the Mo_ta column.
''' </summary>
Public Class rptLichThiKetThucHocPhanMauGiaoVien
    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' This must come before Binding, which binds every label to Me.DataSource; a null dt also
        ' fails at dt.Rows below.
        Me.DataSource = dt

        ' Add any initialization after the InitializeComponent() call.
        Me.Tieu_de.Text = Tieu_de
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Me.Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Me.Tieu_de_ngay_ky.Text = gTieu_de_noi_ky & GetReportDate()
        ' Each table row counts as one room, so 12 rows show 12.
        Me.Tong_so.Text = "Tổng cộng :" & dt.Rows.Count & " phòng"
        Me.Tieu_chuc_danh1.Text = gTieu_de_chuc_danh1
        Me.Tieu_chuc_danh2.Text = gTieu_de_chuc_danh2
        Me.Tieu_chuc_danh3.Text = gTieu_de_chuc_danh3
        Me.Tieu_nguoi_ki1.Text = gTieu_de_nguoi_ky1
        Me.Tieu_nguoi_ki2.Text = gTieu_de_nguoi_ky2
        Me.Tieu_nguoi_ki3.Text = gTieu_de_nguoi_ky3
        Binding()
        ' Rows sharing a Mo_ta value fall under one GroupHeader1 band.
        Me.GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Mo_ta"))
    End Sub
   
    Public Sub Binding()
        Me.Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.Khoa_hocs.DataBindings.Add("Text", Me.DataSource, "Khoa_hocs")
        Me.Ten_lops.DataBindings.Add("Text", Me.DataSource, "Ten_lops")
        Me.So_sv.DataBindings.Add("Text", Me.DataSource, "So_sv")
        Me.Tuan_thi.DataBindings.Add("Text", Me.DataSource, "Tuan_thi")
        Me.Thu.DataBindings.Add("Text", Me.DataSource, "Thu")
        ' Only the exam date gets a format: zero-padded day and month, then a four-digit year.
        Me.Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Me.Gio_thi.DataBindings.Add("Text", Me.DataSource, "Gio_thi")
        Me.So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
        Me.Mo_ta.DataBindings.Add("Text", Me.DataSource, "Mo_ta")
        Me.Giao_vien1.DataBindings.Add("Text", Me.DataSource, "Giao_vien1")
        Me.Ma_co_so.DataBindings.Add("Text", Me.DataSource, "Ma_co_so")
    End Sub
End Class
