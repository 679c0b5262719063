<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimKiem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimKiem))
        Me.cmbThu = New System.Windows.Forms.ComboBox()
        Me.cmbTu_tiet = New System.Windows.Forms.ComboBox()
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.cmbID_bm = New System.Windows.Forms.ComboBox()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.cmbCa = New System.Windows.Forms.ComboBox()
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbID_nha = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdTimMoi = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdTimKiem = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSo_phong = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSo_banghi = New System.Windows.Forms.Label()
        Me.lblTon_so_sv = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.optGiao_vien_ban = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.optPhong_hoc_ban = New System.Windows.Forms.RadioButton()
        Me.lblNgay_sinh = New System.Windows.Forms.Label()
        Me.lblHo_ten = New System.Windows.Forms.Label()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.lblSBD = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.cmbTuan_thu = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbDen_tiet = New System.Windows.Forms.ComboBox()
        Me.optLop_ban = New System.Windows.Forms.RadioButton()
        Me.optGiao_vien_roi = New System.Windows.Forms.RadioButton()
        Me.optLop_roi = New System.Windows.Forms.RadioButton()
        Me.optPhong_hoc_roi = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.grdViewKetQua = New System.Windows.Forms.DataGridView()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewKetQua, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbThu
        '
        Me.cmbThu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbThu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThu.Items.AddRange(New Object() {"Thứ 2", "Thứ 3", "Thứ 4", "Thứ 5", "Thứ 6", "Thứ 7", "Chủ nhật"})
        Me.cmbThu.Location = New System.Drawing.Point(384, 92)
        Me.cmbThu.Name = "cmbThu"
        Me.cmbThu.Size = New System.Drawing.Size(72, 24)
        Me.cmbThu.TabIndex = 89
        '
        'cmbTu_tiet
        '
        Me.cmbTu_tiet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTu_tiet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_tiet.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbTu_tiet.Location = New System.Drawing.Point(512, 92)
        Me.cmbTu_tiet.Name = "cmbTu_tiet"
        Me.cmbTu_tiet.Size = New System.Drawing.Size(104, 24)
        Me.cmbTu_tiet.TabIndex = 76
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTu_ngay.Checked = False
        Me.dtpTu_ngay.CustomFormat = "dd/MM/yyyy"
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay.Location = New System.Drawing.Point(512, 61)
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        Me.dtpTu_ngay.Size = New System.Drawing.Size(104, 23)
        Me.dtpTu_ngay.TabIndex = 105
        '
        'cmbID_bm
        '
        Me.cmbID_bm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_bm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_bm.Location = New System.Drawing.Point(512, 28)
        Me.cmbID_bm.Name = "cmbID_bm"
        Me.cmbID_bm.Size = New System.Drawing.Size(104, 24)
        Me.cmbID_bm.TabIndex = 95
        '
        'txtHo_ten
        '
        Me.txtHo_ten.Location = New System.Drawing.Point(76, 124)
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.txtHo_ten.Size = New System.Drawing.Size(260, 23)
        Me.txtHo_ten.TabIndex = 108
        '
        'cmbCa
        '
        Me.cmbCa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCa.Items.AddRange(New Object() {"Sáng", "Chiều", "Tối"})
        Me.cmbCa.Location = New System.Drawing.Point(384, 62)
        Me.cmbCa.Name = "cmbCa"
        Me.cmbCa.Size = New System.Drawing.Size(68, 24)
        Me.cmbCa.TabIndex = 86
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDen_ngay.Checked = False
        Me.dtpDen_ngay.CustomFormat = "dd/MM/yyyy"
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay.Location = New System.Drawing.Point(684, 61)
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        Me.dtpDen_ngay.Size = New System.Drawing.Size(104, 23)
        Me.dtpDen_ngay.TabIndex = 107
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(611, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 19)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "đến ngày: "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(419, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 19)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Từ ngày:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_nha
        '
        Me.cmbID_nha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_nha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nha.Location = New System.Drawing.Point(684, 28)
        Me.cmbID_nha.Name = "cmbID_nha"
        Me.cmbID_nha.Size = New System.Drawing.Size(104, 24)
        Me.cmbID_nha.TabIndex = 102
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(615, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 19)
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "Toà nhà:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdTimMoi
        '
        Me.cmdTimMoi.Image = My.Resources.Resources.Delete
        Me.cmdTimMoi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTimMoi.Name = "cmdTimMoi"
        Me.cmdTimMoi.Size = New System.Drawing.Size(113, 22)
        Me.cmdTimMoi.Text = "Xóa điều kiện"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTimKiem, Me.cmdTimMoi, Me.cmdExcel, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(792, 25)
        Me.ToolStrip.TabIndex = 112
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdTimKiem
        '
        Me.cmdTimKiem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdTimKiem.Image = My.Resources.Resources.Search
        Me.cmdTimKiem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTimKiem.Name = "cmdTimKiem"
        Me.cmdTimKiem.Size = New System.Drawing.Size(85, 22)
        Me.cmdTimKiem.Text = "Tìm kiếm"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(93, 22)
        Me.cmdExcel.Text = "Xuất Excel"
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(65, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(597, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 19)
        Me.Label9.TabIndex = 111
        Me.Label9.Text = "Số phòng:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_phong
        '
        Me.txtSo_phong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSo_phong.Location = New System.Drawing.Point(684, 124)
        Me.txtSo_phong.Name = "txtSo_phong"
        Me.txtSo_phong.Size = New System.Drawing.Size(104, 23)
        Me.txtSo_phong.TabIndex = 110
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 19)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Giáo viên"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSo_banghi
        '
        Me.lblSo_banghi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSo_banghi.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_banghi.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSo_banghi.Location = New System.Drawing.Point(753, 208)
        Me.lblSo_banghi.Name = "lblSo_banghi"
        Me.lblSo_banghi.Size = New System.Drawing.Size(34, 24)
        Me.lblSo_banghi.TabIndex = 92
        Me.lblSo_banghi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTon_so_sv
        '
        Me.lblTon_so_sv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTon_so_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblTon_so_sv.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTon_so_sv.Location = New System.Drawing.Point(619, 208)
        Me.lblTon_so_sv.Name = "lblTon_so_sv"
        Me.lblTon_so_sv.Size = New System.Drawing.Size(128, 24)
        Me.lblTon_so_sv.TabIndex = 88
        Me.lblTon_so_sv.Text = "Tống số bản ghi:"
        Me.lblTon_so_sv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label19.Location = New System.Drawing.Point(156, 174)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(0, 16)
        Me.Label19.TabIndex = 74
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        Me.ImageList.Images.SetKeyName(2, "")
        Me.ImageList.Images.SetKeyName(3, "")
        Me.ImageList.Images.SetKeyName(4, "")
        Me.ImageList.Images.SetKeyName(5, "")
        Me.ImageList.Images.SetKeyName(6, "")
        Me.ImageList.Images.SetKeyName(7, "")
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(384, 28)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(68, 24)
        Me.cmbKhoa_hoc.TabIndex = 99
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(336, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 19)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "Khoá:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(452, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 19)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "Bộ môn:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.Location = New System.Drawing.Point(224, 28)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(112, 24)
        Me.cmbID_khoa.TabIndex = 97
        '
        'optGiao_vien_ban
        '
        Me.optGiao_vien_ban.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optGiao_vien_ban.BackColor = System.Drawing.Color.Transparent
        Me.optGiao_vien_ban.Location = New System.Drawing.Point(384, 156)
        Me.optGiao_vien_ban.Name = "optGiao_vien_ban"
        Me.optGiao_vien_ban.Size = New System.Drawing.Size(188, 20)
        Me.optGiao_vien_ban.TabIndex = 80
        Me.optGiao_vien_ban.Text = "Giáo viên nào đang dạy ?"
        Me.optGiao_vien_ban.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(176, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 19)
        Me.Label7.TabIndex = 96
        Me.Label7.Text = "Khoa:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optPhong_hoc_ban
        '
        Me.optPhong_hoc_ban.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optPhong_hoc_ban.BackColor = System.Drawing.Color.Transparent
        Me.optPhong_hoc_ban.Location = New System.Drawing.Point(384, 184)
        Me.optPhong_hoc_ban.Name = "optPhong_hoc_ban"
        Me.optPhong_hoc_ban.Size = New System.Drawing.Size(188, 20)
        Me.optPhong_hoc_ban.TabIndex = 81
        Me.optPhong_hoc_ban.Text = "Phòng học nào đang học ?"
        Me.optPhong_hoc_ban.UseVisualStyleBackColor = False
        '
        'lblNgay_sinh
        '
        Me.lblNgay_sinh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNgay_sinh.BackColor = System.Drawing.Color.Transparent
        Me.lblNgay_sinh.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNgay_sinh.Location = New System.Drawing.Point(446, 95)
        Me.lblNgay_sinh.Name = "lblNgay_sinh"
        Me.lblNgay_sinh.Size = New System.Drawing.Size(66, 19)
        Me.lblNgay_sinh.TabIndex = 71
        Me.lblNgay_sinh.Text = "Từ tiết:"
        Me.lblNgay_sinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHo_ten
        '
        Me.lblHo_ten.BackColor = System.Drawing.Color.Transparent
        Me.lblHo_ten.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHo_ten.Location = New System.Drawing.Point(7, 96)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.Size = New System.Drawing.Size(67, 19)
        Me.lblHo_ten.TabIndex = 70
        Me.lblHo_ten.Text = "Tuần :"
        Me.lblHo_ten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Location = New System.Drawing.Point(76, 28)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(100, 24)
        Me.cmbID_he.TabIndex = 93
        '
        'lblSBD
        '
        Me.lblSBD.BackColor = System.Drawing.Color.Transparent
        Me.lblSBD.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSBD.Location = New System.Drawing.Point(154, 65)
        Me.lblSBD.Name = "lblSBD"
        Me.lblSBD.Size = New System.Drawing.Size(70, 19)
        Me.lblSBD.TabIndex = 69
        Me.lblSBD.Text = "Năm học:"
        Me.lblSBD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 19)
        Me.Label5.TabIndex = 91
        Me.Label5.Text = "Hệ:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(607, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 19)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "đến tiết:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Brown
        Me.Label4.Location = New System.Drawing.Point(12, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(775, 1)
        Me.Label4.TabIndex = 90
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNam_hoc.ItemHeight = 16
        Me.cmbNam_hoc.Location = New System.Drawing.Point(224, 62)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(112, 24)
        Me.cmbNam_hoc.TabIndex = 73
        '
        'cmbTuan_thu
        '
        Me.cmbTuan_thu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuan_thu.Location = New System.Drawing.Point(76, 92)
        Me.cmbTuan_thu.Name = "cmbTuan_thu"
        Me.cmbTuan_thu.Size = New System.Drawing.Size(260, 24)
        Me.cmbTuan_thu.TabIndex = 75
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(336, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "Thứ:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(332, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 19)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Ca:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDen_tiet
        '
        Me.cmbDen_tiet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDen_tiet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_tiet.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbDen_tiet.Location = New System.Drawing.Point(684, 92)
        Me.cmbDen_tiet.Name = "cmbDen_tiet"
        Me.cmbDen_tiet.Size = New System.Drawing.Size(104, 24)
        Me.cmbDen_tiet.TabIndex = 77
        '
        'optLop_ban
        '
        Me.optLop_ban.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optLop_ban.BackColor = System.Drawing.Color.Transparent
        Me.optLop_ban.Location = New System.Drawing.Point(384, 208)
        Me.optLop_ban.Name = "optLop_ban"
        Me.optLop_ban.Size = New System.Drawing.Size(148, 20)
        Me.optLop_ban.TabIndex = 83
        Me.optLop_ban.Text = "Lớp nào đang học ?"
        Me.optLop_ban.UseVisualStyleBackColor = False
        '
        'optGiao_vien_roi
        '
        Me.optGiao_vien_roi.BackColor = System.Drawing.Color.Transparent
        Me.optGiao_vien_roi.Checked = True
        Me.optGiao_vien_roi.Location = New System.Drawing.Point(76, 156)
        Me.optGiao_vien_roi.Name = "optGiao_vien_roi"
        Me.optGiao_vien_roi.Size = New System.Drawing.Size(184, 20)
        Me.optGiao_vien_roi.TabIndex = 78
        Me.optGiao_vien_roi.TabStop = True
        Me.optGiao_vien_roi.Text = "Giáo viên nào đang rỗi ?"
        Me.optGiao_vien_roi.UseVisualStyleBackColor = False
        '
        'optLop_roi
        '
        Me.optLop_roi.BackColor = System.Drawing.Color.Transparent
        Me.optLop_roi.Location = New System.Drawing.Point(76, 208)
        Me.optLop_roi.Name = "optLop_roi"
        Me.optLop_roi.Size = New System.Drawing.Size(224, 20)
        Me.optLop_roi.TabIndex = 82
        Me.optLop_roi.Text = "Lớp nào đang nghỉ ?"
        Me.optLop_roi.UseVisualStyleBackColor = False
        '
        'optPhong_hoc_roi
        '
        Me.optPhong_hoc_roi.BackColor = System.Drawing.Color.Transparent
        Me.optPhong_hoc_roi.Location = New System.Drawing.Point(76, 184)
        Me.optPhong_hoc_roi.Name = "optPhong_hoc_roi"
        Me.optPhong_hoc_roi.Size = New System.Drawing.Size(184, 20)
        Me.optPhong_hoc_roi.TabIndex = 79
        Me.optPhong_hoc_roi.Text = "Phòng học nào đang rỗi ?"
        Me.optPhong_hoc_roi.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 19)
        Me.Label14.TabIndex = 113
        Me.Label14.Text = "Học kỳ:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbHoc_ky.ItemHeight = 16
        Me.cmbHoc_ky.Items.AddRange(New Object() {"1", "2"})
        Me.cmbHoc_ky.Location = New System.Drawing.Point(76, 61)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(65, 24)
        Me.cmbHoc_ky.TabIndex = 114
        '
        'grdViewKetQua
        '
        Me.grdViewKetQua.AllowUserToAddRows = False
        Me.grdViewKetQua.AllowUserToDeleteRows = False
        Me.grdViewKetQua.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewKetQua.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewKetQua.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewKetQua.Location = New System.Drawing.Point(0, 234)
        Me.grdViewKetQua.Name = "grdViewKetQua"
        Me.grdViewKetQua.ReadOnly = True
        Me.grdViewKetQua.ShowCellErrors = False
        Me.grdViewKetQua.ShowCellToolTips = False
        Me.grdViewKetQua.Size = New System.Drawing.Size(792, 337)
        Me.grdViewKetQua.TabIndex = 115
        '
        'frmTimKiem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(792, 568)
        Me.Controls.Add(Me.grdViewKetQua)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.cmbThu)
        Me.Controls.Add(Me.cmbTu_tiet)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.cmbID_bm)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.cmbCa)
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbID_nha)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtSo_phong)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblSo_banghi)
        Me.Controls.Add(Me.lblTon_so_sv)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.cmbKhoa_hoc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbID_khoa)
        Me.Controls.Add(Me.optGiao_vien_ban)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.optPhong_hoc_ban)
        Me.Controls.Add(Me.lblNgay_sinh)
        Me.Controls.Add(Me.lblHo_ten)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.lblSBD)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.cmbTuan_thu)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbDen_tiet)
        Me.Controls.Add(Me.optLop_ban)
        Me.Controls.Add(Me.optGiao_vien_roi)
        Me.Controls.Add(Me.optLop_roi)
        Me.Controls.Add(Me.optPhong_hoc_roi)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.KeyPreview = True
        Me.Name = "frmTimKiem"
        Me.Text = "frmTimKiem"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewKetQua, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbThu As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTu_tiet As System.Windows.Forms.ComboBox
    Friend WithEvents dtpTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbID_bm As System.Windows.Forms.ComboBox
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents cmbCa As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbID_nha As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdTimMoi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdTimKiem As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSo_phong As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSo_banghi As System.Windows.Forms.Label
    Friend WithEvents lblTon_so_sv As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents optGiao_vien_ban As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents optPhong_hoc_ban As System.Windows.Forms.RadioButton
    Friend WithEvents lblNgay_sinh As System.Windows.Forms.Label
    Friend WithEvents lblHo_ten As System.Windows.Forms.Label
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents lblSBD As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTuan_thu As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbDen_tiet As System.Windows.Forms.ComboBox
    Friend WithEvents optLop_ban As System.Windows.Forms.RadioButton
    Friend WithEvents optGiao_vien_roi As System.Windows.Forms.RadioButton
    Friend WithEvents optLop_roi As System.Windows.Forms.RadioButton
    Friend WithEvents optPhong_hoc_roi As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents grdViewKetQua As System.Windows.Forms.DataGridView

End Class
