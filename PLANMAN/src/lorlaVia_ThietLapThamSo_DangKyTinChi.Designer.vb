<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThietLapThamSo_DangKyTinChi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ThietLapThamSo_DangKyTinChi))
        Me.chkSo_hoc_trinh_toi_da_bt = New System.Windows.Forms.CheckBox()
        Me.chkSo_hoc_trinh_toi_thieu_bt = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtSo_hoc_trinh_them_bt = New System.Windows.Forms.TextBox()
        Me.txtSo_tc_max_bt = New System.Windows.Forms.TextBox()
        Me.txtSo_tc_min_bt = New System.Windows.Forms.TextBox()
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
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbKy_dang_ky = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkSo_hoc_trinh_toi_da_yeu = New System.Windows.Forms.CheckBox()
        Me.chkSo_hoc_trinh_toi_thieu_yeu = New System.Windows.Forms.CheckBox()
        Me.txtSo_hoc_trinh_them_yeu = New System.Windows.Forms.TextBox()
        Me.txtSo_tc_max_yeu = New System.Windows.Forms.TextBox()
        Me.txtSo_tc_min_yeu = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_he1 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.nrSo_tien_no_toi_da = New System.Windows.Forms.NumericUpDown()
        Me.chkCheck_tai_chinh = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nrSo_tien_no_toi_da, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSo_hoc_trinh_toi_da_bt
        '
        Me.chkSo_hoc_trinh_toi_da_bt.BackColor = System.Drawing.Color.Transparent
        Me.chkSo_hoc_trinh_toi_da_bt.Location = New System.Drawing.Point(291, 56)
        Me.chkSo_hoc_trinh_toi_da_bt.Name = "chkSo_hoc_trinh_toi_da_bt"
        Me.chkSo_hoc_trinh_toi_da_bt.Size = New System.Drawing.Size(275, 24)
        Me.chkSo_hoc_trinh_toi_da_bt.TabIndex = 56
        Me.chkSo_hoc_trinh_toi_da_bt.Text = "Kiểm tra số tín chỉ tối đa khi sv đăng ký"
        Me.chkSo_hoc_trinh_toi_da_bt.UseVisualStyleBackColor = False
        '
        'chkSo_hoc_trinh_toi_thieu_bt
        '
        Me.chkSo_hoc_trinh_toi_thieu_bt.BackColor = System.Drawing.Color.Transparent
        Me.chkSo_hoc_trinh_toi_thieu_bt.Location = New System.Drawing.Point(6, 56)
        Me.chkSo_hoc_trinh_toi_thieu_bt.Name = "chkSo_hoc_trinh_toi_thieu_bt"
        Me.chkSo_hoc_trinh_toi_thieu_bt.Size = New System.Drawing.Size(292, 24)
        Me.chkSo_hoc_trinh_toi_thieu_bt.TabIndex = 55
        Me.chkSo_hoc_trinh_toi_thieu_bt.Text = "Kiểm tra số tín chỉ tối thiểu khi sv đăng ký"
        Me.chkSo_hoc_trinh_toi_thieu_bt.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.chkSo_hoc_trinh_toi_da_bt)
        Me.GroupBox4.Controls.Add(Me.chkSo_hoc_trinh_toi_thieu_bt)
        Me.GroupBox4.Controls.Add(Me.txtSo_hoc_trinh_them_bt)
        Me.GroupBox4.Controls.Add(Me.txtSo_tc_max_bt)
        Me.GroupBox4.Controls.Add(Me.txtSo_tc_min_bt)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 154)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(564, 92)
        Me.GroupBox4.TabIndex = 70
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Số tín chỉ đăng ký đối với sinh viên xếp hạng bình thường"
        '
        'txtSo_hoc_trinh_them_bt
        '
        Me.txtSo_hoc_trinh_them_bt.Location = New System.Drawing.Point(508, 28)
        Me.txtSo_hoc_trinh_them_bt.Name = "txtSo_hoc_trinh_them_bt"
        Me.txtSo_hoc_trinh_them_bt.Size = New System.Drawing.Size(40, 23)
        Me.txtSo_hoc_trinh_them_bt.TabIndex = 51
        '
        'txtSo_tc_max_bt
        '
        Me.txtSo_tc_max_bt.Location = New System.Drawing.Point(232, 28)
        Me.txtSo_tc_max_bt.Name = "txtSo_tc_max_bt"
        Me.txtSo_tc_max_bt.Size = New System.Drawing.Size(66, 23)
        Me.txtSo_tc_max_bt.TabIndex = 50
        '
        'txtSo_tc_min_bt
        '
        Me.txtSo_tc_min_bt.Location = New System.Drawing.Point(85, 28)
        Me.txtSo_tc_min_bt.Name = "txtSo_tc_min_bt"
        Me.txtSo_tc_min_bt.Size = New System.Drawing.Size(59, 23)
        Me.txtSo_tc_min_bt.TabIndex = 49
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(324, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(178, 20)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Số tín chỉ đăng ký học lại:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(154, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 20)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Tối đa:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(4, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 20)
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
        Me.GroupBox3.Location = New System.Drawing.Point(12, 418)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(563, 60)
        Me.GroupBox3.TabIndex = 60
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ngày đăng ký lần 2 (nếu có)"
        '
        'dtpDen_ngay2
        '
        Me.dtpDen_ngay2.Checked = False
        Me.dtpDen_ngay2.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpDen_ngay2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay2.Location = New System.Drawing.Point(388, 28)
        Me.dtpDen_ngay2.Name = "dtpDen_ngay2"
        Me.dtpDen_ngay2.ShowCheckBox = True
        Me.dtpDen_ngay2.Size = New System.Drawing.Size(159, 23)
        Me.dtpDen_ngay2.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(294, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 20)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Đến ngày:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpTu_ngay2
        '
        Me.dtpTu_ngay2.Checked = False
        Me.dtpTu_ngay2.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpTu_ngay2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay2.Location = New System.Drawing.Point(85, 27)
        Me.dtpTu_ngay2.Name = "dtpTu_ngay2"
        Me.dtpTu_ngay2.ShowCheckBox = True
        Me.dtpTu_ngay2.Size = New System.Drawing.Size(154, 23)
        Me.dtpTu_ngay2.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(4, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 20)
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
        Me.GroupBox2.Location = New System.Drawing.Point(12, 350)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(563, 60)
        Me.GroupBox2.TabIndex = 59
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ngày đăng ký lần 1"
        '
        'dtpDen_ngay1
        '
        Me.dtpDen_ngay1.Checked = False
        Me.dtpDen_ngay1.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpDen_ngay1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay1.Location = New System.Drawing.Point(386, 28)
        Me.dtpDen_ngay1.Name = "dtpDen_ngay1"
        Me.dtpDen_ngay1.ShowCheckBox = True
        Me.dtpDen_ngay1.Size = New System.Drawing.Size(161, 23)
        Me.dtpDen_ngay1.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(294, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 20)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Đến ngày:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpTu_ngay1
        '
        Me.dtpTu_ngay1.Checked = False
        Me.dtpTu_ngay1.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpTu_ngay1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay1.Location = New System.Drawing.Point(85, 27)
        Me.dtpTu_ngay1.Name = "dtpTu_ngay1"
        Me.dtpTu_ngay1.ShowCheckBox = True
        Me.dtpTu_ngay1.Size = New System.Drawing.Size(154, 23)
        Me.dtpTu_ngay1.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(4, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 20)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Từ ngày:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(498, 22)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(56, 24)
        Me.cmbKhoa_hoc.TabIndex = 64
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(432, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 24)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Khoá:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbID_khoa.Location = New System.Drawing.Point(278, 22)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(152, 24)
        Me.cmbID_khoa.TabIndex = 63
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(218, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 24)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "Khoa:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbID_he.Location = New System.Drawing.Point(78, 22)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(136, 24)
        Me.cmbID_he.TabIndex = 62
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(6, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 24)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "Hệ:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(13, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 20)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Học kỳ đăng ký:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.cmbID_khoa)
        Me.GroupBox1.Controls.Add(Me.cmbID_he)
        Me.GroupBox1.Controls.Add(Me.cmbKhoa_hoc)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 486)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(564, 60)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Áp dụng cho hệ, ESSKhoa, khoá đăng ký"
        '
        'cmbKy_dang_ky
        '
        Me.cmbKy_dang_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKy_dang_ky.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbKy_dang_ky.Location = New System.Drawing.Point(168, 57)
        Me.cmbKy_dang_ky.Name = "cmbKy_dang_ky"
        Me.cmbKy_dang_ky.Size = New System.Drawing.Size(355, 24)
        Me.cmbKy_dang_ky.TabIndex = 57
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(529, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 24)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "(*)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.chkSo_hoc_trinh_toi_da_yeu)
        Me.GroupBox5.Controls.Add(Me.chkSo_hoc_trinh_toi_thieu_yeu)
        Me.GroupBox5.Controls.Add(Me.txtSo_hoc_trinh_them_yeu)
        Me.GroupBox5.Controls.Add(Me.txtSo_tc_max_yeu)
        Me.GroupBox5.Controls.Add(Me.txtSo_tc_min_yeu)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 252)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(564, 92)
        Me.GroupBox5.TabIndex = 78
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Số tín chỉ đăng ký đối với sinh viên xếp hạng yếu"
        '
        'chkSo_hoc_trinh_toi_da_yeu
        '
        Me.chkSo_hoc_trinh_toi_da_yeu.BackColor = System.Drawing.Color.Transparent
        Me.chkSo_hoc_trinh_toi_da_yeu.Location = New System.Drawing.Point(291, 56)
        Me.chkSo_hoc_trinh_toi_da_yeu.Name = "chkSo_hoc_trinh_toi_da_yeu"
        Me.chkSo_hoc_trinh_toi_da_yeu.Size = New System.Drawing.Size(275, 24)
        Me.chkSo_hoc_trinh_toi_da_yeu.TabIndex = 56
        Me.chkSo_hoc_trinh_toi_da_yeu.Text = "Kiểm tra số tín chỉ tối đa khi sv đăng ký"
        Me.chkSo_hoc_trinh_toi_da_yeu.UseVisualStyleBackColor = False
        '
        'chkSo_hoc_trinh_toi_thieu_yeu
        '
        Me.chkSo_hoc_trinh_toi_thieu_yeu.BackColor = System.Drawing.Color.Transparent
        Me.chkSo_hoc_trinh_toi_thieu_yeu.Location = New System.Drawing.Point(6, 56)
        Me.chkSo_hoc_trinh_toi_thieu_yeu.Name = "chkSo_hoc_trinh_toi_thieu_yeu"
        Me.chkSo_hoc_trinh_toi_thieu_yeu.Size = New System.Drawing.Size(292, 24)
        Me.chkSo_hoc_trinh_toi_thieu_yeu.TabIndex = 55
        Me.chkSo_hoc_trinh_toi_thieu_yeu.Text = "Kiểm tra số tín chỉ tối thiểu khi sv đăng ký"
        Me.chkSo_hoc_trinh_toi_thieu_yeu.UseVisualStyleBackColor = False
        '
        'txtSo_hoc_trinh_them_yeu
        '
        Me.txtSo_hoc_trinh_them_yeu.Location = New System.Drawing.Point(508, 28)
        Me.txtSo_hoc_trinh_them_yeu.Name = "txtSo_hoc_trinh_them_yeu"
        Me.txtSo_hoc_trinh_them_yeu.Size = New System.Drawing.Size(40, 23)
        Me.txtSo_hoc_trinh_them_yeu.TabIndex = 51
        '
        'txtSo_tc_max_yeu
        '
        Me.txtSo_tc_max_yeu.Location = New System.Drawing.Point(232, 28)
        Me.txtSo_tc_max_yeu.Name = "txtSo_tc_max_yeu"
        Me.txtSo_tc_max_yeu.Size = New System.Drawing.Size(66, 23)
        Me.txtSo_tc_max_yeu.TabIndex = 50
        '
        'txtSo_tc_min_yeu
        '
        Me.txtSo_tc_min_yeu.Location = New System.Drawing.Point(85, 28)
        Me.txtSo_tc_min_yeu.Name = "txtSo_tc_min_yeu"
        Me.txtSo_tc_min_yeu.Size = New System.Drawing.Size(59, 23)
        Me.txtSo_tc_min_yeu.TabIndex = 49
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(320, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(182, 20)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Số tín chỉ đăng ký học lại:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(150, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 20)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "Tối đa:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(4, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 20)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "Tối thiểu:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.ItemHeight = 16
        Me.cmbNam_hoc.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbNam_hoc.Location = New System.Drawing.Point(401, 31)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(122, 24)
        Me.cmbNam_hoc.TabIndex = 174
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(328, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 24)
        Me.Label3.TabIndex = 173
        Me.Label3.Text = "Năm học:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.ItemHeight = 16
        Me.cmbHoc_ky.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbHoc_ky.Location = New System.Drawing.Point(168, 31)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(43, 24)
        Me.cmbHoc_ky.TabIndex = 172
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(80, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 24)
        Me.Label5.TabIndex = 171
        Me.Label5.Text = "Học kỳ:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_he1
        '
        Me.cmbID_he1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he1.ItemHeight = 16
        Me.cmbID_he1.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbID_he1.Location = New System.Drawing.Point(168, 5)
        Me.cmbID_he1.Name = "cmbID_he1"
        Me.cmbID_he1.Size = New System.Drawing.Size(355, 24)
        Me.cmbID_he1.TabIndex = 170
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(80, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(82, 24)
        Me.Label18.TabIndex = 169
        Me.Label18.Text = "Hệ:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.ImageOptions.ImageIndex = 7
        Me.cmdClose.ImageOptions.ImageList = Me.ImgMain
        Me.cmdClose.Location = New System.Drawing.Point(484, 550)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(91, 30)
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
        Me.cmdSave.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Appearance.Options.UseFont = True
        Me.cmdSave.ImageOptions.ImageIndex = 18
        Me.cmdSave.ImageOptions.ImageList = Me.ImgMain
        Me.cmdSave.Location = New System.Drawing.Point(385, 550)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(91, 30)
        Me.cmdSave.TabIndex = 219
        Me.cmdSave.Text = "Lưu"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.nrSo_tien_no_toi_da)
        Me.GroupBox6.Controls.Add(Me.chkCheck_tai_chinh)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 88)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(564, 60)
        Me.GroupBox6.TabIndex = 221
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Kiểm tra công nợ tài chính sinh viên"
        '
        'nrSo_tien_no_toi_da
        '
        Me.nrSo_tien_no_toi_da.Location = New System.Drawing.Point(436, 20)
        Me.nrSo_tien_no_toi_da.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nrSo_tien_no_toi_da.Name = "nrSo_tien_no_toi_da"
        Me.nrSo_tien_no_toi_da.Size = New System.Drawing.Size(122, 23)
        Me.nrSo_tien_no_toi_da.TabIndex = 56
        Me.nrSo_tien_no_toi_da.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nrSo_tien_no_toi_da.ThousandsSeparator = True
        Me.nrSo_tien_no_toi_da.Value = New Decimal(New Integer() {1000000, 0, 0, 0})
        '
        'chkCheck_tai_chinh
        '
        Me.chkCheck_tai_chinh.BackColor = System.Drawing.Color.Transparent
        Me.chkCheck_tai_chinh.Location = New System.Drawing.Point(10, 22)
        Me.chkCheck_tai_chinh.Name = "chkCheck_tai_chinh"
        Me.chkCheck_tai_chinh.Size = New System.Drawing.Size(168, 24)
        Me.chkCheck_tai_chinh.TabIndex = 55
        Me.chkCheck_tai_chinh.Text = "Cho phép kiểm tra"
        Me.chkCheck_tai_chinh.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(219, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(211, 20)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Công nợ tối đa được phép nợ: "
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lorlaVia_ThietLapThamSo_DangKyTinChi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 586)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbID_he1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbKy_dang_ky)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "lorlaVia_ThietLapThamSo_DangKyTinChi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "THIẾT LẬP ĐĂNG KÝ TÍN CHỈ"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.nrSo_tien_no_toi_da, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkSo_hoc_trinh_toi_da_bt As System.Windows.Forms.CheckBox
    Friend WithEvents chkSo_hoc_trinh_toi_thieu_bt As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSo_hoc_trinh_them_bt As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_tc_max_bt As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_tc_min_bt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDen_ngay2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dtpTu_ngay2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDen_ngay1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dtpTu_ngay1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbKy_dang_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSo_hoc_trinh_toi_da_yeu As System.Windows.Forms.CheckBox
    Friend WithEvents chkSo_hoc_trinh_toi_thieu_yeu As System.Windows.Forms.CheckBox
    Friend WithEvents txtSo_hoc_trinh_them_yeu As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_tc_max_yeu As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_tc_min_yeu As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents nrSo_tien_no_toi_da As NumericUpDown
    Friend WithEvents chkCheck_tai_chinh As CheckBox
    Friend WithEvents Label19 As Label
End Class
