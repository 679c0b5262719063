<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DotThi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtTu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtDen_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMo_ta = New System.Windows.Forms.TextBox()
        Me.nrDotThi = New System.Windows.Forms.NumericUpDown()
        Me.nrLanThi = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.tgCho_phep_gan_cb = New DevExpress.XtraEditors.ToggleSwitch()
        Me.dtGan_cb_den_ngay = New System.Windows.Forms.DateTimePicker()
        Me.dtGan_cb_tu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.tgCho_phep_dang_ky_thi = New DevExpress.XtraEditors.ToggleSwitch()
        Me.dtDang_ky_thi_den_ngay = New System.Windows.Forms.DateTimePicker()
        Me.dtDang_ky_thi_tu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.tgCho_phep_nhap_ket_qua_thi = New DevExpress.XtraEditors.ToggleSwitch()
        Me.dtNhap_ket_qua_thi_den_ngay = New System.Windows.Forms.DateTimePicker()
        Me.dtNhap_ket_qua_thi_tu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.tgCho_phep_dang_ky_phuc_khao = New DevExpress.XtraEditors.ToggleSwitch()
        Me.dtDang_ky_phuc_khao_den_ngay = New System.Windows.Forms.DateTimePicker()
        Me.dtDang_ky_phuc_khao_tu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbID_nguon_du_lieu = New System.Windows.Forms.ComboBox()
        CType(Me.nrDotThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrLanThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.tgCho_phep_gan_cb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.tgCho_phep_dang_ky_thi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.tgCho_phep_nhap_ket_qua_thi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.tgCho_phep_dang_ky_phuc_khao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Từ ngày"
        '
        'dtTu_ngay
        '
        Me.dtTu_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTu_ngay.Location = New System.Drawing.Point(82, 96)
        Me.dtTu_ngay.Name = "dtTu_ngay"
        Me.dtTu_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtTu_ngay.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Đợt thi"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(234, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Đến ngày"
        '
        'dtDen_ngay
        '
        Me.dtDen_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDen_ngay.Location = New System.Drawing.Point(304, 96)
        Me.dtDen_ngay.Name = "dtDen_ngay"
        Me.dtDen_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtDen_ngay.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Học kỳ"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.FormattingEnabled = True
        Me.cmbHoc_ky.Location = New System.Drawing.Point(82, 12)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(45, 23)
        Me.cmbHoc_ky.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(234, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Năm học"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.FormattingEnabled = True
        Me.cmbNam_hoc.Location = New System.Drawing.Point(304, 12)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(124, 23)
        Me.cmbNam_hoc.TabIndex = 4
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnLuu.Location = New System.Drawing.Point(261, 424)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(81, 25)
        Me.btnLuu.TabIndex = 3
        Me.btnLuu.Text = "Lưu"
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Cancel
        Me.btnThoat.Location = New System.Drawing.Point(347, 424)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(81, 25)
        Me.btnThoat.TabIndex = 3
        Me.btnThoat.Text = "Thoát"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Mô tả"
        '
        'txtMo_ta
        '
        Me.txtMo_ta.Location = New System.Drawing.Point(82, 68)
        Me.txtMo_ta.Name = "txtMo_ta"
        Me.txtMo_ta.Size = New System.Drawing.Size(346, 22)
        Me.txtMo_ta.TabIndex = 2
        '
        'nrDotThi
        '
        Me.nrDotThi.Location = New System.Drawing.Point(82, 41)
        Me.nrDotThi.Name = "nrDotThi"
        Me.nrDotThi.Size = New System.Drawing.Size(45, 22)
        Me.nrDotThi.TabIndex = 5
        Me.nrDotThi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nrLanThi
        '
        Me.nrLanThi.Location = New System.Drawing.Point(304, 41)
        Me.nrLanThi.Name = "nrLanThi"
        Me.nrLanThi.Size = New System.Drawing.Size(124, 22)
        Me.nrLanThi.TabIndex = 7
        Me.nrLanThi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(234, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Lần thi"
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.tgCho_phep_gan_cb)
        Me.GroupControl1.Controls.Add(Me.dtGan_cb_den_ngay)
        Me.GroupControl1.Controls.Add(Me.dtGan_cb_tu_ngay)
        Me.GroupControl1.Controls.Add(Me.Label8)
        Me.GroupControl1.Controls.Add(Me.Label9)
        Me.GroupControl1.Location = New System.Drawing.Point(0, 156)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(442, 58)
        Me.GroupControl1.TabIndex = 8
        Me.GroupControl1.Text = "Cho phép đăng ký cán bộ dự kiến"
        '
        'tgCho_phep_gan_cb
        '
        Me.tgCho_phep_gan_cb.Location = New System.Drawing.Point(210, 2)
        Me.tgCho_phep_gan_cb.Name = "tgCho_phep_gan_cb"
        Me.tgCho_phep_gan_cb.Properties.OffText = "Off"
        Me.tgCho_phep_gan_cb.Properties.OnText = "On"
        Me.tgCho_phep_gan_cb.Size = New System.Drawing.Size(168, 18)
        Me.tgCho_phep_gan_cb.TabIndex = 6
        '
        'dtGan_cb_den_ngay
        '
        Me.dtGan_cb_den_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtGan_cb_den_ngay.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.dtGan_cb_den_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtGan_cb_den_ngay.Location = New System.Drawing.Point(304, 28)
        Me.dtGan_cb_den_ngay.Name = "dtGan_cb_den_ngay"
        Me.dtGan_cb_den_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtGan_cb_den_ngay.TabIndex = 4
        '
        'dtGan_cb_tu_ngay
        '
        Me.dtGan_cb_tu_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtGan_cb_tu_ngay.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.dtGan_cb_tu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtGan_cb_tu_ngay.Location = New System.Drawing.Point(82, 29)
        Me.dtGan_cb_tu_ngay.Name = "dtGan_cb_tu_ngay"
        Me.dtGan_cb_tu_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtGan_cb_tu_ngay.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label8.Location = New System.Drawing.Point(234, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 15)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Đến ngày"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label9.Location = New System.Drawing.Point(25, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 15)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Từ ngày"
        '
        'GroupControl2
        '
        Me.GroupControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.tgCho_phep_dang_ky_thi)
        Me.GroupControl2.Controls.Add(Me.dtDang_ky_thi_den_ngay)
        Me.GroupControl2.Controls.Add(Me.dtDang_ky_thi_tu_ngay)
        Me.GroupControl2.Controls.Add(Me.Label10)
        Me.GroupControl2.Controls.Add(Me.Label11)
        Me.GroupControl2.Location = New System.Drawing.Point(0, 224)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(442, 58)
        Me.GroupControl2.TabIndex = 9
        Me.GroupControl2.Text = "Cho phép đăng ký đối tượng thi"
        '
        'tgCho_phep_dang_ky_thi
        '
        Me.tgCho_phep_dang_ky_thi.Location = New System.Drawing.Point(210, 2)
        Me.tgCho_phep_dang_ky_thi.Name = "tgCho_phep_dang_ky_thi"
        Me.tgCho_phep_dang_ky_thi.Properties.OffText = "Off"
        Me.tgCho_phep_dang_ky_thi.Properties.OnText = "On"
        Me.tgCho_phep_dang_ky_thi.Size = New System.Drawing.Size(168, 18)
        Me.tgCho_phep_dang_ky_thi.TabIndex = 6
        '
        'dtDang_ky_thi_den_ngay
        '
        Me.dtDang_ky_thi_den_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtDang_ky_thi_den_ngay.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.dtDang_ky_thi_den_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDang_ky_thi_den_ngay.Location = New System.Drawing.Point(304, 28)
        Me.dtDang_ky_thi_den_ngay.Name = "dtDang_ky_thi_den_ngay"
        Me.dtDang_ky_thi_den_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtDang_ky_thi_den_ngay.TabIndex = 4
        '
        'dtDang_ky_thi_tu_ngay
        '
        Me.dtDang_ky_thi_tu_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtDang_ky_thi_tu_ngay.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.dtDang_ky_thi_tu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDang_ky_thi_tu_ngay.Location = New System.Drawing.Point(82, 29)
        Me.dtDang_ky_thi_tu_ngay.Name = "dtDang_ky_thi_tu_ngay"
        Me.dtDang_ky_thi_tu_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtDang_ky_thi_tu_ngay.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(234, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 15)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Đến ngày"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(25, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 15)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Từ ngày"
        '
        'GroupControl3
        '
        Me.GroupControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl3.Appearance.Options.UseFont = True
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.tgCho_phep_nhap_ket_qua_thi)
        Me.GroupControl3.Controls.Add(Me.dtNhap_ket_qua_thi_den_ngay)
        Me.GroupControl3.Controls.Add(Me.dtNhap_ket_qua_thi_tu_ngay)
        Me.GroupControl3.Controls.Add(Me.Label12)
        Me.GroupControl3.Controls.Add(Me.Label13)
        Me.GroupControl3.Location = New System.Drawing.Point(0, 291)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(442, 58)
        Me.GroupControl3.TabIndex = 10
        Me.GroupControl3.Text = "Cho phép nhập kết quả thi"
        '
        'tgCho_phep_nhap_ket_qua_thi
        '
        Me.tgCho_phep_nhap_ket_qua_thi.Location = New System.Drawing.Point(210, 2)
        Me.tgCho_phep_nhap_ket_qua_thi.Name = "tgCho_phep_nhap_ket_qua_thi"
        Me.tgCho_phep_nhap_ket_qua_thi.Properties.OffText = "Off"
        Me.tgCho_phep_nhap_ket_qua_thi.Properties.OnText = "On"
        Me.tgCho_phep_nhap_ket_qua_thi.Size = New System.Drawing.Size(168, 18)
        Me.tgCho_phep_nhap_ket_qua_thi.TabIndex = 6
        '
        'dtNhap_ket_qua_thi_den_ngay
        '
        Me.dtNhap_ket_qua_thi_den_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtNhap_ket_qua_thi_den_ngay.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.dtNhap_ket_qua_thi_den_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtNhap_ket_qua_thi_den_ngay.Location = New System.Drawing.Point(304, 28)
        Me.dtNhap_ket_qua_thi_den_ngay.Name = "dtNhap_ket_qua_thi_den_ngay"
        Me.dtNhap_ket_qua_thi_den_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtNhap_ket_qua_thi_den_ngay.TabIndex = 4
        '
        'dtNhap_ket_qua_thi_tu_ngay
        '
        Me.dtNhap_ket_qua_thi_tu_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtNhap_ket_qua_thi_tu_ngay.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.dtNhap_ket_qua_thi_tu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtNhap_ket_qua_thi_tu_ngay.Location = New System.Drawing.Point(82, 29)
        Me.dtNhap_ket_qua_thi_tu_ngay.Name = "dtNhap_ket_qua_thi_tu_ngay"
        Me.dtNhap_ket_qua_thi_tu_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtNhap_ket_qua_thi_tu_ngay.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(234, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 15)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Đến ngày"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(25, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 15)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Từ ngày"
        '
        'GroupControl4
        '
        Me.GroupControl4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl4.Appearance.Options.UseFont = True
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.tgCho_phep_dang_ky_phuc_khao)
        Me.GroupControl4.Controls.Add(Me.dtDang_ky_phuc_khao_den_ngay)
        Me.GroupControl4.Controls.Add(Me.dtDang_ky_phuc_khao_tu_ngay)
        Me.GroupControl4.Controls.Add(Me.Label14)
        Me.GroupControl4.Controls.Add(Me.Label15)
        Me.GroupControl4.Location = New System.Drawing.Point(0, 358)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(442, 58)
        Me.GroupControl4.TabIndex = 11
        Me.GroupControl4.Text = "Cho phép đăng ký phúc khảo"
        '
        'tgCho_phep_dang_ky_phuc_khao
        '
        Me.tgCho_phep_dang_ky_phuc_khao.Location = New System.Drawing.Point(210, 2)
        Me.tgCho_phep_dang_ky_phuc_khao.Name = "tgCho_phep_dang_ky_phuc_khao"
        Me.tgCho_phep_dang_ky_phuc_khao.Properties.OffText = "Off"
        Me.tgCho_phep_dang_ky_phuc_khao.Properties.OnText = "On"
        Me.tgCho_phep_dang_ky_phuc_khao.Size = New System.Drawing.Size(168, 18)
        Me.tgCho_phep_dang_ky_phuc_khao.TabIndex = 6
        '
        'dtDang_ky_phuc_khao_den_ngay
        '
        Me.dtDang_ky_phuc_khao_den_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtDang_ky_phuc_khao_den_ngay.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.dtDang_ky_phuc_khao_den_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDang_ky_phuc_khao_den_ngay.Location = New System.Drawing.Point(304, 28)
        Me.dtDang_ky_phuc_khao_den_ngay.Name = "dtDang_ky_phuc_khao_den_ngay"
        Me.dtDang_ky_phuc_khao_den_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtDang_ky_phuc_khao_den_ngay.TabIndex = 4
        '
        'dtDang_ky_phuc_khao_tu_ngay
        '
        Me.dtDang_ky_phuc_khao_tu_ngay.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtDang_ky_phuc_khao_tu_ngay.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.dtDang_ky_phuc_khao_tu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDang_ky_phuc_khao_tu_ngay.Location = New System.Drawing.Point(82, 29)
        Me.dtDang_ky_phuc_khao_tu_ngay.Name = "dtDang_ky_phuc_khao_tu_ngay"
        Me.dtDang_ky_phuc_khao_tu_ngay.Size = New System.Drawing.Size(124, 22)
        Me.dtDang_ky_phuc_khao_tu_ngay.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label14.Location = New System.Drawing.Point(234, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 15)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Đến ngày"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label15.Location = New System.Drawing.Point(25, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 15)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Từ ngày"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 129)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(143, 15)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Nguồn dữ liệu tổ chức thi"
        '
        'cmbID_nguon_du_lieu
        '
        Me.cmbID_nguon_du_lieu.FormattingEnabled = True
        Me.cmbID_nguon_du_lieu.Location = New System.Drawing.Point(237, 124)
        Me.cmbID_nguon_du_lieu.Name = "cmbID_nguon_du_lieu"
        Me.cmbID_nguon_du_lieu.Size = New System.Drawing.Size(191, 23)
        Me.cmbID_nguon_du_lieu.TabIndex = 13
        '
        'lorlaVia_DotThi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 457)
        Me.Controls.Add(Me.cmbID_nguon_du_lieu)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.GroupControl4)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.nrLanThi)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.nrDotThi)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.txtMo_ta)
        Me.Controls.Add(Me.dtDen_ngay)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dtTu_ngay)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_DotThi"
        Me.Text = "Đợt thi"
        CType(Me.nrDotThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrLanThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.tgCho_phep_gan_cb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.tgCho_phep_dang_ky_thi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.tgCho_phep_nhap_ket_qua_thi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.tgCho_phep_dang_ky_phuc_khao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents dtTu_ngay As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents dtDen_ngay As DateTimePicker
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbHoc_ky As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbNam_hoc As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtMo_ta As TextBox
    Friend WithEvents nrDotThi As NumericUpDown
    Friend WithEvents nrLanThi As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tgCho_phep_gan_cb As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents dtGan_cb_den_ngay As DateTimePicker
    Friend WithEvents dtGan_cb_tu_ngay As DateTimePicker
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tgCho_phep_dang_ky_thi As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents dtDang_ky_thi_den_ngay As DateTimePicker
    Friend WithEvents dtDang_ky_thi_tu_ngay As DateTimePicker
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tgCho_phep_nhap_ket_qua_thi As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents dtNhap_ket_qua_thi_den_ngay As DateTimePicker
    Friend WithEvents dtNhap_ket_qua_thi_tu_ngay As DateTimePicker
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tgCho_phep_dang_ky_phuc_khao As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents dtDang_ky_phuc_khao_den_ngay As DateTimePicker
    Friend WithEvents dtDang_ky_phuc_khao_tu_ngay As DateTimePicker
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents cmbID_nguon_du_lieu As ComboBox
End Class
