<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThoiKhoaBieuMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ThoiKhoaBieuMain))
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ctmXepTKB = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tbnXepLichHoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTaoSK = New System.Windows.Forms.ToolStripMenuItem()
        Me.XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdXepPhongTuDong = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbID_nganh = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.cmdMo = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdXep_TuDong = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdXuat = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdXoa = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdXep_ThuCong = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdThongKe = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.cmdThongKe_PH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdThongKe_LTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdThongKe_GV = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.cmdAdd_Multi_OBSATEC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAdd_One_OBSATEC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAsign_LTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAsign_LHC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdCopy = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdImport = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdEdit_OBSATEC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSHPTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAdd_LTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSLTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSPHLT = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSGVLT = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAdd_LTH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSLTH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSPHTH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSGVTH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAdd_LTC_Ca = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAsign_OBSATEC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdIn = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmbID_Khoa_quan_ly = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdTaoNhom = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmXepTKB.SuspendLayout()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "SuKien.png")
        Me.ImageList.Images.SetKeyName(1, "Lop.png")
        Me.ImageList.Images.SetKeyName(2, "GiaoVien.png")
        Me.ImageList.Images.SetKeyName(3, "Home.png")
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
        Me.fg.ColumnInfo = "10,1,0,0,0,95,"
        Me.fg.ContextMenuStrip = Me.ctmXepTKB
        Me.fg.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fg.Location = New System.Drawing.Point(0, 35)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 0
        Me.fg.Rows.Fixed = 0
        Me.fg.Size = New System.Drawing.Size(1168, 496)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fg.Styles"))
        Me.fg.TabIndex = 82
        '
        'ctmXepTKB
        '
        Me.ctmXepTKB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbnXepLichHoc, Me.btnTaoSK, Me.XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem, Me.cmdXepPhongTuDong, Me.ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem})
        Me.ctmXepTKB.Name = "ctmXepTKB"
        Me.ctmXepTKB.Size = New System.Drawing.Size(317, 114)
        '
        'tbnXepLichHoc
        '
        Me.tbnXepLichHoc.AutoToolTip = True
        Me.tbnXepLichHoc.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbnXepLichHoc.Image = My.Resources.Resources.ChuongTrinhDaoTao
        Me.tbnXepLichHoc.Name = "tbnXepLichHoc"
        Me.tbnXepLichHoc.Size = New System.Drawing.Size(316, 22)
        Me.tbnXepLichHoc.Text = "Xếp thời khóa biểu thủ công"
        '
        'btnTaoSK
        '
        Me.btnTaoSK.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnTaoSK.Image = My.Resources.Resources.ThongKe
        Me.btnTaoSK.Name = "btnTaoSK"
        Me.btnTaoSK.Size = New System.Drawing.Size(316, 22)
        Me.btnTaoSK.Text = "Tạo sự kiện"
        '
        'XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem
        '
        Me.XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem.Image = My.Resources.Resources.Import
        Me.XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem.Name = "XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem"
        Me.XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem.Text = "Xếp thời khóa biểu lớp tín chỉ tự động"
        '
        'cmdXepPhongTuDong
        '
        Me.cmdXepPhongTuDong.Image = My.Resources.Resources.KiemTraKetNoi
        Me.cmdXepPhongTuDong.Name = "cmdXepPhongTuDong"
        Me.cmdXepPhongTuDong.Size = New System.Drawing.Size(316, 22)
        Me.cmdXepPhongTuDong.Text = "Xếp phòng tự động"
        '
        'ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem
        '
        Me.ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem.Name = "ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem"
        Me.ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem.Text = "Chuẩn hóa Nhóm ngành lớp TC"
        '
        'cmbID_nganh
        '
        Me.cmbID_nganh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nganh.DropDownWidth = 250
        Me.cmbID_nganh.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_nganh.ItemHeight = 16
        Me.cmbID_nganh.Location = New System.Drawing.Point(718, 5)
        Me.cmbID_nganh.Name = "cmbID_nganh"
        Me.cmbID_nganh.Size = New System.Drawing.Size(84, 24)
        Me.cmbID_nganh.TabIndex = 91
        Me.cmbID_nganh.Visible = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(868, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 24)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "Ngành:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Visible = False
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.DropDownWidth = 250
        Me.cmbID_chuyen_nganh.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_chuyen_nganh.ItemHeight = 16
        Me.cmbID_chuyen_nganh.Location = New System.Drawing.Point(936, 4)
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(230, 24)
        Me.cmbID_chuyen_nganh.TabIndex = 94
        Me.cmbID_chuyen_nganh.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(715, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 24)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "Ngành:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.DropDownWidth = 250
        Me.cmbID_he.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbID_he.Location = New System.Drawing.Point(40, 4)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(177, 24)
        Me.cmbID_he.TabIndex = 88
        Me.cmbID_he.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 24)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "Hệ:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(217, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 24)
        Me.Label15.TabIndex = 92
        Me.Label15.Text = "Khoa:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Visible = False
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.DropDownWidth = 250
        Me.cmbID_khoa.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_khoa.ItemHeight = 16
        Me.cmbID_khoa.Location = New System.Drawing.Point(271, 4)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(141, 24)
        Me.cmbID_khoa.TabIndex = 90
        Me.cmbID_khoa.Visible = False
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.DropDownWidth = 250
        Me.cmbKhoa_hoc.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(466, 4)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(47, 24)
        Me.cmbKhoa_hoc.TabIndex = 106
        Me.cmbKhoa_hoc.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(418, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.TabIndex = 107
        Me.Label2.Text = "Khóa:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'picLock
        '
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"), System.Drawing.Image)
        Me.picLock.Location = New System.Drawing.Point(447, 319)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(10, 9)
        Me.picLock.TabIndex = 26
        Me.picLock.TabStop = False
        Me.picLock.Visible = False
        '
        'cmdMo
        '
        Me.cmdMo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMo.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMo.Appearance.Options.UseFont = True
        Me.cmdMo.ImageIndex = 23
        Me.cmdMo.ImageList = Me.ImgMain
        Me.cmdMo.Location = New System.Drawing.Point(427, 534)
        Me.cmdMo.Name = "cmdMo"
        Me.cmdMo.Size = New System.Drawing.Size(172, 29)
        Me.cmdMo.TabIndex = 240
        Me.cmdMo.Text = "Mở TKB học phần tín chỉ"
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
        Me.ImgMain.Images.SetKeyName(22, "jpg_jpeg.ico")
        Me.ImgMain.Images.SetKeyName(23, "MyDocuments.ico")
        Me.ImgMain.Images.SetKeyName(24, "MyImages.ico")
        Me.ImgMain.Images.SetKeyName(25, "MyMusic.ico")
        Me.ImgMain.Images.SetKeyName(26, "MyVideos.ico")
        '
        'cmdXep_TuDong
        '
        Me.cmdXep_TuDong.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXep_TuDong.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXep_TuDong.Appearance.Options.UseFont = True
        Me.cmdXep_TuDong.ImageIndex = 9
        Me.cmdXep_TuDong.ImageList = Me.ImgMain
        Me.cmdXep_TuDong.Location = New System.Drawing.Point(-10, 534)
        Me.cmdXep_TuDong.Name = "cmdXep_TuDong"
        Me.cmdXep_TuDong.Size = New System.Drawing.Size(125, 29)
        Me.cmdXep_TuDong.TabIndex = 238
        Me.cmdXep_TuDong.Text = "Xếp TKB tự động"
        Me.cmdXep_TuDong.Visible = False
        '
        'cmdXuat
        '
        Me.cmdXuat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXuat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXuat.Appearance.Options.UseFont = True
        Me.cmdXuat.ImageIndex = 6
        Me.cmdXuat.ImageList = Me.ImgMain
        Me.cmdXuat.Location = New System.Drawing.Point(1104, 534)
        Me.cmdXuat.Name = "cmdXuat"
        Me.cmdXuat.Size = New System.Drawing.Size(84, 29)
        Me.cmdXuat.TabIndex = 239
        Me.cmdXuat.Text = "Xuất Excel"
        Me.cmdXuat.Visible = False
        '
        'cmdLuu
        '
        Me.cmdLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLuu.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLuu.Appearance.Options.UseFont = True
        Me.cmdLuu.ImageIndex = 11
        Me.cmdLuu.ImageList = Me.ImgMain
        Me.cmdLuu.Location = New System.Drawing.Point(883, 534)
        Me.cmdLuu.Name = "cmdLuu"
        Me.cmdLuu.Size = New System.Drawing.Size(94, 29)
        Me.cmdLuu.TabIndex = 240
        Me.cmdLuu.Text = "Lưu TKB"
        '
        'cmdXoa
        '
        Me.cmdXoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXoa.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXoa.Appearance.Options.UseFont = True
        Me.cmdXoa.ImageIndex = 4
        Me.cmdXoa.ImageList = Me.ImgMain
        Me.cmdXoa.Location = New System.Drawing.Point(1103, 534)
        Me.cmdXoa.Name = "cmdXoa"
        Me.cmdXoa.Size = New System.Drawing.Size(63, 29)
        Me.cmdXoa.TabIndex = 240
        Me.cmdXoa.Text = "Xóa"
        Me.cmdXoa.Visible = False
        '
        'cmdXep_ThuCong
        '
        Me.cmdXep_ThuCong.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXep_ThuCong.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXep_ThuCong.Appearance.Options.UseFont = True
        Me.cmdXep_ThuCong.ImageIndex = 9
        Me.cmdXep_ThuCong.ImageList = Me.ImgMain
        Me.cmdXep_ThuCong.Location = New System.Drawing.Point(117, 534)
        Me.cmdXep_ThuCong.Name = "cmdXep_ThuCong"
        Me.cmdXep_ThuCong.Size = New System.Drawing.Size(125, 29)
        Me.cmdXep_ThuCong.TabIndex = 238
        Me.cmdXep_ThuCong.Text = "Xếp TKB thủ công"
        Me.cmdXep_ThuCong.Visible = False
        '
        'cmdThongKe
        '
        Me.cmdThongKe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdThongKe.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThongKe.Appearance.Options.UseFont = True
        Me.cmdThongKe.DropDownControl = Me.PopupMenu1
        Me.cmdThongKe.ImageIndex = 15
        Me.cmdThongKe.ImageList = Me.ImgMain
        Me.cmdThongKe.Location = New System.Drawing.Point(244, 534)
        Me.cmdThongKe.Name = "cmdThongKe"
        Me.cmdThongKe.Size = New System.Drawing.Size(96, 29)
        Me.cmdThongKe.TabIndex = 245
        Me.cmdThongKe.Text = "Thống kê"
        Me.cmdThongKe.Visible = False
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdThongKe_PH), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdThongKe_LTC), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdThongKe_GV)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'cmdThongKe_PH
        '
        Me.cmdThongKe_PH.Caption = "Thông tin phòng học"
        Me.cmdThongKe_PH.Id = 0
        Me.cmdThongKe_PH.ImageIndex = 15
        Me.cmdThongKe_PH.Name = "cmdThongKe_PH"
        '
        'cmdThongKe_LTC
        '
        Me.cmdThongKe_LTC.Caption = "Thông tin lớp tín chỉ"
        Me.cmdThongKe_LTC.Id = 1
        Me.cmdThongKe_LTC.ImageIndex = 15
        Me.cmdThongKe_LTC.Name = "cmdThongKe_LTC"
        '
        'cmdThongKe_GV
        '
        Me.cmdThongKe_GV.Caption = "Thông tin giáo viên"
        Me.cmdThongKe_GV.Id = 10
        Me.cmdThongKe_GV.ImageIndex = 15
        Me.cmdThongKe_GV.Name = "cmdThongKe_GV"
        '
        'BarManager1
        '
        Me.BarManager1.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("PopupMenu", New System.Guid("e259ec3f-8673-4306-bb4f-94322df1890e"))})
        Me.BarManager1.DockControls.Add(Me.BarDockControl1)
        Me.BarManager1.DockControls.Add(Me.BarDockControl2)
        Me.BarManager1.DockControls.Add(Me.BarDockControl3)
        Me.BarManager1.DockControls.Add(Me.BarDockControl4)
        Me.BarManager1.DockWindowTabFont = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.ImgMain
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.cmdThongKe_PH, Me.cmdThongKe_LTC, Me.cmdAdd_Multi_OBSATEC, Me.cmdAdd_One_OBSATEC, Me.cmdAsign_LTC, Me.cmdAsign_LHC, Me.cmdCopy, Me.cmdImport, Me.cmdEdit_OBSATEC, Me.cmdXoa_ESSHPTC, Me.cmdThongKe_GV, Me.cmdAdd_LTC, Me.cmdXoa_ESSLTC, Me.cmdXoa_ESSPHLT, Me.cmdXoa_ESSGVLT, Me.cmdAdd_LTH, Me.cmdXoa_ESSLTH, Me.cmdXoa_ESSPHTH, Me.cmdXoa_ESSGVTH, Me.cmdAdd_LTC_Ca, Me.cmdAsign_OBSATEC})
        Me.BarManager1.MaxItemId = 21
        '
        'BarDockControl1
        '
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Size = New System.Drawing.Size(1168, 0)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 566)
        Me.BarDockControl2.Size = New System.Drawing.Size(1168, 0)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 566)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(1168, 0)
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 566)
        '
        'cmdAdd_Multi_OBSATEC
        '
        Me.cmdAdd_Multi_OBSATEC.Caption = "Tạo nhiều học phần tín chỉ"
        Me.cmdAdd_Multi_OBSATEC.Id = 2
        Me.cmdAdd_Multi_OBSATEC.ImageIndex = 0
        Me.cmdAdd_Multi_OBSATEC.Name = "cmdAdd_Multi_OBSATEC"
        Me.cmdAdd_Multi_OBSATEC.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdAdd_One_OBSATEC
        '
        Me.cmdAdd_One_OBSATEC.Caption = "Tạo học phần tín chỉ"
        Me.cmdAdd_One_OBSATEC.Id = 3
        Me.cmdAdd_One_OBSATEC.ImageIndex = 0
        Me.cmdAdd_One_OBSATEC.Name = "cmdAdd_One_OBSATEC"
        '
        'cmdAsign_LTC
        '
        Me.cmdAsign_LTC.Caption = "Phân bổ lớp tín chỉ"
        Me.cmdAsign_LTC.Id = 4
        Me.cmdAsign_LTC.ImageIndex = 13
        Me.cmdAsign_LTC.Name = "cmdAsign_LTC"
        '
        'cmdAsign_LHC
        '
        Me.cmdAsign_LHC.Caption = "Gán lớp tín chỉ cho lớp hành chính"
        Me.cmdAsign_LHC.Id = 5
        Me.cmdAsign_LHC.ImageIndex = 13
        Me.cmdAsign_LHC.Name = "cmdAsign_LHC"
        '
        'cmdCopy
        '
        Me.cmdCopy.Caption = "Sao chép"
        Me.cmdCopy.Id = 6
        Me.cmdCopy.ImageIndex = 18
        Me.cmdCopy.Name = "cmdCopy"
        '
        'cmdImport
        '
        Me.cmdImport.Caption = "Nhập khẩu"
        Me.cmdImport.Id = 7
        Me.cmdImport.ImageIndex = 11
        Me.cmdImport.Name = "cmdImport"
        '
        'cmdEdit_OBSATEC
        '
        Me.cmdEdit_OBSATEC.Caption = "Sửa học phần tín chỉ"
        Me.cmdEdit_OBSATEC.Id = 8
        Me.cmdEdit_OBSATEC.ImageIndex = 12
        Me.cmdEdit_OBSATEC.Name = "cmdEdit_OBSATEC"
        Me.cmdEdit_OBSATEC.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdXoa_ESSHPTC
        '
        Me.cmdXoa_ESSHPTC.Caption = "Xóa học phần tín chỉ"
        Me.cmdXoa_ESSHPTC.Id = 9
        Me.cmdXoa_ESSHPTC.ImageIndex = 4
        Me.cmdXoa_ESSHPTC.Name = "cmdXoa_ESSHPTC"
        '
        'cmdAdd_LTC
        '
        Me.cmdAdd_LTC.Caption = "Thêm lớp tín chỉ"
        Me.cmdAdd_LTC.Id = 11
        Me.cmdAdd_LTC.ImageIndex = 0
        Me.cmdAdd_LTC.Name = "cmdAdd_LTC"
        '
        'cmdXoa_ESSLTC
        '
        Me.cmdXoa_ESSLTC.Caption = "Xóa lớp tín chỉ"
        Me.cmdXoa_ESSLTC.Id = 12
        Me.cmdXoa_ESSLTC.ImageIndex = 4
        Me.cmdXoa_ESSLTC.Name = "cmdXoa_ESSLTC"
        '
        'cmdXoa_ESSPHLT
        '
        Me.cmdXoa_ESSPHLT.Caption = "Xóa phòng học"
        Me.cmdXoa_ESSPHLT.Id = 13
        Me.cmdXoa_ESSPHLT.ImageIndex = 4
        Me.cmdXoa_ESSPHLT.Name = "cmdXoa_ESSPHLT"
        '
        'cmdXoa_ESSGVLT
        '
        Me.cmdXoa_ESSGVLT.Caption = "Xóa giảng viên"
        Me.cmdXoa_ESSGVLT.Id = 14
        Me.cmdXoa_ESSGVLT.ImageIndex = 4
        Me.cmdXoa_ESSGVLT.Name = "cmdXoa_ESSGVLT"
        '
        'cmdAdd_LTH
        '
        Me.cmdAdd_LTH.Caption = "Thêm lớp tín chỉ"
        Me.cmdAdd_LTH.Id = 15
        Me.cmdAdd_LTH.ImageIndex = 0
        Me.cmdAdd_LTH.Name = "cmdAdd_LTH"
        '
        'cmdXoa_ESSLTH
        '
        Me.cmdXoa_ESSLTH.Caption = "Xóa lớp tín chỉ"
        Me.cmdXoa_ESSLTH.Id = 16
        Me.cmdXoa_ESSLTH.ImageIndex = 4
        Me.cmdXoa_ESSLTH.Name = "cmdXoa_ESSLTH"
        '
        'cmdXoa_ESSPHTH
        '
        Me.cmdXoa_ESSPHTH.Caption = "Xóa phòng học"
        Me.cmdXoa_ESSPHTH.Id = 17
        Me.cmdXoa_ESSPHTH.ImageIndex = 4
        Me.cmdXoa_ESSPHTH.Name = "cmdXoa_ESSPHTH"
        '
        'cmdXoa_ESSGVTH
        '
        Me.cmdXoa_ESSGVTH.Caption = "Xóa giảng viên"
        Me.cmdXoa_ESSGVTH.Id = 18
        Me.cmdXoa_ESSGVTH.ImageIndex = 4
        Me.cmdXoa_ESSGVTH.Name = "cmdXoa_ESSGVTH"
        '
        'cmdAdd_LTC_Ca
        '
        Me.cmdAdd_LTC_Ca.Caption = "Thêm ca học cho lớp tín chỉ"
        Me.cmdAdd_LTC_Ca.Id = 19
        Me.cmdAdd_LTC_Ca.ImageIndex = 0
        Me.cmdAdd_LTC_Ca.Name = "cmdAdd_LTC_Ca"
        '
        'cmdAsign_OBSATEC
        '
        Me.cmdAsign_OBSATEC.Caption = "Phân bổ học phần tín chỉ"
        Me.cmdAsign_OBSATEC.Id = 20
        Me.cmdAsign_OBSATEC.ImageIndex = 13
        Me.cmdAsign_OBSATEC.Name = "cmdAsign_OBSATEC"
        '
        'cmdThoat
        '
        Me.cmdThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdThoat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThoat.Appearance.Options.UseFont = True
        Me.cmdThoat.ImageIndex = 7
        Me.cmdThoat.ImageList = Me.ImgMain
        Me.cmdThoat.Location = New System.Drawing.Point(1091, 534)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(74, 29)
        Me.cmdThoat.TabIndex = 240
        Me.cmdThoat.Text = "Thoát"
        '
        'cmdIn
        '
        Me.cmdIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIn.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIn.Appearance.Options.UseFont = True
        Me.cmdIn.ImageIndex = 16
        Me.cmdIn.ImageList = Me.ImgMain
        Me.cmdIn.Location = New System.Drawing.Point(983, 534)
        Me.cmdIn.Name = "cmdIn"
        Me.cmdIn.Size = New System.Drawing.Size(106, 29)
        Me.cmdIn.TabIndex = 254
        Me.cmdIn.Text = "Xem && In TKB"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(700, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 264
        Me.btnSearch.Text = "Tìm kiếm"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearch.Location = New System.Drawing.Point(777, 5)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(295, 23)
        Me.txtSearch.TabIndex = 265
        '
        'cmbID_Khoa_quan_ly
        '
        Me.cmbID_Khoa_quan_ly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_Khoa_quan_ly.Location = New System.Drawing.Point(239, 5)
        Me.cmbID_Khoa_quan_ly.Name = "cmbID_Khoa_quan_ly"
        Me.cmbID_Khoa_quan_ly.Size = New System.Drawing.Size(397, 24)
        Me.cmbID_Khoa_quan_ly.TabIndex = 271
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(8, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(234, 20)
        Me.Label3.TabIndex = 270
        Me.Label3.Text = "Khoa quản lý học phần:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdTaoNhom
        '
        Me.cmdTaoNhom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTaoNhom.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTaoNhom.Appearance.Options.UseFont = True
        Me.cmdTaoNhom.ImageIndex = 7
        Me.cmdTaoNhom.ImageList = Me.ImgMain
        Me.cmdTaoNhom.Location = New System.Drawing.Point(605, 534)
        Me.cmdTaoNhom.Name = "cmdTaoNhom"
        Me.cmdTaoNhom.Size = New System.Drawing.Size(272, 29)
        Me.cmdTaoNhom.TabIndex = 276
        Me.cmdTaoNhom.Text = "Tạo nhóm lớp tín chỉ theo phạm vi đã phân bổ"
        '
        'lorlaVia_ThoiKhoaBieuMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1168, 566)
        Me.Controls.Add(Me.cmdTaoNhom)
        Me.Controls.Add(Me.cmbID_Khoa_quan_ly)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.cmdIn)
        Me.Controls.Add(Me.cmdThongKe)
        Me.Controls.Add(Me.cmdThoat)
        Me.Controls.Add(Me.cmdXoa)
        Me.Controls.Add(Me.cmdLuu)
        Me.Controls.Add(Me.cmdXep_ThuCong)
        Me.Controls.Add(Me.cmdMo)
        Me.Controls.Add(Me.cmdXep_TuDong)
        Me.Controls.Add(Me.cmdXuat)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.cmbKhoa_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbID_nganh)
        Me.Controls.Add(Me.cmbID_chuyen_nganh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbID_khoa)
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BarDockControl3)
        Me.Controls.Add(Me.BarDockControl4)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "lorlaVia_ThoiKhoaBieuMain"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XẾP THỜI KHÓA BIỂU"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmXepTKB.ResumeLayout(False)
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmbID_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbID_chuyen_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdMo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdXep_TuDong As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdXuat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdXoa As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdXep_ThuCong As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdThongKe As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents cmdThongKe_PH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdThongKe_LTC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdThongKe_GV As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents cmdAdd_Multi_OBSATEC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAdd_One_OBSATEC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAsign_LTC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAsign_LHC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdEdit_OBSATEC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSHPTC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAdd_LTC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSLTC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSPHLT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSGVLT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAdd_LTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSLTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSPHTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdXoa_ESSGVTH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAdd_LTC_Ca As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdAsign_OBSATEC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdIn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents ctmXepTKB As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tbnXepLichHoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTaoSK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbID_Khoa_quan_ly As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdXepPhongTuDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdTaoNhom As DevExpress.XtraEditors.SimpleButton
End Class
