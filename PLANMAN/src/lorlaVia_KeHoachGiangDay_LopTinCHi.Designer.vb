<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_KeHoachGiangDay_LopTinCHi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_KeHoachGiangDay_LopTinCHi))
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdThemLopTinChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdXoaLopTinChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGanGiangVienChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClass = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.cmdMo = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdXuat = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdXoa = New DevExpress.XtraEditors.SimpleButton()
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
        Me.cmdLap_KeHoachTuDong = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmdGanGiangVien = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTaoMoiLopTinChi = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrint_GiayBao = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdPhanPhongTuDong = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPhanBo_LopTinChi = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnView = New System.Windows.Forms.Button()
        Me.optDaPhan_LopTC = New System.Windows.Forms.CheckBox()
        Me.cmdTheo_CN = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.fg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fg.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 95, "")
        Me.fg.ContextMenuStrip = Me.ContextMenuStrip1
        Me.fg.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fg.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fg.Location = New System.Drawing.Point(-2, 52)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 0
        Me.fg.Rows.Fixed = 0
        Me.fg.Size = New System.Drawing.Size(1191, 479)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fg.Styles"))
        Me.fg.TabIndex = 82
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdThemLopTinChi, Me.cmdXoaLopTinChi, Me.cmdGanGiangVienChinh, Me.cmdClass})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(284, 92)
        '
        'cmdThemLopTinChi
        '
        Me.cmdThemLopTinChi.Image = My.Resources.Resources.Add
        Me.cmdThemLopTinChi.Name = "cmdThemLopTinChi"
        Me.cmdThemLopTinChi.Size = New System.Drawing.Size(283, 22)
        Me.cmdThemLopTinChi.Text = "Thêm lớp tín chỉ cho học phần đã chọn"
        '
        'cmdXoaLopTinChi
        '
        Me.cmdXoaLopTinChi.Image = My.Resources.Resources.Delete
        Me.cmdXoaLopTinChi.Name = "cmdXoaLopTinChi"
        Me.cmdXoaLopTinChi.Size = New System.Drawing.Size(283, 22)
        Me.cmdXoaLopTinChi.Text = "Xóa lớp tín chỉ đã chọn"
        '
        'cmdGanGiangVienChinh
        '
        Me.cmdGanGiangVienChinh.Image = My.Resources.Resources.RaTruong
        Me.cmdGanGiangVienChinh.Name = "cmdGanGiangVienChinh"
        Me.cmdGanGiangVienChinh.Size = New System.Drawing.Size(283, 22)
        Me.cmdGanGiangVienChinh.Text = "Gán giảng viên"
        '
        'cmdClass
        '
        Me.cmdClass.Image = My.Resources.Resources.ChuongTrinhDaoTao
        Me.cmdClass.Name = "cmdClass"
        Me.cmdClass.Size = New System.Drawing.Size(283, 22)
        Me.cmdClass.Text = "Các lớp hành chính sẽ được đăng ký"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(35, 1)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(173, 24)
        Me.Label15.TabIndex = 92
        Me.Label15.Text = "Khoa quản lý học phần:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.DropDownWidth = 250
        Me.cmbID_khoa.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_khoa.ItemHeight = 16
        Me.cmbID_khoa.Location = New System.Drawing.Point(210, 2)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(331, 24)
        Me.cmbID_khoa.TabIndex = 90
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
        Me.cmdMo.Location = New System.Drawing.Point(-1, 535)
        Me.cmdMo.Name = "cmdMo"
        Me.cmdMo.Size = New System.Drawing.Size(117, 29)
        Me.cmdMo.TabIndex = 240
        Me.cmdMo.Text = "Mở TKB tín chỉ"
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
        'cmdXuat
        '
        Me.cmdXuat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXuat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXuat.Appearance.Options.UseFont = True
        Me.cmdXuat.ImageIndex = 6
        Me.cmdXuat.ImageList = Me.ImgMain
        Me.cmdXuat.Location = New System.Drawing.Point(1127, 534)
        Me.cmdXuat.Name = "cmdXuat"
        Me.cmdXuat.Size = New System.Drawing.Size(84, 29)
        Me.cmdXuat.TabIndex = 239
        Me.cmdXuat.Text = "Xuất Excel"
        Me.cmdXuat.Visible = False
        '
        'cmdXoa
        '
        Me.cmdXoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXoa.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXoa.Appearance.Options.UseFont = True
        Me.cmdXoa.ImageIndex = 4
        Me.cmdXoa.ImageList = Me.ImgMain
        Me.cmdXoa.Location = New System.Drawing.Point(1126, 534)
        Me.cmdXoa.Name = "cmdXoa"
        Me.cmdXoa.Size = New System.Drawing.Size(63, 29)
        Me.cmdXoa.TabIndex = 240
        Me.cmdXoa.Text = "Xóa"
        Me.cmdXoa.Visible = False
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
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Size = New System.Drawing.Size(1191, 0)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 566)
        Me.BarDockControl2.Size = New System.Drawing.Size(1191, 0)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 566)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(1191, 0)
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
        Me.cmdThoat.Location = New System.Drawing.Point(1114, 534)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(74, 29)
        Me.cmdThoat.TabIndex = 240
        Me.cmdThoat.Text = "Thoát"
        '
        'cmdLap_KeHoachTuDong
        '
        Me.cmdLap_KeHoachTuDong.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLap_KeHoachTuDong.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLap_KeHoachTuDong.Appearance.Options.UseFont = True
        Me.cmdLap_KeHoachTuDong.ImageIndex = 13
        Me.cmdLap_KeHoachTuDong.ImageList = Me.ImgMain
        Me.cmdLap_KeHoachTuDong.Location = New System.Drawing.Point(560, 534)
        Me.cmdLap_KeHoachTuDong.Name = "cmdLap_KeHoachTuDong"
        Me.cmdLap_KeHoachTuDong.Size = New System.Drawing.Size(142, 29)
        Me.cmdLap_KeHoachTuDong.TabIndex = 259
        Me.cmdLap_KeHoachTuDong.Text = "Lập kế hoạch tự động"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Location = New System.Drawing.Point(586, 2)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 264
        Me.btnSearch.Text = "Tìm kiếm"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearch.Location = New System.Drawing.Point(662, 2)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(524, 23)
        Me.txtSearch.TabIndex = 265
        '
        'cmdGanGiangVien
        '
        Me.cmdGanGiangVien.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGanGiangVien.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGanGiangVien.Appearance.Options.UseFont = True
        Me.cmdGanGiangVien.ImageIndex = 17
        Me.cmdGanGiangVien.ImageList = Me.ImgMain
        Me.cmdGanGiangVien.Location = New System.Drawing.Point(704, 534)
        Me.cmdGanGiangVien.Name = "cmdGanGiangVien"
        Me.cmdGanGiangVien.Size = New System.Drawing.Size(106, 29)
        Me.cmdGanGiangVien.TabIndex = 270
        Me.cmdGanGiangVien.Text = "Gán giảng viên"
        '
        'cmdTaoMoiLopTinChi
        '
        Me.cmdTaoMoiLopTinChi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTaoMoiLopTinChi.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTaoMoiLopTinChi.Appearance.Options.UseFont = True
        Me.cmdTaoMoiLopTinChi.ImageIndex = 17
        Me.cmdTaoMoiLopTinChi.ImageList = Me.ImgMain
        Me.cmdTaoMoiLopTinChi.Location = New System.Drawing.Point(812, 534)
        Me.cmdTaoMoiLopTinChi.Name = "cmdTaoMoiLopTinChi"
        Me.cmdTaoMoiLopTinChi.Size = New System.Drawing.Size(156, 29)
        Me.cmdTaoMoiLopTinChi.TabIndex = 271
        Me.cmdTaoMoiLopTinChi.Text = "Tạo thêm mới lớp tín chỉ"
        '
        'cmdPrint_GiayBao
        '
        Me.cmdPrint_GiayBao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint_GiayBao.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint_GiayBao.Appearance.Options.UseFont = True
        Me.cmdPrint_GiayBao.ImageIndex = 16
        Me.cmdPrint_GiayBao.ImageList = Me.ImgMain
        Me.cmdPrint_GiayBao.Location = New System.Drawing.Point(970, 534)
        Me.cmdPrint_GiayBao.Name = "cmdPrint_GiayBao"
        Me.cmdPrint_GiayBao.Size = New System.Drawing.Size(142, 29)
        Me.cmdPrint_GiayBao.TabIndex = 276
        Me.cmdPrint_GiayBao.Text = "In giấy báo giảng dạy"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(579, 279)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(10, 9)
        Me.PictureBox1.TabIndex = 281
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdPhanPhongTuDong
        '
        Me.cmdPhanPhongTuDong.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPhanPhongTuDong.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPhanPhongTuDong.Appearance.Options.UseFont = True
        Me.cmdPhanPhongTuDong.ImageIndex = 18
        Me.cmdPhanPhongTuDong.ImageList = Me.ImgMain
        Me.cmdPhanPhongTuDong.Location = New System.Drawing.Point(400, 535)
        Me.cmdPhanPhongTuDong.Name = "cmdPhanPhongTuDong"
        Me.cmdPhanPhongTuDong.Size = New System.Drawing.Size(158, 29)
        Me.cmdPhanPhongTuDong.TabIndex = 286
        Me.cmdPhanPhongTuDong.Text = "Phân phòng học tự động"
        '
        'cmdPhanBo_LopTinChi
        '
        Me.cmdPhanBo_LopTinChi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPhanBo_LopTinChi.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPhanBo_LopTinChi.Appearance.Options.UseFont = True
        Me.cmdPhanBo_LopTinChi.ImageIndex = 22
        Me.cmdPhanBo_LopTinChi.ImageList = Me.ImgMain
        Me.cmdPhanBo_LopTinChi.Location = New System.Drawing.Point(269, 535)
        Me.cmdPhanBo_LopTinChi.Name = "cmdPhanBo_LopTinChi"
        Me.cmdPhanBo_LopTinChi.Size = New System.Drawing.Size(128, 29)
        Me.cmdPhanBo_LopTinChi.TabIndex = 291
        Me.cmdPhanBo_LopTinChi.Text = "Phân bổ lớp tín chỉ"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.DropDownWidth = 250
        Me.cmbKhoa_hoc.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbKhoa_hoc.ItemHeight = 16
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(210, 28)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(75, 24)
        Me.cmbKhoa_hoc.TabIndex = 292
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(119, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 24)
        Me.Label1.TabIndex = 293
        Me.Label1.Text = "Khóa học"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.DropDownWidth = 250
        Me.cmbID_chuyen_nganh.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_chuyen_nganh.ItemHeight = 16
        Me.cmbID_chuyen_nganh.Location = New System.Drawing.Point(404, 27)
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(369, 24)
        Me.cmbID_chuyen_nganh.TabIndex = 298
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(289, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 24)
        Me.Label2.TabIndex = 299
        Me.Label2.Text = "Chuyên ngành:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnView
        '
        Me.btnView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnView.Image = My.Resources.Resources.Import
        Me.btnView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnView.Location = New System.Drawing.Point(1030, 24)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(156, 27)
        Me.btnView.TabIndex = 304
        Me.btnView.Text = "Hiển thị kế hoạch"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnView.UseVisualStyleBackColor = True
        '
        'optDaPhan_LopTC
        '
        Me.optDaPhan_LopTC.AutoSize = True
        Me.optDaPhan_LopTC.Checked = True
        Me.optDaPhan_LopTC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optDaPhan_LopTC.Location = New System.Drawing.Point(801, 28)
        Me.optDaPhan_LopTC.Name = "optDaPhan_LopTC"
        Me.optDaPhan_LopTC.Size = New System.Drawing.Size(200, 20)
        Me.optDaPhan_LopTC.TabIndex = 305
        Me.optDaPhan_LopTC.Text = "Hiển thị các lớp đã phân bổ"
        Me.optDaPhan_LopTC.UseVisualStyleBackColor = True
        '
        'cmdTheo_CN
        '
        Me.cmdTheo_CN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTheo_CN.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTheo_CN.Appearance.Options.UseFont = True
        Me.cmdTheo_CN.ImageIndex = 22
        Me.cmdTheo_CN.ImageList = Me.ImgMain
        Me.cmdTheo_CN.Location = New System.Drawing.Point(122, 534)
        Me.cmdTheo_CN.Name = "cmdTheo_CN"
        Me.cmdTheo_CN.Size = New System.Drawing.Size(141, 29)
        Me.cmdTheo_CN.TabIndex = 310
        Me.cmdTheo_CN.Text = "Phân bổ theo CN"
        '
        'lorlaVia_KeHoachGiangDay_LopTinCHi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1191, 566)
        Me.Controls.Add(Me.cmdTheo_CN)
        Me.Controls.Add(Me.optDaPhan_LopTC)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.cmbKhoa_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbID_chuyen_nganh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdPhanBo_LopTinChi)
        Me.Controls.Add(Me.cmdPhanPhongTuDong)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdPrint_GiayBao)
        Me.Controls.Add(Me.cmdTaoMoiLopTinChi)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.cmdGanGiangVien)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.cmdThoat)
        Me.Controls.Add(Me.cmdLap_KeHoachTuDong)
        Me.Controls.Add(Me.cmdXoa)
        Me.Controls.Add(Me.cmdXuat)
        Me.Controls.Add(Me.cmbID_khoa)
        Me.Controls.Add(Me.cmdMo)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.BarDockControl3)
        Me.Controls.Add(Me.BarDockControl4)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "lorlaVia_KeHoachGiangDay_LopTinCHi"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LẬP KẾ HOẠCH THỜI KHÓA BIỂU"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents cmdMo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdXuat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdXoa As DevExpress.XtraEditors.SimpleButton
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
    Friend WithEvents cmdLap_KeHoachTuDong As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmdGanGiangVien As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTaoMoiLopTinChi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdThemLopTinChi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdXoaLopTinChi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdGanGiangVienChinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_GiayBao As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdPhanPhongTuDong As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPhanBo_LopTinChi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbID_chuyen_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents optDaPhan_LopTC As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClass As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdTheo_CN As DevExpress.XtraEditors.SimpleButton
End Class
