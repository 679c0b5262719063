Partial Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Global.PLANMAN.waitForm), True, True)
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMoLopVaPhanPhong))
        Me.RepositoryItemButtonEditChon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.cmbIn = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnDanhSachLopTinChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachLopTinChiKhongGv = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachLopHocPhanDuKienMo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachLopTinChiKemTheoGio = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachDiemDanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachDiemDanhVALLALIN = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnThoiKhoaBieuLopTinChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachLopHocPhan_TKB_BELTAREX = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTongHopSoLuongMoLopTheoKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnMauDangKySinhVienTTBV = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMauDangKySinhVienTTCD = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMauDangKySinhVienTTTN = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnMauDangKyGiangVienHDLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSoLuongSinhVienTTBVTaiMoiCS = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSoLuongSinhVienTTCDTaiMoiCS = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSoLuongSinhVienTTTNTaiMoiCS = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachGiangVienHDLSTaiMoiCS = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTongHopSinhVienTTBVTatCaCoSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTongHopSinhVienTTCDTatCaCoSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTongHopSinhVienTTTNTatCaCoSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachSinhVienThucTap = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachSinhVienThucTapTaiCoSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbChucNang = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnXoaLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnThemLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnChiaNhomTH = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnThemDotDangKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnTraLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPhanCaTheoKhoaHoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnPhanPhamViTuDong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnTachLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSaoChepLich = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTaoLopTinChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTaoLopTinChiPhiChinhQuy = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnXemNhanhLich = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnGuiYeuCauMoKhoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCaiDatTruongSuDung = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnXuatExcel = New System.Windows.Forms.ToolStripButton()
        Me.btnKhoa = New System.Windows.Forms.ToolStripButton()
        Me.btnSave = New System.Windows.Forms.ToolStripButton()
        Me.btnReload = New System.Windows.Forms.ToolStripButton()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.bgrvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.SegoeUI = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colID_mon_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_mon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colBo_mon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colKyHieu = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTenMon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTinChi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSo_tin_chi_lt = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSo_tin_chi_th = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colHe_so = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colHe_so_ngoai_gio = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTongTiet = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSoTietTuan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSoBuoiTrenTuan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bSoTiet = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colLyThuyet = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colBaiTap = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colThiNghiemThucHanh = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colBaiTapLon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colSTT = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colKhoaHoc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colChuongTrinh = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colChuyenNganh = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colChon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colLoai_lop = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luLoaiLop = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colKy_hieu_lop_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_lop_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colMienHoc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colisChangedHeSo = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colisHien_thi_tren_cong = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colisHien_thi_tren_cong_sv = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTu_nguyen = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colMa_cb = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colLock_lop_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_co_so = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luCoSoDaoTao = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colSoNhom = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colHeSoDuongXa = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colGiaoVien1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_lop_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_phong = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSi_so = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSi_so_hien_huu = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSo_sv_min = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSo_sv_max = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colCaHoc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luCaHoc = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTuTuan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colDenTuan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTuNgay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colDenNGay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colChanged = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colMainID_cb = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_phong = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colMainID_bm = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_dts = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_lops = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_lops = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmbNamHoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbHocKy = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTienTo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_cb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaCanBo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_bm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ckHienThiTatCa = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tabGiaoVien = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tab_GiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.chkHienThiGiaoVienMon = New System.Windows.Forms.CheckBox()
        Me.ckGiaoVien = New System.Windows.Forms.CheckBox()
        Me.tab_PhongHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcPhongHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tab_phamvi = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDaoTao = New DevExpress.XtraGrid.GridControl()
        Me.grvDaoTao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit_BoChon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcDaoTaoChuaChon = New DevExpress.XtraGrid.GridControl()
        Me.grvDaoTaoChuaChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit_Chon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCaiDatHienThi = New DevExpress.XtraEditors.SimpleButton()
        Me.panelCaiDatHienThi = New System.Windows.Forms.Panel()
        Me.scollCaiDatHienThi = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.ckPhamVi = New System.Windows.Forms.CheckBox()
        Me.chkHienThiLopMonCon = New System.Windows.Forms.CheckBox()
        Me.chkHienThiLopThucHanh = New System.Windows.Forms.CheckBox()
        Me.ckLopPhamViMon = New System.Windows.Forms.CheckBox()
        Me.chkChonAll = New System.Windows.Forms.CheckBox()
        Me.ckSoTiet = New System.Windows.Forms.CheckBox()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnShow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbKhoa = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbChuyenNganh = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbKhoaHoc = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdThucTap = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbHe = New System.Windows.Forms.ComboBox()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSiSoMax = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSiSoMaxTheoSiSoPhamVi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatGiaoVienChoSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenDotChoLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhoaLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMoKhoaLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAnLopTrenCong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHienThiCacLopLenCong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAnLopTrenCongSV = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHienThiCacLopLenCongSV = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenTinhChatLopSangLT = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenTinhChatLopSangTH = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenCacLopTinChiSangMonKhac = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenCoSoChoLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetSinhVienChuaDongHocPhiTheoDot = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatExcelDanhSachHuyLopDaNopTien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatDanhSachNopTienLopChuaHienThiTrenCong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenTinhChatLopHocLai = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaTinhChatLopHocLai = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDangKyTuDongChoSinhVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDangKyTuDongChoSinhVienCoKiemDuyet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDangKyTuDongChoSinhVienLopThucHanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetDanhSachDangKyNgoaiPhamVi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDuBaoTrungLichChoSinhVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXemDanhSachSinhVienDuBaoTrung = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTaoLopTinChiMonCon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaNhieuLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHuyLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChiaNhomThucHanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXacDinhLopLyThuyetThucHanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXemLichLopHanhChinh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThemSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThemSuKienChungChoNhieuLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraSoTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraTinChiToanBo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraSoTietVoiKeHoachMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuanHoaMonTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetTaiChinh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetUpdateGiaoVienGiangDayTheoLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetUpdatePhongHocTheoLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetTinhChatMonHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoHocPhan = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoGiangVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoLopHanhChinh = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnXoaLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChoPhepHienThiTrenCong = New DevExpress.XtraBars.BarButtonItem()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnChuanHoaPhamViMonTinChi = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RepositoryItemButtonEditChon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luLoaiLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luCoSoDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luCaHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.tabGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGiaoVien.SuspendLayout()
        Me.tab_GiaoVien.SuspendLayout()
        Me.tab_PhongHoc.SuspendLayout()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_phamvi.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grcDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit_BoChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDaoTaoChuaChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDaoTaoChuaChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit_Chon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.panelCaiDatHienThi.SuspendLayout()
        CType(Me.scollCaiDatHienThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scollCaiDatHienThi.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.cmdThucTap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemButtonEditChon
        '
        Me.RepositoryItemButtonEditChon.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.Remove
        Me.RepositoryItemButtonEditChon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.RepositoryItemButtonEditChon.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemButtonEditChon.Name = "RepositoryItemButtonEditChon"
        Me.RepositoryItemButtonEditChon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(15, 15)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnThoat, Me.cmbIn, Me.ToolStripSplitButton1, Me.cmbChucNang, Me.btnXuatExcel, Me.btnKhoa, Me.btnSave, Me.btnReload})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(1475, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnThoat
        '
        Me.btnThoat.Image = My.Resources.Resources.cancel_16x16
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(56, 22)
        Me.btnThoat.Text = "Thoát"
        Me.btnThoat.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'cmbIn
        '
        Me.cmbIn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDanhSachLopTinChi, Me.btnDanhSachLopTinChiKhongGv, Me.btnDanhSachLopHocPhanDuKienMo, Me.btnDanhSachLopTinChiKemTheoGio, Me.btnDanhSachDiemDanh, Me.btnDanhSachDiemDanhVALLALIN, Me.btnThoiKhoaBieuLopTinChi, Me.btnDanhSachLopHocPhan_TKB_BELTAREX, Me.btnTongHopSoLuongMoLopTheoKy})
        Me.cmbIn.Image = My.Resources.Resources.print_16x16
        Me.cmbIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmbIn.Name = "cmbIn"
        Me.cmbIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbIn.Size = New System.Drawing.Size(48, 22)
        Me.cmbIn.Text = "In"
        '
        'btnDanhSachLopTinChi
        '
        Me.btnDanhSachLopTinChi.Name = "btnDanhSachLopTinChi"
        Me.btnDanhSachLopTinChi.Size = New System.Drawing.Size(468, 22)
        Me.btnDanhSachLopTinChi.Text = "Danh sách lớp tín chỉ"
        '
        'btnDanhSachLopTinChiKhongGv
        '
        Me.btnDanhSachLopTinChiKhongGv.Name = "btnDanhSachLopTinChiKhongGv"
        Me.btnDanhSachLopTinChiKhongGv.Size = New System.Drawing.Size(468, 22)
        Me.btnDanhSachLopTinChiKhongGv.Text = "Danh sách lớp tín chỉ (mẫu không gv)"
        '
        'btnDanhSachLopHocPhanDuKienMo
        '
        Me.btnDanhSachLopHocPhanDuKienMo.Name = "btnDanhSachLopHocPhanDuKienMo"
        Me.btnDanhSachLopHocPhanDuKienMo.Size = New System.Drawing.Size(468, 22)
        Me.btnDanhSachLopHocPhanDuKienMo.Text = "Danh sách lớp tín chỉ dự kiến mở"
        '
        'btnDanhSachLopTinChiKemTheoGio
        '
        Me.btnDanhSachLopTinChiKemTheoGio.Name = "btnDanhSachLopTinChiKemTheoGio"
        Me.btnDanhSachLopTinChiKemTheoGio.Size = New System.Drawing.Size(468, 22)
        Me.btnDanhSachLopTinChiKemTheoGio.Text = "Danh sách lớp tín chỉ (kèm theo giờ giảng)"
        '
        'btnDanhSachDiemDanh
        '
        Me.btnDanhSachDiemDanh.Name = "btnDanhSachDiemDanh"
        Me.btnDanhSachDiemDanh.Size = New System.Drawing.Size(468, 22)
        Me.btnDanhSachDiemDanh.Text = "Danh sách điểm danh (tích chọn các lớp hoặc chọn theo khoa cần in)"
        '
        'btnDanhSachDiemDanhVALLALIN
        '
        Me.btnDanhSachDiemDanhVALLALIN.Name = "btnDanhSachDiemDanhVALLALIN"
        Me.btnDanhSachDiemDanhVALLALIN.Size = New System.Drawing.Size(468, 22)
        Me.btnDanhSachDiemDanhVALLALIN.Text = "Danh sách điểm danh VALLALIN (tích chọn các lớp hoặc chọn theo khoa cần in)"
        '
        'btnThoiKhoaBieuLopTinChi
        '
        Me.btnThoiKhoaBieuLopTinChi.Name = "btnThoiKhoaBieuLopTinChi"
        Me.btnThoiKhoaBieuLopTinChi.Size = New System.Drawing.Size(468, 22)
        Me.btnThoiKhoaBieuLopTinChi.Text = "Thời khóa biểu lớp tín chỉ (tích chọn các lớp cần in)"
        '
        'btnDanhSachLopHocPhan_TKB_BELTAREX
        '
        Me.btnDanhSachLopHocPhan_TKB_BELTAREX.Name = "btnDanhSachLopHocPhan_TKB_BELTAREX"
        Me.btnDanhSachLopHocPhan_TKB_BELTAREX.Size = New System.Drawing.Size(468, 22)
        Me.btnDanhSachLopHocPhan_TKB_BELTAREX.Tag = "BELTAREX"
        Me.btnDanhSachLopHocPhan_TKB_BELTAREX.Text = "Danh sách lớp học phần - TKB"
        '
        'btnTongHopSoLuongMoLopTheoKy
        '
        Me.btnTongHopSoLuongMoLopTheoKy.Name = "btnTongHopSoLuongMoLopTheoKy"
        Me.btnTongHopSoLuongMoLopTheoKy.Size = New System.Drawing.Size(468, 22)
        Me.btnTongHopSoLuongMoLopTheoKy.Text = "Tổng hợp số lượng sv theo môn cho kỳ mới"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMauDangKySinhVienTTBV, Me.btnMauDangKySinhVienTTCD, Me.btnMauDangKySinhVienTTTN, Me.btnMauDangKyGiangVienHDLS, Me.btnSoLuongSinhVienTTBVTaiMoiCS, Me.btnSoLuongSinhVienTTCDTaiMoiCS, Me.btnSoLuongSinhVienTTTNTaiMoiCS, Me.btnDanhSachGiangVienHDLSTaiMoiCS, Me.btnTongHopSinhVienTTBVTatCaCoSo, Me.btnTongHopSinhVienTTCDTatCaCoSo, Me.btnTongHopSinhVienTTTNTatCaCoSo, Me.btnDanhSachSinhVienThucTap, Me.btnDanhSachSinhVienThucTapTaiCoSo, Me.btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan})
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.print_16x16
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(84, 22)
        Me.ToolStripSplitButton1.Tag = "VELVORIA"
        Me.ToolStripSplitButton1.Text = "Thực tập"
        '
        'btnMauDangKySinhVienTTBV
        '
        Me.btnMauDangKySinhVienTTBV.Name = "btnMauDangKySinhVienTTBV"
        Me.btnMauDangKySinhVienTTBV.Size = New System.Drawing.Size(330, 22)
        Me.btnMauDangKySinhVienTTBV.Text = "Mẫu đăng ký sinh viên TTBV"
        '
        'btnMauDangKySinhVienTTCD
        '
        Me.btnMauDangKySinhVienTTCD.Name = "btnMauDangKySinhVienTTCD"
        Me.btnMauDangKySinhVienTTCD.Size = New System.Drawing.Size(330, 22)
        Me.btnMauDangKySinhVienTTCD.Text = "Mẫu đăng ký sinh viên TTCĐ"
        '
        'btnMauDangKySinhVienTTTN
        '
        Me.btnMauDangKySinhVienTTTN.Name = "btnMauDangKySinhVienTTTN"
        Me.btnMauDangKySinhVienTTTN.Size = New System.Drawing.Size(330, 22)
        Me.btnMauDangKySinhVienTTTN.Text = "Mẫu đăng ký sinh viên TTTN"
        '
        'btnMauDangKyGiangVienHDLS
        '
        Me.btnMauDangKyGiangVienHDLS.Name = "btnMauDangKyGiangVienHDLS"
        Me.btnMauDangKyGiangVienHDLS.Size = New System.Drawing.Size(330, 22)
        Me.btnMauDangKyGiangVienHDLS.Text = "Mẫu đăng ký giảng viên HDLS"
        '
        'btnSoLuongSinhVienTTBVTaiMoiCS
        '
        Me.btnSoLuongSinhVienTTBVTaiMoiCS.Name = "btnSoLuongSinhVienTTBVTaiMoiCS"
        Me.btnSoLuongSinhVienTTBVTaiMoiCS.Size = New System.Drawing.Size(330, 22)
        Me.btnSoLuongSinhVienTTBVTaiMoiCS.Text = "Số lượng sinh viên TTBV tại mỗi CSTH"
        '
        'btnSoLuongSinhVienTTCDTaiMoiCS
        '
        Me.btnSoLuongSinhVienTTCDTaiMoiCS.Name = "btnSoLuongSinhVienTTCDTaiMoiCS"
        Me.btnSoLuongSinhVienTTCDTaiMoiCS.Size = New System.Drawing.Size(330, 22)
        Me.btnSoLuongSinhVienTTCDTaiMoiCS.Text = "Số lượng sinh viên TTCĐ tại mỗi CSTH"
        '
        'btnSoLuongSinhVienTTTNTaiMoiCS
        '
        Me.btnSoLuongSinhVienTTTNTaiMoiCS.Name = "btnSoLuongSinhVienTTTNTaiMoiCS"
        Me.btnSoLuongSinhVienTTTNTaiMoiCS.Size = New System.Drawing.Size(330, 22)
        Me.btnSoLuongSinhVienTTTNTaiMoiCS.Text = "Số lượng sinh viên TTTN tại mỗi CSTH"
        '
        'btnDanhSachGiangVienHDLSTaiMoiCS
        '
        Me.btnDanhSachGiangVienHDLSTaiMoiCS.Name = "btnDanhSachGiangVienHDLSTaiMoiCS"
        Me.btnDanhSachGiangVienHDLSTaiMoiCS.Size = New System.Drawing.Size(330, 22)
        Me.btnDanhSachGiangVienHDLSTaiMoiCS.Text = "Danh sách giảng viên HDLS tại mỗi CSTH"
        '
        'btnTongHopSinhVienTTBVTatCaCoSo
        '
        Me.btnTongHopSinhVienTTBVTatCaCoSo.Name = "btnTongHopSinhVienTTBVTatCaCoSo"
        Me.btnTongHopSinhVienTTBVTatCaCoSo.Size = New System.Drawing.Size(330, 22)
        Me.btnTongHopSinhVienTTBVTatCaCoSo.Text = "Tổng hợp số lượng TTBV tại tất cả CSTH"
        '
        'btnTongHopSinhVienTTCDTatCaCoSo
        '
        Me.btnTongHopSinhVienTTCDTatCaCoSo.Name = "btnTongHopSinhVienTTCDTatCaCoSo"
        Me.btnTongHopSinhVienTTCDTatCaCoSo.Size = New System.Drawing.Size(330, 22)
        Me.btnTongHopSinhVienTTCDTatCaCoSo.Text = "Tổng hợp số lượng TTCĐ tại tất cả CSTH"
        '
        'btnTongHopSinhVienTTTNTatCaCoSo
        '
        Me.btnTongHopSinhVienTTTNTatCaCoSo.Name = "btnTongHopSinhVienTTTNTatCaCoSo"
        Me.btnTongHopSinhVienTTTNTatCaCoSo.Size = New System.Drawing.Size(330, 22)
        Me.btnTongHopSinhVienTTTNTatCaCoSo.Text = "Tổng hợp số lượng TTTN tại tất cả CSTH"
        '
        'btnDanhSachSinhVienThucTap
        '
        Me.btnDanhSachSinhVienThucTap.Name = "btnDanhSachSinhVienThucTap"
        Me.btnDanhSachSinhVienThucTap.Size = New System.Drawing.Size(330, 22)
        Me.btnDanhSachSinhVienThucTap.Text = "Danh sách sinh viên TTTN"
        '
        'btnDanhSachSinhVienThucTapTaiCoSo
        '
        Me.btnDanhSachSinhVienThucTapTaiCoSo.Name = "btnDanhSachSinhVienThucTapTaiCoSo"
        Me.btnDanhSachSinhVienThucTapTaiCoSo.Size = New System.Drawing.Size(330, 22)
        Me.btnDanhSachSinhVienThucTapTaiCoSo.Text = "Danh sách sinh viên TTTN tại mỗi CSTH"
        '
        'btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan
        '
        Me.btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan.Name = "btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan"
        Me.btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan.Size = New System.Drawing.Size(330, 22)
        Me.btnDanhSachSinhVienThucTapTaiCoSo_TruongDoan.Text = "Danh sách sinh viên trưởng nhóm - trưởng đoàn"
        '
        'cmbChucNang
        '
        Me.cmbChucNang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnXoaLop, Me.mnThemLop, Me.mnChiaNhomTH, Me.mnThemDotDangKy, Me.mnTraLog, Me.mnPhanCaTheoKhoaHoc, Me.mnPhanPhamViTuDong, Me.mnTachLop, Me.btnSaoChepLich, Me.btnTaoLopTinChi, Me.btnTaoLopTinChiPhiChinhQuy, Me.btnXemNhanhLich, Me.btnGuiYeuCauMoKhoa, Me.mnCaiDatTruongSuDung})
        Me.cmbChucNang.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbChucNang.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.cmbChucNang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmbChucNang.Name = "cmbChucNang"
        Me.cmbChucNang.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbChucNang.Size = New System.Drawing.Size(124, 22)
        Me.cmbChucNang.Text = "Chức năng khác"
        Me.cmbChucNang.ToolTipText = "Chức năng khác"
        '
        'mnXoaLop
        '
        Me.mnXoaLop.Image = My.Resources.Resources.cancel_16x16
        Me.mnXoaLop.Name = "mnXoaLop"
        Me.mnXoaLop.Size = New System.Drawing.Size(307, 22)
        Me.mnXoaLop.Text = "Xóa lớp"
        '
        'mnThemLop
        '
        Me.mnThemLop.Image = CType(resources.GetObject("mnThemLop.Image"), System.Drawing.Image)
        Me.mnThemLop.Name = "mnThemLop"
        Me.mnThemLop.Size = New System.Drawing.Size(307, 22)
        Me.mnThemLop.Text = "Thêm lớp"
        Me.mnThemLop.Visible = False
        '
        'mnChiaNhomTH
        '
        Me.mnChiaNhomTH.Image = My.Resources.Resources.squeeze_16x16
        Me.mnChiaNhomTH.Name = "mnChiaNhomTH"
        Me.mnChiaNhomTH.Size = New System.Drawing.Size(307, 22)
        Me.mnChiaNhomTH.Text = "Chia nhóm TH"
        '
        'mnThemDotDangKy
        '
        Me.mnThemDotDangKy.Image = My.Resources.Resources.add_16x16
        Me.mnThemDotDangKy.Name = "mnThemDotDangKy"
        Me.mnThemDotDangKy.Size = New System.Drawing.Size(307, 22)
        Me.mnThemDotDangKy.Text = "Thêm đợt đăng ký"
        Me.mnThemDotDangKy.Visible = False
        '
        'mnTraLog
        '
        Me.mnTraLog.Image = My.Resources.Resources.Search
        Me.mnTraLog.Name = "mnTraLog"
        Me.mnTraLog.Size = New System.Drawing.Size(307, 22)
        Me.mnTraLog.Text = "Tra log"
        '
        'mnPhanCaTheoKhoaHoc
        '
        Me.mnPhanCaTheoKhoaHoc.Image = My.Resources.Resources.ChuongTrinhDaoTao
        Me.mnPhanCaTheoKhoaHoc.Name = "mnPhanCaTheoKhoaHoc"
        Me.mnPhanCaTheoKhoaHoc.Size = New System.Drawing.Size(307, 22)
        Me.mnPhanCaTheoKhoaHoc.Text = "Phân ca học theo khóa"
        Me.mnPhanCaTheoKhoaHoc.Visible = False
        '
        'mnPhanPhamViTuDong
        '
        Me.mnPhanPhamViTuDong.Image = My.Resources.Resources.insert_16x16
        Me.mnPhanPhamViTuDong.Name = "mnPhanPhamViTuDong"
        Me.mnPhanPhamViTuDong.Size = New System.Drawing.Size(307, 22)
        Me.mnPhanPhamViTuDong.Text = "Phân phạm vi tự động"
        Me.mnPhanPhamViTuDong.Visible = False
        '
        'mnTachLop
        '
        Me.mnTachLop.Image = My.Resources.Resources.squeeze_16x16
        Me.mnTachLop.Name = "mnTachLop"
        Me.mnTachLop.Size = New System.Drawing.Size(307, 22)
        Me.mnTachLop.Text = "Tách lớp"
        Me.mnTachLop.Visible = False
        '
        'btnSaoChepLich
        '
        Me.btnSaoChepLich.Image = My.Resources.Resources.textbox_16x16
        Me.btnSaoChepLich.Name = "btnSaoChepLich"
        Me.btnSaoChepLich.Size = New System.Drawing.Size(307, 22)
        Me.btnSaoChepLich.Text = "Sao chép lịch"
        '
        'btnTaoLopTinChi
        '
        Me.btnTaoLopTinChi.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnTaoLopTinChi.Name = "btnTaoLopTinChi"
        Me.btnTaoLopTinChi.Size = New System.Drawing.Size(307, 22)
        Me.btnTaoLopTinChi.Text = "Thêm lớp tín chỉ"
        '
        'btnTaoLopTinChiPhiChinhQuy
        '
        Me.btnTaoLopTinChiPhiChinhQuy.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnTaoLopTinChiPhiChinhQuy.Name = "btnTaoLopTinChiPhiChinhQuy"
        Me.btnTaoLopTinChiPhiChinhQuy.Size = New System.Drawing.Size(307, 22)
        Me.btnTaoLopTinChiPhiChinhQuy.Text = "Thêm lớp tín chỉ phi chính quy"
        '
        'btnXemNhanhLich
        '
        Me.btnXemNhanhLich.Image = My.Resources.Resources.paste_16x16
        Me.btnXemNhanhLich.Name = "btnXemNhanhLich"
        Me.btnXemNhanhLich.Size = New System.Drawing.Size(307, 22)
        Me.btnXemNhanhLich.Text = "Xem nhanh lịch (tích chọn các lớp cần xem)"
        '
        'btnGuiYeuCauMoKhoa
        '
        Me.btnGuiYeuCauMoKhoa.Image = My.Resources.Resources.support_16x16
        Me.btnGuiYeuCauMoKhoa.Name = "btnGuiYeuCauMoKhoa"
        Me.btnGuiYeuCauMoKhoa.Size = New System.Drawing.Size(307, 22)
        Me.btnGuiYeuCauMoKhoa.Text = "Gửi yêu cầu mở khóa"
        '
        'mnCaiDatTruongSuDung
        '
        Me.mnCaiDatTruongSuDung.Image = My.Resources.Resources.design_16x16
        Me.mnCaiDatTruongSuDung.Name = "mnCaiDatTruongSuDung"
        Me.mnCaiDatTruongSuDung.Size = New System.Drawing.Size(307, 22)
        Me.mnCaiDatTruongSuDung.Text = "Cài đặt trường dữ liệu sử dụng"
        '
        'btnXuatExcel
        '
        Me.btnXuatExcel.Image = My.Resources.Resources.exporttoxlsx_16x16
        Me.btnXuatExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXuatExcel.Name = "btnXuatExcel"
        Me.btnXuatExcel.Size = New System.Drawing.Size(80, 22)
        Me.btnXuatExcel.Text = "Xuất excel"
        Me.btnXuatExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnKhoa
        '
        Me.btnKhoa.Image = My.Resources.Resources.lock
        Me.btnKhoa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnKhoa.Name = "btnKhoa"
        Me.btnKhoa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnKhoa.Size = New System.Drawing.Size(53, 22)
        Me.btnKhoa.Tag = ""
        Me.btnKhoa.Text = "Khóa"
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.save_16x16
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(46, 22)
        Me.btnSave.Text = "Lưu"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnReload
        '
        Me.btnReload.Image = My.Resources.Resources.reset_16x16
        Me.btnReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(80, 22)
        Me.btnReload.Text = "Tải dữ liệu"
        Me.btnReload.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'grcDanhSach
        '
        Me.grcDanhSach.AllowDrop = True
        Me.grcDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 33)
        Me.grcDanhSach.MainView = Me.bgrvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.luCoSoDaoTao, Me.luCaHoc, Me.luLoaiLop})
        Me.grcDanhSach.Size = New System.Drawing.Size(1115, 384)
        Me.grcDanhSach.TabIndex = 2
        Me.grcDanhSach.Tag = "False"
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.bgrvDanhSach, Me.grvDanhSach})
        '
        'bgrvDanhSach
        '
        Me.bgrvDanhSach.Appearance.EvenRow.BackColor = System.Drawing.Color.Gainsboro
        Me.bgrvDanhSach.Appearance.EvenRow.Options.UseBackColor = True
        Me.bgrvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.RoyalBlue
        Me.bgrvDanhSach.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.bgrvDanhSach.Appearance.FocusedCell.ForeColor = System.Drawing.Color.White
        Me.bgrvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.bgrvDanhSach.Appearance.FocusedCell.Options.UseForeColor = True
        Me.bgrvDanhSach.Appearance.FocusedRow.BackColor = System.Drawing.Color.RoyalBlue
        Me.bgrvDanhSach.Appearance.FocusedRow.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.bgrvDanhSach.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.bgrvDanhSach.Appearance.FocusedRow.Options.UseBackColor = True
        Me.bgrvDanhSach.Appearance.FocusedRow.Options.UseForeColor = True
        Me.bgrvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.SegoeUI, Me.bSoTiet, Me.GridBand1})
        Me.bgrvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colSo_tin_chi_th, Me.colSo_tin_chi_lt, Me.colID_mon, Me.colID_mon_tc, Me.colTenMon, Me.colID_lop_tc, Me.colTen_lop_tc, Me.colGiaoVien1, Me.colTuTuan, Me.colDenTuan, Me.colSTT, Me.colKyHieu, Me.colChuongTrinh, Me.colChuyenNganh, Me.colKhoaHoc, Me.colTinChi, Me.colMainID_cb, Me.colLyThuyet, Me.colBaiTap, Me.colThiNghiemThucHanh, Me.colBaiTapLon, Me.colTongTiet, Me.colTen_phong, Me.colChanged, Me.colSoBuoiTrenTuan, Me.colID_phong, Me.colMa_cb, Me.colSoTietTuan, Me.colMainID_bm, Me.colBo_mon, Me.colID_dts, Me.colTuNgay, Me.colDenNGay, Me.colID_lops, Me.colSo_sv_min, Me.colSo_sv_max, Me.colSoNhom, Me.colHe_so, Me.colMienHoc, Me.colHe_so_ngoai_gio, Me.colisChangedHeSo, Me.colTen_co_so, Me.colLoai_lop, Me.colTu_nguyen, Me.colChon, Me.colisHien_thi_tren_cong_sv, Me.colisHien_thi_tren_cong, Me.colSi_so, Me.colKy_hieu_lop_tc, Me.colHeSoDuongXa, Me.colSi_so_hien_huu, Me.colLock_lop_tc, Me.colTen_lops, Me.colCaHoc, Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3})
        Me.bgrvDanhSach.GridControl = Me.grcDanhSach
        Me.bgrvDanhSach.GroupPanelText = "Kéo, thả một hoặc nhiều cột để nhóm"
        Me.bgrvDanhSach.Name = "bgrvDanhSach"
        Me.bgrvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.bgrvDanhSach.OptionsView.AllowCellMerge = True
        Me.bgrvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.bgrvDanhSach.OptionsView.ShowGroupPanel = False
        '
        'SegoeUI
        '
        Me.SegoeUI.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.SegoeUI.AppearanceHeader.Options.UseFont = True
        Me.SegoeUI.AppearanceHeader.Options.UseTextOptions = True
        Me.SegoeUI.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SegoeUI.Caption = "Học phần"
        Me.SegoeUI.Columns.Add(Me.colID_mon_tc)
        Me.SegoeUI.Columns.Add(Me.colID_mon)
        Me.SegoeUI.Columns.Add(Me.colBo_mon)
        Me.SegoeUI.Columns.Add(Me.BandedGridColumn2)
        Me.SegoeUI.Columns.Add(Me.colKyHieu)
        Me.SegoeUI.Columns.Add(Me.colTenMon)
        Me.SegoeUI.Columns.Add(Me.colTinChi)
        Me.SegoeUI.Columns.Add(Me.colSo_tin_chi_lt)
        Me.SegoeUI.Columns.Add(Me.colSo_tin_chi_th)
        Me.SegoeUI.Columns.Add(Me.colHe_so)
        Me.SegoeUI.Columns.Add(Me.colHe_so_ngoai_gio)
        Me.SegoeUI.Columns.Add(Me.colTongTiet)
        Me.SegoeUI.Columns.Add(Me.colSoTietTuan)
        Me.SegoeUI.Columns.Add(Me.colSoBuoiTrenTuan)
        Me.SegoeUI.Name = "SegoeUI"
        Me.SegoeUI.VisibleIndex = 0
        Me.SegoeUI.Width = 551
        '
        'colID_mon_tc
        '
        Me.colID_mon_tc.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_mon_tc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_mon_tc.Caption = "ID_mon_tc"
        Me.colID_mon_tc.FieldName = "ID_mon_tc"
        Me.colID_mon_tc.Name = "colID_mon_tc"
        Me.colID_mon_tc.OptionsColumn.ReadOnly = True
        Me.colID_mon_tc.Tag = "ID_mon"
        '
        'colID_mon
        '
        Me.colID_mon.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_mon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_mon.Caption = "ID_mon"
        Me.colID_mon.FieldName = "ID_mon"
        Me.colID_mon.Name = "colID_mon"
        Me.colID_mon.Tag = "ID_mon"
        Me.colID_mon.ToolTip = "colID_mon"
        '
        'colBo_mon
        '
        Me.colBo_mon.AppearanceHeader.Options.UseTextOptions = True
        Me.colBo_mon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBo_mon.Caption = "Bộ môn"
        Me.colBo_mon.FieldName = "Bo_mon"
        Me.colBo_mon.Name = "colBo_mon"
        Me.colBo_mon.Tag = "ID_mon"
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn2.Caption = "TT"
        Me.BandedGridColumn2.FieldName = "TT"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn2.Visible = True
        Me.BandedGridColumn2.Width = 27
        '
        'colKyHieu
        '
        Me.colKyHieu.AppearanceHeader.Options.UseTextOptions = True
        Me.colKyHieu.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKyHieu.Caption = "Ký hiệu"
        Me.colKyHieu.FieldName = "Ky_hieu"
        Me.colKyHieu.Name = "colKyHieu"
        Me.colKyHieu.OptionsColumn.ReadOnly = True
        Me.colKyHieu.Tag = "ID_mon"
        Me.colKyHieu.Visible = True
        Me.colKyHieu.Width = 56
        '
        'colTenMon
        '
        Me.colTenMon.AppearanceHeader.Options.UseTextOptions = True
        Me.colTenMon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTenMon.Caption = "Tên môn"
        Me.colTenMon.FieldName = "Ten_mon"
        Me.colTenMon.Name = "colTenMon"
        Me.colTenMon.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.colTenMon.OptionsColumn.ReadOnly = True
        Me.colTenMon.Tag = "ID_mon"
        Me.colTenMon.Visible = True
        Me.colTenMon.Width = 56
        '
        'colTinChi
        '
        Me.colTinChi.AppearanceCell.Options.UseTextOptions = True
        Me.colTinChi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTinChi.AppearanceHeader.Options.UseTextOptions = True
        Me.colTinChi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTinChi.Caption = "Tín chỉ"
        Me.colTinChi.FieldName = "So_hoc_trinh"
        Me.colTinChi.Name = "colTinChi"
        Me.colTinChi.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTinChi.Tag = "ID_mon"
        Me.colTinChi.Visible = True
        Me.colTinChi.Width = 56
        '
        'colSo_tin_chi_lt
        '
        Me.colSo_tin_chi_lt.AppearanceCell.Options.UseTextOptions = True
        Me.colSo_tin_chi_lt.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_tin_chi_lt.AppearanceHeader.Options.UseTextOptions = True
        Me.colSo_tin_chi_lt.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_tin_chi_lt.Caption = "Tín chỉ lý thuyết"
        Me.colSo_tin_chi_lt.FieldName = "So_tin_chi_lt"
        Me.colSo_tin_chi_lt.Name = "colSo_tin_chi_lt"
        Me.colSo_tin_chi_lt.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSo_tin_chi_lt.Tag = "ID_mon"
        Me.colSo_tin_chi_lt.Visible = True
        '
        'colSo_tin_chi_th
        '
        Me.colSo_tin_chi_th.AppearanceCell.Options.UseTextOptions = True
        Me.colSo_tin_chi_th.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_tin_chi_th.AppearanceHeader.Options.UseTextOptions = True
        Me.colSo_tin_chi_th.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_tin_chi_th.Caption = "Tín chỉ thực hành"
        Me.colSo_tin_chi_th.FieldName = "So_tin_chi_th"
        Me.colSo_tin_chi_th.Name = "colSo_tin_chi_th"
        Me.colSo_tin_chi_th.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSo_tin_chi_th.Tag = "ID_mon"
        Me.colSo_tin_chi_th.Visible = True
        '
        'colHe_so
        '
        Me.colHe_so.AppearanceCell.Options.UseTextOptions = True
        Me.colHe_so.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHe_so.AppearanceHeader.Options.UseTextOptions = True
        Me.colHe_so.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHe_so.Caption = "Hệ số"
        Me.colHe_so.FieldName = "He_so"
        Me.colHe_so.Name = "colHe_so"
        Me.colHe_so.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colHe_so.Tag = "ID_mon"
        Me.colHe_so.Visible = True
        '
        'colHe_so_ngoai_gio
        '
        Me.colHe_so_ngoai_gio.AppearanceCell.Options.UseTextOptions = True
        Me.colHe_so_ngoai_gio.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHe_so_ngoai_gio.AppearanceHeader.Options.UseTextOptions = True
        Me.colHe_so_ngoai_gio.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHe_so_ngoai_gio.Caption = "Hệ số NG"
        Me.colHe_so_ngoai_gio.FieldName = "He_so_ngoai_gio"
        Me.colHe_so_ngoai_gio.Name = "colHe_so_ngoai_gio"
        Me.colHe_so_ngoai_gio.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colHe_so_ngoai_gio.Tag = "ID_mon"
        Me.colHe_so_ngoai_gio.ToolTip = "Hệ số ngoài giờ"
        Me.colHe_so_ngoai_gio.Visible = True
        '
        'colTongTiet
        '
        Me.colTongTiet.AppearanceCell.Options.UseTextOptions = True
        Me.colTongTiet.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTongTiet.AppearanceHeader.Options.UseTextOptions = True
        Me.colTongTiet.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTongTiet.Caption = "Tổng tiết"
        Me.colTongTiet.FieldName = "Tong_tiet"
        Me.colTongTiet.Name = "colTongTiet"
        Me.colTongTiet.OptionsColumn.ReadOnly = True
        Me.colTongTiet.Tag = "ID_mon"
        Me.colTongTiet.Visible = True
        Me.colTongTiet.Width = 56
        '
        'colSoTietTuan
        '
        Me.colSoTietTuan.AppearanceHeader.Options.UseTextOptions = True
        Me.colSoTietTuan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSoTietTuan.Caption = "Số tiết 1 buổi"
        Me.colSoTietTuan.FieldName = "So_tiet_buoi"
        Me.colSoTietTuan.Name = "colSoTietTuan"
        Me.colSoTietTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSoTietTuan.Tag = "ID_mon"
        '
        'colSoBuoiTrenTuan
        '
        Me.colSoBuoiTrenTuan.AppearanceHeader.Options.UseTextOptions = True
        Me.colSoBuoiTrenTuan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSoBuoiTrenTuan.Caption = "Số buổi/tuần"
        Me.colSoBuoiTrenTuan.FieldName = "So_buoi_tuan"
        Me.colSoBuoiTrenTuan.Name = "colSoBuoiTrenTuan"
        Me.colSoBuoiTrenTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSoBuoiTrenTuan.Tag = "ID_mon"
        Me.colSoBuoiTrenTuan.Width = 58
        '
        'bSoTiet
        '
        Me.bSoTiet.AppearanceHeader.Options.UseTextOptions = True
        Me.bSoTiet.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bSoTiet.Caption = "Số tiết"
        Me.bSoTiet.Columns.Add(Me.colLyThuyet)
        Me.bSoTiet.Columns.Add(Me.colBaiTap)
        Me.bSoTiet.Columns.Add(Me.colThiNghiemThucHanh)
        Me.bSoTiet.Columns.Add(Me.colBaiTapLon)
        Me.bSoTiet.Name = "bSoTiet"
        Me.bSoTiet.VisibleIndex = 1
        Me.bSoTiet.Width = 195
        '
        'colLyThuyet
        '
        Me.colLyThuyet.AppearanceCell.Options.UseTextOptions = True
        Me.colLyThuyet.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLyThuyet.AppearanceHeader.Options.UseTextOptions = True
        Me.colLyThuyet.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLyThuyet.Caption = "LT"
        Me.colLyThuyet.FieldName = "Ly_thuyet"
        Me.colLyThuyet.Name = "colLyThuyet"
        Me.colLyThuyet.OptionsColumn.ReadOnly = True
        Me.colLyThuyet.Tag = "ID_mon"
        Me.colLyThuyet.Visible = True
        Me.colLyThuyet.Width = 48
        '
        'colBaiTap
        '
        Me.colBaiTap.AppearanceCell.Options.UseTextOptions = True
        Me.colBaiTap.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBaiTap.AppearanceHeader.Options.UseTextOptions = True
        Me.colBaiTap.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBaiTap.Caption = "BT"
        Me.colBaiTap.FieldName = "Bai_tap"
        Me.colBaiTap.Name = "colBaiTap"
        Me.colBaiTap.OptionsColumn.ReadOnly = True
        Me.colBaiTap.Tag = "ID_mon"
        Me.colBaiTap.Visible = True
        Me.colBaiTap.Width = 48
        '
        'colThiNghiemThucHanh
        '
        Me.colThiNghiemThucHanh.AppearanceCell.Options.UseTextOptions = True
        Me.colThiNghiemThucHanh.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThiNghiemThucHanh.AppearanceHeader.Options.UseTextOptions = True
        Me.colThiNghiemThucHanh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThiNghiemThucHanh.Caption = "TN-TH"
        Me.colThiNghiemThucHanh.FieldName = "Thuc_hanh"
        Me.colThiNghiemThucHanh.Name = "colThiNghiemThucHanh"
        Me.colThiNghiemThucHanh.OptionsColumn.ReadOnly = True
        Me.colThiNghiemThucHanh.Tag = "ID_mon"
        Me.colThiNghiemThucHanh.Visible = True
        Me.colThiNghiemThucHanh.Width = 48
        '
        'colBaiTapLon
        '
        Me.colBaiTapLon.AppearanceCell.Options.UseTextOptions = True
        Me.colBaiTapLon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBaiTapLon.AppearanceHeader.Options.UseTextOptions = True
        Me.colBaiTapLon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBaiTapLon.Caption = "BTL"
        Me.colBaiTapLon.FieldName = "Bai_tap_lon"
        Me.colBaiTapLon.Name = "colBaiTapLon"
        Me.colBaiTapLon.OptionsColumn.ReadOnly = True
        Me.colBaiTapLon.Tag = "ID_mon"
        Me.colBaiTapLon.Visible = True
        Me.colBaiTapLon.Width = 51
        '
        'GridBand1
        '
        Me.GridBand1.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridBand1.AppearanceHeader.Options.UseFont = True
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = "Lớp tín chỉ"
        Me.GridBand1.Columns.Add(Me.colSTT)
        Me.GridBand1.Columns.Add(Me.colKhoaHoc)
        Me.GridBand1.Columns.Add(Me.colChuongTrinh)
        Me.GridBand1.Columns.Add(Me.colChuyenNganh)
        Me.GridBand1.Columns.Add(Me.colChon)
        Me.GridBand1.Columns.Add(Me.colLoai_lop)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn1)
        Me.GridBand1.Columns.Add(Me.colKy_hieu_lop_tc)
        Me.GridBand1.Columns.Add(Me.colTen_lop_tc)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn3)
        Me.GridBand1.Columns.Add(Me.colMienHoc)
        Me.GridBand1.Columns.Add(Me.colisChangedHeSo)
        Me.GridBand1.Columns.Add(Me.colisHien_thi_tren_cong)
        Me.GridBand1.Columns.Add(Me.colisHien_thi_tren_cong_sv)
        Me.GridBand1.Columns.Add(Me.colTu_nguyen)
        Me.GridBand1.Columns.Add(Me.colMa_cb)
        Me.GridBand1.Columns.Add(Me.colLock_lop_tc)
        Me.GridBand1.Columns.Add(Me.colTen_co_so)
        Me.GridBand1.Columns.Add(Me.colSoNhom)
        Me.GridBand1.Columns.Add(Me.colHeSoDuongXa)
        Me.GridBand1.Columns.Add(Me.colGiaoVien1)
        Me.GridBand1.Columns.Add(Me.colID_lop_tc)
        Me.GridBand1.Columns.Add(Me.colTen_phong)
        Me.GridBand1.Columns.Add(Me.colSi_so)
        Me.GridBand1.Columns.Add(Me.colSi_so_hien_huu)
        Me.GridBand1.Columns.Add(Me.colSo_sv_min)
        Me.GridBand1.Columns.Add(Me.colSo_sv_max)
        Me.GridBand1.Columns.Add(Me.colCaHoc)
        Me.GridBand1.Columns.Add(Me.colTuTuan)
        Me.GridBand1.Columns.Add(Me.colDenTuan)
        Me.GridBand1.Columns.Add(Me.colTuNgay)
        Me.GridBand1.Columns.Add(Me.colDenNGay)
        Me.GridBand1.Columns.Add(Me.colChanged)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 2
        Me.GridBand1.Width = 1705
        '
        'colSTT
        '
        Me.colSTT.AppearanceCell.Options.UseTextOptions = True
        Me.colSTT.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSTT.AppearanceHeader.Options.UseTextOptions = True
        Me.colSTT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSTT.Caption = "TT lớp"
        Me.colSTT.FieldName = "STT_Lop"
        Me.colSTT.Name = "colSTT"
        Me.colSTT.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSTT.OptionsColumn.ReadOnly = True
        Me.colSTT.Tag = "ID_mon"
        Me.colSTT.Width = 49
        '
        'colKhoaHoc
        '
        Me.colKhoaHoc.AppearanceCell.Options.UseTextOptions = True
        Me.colKhoaHoc.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colKhoaHoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colKhoaHoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKhoaHoc.Caption = "Khóa học"
        Me.colKhoaHoc.FieldName = "Khoa_hoc"
        Me.colKhoaHoc.Name = "colKhoaHoc"
        Me.colKhoaHoc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colKhoaHoc.OptionsColumn.ReadOnly = True
        Me.colKhoaHoc.Tag = "ID_mon"
        Me.colKhoaHoc.Width = 49
        '
        'colChuongTrinh
        '
        Me.colChuongTrinh.AppearanceHeader.Options.UseTextOptions = True
        Me.colChuongTrinh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChuongTrinh.Caption = "Chương trình"
        Me.colChuongTrinh.FieldName = "Chuong_trinh"
        Me.colChuongTrinh.Name = "colChuongTrinh"
        Me.colChuongTrinh.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colChuongTrinh.OptionsColumn.ReadOnly = True
        Me.colChuongTrinh.Tag = "ID_mon"
        Me.colChuongTrinh.ToolTip = "Ưu tiên khi xếp tự động cho chương trình có số lượng sinh viên học môn này nhiều"
        Me.colChuongTrinh.Width = 49
        '
        'colChuyenNganh
        '
        Me.colChuyenNganh.AppearanceHeader.Options.UseTextOptions = True
        Me.colChuyenNganh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChuyenNganh.Caption = "Chuyên ngành"
        Me.colChuyenNganh.FieldName = "Chuyen_nganh"
        Me.colChuyenNganh.Name = "colChuyenNganh"
        Me.colChuyenNganh.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colChuyenNganh.OptionsColumn.ReadOnly = True
        Me.colChuyenNganh.Tag = "ID_mon"
        Me.colChuyenNganh.ToolTip = "Ưu tiên khi xếp tự động cho chuyên ngành có số lượng sinh viên học môn này nhiều"
        Me.colChuyenNganh.Width = 49
        '
        'colChon
        '
        Me.colChon.AppearanceHeader.Options.UseTextOptions = True
        Me.colChon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChon.Caption = "Chọn"
        Me.colChon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colChon.Tag = "ID_mon"
        Me.colChon.Visible = True
        Me.colChon.Width = 45
        '
        'colLoai_lop
        '
        Me.colLoai_lop.AppearanceHeader.Options.UseTextOptions = True
        Me.colLoai_lop.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLoai_lop.Caption = "Loại"
        Me.colLoai_lop.FieldName = "Tinh_chat"
        Me.colLoai_lop.Name = "colLoai_lop"
        Me.colLoai_lop.Tag = "ID_mon"
        Me.colLoai_lop.Visible = True
        Me.colLoai_lop.Width = 52
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn1.Caption = "Tính chất"
        Me.BandedGridColumn1.ColumnEdit = Me.luLoaiLop
        Me.BandedGridColumn1.FieldName = "Loai_lop"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn1.Visible = True
        Me.BandedGridColumn1.Width = 63
        '
        'luLoaiLop
        '
        Me.luLoaiLop.AutoHeight = False
        Me.luLoaiLop.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luLoaiLop.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_loai", "Tên loại")})
        Me.luLoaiLop.DisplayMember = "Ten_loai"
        Me.luLoaiLop.Name = "luLoaiLop"
        Me.luLoaiLop.ValueMember = "ID_loai_lop"
        '
        'colKy_hieu_lop_tc
        '
        Me.colKy_hieu_lop_tc.AppearanceHeader.Options.UseTextOptions = True
        Me.colKy_hieu_lop_tc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKy_hieu_lop_tc.Caption = "Mã lớp tín chỉ"
        Me.colKy_hieu_lop_tc.FieldName = "Ky_hieu_lop_tc"
        Me.colKy_hieu_lop_tc.Name = "colKy_hieu_lop_tc"
        Me.colKy_hieu_lop_tc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colKy_hieu_lop_tc.Tag = "ID_mon"
        Me.colKy_hieu_lop_tc.Visible = True
        '
        'colTen_lop_tc
        '
        Me.colTen_lop_tc.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_lop_tc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_lop_tc.Caption = "Tên lớp tín chỉ"
        Me.colTen_lop_tc.FieldName = "Ten_lop_tc"
        Me.colTen_lop_tc.Name = "colTen_lop_tc"
        Me.colTen_lop_tc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTen_lop_tc.Tag = "ID_mon"
        Me.colTen_lop_tc.Visible = True
        Me.colTen_lop_tc.Width = 84
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn3.Caption = "CLC"
        Me.BandedGridColumn3.FieldName = "isLop_chat_luong_cao"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn3.Visible = True
        '
        'colMienHoc
        '
        Me.colMienHoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colMienHoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMienHoc.Caption = "Miễn học"
        Me.colMienHoc.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colMienHoc.FieldName = "is_MienHoc"
        Me.colMienHoc.Name = "colMienHoc"
        Me.colMienHoc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colMienHoc.Tag = "ID_mon"
        Me.colMienHoc.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.colMienHoc.Visible = True
        '
        'colisChangedHeSo
        '
        Me.colisChangedHeSo.AppearanceHeader.Options.UseTextOptions = True
        Me.colisChangedHeSo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colisChangedHeSo.Caption = "isChangedHeSo"
        Me.colisChangedHeSo.FieldName = "isChangedHeSo"
        Me.colisChangedHeSo.Name = "colisChangedHeSo"
        Me.colisChangedHeSo.Tag = "ID_mon"
        '
        'colisHien_thi_tren_cong
        '
        Me.colisHien_thi_tren_cong.AppearanceHeader.Options.UseTextOptions = True
        Me.colisHien_thi_tren_cong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colisHien_thi_tren_cong.Caption = "Hiển thị trên cổng gv"
        Me.colisHien_thi_tren_cong.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colisHien_thi_tren_cong.FieldName = "isHien_thi_tren_cong"
        Me.colisHien_thi_tren_cong.Name = "colisHien_thi_tren_cong"
        Me.colisHien_thi_tren_cong.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colisHien_thi_tren_cong.Tag = "ID_mon"
        Me.colisHien_thi_tren_cong.Visible = True
        Me.colisHien_thi_tren_cong.Width = 70
        '
        'colisHien_thi_tren_cong_sv
        '
        Me.colisHien_thi_tren_cong_sv.AppearanceHeader.Options.UseTextOptions = True
        Me.colisHien_thi_tren_cong_sv.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colisHien_thi_tren_cong_sv.Caption = "Hiển thị trên cổng sv"
        Me.colisHien_thi_tren_cong_sv.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colisHien_thi_tren_cong_sv.FieldName = "isHien_thi_tren_cong_sv"
        Me.colisHien_thi_tren_cong_sv.Name = "colisHien_thi_tren_cong_sv"
        Me.colisHien_thi_tren_cong_sv.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colisHien_thi_tren_cong_sv.Tag = "ID_mon"
        Me.colisHien_thi_tren_cong_sv.Visible = True
        '
        'colTu_nguyen
        '
        Me.colTu_nguyen.AppearanceHeader.Options.UseTextOptions = True
        Me.colTu_nguyen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTu_nguyen.Caption = "Lớp mở tự nguyện"
        Me.colTu_nguyen.FieldName = "Tu_nguyen"
        Me.colTu_nguyen.Name = "colTu_nguyen"
        Me.colTu_nguyen.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTu_nguyen.Tag = "ID_mon"
        Me.colTu_nguyen.Visible = True
        '
        'colMa_cb
        '
        Me.colMa_cb.AppearanceHeader.Options.UseTextOptions = True
        Me.colMa_cb.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMa_cb.Caption = "Mã GV"
        Me.colMa_cb.FieldName = "Ma_cb"
        Me.colMa_cb.Name = "colMa_cb"
        Me.colMa_cb.OptionsColumn.AllowEdit = False
        Me.colMa_cb.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colMa_cb.OptionsColumn.ReadOnly = True
        Me.colMa_cb.Tag = "ID_mon"
        Me.colMa_cb.Width = 49
        '
        'colLock_lop_tc
        '
        Me.colLock_lop_tc.AppearanceHeader.Options.UseTextOptions = True
        Me.colLock_lop_tc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLock_lop_tc.Caption = "Khóa"
        Me.colLock_lop_tc.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colLock_lop_tc.FieldName = "Lock_lop_tc"
        Me.colLock_lop_tc.Name = "colLock_lop_tc"
        Me.colLock_lop_tc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colLock_lop_tc.Visible = True
        '
        'colTen_co_so
        '
        Me.colTen_co_so.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_co_so.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_co_so.Caption = "Tên cơ sở"
        Me.colTen_co_so.ColumnEdit = Me.luCoSoDaoTao
        Me.colTen_co_so.FieldName = "ID_co_so"
        Me.colTen_co_so.Name = "colTen_co_so"
        Me.colTen_co_so.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTen_co_so.Tag = "ID_mon"
        Me.colTen_co_so.Visible = True
        Me.colTen_co_so.Width = 56
        '
        'luCoSoDaoTao
        '
        Me.luCoSoDaoTao.AutoHeight = False
        Me.luCoSoDaoTao.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luCoSoDaoTao.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_co_so", "Mã cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở")})
        Me.luCoSoDaoTao.DisplayMember = "Ten_co_so"
        Me.luCoSoDaoTao.Name = "luCoSoDaoTao"
        Me.luCoSoDaoTao.ValueMember = "ID_co_so"
        '
        'colSoNhom
        '
        Me.colSoNhom.AppearanceCell.Options.UseTextOptions = True
        Me.colSoNhom.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSoNhom.AppearanceHeader.Options.UseTextOptions = True
        Me.colSoNhom.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSoNhom.Caption = "Số nhóm TH"
        Me.colSoNhom.FieldName = "So_nhom"
        Me.colSoNhom.Name = "colSoNhom"
        Me.colSoNhom.OptionsColumn.AllowEdit = False
        Me.colSoNhom.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSoNhom.OptionsColumn.ReadOnly = True
        Me.colSoNhom.Tag = "ID_mon"
        Me.colSoNhom.Visible = True
        '
        'colHeSoDuongXa
        '
        Me.colHeSoDuongXa.AppearanceCell.Options.UseTextOptions = True
        Me.colHeSoDuongXa.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHeSoDuongXa.AppearanceHeader.Options.UseTextOptions = True
        Me.colHeSoDuongXa.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHeSoDuongXa.Caption = "Hệ số đường xa"
        Me.colHeSoDuongXa.FieldName = "HeSoDuongXa"
        Me.colHeSoDuongXa.Name = "colHeSoDuongXa"
        Me.colHeSoDuongXa.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colHeSoDuongXa.Visible = True
        '
        'colGiaoVien1
        '
        Me.colGiaoVien1.AppearanceHeader.Options.UseTextOptions = True
        Me.colGiaoVien1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGiaoVien1.Caption = "Giáo viên"
        Me.colGiaoVien1.FieldName = "Ho_ten"
        Me.colGiaoVien1.Name = "colGiaoVien1"
        Me.colGiaoVien1.OptionsColumn.AllowEdit = False
        Me.colGiaoVien1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colGiaoVien1.OptionsColumn.ReadOnly = True
        Me.colGiaoVien1.Tag = "ID_mon"
        Me.colGiaoVien1.Visible = True
        Me.colGiaoVien1.Width = 49
        '
        'colID_lop_tc
        '
        Me.colID_lop_tc.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_lop_tc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_lop_tc.Caption = "colID_lop_tc"
        Me.colID_lop_tc.FieldName = "ID_lop_tc"
        Me.colID_lop_tc.Name = "colID_lop_tc"
        Me.colID_lop_tc.OptionsColumn.ReadOnly = True
        Me.colID_lop_tc.Tag = "ID_mon"
        '
        'colTen_phong
        '
        Me.colTen_phong.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_phong.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_phong.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_phong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_phong.Caption = "Phòng học"
        Me.colTen_phong.FieldName = "Ten_phong"
        Me.colTen_phong.Name = "colTen_phong"
        Me.colTen_phong.OptionsColumn.AllowEdit = False
        Me.colTen_phong.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTen_phong.OptionsColumn.ReadOnly = True
        Me.colTen_phong.Tag = "ID_mon"
        Me.colTen_phong.Visible = True
        Me.colTen_phong.Width = 78
        '
        'colSi_so
        '
        Me.colSi_so.AppearanceCell.Options.UseTextOptions = True
        Me.colSi_so.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSi_so.AppearanceHeader.Options.UseTextOptions = True
        Me.colSi_so.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSi_so.Caption = "Sĩ số dự kiến"
        Me.colSi_so.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSi_so.FieldName = "Si_so"
        Me.colSi_so.Name = "colSi_so"
        Me.colSi_so.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSi_so.Tag = "ID_mon"
        Me.colSi_so.Visible = True
        Me.colSi_so.Width = 54
        '
        'colSi_so_hien_huu
        '
        Me.colSi_so_hien_huu.AppearanceCell.Options.UseTextOptions = True
        Me.colSi_so_hien_huu.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSi_so_hien_huu.AppearanceHeader.Options.UseTextOptions = True
        Me.colSi_so_hien_huu.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSi_so_hien_huu.Caption = "Sĩ số hiện hữu"
        Me.colSi_so_hien_huu.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSi_so_hien_huu.FieldName = "Si_so_hien_huu"
        Me.colSi_so_hien_huu.Name = "colSi_so_hien_huu"
        Me.colSi_so_hien_huu.OptionsColumn.AllowEdit = False
        Me.colSi_so_hien_huu.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSi_so_hien_huu.Visible = True
        '
        'colSo_sv_min
        '
        Me.colSo_sv_min.AppearanceCell.Options.UseTextOptions = True
        Me.colSo_sv_min.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_sv_min.AppearanceHeader.Options.UseTextOptions = True
        Me.colSo_sv_min.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_sv_min.Caption = "Số sv min"
        Me.colSo_sv_min.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSo_sv_min.FieldName = "So_sv_min"
        Me.colSo_sv_min.Name = "colSo_sv_min"
        Me.colSo_sv_min.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSo_sv_min.Tag = "ID_mon"
        Me.colSo_sv_min.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.colSo_sv_min.Visible = True
        '
        'colSo_sv_max
        '
        Me.colSo_sv_max.AppearanceCell.Options.UseTextOptions = True
        Me.colSo_sv_max.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_sv_max.AppearanceHeader.Options.UseTextOptions = True
        Me.colSo_sv_max.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_sv_max.Caption = "Số sv max"
        Me.colSo_sv_max.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSo_sv_max.FieldName = "So_sv_max"
        Me.colSo_sv_max.Name = "colSo_sv_max"
        Me.colSo_sv_max.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSo_sv_max.Tag = "ID_mon"
        Me.colSo_sv_max.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.colSo_sv_max.Visible = True
        Me.colSo_sv_max.Width = 92
        '
        'colCaHoc
        '
        Me.colCaHoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colCaHoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCaHoc.Caption = "Ca"
        Me.colCaHoc.ColumnEdit = Me.luCaHoc
        Me.colCaHoc.FieldName = "Ca_hoc"
        Me.colCaHoc.Name = "colCaHoc"
        Me.colCaHoc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colCaHoc.Visible = True
        Me.colCaHoc.Width = 63
        '
        'luCaHoc
        '
        Me.luCaHoc.AutoHeight = False
        Me.luCaHoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luCaHoc.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_ca", "Ca")})
        Me.luCaHoc.DisplayMember = "Ten_ca"
        Me.luCaHoc.Name = "luCaHoc"
        Me.luCaHoc.ValueMember = "Ca"
        '
        'colTuTuan
        '
        Me.colTuTuan.AppearanceCell.Options.UseTextOptions = True
        Me.colTuTuan.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTuTuan.AppearanceHeader.Options.UseTextOptions = True
        Me.colTuTuan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTuTuan.Caption = "Từ Tuần"
        Me.colTuTuan.FieldName = "Tu_tuan"
        Me.colTuTuan.Name = "colTuTuan"
        Me.colTuTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTuTuan.OptionsColumn.ReadOnly = True
        Me.colTuTuan.Tag = "ID_mon"
        Me.colTuTuan.Visible = True
        Me.colTuTuan.Width = 49
        '
        'colDenTuan
        '
        Me.colDenTuan.AppearanceCell.Options.UseTextOptions = True
        Me.colDenTuan.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDenTuan.AppearanceHeader.Options.UseTextOptions = True
        Me.colDenTuan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDenTuan.Caption = "Đến tuần"
        Me.colDenTuan.FieldName = "Den_tuan"
        Me.colDenTuan.Name = "colDenTuan"
        Me.colDenTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colDenTuan.OptionsColumn.ReadOnly = True
        Me.colDenTuan.Tag = "ID_mon"
        Me.colDenTuan.Visible = True
        Me.colDenTuan.Width = 50
        '
        'colTuNgay
        '
        Me.colTuNgay.AppearanceHeader.Options.UseTextOptions = True
        Me.colTuNgay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTuNgay.Caption = "Từ ngày"
        Me.colTuNgay.FieldName = "Tu_ngay"
        Me.colTuNgay.Name = "colTuNgay"
        Me.colTuNgay.OptionsColumn.ReadOnly = True
        Me.colTuNgay.Tag = "ID_mon"
        Me.colTuNgay.Visible = True
        '
        'colDenNGay
        '
        Me.colDenNGay.AppearanceHeader.Options.UseTextOptions = True
        Me.colDenNGay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDenNGay.Caption = "Đến ngày"
        Me.colDenNGay.FieldName = "Den_ngay"
        Me.colDenNGay.Name = "colDenNGay"
        Me.colDenNGay.OptionsColumn.ReadOnly = True
        Me.colDenNGay.Tag = "ID_mon"
        Me.colDenNGay.Visible = True
        '
        'colChanged
        '
        Me.colChanged.AppearanceHeader.Options.UseTextOptions = True
        Me.colChanged.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChanged.Caption = "Changed"
        Me.colChanged.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChanged.FieldName = "Changed"
        Me.colChanged.Name = "colChanged"
        Me.colChanged.OptionsColumn.ReadOnly = True
        Me.colChanged.Tag = "ID_mon"
        Me.colChanged.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'colMainID_cb
        '
        Me.colMainID_cb.AppearanceHeader.Options.UseTextOptions = True
        Me.colMainID_cb.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMainID_cb.Caption = "colID_cb"
        Me.colMainID_cb.FieldName = "ID_cb"
        Me.colMainID_cb.Name = "colMainID_cb"
        Me.colMainID_cb.OptionsColumn.ReadOnly = True
        Me.colMainID_cb.Tag = "ID_mon"
        '
        'colID_phong
        '
        Me.colID_phong.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_phong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_phong.Caption = "BandedGridColumn1"
        Me.colID_phong.FieldName = "ID_phong"
        Me.colID_phong.Name = "colID_phong"
        Me.colID_phong.Tag = "ID_mon"
        '
        'colMainID_bm
        '
        Me.colMainID_bm.AppearanceHeader.Options.UseTextOptions = True
        Me.colMainID_bm.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMainID_bm.Caption = "ID_bm"
        Me.colMainID_bm.FieldName = "ID_bm"
        Me.colMainID_bm.Name = "colMainID_bm"
        Me.colMainID_bm.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colMainID_bm.Tag = "ID_mon"
        '
        'colID_dts
        '
        Me.colID_dts.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_dts.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_dts.Caption = "ID_dts"
        Me.colID_dts.FieldName = "ID_dts"
        Me.colID_dts.Name = "colID_dts"
        Me.colID_dts.Tag = "ID_mon"
        '
        'colID_lops
        '
        Me.colID_lops.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_lops.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_lops.Caption = "ID_lops"
        Me.colID_lops.FieldName = "ID_lops"
        Me.colID_lops.Name = "colID_lops"
        Me.colID_lops.Tag = "ID_mon"
        '
        'colTen_lops
        '
        Me.colTen_lops.Caption = "Phạm vi lớp HC"
        Me.colTen_lops.FieldName = "Ten_lops"
        Me.colTen_lops.MinWidth = 25
        Me.colTen_lops.Name = "colTen_lops"
        Me.colTen_lops.Width = 94
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupPanelText = "Kéo, thả một hoặc nhiều cột để nhóm"
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsView.AllowCellMerge = True
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.FieldName = "ID_mon"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Tên học phần"
        Me.GridColumn2.FieldName = "Ten_mon"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Chi tiết số lượng"
        Me.GridColumn3.FieldName = "Chi_tiet_so_luong"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Mã học phần"
        Me.GridColumn4.FieldName = "Ky_hieu"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Dự kiến"
        Me.GridColumn5.FieldName = "Du_doan"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Thực mở"
        Me.GridColumn6.FieldName = "Thuc_mo"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        '
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(169, 2)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(97, 21)
        Me.cmbNamHoc.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(105, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Năm học:"
        '
        'cmbHocKy
        '
        Me.cmbHocKy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHocKy.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbHocKy.FormattingEnabled = True
        Me.cmbHocKy.Location = New System.Drawing.Point(56, 2)
        Me.cmbHocKy.Name = "cmbHocKy"
        Me.cmbHocKy.Size = New System.Drawing.Size(43, 21)
        Me.cmbHocKy.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Học kỳ:"
        '
        'txtTienTo
        '
        Me.txtTienTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTienTo.Location = New System.Drawing.Point(629, 830)
        Me.txtTienTo.Name = "txtTienTo"
        Me.txtTienTo.Size = New System.Drawing.Size(45, 21)
        Me.txtTienTo.TabIndex = 8
        Me.txtTienTo.Text = "CC"
        Me.txtTienTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTienTo.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(477, 835)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tiền tố tên lớp tc:"
        Me.Label3.Visible = False
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(4, 28)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(346, 380)
        Me.grcGiaoVien.TabIndex = 9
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
        Me.colMaCanBo.AppearanceHeader.Options.UseTextOptions = True
        Me.colMaCanBo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMaCanBo.Caption = "Mã cán bộ"
        Me.colMaCanBo.FieldName = "Ma_cb"
        Me.colMaCanBo.Name = "colMaCanBo"
        Me.colMaCanBo.Visible = True
        Me.colMaCanBo.VisibleIndex = 0
        '
        'colHoTen
        '
        Me.colHoTen.AppearanceHeader.Options.UseTextOptions = True
        Me.colHoTen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHoTen.Caption = "Họ tên"
        Me.colHoTen.FieldName = "Ho_ten"
        Me.colHoTen.Name = "colHoTen"
        Me.colHoTen.Visible = True
        Me.colHoTen.VisibleIndex = 1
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
        Me.GridColumn11.VisibleIndex = 2
        '
        'ckHienThiTatCa
        '
        Me.ckHienThiTatCa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckHienThiTatCa.AutoSize = True
        Me.ckHienThiTatCa.Location = New System.Drawing.Point(430, 146)
        Me.ckHienThiTatCa.Name = "ckHienThiTatCa"
        Me.ckHienThiTatCa.Size = New System.Drawing.Size(143, 17)
        Me.ckHienThiTatCa.TabIndex = 10
        Me.ckHienThiTatCa.Text = "Hiển thị chi tiết kế hoạch"
        Me.ckHienThiTatCa.UseVisualStyleBackColor = True
        Me.ckHienThiTatCa.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tabGiaoVien)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 441)
        Me.Panel1.TabIndex = 11
        '
        'tabGiaoVien
        '
        Me.tabGiaoVien.Controls.Add(Me.tab_GiaoVien)
        Me.tabGiaoVien.Controls.Add(Me.tab_PhongHoc)
        Me.tabGiaoVien.Controls.Add(Me.tab_phamvi)
        Me.tabGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.tabGiaoVien.Name = "tabGiaoVien"
        Me.tabGiaoVien.PageProperties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.Text
        Me.tabGiaoVien.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tab_GiaoVien, Me.tab_PhongHoc, Me.tab_phamvi})
        Me.tabGiaoVien.RegularSize = New System.Drawing.Size(350, 441)
        Me.tabGiaoVien.SelectedPage = Me.tab_GiaoVien
        Me.tabGiaoVien.Size = New System.Drawing.Size(350, 441)
        Me.tabGiaoVien.TabIndex = 15
        Me.tabGiaoVien.Text = "Giáo viên"
        '
        'tab_GiaoVien
        '
        Me.tab_GiaoVien.Caption = "Giáo viên"
        Me.tab_GiaoVien.Controls.Add(Me.chkHienThiGiaoVienMon)
        Me.tab_GiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tab_GiaoVien.Controls.Add(Me.ckGiaoVien)
        Me.tab_GiaoVien.Name = "tab_GiaoVien"
        Me.tab_GiaoVien.Size = New System.Drawing.Size(350, 412)
        '
        'chkHienThiGiaoVienMon
        '
        Me.chkHienThiGiaoVienMon.AutoSize = True
        Me.chkHienThiGiaoVienMon.BackColor = System.Drawing.Color.Transparent
        Me.chkHienThiGiaoVienMon.Location = New System.Drawing.Point(171, 7)
        Me.chkHienThiGiaoVienMon.Name = "chkHienThiGiaoVienMon"
        Me.chkHienThiGiaoVienMon.Size = New System.Drawing.Size(147, 17)
        Me.chkHienThiGiaoVienMon.TabIndex = 12
        Me.chkHienThiGiaoVienMon.Text = "Chỉ hiển thị gv thuộc môn"
        Me.chkHienThiGiaoVienMon.UseVisualStyleBackColor = False
        '
        'ckGiaoVien
        '
        Me.ckGiaoVien.AutoSize = True
        Me.ckGiaoVien.BackColor = System.Drawing.Color.Transparent
        Me.ckGiaoVien.Checked = True
        Me.ckGiaoVien.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckGiaoVien.Location = New System.Drawing.Point(4, 7)
        Me.ckGiaoVien.Name = "ckGiaoVien"
        Me.ckGiaoVien.Size = New System.Drawing.Size(162, 17)
        Me.ckGiaoVien.TabIndex = 11
        Me.ckGiaoVien.Text = "Chỉ hiển thị gv thuộc bộ môn"
        Me.ckGiaoVien.UseVisualStyleBackColor = False
        '
        'tab_PhongHoc
        '
        Me.tab_PhongHoc.Caption = "Phòng học"
        Me.tab_PhongHoc.Controls.Add(Me.grcPhongHoc)
        Me.tab_PhongHoc.Name = "tab_PhongHoc"
        Me.tab_PhongHoc.Size = New System.Drawing.Size(350, 412)
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(350, 412)
        Me.grcPhongHoc.TabIndex = 10
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn12, Me.GridColumn9, Me.GridColumn18})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.GroupCount = 1
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn12, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "GridColumn7"
        Me.GridColumn7.FieldName = "ID_phong"
        Me.GridColumn7.Name = "GridColumn7"
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Tên phòng"
        Me.GridColumn8.FieldName = "So_phong"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Tên nhà"
        Me.GridColumn12.FieldName = "Ten_nha"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 2
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Loại phòng"
        Me.GridColumn9.FieldName = "Ten_loai_phong"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Sức chứa"
        Me.GridColumn18.FieldName = "Suc_chua"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 2
        '
        'tab_phamvi
        '
        Me.tab_phamvi.Caption = "Phạm vi"
        Me.tab_phamvi.Controls.Add(Me.SplitContainerControl1)
        Me.tab_phamvi.Name = "tab_phamvi"
        Me.tab_phamvi.Size = New System.Drawing.Size(350, 412)
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDaoTao)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcDaoTaoChuaChon)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(350, 412)
        Me.SplitContainerControl1.SplitterPosition = 171
        Me.SplitContainerControl1.TabIndex = 12
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'grcDaoTao
        '
        Me.grcDaoTao.AllowDrop = True
        Me.grcDaoTao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDaoTao.Location = New System.Drawing.Point(0, 0)
        Me.grcDaoTao.MainView = Me.grvDaoTao
        Me.grcDaoTao.Name = "grcDaoTao"
        Me.grcDaoTao.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit_BoChon})
        Me.grcDaoTao.Size = New System.Drawing.Size(350, 171)
        Me.grcDaoTao.TabIndex = 11
        Me.grcDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTao})
        '
        'grvDaoTao
        '
        Me.grvDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn10, Me.GridColumn13, Me.GridColumn14, Me.GridColumn16, Me.GridColumn17, Me.GridColumn15, Me.GridColumn19, Me.GridColumn25})
        Me.grvDaoTao.GridControl = Me.grcDaoTao
        Me.grvDaoTao.GroupCount = 1
        Me.grvDaoTao.Name = "grvDaoTao"
        Me.grvDaoTao.OptionsView.ShowAutoFilterRow = True
        Me.grvDaoTao.OptionsView.ShowGroupedColumns = True
        Me.grvDaoTao.OptionsView.ShowGroupPanel = False
        Me.grvDaoTao.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn13, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "GridColumn7"
        Me.GridColumn10.FieldName = "ID_dt"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Tag = "Chuyen_nganh"
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Hệ"
        Me.GridColumn13.FieldName = "Ten_he"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.ReadOnly = True
        Me.GridColumn13.Tag = "Chuyen_nganh"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 1
        Me.GridColumn13.Width = 47
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Khóa"
        Me.GridColumn14.FieldName = "Khoa_hoc"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.Tag = "Chuyen_nganh"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 2
        Me.GridColumn14.Width = 47
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Chuyên ngành"
        Me.GridColumn16.FieldName = "Chuyen_nganh"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.ReadOnly = True
        Me.GridColumn16.Tag = "Chuyen_nganh"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 4
        Me.GridColumn16.Width = 65
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Tên lớp"
        Me.GridColumn17.FieldName = "Ten_lop"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.ReadOnly = True
        Me.GridColumn17.Tag = "Chuyen_nganh"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 5
        Me.GridColumn17.Width = 47
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Bỏ phạm vi"
        Me.GridColumn15.ColumnEdit = Me.RepositoryItemButtonEdit_BoChon
        Me.GridColumn15.FieldName = "Chon"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn15.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn15.Tag = "Chuyen_nganh"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 6
        Me.GridColumn15.Width = 51
        '
        'RepositoryItemButtonEdit_BoChon
        '
        Me.RepositoryItemButtonEdit_BoChon.AutoHeight = False
        Me.RepositoryItemButtonEdit_BoChon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right)})
        Me.RepositoryItemButtonEdit_BoChon.Name = "RepositoryItemButtonEdit_BoChon"
        Me.RepositoryItemButtonEdit_BoChon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Khoa"
        Me.GridColumn19.FieldName = "Ten_khoa"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 3
        Me.GridColumn19.Width = 47
        '
        'GridColumn25
        '
        Me.GridColumn25.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn25.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn25.Caption = "Chọn"
        Me.GridColumn25.FieldName = "Chon"
        Me.GridColumn25.MinWidth = 10
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.OptionsColumn.FixedWidth = True
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 0
        Me.GridColumn25.Width = 40
        '
        'grcDaoTaoChuaChon
        '
        Me.grcDaoTaoChuaChon.AllowDrop = True
        Me.grcDaoTaoChuaChon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDaoTaoChuaChon.Location = New System.Drawing.Point(0, 0)
        Me.grcDaoTaoChuaChon.MainView = Me.grvDaoTaoChuaChon
        Me.grcDaoTaoChuaChon.Name = "grcDaoTaoChuaChon"
        Me.grcDaoTaoChuaChon.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit_Chon})
        Me.grcDaoTaoChuaChon.Size = New System.Drawing.Size(350, 231)
        Me.grcDaoTaoChuaChon.TabIndex = 12
        Me.grcDaoTaoChuaChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTaoChuaChon})
        '
        'grvDaoTaoChuaChon
        '
        Me.grvDaoTaoChuaChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn27, Me.GridColumn26, Me.GridColumn28})
        Me.grvDaoTaoChuaChon.GridControl = Me.grcDaoTaoChuaChon
        Me.grvDaoTaoChuaChon.GroupCount = 1
        Me.grvDaoTaoChuaChon.Name = "grvDaoTaoChuaChon"
        Me.grvDaoTaoChuaChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDaoTaoChuaChon.OptionsView.ShowGroupedColumns = True
        Me.grvDaoTaoChuaChon.OptionsView.ShowGroupPanel = False
        Me.grvDaoTaoChuaChon.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn21, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "GridColumn7"
        Me.GridColumn20.FieldName = "ID_dt"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Tag = "Chuyen_nganh"
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Hệ"
        Me.GridColumn21.FieldName = "Ten_he"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.ReadOnly = True
        Me.GridColumn21.Tag = "Chuyen_nganh"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 1
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "Khóa"
        Me.GridColumn22.FieldName = "Khoa_hoc"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.ReadOnly = True
        Me.GridColumn22.Tag = "Chuyen_nganh"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 2
        Me.GridColumn22.Width = 49
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "Chuyên ngành"
        Me.GridColumn23.FieldName = "Chuyen_nganh"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.ReadOnly = True
        Me.GridColumn23.Tag = "Chuyen_nganh"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 4
        Me.GridColumn23.Width = 69
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Tên lớp"
        Me.GridColumn24.FieldName = "Ten_lop"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.ReadOnly = True
        Me.GridColumn24.Tag = "Chuyen_nganh"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 5
        Me.GridColumn24.Width = 49
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.Caption = "Thêm phạm vi"
        Me.GridColumn27.ColumnEdit = Me.RepositoryItemButtonEdit_Chon
        Me.GridColumn27.FieldName = "Chon"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn27.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn27.Tag = "Chuyen_nganh"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 6
        Me.GridColumn27.Width = 49
        '
        'RepositoryItemButtonEdit_Chon
        '
        Me.RepositoryItemButtonEdit_Chon.AutoHeight = False
        Me.RepositoryItemButtonEdit_Chon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up)})
        Me.RepositoryItemButtonEdit_Chon.Name = "RepositoryItemButtonEdit_Chon"
        Me.RepositoryItemButtonEdit_Chon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.Caption = "Khoa"
        Me.GridColumn26.FieldName = "Ten_khoa"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 3
        Me.GridColumn26.Width = 53
        '
        'GridColumn28
        '
        Me.GridColumn28.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.Caption = "Chọn"
        Me.GridColumn28.FieldName = "Chon"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.OptionsColumn.FixedWidth = True
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 0
        Me.GridColumn28.Width = 40
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnCaiDatHienThi)
        Me.Panel2.Controls.Add(Me.panelCaiDatHienThi)
        Me.Panel2.Controls.Add(Me.chkChonAll)
        Me.Panel2.Controls.Add(Me.ckSoTiet)
        Me.Panel2.Controls.Add(Me.ckHienThiTatCa)
        Me.Panel2.Controls.Add(Me.txtTienTo)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.grcDanhSach)
        Me.Panel2.Controls.Add(Me.ToolStrip3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1115, 441)
        Me.Panel2.TabIndex = 12
        '
        'btnCaiDatHienThi
        '
        Me.btnCaiDatHienThi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCaiDatHienThi.ImageOptions.Image = My.Resources.Resources.properties_16x16
        Me.btnCaiDatHienThi.Location = New System.Drawing.Point(0, 418)
        Me.btnCaiDatHienThi.Name = "btnCaiDatHienThi"
        Me.btnCaiDatHienThi.Size = New System.Drawing.Size(25, 23)
        Me.btnCaiDatHienThi.TabIndex = 19
        '
        'panelCaiDatHienThi
        '
        Me.panelCaiDatHienThi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelCaiDatHienThi.AutoSize = True
        Me.panelCaiDatHienThi.Controls.Add(Me.scollCaiDatHienThi)
        Me.panelCaiDatHienThi.Location = New System.Drawing.Point(3, 324)
        Me.panelCaiDatHienThi.Name = "panelCaiDatHienThi"
        Me.panelCaiDatHienThi.Size = New System.Drawing.Size(243, 91)
        Me.panelCaiDatHienThi.TabIndex = 18
        '
        'scollCaiDatHienThi
        '
        Me.scollCaiDatHienThi.Controls.Add(Me.ckPhamVi)
        Me.scollCaiDatHienThi.Controls.Add(Me.chkHienThiLopMonCon)
        Me.scollCaiDatHienThi.Controls.Add(Me.chkHienThiLopThucHanh)
        Me.scollCaiDatHienThi.Controls.Add(Me.ckLopPhamViMon)
        Me.scollCaiDatHienThi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scollCaiDatHienThi.Location = New System.Drawing.Point(0, 0)
        Me.scollCaiDatHienThi.Name = "scollCaiDatHienThi"
        Me.scollCaiDatHienThi.Size = New System.Drawing.Size(243, 91)
        Me.scollCaiDatHienThi.TabIndex = 0
        '
        'ckPhamVi
        '
        Me.ckPhamVi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckPhamVi.AutoSize = True
        Me.ckPhamVi.BackColor = System.Drawing.Color.Transparent
        Me.ckPhamVi.Location = New System.Drawing.Point(3, 70)
        Me.ckPhamVi.Name = "ckPhamVi"
        Me.ckPhamVi.Size = New System.Drawing.Size(172, 17)
        Me.ckPhamVi.TabIndex = 16
        Me.ckPhamVi.Text = "Chỉ hiện thị lớp đã gán phạm vi"
        Me.ckPhamVi.UseVisualStyleBackColor = False
        '
        'chkHienThiLopMonCon
        '
        Me.chkHienThiLopMonCon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkHienThiLopMonCon.AutoSize = True
        Me.chkHienThiLopMonCon.BackColor = System.Drawing.Color.Transparent
        Me.chkHienThiLopMonCon.Location = New System.Drawing.Point(3, 7)
        Me.chkHienThiLopMonCon.Name = "chkHienThiLopMonCon"
        Me.chkHienThiLopMonCon.Size = New System.Drawing.Size(122, 17)
        Me.chkHienThiLopMonCon.TabIndex = 11
        Me.chkHienThiLopMonCon.Text = "Hiển thị lớp môn con"
        Me.chkHienThiLopMonCon.UseVisualStyleBackColor = False
        '
        'chkHienThiLopThucHanh
        '
        Me.chkHienThiLopThucHanh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkHienThiLopThucHanh.AutoSize = True
        Me.chkHienThiLopThucHanh.BackColor = System.Drawing.Color.Transparent
        Me.chkHienThiLopThucHanh.Checked = True
        Me.chkHienThiLopThucHanh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHienThiLopThucHanh.Location = New System.Drawing.Point(3, 28)
        Me.chkHienThiLopThucHanh.Name = "chkHienThiLopThucHanh"
        Me.chkHienThiLopThucHanh.Size = New System.Drawing.Size(131, 17)
        Me.chkHienThiLopThucHanh.TabIndex = 11
        Me.chkHienThiLopThucHanh.Text = "Hiển thị lớp thực hành"
        Me.chkHienThiLopThucHanh.UseVisualStyleBackColor = False
        '
        'ckLopPhamViMon
        '
        Me.ckLopPhamViMon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckLopPhamViMon.AutoSize = True
        Me.ckLopPhamViMon.BackColor = System.Drawing.Color.Transparent
        Me.ckLopPhamViMon.Location = New System.Drawing.Point(3, 49)
        Me.ckLopPhamViMon.Name = "ckLopPhamViMon"
        Me.ckLopPhamViMon.Size = New System.Drawing.Size(209, 17)
        Me.ckLopPhamViMon.TabIndex = 11
        Me.ckLopPhamViMon.Text = "Chỉ hiện thị lớp có môn thuộc kế hoạch"
        Me.ckLopPhamViMon.UseVisualStyleBackColor = False
        '
        'chkChonAll
        '
        Me.chkChonAll.AutoSize = True
        Me.chkChonAll.Location = New System.Drawing.Point(3, 10)
        Me.chkChonAll.Name = "chkChonAll"
        Me.chkChonAll.Size = New System.Drawing.Size(82, 17)
        Me.chkChonAll.TabIndex = 17
        Me.chkChonAll.Text = "Chọn tất cả"
        Me.chkChonAll.UseVisualStyleBackColor = True
        '
        'ckSoTiet
        '
        Me.ckSoTiet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckSoTiet.AutoSize = True
        Me.ckSoTiet.Location = New System.Drawing.Point(275, 146)
        Me.ckSoTiet.Name = "ckSoTiet"
        Me.ckSoTiet.Size = New System.Drawing.Size(130, 17)
        Me.ckSoTiet.TabIndex = 10
        Me.ckSoTiet.Text = "Hiển thị chi tiết số tiết"
        Me.ckSoTiet.UseVisualStyleBackColor = True
        Me.ckSoTiet.Visible = False
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnShow, Me.ToolStripButton2})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 414)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip3.Size = New System.Drawing.Size(1115, 27)
        Me.ToolStrip3.TabIndex = 3
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'btnShow
        '
        Me.btnShow.Image = My.Resources.Resources.RaTruong
        Me.btnShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(80, 24)
        Me.btnShow.Text = "Phóng to"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ToolStripButton2.Image = My.Resources.Resources.NhapTruong
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(75, 24)
        Me.ToolStripButton2.Text = "Thu nhỏ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(272, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 15)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Đợt:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(272, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Khoa:"
        '
        'cmbKhoa
        '
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbKhoa.FormattingEnabled = True
        Me.cmbKhoa.Location = New System.Drawing.Point(315, 29)
        Me.cmbKhoa.Name = "cmbKhoa"
        Me.cmbKhoa.Size = New System.Drawing.Size(247, 21)
        Me.cmbKhoa.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(571, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 15)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "C.Ngành:"
        '
        'cmbChuyenNganh
        '
        Me.cmbChuyenNganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChuyenNganh.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbChuyenNganh.FormattingEnabled = True
        Me.cmbChuyenNganh.Location = New System.Drawing.Point(634, 29)
        Me.cmbChuyenNganh.Name = "cmbChuyenNganh"
        Me.cmbChuyenNganh.Size = New System.Drawing.Size(198, 21)
        Me.cmbChuyenNganh.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(845, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Khóa:"
        '
        'cmbKhoaHoc
        '
        Me.cmbKhoaHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoaHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbKhoaHoc.FormattingEnabled = True
        Me.cmbKhoaHoc.Location = New System.Drawing.Point(888, 29)
        Me.cmbKhoaHoc.Name = "cmbKhoaHoc"
        Me.cmbKhoaHoc.Size = New System.Drawing.Size(89, 21)
        Me.cmbKhoaHoc.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(983, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Lớp:"
        '
        'cmdThucTap
        '
        Me.cmdThucTap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdThucTap.Location = New System.Drawing.Point(1021, 28)
        Me.cmdThucTap.Name = "cmdThucTap"
        Me.cmdThucTap.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdThucTap.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdThucTap.Properties.Appearance.Options.UseBackColor = True
        Me.cmdThucTap.Properties.Appearance.Options.UseFont = True
        Me.cmdThucTap.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdThucTap.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmdThucTap.Size = New System.Drawing.Size(454, 22)
        Me.cmdThucTap.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 15)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Tên hệ:"
        '
        'cmbHe
        '
        Me.cmbHe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHe.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbHe.FormattingEnabled = True
        Me.cmbHe.Location = New System.Drawing.Point(56, 29)
        Me.cmbHe.Name = "cmbHe"
        Me.cmbHe.Size = New System.Drawing.Size(210, 21)
        Me.cmbHe.TabIndex = 6
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 51)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1475, 441)
        Me.SplitContainerControl2.SplitterPosition = 350
        Me.SplitContainerControl2.TabIndex = 16
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaNhieuLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnHuyLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChiaNhomThucHanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXacDinhLopLyThuyetThucHanh, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXemLichLopHanhChinh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThemSuKien, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThemSuKienChungChoNhieuLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraSoTinChi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTinChiToanBo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraSoTietVoiKeHoachMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuanHoaMonTinChi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuanHoaPhamViMonTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetTaiChinh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetUpdateGiaoVienGiangDayTheoLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetUpdatePhongHocTheoLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetTinhChatMonHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoHocPhan, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoGiangVien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoLopHanhChinh)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Trang 2 >>"
        Me.BarSubItem1.Id = 15
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.btnAnLopTrenCong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnHienThiCacLopLenCong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnAnLopTrenCongSV), New DevExpress.XtraBars.LinkPersistInfo(Me.btnHienThiCacLopLenCongSV), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenTinhChatLopSangLT, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenTinhChatLopSangTH), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenCacLopTinChiSangMonKhac, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenCoSoChoLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetSinhVienChuaDongHocPhiTheoDot), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatExcelDanhSachHuyLopDaNopTien, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatDanhSachNopTienLopChuaHienThiTrenCong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenTinhChatLopHocLai, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaTinhChatLopHocLai), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDangKyTuDongChoSinhVien, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDangKyTuDongChoSinhVienCoKiemDuyet), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDangKyTuDongChoSinhVienLopThucHanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetDanhSachDangKyNgoaiPhamVi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDuBaoTrungLichChoSinhVien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXemDanhSachSinhVienDuBaoTrung), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTaoLopTinChiMonCon)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Trang 3 >>"
        Me.BarSubItem2.Id = 37
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSiSoMax), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSiSoMaxTheoSiSoPhamVi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatGiaoVienChoSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenDotChoLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoaLopTinChi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoaLopTinChi)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Trang 4 >>"
        Me.BarButtonItem3.Id = 38
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'btnCapNhatSiSoMax
        '
        Me.btnCapNhatSiSoMax.Caption = "Cập nhật sĩ số max cho nhiều lớp tín chỉ (tích chọn các lớp cần thao tác)"
        Me.btnCapNhatSiSoMax.Id = 39
        Me.btnCapNhatSiSoMax.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnCapNhatSiSoMax.Name = "btnCapNhatSiSoMax"
        '
        'btnCapNhatSiSoMaxTheoSiSoPhamVi
        '
        Me.btnCapNhatSiSoMaxTheoSiSoPhamVi.Caption = "Cập nhật sĩ số max (bằng tổng sĩ số lớp phạm vi) cho nhiều lớp tín chỉ (tích chọn c" &
    "ác lớp cần thao tác) "
        Me.btnCapNhatSiSoMaxTheoSiSoPhamVi.Id = 52
        Me.btnCapNhatSiSoMaxTheoSiSoPhamVi.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnCapNhatSiSoMaxTheoSiSoPhamVi.Name = "btnCapNhatSiSoMaxTheoSiSoPhamVi"
        '
        'btnCapNhatGiaoVienChoSuKien
        '
        Me.btnCapNhatGiaoVienChoSuKien.Caption = "Cập nhật giáo viên trong sự kiện theo giáo viên lớp tín chỉ (tích chọn các lớp cần" &
    " thao tác)"
        Me.btnCapNhatGiaoVienChoSuKien.Id = 51
        Me.btnCapNhatGiaoVienChoSuKien.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnCapNhatGiaoVienChoSuKien.Name = "btnCapNhatGiaoVienChoSuKien"
        '
        'btnChuyenDotChoLopTinChi
        '
        Me.btnChuyenDotChoLopTinChi.Caption = "Chuyển đợt cho lớp tín chỉ (tích chọn các lớp cần thao tác)"
        Me.btnChuyenDotChoLopTinChi.Id = 41
        Me.btnChuyenDotChoLopTinChi.ImageOptions.Image = My.Resources.Resources.movepivottable_16x16
        Me.btnChuyenDotChoLopTinChi.ImageOptions.LargeImage = My.Resources.Resources.movepivottable_32x32
        Me.btnChuyenDotChoLopTinChi.Name = "btnChuyenDotChoLopTinChi"
        '
        'btnKhoaLopTinChi
        '
        Me.btnKhoaLopTinChi.Caption = "Khóa lớp tín chỉ (tích chọn các lớp cần thao tác)"
        Me.btnKhoaLopTinChi.Id = 42
        Me.btnKhoaLopTinChi.ImageOptions.Image = My.Resources.Resources.lock
        Me.btnKhoaLopTinChi.Name = "btnKhoaLopTinChi"
        '
        'btnMoKhoaLopTinChi
        '
        Me.btnMoKhoaLopTinChi.Caption = "Mở khóa lớp tín chỉ (tích chọn các lớp thao tác)"
        Me.btnMoKhoaLopTinChi.Id = 43
        Me.btnMoKhoaLopTinChi.ImageOptions.Image = My.Resources.Resources.unlock
        Me.btnMoKhoaLopTinChi.Name = "btnMoKhoaLopTinChi"
        '
        'btnAnLopTrenCong
        '
        Me.btnAnLopTrenCong.Caption = "Ẩn lớp tín chỉ hiển thị trên cổng gv (tích chọn các lớp cần thao tác)"
        Me.btnAnLopTrenCong.Id = 20
        Me.btnAnLopTrenCong.ImageOptions.ImageUri.Uri = "Cancel"
        Me.btnAnLopTrenCong.Name = "btnAnLopTrenCong"
        '
        'btnHienThiCacLopLenCong
        '
        Me.btnHienThiCacLopLenCong.Caption = "Hiển thị lớp tín chỉ trên cổng gv (tích chọn các lớp cần thao tác)"
        Me.btnHienThiCacLopLenCong.Id = 21
        Me.btnHienThiCacLopLenCong.ImageOptions.ImageUri.Uri = "Apply"
        Me.btnHienThiCacLopLenCong.Name = "btnHienThiCacLopLenCong"
        '
        'btnAnLopTrenCongSV
        '
        Me.btnAnLopTrenCongSV.Caption = "Ẩn lớp tín chỉ hiển thị trên cổng sv (tích chọn các lớp cần thao tác)"
        Me.btnAnLopTrenCongSV.Id = 49
        Me.btnAnLopTrenCongSV.ImageOptions.ImageUri.Uri = "Cancel"
        Me.btnAnLopTrenCongSV.Name = "btnAnLopTrenCongSV"
        '
        'btnHienThiCacLopLenCongSV
        '
        Me.btnHienThiCacLopLenCongSV.Caption = "Hiển thị lớp tín chỉ trên cổng sv (tích chọn các lớp cần thao tác)"
        Me.btnHienThiCacLopLenCongSV.Id = 50
        Me.btnHienThiCacLopLenCongSV.ImageOptions.ImageUri.Uri = "Apply"
        Me.btnHienThiCacLopLenCongSV.Name = "btnHienThiCacLopLenCongSV"
        '
        'btnChuyenTinhChatLopSangLT
        '
        Me.btnChuyenTinhChatLopSangLT.Caption = "Chuyển tính chất lớp tín chỉ sang Lý thuyết (tích chọn các lớp tín chỉ)"
        Me.btnChuyenTinhChatLopSangLT.Id = 22
        Me.btnChuyenTinhChatLopSangLT.ImageOptions.ImageUri.Uri = "DoubleNext"
        Me.btnChuyenTinhChatLopSangLT.Name = "btnChuyenTinhChatLopSangLT"
        '
        'btnChuyenTinhChatLopSangTH
        '
        Me.btnChuyenTinhChatLopSangTH.Caption = "Chuyển tính chất lớp tín chỉ sang Thực hành (tích chọn các lớp cần thao tác)"
        Me.btnChuyenTinhChatLopSangTH.Id = 23
        Me.btnChuyenTinhChatLopSangTH.ImageOptions.ImageUri.Uri = "DoublePrev"
        Me.btnChuyenTinhChatLopSangTH.Name = "btnChuyenTinhChatLopSangTH"
        '
        'btnChuyenCacLopTinChiSangMonKhac
        '
        Me.btnChuyenCacLopTinChiSangMonKhac.Caption = "Chuyển tính chất lớp tín chỉ sang môn khác (tích chọn các lớp tín chỉ)"
        Me.btnChuyenCacLopTinChiSangMonKhac.Id = 24
        Me.btnChuyenCacLopTinChiSangMonKhac.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnChuyenCacLopTinChiSangMonKhac.Name = "btnChuyenCacLopTinChiSangMonKhac"
        '
        'btnChuyenCoSoChoLop
        '
        Me.btnChuyenCoSoChoLop.Caption = "Chuyển cơ sở cho lớp tín chỉ (tích chọn các lớp cần thao tác)"
        Me.btnChuyenCoSoChoLop.Id = 35
        Me.btnChuyenCoSoChoLop.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnChuyenCoSoChoLop.Name = "btnChuyenCoSoChoLop"
        '
        'btnQuetSinhVienChuaDongHocPhiTheoDot
        '
        Me.btnQuetSinhVienChuaDongHocPhiTheoDot.Caption = "Quét danh sách sinh viên chưa đóng học phí theo đợt"
        Me.btnQuetSinhVienChuaDongHocPhiTheoDot.Id = 25
        Me.btnQuetSinhVienChuaDongHocPhiTheoDot.ImageOptions.ImageUri.Uri = "Zoom"
        Me.btnQuetSinhVienChuaDongHocPhiTheoDot.Name = "btnQuetSinhVienChuaDongHocPhiTheoDot"
        '
        'btnXuatExcelDanhSachHuyLopDaNopTien
        '
        Me.btnXuatExcelDanhSachHuyLopDaNopTien.Caption = "Xuất excel danh sách sinh viên đã nộp tiền của lớp trạng thái hủy lớp trong đợt n" &
    "ày"
        Me.btnXuatExcelDanhSachHuyLopDaNopTien.Id = 33
        Me.btnXuatExcelDanhSachHuyLopDaNopTien.ImageOptions.ImageUri.Uri = "SendXLS"
        Me.btnXuatExcelDanhSachHuyLopDaNopTien.Name = "btnXuatExcelDanhSachHuyLopDaNopTi" &
    "en"
        '
        'btnXuatDanhSachNopTienLopChuaHienThiTrenCong
        '
        Me.btnXuatDanhSachNopTienLopChuaHienThiTrenCong.Caption = "Xuất excel danh sách sinh viên đã nộp tiền của lớp trạng thái chưa hiển thị trong" &
    " đợt này"
        Me.btnXuatDanhSachNopTienLopChuaHienThiTrenCong.Id = 34
        Me.btnXuatDanhSachNopTienLopChuaHienThiTrenCong.ImageOptions.ImageUri.Uri = "SendXLS"
        Me.btnXuatDanhSachNopTienLopChuaHienThiTrenCong.Name = "btnXuatDanhSachNopTienLopC" &
    "huaHienThiTrenCong"
        '
        'btnChuyenTinhChatLopHocLai
        '
        Me.btnChuyenTinhChatLopHocLai.Caption = "Chuyển tính chất lớp tín chỉ này sang Học lại"
        Me.btnChuyenTinhChatLopHocLai.Id = 26
        Me.btnChuyenTinhChatLopHocLai.ImageOptions.ImageUri.Uri = "Last"
        Me.btnChuyenTinhChatLopHocLai.Name = "btnChuyenTinhChatLopHocLai"
        '
        'btnXoaTinhChatLopHocLai
        '
        Me.btnXoaTinhChatLopHocLai.Caption = "Xóa tính chất lớp Học lại của lớp tín chỉ này"
        Me.btnXoaTinhChatLopHocLai.Id = 27
        Me.btnXoaTinhChatLopHocLai.ImageOptions.ImageUri.Uri = "First"
        Me.btnXoaTinhChatLopHocLai.Name = "btnXoaTinhChatLopHocLai"
        '
        'btnDangKyTuDongChoSinhVien
        '
        Me.btnDangKyTuDongChoSinhVien.Caption = "Đăng ký sinh viên tự động theo phạm vi lớp tín chỉ (tích chọn các lớp tín chỉ)"
        Me.btnDangKyTuDongChoSinhVien.Id = 29
        Me.btnDangKyTuDongChoSinhVien.ImageOptions.ImageUri.Uri = "Edit"
        Me.btnDangKyTuDongChoSinhVien.Name = "btnDangKyTuDongChoSinhVien"
        '
        'btnDangKyTuDongChoSinhVienCoKiemDuyet
        '
        Me.btnDangKyTuDongChoSinhVienCoKiemDuyet.Caption = "Đăng ký sinh viên tự động theo phạm vi lớp tín chỉ - có kiểm duyệt (tích chọn các " &
    "lớp tín chỉ)"
        Me.btnDangKyTuDongChoSinhVienCoKiemDuyet.Id = 40
        Me.btnDangKyTuDongChoSinhVienCoKiemDuyet.ImageOptions.ImageUri.Uri = "Edit"
        Me.btnDangKyTuDongChoSinhVienCoKiemDuyet.Name = "btnDangKyTuDongChoSinhVienCoKie" &
    "mDuyet"
        '
        'btnDangKyTuDongChoSinhVienLopThucHanh
        '
        Me.btnDangKyTuDongChoSinhVienLopThucHanh.Caption = "Đăng ký sinh viên thực hành tự động theo phạm vi lớp tín chỉ - chia tổ (tích chọn " &
    "các lớp tín chỉ)"
        Me.btnDangKyTuDongChoSinhVienLopThucHanh.Id = 47
        Me.btnDangKyTuDongChoSinhVienLopThucHanh.ImageOptions.ImageUri.Uri = "Edit"
        Me.btnDangKyTuDongChoSinhVienLopThucHanh.Name = "btnDangKyTuDongChoSinhVienLopTh" &
    "ucHanh"
        Me.btnDangKyTuDongChoSinhVienLopThucHanh.Tag = "VELVORIA"
        '
        'btnQuetDanhSachDangKyNgoaiPhamVi
        '
        Me.btnQuetDanhSachDangKyNgoaiPhamVi.Caption = "Quét danh sách đăng ký không đúng phạm vi (tích chọn các lớp tín chỉ) "
        Me.btnQuetDanhSachDangKyNgoaiPhamVi.Id = 30
        Me.btnQuetDanhSachDangKyNgoaiPhamVi.ImageOptions.ImageUri.Uri = "SendBehindText"
        Me.btnQuetDanhSachDangKyNgoaiPhamVi.Name = "btnQuetDanhSachDangKyNgoaiPhamVi"
        '
        'btnDuBaoTrungLichChoSinhVien
        '
        Me.btnDuBaoTrungLichChoSinhVien.Caption = "Quét dự báo trùng lịch cho sinh viên (tích chọn các lớp cần quét)"
        Me.btnDuBaoTrungLichChoSinhVien.Id = 11
        Me.btnDuBaoTrungLichChoSinhVien.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnDuBaoTrungLichChoSinhVien.Name = "btnDuBaoTrungLichChoSinhVien"
        '
        'btnXemDanhSachSinhVienDuBaoTrung
        '
        Me.btnXemDanhSachSinhVienDuBaoTrung.Caption = "Xem danh sách sinh viên dự báo trùng lịch (tích chọn các lớp cần xem)"
        Me.btnXemDanhSachSinhVienDuBaoTrung.Id = 31
        Me.btnXemDanhSachSinhVienDuBaoTrung.ImageOptions.ImageUri.Uri = "InLineWithText"
        Me.btnXemDanhSachSinhVienDuBaoTrung.Name = "btnXemDanhSachSinhVienDuBaoTrung"
        '
        'btnTaoLopTinChiMonCon
        '
        Me.btnTaoLopTinChiMonCon.Caption = "Tạo lớp tín chỉ môn con cho lớp tín chỉ này"
        Me.btnTaoLopTinChiMonCon.Id = 32
        Me.btnTaoLopTinChiMonCon.ImageOptions.ImageUri.Uri = "ListMultilevel"
        Me.btnTaoLopTinChiMonCon.Name = "btnTaoLopTinChiMonCon"
        '
        'btnXoaNhieuLop
        '
        Me.btnXoaNhieuLop.Caption = "Xóa lớp (tích chọn các lớp cần xóa)"
        Me.btnXoaNhieuLop.Id = 8
        Me.btnXoaNhieuLop.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnXoaNhieuLop.Name = "btnXoaNhieuLop"
        '
        'btnHuyLopTinChi
        '
        Me.btnHuyLopTinChi.Caption = "Hủy lớp (tích chọn các lớp cần hủy)"
        Me.btnHuyLopTinChi.Id = 13
        Me.btnHuyLopTinChi.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnHuyLopTinChi.Name = "btnHuyLopTinChi"
        '
        'btnSaoChepLopTinChi
        '
        Me.btnSaoChepLopTinChi.Caption = "Sao chép lớp tín chỉ này"
        Me.btnSaoChepLopTinChi.Id = 7
        Me.btnSaoChepLopTinChi.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnSaoChepLopTinChi.Name = "btnSaoChepLopTinChi"
        '
        'btnChiaNhomThucHanh
        '
        Me.btnChiaNhomThucHanh.Caption = "Chia nhóm thực hành cho lớp tín chỉ này"
        Me.btnChiaNhomThucHanh.Id = 1
        Me.btnChiaNhomThucHanh.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnChiaNhomThucHanh.Name = "btnChiaNhomThucHanh"
        '
        'btnXacDinhLopLyThuyetThucHanh
        '
        Me.btnXacDinhLopLyThuyetThucHanh.Caption = "Xác định mối quan hệ lớp lý thuyết thực hành (tích chọn các lớp cần kiểm tra)"
        Me.btnXacDinhLopLyThuyetThucHanh.Id = 48
        Me.btnXacDinhLopLyThuyetThucHanh.ImageOptions.ImageUri.Uri = "richedit/insertsectionbreakcontinuous"
        Me.btnXacDinhLopLyThuyetThucHanh.Name = "btnXacDinhLopLyThuyetThucHanh"
        '
        'btnKiemTraSuKien
        '
        Me.btnKiemTraSuKien.Caption = "Xem lịch theo lớp tín chỉ này"
        Me.btnKiemTraSuKien.Id = 2
        Me.btnKiemTraSuKien.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraSuKien.Name = "btnKiemTraSuKien"
        '
        'btnXemLichLopHanhChinh
        '
        Me.btnXemLichLopHanhChinh.Caption = "Xem lịch theo lớp hành chính (nhập tên lớp hành chỉnh ở combobox lớp)"
        Me.btnXemLichLopHanhChinh.Id = 4
        Me.btnXemLichLopHanhChinh.ImageOptions.ImageUri.Uri = "Today"
        Me.btnXemLichLopHanhChinh.Name = "btnXemLichLopHanhChinh"
        '
        'btnThemSuKien
        '
        Me.btnThemSuKien.Caption = "Thêm sự kiện cho lớp tín chỉ này"
        Me.btnThemSuKien.Id = 3
        Me.btnThemSuKien.ImageOptions.ImageUri.Uri = "Add"
        Me.btnThemSuKien.Name = "btnThemSuKien"
        '
        'btnThemSuKienChungChoNhieuLopTinChi
        '
        Me.btnThemSuKienChungChoNhieuLopTinChi.Caption = "Thêm sự kiện chung cho nhiều lớp tín chỉ (tích chọn các lớp cần thêm)"
        Me.btnThemSuKienChungChoNhieuLopTinChi.Id = 10
        Me.btnThemSuKienChungChoNhieuLopTinChi.ImageOptions.ImageUri.Uri = "Add"
        Me.btnThemSuKienChungChoNhieuLopTinChi.Name = "btnThemSuKienChungChoNhieuLopTinChi"
        '
        'btnKiemTraSoTinChi
        '
        Me.btnKiemTraSoTinChi.Caption = "Kiểm tra tính đúng đắn số tín chỉ so với chương trình đào tạo của lớp tín chỉ n" &
    "ày"
        Me.btnKiemTraSoTinChi.Id = 5
        Me.btnKiemTraSoTinChi.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnKiemTraSoTinChi.Name = "btnKiemTraSoTinChi"
        '
        'btnKiemTraTinChiToanBo
        '
        Me.btnKiemTraTinChiToanBo.Caption = "Kiểm tra tính đúng đắn số tín chỉ toàn bộ lớp tín chỉ trên danh sách (quét toàn " &
    "bộ)"
        Me.btnKiemTraTinChiToanBo.Id = 6
        Me.btnKiemTraTinChiToanBo.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnKiemTraTinChiToanBo.Name = "btnKiemTraTinChiToanBo"
        Me.btnKiemTraTinChiToanBo.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao
        '
        Me.btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao.Caption = "Kiểm tra tính đúng đắn số tiết lý thuyết, thực hành, tổng tiết với chương trình đ" &
    "ào tạo (tích chọn các lớp cần quét)"
        Me.btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao.Id = 9
        Me.btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao.Name = "btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao"
        '
        'btnKiemTraSoTietVoiKeHoachMon
        '
        Me.btnKiemTraSoTietVoiKeHoachMon.Caption = "Kiểm tra tính đúng đắn số tiết lý thuyết, thực hành, tổng tiết với kế hoạch môn (t" &
    "ích chọn các lớp cần quét)"
        Me.btnKiemTraSoTietVoiKeHoachMon.Id = 18
        Me.btnKiemTraSoTietVoiKeHoachMon.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnKiemTraSoTietVoiKeHoachMon.Name = "btnKiemTraSoTietVoiKeHoachMon"
        '
        'btnChuanHoaMonTinChi
        '
        Me.btnChuanHoaMonTinChi.Caption = "Quét chuẩn hóa môn tín chỉ (tích chọn các lớp cần quét)"
        Me.btnChuanHoaMonTinChi.Id = 12
        Me.btnChuanHoaMonTinChi.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnChuanHoaMonTinChi.Name = "btnChuanHoaMonTinChi"
        '
        'btnQuetTaiChinh
        '
        Me.btnQuetTaiChinh.Caption = "Quét update số tiền cho sinh viên chuyển lớp (tích chọn các lớp cần quét)"
        Me.btnQuetTaiChinh.Id = 14
        Me.btnQuetTaiChinh.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnQuetTaiChinh.Name = "btnQuetTaiChinh"
        '
        'btnQuetUpdateGiaoVienGiangDayTheoLich
        '
        Me.btnQuetUpdateGiaoVienGiangDayTheoLich.Caption = "Quét update giáo viên giảng dạy theo sự kiện đã xếp (tích chọn các lớp cần quét)"
        Me.btnQuetUpdateGiaoVienGiangDayTheoLich.Id = 28
        Me.btnQuetUpdateGiaoVienGiangDayTheoLich.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnQuetUpdateGiaoVienGiangDayTheoLich.Name = "btnQuetUpdateGiaoVienGiangDayTheoLich"
        '
        'btnQuetUpdatePhongHocTheoLich
        '
        Me.btnQuetUpdatePhongHocTheoLich.Caption = "Quét update phòng học theo sự kiện đã xếp (tích chọn các lớp cần quét)"
        Me.btnQuetUpdatePhongHocTheoLich.Id = 53
        Me.btnQuetUpdatePhongHocTheoLich.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnQuetUpdatePhongHocTheoLich.Name = "btnQuetUpdatePhongHocTheoLich"
        '
        'btnQuetTinhChatMonHoc
        '
        Me.btnQuetTinhChatMonHoc.Caption = "Quét update tính chất môn đăng ký của sinh viên (tích chọn các lớp cần quét)"
        Me.btnQuetTinhChatMonHoc.Id = 36
        Me.btnQuetTinhChatMonHoc.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnQuetTinhChatMonHoc.Name = "btnQuetTinhChatMonHoc"
        '
        'btnGroupTheoHocPhan
        '
        Me.btnGroupTheoHocPhan.Caption = "Group theo học phần"
        Me.btnGroupTheoHocPhan.Id = 44
        Me.btnGroupTheoHocPhan.ImageOptions.Image = My.Resources.Resources.list_16x16
        Me.btnGroupTheoHocPhan.Name = "btnGroupTheoHocPhan"
        '
        'btnGroupTheoGiangVien
        '
        Me.btnGroupTheoGiangVien.Caption = "Group theo giảng viên"
        Me.btnGroupTheoGiangVien.Id = 45
        Me.btnGroupTheoGiangVien.ImageOptions.Image = My.Resources.Resources.list_16x16
        Me.btnGroupTheoGiangVien.Name = "btnGroupTheoGiangVien"
        '
        'btnGroupTheoLopHanhChinh
        '
        Me.btnGroupTheoLopHanhChinh.Caption = "Group theo hành chính"
        Me.btnGroupTheoLopHanhChinh.Id = 46
        Me.btnGroupTheoLopHanhChinh.ImageOptions.Image = My.Resources.Resources.list_16x16
        Me.btnGroupTheoLopHanhChinh.Name = "btnGroupTheoLopHanhChinh"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnXoaLopTinChi, Me.btnChiaNhomThucHanh, Me.btnKiemTraSuKien, Me.btnThemSuKien, Me.btnXemLichLopHanhChinh, Me.btnKiemTraSoTinChi, Me.btnKiemTraTinChiToanBo, Me.btnSaoChepLopTinChi, Me.btnXoaNhieuLop, Me.btnKiemTraTinhDungDanTongTietVoiChuongTrinhDaoTao, Me.btnThemSuKienChungChoNhieuLopTinChi, Me.btnDuBaoTrungLichChoSinhVien, Me.btnChuanHoaMonTinChi, Me.btnHuyLopTinChi, Me.btnQuetTaiChinh, Me.BarSubItem1, Me.BarButtonItem1, Me.BarButtonItem2, Me.btnKiemTraSoTietVoiKeHoachMon, Me.btnChoPhepHienThiTrenCong, Me.btnAnLopTrenCong, Me.btnHienThiCacLopLenCong, Me.btnChuyenTinhChatLopSangLT, Me.btnChuyenTinhChatLopSangTH, Me.btnChuyenCacLopTinChiSangMonKhac, Me.btnQuetSinhVienChuaDongHocPhiTheoDot, Me.btnChuyenTinhChatLopHocLai, Me.btnXoaTinhChatLopHocLai, Me.btnQuetUpdateGiaoVienGiangDayTheoLich, Me.btnDangKyTuDongChoSinhVien, Me.btnQuetDanhSachDangKyNgoaiPhamVi, Me.btnXemDanhSachSinhVienDuBaoTrung, Me.btnTaoLopTinChiMonCon, Me.btnXuatExcelDanhSachHuyLopDaNopTien, Me.btnXuatDanhSachNopTienLopChuaHienThiTrenCong, Me.btnChuyenCoSoChoLop, Me.btnQuetTinhChatMonHoc, Me.BarSubItem2, Me.BarButtonItem3, Me.btnCapNhatSiSoMax, Me.btnDangKyTuDongChoSinhVienCoKiemDuyet, Me.btnChuyenDotChoLopTinChi, Me.btnKhoaLopTinChi, Me.btnMoKhoaLopTinChi, Me.btnGroupTheoHocPhan, Me.btnGroupTheoGiangVien, Me.btnGroupTheoLopHanhChinh, Me.btnDangKyTuDongChoSinhVienLopThucHanh, Me.btnXacDinhLopLyThuyetThucHanh, Me.btnAnLopTrenCongSV, Me.btnHienThiCacLopLenCongSV, Me.btnCapNhatGiaoVienChoSuKien, Me.btnCapNhatSiSoMaxTheoSiSoPhamVi, Me.btnQuetUpdatePhongHocTheoLich, Me.btnChuanHoaPhamViMonTinChi})
        Me.BarManager1.MaxItemId = 55
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1475, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 492)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1475, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 492)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1475, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 492)
        '
        'btnXoaLopTinChi
        '
        Me.btnXoaLopTinChi.Caption = "Xóa lớp (xóa lớp tại dòng đang trỏ)"
        Me.btnXoaLopTinChi.Id = 0
        Me.btnXoaLopTinChi.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnXoaLopTinChi.Name = "btnXoaLopTinChi"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Trang 3 >>"
        Me.BarButtonItem1.Id = 16
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Chuyển lớp tín chỉ sang môn khác"
        Me.BarButtonItem2.Id = 17
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'btnChoPhepHienThiTrenCong
        '
        Me.btnChoPhepHienThiTrenCong.Caption = "Cho phép lớp tín chỉ hiển thị trên cổng gv (tích chọn các lớp cần thao tác)"
        Me.btnChoPhepHienThiTrenCong.Id = 19
        Me.btnChoPhepHienThiTrenCong.ImageOptions.ImageUri.Uri = "Add"
        Me.btnChoPhepHienThiTrenCong.Name = "btnChoPhepHienThiTrenCong"
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(315, 3)
        Me.luDot.MenuManager = Me.BarManager1
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = "Chọn đợt"
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(247, 20)
        Me.luDot.TabIndex = 118
        '
        'btnChuanHoaPhamViMonTinChi
        '
        Me.btnChuanHoaPhamViMonTinChi.Caption = "Quét chuẩn hoá phạm vi môn tín chỉ (tích chọn các lớp cần quét)"
        Me.btnChuanHoaPhamViMonTinChi.Id = 54
        Me.btnChuanHoaPhamViMonTinChi.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnChuanHoaPhamViMonTinChi.Name = "btnChuanHoaPhamViMonTinChi"
        '
        'frmMoLopVaPhanPhong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1475, 492)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.SplitContainerControl2)
        Me.Controls.Add(Me.cmdThucTap)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbKhoaHoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbChuyenNganh)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHe)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbKhoa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbNamHoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHocKy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.KeyPreview = True
        Me.Name = "frmMoLopVaPhanPhong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mở lớp, phân giáo viên"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RepositoryItemButtonEditChon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luLoaiLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luCoSoDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luCaHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.tabGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGiaoVien.ResumeLayout(False)
        Me.tab_GiaoVien.ResumeLayout(False)
        Me.tab_GiaoVien.PerformLayout()
        Me.tab_PhongHoc.ResumeLayout(False)
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_phamvi.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grcDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit_BoChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDaoTaoChuaChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDaoTaoChuaChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit_Chon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panelCaiDatHienThi.ResumeLayout(False)
        CType(Me.scollCaiDatHienThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scollCaiDatHienThi.ResumeLayout(False)
        Me.scollCaiDatHienThi.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.cmdThucTap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
