<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeHoachMonChiTietOpenVALLALIN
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdOpen = New System.Windows.Forms.ToolStripButton()
        Me.cmdCreate = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKhoaHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_khoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.luHocKyNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkChoPhepKhacKhoa = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.luTuNam = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.luTuTuan = New DevExpress.XtraEditors.LookUpEdit()
        Me.luDenNam = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.luDenTuan = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip.SuspendLayout()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKyNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTuNam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTuTuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDenNam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDenTuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOpen, Me.cmdCreate, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(552, 25)
        Me.ToolStrip.TabIndex = 64
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdOpen
        '
        Me.cmdOpen.Image = My.Resources.Resources.Save
        Me.cmdOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(114, 22)
        Me.cmdOpen.Text = "Mở kế hoạch"
        '
        'cmdCreate
        '
        Me.cmdCreate.Image = My.Resources.Resources.addgroupheader_16x16
        Me.cmdCreate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(129, 22)
        Me.cmdCreate.Text = "Thêm kế hoạch"
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(66, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(254, 194)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(110, 21)
        Me.Label13.TabIndex = 92
        Me.Label13.Text = "Chuyên ngành:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(32, 198)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 21)
        Me.Label14.TabIndex = 93
        Me.Label14.Text = "Khoa:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(254, 163)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 21)
        Me.Label15.TabIndex = 94
        Me.Label15.Text = "Khoá học:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(32, 163)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 21)
        Me.Label16.TabIndex = 95
        Me.Label16.Text = "Hệ:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 21)
        Me.Label17.TabIndex = 96
        Me.Label17.Text = "Học kỳ:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(371, 194)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Chuyen_nganh", "Chuyên ngành")})
        Me.luID_chuyen_nganh.Properties.DisplayMember = "Chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.NullText = "Chọn"
        Me.luID_chuyen_nganh.Properties.ValueMember = "ID_chuyen_nganh"
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(159, 24)
        Me.luID_chuyen_nganh.TabIndex = 88
        '
        'luKhoaHoc
        '
        Me.luKhoaHoc.Location = New System.Drawing.Point(371, 162)
        Me.luKhoaHoc.Name = "luKhoaHoc"
        Me.luKhoaHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luKhoaHoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoaHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoaHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Khoa_hoc", "Khoá học")})
        Me.luKhoaHoc.Properties.DisplayMember = "Khoa_hoc"
        Me.luKhoaHoc.Properties.NullText = "Chọn"
        Me.luKhoaHoc.Properties.ValueMember = "Khoa_hoc"
        Me.luKhoaHoc.Size = New System.Drawing.Size(159, 24)
        Me.luKhoaHoc.TabIndex = 89
        '
        'luID_khoa
        '
        Me.luID_khoa.Location = New System.Drawing.Point(88, 195)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_khoa", "Tên khoa")})
        Me.luID_khoa.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa.Properties.NullText = "Chọn"
        Me.luID_khoa.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa.Size = New System.Drawing.Size(159, 24)
        Me.luID_khoa.TabIndex = 90
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(88, 163)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_he", "Tên hệ")})
        Me.luID_he.Properties.DisplayMember = "Ten_he"
        Me.luID_he.Properties.NullText = "Chọn"
        Me.luID_he.Properties.ValueMember = "ID_he"
        Me.luID_he.Size = New System.Drawing.Size(159, 24)
        Me.luID_he.TabIndex = 91
        '
        'luHocKyNamHoc
        '
        Me.luHocKyNamHoc.Location = New System.Drawing.Point(88, 58)
        Me.luHocKyNamHoc.Name = "luHocKyNamHoc"
        Me.luHocKyNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luHocKyNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luHocKyNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKyNamHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần")})
        Me.luHocKyNamHoc.Properties.DisplayMember = "Display"
        Me.luHocKyNamHoc.Properties.NullText = "Chọn"
        Me.luHocKyNamHoc.Properties.ValueMember = "Value"
        Me.luHocKyNamHoc.Size = New System.Drawing.Size(442, 24)
        Me.luHocKyNamHoc.TabIndex = 87
        '
        'chkChoPhepKhacKhoa
        '
        Me.chkChoPhepKhacKhoa.AutoSize = True
        Me.chkChoPhepKhacKhoa.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChoPhepKhacKhoa.Location = New System.Drawing.Point(88, 226)
        Me.chkChoPhepKhacKhoa.Name = "chkChoPhepKhacKhoa"
        Me.chkChoPhepKhacKhoa.Size = New System.Drawing.Size(302, 21)
        Me.chkChoPhepKhacKhoa.TabIndex = 86
        Me.chkChoPhepKhacKhoa.Text = "Cho phép cán bộ thấy các lớp thuộc khoa khác"
        Me.chkChoPhepKhacKhoa.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(15, 252)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(515, 44)
        Me.Label18.TabIndex = 85
        Me.Label18.Text = "Lưu ý: Các lớp được lập Kế hoạch trong Kế hoạch năm thì mới có dữ liệu ở Kế hoạch k" & _
    "ỳ!"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(0, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(552, 28)
        Me.Label19.TabIndex = 84
        Me.Label19.Text = "CHỌN KẾ HOẠCH ĐỂ MỞ"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 21)
        Me.Label7.TabIndex = 97
        Me.Label7.Text = "Từ năm:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'luTuNam
        '
        Me.luTuNam.Location = New System.Drawing.Point(88, 88)
        Me.luTuNam.Name = "luTuNam"
        Me.luTuNam.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luTuNam.Properties.Appearance.Options.UseFont = True
        Me.luTuNam.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTuNam.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_he", "Tên hệ")})
        Me.luTuNam.Properties.DisplayMember = "Ten_he"
        Me.luTuNam.Properties.NullText = "Chọn"
        Me.luTuNam.Properties.ValueMember = "ID_he"
        Me.luTuNam.Size = New System.Drawing.Size(78, 24)
        Me.luTuNam.TabIndex = 91
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(289, 90)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(75, 21)
        Me.Label20.TabIndex = 99
        Me.Label20.Text = "Từ tuần:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'luTuTuan
        '
        Me.luTuTuan.Location = New System.Drawing.Point(371, 88)
        Me.luTuTuan.Name = "luTuTuan"
        Me.luTuTuan.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luTuTuan.Properties.Appearance.Options.UseFont = True
        Me.luTuTuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTuTuan.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_he", "Tên hệ")})
        Me.luTuTuan.Properties.DisplayMember = "Ten_he"
        Me.luTuTuan.Properties.NullText = "Chọn"
        Me.luTuTuan.Properties.ValueMember = "ID_he"
        Me.luTuTuan.Size = New System.Drawing.Size(159, 24)
        Me.luTuTuan.TabIndex = 98
        '
        'luDenNam
        '
        Me.luDenNam.Location = New System.Drawing.Point(88, 117)
        Me.luDenNam.Name = "luDenNam"
        Me.luDenNam.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDenNam.Properties.Appearance.Options.UseFont = True
        Me.luDenNam.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDenNam.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_he", "Tên hệ")})
        Me.luDenNam.Properties.DisplayMember = "Ten_he"
        Me.luDenNam.Properties.NullText = "Chọn"
        Me.luDenNam.Properties.ValueMember = "ID_he"
        Me.luDenNam.Size = New System.Drawing.Size(78, 24)
        Me.luDenNam.TabIndex = 91
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(12, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 21)
        Me.Label21.TabIndex = 97
        Me.Label21.Text = "Đến năm:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'luDenTuan
        '
        Me.luDenTuan.Location = New System.Drawing.Point(371, 118)
        Me.luDenTuan.Name = "luDenTuan"
        Me.luDenTuan.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDenTuan.Properties.Appearance.Options.UseFont = True
        Me.luDenTuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDenTuan.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_he", "Tên hệ")})
        Me.luDenTuan.Properties.DisplayMember = "Ten_he"
        Me.luDenTuan.Properties.NullText = "Chọn"
        Me.luDenTuan.Properties.ValueMember = "ID_he"
        Me.luDenTuan.Size = New System.Drawing.Size(159, 24)
        Me.luDenTuan.TabIndex = 98
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(289, 120)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(75, 21)
        Me.Label22.TabIndex = 99
        Me.Label22.Text = "Đến tuần:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel1.Location = New System.Drawing.Point(88, 150)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(442, 1)
        Me.Panel1.TabIndex = 100
        '
        'frmKeHoachMonChiTietOpenVALLALIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 303)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.luDenTuan)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.luTuTuan)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luKhoaHoc)
        Me.Controls.Add(Me.luDenNam)
        Me.Controls.Add(Me.luID_khoa)
        Me.Controls.Add(Me.luTuNam)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.luHocKyNamHoc)
        Me.Controls.Add(Me.chkChoPhepKhacKhoa)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeHoachMonChiTietOpenVALLALIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmKeHoachMonChiTiet"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKyNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTuNam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTuTuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDenNam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDenTuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents luID_chuyen_nganh As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luKhoaHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_khoa As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_he As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luHocKyNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkChoPhepKhacKhoa As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents luTuNam As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents luTuTuan As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luDenNam As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents luDenTuan As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdCreate As System.Windows.Forms.ToolStripButton
End Class
