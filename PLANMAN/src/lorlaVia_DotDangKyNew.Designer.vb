<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DotDangKyNew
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
        Me.components = New System.ComponentModel.Container()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpTuNgay = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpDenNgay = New System.Windows.Forms.DateTimePicker()
        Me.chkChon_dang_ky = New System.Windows.Forms.CheckBox()
        Me.chkKy_phu = New System.Windows.Forms.CheckBox()
        Me.chkHoc_tu_nguyen = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMo_ta_chi_tiet = New System.Windows.Forms.TextBox()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkKhoaXepTKB = New System.Windows.Forms.CheckBox()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.luTuNam = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.luDenNam = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.luTuTuan = New DevExpress.XtraEditors.LookUpEdit()
        Me.luDenTuan = New DevExpress.XtraEditors.LookUpEdit()
        Me.rdAuto = New System.Windows.Forms.RadioButton()
        Me.rdTuyChinh = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dtpTuNgayAuto = New System.Windows.Forms.DateTimePicker()
        Me.dtpDenNgayAuto = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.luID_phan_loai = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTuNam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDenNam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTuTuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDenTuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_phan_loai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(227, 250)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Từ ngày"
        '
        'dtpTuNgay
        '
        Me.dtpTuNgay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTuNgay.Location = New System.Drawing.Point(293, 246)
        Me.dtpTuNgay.Name = "dtpTuNgay"
        Me.dtpTuNgay.Size = New System.Drawing.Size(112, 25)
        Me.dtpTuNgay.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(437, 250)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Đến ngày"
        '
        'dtpDenNgay
        '
        Me.dtpDenNgay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDenNgay.Location = New System.Drawing.Point(508, 246)
        Me.dtpDenNgay.Name = "dtpDenNgay"
        Me.dtpDenNgay.Size = New System.Drawing.Size(112, 25)
        Me.dtpDenNgay.TabIndex = 2
        '
        'chkChon_dang_ky
        '
        Me.chkChon_dang_ky.AutoSize = True
        Me.chkChon_dang_ky.Location = New System.Drawing.Point(222, 284)
        Me.chkChon_dang_ky.Name = "chkChon_dang_ky"
        Me.chkChon_dang_ky.Size = New System.Drawing.Size(193, 21)
        Me.chkChon_dang_ky.TabIndex = 3
        Me.chkChon_dang_ky.Text = "Cho phép đăng ký trên cổng"
        Me.chkChon_dang_ky.UseVisualStyleBackColor = True
        '
        'chkKy_phu
        '
        Me.chkKy_phu.AutoSize = True
        Me.chkKy_phu.Location = New System.Drawing.Point(9, 284)
        Me.chkKy_phu.Name = "chkKy_phu"
        Me.chkKy_phu.Size = New System.Drawing.Size(70, 21)
        Me.chkKy_phu.TabIndex = 3
        Me.chkKy_phu.Text = "Kỳ phụ"
        Me.chkKy_phu.UseVisualStyleBackColor = True
        '
        'chkHoc_tu_nguyen
        '
        Me.chkHoc_tu_nguyen.AutoSize = True
        Me.chkHoc_tu_nguyen.Location = New System.Drawing.Point(9, 311)
        Me.chkHoc_tu_nguyen.Name = "chkHoc_tu_nguyen"
        Me.chkHoc_tu_nguyen.Size = New System.Drawing.Size(114, 21)
        Me.chkHoc_tu_nguyen.TabIndex = 3
        Me.chkHoc_tu_nguyen.Text = "Học tự nguyện"
        Me.chkHoc_tu_nguyen.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Mô tả chi tiết"
        '
        'txtMo_ta_chi_tiet
        '
        Me.txtMo_ta_chi_tiet.Location = New System.Drawing.Point(111, 67)
        Me.txtMo_ta_chi_tiet.Name = "txtMo_ta_chi_tiet"
        Me.txtMo_ta_chi_tiet.Size = New System.Drawing.Size(509, 25)
        Me.txtMo_ta_chi_tiet.TabIndex = 4
        Me.txtMo_ta_chi_tiet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(546, 337)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 30)
        Me.btnThoat.TabIndex = 5
        Me.btnThoat.Text = "Thoát"
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.ImageOptions.Image = My.Resources.Resources.save_16x16
        Me.btnLuu.Location = New System.Drawing.Point(465, 337)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 30)
        Me.btnLuu.TabIndex = 5
        Me.btnLuu.Text = "Lưu"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'chkKhoaXepTKB
        '
        Me.chkKhoaXepTKB.AutoSize = True
        Me.chkKhoaXepTKB.Location = New System.Drawing.Point(222, 311)
        Me.chkKhoaXepTKB.Name = "chkKhoaXepTKB"
        Me.chkKhoaXepTKB.Size = New System.Drawing.Size(283, 21)
        Me.chkKhoaXepTKB.TabIndex = 3
        Me.chkKhoaXepTKB.Text = "Cho phép hiển thị tổng hợp học lại/ cải thiện"
        Me.chkKhoaXepTKB.UseVisualStyleBackColor = True
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(111, 37)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Size = New System.Drawing.Size(80, 24)
        Me.luHocKy.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 17)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Học kỳ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(227, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 17)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Năm học"
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(293, 37)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Size = New System.Drawing.Size(112, 24)
        Me.luNamHoc.TabIndex = 6
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(508, 37)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Size = New System.Drawing.Size(112, 24)
        Me.luDot.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(437, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 17)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Đợt học"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(227, 189)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Từ năm"
        '
        'luTuNam
        '
        Me.luTuNam.Location = New System.Drawing.Point(293, 186)
        Me.luTuNam.Name = "luTuNam"
        Me.luTuNam.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luTuNam.Properties.Appearance.Options.UseFont = True
        Me.luTuNam.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTuNam.Size = New System.Drawing.Size(112, 24)
        Me.luTuNam.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(437, 189)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Đến năm"
        '
        'luDenNam
        '
        Me.luDenNam.Location = New System.Drawing.Point(508, 186)
        Me.luDenNam.Name = "luDenNam"
        Me.luDenNam.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDenNam.Properties.Appearance.Options.UseFont = True
        Me.luDenNam.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDenNam.Size = New System.Drawing.Size(112, 24)
        Me.luDenNam.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(227, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Từ tuần"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(437, 219)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 17)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Đến tuần"
        '
        'luTuTuan
        '
        Me.luTuTuan.Location = New System.Drawing.Point(293, 216)
        Me.luTuTuan.Name = "luTuTuan"
        Me.luTuTuan.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luTuTuan.Properties.Appearance.Options.UseFont = True
        Me.luTuTuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTuTuan.Size = New System.Drawing.Size(112, 24)
        Me.luTuTuan.TabIndex = 6
        '
        'luDenTuan
        '
        Me.luDenTuan.Location = New System.Drawing.Point(508, 216)
        Me.luDenTuan.Name = "luDenTuan"
        Me.luDenTuan.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDenTuan.Properties.Appearance.Options.UseFont = True
        Me.luDenTuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDenTuan.Size = New System.Drawing.Size(112, 24)
        Me.luDenTuan.TabIndex = 6
        '
        'rdAuto
        '
        Me.rdAuto.AutoSize = True
        Me.rdAuto.Checked = True
        Me.rdAuto.Location = New System.Drawing.Point(12, 159)
        Me.rdAuto.Name = "rdAuto"
        Me.rdAuto.Size = New System.Drawing.Size(133, 21)
        Me.rdAuto.TabIndex = 7
        Me.rdAuto.TabStop = True
        Me.rdAuto.Text = "Từ ngày đến ngày"
        Me.rdAuto.UseVisualStyleBackColor = True
        '
        'rdTuyChinh
        '
        Me.rdTuyChinh.AutoSize = True
        Me.rdTuyChinh.Location = New System.Drawing.Point(227, 159)
        Me.rdTuyChinh.Name = "rdTuyChinh"
        Me.rdTuyChinh.Size = New System.Drawing.Size(127, 21)
        Me.rdTuyChinh.TabIndex = 7
        Me.rdTuyChinh.Text = "Tùy chỉnh chi tiết"
        Me.rdTuyChinh.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Thiết lập thông tin"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel1.Location = New System.Drawing.Point(10, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(610, 1)
        Me.Panel1.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(12, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Thiết lập thời gian"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel2.Location = New System.Drawing.Point(10, 151)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(610, 1)
        Me.Panel2.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Thiết lập tính chất"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel3.Location = New System.Drawing.Point(10, 277)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(610, 1)
        Me.Panel3.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 190)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 17)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Từ ngày"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 221)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 17)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Đến ngày"
        '
        'dtpTuNgayAuto
        '
        Me.dtpTuNgayAuto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTuNgayAuto.Location = New System.Drawing.Point(83, 185)
        Me.dtpTuNgayAuto.Name = "dtpTuNgayAuto"
        Me.dtpTuNgayAuto.Size = New System.Drawing.Size(108, 25)
        Me.dtpTuNgayAuto.TabIndex = 2
        '
        'dtpDenNgayAuto
        '
        Me.dtpDenNgayAuto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDenNgayAuto.Location = New System.Drawing.Point(83, 215)
        Me.dtpDenNgayAuto.Name = "dtpDenNgayAuto"
        Me.dtpDenNgayAuto.Size = New System.Drawing.Size(108, 25)
        Me.dtpDenNgayAuto.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 101)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 17)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Phân loại"
        '
        'luID_phan_loai
        '
        Me.luID_phan_loai.Location = New System.Drawing.Point(111, 98)
        Me.luID_phan_loai.Name = "luID_phan_loai"
        Me.luID_phan_loai.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_phan_loai.Properties.Appearance.Options.UseFont = True
        Me.luID_phan_loai.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_phan_loai.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_phan_loai", "Tên phân loại")})
        Me.luID_phan_loai.Properties.DisplayMember = "Ten_phan_loai"
        Me.luID_phan_loai.Properties.NullText = ""
        Me.luID_phan_loai.Properties.ValueMember = "ID_phan_loai"
        Me.luID_phan_loai.Size = New System.Drawing.Size(509, 24)
        Me.luID_phan_loai.TabIndex = 11
        '
        'lorlaVia_DotDangKyNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 379)
        Me.Controls.Add(Me.luID_phan_loai)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.rdTuyChinh)
        Me.Controls.Add(Me.rdAuto)
        Me.Controls.Add(Me.luDenTuan)
        Me.Controls.Add(Me.luTuTuan)
        Me.Controls.Add(Me.luDenNam)
        Me.Controls.Add(Me.luTuNam)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.txtMo_ta_chi_tiet)
        Me.Controls.Add(Me.chkHoc_tu_nguyen)
        Me.Controls.Add(Me.chkKy_phu)
        Me.Controls.Add(Me.chkKhoaXepTKB)
        Me.Controls.Add(Me.chkChon_dang_ky)
        Me.Controls.Add(Me.dtpDenNgayAuto)
        Me.Controls.Add(Me.dtpDenNgay)
        Me.Controls.Add(Me.dtpTuNgayAuto)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.dtpTuNgay)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_DotDangKyNew"
        Me.Text = "lorlaVia_DotDangKy"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTuNam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDenNam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTuTuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDenTuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_phan_loai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As Label
    Friend WithEvents dtpTuNgay As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents dtpDenNgay As DateTimePicker
    Friend WithEvents chkChon_dang_ky As CheckBox
    Friend WithEvents chkKy_phu As CheckBox
    Friend WithEvents chkHoc_tu_nguyen As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtMo_ta_chi_tiet As TextBox
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents chkKhoaXepTKB As CheckBox
    Friend WithEvents luHocKy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label11 As Label
    Friend WithEvents luNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label12 As Label
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label13 As Label
    Friend WithEvents luDenTuan As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luTuTuan As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luDenNam As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luTuNam As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label14 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents rdTuyChinh As RadioButton
    Friend WithEvents rdAuto As RadioButton
    Friend WithEvents dtpDenNgayAuto As DateTimePicker
    Friend WithEvents dtpTuNgayAuto As DateTimePicker
    Friend WithEvents Label15 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents luID_phan_loai As DevExpress.XtraEditors.LookUpEdit
End Class
