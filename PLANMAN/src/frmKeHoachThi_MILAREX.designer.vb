Partial Class frmKeHoachThi_MILAREX
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeHoachThi_MILAREX))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdOpen = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnKeHoachThi = New System.Windows.Forms.ToolStripButton()
        Me.btnXepPhongThi = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tsdKeHoachThiBoMon = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnLichThi = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbID_bo_mon = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.optLichThi = New System.Windows.Forms.CheckBox()
        Me.cmdView_HocPhan = New DevExpress.XtraEditors.SimpleButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.PnLoading = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.nuWidth = New System.Windows.Forms.NumericUpDown()
        Me.cmbID_co_so = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbTu_tuan = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbDen_tuan = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.optChua_BoTri = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbID_mon = New System.Windows.Forms.ComboBox()
        Me.cmbID_kh_tuan_ketthuc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optDa_BoTri = New System.Windows.Forms.CheckBox()
        Me.optDungTuan = New System.Windows.Forms.CheckBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnLoading.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOpen, Me.cmdSave, Me.cmdPrint, Me.btnKeHoachThi, Me.btnXepPhongThi, Me.ToolStripButton1, Me.tsdKeHoachThiBoMon, Me.btnLichThi, Me.cmdExcel, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1255, 25)
        Me.ToolStrip.TabIndex = 69
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdOpen
        '
        Me.cmdOpen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdOpen.Image = Global.PLANMAN.My.Resources.Resources.Folder
        Me.cmdOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(118, 22)
        Me.cmdOpen.Text = "Mở kế hoạch thi"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdSave.Image = Global.PLANMAN.My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(50, 22)
        Me.cmdSave.Text = "Lưu"
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdPrint.Image = Global.PLANMAN.My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(92, 22)
        Me.cmdPrint.Text = "In kế hoạch"
        Me.cmdPrint.Visible = False
        '
        'btnKeHoachThi
        '
        Me.btnKeHoachThi.Image = Global.PLANMAN.My.Resources.Resources.KeHoachVaTKB
        Me.btnKeHoachThi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnKeHoachThi.Name = "btnKeHoachThi"
        Me.btnKeHoachThi.Size = New System.Drawing.Size(97, 22)
        Me.btnKeHoachThi.Text = "Kế hoạch thi"
        '
        'btnXepPhongThi
        '
        Me.btnXepPhongThi.Image = Global.PLANMAN.My.Resources.Resources.KeHoachVaTKB
        Me.btnXepPhongThi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXepPhongThi.Name = "btnXepPhongThi"
        Me.btnXepPhongThi.Size = New System.Drawing.Size(104, 22)
        Me.btnXepPhongThi.Text = "Xếp phòng thi"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.PLANMAN.My.Resources.Resources.Print
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripButton1.Text = "In kế hoạch (Mẫu mới)"
        '
        'tsdKeHoachThiBoMon
        '
        Me.tsdKeHoachThiBoMon.Image = Global.PLANMAN.My.Resources.Resources.Print
        Me.tsdKeHoachThiBoMon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdKeHoachThiBoMon.Name = "tsdKeHoachThiBoMon"
        Me.tsdKeHoachThiBoMon.Size = New System.Drawing.Size(179, 22)
        Me.tsdKeHoachThiBoMon.Text = "Kế hoạch thi theo bộ môn"
        '
        'btnLichThi
        '
        Me.btnLichThi.Image = Global.PLANMAN.My.Resources.Resources.Print
        Me.btnLichThi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLichThi.Name = "btnLichThi"
        Me.btnLichThi.Size = New System.Drawing.Size(77, 22)
        Me.btnLichThi.Text = "In lịch thi"
        '
        'cmdExcel
        '
        Me.cmdExcel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdExcel.Image = Global.PLANMAN.My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(87, 22)
        Me.cmdExcel.Text = "Xuất Excel"
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdExit.Image = Global.PLANMAN.My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(59, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowEditing = False
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fg.BackColor = System.Drawing.Color.White
        Me.fg.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 90, "")
        Me.fg.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(0, 107)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 0
        Me.fg.Rows.Fixed = 0
        Me.fg.Size = New System.Drawing.Size(1255, 460)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fg.Styles"))
        Me.fg.TabIndex = 84
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(318, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 24)
        Me.Label3.TabIndex = 93
        Me.Label3.Text = "Khoá:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(367, 54)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(49, 22)
        Me.cmbKhoa_hoc.TabIndex = 94
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he.Location = New System.Drawing.Point(68, 54)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(226, 22)
        Me.cmbID_he.TabIndex = 92
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(10, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 24)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "Hệ:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_bo_mon
        '
        Me.cmbID_bo_mon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_bo_mon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_bo_mon.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_bo_mon.Location = New System.Drawing.Point(508, 54)
        Me.cmbID_bo_mon.Name = "cmbID_bo_mon"
        Me.cmbID_bo_mon.Size = New System.Drawing.Size(317, 22)
        Me.cmbID_bo_mon.TabIndex = 100
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(423, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 24)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Bộ môn:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optLichThi
        '
        Me.optLichThi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optLichThi.BackColor = System.Drawing.Color.Transparent
        Me.optLichThi.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLichThi.Location = New System.Drawing.Point(963, 0)
        Me.optLichThi.Name = "optLichThi"
        Me.optLichThi.Size = New System.Drawing.Size(109, 17)
        Me.optLichThi.TabIndex = 101
        Me.optLichThi.Text = "Hiển thị lịch thi"
        Me.optLichThi.UseVisualStyleBackColor = False
        Me.optLichThi.Visible = False
        '
        'cmdView_HocPhan
        '
        Me.cmdView_HocPhan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdView_HocPhan.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdView_HocPhan.Appearance.Options.UseFont = True
        Me.cmdView_HocPhan.Location = New System.Drawing.Point(874, 78)
        Me.cmdView_HocPhan.Name = "cmdView_HocPhan"
        Me.cmdView_HocPhan.Size = New System.Drawing.Size(135, 23)
        Me.cmdView_HocPhan.TabIndex = 105
        Me.cmdView_HocPhan.Text = "Hiển thị dữ liệu"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'PnLoading
        '
        Me.PnLoading.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PnLoading.BackColor = System.Drawing.Color.White
        Me.PnLoading.BackgroundImage = CType(resources.GetObject("PnLoading.BackgroundImage"), System.Drawing.Image)
        Me.PnLoading.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PnLoading.Controls.Add(Me.Label1)
        Me.PnLoading.Controls.Add(Me.PictureBox1)
        Me.PnLoading.Location = New System.Drawing.Point(542, 248)
        Me.PnLoading.Name = "PnLoading"
        Me.PnLoading.Size = New System.Drawing.Size(170, 50)
        Me.PnLoading.TabIndex = 110
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 16)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Đang tải dữ liệu ..."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 23)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(160, 21)
        Me.PictureBox1.TabIndex = 106
        Me.PictureBox1.TabStop = False
        '
        'nuWidth
        '
        Me.nuWidth.Location = New System.Drawing.Point(1173, 39)
        Me.nuWidth.Name = "nuWidth"
        Me.nuWidth.Size = New System.Drawing.Size(46, 22)
        Me.nuWidth.TabIndex = 111
        Me.nuWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nuWidth.Value = New Decimal(New Integer() {38, 0, 0, 0})
        Me.nuWidth.Visible = False
        '
        'cmbID_co_so
        '
        Me.cmbID_co_so.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_co_so.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_co_so.Location = New System.Drawing.Point(68, 28)
        Me.cmbID_co_so.Name = "cmbID_co_so"
        Me.cmbID_co_so.Size = New System.Drawing.Size(275, 23)
        Me.cmbID_co_so.TabIndex = 113
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(9, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 24)
        Me.Label13.TabIndex = 112
        Me.Label13.Text = "Cơ sở:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTu_tuan
        '
        Me.cmbTu_tuan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTu_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_tuan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTu_tuan.Location = New System.Drawing.Point(890, 25)
        Me.cmbTu_tuan.Name = "cmbTu_tuan"
        Me.cmbTu_tuan.Size = New System.Drawing.Size(49, 22)
        Me.cmbTu_tuan.TabIndex = 115
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(823, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 24)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "Từ tuần:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDen_tuan
        '
        Me.cmbDen_tuan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDen_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_tuan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDen_tuan.Location = New System.Drawing.Point(1023, 24)
        Me.cmbDen_tuan.Name = "cmbDen_tuan"
        Me.cmbDen_tuan.Size = New System.Drawing.Size(49, 22)
        Me.cmbDen_tuan.TabIndex = 117
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(952, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 24)
        Me.Label7.TabIndex = 116
        Me.Label7.Text = "Đến tuần:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optChua_BoTri
        '
        Me.optChua_BoTri.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optChua_BoTri.AutoSize = True
        Me.optChua_BoTri.BackColor = System.Drawing.Color.Transparent
        Me.optChua_BoTri.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optChua_BoTri.Location = New System.Drawing.Point(226, 85)
        Me.optChua_BoTri.Name = "optChua_BoTri"
        Me.optChua_BoTri.Size = New System.Drawing.Size(260, 17)
        Me.optChua_BoTri.TabIndex = 118
        Me.optChua_BoTri.Text = "Hiển thị Học phần chưa bố trí kế hoạch thi"
        Me.optChua_BoTri.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(437, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 24)
        Me.Label14.TabIndex = 119
        Me.Label14.Text = "Học phần:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_mon
        '
        Me.cmbID_mon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbID_mon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_mon.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_mon.Location = New System.Drawing.Point(508, 29)
        Me.cmbID_mon.Name = "cmbID_mon"
        Me.cmbID_mon.Size = New System.Drawing.Size(317, 22)
        Me.cmbID_mon.TabIndex = 120
        '
        'cmbID_kh_tuan_ketthuc
        '
        Me.cmbID_kh_tuan_ketthuc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_kh_tuan_ketthuc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_kh_tuan_ketthuc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_kh_tuan_ketthuc.Location = New System.Drawing.Point(1023, 50)
        Me.cmbID_kh_tuan_ketthuc.Name = "cmbID_kh_tuan_ketthuc"
        Me.cmbID_kh_tuan_ketthuc.Size = New System.Drawing.Size(49, 22)
        Me.cmbID_kh_tuan_ketthuc.TabIndex = 122
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(853, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 24)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "Tuần kết thúc từ:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optDa_BoTri
        '
        Me.optDa_BoTri.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDa_BoTri.AutoSize = True
        Me.optDa_BoTri.BackColor = System.Drawing.Color.Transparent
        Me.optDa_BoTri.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDa_BoTri.Location = New System.Drawing.Point(508, 84)
        Me.optDa_BoTri.Name = "optDa_BoTri"
        Me.optDa_BoTri.Size = New System.Drawing.Size(246, 17)
        Me.optDa_BoTri.TabIndex = 123
        Me.optDa_BoTri.Text = "Hiển thị Học phần đã bố trí kế hoạch thi"
        Me.optDa_BoTri.UseVisualStyleBackColor = False
        '
        'optDungTuan
        '
        Me.optDungTuan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDungTuan.AutoSize = True
        Me.optDungTuan.BackColor = System.Drawing.Color.Transparent
        Me.optDungTuan.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDungTuan.Location = New System.Drawing.Point(1023, 78)
        Me.optDungTuan.Name = "optDungTuan"
        Me.optDungTuan.Size = New System.Drawing.Size(155, 17)
        Me.optDungTuan.TabIndex = 124
        Me.optDungTuan.Text = "Lọc kết thúc đúng tuần"
        Me.optDungTuan.UseVisualStyleBackColor = False
        '
        'frmKeHoachThi_MILAREX
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(1255, 566)
        Me.Controls.Add(Me.optDungTuan)
        Me.Controls.Add(Me.optDa_BoTri)
        Me.Controls.Add(Me.cmbID_kh_tuan_ketthuc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbID_mon)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.optChua_BoTri)
        Me.Controls.Add(Me.cmbDen_tuan)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbTu_tuan)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbID_co_so)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PnLoading)
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.cmdView_HocPhan)
        Me.Controls.Add(Me.optLichThi)
        Me.Controls.Add(Me.cmbID_bo_mon)
        Me.Controls.Add(Me.cmbKhoa_hoc)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nuWidth)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmKeHoachThi_MILAREX"
        Me.Text = "KẾ HOẠCH THI"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnLoading.ResumeLayout(False)
        Me.PnLoading.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip

End Class
