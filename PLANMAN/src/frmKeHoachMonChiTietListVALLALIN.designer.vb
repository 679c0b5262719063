Partial Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdOpen = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnXoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnXoaTatCa = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnXoaTheoLopChiDinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnTaoLopTinChiToanBo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTaoLopTinChiChoLopChiDinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTaoLopTinChiKhongCanTienDo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTaoSuKien = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUpdateGiaoVienTheoKeHoach = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTachNhomLop = New System.Windows.Forms.ToolStripButton()
        Me.cmdChonMon = New System.Windows.Forms.ToolStripButton()
        Me.btnAutoMonHoc = New System.Windows.Forms.ToolStripButton()
        Me.btnChonMonHocTuDongChuyenNganh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnXepTuDongToanBo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnXepTuDongChoCacLopDuocChon = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnXepTKBALLAPI = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnXepTuDongLopChiDinhApi = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImport = New System.Windows.Forms.ToolStripButton()
        Me.cmbExcel = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnExportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUpdateLopGhep = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTaiTempleUpdateLopGhep = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnChuanhoa = New System.Windows.Forms.ToolStripButton()
        Me.tsdKeHoachThiBoMon = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSplitButton3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnBoiMauCacMonDaTaoLopTinChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnBoiMauCacMonDaCoDiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnBoiMauLopGhep = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnXoaMauDaBoi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdKeHoach = New System.Windows.Forms.ToolStripButton()
        Me.cmdCopy = New System.Windows.Forms.ToolStripButton()
        Me.cmdChiaTietTuDong = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuChiaTietKhongOnDinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiaTietHocTrinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdLayHp_Theo_CTrDT = New System.Windows.Forms.ToolStripButton()
        Me.cmdXepTuDongKeHoach = New System.Windows.Forms.ToolStripButton()
        Me.cmbIn = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnKeHoachGiangDayNam = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnKeHoachGiangDayBoMon = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnKeHoachGiangDayTheoBoMonGroupCanBo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnTraLog = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.optLichThi = New System.Windows.Forms.CheckBox()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.btnSmall = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFull = New DevExpress.XtraEditors.SimpleButton()
        Me.tb_GiaoVien_LopTC = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tbGiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.chkGiaoVien = New System.Windows.Forms.CheckBox()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_cb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaCanBo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_bm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbLopTinChi = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.lbMaMon = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnTaoLopTinChi = New System.Windows.Forms.ToolStripButton()
        Me.btnXoaLopTinChi = New System.Windows.Forms.ToolStripButton()
        Me.grcLopTinChi = New DevExpress.XtraGrid.GridControl()
        Me.grvLopTinChi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_mon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_lop_tc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSoNhom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbDaMo = New System.Windows.Forms.Label()
        Me.lbSoLop = New System.Windows.Forms.Label()
        Me.lbTongSV = New System.Windows.Forms.Label()
        Me.lbHocLai = New System.Windows.Forms.Label()
        Me.lbSoLopKeHoach = New System.Windows.Forms.Label()
        Me.lbHocMoi = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbPhongHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcPhongHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem4 = New DevExpress.XtraBars.BarSubItem()
        Me.btnGroupTheoLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuanHoaMonTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenLopTinChiSangMonKhac = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDichChuyenTuanChoDot = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenMonHocCacLopHanhChinh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhoa = New DevExpress.XtraBars.BarCheckItem()
        Me.btnMoKhoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnTachLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGhepLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaGhepLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnXoaMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnChonMonHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnChonMonHocTuDong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnTaoLopTinChiChoLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoLyThuyet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoThucHanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoTc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoLopLT = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoLopTH = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepKeHoachMon = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.btnThayTheMônHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarListItem1 = New DevExpress.XtraBars.BarListItem()
        Me.BarLinkContainerItem1 = New DevExpress.XtraBars.BarLinkContainerItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarToolbarsListItem1 = New DevExpress.XtraBars.BarToolbarsListItem()
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_mon = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_bm = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKhoaHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.tb_GiaoVien_LopTC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tb_GiaoVien_LopTC.SuspendLayout()
        Me.tbGiaoVien.SuspendLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbLopTinChi.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.grcLopTinChi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLopTinChi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.tbPhongHoc.SuspendLayout()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_mon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOpen, Me.cmdAdd, Me.cmdSave, Me.ToolStripDropDownButton1, Me.ToolStripSplitButton2, Me.btnTachNhomLop, Me.cmdChonMon, Me.btnAutoMonHoc, Me.btnChonMonHocTuDongChuyenNganh, Me.ToolStripSplitButton1, Me.btnImport, Me.cmbExcel, Me.btnChuanhoa, Me.tsdKeHoachThiBoMon, Me.ToolStripSplitButton3, Me.cmdKeHoach, Me.cmdCopy, Me.cmdChiaTietTuDong, Me.cmdLayHp_Theo_CTrDT, Me.cmdXepTuDongKeHoach, Me.cmbIn, Me.cmdPrint, Me.btnTraLog, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 505)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1527, 25)
        Me.ToolStrip.TabIndex = 69
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdOpen
        '
        Me.cmdOpen.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpen.Image = My.Resources.Resources.Folder
        Me.cmdOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(45, 22)
        Me.cmdOpen.Text = "Mở"
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(71, 22)
        Me.cmdAdd.Text = "Tạo mới"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(50, 22)
        Me.cmdSave.Text = "Lưu"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnXoa, Me.btnXoaTatCa, Me.btnXoaTheoLopChiDinh})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.Delete
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripDropDownButton1.Text = "Xóa"
        '
        'btnXoa
        '
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.Size = New System.Drawing.Size(278, 22)
        Me.btnXoa.Text = "Xóa môn"
        Me.btnXoa.Visible = False
        '
        'btnXoaTatCa
        '
        Me.btnXoaTatCa.Name = "btnXoaTatCa"
        Me.btnXoaTatCa.Size = New System.Drawing.Size(278, 22)
        Me.btnXoaTatCa.Text = "Xóa tất cả lớp tín chỉ đã tạo"
        '
        'btnXoaTheoLopChiDinh
        '
        Me.btnXoaTheoLopChiDinh.Name = "btnXoaTheoLopChiDinh"
        Me.btnXoaTheoLopChiDinh.Size = New System.Drawing.Size(278, 22)
        Me.btnXoaTheoLopChiDinh.Text = "Xóa tất cả lớp tín chỉ theo lớp chỉ định"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTaoLopTinChiToanBo, Me.btnTaoLopTinChiChoLopChiDinh, Me.btnTaoLopTinChiKhongCanTienDo, Me.btnTaoSuKien, Me.btnUpdateGiaoVienTheoKeHoach})
        Me.ToolStripSplitButton2.Image = My.Resources.Resources.Home
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(117, 22)
        Me.ToolStripSplitButton2.Text = "Tạo lớp tín chỉ"
        '
        'btnTaoLopTinChiToanBo
        '
        Me.btnTaoLopTinChiToanBo.Name = "btnTaoLopTinChiToanBo"
        Me.btnTaoLopTinChiToanBo.Size = New System.Drawing.Size(382, 22)
        Me.btnTaoLopTinChiToanBo.Text = "Tạo lớp tín chỉ toàn bộ"
        '
        'btnTaoLopTinChiChoLopChiDinh
        '
        Me.btnTaoLopTinChiChoLopChiDinh.Name = "btnTaoLopTinChiChoLopChiDinh"
        Me.btnTaoLopTinChiChoLopChiDinh.Size = New System.Drawing.Size(382, 22)
        Me.btnTaoLopTinChiChoLopChiDinh.Text = "Tạo lớp tín chỉ lớp chỉ định"
        '
        'btnTaoLopTinChiKhongCanTienDo
        '
        Me.btnTaoLopTinChiKhongCanTienDo.Name = "btnTaoLopTinChiKhongCanTienDo"
        Me.btnTaoLopTinChiKhongCanTienDo.Size = New System.Drawing.Size(382, 22)
        Me.btnTaoLopTinChiKhongCanTienDo.Text = "Tạo lớp tín chỉ lớp chỉ định (Không để ý tiến độ)"
        '
        'btnTaoSuKien
        '
        Me.btnTaoSuKien.Name = "btnTaoSuKien"
        Me.btnTaoSuKien.Size = New System.Drawing.Size(382, 22)
        Me.btnTaoSuKien.Text = "Tạo sự kiện cho các lớp chỉ định"
        '
        'btnUpdateGiaoVienTheoKeHoach
        '
        Me.btnUpdateGiaoVienTheoKeHoach.Name = "btnUpdateGiaoVienTheoKeHoach"
        Me.btnUpdateGiaoVienTheoKeHoach.Size = New System.Drawing.Size(382, 22)
        Me.btnUpdateGiaoVienTheoKeHoach.Text = "Update lại giáo viên, phòng học theo tiến độ kế hoạch môn"
        '
        'btnTachNhomLop
        '
        Me.btnTachNhomLop.Image = My.Resources.Resources.Add
        Me.btnTachNhomLop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTachNhomLop.Name = "btnTachNhomLop"
        Me.btnTachNhomLop.Size = New System.Drawing.Size(74, 22)
        Me.btnTachNhomLop.Text = "Tách lớp"
        Me.btnTachNhomLop.Visible = False
        '
        'cmdChonMon
        '
        Me.cmdChonMon.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChonMon.Image = My.Resources.Resources.DanhMuc
        Me.cmdChonMon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChonMon.Name = "cmdChonMon"
        Me.cmdChonMon.Size = New System.Drawing.Size(104, 22)
        Me.cmdChonMon.Text = "Chọn môn học"
        Me.cmdChonMon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAutoMonHoc
        '
        Me.btnAutoMonHoc.Image = My.Resources.Resources.KiemTraKetNoi
        Me.btnAutoMonHoc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAutoMonHoc.Name = "btnAutoMonHoc"
        Me.btnAutoMonHoc.Size = New System.Drawing.Size(148, 22)
        Me.btnAutoMonHoc.Text = "Chọn môn học tự động"
        Me.btnAutoMonHoc.Visible = False
        '
        'btnChonMonHocTuDongChuyenNganh
        '
        Me.btnChonMonHocTuDongChuyenNganh.Image = My.Resources.Resources.CauHinh
        Me.btnChonMonHocTuDongChuyenNganh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChonMonHocTuDongChuyenNganh.Name = "btnChonMonHocTuDongChuyenNganh"
        Me.btnChonMonHocTuDongChuyenNganh.Size = New System.Drawing.Size(138, 22)
        Me.btnChonMonHocTuDongChuyenNganh.Text = "Tạo lớp tín chỉ riêng"
        Me.btnChonMonHocTuDongChuyenNganh.Visible = False
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownButtonWidth = 20
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnXepTuDongToanBo, Me.btnXepTuDongChoCacLopDuocChon, Me.btnXepTKBALLAPI, Me.btnXepTuDongLopChiDinhApi})
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.apply_16x16
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripSplitButton1.Text = "Xếp thời khóa biểu tự động"
        '
        'btnXepTuDongToanBo
        '
        Me.btnXepTuDongToanBo.Name = "btnXepTuDongToanBo"
        Me.btnXepTuDongToanBo.Size = New System.Drawing.Size(275, 22)
        Me.btnXepTuDongToanBo.Text = "Xếp tự động cho toàn bộ các lớp"
        '
        'btnXepTuDongChoCacLopDuocChon
        '
        Me.btnXepTuDongChoCacLopDuocChon.Name = "btnXepTuDongChoCacLopDuocChon"
        Me.btnXepTuDongChoCacLopDuocChon.Size = New System.Drawing.Size(275, 22)
        Me.btnXepTuDongChoCacLopDuocChon.Text = "Xếp tự động cho lớp chỉ định"
        '
        'btnXepTKBALLAPI
        '
        Me.btnXepTKBALLAPI.Name = "btnXepTKBALLAPI"
        Me.btnXepTKBALLAPI.Size = New System.Drawing.Size(275, 22)
        Me.btnXepTKBALLAPI.Text = "Xếp tự động cho toàn bộ các lớp (API)"
        '
        'btnXepTuDongLopChiDinhApi
        '
        Me.btnXepTuDongLopChiDinhApi.Name = "btnXepTuDongLopChiDinhApi"
        Me.btnXepTuDongLopChiDinhApi.Size = New System.Drawing.Size(275, 22)
        Me.btnXepTuDongLopChiDinhApi.Text = "Xếp tự động cho lớp chỉ định (API)"
        '
        'btnImport
        '
        Me.btnImport.Image = My.Resources.Resources.Excel
        Me.btnImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(109, 22)
        Me.btnImport.Text = "Import từ excel"
        Me.btnImport.Visible = False
        '
        'cmbExcel
        '
        Me.cmbExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnExportExcel, Me.btnImportExcel, Me.btnUpdateLopGhep, Me.btnTaiTempleUpdateLopGhep})
        Me.cmbExcel.Image = My.Resources.Resources.Excel
        Me.cmbExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmbExcel.Name = "cmbExcel"
        Me.cmbExcel.Size = New System.Drawing.Size(114, 22)
        Me.cmbExcel.Text = "Import/ Export"
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Image = My.Resources.Resources.Cancel
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(218, 22)
        Me.btnExportExcel.Text = "Export Excel"
        '
        'btnImportExcel
        '
        Me.btnImportExcel.Image = My.Resources.Resources.add_16x16
        Me.btnImportExcel.Name = "btnImportExcel"
        Me.btnImportExcel.Size = New System.Drawing.Size(218, 22)
        Me.btnImportExcel.Text = "Import Excel"
        '
        'btnUpdateLopGhep
        '
        Me.btnUpdateLopGhep.Image = My.Resources.Resources.apply_16x16
        Me.btnUpdateLopGhep.Name = "btnUpdateLopGhep"
        Me.btnUpdateLopGhep.Size = New System.Drawing.Size(218, 22)
        Me.btnUpdateLopGhep.Text = "Update lớp ghép"
        '
        'btnTaiTempleUpdateLopGhep
        '
        Me.btnTaiTempleUpdateLopGhep.Image = My.Resources.Resources.edittask_16x16
        Me.btnTaiTempleUpdateLopGhep.Name = "btnTaiTempleUpdateLopGhep"
        Me.btnTaiTempleUpdateLopGhep.Size = New System.Drawing.Size(218, 22)
        Me.btnTaiTempleUpdateLopGhep.Text = "Tải temple update lớp ghép"
        '
        'btnChuanhoa
        '
        Me.btnChuanhoa.Image = My.Resources.Resources.Import
        Me.btnChuanhoa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChuanhoa.Name = "btnChuanhoa"
        Me.btnChuanhoa.Size = New System.Drawing.Size(126, 22)
        Me.btnChuanhoa.Text = "Chuẩn hóa dữ liệu"
        Me.btnChuanhoa.Visible = False
        '
        'tsdKeHoachThiBoMon
        '
        Me.tsdKeHoachThiBoMon.Image = My.Resources.Resources.Home
        Me.tsdKeHoachThiBoMon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdKeHoachThiBoMon.Name = "tsdKeHoachThiBoMon"
        Me.tsdKeHoachThiBoMon.Size = New System.Drawing.Size(117, 22)
        Me.tsdKeHoachThiBoMon.Text = "In KH theo BM"
        Me.tsdKeHoachThiBoMon.Visible = False
        '
        'ToolStripSplitButton3
        '
        Me.ToolStripSplitButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnBoiMauCacMonDaTaoLopTinChi, Me.btnBoiMauCacMonDaCoDiem, Me.btnBoiMauLopGhep, Me.btnXoaMauDaBoi})
        Me.ToolStripSplitButton3.Image = My.Resources.Resources.View
        Me.ToolStripSplitButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton3.Name = "ToolStripSplitButton3"
        Me.ToolStripSplitButton3.Size = New System.Drawing.Size(84, 22)
        Me.ToolStripSplitButton3.Text = "Bôi màu"
        '
        'btnBoiMauCacMonDaTaoLopTinChi
        '
        Me.btnBoiMauCacMonDaTaoLopTinChi.Name = "btnBoiMauCacMonDaTaoLopTinChi"
        Me.btnBoiMauCacMonDaTaoLopTinChi.Size = New System.Drawing.Size(258, 22)
        Me.btnBoiMauCacMonDaTaoLopTinChi.Text = "Bôi màu các môn đã tạo lớp tín chỉ"
        '
        'btnBoiMauCacMonDaCoDiem
        '
        Me.btnBoiMauCacMonDaCoDiem.Name = "btnBoiMauCacMonDaCoDiem"
        Me.btnBoiMauCacMonDaCoDiem.Size = New System.Drawing.Size(258, 22)
        Me.btnBoiMauCacMonDaCoDiem.Text = "Bôi màu các môn đã có điểm"
        '
        'btnBoiMauLopGhep
        '
        Me.btnBoiMauLopGhep.Name = "btnBoiMauLopGhep"
        Me.btnBoiMauLopGhep.Size = New System.Drawing.Size(258, 22)
        Me.btnBoiMauLopGhep.Text = "Bôi màu các lớp ghép"
        '
        'btnXoaMauDaBoi
        '
        Me.btnXoaMauDaBoi.Name = "btnXoaMauDaBoi"
        Me.btnXoaMauDaBoi.Size = New System.Drawing.Size(258, 22)
        Me.btnXoaMauDaBoi.Text = "Xóa màu đã bôi"
        '
        'cmdKeHoach
        '
        Me.cmdKeHoach.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeHoach.Image = My.Resources.Resources.ChuongTrinhDaoTao
        Me.cmdKeHoach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdKeHoach.Name = "cmdKeHoach"
        Me.cmdKeHoach.Size = New System.Drawing.Size(100, 22)
        Me.cmdKeHoach.Text = "Xếp kế hoạch"
        Me.cmdKeHoach.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdKeHoach.Visible = False
        '
        'cmdCopy
        '
        Me.cmdCopy.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopy.Image = My.Resources.Resources.Import
        Me.cmdCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(127, 22)
        Me.cmdCopy.Text = "Sao chép kế hoạch"
        Me.cmdCopy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdChiaTietTuDong
        '
        Me.cmdChiaTietTuDong.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChiaTietKhongOnDinh, Me.mnuChiaTietHocTrinh})
        Me.cmdChiaTietTuDong.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChiaTietTuDong.Image = My.Resources.Resources.Import
        Me.cmdChiaTietTuDong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChiaTietTuDong.Name = "cmdChiaTietTuDong"
        Me.cmdChiaTietTuDong.Size = New System.Drawing.Size(127, 22)
        Me.cmdChiaTietTuDong.Text = "Chia tiết tự động"
        Me.cmdChiaTietTuDong.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdChiaTietTuDong.Visible = False
        '
        'mnuChiaTietKhongOnDinh
        '
        Me.mnuChiaTietKhongOnDinh.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuChiaTietKhongOnDinh.Name = "mnuChiaTietKhongOnDinh"
        Me.mnuChiaTietKhongOnDinh.Size = New System.Drawing.Size(238, 22)
        Me.mnuChiaTietKhongOnDinh.Text = "Chia tiết theo tổng số tiết/tuần"
        '
        'mnuChiaTietHocTrinh
        '
        Me.mnuChiaTietHocTrinh.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuChiaTietHocTrinh.Name = "mnuChiaTietHocTrinh"
        Me.mnuChiaTietHocTrinh.Size = New System.Drawing.Size(238, 22)
        Me.mnuChiaTietHocTrinh.Text = "Chia tiết theo số học trình"
        '
        'cmdLayHp_Theo_CTrDT
        '
        Me.cmdLayHp_Theo_CTrDT.Image = My.Resources.Resources.CauHinh
        Me.cmdLayHp_Theo_CTrDT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLayHp_Theo_CTrDT.Name = "cmdLayHp_Theo_CTrDT"
        Me.cmdLayHp_Theo_CTrDT.Size = New System.Drawing.Size(151, 22)
        Me.cmdLayHp_Theo_CTrDT.Text = "Lấy HP theo CTrĐT kỳ"
        Me.cmdLayHp_Theo_CTrDT.Visible = False
        '
        'cmdXepTuDongKeHoach
        '
        Me.cmdXepTuDongKeHoach.Image = My.Resources.Resources.KiemTraKetNoi
        Me.cmdXepTuDongKeHoach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdXepTuDongKeHoach.Name = "cmdXepTuDongKeHoach"
        Me.cmdXepTuDongKeHoach.Size = New System.Drawing.Size(144, 22)
        Me.cmdXepTuDongKeHoach.Text = "Xếp kế hoạch tự động"
        Me.cmdXepTuDongKeHoach.Visible = False
        '
        'cmbIn
        '
        Me.cmbIn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnKeHoachGiangDayNam, Me.btnKeHoachGiangDayBoMon, Me.btnKeHoachGiangDayTheoBoMonGroupCanBo})
        Me.cmbIn.Image = My.Resources.Resources.Print
        Me.cmbIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmbIn.Name = "cmbIn"
        Me.cmbIn.Size = New System.Drawing.Size(50, 22)
        Me.cmbIn.Text = "In"
        '
        'btnKeHoachGiangDayNam
        '
        Me.btnKeHoachGiangDayNam.Name = "btnKeHoachGiangDayNam"
        Me.btnKeHoachGiangDayNam.Size = New System.Drawing.Size(326, 22)
        Me.btnKeHoachGiangDayNam.Text = "Kế hoạch giảng dạy năm học"
        '
        'btnKeHoachGiangDayBoMon
        '
        Me.btnKeHoachGiangDayBoMon.Name = "btnKeHoachGiangDayBoMon"
        Me.btnKeHoachGiangDayBoMon.Size = New System.Drawing.Size(326, 22)
        Me.btnKeHoachGiangDayBoMon.Text = "Kế hoạch giảng dạy theo bộ môn"
        '
        'btnKeHoachGiangDayTheoBoMonGroupCanBo
        '
        Me.btnKeHoachGiangDayTheoBoMonGroupCanBo.Name = "btnKeHoachGiangDayTheoBoMonGroupCanBo"
        Me.btnKeHoachGiangDayTheoBoMonGroupCanBo.Size = New System.Drawing.Size(326, 22)
        Me.btnKeHoachGiangDayTheoBoMonGroupCanBo.Text = "Kế hoạch giảng dạy theo bộ môn (group cán bộ)"
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Image = My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(90, 22)
        Me.cmdPrint.Text = "In kế hoạch"
        Me.cmdPrint.Visible = False
        '
        'btnTraLog
        '
        Me.btnTraLog.Image = My.Resources.Resources.Search
        Me.btnTraLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTraLog.Name = "btnTraLog"
        Me.btnTraLog.Size = New System.Drawing.Size(48, 22)
        Me.btnTraLog.Text = "Log"
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(58, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'optLichThi
        '
        Me.optLichThi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optLichThi.AutoSize = True
        Me.optLichThi.BackColor = System.Drawing.Color.Transparent
        Me.optLichThi.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLichThi.Location = New System.Drawing.Point(1238, 134)
        Me.optLichThi.Name = "optLichThi"
        Me.optLichThi.Size = New System.Drawing.Size(112, 19)
        Me.optLichThi.TabIndex = 101
        Me.optLichThi.Text = "Hiển thị lịch thi"
        Me.optLichThi.UseVisualStyleBackColor = False
        Me.optLichThi.Visible = False
        '
        'grcDanhSach
        '
        Me.grcDanhSach.AllowDrop = True
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1219, 470)
        Me.grcDanhSach.TabIndex = 103
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.CornflowerBlue
        Me.grvDanhSach.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.PowderBlue
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSach.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.Editable = False
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                                    Or System.Windows.Forms.AnchorStyles.Left) _
                                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 32)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnSmall)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnFull)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.tb_GiaoVien_LopTC)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1527, 470)
        Me.SplitContainerControl1.SplitterPosition = 298
        Me.SplitContainerControl1.TabIndex = 104
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'btnSmall
        '
        Me.btnSmall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSmall.ImageOptions.Image = My.Resources.Resources.prev_16x16
        Me.btnSmall.Location = New System.Drawing.Point(1174, 451)
        Me.btnSmall.Name = "btnSmall"
        Me.btnSmall.Size = New System.Drawing.Size(21, 18)
        Me.btnSmall.TabIndex = 104
        '
        'btnFull
        '
        Me.btnFull.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFull.ImageOptions.Image = My.Resources.Resources.next_16x16
        Me.btnFull.Location = New System.Drawing.Point(1197, 451)
        Me.btnFull.Name = "btnFull"
        Me.btnFull.Size = New System.Drawing.Size(21, 18)
        Me.btnFull.TabIndex = 104
        '
        'tb_GiaoVien_LopTC
        '
        Me.tb_GiaoVien_LopTC.Controls.Add(Me.tbGiaoVien)
        Me.tb_GiaoVien_LopTC.Controls.Add(Me.tbLopTinChi)
        Me.tb_GiaoVien_LopTC.Controls.Add(Me.tbPhongHoc)
        Me.tb_GiaoVien_LopTC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_GiaoVien_LopTC.Location = New System.Drawing.Point(0, 0)
        Me.tb_GiaoVien_LopTC.Name = "tb_GiaoVien_LopTC"
        Me.tb_GiaoVien_LopTC.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tbGiaoVien, Me.tbPhongHoc, Me.tbLopTinChi})
        Me.tb_GiaoVien_LopTC.RegularSize = New System.Drawing.Size(298, 470)
        Me.tb_GiaoVien_LopTC.SelectedPage = Me.tbLopTinChi
        Me.tb_GiaoVien_LopTC.Size = New System.Drawing.Size(298, 470)
        Me.tb_GiaoVien_LopTC.TabIndex = 0
        Me.tb_GiaoVien_LopTC.Text = "Phân giáo viên"
        '
        'tbGiaoVien
        '
        Me.tbGiaoVien.Caption = "Phân giáo viên"
        Me.tbGiaoVien.Controls.Add(Me.chkGiaoVien)
        Me.tbGiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tbGiaoVien.Name = "tbGiaoVien"
        Me.tbGiaoVien.Size = New System.Drawing.Size(280, 399)
        '
        'chkGiaoVien
        '
        Me.chkGiaoVien.AutoSize = True
        Me.chkGiaoVien.BackColor = System.Drawing.Color.Transparent
        Me.chkGiaoVien.Checked = True
        Me.chkGiaoVien.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGiaoVien.Location = New System.Drawing.Point(3, 7)
        Me.chkGiaoVien.Name = "chkGiaoVien"
        Me.chkGiaoVien.Size = New System.Drawing.Size(193, 17)
        Me.chkGiaoVien.TabIndex = 12
        Me.chkGiaoVien.Text = "Chỉ hiển thị giáo viên thuộc bộ môn"
        Me.chkGiaoVien.UseVisualStyleBackColor = False
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                                    Or System.Windows.Forms.AnchorStyles.Left) _
                                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(3, 27)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(274, 372)
        Me.grcGiaoVien.TabIndex = 10
        Me.grcGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiaoVien})
        '
        'grvGiaoVien
        '
        Me.grvGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_cb, Me.colMaCanBo, Me.colHoTen, Me.colID_bm, Me.GridColumn11})
        Me.grvGiaoVien.GridControl = Me.grcGiaoVien
        Me.grvGiaoVien.GroupCount = 1
        Me.grvGiaoVien.Name = "grvGiaoVien"
        Me.grvGiaoVien.OptionsBehavior.Editable = False
        Me.grvGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvGiaoVien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn11, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colID_cb
        '
        Me.colID_cb.Caption = "GridColumn7"
        Me.colID_cb.FieldName = "ID_cb"
        Me.colID_cb.Name = "colID_cb"
        '
        'colMaCanBo
        '
        Me.colMaCanBo.Caption = "Mã cán bộ"
        Me.colMaCanBo.FieldName = "Ma_cb"
        Me.colMaCanBo.Name = "colMaCanBo"
        Me.colMaCanBo.Visible = True
        Me.colMaCanBo.VisibleIndex = 0
        '
        'colHoTen
        '
        Me.colHoTen.Caption = "Họ tên"
        Me.colHoTen.FieldName = "Ho_ten"
        Me.colHoTen.Name = "colHoTen"
        Me.colHoTen.Visible = True
        Me.colHoTen.VisibleIndex = 1
        '
        'colID_bm
        '
        Me.colID_bm.Caption = "GridColumn10"
        Me.colID_bm.FieldName = "ID_bm"
        Me.colID_bm.Name = "colID_bm"
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Bộ môn"
        Me.GridColumn11.FieldName = "Bo_mon"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        '
        'tbLopTinChi
        '
        Me.tbLopTinChi.Caption = "Mở lớp tín chỉ"
        Me.tbLopTinChi.Controls.Add(Me.lbMaMon)
        Me.tbLopTinChi.Controls.Add(Me.Label8)
        Me.tbLopTinChi.Controls.Add(Me.ToolStrip2)
        Me.tbLopTinChi.Controls.Add(Me.grcLopTinChi)
        Me.tbLopTinChi.Controls.Add(Me.GroupBox1)
        Me.tbLopTinChi.Name = "tbLopTinChi"
        Me.tbLopTinChi.Size = New System.Drawing.Size(298, 441)
        '
        'lbMaMon
        '
        Me.lbMaMon.AutoSize = True
        Me.lbMaMon.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbMaMon.ForeColor = System.Drawing.Color.Blue
        Me.lbMaMon.Location = New System.Drawing.Point(227, 103)
        Me.lbMaMon.Name = "lbMaMon"
        Me.lbMaMon.Size = New System.Drawing.Size(20, 17)
        Me.lbMaMon.TabIndex = 1
        Me.lbMaMon.Text = "..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.DarkRed
        Me.Label8.Location = New System.Drawing.Point(64, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(157, 17)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Các lớp tín chỉ của môn:"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTaoLopTinChi, Me.btnXoaLopTinChi})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 100)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(298, 25)
        Me.ToolStrip2.TabIndex = 12
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnTaoLopTinChi
        '
        Me.btnTaoLopTinChi.Image = My.Resources.Resources.Add
        Me.btnTaoLopTinChi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTaoLopTinChi.Name = "btnTaoLopTinChi"
        Me.btnTaoLopTinChi.Size = New System.Drawing.Size(23, 22)
        Me.btnTaoLopTinChi.ToolTipText = "Thêm mới lớp tín chỉ cho môn này"
        '
        'btnXoaLopTinChi
        '
        Me.btnXoaLopTinChi.Image = My.Resources.Resources.Delete
        Me.btnXoaLopTinChi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXoaLopTinChi.Name = "btnXoaLopTinChi"
        Me.btnXoaLopTinChi.Size = New System.Drawing.Size(23, 22)
        Me.btnXoaLopTinChi.ToolTipText = "Xóa lớp tín chỉ này"
        '
        'grcLopTinChi
        '
        Me.grcLopTinChi.AllowDrop = True
        Me.grcLopTinChi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                                    Or System.Windows.Forms.AnchorStyles.Left) _
                                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcLopTinChi.Location = New System.Drawing.Point(0, 123)
        Me.grcLopTinChi.MainView = Me.grvLopTinChi
        Me.grcLopTinChi.Name = "grcLopTinChi"
        Me.grcLopTinChi.Size = New System.Drawing.Size(298, 318)
        Me.grcLopTinChi.TabIndex = 11
        Me.grcLopTinChi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLopTinChi})
        '
        'grvLopTinChi
        '
        Me.grvLopTinChi.Appearance.FocusedCell.BackColor = System.Drawing.Color.Bisque
        Me.grvLopTinChi.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.Orange
        Me.grvLopTinChi.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvLopTinChi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_mon, Me.colID_lop_tc, Me.GridColumn3, Me.GridColumn1, Me.colSoNhom})
        Me.grvLopTinChi.GridControl = Me.grcLopTinChi
        Me.grvLopTinChi.Name = "grvLopTinChi"
        Me.grvLopTinChi.OptionsBehavior.Editable = False
        Me.grvLopTinChi.OptionsView.AllowCellMerge = True
        Me.grvLopTinChi.OptionsView.ShowAutoFilterRow = True
        Me.grvLopTinChi.OptionsView.ShowGroupPanel = False
        '
        'colID_mon
        '
        Me.colID_mon.Caption = "ID_mon"
        Me.colID_mon.FieldName = "ID_mon"
        Me.colID_mon.Name = "colID_mon"
        '
        'colID_lop_tc
        '
        Me.colID_lop_tc.Caption = "ID_lop_tc"
        Me.colID_lop_tc.FieldName = "ID_lop_tc"
        Me.colID_lop_tc.Name = "colID_lop_tc"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên lớp tín chỉ"
        Me.GridColumn3.FieldName = "Ten_lop_tc"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Phạm vi"
        Me.GridColumn1.FieldName = "Ten_lop"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        '
        'colSoNhom
        '
        Me.colSoNhom.Caption = "Số nhóm TH"
        Me.colSoNhom.FieldName = "So_nhom_th"
        Me.colSoNhom.Name = "colSoNhom"
        Me.colSoNhom.Visible = True
        Me.colSoNhom.VisibleIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbDaMo)
        Me.GroupBox1.Controls.Add(Me.lbSoLop)
        Me.GroupBox1.Controls.Add(Me.lbTongSV)
        Me.GroupBox1.Controls.Add(Me.lbHocLai)
        Me.GroupBox1.Controls.Add(Me.lbSoLopKeHoach)
        Me.GroupBox1.Controls.Add(Me.lbHocMoi)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(298, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nội dung từ dự báo"
        '
        'lbDaMo
        '
        Me.lbDaMo.AutoSize = True
        Me.lbDaMo.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbDaMo.ForeColor = System.Drawing.Color.Blue
        Me.lbDaMo.Location = New System.Drawing.Point(254, 63)
        Me.lbDaMo.Name = "lbDaMo"
        Me.lbDaMo.Size = New System.Drawing.Size(20, 17)
        Me.lbDaMo.TabIndex = 1
        Me.lbDaMo.Text = "..."
        '
        'lbSoLop
        '
        Me.lbSoLop.AutoSize = True
        Me.lbSoLop.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbSoLop.ForeColor = System.Drawing.Color.Blue
        Me.lbSoLop.Location = New System.Drawing.Point(254, 43)
        Me.lbSoLop.Name = "lbSoLop"
        Me.lbSoLop.Size = New System.Drawing.Size(20, 17)
        Me.lbSoLop.TabIndex = 1
        Me.lbSoLop.Text = "..."
        '
        'lbTongSV
        '
        Me.lbTongSV.AutoSize = True
        Me.lbTongSV.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbTongSV.ForeColor = System.Drawing.Color.Blue
        Me.lbTongSV.Location = New System.Drawing.Point(114, 63)
        Me.lbTongSV.Name = "lbTongSV"
        Me.lbTongSV.Size = New System.Drawing.Size(20, 17)
        Me.lbTongSV.TabIndex = 1
        Me.lbTongSV.Text = "..."
        '
        'lbHocLai
        '
        Me.lbHocLai.AutoSize = True
        Me.lbHocLai.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbHocLai.ForeColor = System.Drawing.Color.Blue
        Me.lbHocLai.Location = New System.Drawing.Point(114, 43)
        Me.lbHocLai.Name = "lbHocLai"
        Me.lbHocLai.Size = New System.Drawing.Size(20, 17)
        Me.lbHocLai.TabIndex = 1
        Me.lbHocLai.Text = "..."
        '
        'lbSoLopKeHoach
        '
        Me.lbSoLopKeHoach.AutoSize = True
        Me.lbSoLopKeHoach.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbSoLopKeHoach.ForeColor = System.Drawing.Color.Blue
        Me.lbSoLopKeHoach.Location = New System.Drawing.Point(254, 23)
        Me.lbSoLopKeHoach.Name = "lbSoLopKeHoach"
        Me.lbSoLopKeHoach.Size = New System.Drawing.Size(20, 17)
        Me.lbSoLopKeHoach.TabIndex = 1
        Me.lbSoLopKeHoach.Text = "..."
        '
        'lbHocMoi
        '
        Me.lbHocMoi.AutoSize = True
        Me.lbHocMoi.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbHocMoi.ForeColor = System.Drawing.Color.Blue
        Me.lbHocMoi.Location = New System.Drawing.Point(114, 23)
        Me.lbHocMoi.Name = "lbHocMoi"
        Me.lbHocMoi.Size = New System.Drawing.Size(20, 17)
        Me.lbHocMoi.TabIndex = 1
        Me.lbHocMoi.Text = "..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(146, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Đã mở:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(147, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Số lớp dự kiến:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(6, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Tổng sinh viên:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(7, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Số sv học lại:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(147, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 17)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Số lớp theo KH:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Số sv học mới: "
        '
        'tbPhongHoc
        '
        Me.tbPhongHoc.Caption = "Phân phòng"
        Me.tbPhongHoc.Controls.Add(Me.grcPhongHoc)
        Me.tbPhongHoc.Name = "tbPhongHoc"
        Me.tbPhongHoc.Size = New System.Drawing.Size(298, 444)
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(298, 444)
        Me.grcPhongHoc.TabIndex = 11
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn4})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Số phòng"
        Me.GridColumn2.FieldName = "So_phong"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Sức chứa"
        Me.GridColumn4.FieldName = "Suc_chua"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnTachLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGhepLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaGhepLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnXoaMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnChonMonHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnChonMonHocTuDong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnTaoLopTinChiChoLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoLyThuyet), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoThucHanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoLopLT), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoLopTH), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepKeHoachMon)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "<Trang 2>"
        Me.BarSubItem2.Id = 18
        Me.BarSubItem2.ImageOptions.ImageUri.Uri = "IndentIncrease"
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuanHoaMonTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenLopTinChiSangMonKhac), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDichChuyenTuanChoDot), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenMonHocCacLopHanhChinh)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarSubItem4
        '
        Me.BarSubItem4.Caption = "<Trang 3>"
        Me.BarSubItem4.Id = 27
        Me.BarSubItem4.ImageOptions.ImageUri.Uri = "IndentIncrease"
        Me.BarSubItem4.Name = "BarSubItem4"
        '
        'btnGroupTheoLop
        '
        Me.btnGroupTheoLop.Caption = "Group lưới theo lớp"
        Me.btnGroupTheoLop.Id = 17
        Me.btnGroupTheoLop.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnGroupTheoLop.Name = "btnGroupTheoLop"
        '
        'btnGroupTheoMon
        '
        Me.btnGroupTheoMon.Caption = "Group lưới theo môn"
        Me.btnGroupTheoMon.Id = 16
        Me.btnGroupTheoMon.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnGroupTheoMon.Name = "btnGroupTheoMon"
        '
        'btnChuanHoaMonTinChi
        '
        Me.btnChuanHoaMonTinChi.Caption = "Chuẩn hóa môn tín chỉ"
        Me.btnChuanHoaMonTinChi.Id = 28
        Me.btnChuanHoaMonTinChi.ImageOptions.ImageUri.Uri = "Paste"
        Me.btnChuanHoaMonTinChi.Name = "btnChuanHoaMonTinChi"
        '
        'btnChuyenLopTinChiSangMonKhac
        '
        Me.btnChuyenLopTinChiSangMonKhac.Caption = "Chuyển các lớp tín chỉ của môn sang môn học khác"
        Me.btnChuyenLopTinChiSangMonKhac.Id = 29
        Me.btnChuyenLopTinChiSangMonKhac.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnChuyenLopTinChiSangMonKhac.Name = "btnChuyenLopTinChiSangMonKhac"
        '
        'btnDichChuyenTuanChoDot
        '
        Me.btnDichChuyenTuanChoDot.Caption = "Dịch chuyển tuần cho lớp hành chính"
        Me.btnDichChuyenTuanChoDot.Id = 30
        Me.btnDichChuyenTuanChoDot.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnDichChuyenTuanChoDot.Name = "btnDichChuyenTuanChoDot"
        '
        'btnChuyenMonHocCacLopHanhChinh
        '
        Me.btnChuyenMonHocCacLopHanhChinh.Caption = "Chuyển chương trình đào tạo, các lớp tín chỉ của môn sang mã môn khác (tích chọn " &
    "các lớp hành chính)"
        Me.btnChuyenMonHocCacLopHanhChinh.Id = 31
        Me.btnChuyenMonHocCacLopHanhChinh.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnChuyenMonHocCacLopHanhChinh.Name = "btnChuyenMonHocCacLopHanhChinh"
        '
        'btnKhoa
        '
        Me.btnKhoa.Caption = "Khóa lại"
        Me.btnKhoa.Id = 14
        Me.btnKhoa.ImageOptions.ImageUri.Uri = "SaveAndClose"
        Me.btnKhoa.Name = "btnKhoa"
        '
        'btnMoKhoa
        '
        Me.btnMoKhoa.Caption = "Mở khóa"
        Me.btnMoKhoa.Id = 15
        Me.btnMoKhoa.ImageOptions.ImageUri.Uri = "Reset"
        Me.btnMoKhoa.Name = "btnMoKhoa"
        '
        'btnMnTachLop
        '
        Me.btnMnTachLop.Caption = "Tách lớp này"
        Me.btnMnTachLop.Id = 0
        Me.btnMnTachLop.ImageOptions.ImageUri.Uri = "Stretch"
        Me.btnMnTachLop.Name = "btnMnTachLop"
        '
        'btnGhepLop
        '
        Me.btnGhepLop.Caption = "Ghép lớp này"
        Me.btnGhepLop.Id = 6
        Me.btnGhepLop.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnGhepLop.Name = "btnGhepLop"
        '
        'btnXoaGhepLop
        '
        Me.btnXoaGhepLop.Caption = "Xóa lớp ghép này"
        Me.btnXoaGhepLop.Id = 7
        Me.btnXoaGhepLop.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnXoaGhepLop.Name = "btnXoaGhepLop"
        '
        'btnMnXoaMon
        '
        Me.btnMnXoaMon.Caption = "Xóa môn học này"
        Me.btnMnXoaMon.Id = 2
        Me.btnMnXoaMon.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnMnXoaMon.Name = "btnMnXoaMon"
        '
        'btnMnChonMonHoc
        '
        Me.btnMnChonMonHoc.Caption = "Chọn môn học cho lớp hành chính này"
        Me.btnMnChonMonHoc.Id = 3
        Me.btnMnChonMonHoc.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnMnChonMonHoc.Name = "btnMnChonMonHoc"
        '
        'btnMnChonMonHocTuDong
        '
        Me.btnMnChonMonHocTuDong.Caption = "Chọn môn học tự động"
        Me.btnMnChonMonHocTuDong.Id = 4
        Me.btnMnChonMonHocTuDong.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnMnChonMonHocTuDong.Name = "btnMnChonMonHocTuDong"
        '
        'btnMnTaoLopTinChiChoLop
        '
        Me.btnMnTaoLopTinChiChoLop.Caption = "Tạo lớp tín chỉ cho môn học này"
        Me.btnMnTaoLopTinChiChoLop.Id = 5
        Me.btnMnTaoLopTinChiChoLop.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnMnTaoLopTinChiChoLop.Name = "btnMnTaoLopTinChiChoLop"
        '
        'btnCapNhapSoLyThuyet
        '
        Me.btnCapNhapSoLyThuyet.Caption = "Cập nhật số lý thuyết"
        Me.btnCapNhapSoLyThuyet.Id = 8
        Me.btnCapNhapSoLyThuyet.ImageOptions.ImageUri.Uri = "Customization"
        Me.btnCapNhapSoLyThuyet.Name = "btnCapNhapSoLyThuyet"
        '
        'btnCapNhapSoThucHanh
        '
        Me.btnCapNhapSoThucHanh.Caption = "Cập nhật số thực hành"
        Me.btnCapNhapSoThucHanh.Id = 9
        Me.btnCapNhapSoThucHanh.ImageOptions.ImageUri.Uri = "Customization"
        Me.btnCapNhapSoThucHanh.Name = "btnCapNhapSoThucHanh"
        '
        'btnCapNhatSoTc
        '
        Me.btnCapNhatSoTc.Caption = "Cập nhật số tín chỉ auto theo ctdt"
        Me.btnCapNhatSoTc.Id = 10
        Me.btnCapNhatSoTc.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnCapNhatSoTc.Name = "btnCapNhatSoTc"
        '
        'btnCapNhapSoLopLT
        '
        Me.btnCapNhapSoLopLT.Caption = "Cập nhật số lớp lý thuyết"
        Me.btnCapNhapSoLopLT.Id = 11
        Me.btnCapNhapSoLopLT.ImageOptions.ImageUri.Uri = "Customization"
        Me.btnCapNhapSoLopLT.Name = "btnCapNhapSoLopLT"
        '
        'btnCapNhapSoLopTH
        '
        Me.btnCapNhapSoLopTH.Caption = "Cập nhật số lớp thực hành"
        Me.btnCapNhapSoLopTH.Id = 12
        Me.btnCapNhapSoLopTH.ImageOptions.ImageUri.Uri = "Customization"
        Me.btnCapNhapSoLopTH.Name = "btnCapNhapSoLopTH"
        '
        'btnSaoChepKeHoachMon
        '
        Me.btnSaoChepKeHoachMon.Caption = "Sao chép tiến độ cho môn học"
        Me.btnSaoChepKeHoachMon.Id = 13
        Me.btnSaoChepKeHoachMon.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnSaoChepKeHoachMon.Name = "btnSaoChepKeHoachMon"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnMnTachLop, Me.BarSubItem1, Me.btnMnXoaMon, Me.btnMnChonMonHoc, Me.btnMnChonMonHocTuDong, Me.btnMnTaoLopTinChiChoLop, Me.btnGhepLop, Me.btnXoaGhepLop, Me.btnCapNhapSoLyThuyet, Me.btnCapNhapSoThucHanh, Me.btnCapNhatSoTc, Me.btnCapNhapSoLopLT, Me.btnCapNhapSoLopTH, Me.btnSaoChepKeHoachMon, Me.btnKhoa, Me.btnMoKhoa, Me.btnGroupTheoMon, Me.btnGroupTheoLop, Me.BarSubItem2, Me.btnThayTheMônHoc, Me.BarButtonItem2, Me.BarListItem1, Me.BarLinkContainerItem1, Me.BarButtonItem3, Me.BarToolbarsListItem1, Me.BarSubItem3, Me.BarButtonItem4, Me.BarSubItem4, Me.btnChuanHoaMonTinChi, Me.btnChuyenLopTinChiSangMonKhac, Me.btnDichChuyenTuanChoDot, Me.btnChuyenMonHocCacLopHanhChinh})
        Me.BarManager1.MaxItemId = 32
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1527, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 530)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1527, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 530)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1527, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 530)
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Xóa"
        Me.BarSubItem1.Id = 1
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'btnThayTheMônHoc
        '
        Me.btnThayTheMônHoc.Caption = "Thay thế môn học"
        Me.btnThayTheMônHoc.Id = 19
        Me.btnThayTheMônHoc.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnThayTheMônHoc.Name = "btnThayTheMônHoc"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "BarButtonItem2"
        Me.BarButtonItem2.Id = 20
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarListItem1
        '
        Me.BarListItem1.Caption = "BarListItem1"
        Me.BarListItem1.Id = 21
        Me.BarListItem1.Name = "BarListItem1"
        '
        'BarLinkContainerItem1
        '
        Me.BarLinkContainerItem1.Caption = "BarLinkContainerItem1"
        Me.BarLinkContainerItem1.Id = 22
        Me.BarLinkContainerItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3)})
        Me.BarLinkContainerItem1.Name = "BarLinkContainerItem1"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "BarButtonItem3"
        Me.BarButtonItem3.Id = 23
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarToolbarsListItem1
        '
        Me.BarToolbarsListItem1.Caption = "BarToolbarsListItem1"
        Me.BarToolbarsListItem1.Id = 24
        Me.BarToolbarsListItem1.Name = "BarToolbarsListItem1"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "BarSubItem3"
        Me.BarSubItem3.Id = 25
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem4)})
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "BarButtonItem4"
        Me.BarButtonItem4.Id = 26
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'luDot
        '
        Me.luDot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luDot.Location = New System.Drawing.Point(1229, 4)
        Me.luDot.MenuManager = Me.BarManager1
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(298, 22)
        Me.luDot.TabIndex = 117
        '
        'luID_mon
        '
        Me.luID_mon.Location = New System.Drawing.Point(750, 3)
        Me.luID_mon.Name = "luID_mon"
        Me.luID_mon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_mon.Properties.Appearance.Options.UseFont = True
        Me.luID_mon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_mon.Properties.NullText = "Môn học"
        Me.luID_mon.Size = New System.Drawing.Size(144, 22)
        Me.luID_mon.TabIndex = 124
        '
        'luID_bm
        '
        Me.luID_bm.Location = New System.Drawing.Point(600, 3)
        Me.luID_bm.Name = "luID_bm"
        Me.luID_bm.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_bm.Properties.Appearance.Options.UseFont = True
        Me.luID_bm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_bm.Properties.NullText = ""
        Me.luID_bm.Size = New System.Drawing.Size(144, 22)
        Me.luID_bm.TabIndex = 125
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(450, 3)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.NullText = ""
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(144, 22)
        Me.luID_chuyen_nganh.TabIndex = 126
        '
        'luKhoaHoc
        '
        Me.luKhoaHoc.Location = New System.Drawing.Point(300, 3)
        Me.luKhoaHoc.Name = "luKhoaHoc"
        Me.luKhoaHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luKhoaHoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoaHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoaHoc.Properties.NullText = ""
        Me.luKhoaHoc.Size = New System.Drawing.Size(144, 22)
        Me.luKhoaHoc.TabIndex = 127
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(150, 3)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.NullText = ""
        Me.luID_he.Size = New System.Drawing.Size(144, 22)
        Me.luID_he.TabIndex = 128
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(0, 3)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.NullText = ""
        Me.luID_co_so.Size = New System.Drawing.Size(144, 22)
        Me.luID_co_so.TabIndex = 129
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Me.BarManager1
        Me.BarDockControl1.Size = New System.Drawing.Size(1527, 0)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl2.Manager = Nothing
        Me.BarDockControl2.Size = New System.Drawing.Size(1527, 0)
        '
        'frmKeHoachMonChiTietListVALLALIN
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1527, 530)
        Me.Controls.Add(Me.luID_mon)
        Me.Controls.Add(Me.luID_bm)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luKhoaHoc)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.luID_co_so)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.optLichThi)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmKeHoachMonChiTietListVALLALIN"
        Me.Text = "KẾ HOẠCH CHI TIẾT MÔN"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.tb_GiaoVien_LopTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tb_GiaoVien_LopTC.ResumeLayout(False)
        Me.tbGiaoVien.ResumeLayout(False)
        Me.tbGiaoVien.PerformLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbLopTinChi.ResumeLayout(False)
        Me.tbLopTinChi.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.grcLopTinChi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLopTinChi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbPhongHoc.ResumeLayout(False)
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_mon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
