Partial Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeHoachMonChiTietList_New))
        Me.optLichThi = New System.Windows.Forms.CheckBox()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkChonTatCa = New DevExpress.XtraEditors.CheckEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barMo = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoMoi = New DevExpress.XtraBars.BarButtonItem()
        Me.barLuu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTaiLaiDuLieu = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubXoa = New DevExpress.XtraBars.BarSubItem()
        Me.btnMnXoaMon = New DevExpress.XtraBars.BarButtonItem()
        Me.barXoaTatCaLopTc = New DevExpress.XtraBars.BarButtonItem()
        Me.barXoaTatCaLopTcTheoLopChiDinh = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubTaoLopTC = New DevExpress.XtraBars.BarSubItem()
        Me.barTaoLopTcToanBo = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoLopTcChiDinh = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoLopTcChiDinhKhongTienDo = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoSuKienChoLopChiDinh = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoSuKienMoiChoLopChiDinh = New DevExpress.XtraBars.BarButtonItem()
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon = New DevExpress.XtraBars.BarButtonItem()
        Me.barChonMon = New DevExpress.XtraBars.BarButtonItem()
        Me.barChonMonTuDong = New DevExpress.XtraBars.BarButtonItem()
        Me.barSaoChepKeHoach = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubBoiMau = New DevExpress.XtraBars.BarSubItem()
        Me.barBoiMauMonDaTaoLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.barBoiMauCacMonDaCoDiem = New DevExpress.XtraBars.BarButtonItem()
        Me.barBoiMauCacLopGhep = New DevExpress.XtraBars.BarButtonItem()
        Me.barXoaBoiMau = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubExcel = New DevExpress.XtraBars.BarSubItem()
        Me.barXuatExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.barImportExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaiMauCapNhatLopGhep = New DevExpress.XtraBars.BarButtonItem()
        Me.barCapNhatLopGhep = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubIn = New DevExpress.XtraBars.BarSubItem()
        Me.barKeHoachGiangDayNamHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.barKeHoachGiangDayNamHoc_KhoaHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.barKeHoachGiangDayBoMon = New DevExpress.XtraBars.BarButtonItem()
        Me.barKeHoachGiangDayBoMonGroupCanBo = New DevExpress.XtraBars.BarButtonItem()
        Me.barKeHoachMonTheoKy = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubChucNangKhac = New DevExpress.XtraBars.BarSubItem()
        Me.barThietLapCacTruongThongTinSuDung = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThietLapQuyTacDatTenLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.barThietLapThongTinTongTiet = New DevExpress.XtraBars.BarButtonItem()
        Me.barThietLapThongTinThanhPhanMon = New DevExpress.XtraBars.BarButtonItem()
        Me.tsHienThiKeHoachLop = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.barLog = New DevExpress.XtraBars.BarButtonItem()
        Me.barThoat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnMnTachLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnChonMonHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnChonMonHocTuDong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnTaoLopTinChiChoLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGhepLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaGhepLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoLyThuyet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoThucHanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoTc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoLopLT = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoLopTH = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepKeHoachMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhoa = New DevExpress.XtraBars.BarCheckItem()
        Me.btnMoKhoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoLop = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem4 = New DevExpress.XtraBars.BarSubItem()
        Me.btnChuanHoaMonTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenLopTinChiSangMonKhac = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDichChuyenTuanChoDot = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenMonHocCacLopHanhChinh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTuDongLayPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoTietLyThuyetTheoCtdt = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoTietThucHanhTheoCtdt = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThayTheMônHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGhepThemLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaLopKhoiLopGhep = New DevExpress.XtraBars.BarButtonItem()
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
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKhoaHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_bm = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_mon = New DevExpress.XtraEditors.LookUpEdit()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.tsTuyChinhTongTiet = New DevExpress.XtraEditors.ToggleSwitch()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.luID_khoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnThietLapQuyTacDatTenKyHieuLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.chkChonTatCa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_mon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tsTuyChinhTongTiet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optLichThi
        '
        Me.optLichThi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optLichThi.AutoSize = True
        Me.optLichThi.BackColor = System.Drawing.Color.Transparent
        Me.optLichThi.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLichThi.Location = New System.Drawing.Point(1401, 71)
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
        Me.grcDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 28)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1216, 502)
        Me.grcDanhSach.TabIndex = 103
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.CornflowerBlue
        Me.grvDanhSach.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.PowderBlue
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSach.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn1})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "BandedGridColumn1"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.Visible = True
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 33)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkChonTatCa)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnSmall)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnFull)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.tb_GiaoVien_LopTC)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1522, 530)
        Me.SplitContainerControl1.SplitterPosition = 296
        Me.SplitContainerControl1.TabIndex = 104
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'chkChonTatCa
        '
        Me.chkChonTatCa.Location = New System.Drawing.Point(2, 2)
        Me.chkChonTatCa.MenuManager = Me.BarManager1
        Me.chkChonTatCa.Name = "chkChonTatCa"
        Me.chkChonTatCa.Properties.Caption = "Chọn tất cả"
        Me.chkChonTatCa.Size = New System.Drawing.Size(98, 20)
        Me.chkChonTatCa.TabIndex = 107
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnMnTachLop, Me.btnMnXoaMon, Me.btnMnChonMonHoc, Me.btnMnChonMonHocTuDong, Me.btnMnTaoLopTinChiChoLop, Me.btnGhepLop, Me.btnXoaGhepLop, Me.btnCapNhapSoLyThuyet, Me.btnCapNhapSoThucHanh, Me.btnCapNhatSoTc, Me.btnCapNhapSoLopLT, Me.btnCapNhapSoLopTH, Me.btnSaoChepKeHoachMon, Me.btnKhoa, Me.btnMoKhoa, Me.btnGroupTheoMon, Me.btnGroupTheoLop, Me.BarSubItem2, Me.btnThayTheMônHoc, Me.BarSubItem4, Me.btnChuanHoaMonTinChi, Me.btnChuyenLopTinChiSangMonKhac, Me.btnDichChuyenTuanChoDot, Me.btnChuyenMonHocCacLopHanhChinh, Me.btnTuDongLayPhong, Me.btnCapNhatSoTietThucHanhTheoCtdt, Me.btnCapNhatSoTietLyThuyetTheoCtdt, Me.barMo, Me.barTaoMoi, Me.barLuu, Me.barSubXoa, Me.barSubTaoLopTC, Me.barChonMon, Me.barChonMonTuDong, Me.barSubBoiMau, Me.barSubExcel, Me.barSaoChepKeHoach, Me.barLog, Me.barThoat, Me.barSubIn, Me.barSubChucNangKhac, Me.barXoaTatCaLopTc, Me.barXoaTatCaLopTcTheoLopChiDinh, Me.barTaoLopTcToanBo, Me.barTaoLopTcChiDinh, Me.barTaoLopTcChiDinhKhongTienDo, Me.barTaoSuKienChoLopChiDinh, Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon, Me.barBoiMauMonDaTaoLopTinChi, Me.barBoiMauCacMonDaCoDiem, Me.barBoiMauCacLopGhep, Me.barXoaBoiMau, Me.barXuatExcel, Me.barImportExcel, Me.barCapNhatLopGhep, Me.barTaiMauCapNhatLopGhep, Me.barKeHoachGiangDayNamHoc, Me.barKeHoachGiangDayBoMon, Me.barKeHoachGiangDayBoMonGroupCanBo, Me.barThietLapCacTruongThongTinSuDung, Me.barThietLapThongTinTongTiet, Me.barThietLapThongTinThanhPhanMon, Me.btnGhepThemLop, Me.btnXoaLopKhoiLopGhep, Me.btnTaiLaiDuLieu, Me.barTaoSuKienMoiChoLopChiDinh, Me.btnThietLapQuyTacDatTenLopTinChi, Me.barKeHoachGiangDayNamHoc_KhoaHoc, Me.tsHienThiKeHoachLop, Me.barKeHoachMonTheoKy, Me.btnThietLapQuyTacDatTenKyHieuLopTinChi})
        Me.BarManager1.MaxItemId = 81
        Me.BarManager1.StatusBar = Me.Bar1
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Hovered.BorderColor = System.Drawing.Color.Transparent
        Me.Bar1.BarAppearance.Hovered.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.Bar1.BarAppearance.Hovered.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.Bar1.BarAppearance.Hovered.Options.UseBorderColor = True
        Me.Bar1.BarAppearance.Hovered.Options.UseFont = True
        Me.Bar1.BarAppearance.Hovered.Options.UseForeColor = True
        Me.Bar1.BarAppearance.Normal.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarAppearance.Pressed.BorderColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.Bar1.BarAppearance.Pressed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Pressed.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.Bar1.BarAppearance.Pressed.Options.UseBorderColor = True
        Me.Bar1.BarAppearance.Pressed.Options.UseFont = True
        Me.Bar1.BarName = "barChucNang"
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barMo), New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoMoi), New DevExpress.XtraBars.LinkPersistInfo(Me.barLuu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTaiLaiDuLieu), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubXoa), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubTaoLopTC), New DevExpress.XtraBars.LinkPersistInfo(Me.barChonMon), New DevExpress.XtraBars.LinkPersistInfo(Me.barChonMonTuDong), New DevExpress.XtraBars.LinkPersistInfo(Me.barSaoChepKeHoach), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubBoiMau), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubIn), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubChucNangKhac), New DevExpress.XtraBars.LinkPersistInfo(Me.barLog), New DevExpress.XtraBars.LinkPersistInfo(Me.barThoat)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Chức năng"
        '
        'barMo
        '
        Me.barMo.Caption = "Mở"
        Me.barMo.Id = 35
        Me.barMo.ImageOptions.Image = My.Resources.Resources.opendoc_16x16
        Me.barMo.Name = "barMo"
        Me.barMo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barTaoMoi
        '
        Me.barTaoMoi.Caption = "Tạo mới"
        Me.barTaoMoi.Id = 36
        Me.barTaoMoi.ImageOptions.Image = My.Resources.Resources.addgroupheader_16x16
        Me.barTaoMoi.Name = "barTaoMoi"
        Me.barTaoMoi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barLuu
        '
        Me.barLuu.Caption = "Lưu"
        Me.barLuu.Id = 37
        Me.barLuu.ImageOptions.Image = My.Resources.Resources.save_16x16
        Me.barLuu.Name = "barLuu"
        Me.barLuu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btnTaiLaiDuLieu
        '
        Me.btnTaiLaiDuLieu.Caption = "Tải lại dữ liệu"
        Me.btnTaiLaiDuLieu.Id = 74
        Me.btnTaiLaiDuLieu.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnTaiLaiDuLieu.Name = "btnTaiLaiDuLieu"
        Me.btnTaiLaiDuLieu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barSubXoa
        '
        Me.barSubXoa.Caption = "Xoá"
        Me.barSubXoa.Id = 38
        Me.barSubXoa.ImageOptions.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.barSubXoa.ImageOptions.LargeImage = My.Resources.Resources.deletegroupheader_32x32
        Me.barSubXoa.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnXoaMon), New DevExpress.XtraBars.LinkPersistInfo(Me.barXoaTatCaLopTc), New DevExpress.XtraBars.LinkPersistInfo(Me.barXoaTatCaLopTcTheoLopChiDinh)})
        Me.barSubXoa.Name = "barSubXoa"
        Me.barSubXoa.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btnMnXoaMon
        '
        Me.btnMnXoaMon.Caption = "Xóa môn học này (hoặc tích chọn các môn cần xóa)"
        Me.btnMnXoaMon.Id = 2
        Me.btnMnXoaMon.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnMnXoaMon.Name = "btnMnXoaMon"
        '
        'barXoaTatCaLopTc
        '
        Me.barXoaTatCaLopTc.Caption = "Xóa tất cả lớp tín chỉ đã tạo"
        Me.barXoaTatCaLopTc.Id = 51
        Me.barXoaTatCaLopTc.ImageOptions.Image = My.Resources.Resources.removepivotfield_16x16
        Me.barXoaTatCaLopTc.ImageOptions.ImageUri.Uri = "Delete"
        Me.barXoaTatCaLopTc.ImageOptions.LargeImage = My.Resources.Resources.removepivotfield_32x32
        Me.barXoaTatCaLopTc.Name = "barXoaTatCaLopTc"
        '
        'barXoaTatCaLopTcTheoLopChiDinh
        '
        Me.barXoaTatCaLopTcTheoLopChiDinh.Caption = "Xóa tất cả lớp tín chỉ đã tạo (chọn lớp hành chính chỉ định)"
        Me.barXoaTatCaLopTcTheoLopChiDinh.Id = 52
        Me.barXoaTatCaLopTcTheoLopChiDinh.ImageOptions.ImageUri.Uri = "Delete"
        Me.barXoaTatCaLopTcTheoLopChiDinh.Name = "barXoaTatCaLopTcTheoLopChiDinh"
        '
        'barSubTaoLopTC
        '
        Me.barSubTaoLopTC.Caption = "Tạo lớp tín chỉ"
        Me.barSubTaoLopTC.Id = 39
        Me.barSubTaoLopTC.ImageOptions.Image = My.Resources.Resources.spellcheck_16x16
        Me.barSubTaoLopTC.ImageOptions.LargeImage = My.Resources.Resources.spellcheck_32x32
        Me.barSubTaoLopTC.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoLopTcToanBo), New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoLopTcChiDinh), New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoLopTcChiDinhKhongTienDo), New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoSuKienChoLopChiDinh), New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoSuKienMoiChoLopChiDinh), New DevExpress.XtraBars.LinkPersistInfo(Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon)})
        Me.barSubTaoLopTC.Name = "barSubTaoLopTC"
        Me.barSubTaoLopTC.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barTaoLopTcToanBo
        '
        Me.barTaoLopTcToanBo.Caption = "Tạo lớp tín chỉ - toàn bộ theo kế hoạch"
        Me.barTaoLopTcToanBo.Id = 53
        Me.barTaoLopTcToanBo.ImageOptions.Image = My.Resources.Resources.additem_16x16
        Me.barTaoLopTcToanBo.ImageOptions.LargeImage = My.Resources.Resources.additem_32x32
        Me.barTaoLopTcToanBo.Name = "barTaoLopTcToanBo"
        '
        'barTaoLopTcChiDinh
        '
        Me.barTaoLopTcChiDinh.Caption = "Tạo lớp tín chỉ - chọn lớp hành chính chỉ định"
        Me.barTaoLopTcChiDinh.Id = 54
        Me.barTaoLopTcChiDinh.ImageOptions.Image = My.Resources.Resources.additem_16x16
        Me.barTaoLopTcChiDinh.Name = "barTaoLopTcChiDinh"
        '
        'barTaoLopTcChiDinhKhongTienDo
        '
        Me.barTaoLopTcChiDinhKhongTienDo.Caption = "Tạo lớp tín chỉ - chọn lớp hành chính chỉ định (Không để ý tiến độ)"
        Me.barTaoLopTcChiDinhKhongTienDo.Id = 55
        Me.barTaoLopTcChiDinhKhongTienDo.ImageOptions.Image = My.Resources.Resources.additem_16x16
        Me.barTaoLopTcChiDinhKhongTienDo.Name = "barTaoLopTcChiDinhKhongTienDo"
        '
        'barTaoSuKienChoLopChiDinh
        '
        Me.barTaoSuKienChoLopChiDinh.Caption = "Tạo sự kiện - chọn các lớp chỉ định"
        Me.barTaoSuKienChoLopChiDinh.Id = 56
        Me.barTaoSuKienChoLopChiDinh.ImageOptions.Image = My.Resources.Resources.additem_16x16
        Me.barTaoSuKienChoLopChiDinh.Name = "barTaoSuKienChoLopChiDinh"
        '
        'barTaoSuKienMoiChoLopChiDinh
        '
        Me.barTaoSuKienMoiChoLopChiDinh.Caption = "Tạo sự kiện (tạo lại mới)- chọn các lớp chỉ định"
        Me.barTaoSuKienMoiChoLopChiDinh.Id = 75
        Me.barTaoSuKienMoiChoLopChiDinh.ImageOptions.Image = My.Resources.Resources.additem_16x16
        Me.barTaoSuKienMoiChoLopChiDinh.Name = "barTaoSuKienMoiChoLopChiDinh"
        '
        'barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon
        '
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.Caption = "Cập nhật giáo viên, phòng học lớp tín chỉ theo kế hoạch môn"
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.Id = 57
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.ImageOptions.Image = My.Resources.Resources.publish_16x16
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.ImageOptions.LargeImage = My.Resources.Resources.publish_32x32
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.Name = "barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon"
        '
        'barChonMon
        '
        Me.barChonMon.Caption = "Chọn môn học"
        Me.barChonMon.Id = 42
        Me.barChonMon.ImageOptions.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.barChonMon.ImageOptions.LargeImage = My.Resources.Resources.chartsshowlegend_32x32
        Me.barChonMon.Name = "barChonMon"
        Me.barChonMon.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barChonMonTuDong
        '
        Me.barChonMonTuDong.Caption = "Chọn môn học tự động"
        Me.barChonMonTuDong.Id = 43
        Me.barChonMonTuDong.ImageOptions.Image = My.Resources.Resources.reset_16x161
        Me.barChonMonTuDong.ImageOptions.LargeImage = My.Resources.Resources.reset_32x32
        Me.barChonMonTuDong.Name = "barChonMonTuDong"
        Me.barChonMonTuDong.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barSaoChepKeHoach
        '
        Me.barSaoChepKeHoach.Caption = "Sao chép kế hoạch"
        Me.barSaoChepKeHoach.Id = 46
        Me.barSaoChepKeHoach.ImageOptions.Image = CType(resources.GetObject("barSaoChepKeHoach.ImageOptions.Image"), System.Drawing.Image)
        Me.barSaoChepKeHoach.ImageOptions.LargeImage = My.Resources.Resources.copy_32x321
        Me.barSaoChepKeHoach.Name = "barSaoChepKeHoach"
        Me.barSaoChepKeHoach.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barSubBoiMau
        '
        Me.barSubBoiMau.Caption = "Bôi màu"
        Me.barSubBoiMau.Id = 44
        Me.barSubBoiMau.ImageOptions.Image = My.Resources.Resources.colors_16x16
        Me.barSubBoiMau.ImageOptions.LargeImage = My.Resources.Resources.colors_32x32
        Me.barSubBoiMau.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barBoiMauMonDaTaoLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.barBoiMauCacMonDaCoDiem), New DevExpress.XtraBars.LinkPersistInfo(Me.barBoiMauCacLopGhep), New DevExpress.XtraBars.LinkPersistInfo(Me.barXoaBoiMau)})
        Me.barSubBoiMau.Name = "barSubBoiMau"
        Me.barSubBoiMau.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barBoiMauMonDaTaoLopTinChi
        '
        Me.barBoiMauMonDaTaoLopTinChi.Caption = "Bôi màu các môn đã tạo lớp tín chỉ"
        Me.barBoiMauMonDaTaoLopTinChi.Id = 58
        Me.barBoiMauMonDaTaoLopTinChi.ImageOptions.Image = My.Resources.Resources.gradientreddatabar_16x16
        Me.barBoiMauMonDaTaoLopTinChi.ImageOptions.LargeImage = My.Resources.Resources.gradientreddatabar_32x32
        Me.barBoiMauMonDaTaoLopTinChi.Name = "barBoiMauMonDaTaoLopTinChi"
        '
        'barBoiMauCacMonDaCoDiem
        '
        Me.barBoiMauCacMonDaCoDiem.Caption = "Bôi màu các môn đã có điểm"
        Me.barBoiMauCacMonDaCoDiem.Id = 59
        Me.barBoiMauCacMonDaCoDiem.ImageOptions.Image = My.Resources.Resources.gradientreddatabar_16x16
        Me.barBoiMauCacMonDaCoDiem.Name = "barBoiMauCacMonDaCoDiem"
        '
        'barBoiMauCacLopGhep
        '
        Me.barBoiMauCacLopGhep.Caption = "Bôi màu các lớp ghép"
        Me.barBoiMauCacLopGhep.Id = 60
        Me.barBoiMauCacLopGhep.ImageOptions.Image = My.Resources.Resources.gradientreddatabar_16x16
        Me.barBoiMauCacLopGhep.Name = "barBoiMauCacLopGhep"
        '
        'barXoaBoiMau
        '
        Me.barXoaBoiMau.Caption = "Xoá các màu đã bôi"
        Me.barXoaBoiMau.Id = 61
        Me.barXoaBoiMau.ImageOptions.Image = My.Resources.Resources.clear_16x16
        Me.barXoaBoiMau.ImageOptions.LargeImage = My.Resources.Resources.clear_32x32
        Me.barXoaBoiMau.Name = "barXoaBoiMau"
        '
        'barSubExcel
        '
        Me.barSubExcel.Caption = "Excel"
        Me.barSubExcel.Id = 45
        Me.barSubExcel.ImageOptions.Image = My.Resources.Resources.exporttoxlsx_16x16
        Me.barSubExcel.ImageOptions.LargeImage = My.Resources.Resources.exporttoxlsx_32x32
        Me.barSubExcel.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barXuatExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.barImportExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.barTaiMauCapNhatLopGhep), New DevExpress.XtraBars.LinkPersistInfo(Me.barCapNhatLopGhep)})
        Me.barSubExcel.Name = "barSubExcel"
        Me.barSubExcel.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barXuatExcel
        '
        Me.barXuatExcel.Caption = "Xuất Excel"
        Me.barXuatExcel.Id = 62
        Me.barXuatExcel.ImageOptions.Image = My.Resources.Resources.exporttoxlsx_16x16
        Me.barXuatExcel.ImageOptions.LargeImage = My.Resources.Resources.exporttoxlsx_32x32
        Me.barXuatExcel.Name = "barXuatExcel"
        '
        'barImportExcel
        '
        Me.barImportExcel.Caption = "Nhập Excel"
        Me.barImportExcel.Id = 63
        Me.barImportExcel.ImageOptions.Image = My.Resources.Resources.up_16x16
        Me.barImportExcel.ImageOptions.LargeImage = My.Resources.Resources.up_32x32
        Me.barImportExcel.Name = "barImportExcel"
        '
        'barTaiMauCapNhatLopGhep
        '
        Me.barTaiMauCapNhatLopGhep.Caption = "Tải mẫu cập nhật lớp ghép"
        Me.barTaiMauCapNhatLopGhep.Id = 65
        Me.barTaiMauCapNhatLopGhep.ImageOptions.Image = My.Resources.Resources.exporttoxlsx_16x16
        Me.barTaiMauCapNhatLopGhep.Name = "barTaiMauCapNhatLopGhep"
        '
        'barCapNhatLopGhep
        '
        Me.barCapNhatLopGhep.Caption = "Cập nhật lớp ghép"
        Me.barCapNhatLopGhep.Id = 64
        Me.barCapNhatLopGhep.ImageOptions.Image = My.Resources.Resources.up_16x16
        Me.barCapNhatLopGhep.Name = "barCapNhatLopGhep"
        '
        'barSubIn
        '
        Me.barSubIn.Caption = "In"
        Me.barSubIn.Id = 49
        Me.barSubIn.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.barSubIn.ImageOptions.LargeImage = My.Resources.Resources.print_32x321
        Me.barSubIn.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barKeHoachGiangDayNamHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.barKeHoachGiangDayNamHoc_KhoaHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.barKeHoachGiangDayBoMon), New DevExpress.XtraBars.LinkPersistInfo(Me.barKeHoachGiangDayBoMonGroupCanBo), New DevExpress.XtraBars.LinkPersistInfo(Me.barKeHoachMonTheoKy)})
        Me.barSubIn.Name = "barSubIn"
        Me.barSubIn.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barKeHoachGiangDayNamHoc
        '
        Me.barKeHoachGiangDayNamHoc.Caption = "Kế hoạch giảng dạy năm học"
        Me.barKeHoachGiangDayNamHoc.Id = 66
        Me.barKeHoachGiangDayNamHoc.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.barKeHoachGiangDayNamHoc.Name = "barKeHoachGiangDayNamHoc"
        '
        'barKeHoachGiangDayNamHoc_KhoaHoc
        '
        Me.barKeHoachGiangDayNamHoc_KhoaHoc.Caption = "Kế hoạch giảng dạy năm học (Theo khóa)"
        Me.barKeHoachGiangDayNamHoc_KhoaHoc.Id = 77
        Me.barKeHoachGiangDayNamHoc_KhoaHoc.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.barKeHoachGiangDayNamHoc_KhoaHoc.Name = "barKeHoachGiangDayNamHoc_KhoaHoc"
        '
        'barKeHoachGiangDayBoMon
        '
        Me.barKeHoachGiangDayBoMon.Caption = "Kế hoạch giảng dạy theo bộ môn"
        Me.barKeHoachGiangDayBoMon.Id = 67
        Me.barKeHoachGiangDayBoMon.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.barKeHoachGiangDayBoMon.Name = "barKeHoachGiangDayBoMon"
        '
        'barKeHoachGiangDayBoMonGroupCanBo
        '
        Me.barKeHoachGiangDayBoMonGroupCanBo.Caption = "Kế hoạch giảng dạy theo bộ môn (group cán bộ)"
        Me.barKeHoachGiangDayBoMonGroupCanBo.Id = 68
        Me.barKeHoachGiangDayBoMonGroupCanBo.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.barKeHoachGiangDayBoMonGroupCanBo.Name = "barKeHoachGiangDayBoMonGroupCanBo"
        '
        'barKeHoachMonTheoKy
        '
        Me.barKeHoachMonTheoKy.Caption = "In kế hoạch môn trong năm học (group theo kỳ)"
        Me.barKeHoachMonTheoKy.Id = 79
        Me.barKeHoachMonTheoKy.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.barKeHoachMonTheoKy.Name = "barKeHoachMonTheoKy"
        Me.barKeHoachMonTheoKy.Tag = "PELRINO"
        '
        'barSubChucNangKhac
        '
        Me.barSubChucNangKhac.Caption = "Chức năng khác"
        Me.barSubChucNangKhac.Id = 50
        Me.barSubChucNangKhac.ImageOptions.Image = My.Resources.Resources.properties_16x162
        Me.barSubChucNangKhac.ImageOptions.LargeImage = My.Resources.Resources.properties_32x321
        Me.barSubChucNangKhac.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barThietLapCacTruongThongTinSuDung), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThietLapQuyTacDatTenLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThietLapQuyTacDatTenKyHieuLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.barThietLapThongTinTongTiet), New DevExpress.XtraBars.LinkPersistInfo(Me.barThietLapThongTinThanhPhanMon), New DevExpress.XtraBars.LinkPersistInfo(Me.tsHienThiKeHoachLop)})
        Me.barSubChucNangKhac.Name = "barSubChucNangKhac"
        Me.barSubChucNangKhac.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barThietLapCacTruongThongTinSuDung
        '
        Me.barThietLapCacTruongThongTinSuDung.Caption = "Thiết lập các trường thông tin sử dụng"
        Me.barThietLapCacTruongThongTinSuDung.Id = 69
        Me.barThietLapCacTruongThongTinSuDung.ImageOptions.Image = My.Resources.Resources.design_16x16
        Me.barThietLapCacTruongThongTinSuDung.Name = "barThietLapCacTruongThongTinSuDung"
        '
        'btnThietLapQuyTacDatTenLopTinChi
        '
        Me.btnThietLapQuyTacDatTenLopTinChi.Caption = "Thiết lập quy tắc đặt tên lớp tín chỉ"
        Me.btnThietLapQuyTacDatTenLopTinChi.Id = 76
        Me.btnThietLapQuyTacDatTenLopTinChi.ImageOptions.Image = My.Resources.Resources.design_16x16
        Me.btnThietLapQuyTacDatTenLopTinChi.Name = "btnThietLapQuyTacDatTenLopTinChi"
        '
        'barThietLapThongTinTongTiet
        '
        Me.barThietLapThongTinTongTiet.Caption = "Thiết lập thông tin - tổng tiết"
        Me.barThietLapThongTinTongTiet.Id = 70
        Me.barThietLapThongTinTongTiet.ImageOptions.Image = My.Resources.Resources.about_16x16
        Me.barThietLapThongTinTongTiet.Name = "barThietLapThongTinTongTiet"
        '
        'barThietLapThongTinThanhPhanMon
        '
        Me.barThietLapThongTinThanhPhanMon.Caption = "Thiết lập thông tin - thành phần môn"
        Me.barThietLapThongTinThanhPhanMon.Id = 71
        Me.barThietLapThongTinThanhPhanMon.ImageOptions.Image = My.Resources.Resources.about_16x16
        Me.barThietLapThongTinThanhPhanMon.Name = "barThietLapThongTinThanhPhanMon"
        '
        'tsHienThiKeHoachLop
        '
        Me.tsHienThiKeHoachLop.BindableChecked = True
        Me.tsHienThiKeHoachLop.Caption = "Hiển thị kế hoạch lớp"
        Me.tsHienThiKeHoachLop.Checked = True
        Me.tsHienThiKeHoachLop.Id = 78
        Me.tsHienThiKeHoachLop.ImageOptions.Image = My.Resources.Resources.design_16x16
        Me.tsHienThiKeHoachLop.Name = "tsHienThiKeHoachLop"
        '
        'barLog
        '
        Me.barLog.Caption = "Log"
        Me.barLog.Id = 47
        Me.barLog.ImageOptions.Image = My.Resources.Resources.historyitem_16x16
        Me.barLog.ImageOptions.LargeImage = My.Resources.Resources.historyitem_32x32
        Me.barLog.Name = "barLog"
        Me.barLog.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barThoat
        '
        Me.barThoat.Caption = "Thoát"
        Me.barThoat.Id = 48
        Me.barThoat.ImageOptions.Image = My.Resources.Resources.cancel_16x161
        Me.barThoat.ImageOptions.LargeImage = My.Resources.Resources.close_32x32
        Me.barThoat.Name = "barThoat"
        Me.barThoat.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1522, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 567)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1522, 26)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 567)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1522, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 567)
        '
        'btnMnTachLop
        '
        Me.btnMnTachLop.Caption = "Tách lớp này"
        Me.btnMnTachLop.Id = 0
        Me.btnMnTachLop.ImageOptions.ImageUri.Uri = "Stretch"
        Me.btnMnTachLop.Name = "btnMnTachLop"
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
        'btnGhepLop
        '
        Me.btnGhepLop.Caption = "Ghép lớp này"
        Me.btnGhepLop.Id = 6
        Me.btnGhepLop.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnGhepLop.Name = "btnGhepLop"
        '
        'btnXoaGhepLop
        '
        Me.btnXoaGhepLop.Caption = "Xóa toàn bộ lớp ghép này"
        Me.btnXoaGhepLop.Id = 7
        Me.btnXoaGhepLop.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnXoaGhepLop.Name = "btnXoaGhepLop"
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
        'btnGroupTheoMon
        '
        Me.btnGroupTheoMon.Caption = "Group lưới theo môn"
        Me.btnGroupTheoMon.Id = 16
        Me.btnGroupTheoMon.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnGroupTheoMon.Name = "btnGroupTheoMon"
        '
        'btnGroupTheoLop
        '
        Me.btnGroupTheoLop.Caption = "Group lưới theo lớp"
        Me.btnGroupTheoLop.Id = 17
        Me.btnGroupTheoLop.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnGroupTheoLop.Name = "btnGroupTheoLop"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "<Trang 2>"
        Me.BarSubItem2.Id = 18
        Me.BarSubItem2.ImageOptions.ImageUri.Uri = "IndentIncrease"
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuanHoaMonTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenLopTinChiSangMonKhac), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDichChuyenTuanChoDot), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenMonHocCacLopHanhChinh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTuDongLayPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTietLyThuyetTheoCtdt), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTietThucHanhTheoCtdt)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarSubItem4
        '
        Me.BarSubItem4.Caption = "<Trang 3>"
        Me.BarSubItem4.Id = 27
        Me.BarSubItem4.ImageOptions.ImageUri.Uri = "IndentIncrease"
        Me.BarSubItem4.Name = "BarSubItem4"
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
        Me.btnChuyenMonHocCacLopHanhChinh.Caption = "Chuyển chương trình đào tạo, các lớp tín chỉ của môn sang mã môn khác (tích chọn c" &
    "ác lớp hành chính)"
        Me.btnChuyenMonHocCacLopHanhChinh.Id = 31
        Me.btnChuyenMonHocCacLopHanhChinh.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnChuyenMonHocCacLopHanhChinh.Name = "btnChuyenMonHocCacLopHanhChinh"
        '
        'btnTuDongLayPhong
        '
        Me.btnTuDongLayPhong.Caption = "Lấy phòng học tự động từ phòng học đã gán cho lớp hành chính"
        Me.btnTuDongLayPhong.Id = 32
        Me.btnTuDongLayPhong.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnTuDongLayPhong.Name = "btnTuDongLayPhong"
        '
        'btnCapNhatSoTietLyThuyetTheoCtdt
        '
        Me.btnCapNhatSoTietLyThuyetTheoCtdt.Caption = "Cập nhật số lý thuyết auto theo ctdt"
        Me.btnCapNhatSoTietLyThuyetTheoCtdt.Id = 34
        Me.btnCapNhatSoTietLyThuyetTheoCtdt.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnCapNhatSoTietLyThuyetTheoCtdt.Name = "btnCapNhatSoTietLyThuyetTheoCtdt"
        '
        'btnCapNhatSoTietThucHanhTheoCtdt
        '
        Me.btnCapNhatSoTietThucHanhTheoCtdt.Caption = "Cập nhật số thực hành auto theo ctdt"
        Me.btnCapNhatSoTietThucHanhTheoCtdt.Id = 33
        Me.btnCapNhatSoTietThucHanhTheoCtdt.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnCapNhatSoTietThucHanhTheoCtdt.Name = "btnCapNhatSoTietThucHanhTheoCtdt"
        '
        'btnThayTheMônHoc
        '
        Me.btnThayTheMônHoc.Caption = "Thay thế môn học"
        Me.btnThayTheMônHoc.Id = 19
        Me.btnThayTheMônHoc.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnThayTheMônHoc.Name = "btnThayTheMônHoc"
        '
        'btnGhepThemLop
        '
        Me.btnGhepThemLop.Caption = "Ghép thêm lớp"
        Me.btnGhepThemLop.Id = 72
        Me.btnGhepThemLop.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnGhepThemLop.Name = "btnGhepThemLop"
        '
        'btnXoaLopKhoiLopGhep
        '
        Me.btnXoaLopKhoiLopGhep.Caption = "Xoá lớp hành chính này ra khỏi lớp ghép"
        Me.btnXoaLopKhoiLopGhep.Id = 73
        Me.btnXoaLopKhoiLopGhep.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnXoaLopKhoiLopGhep.Name = "btnXoaLopKhoiLopGhep"
        '
        'btnSmall
        '
        Me.btnSmall.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSmall.ImageOptions.Image = My.Resources.Resources.prev_16x16
        Me.btnSmall.Location = New System.Drawing.Point(1171, 3)
        Me.btnSmall.Name = "btnSmall"
        Me.btnSmall.Size = New System.Drawing.Size(21, 18)
        Me.btnSmall.TabIndex = 105
        Me.btnSmall.ToolTip = "Mở rộng cửa sổ phụ"
        '
        'btnFull
        '
        Me.btnFull.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFull.ImageOptions.Image = My.Resources.Resources.next_16x16
        Me.btnFull.Location = New System.Drawing.Point(1194, 3)
        Me.btnFull.Name = "btnFull"
        Me.btnFull.Size = New System.Drawing.Size(21, 18)
        Me.btnFull.TabIndex = 106
        Me.btnFull.ToolTip = "Thu hẹp cửa sổ phụ"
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
        Me.tb_GiaoVien_LopTC.RegularSize = New System.Drawing.Size(296, 530)
        Me.tb_GiaoVien_LopTC.SelectedPage = Me.tbLopTinChi
        Me.tb_GiaoVien_LopTC.Size = New System.Drawing.Size(296, 530)
        Me.tb_GiaoVien_LopTC.TabIndex = 0
        Me.tb_GiaoVien_LopTC.Text = "Phân giáo viên"
        '
        'tbGiaoVien
        '
        Me.tbGiaoVien.Caption = "Phân giáo viên"
        Me.tbGiaoVien.Controls.Add(Me.chkGiaoVien)
        Me.tbGiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tbGiaoVien.Name = "tbGiaoVien"
        Me.tbGiaoVien.Size = New System.Drawing.Size(296, 501)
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
        Me.grcGiaoVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(3, 27)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(290, 474)
        Me.grcGiaoVien.TabIndex = 10
        Me.grcGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiaoVien})
        '
        'grvGiaoVien
        '
        Me.grvGiaoVien.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_cb, Me.colMaCanBo, Me.colHoTen, Me.colID_bm, Me.GridColumn11, Me.GridColumn7})
        Me.grvGiaoVien.GridControl = Me.grcGiaoVien
        Me.grvGiaoVien.GroupCount = 2
        Me.grvGiaoVien.Name = "grvGiaoVien"
        Me.grvGiaoVien.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvGiaoVien.OptionsBehavior.Editable = False
        Me.grvGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvGiaoVien.OptionsView.ShowGroupedColumns = True
        Me.grvGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvGiaoVien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn7, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn11, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colID_cb
        '
        Me.colID_cb.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_cb.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_cb.Caption = "GridColumn7"
        Me.colID_cb.FieldName = "ID_cb"
        Me.colID_cb.Name = "colID_cb"
        '
        'colMaCanBo
        '
        Me.colMaCanBo.AppearanceHeader.Options.UseTextOptions = True
        Me.colMaCanBo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMaCanBo.Caption = "Mã cán bộ"
        Me.colMaCanBo.FieldName = "Ma_cb"
        Me.colMaCanBo.Name = "colMaCanBo"
        Me.colMaCanBo.Visible = True
        Me.colMaCanBo.VisibleIndex = 2
        '
        'colHoTen
        '
        Me.colHoTen.AppearanceHeader.Options.UseTextOptions = True
        Me.colHoTen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHoTen.Caption = "Họ tên"
        Me.colHoTen.FieldName = "Ho_ten"
        Me.colHoTen.Name = "colHoTen"
        Me.colHoTen.Visible = True
        Me.colHoTen.VisibleIndex = 3
        '
        'colID_bm
        '
        Me.colID_bm.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_bm.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_bm.Caption = "GridColumn10"
        Me.colID_bm.FieldName = "ID_bm"
        Me.colID_bm.Name = "colID_bm"
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Bộ môn"
        Me.GridColumn11.FieldName = "Bo_mon"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 1
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Tên khoa"
        Me.GridColumn7.FieldName = "Ten_khoa"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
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
        Me.tbLopTinChi.Size = New System.Drawing.Size(296, 501)
        '
        'lbMaMon
        '
        Me.lbMaMon.AutoSize = True
        Me.lbMaMon.BackColor = System.Drawing.Color.Transparent
        Me.lbMaMon.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMaMon.ForeColor = System.Drawing.Color.Blue
        Me.lbMaMon.Location = New System.Drawing.Point(253, 90)
        Me.lbMaMon.Name = "lbMaMon"
        Me.lbMaMon.Size = New System.Drawing.Size(16, 13)
        Me.lbMaMon.TabIndex = 1
        Me.lbMaMon.Text = "..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkRed
        Me.Label8.Location = New System.Drawing.Point(102, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(138, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Các lớp tín chỉ của môn:"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTaoLopTinChi, Me.btnXoaLopTinChi})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 87)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(296, 25)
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
        Me.grcLopTinChi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcLopTinChi.Location = New System.Drawing.Point(3, 115)
        Me.grcLopTinChi.MainView = Me.grvLopTinChi
        Me.grcLopTinChi.Name = "grcLopTinChi"
        Me.grcLopTinChi.Size = New System.Drawing.Size(290, 382)
        Me.grcLopTinChi.TabIndex = 11
        Me.grcLopTinChi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLopTinChi})
        '
        'grvLopTinChi
        '
        Me.grvLopTinChi.Appearance.FocusedCell.BackColor = System.Drawing.Color.Bisque
        Me.grvLopTinChi.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.Orange
        Me.grvLopTinChi.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvLopTinChi.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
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
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Tên lớp tín chỉ"
        Me.GridColumn3.FieldName = "Ten_lop_tc"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Phạm vi"
        Me.GridColumn1.FieldName = "Ten_lop"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        '
        'colSoNhom
        '
        Me.colSoNhom.AppearanceHeader.Options.UseTextOptions = True
        Me.colSoNhom.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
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
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 87)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nội dung từ dự báo"
        '
        'lbDaMo
        '
        Me.lbDaMo.AutoSize = True
        Me.lbDaMo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDaMo.ForeColor = System.Drawing.Color.Blue
        Me.lbDaMo.Location = New System.Drawing.Point(253, 63)
        Me.lbDaMo.Name = "lbDaMo"
        Me.lbDaMo.Size = New System.Drawing.Size(16, 13)
        Me.lbDaMo.TabIndex = 1
        Me.lbDaMo.Text = "..."
        '
        'lbSoLop
        '
        Me.lbSoLop.AutoSize = True
        Me.lbSoLop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSoLop.ForeColor = System.Drawing.Color.Blue
        Me.lbSoLop.Location = New System.Drawing.Point(253, 43)
        Me.lbSoLop.Name = "lbSoLop"
        Me.lbSoLop.Size = New System.Drawing.Size(16, 13)
        Me.lbSoLop.TabIndex = 1
        Me.lbSoLop.Text = "..."
        '
        'lbTongSV
        '
        Me.lbTongSV.AutoSize = True
        Me.lbTongSV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTongSV.ForeColor = System.Drawing.Color.Blue
        Me.lbTongSV.Location = New System.Drawing.Point(114, 63)
        Me.lbTongSV.Name = "lbTongSV"
        Me.lbTongSV.Size = New System.Drawing.Size(16, 13)
        Me.lbTongSV.TabIndex = 1
        Me.lbTongSV.Text = "..."
        '
        'lbHocLai
        '
        Me.lbHocLai.AutoSize = True
        Me.lbHocLai.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHocLai.ForeColor = System.Drawing.Color.Blue
        Me.lbHocLai.Location = New System.Drawing.Point(114, 43)
        Me.lbHocLai.Name = "lbHocLai"
        Me.lbHocLai.Size = New System.Drawing.Size(16, 13)
        Me.lbHocLai.TabIndex = 1
        Me.lbHocLai.Text = "..."
        '
        'lbSoLopKeHoach
        '
        Me.lbSoLopKeHoach.AutoSize = True
        Me.lbSoLopKeHoach.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSoLopKeHoach.ForeColor = System.Drawing.Color.Blue
        Me.lbSoLopKeHoach.Location = New System.Drawing.Point(253, 23)
        Me.lbSoLopKeHoach.Name = "lbSoLopKeHoach"
        Me.lbSoLopKeHoach.Size = New System.Drawing.Size(16, 15)
        Me.lbSoLopKeHoach.TabIndex = 1
        Me.lbSoLopKeHoach.Text = "..."
        '
        'lbHocMoi
        '
        Me.lbHocMoi.AutoSize = True
        Me.lbHocMoi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHocMoi.ForeColor = System.Drawing.Color.Blue
        Me.lbHocMoi.Location = New System.Drawing.Point(114, 23)
        Me.lbHocMoi.Name = "lbHocMoi"
        Me.lbHocMoi.Size = New System.Drawing.Size(16, 13)
        Me.lbHocMoi.TabIndex = 1
        Me.lbHocMoi.Text = "..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(148, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Đã mở:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(148, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Số lớp dự kiến:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Tổng sinh viên:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Số sv học lại:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(148, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Số lớp theo KH:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Số sv học mới: "
        '
        'tbPhongHoc
        '
        Me.tbPhongHoc.Caption = "Phân phòng"
        Me.tbPhongHoc.Controls.Add(Me.grcPhongHoc)
        Me.tbPhongHoc.Name = "tbPhongHoc"
        Me.tbPhongHoc.Size = New System.Drawing.Size(277, 501)
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(277, 501)
        Me.grcPhongHoc.TabIndex = 11
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.GroupCount = 2
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupedColumns = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn5, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn6, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Số phòng"
        Me.GridColumn2.FieldName = "So_phong"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Sức chứa"
        Me.GridColumn4.FieldName = "Suc_chua"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Cơ sở"
        Me.GridColumn5.FieldName = "Ten_co_so"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Toà nhà"
        Me.GridColumn6.FieldName = "Ten_nha"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 1
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnTachLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGhepLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGhepThemLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaGhepLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaLopKhoiLopGhep), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnXoaMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnChonMonHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnChonMonHocTuDong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnTaoLopTinChiChoLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoLyThuyet), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoThucHanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoLopLT), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoLopTH), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepKeHoachMon)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(600, 5)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.NullText = ""
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(144, 22)
        Me.luID_chuyen_nganh.TabIndex = 117
        '
        'luKhoaHoc
        '
        Me.luKhoaHoc.Location = New System.Drawing.Point(450, 5)
        Me.luKhoaHoc.Name = "luKhoaHoc"
        Me.luKhoaHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luKhoaHoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoaHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoaHoc.Properties.NullText = ""
        Me.luKhoaHoc.Size = New System.Drawing.Size(144, 22)
        Me.luKhoaHoc.TabIndex = 118
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(150, 5)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.NullText = ""
        Me.luID_he.Size = New System.Drawing.Size(144, 22)
        Me.luID_he.TabIndex = 119
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(0, 5)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.NullText = ""
        Me.luID_co_so.Size = New System.Drawing.Size(144, 22)
        Me.luID_co_so.TabIndex = 120
        '
        'luID_bm
        '
        Me.luID_bm.Location = New System.Drawing.Point(750, 5)
        Me.luID_bm.Name = "luID_bm"
        Me.luID_bm.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_bm.Properties.Appearance.Options.UseFont = True
        Me.luID_bm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_bm.Properties.NullText = ""
        Me.luID_bm.Size = New System.Drawing.Size(144, 22)
        Me.luID_bm.TabIndex = 117
        '
        'luID_mon
        '
        Me.luID_mon.Location = New System.Drawing.Point(900, 5)
        Me.luID_mon.Name = "luID_mon"
        Me.luID_mon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_mon.Properties.Appearance.Options.UseFont = True
        Me.luID_mon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_mon.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_hieu", "Ký hiệu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_mon", "Tên môn")})
        Me.luID_mon.Properties.DisplayMember = "Ten_mon"
        Me.luID_mon.Properties.NullText = "Môn học"
        Me.luID_mon.Properties.ValueMember = "ID_mon"
        Me.luID_mon.Size = New System.Drawing.Size(144, 22)
        Me.luID_mon.TabIndex = 117
        '
        'luDot
        '
        Me.luDot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luDot.Location = New System.Drawing.Point(1245, 5)
        Me.luDot.MenuManager = Me.BarManager1
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = "Đợt"
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(277, 22)
        Me.luDot.TabIndex = 125
        '
        'tsTuyChinhTongTiet
        '
        Me.tsTuyChinhTongTiet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsTuyChinhTongTiet.Cursor = System.Windows.Forms.Cursors.Default
        Me.tsTuyChinhTongTiet.Location = New System.Drawing.Point(1046, 7)
        Me.tsTuyChinhTongTiet.MenuManager = Me.BarManager1
        Me.tsTuyChinhTongTiet.Name = "tsTuyChinhTongTiet"
        Me.tsTuyChinhTongTiet.Properties.AllowThumbAnimation = False
        Me.tsTuyChinhTongTiet.Properties.OffText = "Xếp theo tổng tiết - Off"
        Me.tsTuyChinhTongTiet.Properties.OnText = "Xếp theo tổng tiết - On"
        Me.tsTuyChinhTongTiet.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tsTuyChinhTongTiet.Size = New System.Drawing.Size(175, 18)
        Me.tsTuyChinhTongTiet.TabIndex = 134
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.Text = "Custom 3"
        '
        'luID_khoa
        '
        Me.luID_khoa.Location = New System.Drawing.Point(300, 5)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.NullText = ""
        Me.luID_khoa.Size = New System.Drawing.Size(144, 22)
        Me.luID_khoa.TabIndex = 156
        '
        'btnThietLapQuyTacDatTenKyHieuLopTinChi
        '
        Me.btnThietLapQuyTacDatTenKyHieuLopTinChi.Caption = "Thiết lập quy tắc đặt tên ký hiệu lớp tín chỉ"
        Me.btnThietLapQuyTacDatTenKyHieuLopTinChi.Id = 80
        Me.btnThietLapQuyTacDatTenKyHieuLopTinChi.ImageOptions.Image = My.Resources.Resources.design_16x16
        Me.btnThietLapQuyTacDatTenKyHieuLopTinChi.Name = "btnThietLapQuyTacDatTenKyHieuLopTinChi"
        '
        'frmKeHoachMonChiTietList_New
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1522, 593)
        Me.Controls.Add(Me.luID_khoa)
        Me.Controls.Add(Me.tsTuyChinhTongTiet)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.luID_mon)
        Me.Controls.Add(Me.luID_bm)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luKhoaHoc)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.luID_co_so)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.optLichThi)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmKeHoachMonChiTietList_New"
        Me.Text = "KẾ HOẠCH CHI TIẾT MÔN"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.chkChonTatCa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_mon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tsTuyChinhTongTiet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
