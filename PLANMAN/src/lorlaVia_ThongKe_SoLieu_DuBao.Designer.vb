Partial Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ThongKe_SoLieu_DuBao))
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdThongKe = New System.Windows.Forms.ToolStripButton()
        Me.cmdThongKe_DangKy_som = New System.Windows.Forms.ToolStripButton()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdPhanLop_TheoDot_ThongKe = New System.Windows.Forms.ToolStripButton()
        Me.cmdChotSoLieu = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optCTDT = New System.Windows.Forms.RadioButton()
        Me.optDangKySom = New System.Windows.Forms.RadioButton()
        Me.grdViewMon = New System.Windows.Forms.DataGridView()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.so_tiet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_hoc_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_lai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_vuot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbID_nganh = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.cmbDot_dang_ky = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbID_lop = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ctmLop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnChiTiet = New System.Windows.Forms.ToolStripMenuItem()
        Me.opt1 = New System.Windows.Forms.RadioButton()
        Me.opt2 = New System.Windows.Forms.RadioButton()
        Me.chkLoai_bo_hoc_vuot = New System.Windows.Forms.CheckBox()
        Me.grdChiTiet = New System.Windows.Forms.DataGridView()
        Me.cmbTu_khoa = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbDen_khoa = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.optSoLop = New System.Windows.Forms.CheckBox()
        Me.cmHocPhanNhomMonCon = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chHienThiChiTiet = New System.Windows.Forms.CheckBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.optCaiThien = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmLop.SuspendLayout()
        CType(Me.grdChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdThongKe, Me.cmdThongKe_DangKy_som, Me.cmdExportExcel, Me.cmdPhanLop_TheoDot_ThongKe, Me.cmdChotSoLieu, Me.cmdClose})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1239, 25)
        Me.ToolStrip.TabIndex = 93
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdThongKe
        '
        Me.cmdThongKe.Image = Global.PLANMAN.My.Resources.Resources.DanhMuc
        Me.cmdThongKe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdThongKe.Name = "cmdThongKe"
        Me.cmdThongKe.Size = New System.Drawing.Size(137, 22)
        Me.cmdThongKe.Text = "Thống kê dự báo"
        '
        'cmdThongKe_DangKy_som
        '
        Me.cmdThongKe_DangKy_som.Image = Global.PLANMAN.My.Resources.Resources.View
        Me.cmdThongKe_DangKy_som.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdThongKe_DangKy_som.Name = "cmdThongKe_DangKy_som"
        Me.cmdThongKe_DangKy_som.Size = New System.Drawing.Size(173, 22)
        Me.cmdThongKe_DangKy_som.Text = "Thống kê đăng ký sớm"
        Me.cmdThongKe_DangKy_som.Visible = False
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = Global.PLANMAN.My.Resources.Resources.Excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(110, 22)
        Me.cmdExportExcel.Text = "Xuất ra Excel"
        '
        'cmdPhanLop_TheoDot_ThongKe
        '
        Me.cmdPhanLop_TheoDot_ThongKe.Image = Global.PLANMAN.My.Resources.Resources.KiemTraKetNoi
        Me.cmdPhanLop_TheoDot_ThongKe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPhanLop_TheoDot_ThongKe.Name = "cmdPhanLop_TheoDot_ThongKe"
        Me.cmdPhanLop_TheoDot_ThongKe.Size = New System.Drawing.Size(323, 22)
        Me.cmdPhanLop_TheoDot_ThongKe.Text = "Phân lớp hành chính theo đợt học để thống kê"
        Me.cmdPhanLop_TheoDot_ThongKe.Visible = False
        '
        'cmdChotSoLieu
        '
        Me.cmdChotSoLieu.Image = Global.PLANMAN.My.Resources.Resources.Locked
        Me.cmdChotSoLieu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChotSoLieu.Name = "cmdChotSoLieu"
        Me.cmdChotSoLieu.Size = New System.Drawing.Size(103, 22)
        Me.cmdChotSoLieu.Text = "Chốt số liệu"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.PLANMAN.My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbHoc_ky.Location = New System.Drawing.Point(1048, 26)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(41, 24)
        Me.cmbHoc_ky.TabIndex = 106
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(995, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 20)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "Học kỳ:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optCTDT
        '
        Me.optCTDT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCTDT.BackColor = System.Drawing.Color.Transparent
        Me.optCTDT.Location = New System.Drawing.Point(622, 431)
        Me.optCTDT.Name = "optCTDT"
        Me.optCTDT.Size = New System.Drawing.Size(177, 24)
        Me.optCTDT.TabIndex = 112
        Me.optCTDT.Text = "Chương trình ĐT khung"
        Me.optCTDT.UseVisualStyleBackColor = False
        Me.optCTDT.Visible = False
        '
        'optDangKySom
        '
        Me.optDangKySom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDangKySom.BackColor = System.Drawing.Color.Transparent
        Me.optDangKySom.Location = New System.Drawing.Point(806, 431)
        Me.optDangKySom.Name = "optDangKySom"
        Me.optDangKySom.Size = New System.Drawing.Size(110, 24)
        Me.optDangKySom.TabIndex = 110
        Me.optDangKySom.Text = "Đăng ký sớm"
        Me.optDangKySom.UseVisualStyleBackColor = False
        Me.optDangKySom.Visible = False
        '
        'grdViewMon
        '
        Me.grdViewMon.AllowUserToAddRows = False
        Me.grdViewMon.AllowUserToDeleteRows = False
        Me.grdViewMon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewMon.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdViewMon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewMon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ky_hieu, Me.Ten_mon, Me.so_tiet, Me.So_hoc_trinh, Me.So_sv, Me.Hoc_lai, Me.Hoc_vuot, Me.Tong})
        Me.grdViewMon.Location = New System.Drawing.Point(0, 374)
        Me.grdViewMon.Name = "grdViewMon"
        Me.grdViewMon.RowHeadersVisible = False
        Me.grdViewMon.Size = New System.Drawing.Size(1239, 191)
        Me.grdViewMon.TabIndex = 113
        Me.grdViewMon.Visible = False
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        Me.Ky_hieu.FillWeight = 0.3577789!
        Me.Ky_hieu.HeaderText = "Ký hiệu"
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        Me.Ky_hieu.Width = 80
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        Me.Ten_mon.FillWeight = 4.34967!
        Me.Ten_mon.HeaderText = "Tên học phần"
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        Me.Ten_mon.Width = 121
        '
        'so_tiet
        '
        Me.so_tiet.DataPropertyName = "so_tiet"
        Me.so_tiet.HeaderText = "Số tiết"
        Me.so_tiet.Name = "so_tiet"
        Me.so_tiet.Width = 73
        '
        'So_hoc_trinh
        '
        Me.So_hoc_trinh.DataPropertyName = "So_hoc_trinh"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_hoc_trinh.DefaultCellStyle = DataGridViewCellStyle16
        Me.So_hoc_trinh.FillWeight = 0.0003552945!
        Me.So_hoc_trinh.HeaderText = "Số tín chỉ"
        Me.So_hoc_trinh.Name = "So_hoc_trinh"
        Me.So_hoc_trinh.ReadOnly = True
        Me.So_hoc_trinh.Width = 92
        '
        'So_sv
        '
        Me.So_sv.DataPropertyName = "So_sv"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_sv.DefaultCellStyle = DataGridViewCellStyle17
        Me.So_sv.FillWeight = 0.0003552945!
        Me.So_sv.HeaderText = "Theo CTĐT"
        Me.So_sv.Name = "So_sv"
        Me.So_sv.ReadOnly = True
        Me.So_sv.Width = 108
        '
        'Hoc_lai
        '
        Me.Hoc_lai.DataPropertyName = "Hoc_lai"
        Me.Hoc_lai.HeaderText = "Học lại"
        Me.Hoc_lai.Name = "Hoc_lai"
        Me.Hoc_lai.Width = 75
        '
        'Hoc_vuot
        '
        Me.Hoc_vuot.DataPropertyName = "Hoc_vuot"
        Me.Hoc_vuot.HeaderText = "Học vượt"
        Me.Hoc_vuot.Name = "Hoc_vuot"
        Me.Hoc_vuot.Width = 90
        '
        'Tong
        '
        Me.Tong.DataPropertyName = "Tong"
        Me.Tong.HeaderText = "Tổng số"
        Me.Tong.Name = "Tong"
        Me.Tong.Width = 85
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(1076, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 20)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "Năm:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_nganh
        '
        Me.cmbID_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nganh.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_nganh.ItemHeight = 16
        Me.cmbID_nganh.Location = New System.Drawing.Point(562, 432)
        Me.cmbID_nganh.Name = "cmbID_nganh"
        Me.cmbID_nganh.Size = New System.Drawing.Size(109, 24)
        Me.cmbID_nganh.TabIndex = 117
        Me.cmbID_nganh.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(247, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 20)
        Me.Label11.TabIndex = 121
        Me.Label11.Text = "Ngành: "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_chuyen_nganh.ItemHeight = 16
        Me.cmbID_chuyen_nganh.Location = New System.Drawing.Point(376, 28)
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(280, 24)
        Me.cmbID_chuyen_nganh.TabIndex = 120
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(499, 432)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 24)
        Me.Label5.TabIndex = 119
        Me.Label5.Text = "Ngành:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbNam_hoc.ItemHeight = 16
        Me.cmbNam_hoc.Location = New System.Drawing.Point(1128, 25)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(99, 24)
        Me.cmbNam_hoc.TabIndex = 122
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbID_he.Location = New System.Drawing.Point(49, 25)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(205, 24)
        Me.cmbID_he.TabIndex = 114
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 24)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "Hệ:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(-19, 140)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 20)
        Me.Label15.TabIndex = 118
        Me.Label15.Text = "Khoa:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Visible = False
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_khoa.ItemHeight = 16
        Me.cmbID_khoa.Location = New System.Drawing.Point(39, 139)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(205, 24)
        Me.cmbID_khoa.TabIndex = 116
        Me.cmbID_khoa.Visible = False
        '
        'cmbDot_dang_ky
        '
        Me.cmbDot_dang_ky.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDot_dang_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot_dang_ky.Location = New System.Drawing.Point(1047, 53)
        Me.cmbDot_dang_ky.Name = "cmbDot_dang_ky"
        Me.cmbDot_dang_ky.Size = New System.Drawing.Size(180, 24)
        Me.cmbDot_dang_ky.TabIndex = 125
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(1012, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 20)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Đợt:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_lop
        '
        Me.cmbID_lop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_lop.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_lop.ItemHeight = 16
        Me.cmbID_lop.Location = New System.Drawing.Point(414, 112)
        Me.cmbID_lop.Name = "cmbID_lop"
        Me.cmbID_lop.Size = New System.Drawing.Size(109, 24)
        Me.cmbID_lop.TabIndex = 128
        Me.cmbID_lop.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(373, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 24)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "Lớp:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Visible = False
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fg.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 95, "")
        Me.fg.ContextMenuStrip = Me.ctmLop
        Me.fg.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fg.Location = New System.Drawing.Point(0, 85)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 0
        Me.fg.Rows.Fixed = 0
        Me.fg.Size = New System.Drawing.Size(1239, 480)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fg.Styles"))
        Me.fg.TabIndex = 130
        '
        'ctmLop
        '
        Me.ctmLop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnChiTiet})
        Me.ctmLop.Name = "ctmLop"
        Me.ctmLop.Size = New System.Drawing.Size(156, 26)
        '
        'btnChiTiet
        '
        Me.btnChiTiet.Image = Global.PLANMAN.My.Resources.Resources.DanhMuc
        Me.btnChiTiet.Name = "btnChiTiet"
        Me.btnChiTiet.Size = New System.Drawing.Size(155, 22)
        Me.btnChiTiet.Text = "Xem danh sách"
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.BackColor = System.Drawing.Color.Transparent
        Me.opt1.Checked = True
        Me.opt1.Location = New System.Drawing.Point(496, -20)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(300, 20)
        Me.opt1.TabIndex = 131
        Me.opt1.TabStop = True
        Me.opt1.Text = "Thống kê theo học kỳ năm học trong CTĐT"
        Me.opt1.UseVisualStyleBackColor = False
        Me.opt1.Visible = False
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.BackColor = System.Drawing.Color.Transparent
        Me.opt2.Location = New System.Drawing.Point(496, 4)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(294, 20)
        Me.opt2.TabIndex = 132
        Me.opt2.Text = "Thống kê toàn bộ các học phần có thể mở"
        Me.opt2.UseVisualStyleBackColor = False
        Me.opt2.Visible = False
        '
        'chkLoai_bo_hoc_vuot
        '
        Me.chkLoai_bo_hoc_vuot.AutoSize = True
        Me.chkLoai_bo_hoc_vuot.BackColor = System.Drawing.Color.Transparent
        Me.chkLoai_bo_hoc_vuot.Checked = True
        Me.chkLoai_bo_hoc_vuot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoai_bo_hoc_vuot.Location = New System.Drawing.Point(808, -19)
        Me.chkLoai_bo_hoc_vuot.Name = "chkLoai_bo_hoc_vuot"
        Me.chkLoai_bo_hoc_vuot.Size = New System.Drawing.Size(210, 20)
        Me.chkLoai_bo_hoc_vuot.TabIndex = 133
        Me.chkLoai_bo_hoc_vuot.Text = "Loại bỏ trường hợp học vượt"
        Me.chkLoai_bo_hoc_vuot.UseVisualStyleBackColor = False
        Me.chkLoai_bo_hoc_vuot.Visible = False
        '
        'grdChiTiet
        '
        Me.grdChiTiet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdChiTiet.Location = New System.Drawing.Point(351, 111)
        Me.grdChiTiet.Name = "grdChiTiet"
        Me.grdChiTiet.Size = New System.Drawing.Size(240, 121)
        Me.grdChiTiet.TabIndex = 134
        Me.grdChiTiet.Visible = False
        '
        'cmbTu_khoa
        '
        Me.cmbTu_khoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTu_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_khoa.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbTu_khoa.ItemHeight = 16
        Me.cmbTu_khoa.Items.AddRange(New Object() {"47", "48"})
        Me.cmbTu_khoa.Location = New System.Drawing.Point(762, 30)
        Me.cmbTu_khoa.Name = "cmbTu_khoa"
        Me.cmbTu_khoa.Size = New System.Drawing.Size(50, 24)
        Me.cmbTu_khoa.TabIndex = 135
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(818, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 20)
        Me.Label7.TabIndex = 136
        Me.Label7.Text = "Từ khóa:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Visible = False
        '
        'cmbDen_khoa
        '
        Me.cmbDen_khoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDen_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_khoa.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbDen_khoa.ItemHeight = 16
        Me.cmbDen_khoa.Items.AddRange(New Object() {"47", "48"})
        Me.cmbDen_khoa.Location = New System.Drawing.Point(914, 28)
        Me.cmbDen_khoa.Name = "cmbDen_khoa"
        Me.cmbDen_khoa.Size = New System.Drawing.Size(50, 24)
        Me.cmbDen_khoa.TabIndex = 137
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(840, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 20)
        Me.Label8.TabIndex = 138
        Me.Label8.Text = "Đến khóa:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ky_hieu"
        Me.DataGridViewTextBoxColumn1.FillWeight = 0.3577789!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ký hiệu"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 67
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ten_mon"
        Me.DataGridViewTextBoxColumn2.FillWeight = 4.34967!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Tên học phần"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 99
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "so_tiet"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Số tiết"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 62
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "So_hoc_trinh"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn4.FillWeight = 0.0003552945!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Số tín chỉ"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 78
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "So_sv"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn5.FillWeight = 0.0003552945!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Theo CTĐT"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 89
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Hoc_lai"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Học lại"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 65
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Hoc_vuot"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Học vượt"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 76
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Tong"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Tổng số"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 71
        '
        'optSoLop
        '
        Me.optSoLop.AutoSize = True
        Me.optSoLop.BackColor = System.Drawing.Color.Transparent
        Me.optSoLop.Checked = True
        Me.optSoLop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optSoLop.Location = New System.Drawing.Point(49, 55)
        Me.optSoLop.Name = "optSoLop"
        Me.optSoLop.Size = New System.Drawing.Size(209, 20)
        Me.optSoLop.TabIndex = 139
        Me.optSoLop.Text = "Số lớp mở = số lớp sinh hoạt"
        Me.optSoLop.UseVisualStyleBackColor = False
        '
        'cmHocPhanNhomMonCon
        '
        Me.cmHocPhanNhomMonCon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmHocPhanNhomMonCon.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmHocPhanNhomMonCon.ItemHeight = 16
        Me.cmHocPhanNhomMonCon.Items.AddRange(New Object() {"Hiển thị tất cả các nhóm", "Hiển thị theo học phần nhóm riêng", "Hiển thị theo học phần nhóm lớn"})
        Me.cmHocPhanNhomMonCon.Location = New System.Drawing.Point(898, 32)
        Me.cmHocPhanNhomMonCon.Name = "cmHocPhanNhomMonCon"
        Me.cmHocPhanNhomMonCon.Size = New System.Drawing.Size(257, 24)
        Me.cmHocPhanNhomMonCon.TabIndex = 140
        Me.cmHocPhanNhomMonCon.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(774, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 20)
        Me.Label9.TabIndex = 141
        Me.Label9.Text = "Hiển thị theo:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
        '
        'chHienThiChiTiet
        '
        Me.chHienThiChiTiet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chHienThiChiTiet.AutoSize = True
        Me.chHienThiChiTiet.BackColor = System.Drawing.Color.Transparent
        Me.chHienThiChiTiet.Checked = True
        Me.chHienThiChiTiet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chHienThiChiTiet.Location = New System.Drawing.Point(923, 59)
        Me.chHienThiChiTiet.Name = "chHienThiChiTiet"
        Me.chHienThiChiTiet.Size = New System.Drawing.Size(92, 20)
        Me.chHienThiChiTiet.TabIndex = 133
        Me.chHienThiChiTiet.Text = "Hiển thị all"
        Me.chHienThiChiTiet.UseVisualStyleBackColor = False
        '
        'txtSearch
        '
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearch.Location = New System.Drawing.Point(376, 56)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(280, 23)
        Me.txtSearch.TabIndex = 267
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(299, 56)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 266
        Me.btnSearch.Text = "Tìm kiếm"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'optCaiThien
        '
        Me.optCaiThien.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCaiThien.AutoSize = True
        Me.optCaiThien.BackColor = System.Drawing.Color.Transparent
        Me.optCaiThien.Checked = True
        Me.optCaiThien.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optCaiThien.Location = New System.Drawing.Point(662, 59)
        Me.optCaiThien.Name = "optCaiThien"
        Me.optCaiThien.Size = New System.Drawing.Size(244, 20)
        Me.optCaiThien.TabIndex = 268
        Me.optCaiThien.Text = "Không tính số lượng học cải thiện "
        Me.optCaiThien.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(667, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 20)
        Me.Label10.TabIndex = 273
        Me.Label10.Text = "Từ khóa học:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(830, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 20)
        Me.Label13.TabIndex = 275
        Me.Label13.Text = "Đến khóa:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lorlaVia_ThongKe_SoLieu_DuBao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1239, 566)
        Me.Controls.Add(Me.cmHocPhanNhomMonCon)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.optCaiThien)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.optSoLop)
        Me.Controls.Add(Me.grdChiTiet)
        Me.Controls.Add(Me.cmbID_lop)
        Me.Controls.Add(Me.chHienThiChiTiet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbDot_dang_ky)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbID_nganh)
        Me.Controls.Add(Me.cmbID_chuyen_nganh)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbID_khoa)
        Me.Controls.Add(Me.optCTDT)
        Me.Controls.Add(Me.optDangKySom)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.grdViewMon)
        Me.Controls.Add(Me.chkLoai_bo_hoc_vuot)
        Me.Controls.Add(Me.opt1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbDen_khoa)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbTu_khoa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.opt2)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.KeyPreview = True
        Me.Name = "lorlaVia_ThongKe_SoLieu_DuBao"
        Me.Text = "THỐNG KÊ SỐ LIỆU DỰ BÁO ĐỂ TẠO LỚP HỌC PHẦN TÍN CHỈ"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmLop.ResumeLayout(False)
        CType(Me.grdChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
