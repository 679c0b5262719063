<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThietLapThamSo_DangKyTinChiItem
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ThietLapThamSo_DangKyTinChiItem))
        Me.chkSo_hoc_trinh_toi_da_bt = New System.Windows.Forms.CheckBox()
        Me.chkSo_hoc_trinh_toi_thieu_bt = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtSo_hoc_trinh_them_bt = New System.Windows.Forms.NumericUpDown()
        Me.txtSo_tc_max_bt = New System.Windows.Forms.NumericUpDown()
        Me.txtSo_tc_min_bt = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dtpDen_ngay2 = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dtpTu_ngay2 = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtpDen_ngay1 = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtpTu_ngay1 = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.groupPhamVi = New System.Windows.Forms.GroupBox()
        Me.cmbKhoa_hoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmbID_khoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmbID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtSo_hoc_trinh_them_yeu = New System.Windows.Forms.NumericUpDown()
        Me.chkSo_hoc_trinh_toi_da_yeu = New System.Windows.Forms.CheckBox()
        Me.txtSo_tc_max_yeu = New System.Windows.Forms.NumericUpDown()
        Me.txtSo_tc_min_yeu = New System.Windows.Forms.NumericUpDown()
        Me.chkSo_hoc_trinh_toi_thieu_yeu = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.nrSo_tien_no_toi_da = New System.Windows.Forms.NumericUpDown()
        Me.chkCheck_tai_chinh = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMoTa = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkCho_phep_can_bo_dang_ky = New System.Windows.Forms.CheckBox()
        Me.dtpCan_bo_dang_ky_den_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpCan_bo_dang_ky_tu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        CType(Me.txtSo_hoc_trinh_them_bt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSo_tc_max_bt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSo_tc_min_bt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.groupPhamVi.SuspendLayout()
        CType(Me.cmbKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.txtSo_hoc_trinh_them_yeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSo_tc_max_yeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSo_tc_min_yeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nrSo_tien_no_toi_da, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSo_hoc_trinh_toi_da_bt
        '
        Me.chkSo_hoc_trinh_toi_da_bt.BackColor = System.Drawing.Color.Transparent
        Me.chkSo_hoc_trinh_toi_da_bt.Location = New System.Drawing.Point(274, 49)
        Me.chkSo_hoc_trinh_toi_da_bt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSo_hoc_trinh_toi_da_bt.Name = "chkSo_hoc_trinh_toi_da_bt"
        Me.chkSo_hoc_trinh_toi_da_bt.Size = New System.Drawing.Size(221, 20)
        Me.chkSo_hoc_trinh_toi_da_bt.TabIndex = 56
        Me.chkSo_hoc_trinh_toi_da_bt.Text = "Kiểm tra số tín chỉ tối đa khi sv đăng ký"
        Me.chkSo_hoc_trinh_toi_da_bt.UseVisualStyleBackColor = False
        '
        'chkSo_hoc_trinh_toi_thieu_bt
        '
        Me.chkSo_hoc_trinh_toi_thieu_bt.BackColor = System.Drawing.Color.Transparent
        Me.chkSo_hoc_trinh_toi_thieu_bt.Location = New System.Drawing.Point(18, 49)
        Me.chkSo_hoc_trinh_toi_thieu_bt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSo_hoc_trinh_toi_thieu_bt.Name = "chkSo_hoc_trinh_toi_thieu_bt"
        Me.chkSo_hoc_trinh_toi_thieu_bt.Size = New System.Drawing.Size(250, 20)
        Me.chkSo_hoc_trinh_toi_thieu_bt.TabIndex = 55
        Me.chkSo_hoc_trinh_toi_thieu_bt.Text = "Kiểm tra số tín chỉ tối thiểu khi sv đăng ký"
        Me.chkSo_hoc_trinh_toi_thieu_bt.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.txtSo_hoc_trinh_them_bt)
        Me.GroupBox4.Controls.Add(Me.txtSo_tc_max_bt)
        Me.GroupBox4.Controls.Add(Me.txtSo_tc_min_bt)
        Me.GroupBox4.Controls.Add(Me.chkSo_hoc_trinh_toi_da_bt)
        Me.GroupBox4.Controls.Add(Me.chkSo_hoc_trinh_toi_thieu_bt)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 88)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(502, 75)
        Me.GroupBox4.TabIndex = 70
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Số tín chỉ đăng ký đối với sinh viên xếp hạng bình thường"
        '
        'txtSo_hoc_trinh_them_bt
        '
        Me.txtSo_hoc_trinh_them_bt.Location = New System.Drawing.Point(445, 23)
        Me.txtSo_hoc_trinh_them_bt.Name = "txtSo_hoc_trinh_them_bt"
        Me.txtSo_hoc_trinh_them_bt.Size = New System.Drawing.Size(45, 21)
        Me.txtSo_hoc_trinh_them_bt.TabIndex = 224
        Me.txtSo_hoc_trinh_them_bt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSo_tc_max_bt
        '
        Me.txtSo_tc_max_bt.Location = New System.Drawing.Point(225, 23)
        Me.txtSo_tc_max_bt.Name = "txtSo_tc_max_bt"
        Me.txtSo_tc_max_bt.Size = New System.Drawing.Size(45, 21)
        Me.txtSo_tc_max_bt.TabIndex = 223
        Me.txtSo_tc_max_bt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSo_tc_min_bt
        '
        Me.txtSo_tc_min_bt.Location = New System.Drawing.Point(73, 23)
        Me.txtSo_tc_min_bt.Name = "txtSo_tc_min_bt"
        Me.txtSo_tc_min_bt.Size = New System.Drawing.Size(45, 21)
        Me.txtSo_tc_min_bt.TabIndex = 222
        Me.txtSo_tc_min_bt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(286, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 16)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Số tín chỉ đăng ký học lại:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(155, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 16)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Tối đa:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(3, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Tối thiểu:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dtpDen_ngay2)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.dtpTu_ngay2)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 303)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(502, 49)
        Me.GroupBox3.TabIndex = 60
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ngày đăng ký lần 2 (nếu có)"
        '
        'dtpDen_ngay2
        '
        Me.dtpDen_ngay2.Checked = False
        Me.dtpDen_ngay2.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpDen_ngay2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay2.Location = New System.Drawing.Point(352, 18)
        Me.dtpDen_ngay2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpDen_ngay2.Name = "dtpDen_ngay2"
        Me.dtpDen_ngay2.ShowCheckBox = True
        Me.dtpDen_ngay2.Size = New System.Drawing.Size(142, 21)
        Me.dtpDen_ngay2.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(273, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 16)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Đến ngày:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpTu_ngay2
        '
        Me.dtpTu_ngay2.Checked = False
        Me.dtpTu_ngay2.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpTu_ngay2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay2.Location = New System.Drawing.Point(73, 18)
        Me.dtpTu_ngay2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpTu_ngay2.Name = "dtpTu_ngay2"
        Me.dtpTu_ngay2.ShowCheckBox = True
        Me.dtpTu_ngay2.Size = New System.Drawing.Size(142, 21)
        Me.dtpTu_ngay2.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(3, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Từ ngày:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dtpDen_ngay1)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.dtpTu_ngay1)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 247)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(502, 49)
        Me.GroupBox2.TabIndex = 59
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ngày đăng ký lần 1"
        '
        'dtpDen_ngay1
        '
        Me.dtpDen_ngay1.Checked = False
        Me.dtpDen_ngay1.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpDen_ngay1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay1.Location = New System.Drawing.Point(352, 19)
        Me.dtpDen_ngay1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpDen_ngay1.Name = "dtpDen_ngay1"
        Me.dtpDen_ngay1.ShowCheckBox = True
        Me.dtpDen_ngay1.Size = New System.Drawing.Size(142, 21)
        Me.dtpDen_ngay1.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(273, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 16)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Đến ngày:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpTu_ngay1
        '
        Me.dtpTu_ngay1.Checked = False
        Me.dtpTu_ngay1.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpTu_ngay1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay1.Location = New System.Drawing.Point(73, 19)
        Me.dtpTu_ngay1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpTu_ngay1.Name = "dtpTu_ngay1"
        Me.dtpTu_ngay1.ShowCheckBox = True
        Me.dtpTu_ngay1.Size = New System.Drawing.Size(142, 21)
        Me.dtpTu_ngay1.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(3, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Từ ngày:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(337, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 20)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Khoá:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(179, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 20)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "Khoa:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(5, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 20)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "Hệ:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'groupPhamVi
        '
        Me.groupPhamVi.BackColor = System.Drawing.Color.Transparent
        Me.groupPhamVi.Controls.Add(Me.cmbKhoa_hoc)
        Me.groupPhamVi.Controls.Add(Me.cmbID_khoa)
        Me.groupPhamVi.Controls.Add(Me.cmbID_he)
        Me.groupPhamVi.Controls.Add(Me.Label12)
        Me.groupPhamVi.Controls.Add(Me.Label11)
        Me.groupPhamVi.Controls.Add(Me.Label10)
        Me.groupPhamVi.Location = New System.Drawing.Point(10, 432)
        Me.groupPhamVi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.groupPhamVi.Name = "groupPhamVi"
        Me.groupPhamVi.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.groupPhamVi.Size = New System.Drawing.Size(502, 49)
        Me.groupPhamVi.TabIndex = 61
        Me.groupPhamVi.TabStop = False
        Me.groupPhamVi.Text = "Áp dụng cho hệ, Khoa, khoá đăng ký"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(394, 20)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(100, 20)
        Me.cmbKhoa_hoc.TabIndex = 72
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.Location = New System.Drawing.Point(231, 20)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbID_khoa.Size = New System.Drawing.Size(100, 20)
        Me.cmbID_khoa.TabIndex = 71
        '
        'cmbID_he
        '
        Me.cmbID_he.Location = New System.Drawing.Point(73, 20)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbID_he.Size = New System.Drawing.Size(100, 20)
        Me.cmbID_he.TabIndex = 70
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.txtSo_hoc_trinh_them_yeu)
        Me.GroupBox5.Controls.Add(Me.chkSo_hoc_trinh_toi_da_yeu)
        Me.GroupBox5.Controls.Add(Me.txtSo_tc_max_yeu)
        Me.GroupBox5.Controls.Add(Me.txtSo_tc_min_yeu)
        Me.GroupBox5.Controls.Add(Me.chkSo_hoc_trinh_toi_thieu_yeu)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 168)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox5.Size = New System.Drawing.Size(502, 75)
        Me.GroupBox5.TabIndex = 78
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Số tín chỉ đăng ký đối với sinh viên xếp hạng yếu"
        '
        'txtSo_hoc_trinh_them_yeu
        '
        Me.txtSo_hoc_trinh_them_yeu.Location = New System.Drawing.Point(445, 21)
        Me.txtSo_hoc_trinh_them_yeu.Name = "txtSo_hoc_trinh_them_yeu"
        Me.txtSo_hoc_trinh_them_yeu.Size = New System.Drawing.Size(45, 21)
        Me.txtSo_hoc_trinh_them_yeu.TabIndex = 227
        Me.txtSo_hoc_trinh_them_yeu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkSo_hoc_trinh_toi_da_yeu
        '
        Me.chkSo_hoc_trinh_toi_da_yeu.BackColor = System.Drawing.Color.Transparent
        Me.chkSo_hoc_trinh_toi_da_yeu.Location = New System.Drawing.Point(274, 49)
        Me.chkSo_hoc_trinh_toi_da_yeu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSo_hoc_trinh_toi_da_yeu.Name = "chkSo_hoc_trinh_toi_da_yeu"
        Me.chkSo_hoc_trinh_toi_da_yeu.Size = New System.Drawing.Size(221, 20)
        Me.chkSo_hoc_trinh_toi_da_yeu.TabIndex = 56
        Me.chkSo_hoc_trinh_toi_da_yeu.Text = "Kiểm tra số tín chỉ tối đa khi sv đăng ký"
        Me.chkSo_hoc_trinh_toi_da_yeu.UseVisualStyleBackColor = False
        '
        'txtSo_tc_max_yeu
        '
        Me.txtSo_tc_max_yeu.Location = New System.Drawing.Point(225, 21)
        Me.txtSo_tc_max_yeu.Name = "txtSo_tc_max_yeu"
        Me.txtSo_tc_max_yeu.Size = New System.Drawing.Size(45, 21)
        Me.txtSo_tc_max_yeu.TabIndex = 226
        Me.txtSo_tc_max_yeu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSo_tc_min_yeu
        '
        Me.txtSo_tc_min_yeu.Location = New System.Drawing.Point(73, 21)
        Me.txtSo_tc_min_yeu.Name = "txtSo_tc_min_yeu"
        Me.txtSo_tc_min_yeu.Size = New System.Drawing.Size(45, 21)
        Me.txtSo_tc_min_yeu.TabIndex = 225
        Me.txtSo_tc_min_yeu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkSo_hoc_trinh_toi_thieu_yeu
        '
        Me.chkSo_hoc_trinh_toi_thieu_yeu.BackColor = System.Drawing.Color.Transparent
        Me.chkSo_hoc_trinh_toi_thieu_yeu.Location = New System.Drawing.Point(18, 49)
        Me.chkSo_hoc_trinh_toi_thieu_yeu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSo_hoc_trinh_toi_thieu_yeu.Name = "chkSo_hoc_trinh_toi_thieu_yeu"
        Me.chkSo_hoc_trinh_toi_thieu_yeu.Size = New System.Drawing.Size(250, 20)
        Me.chkSo_hoc_trinh_toi_thieu_yeu.TabIndex = 55
        Me.chkSo_hoc_trinh_toi_thieu_yeu.Text = "Kiểm tra số tín chỉ tối thiểu khi sv đăng ký"
        Me.chkSo_hoc_trinh_toi_thieu_yeu.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(283, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(156, 16)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Số tín chỉ đăng ký học lại:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(152, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 16)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "Tối đa:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(3, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 16)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "Tối thiểu:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.ImageOptions.Image = My.Resources.Resources.removepivotfield_16x16
        Me.cmdClose.ImageOptions.ImageIndex = 7
        Me.cmdClose.ImageOptions.ImageList = Me.ImgMain
        Me.cmdClose.Location = New System.Drawing.Point(434, 486)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(78, 24)
        Me.cmdClose.TabIndex = 218
        Me.cmdClose.Text = "Thoát"
        '
        'ImgMain
        '
        Me.ImgMain.ImageStream = CType(resources.GetObject("ImgMain.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgMain.Images.SetKeyName(0, "Add.png")
        Me.ImgMain.Images.SetKeyName(1, "Back.png")
        Me.ImgMain.Images.SetKeyName(2, "Bar Chart.png")
        Me.ImgMain.Images.SetKeyName(3, "Comment.png")
        Me.ImgMain.Images.SetKeyName(4, "Delete.png")
        Me.ImgMain.Images.SetKeyName(5, "Email.png")
        Me.ImgMain.Images.SetKeyName(6, "excel.ico")
        Me.ImgMain.Images.SetKeyName(7, "Exit.png")
        Me.ImgMain.Images.SetKeyName(8, "Info.png")
        Me.ImgMain.Images.SetKeyName(9, "Line Chart.png")
        Me.ImgMain.Images.SetKeyName(10, "Load.png")
        Me.ImgMain.Images.SetKeyName(11, "Loading.png")
        Me.ImgMain.Images.SetKeyName(12, "Modify.png")
        Me.ImgMain.Images.SetKeyName(13, "Next.png")
        Me.ImgMain.Images.SetKeyName(14, "Picture.png")
        Me.ImgMain.Images.SetKeyName(15, "Pie Chart.png")
        Me.ImgMain.Images.SetKeyName(16, "Print.png")
        Me.ImgMain.Images.SetKeyName(17, "Profile.png")
        Me.ImgMain.Images.SetKeyName(18, "Save.png")
        Me.ImgMain.Images.SetKeyName(19, "Search.png")
        Me.ImgMain.Images.SetKeyName(20, "Warning.png")
        Me.ImgMain.Images.SetKeyName(21, "word.ico")
        Me.ImgMain.Images.SetKeyName(22, "1665.ico")
        Me.ImgMain.Images.SetKeyName(23, "1669.ico")
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Appearance.Options.UseFont = True
        Me.cmdSave.ImageOptions.Image = My.Resources.Resources.save_16x16
        Me.cmdSave.ImageOptions.ImageIndex = 18
        Me.cmdSave.ImageOptions.ImageList = Me.ImgMain
        Me.cmdSave.Location = New System.Drawing.Point(349, 486)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(78, 24)
        Me.cmdSave.TabIndex = 219
        Me.cmdSave.Text = "Lưu"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.nrSo_tien_no_toi_da)
        Me.GroupBox6.Controls.Add(Me.chkCheck_tai_chinh)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox6.Location = New System.Drawing.Point(10, 35)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox6.Size = New System.Drawing.Size(502, 49)
        Me.GroupBox6.TabIndex = 221
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Kiểm tra công nợ tài chính sinh viên"
        '
        'nrSo_tien_no_toi_da
        '
        Me.nrSo_tien_no_toi_da.Location = New System.Drawing.Point(385, 16)
        Me.nrSo_tien_no_toi_da.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nrSo_tien_no_toi_da.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nrSo_tien_no_toi_da.Name = "nrSo_tien_no_toi_da"
        Me.nrSo_tien_no_toi_da.Size = New System.Drawing.Size(105, 21)
        Me.nrSo_tien_no_toi_da.TabIndex = 56
        Me.nrSo_tien_no_toi_da.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nrSo_tien_no_toi_da.ThousandsSeparator = True
        Me.nrSo_tien_no_toi_da.Value = New Decimal(New Integer() {1000000, 0, 0, 0})
        '
        'chkCheck_tai_chinh
        '
        Me.chkCheck_tai_chinh.BackColor = System.Drawing.Color.Transparent
        Me.chkCheck_tai_chinh.Location = New System.Drawing.Point(9, 18)
        Me.chkCheck_tai_chinh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCheck_tai_chinh.Name = "chkCheck_tai_chinh"
        Me.chkCheck_tai_chinh.Size = New System.Drawing.Size(144, 20)
        Me.chkCheck_tai_chinh.TabIndex = 55
        Me.chkCheck_tai_chinh.Text = "Cho phép kiểm tra"
        Me.chkCheck_tai_chinh.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(199, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(181, 16)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Công nợ tối đa được phép nợ: "
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 20)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Mô tả:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoTa
        '
        Me.txtMoTa.Location = New System.Drawing.Point(54, 8)
        Me.txtMoTa.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMoTa.Name = "txtMoTa"
        Me.txtMoTa.Size = New System.Drawing.Size(458, 21)
        Me.txtMoTa.TabIndex = 49
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkCho_phep_can_bo_dang_ky)
        Me.GroupBox1.Controls.Add(Me.dtpCan_bo_dang_ky_den_ngay)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpCan_bo_dang_ky_tu_ngay)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 356)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(502, 72)
        Me.GroupBox1.TabIndex = 222
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ngày đăng ký của cố vấn"
        '
        'chkCho_phep_can_bo_dang_ky
        '
        Me.chkCho_phep_can_bo_dang_ky.BackColor = System.Drawing.Color.Transparent
        Me.chkCho_phep_can_bo_dang_ky.Location = New System.Drawing.Point(18, 47)
        Me.chkCho_phep_can_bo_dang_ky.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCho_phep_can_bo_dang_ky.Name = "chkCho_phep_can_bo_dang_ky"
        Me.chkCho_phep_can_bo_dang_ky.Size = New System.Drawing.Size(250, 20)
        Me.chkCho_phep_can_bo_dang_ky.TabIndex = 56
        Me.chkCho_phep_can_bo_dang_ky.Text = "Cho phép cán bộ đăng ký thay sinh viên"
        Me.chkCho_phep_can_bo_dang_ky.UseVisualStyleBackColor = False
        '
        'dtpCan_bo_dang_ky_den_ngay
        '
        Me.dtpCan_bo_dang_ky_den_ngay.Checked = False
        Me.dtpCan_bo_dang_ky_den_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpCan_bo_dang_ky_den_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCan_bo_dang_ky_den_ngay.Location = New System.Drawing.Point(352, 18)
        Me.dtpCan_bo_dang_ky_den_ngay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpCan_bo_dang_ky_den_ngay.Name = "dtpCan_bo_dang_ky_den_ngay"
        Me.dtpCan_bo_dang_ky_den_ngay.ShowCheckBox = True
        Me.dtpCan_bo_dang_ky_den_ngay.Size = New System.Drawing.Size(142, 21)
        Me.dtpCan_bo_dang_ky_den_ngay.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(273, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Đến ngày:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpCan_bo_dang_ky_tu_ngay
        '
        Me.dtpCan_bo_dang_ky_tu_ngay.Checked = False
        Me.dtpCan_bo_dang_ky_tu_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpCan_bo_dang_ky_tu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCan_bo_dang_ky_tu_ngay.Location = New System.Drawing.Point(73, 18)
        Me.dtpCan_bo_dang_ky_tu_ngay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpCan_bo_dang_ky_tu_ngay.Name = "dtpCan_bo_dang_ky_tu_ngay"
        Me.dtpCan_bo_dang_ky_tu_ngay.ShowCheckBox = True
        Me.dtpCan_bo_dang_ky_tu_ngay.Size = New System.Drawing.Size(142, 21)
        Me.dtpCan_bo_dang_ky_tu_ngay.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(3, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Từ ngày:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lorlaVia_ThietLapThamSo_DangKyTinChiItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 518)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.txtMoTa)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.groupPhamVi)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "lorlaVia_ThietLapThamSo_DangKyTinChiItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "THIẾT LẬP ĐĂNG KÝ TÍN CHỈ"
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.txtSo_hoc_trinh_them_bt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSo_tc_max_bt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSo_tc_min_bt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.groupPhamVi.ResumeLayout(False)
        CType(Me.cmbKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.txtSo_hoc_trinh_them_yeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSo_tc_max_yeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSo_tc_min_yeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.nrSo_tien_no_toi_da, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkSo_hoc_trinh_toi_da_bt As CheckBox
    Friend WithEvents chkSo_hoc_trinh_toi_thieu_bt As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents dtpDen_ngay2 As DateTimePicker
    Friend WithEvents Label14 As Label
    Friend WithEvents dtpTu_ngay2 As DateTimePicker
    Friend WithEvents Label15 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents dtpDen_ngay1 As DateTimePicker
    Friend WithEvents Label13 As Label
    Friend WithEvents dtpTu_ngay1 As DateTimePicker
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents groupPhamVi As GroupBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents chkSo_hoc_trinh_toi_da_yeu As CheckBox
    Friend WithEvents chkSo_hoc_trinh_toi_thieu_yeu As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents nrSo_tien_no_toi_da As NumericUpDown
    Friend WithEvents chkCheck_tai_chinh As CheckBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtMoTa As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtSo_hoc_trinh_them_bt As NumericUpDown
    Friend WithEvents txtSo_tc_max_bt As NumericUpDown
    Friend WithEvents txtSo_tc_min_bt As NumericUpDown
    Friend WithEvents cmbKhoa_hoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbID_khoa As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbID_he As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtSo_hoc_trinh_them_yeu As NumericUpDown
    Friend WithEvents txtSo_tc_max_yeu As NumericUpDown
    Friend WithEvents txtSo_tc_min_yeu As NumericUpDown
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkCho_phep_can_bo_dang_ky As CheckBox
    Friend WithEvents dtpCan_bo_dang_ky_den_ngay As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents dtpCan_bo_dang_ky_tu_ngay As DateTimePicker
    Friend WithEvents Label3 As Label
End Class
