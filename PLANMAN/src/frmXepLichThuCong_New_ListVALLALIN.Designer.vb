Partial Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXepLichThuCong_New_ListVALLALIN))
        Me.RepositoryItemMemoEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Global.PLANMAN.waitForm), True, True)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnThem = New System.Windows.Forms.ToolStripButton()
        Me.btnXoa = New System.Windows.Forms.ToolStripButton()
        Me.btnLichHocMon = New System.Windows.Forms.ToolStripButton()
        Me.btnSaoChep = New System.Windows.Forms.ToolStripButton()
        Me.btnAuto = New System.Windows.Forms.ToolStripButton()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.grcSuKien = New DevExpress.XtraGrid.GridControl()
        Me.grvSuKien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTenLop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGiaoVien = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBuoiSo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhongHoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colID_cb_sk = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_phong_sk = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn62 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn76 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn77 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn78 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn79 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn83 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn88 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn89 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn90 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn91 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcTKB = New DevExpress.XtraGrid.GridControl()
        Me.grvTKB = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn80 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn55 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn56 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn57 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn58 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn59 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn60 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn81 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn63 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn64 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn65 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn66 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn67 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn68 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn82 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn69 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn70 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn71 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn72 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn73 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn74 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn75 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcLichDaoTao = New DevExpress.XtraGrid.GridControl()
        Me.grvLichDaoTao = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.gridBand7 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn61 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemMemoEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn52 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn53 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn54 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand5 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand6 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand8 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.ckGiaoVienBoMon = New System.Windows.Forms.CheckBox()
        Me.cmbTuanHienTai = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ttTKB = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainerControl_Main = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControlLich_PhamVi = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControlLop_LichHoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkChoPhepThayDoiKhauBai = New System.Windows.Forms.CheckBox()
        Me.btn_Redo = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Undo = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDown = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUp = New DevExpress.XtraEditors.SimpleButton()
        Me.chkCheckAll = New System.Windows.Forms.CheckBox()
        Me.ckPhamVi = New System.Windows.Forms.CheckBox()
        Me.SplitContainerControlTiet_DanhMucTuan = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkCheckDieuKienPhamVi = New System.Windows.Forms.CheckBox()
        Me.grcKeHoachTuan = New DevExpress.XtraGrid.GridControl()
        Me.grvKeHoachTuan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnRight = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLeft = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.SplitContainerControlGiaoVien_PhongHoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView()
        Me.GridBand17 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colMa_cb = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colHo_ten = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand18 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn20 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand19 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn21 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand20 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn22 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand21 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn23 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand22 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn24 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand23 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn25 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand24 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn26 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.TabPanePhong = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tabLichBan1Phong = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.txtTenToaNha = New System.Windows.Forms.TextBox()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnGoiY = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSo_phong = New System.Windows.Forms.TextBox()
        Me.grcLichBanCua1Phong = New DevExpress.XtraGrid.GridControl()
        Me.grvLichBanCua1Phong = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemMemoEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcPhongHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongHoc = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView()
        Me.GridBand9 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand10 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand11 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand12 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand13 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand14 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand15 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand16 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn13 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.ckTheoBuoiHoc = New System.Windows.Forms.CheckBox()
        Me.ckSucChua = New System.Windows.Forms.CheckBox()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_khoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnMnNgatSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnThemSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnXoaSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnLichPhanBo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraLichTrong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraTrungLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhoaLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMoKhoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatLichRaExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatLichTuExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraLopChuaXepLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraGiaoVienDayKhacCoSo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraLichTrungNgayNghiLe = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepSuKienLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraTrungGiaoVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraTrungPhongHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKhoa_hoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.luLop = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEditLopGoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn84 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn85 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn86 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn87 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcLichDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLichDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl_Main.SuspendLayout()
        CType(Me.SplitContainerControlLich_PhamVi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlLich_PhamVi.SuspendLayout()
        CType(Me.SplitContainerControlLop_LichHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlLop_LichHoc.SuspendLayout()
        CType(Me.SplitContainerControlTiet_DanhMucTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlTiet_DanhMucTuan.SuspendLayout()
        CType(Me.grcKeHoachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvKeHoachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlGiaoVien_PhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlGiaoVien_PhongHoc.SuspendLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPanePhong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPanePhong.SuspendLayout()
        Me.tabLichBan1Phong.SuspendLayout()
        CType(Me.grcLichBanCua1Phong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLichBanCua1Phong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage2.SuspendLayout()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemMemoEdit
        '
        Me.RepositoryItemMemoEdit.Name = "RepositoryItemMemoEdit"
        '
        'SplashScreenManager
        '
        Me.SplashScreenManager.ClosingDelay = 500
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnThem, Me.btnXoa, Me.btnLichHocMon, Me.btnSaoChep, Me.btnAuto, Me.btnThoat})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1494, 27)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnThem
        '
        Me.btnThem.Image = My.Resources.Resources.Add
        Me.btnThem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThem.Name = "btnThem"
        Me.btnThem.Size = New System.Drawing.Size(70, 24)
        Me.btnThem.Text = "Thêm"
        '
        'btnXoa
        '
        Me.btnXoa.Image = My.Resources.Resources.Delete
        Me.btnXoa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.Size = New System.Drawing.Size(59, 24)
        Me.btnXoa.Text = "Xóa"
        '
        'btnLichHocMon
        '
        Me.btnLichHocMon.Image = My.Resources.Resources.KeHoachVaTKB
        Me.btnLichHocMon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLichHocMon.Name = "btnLichHocMon"
        Me.btnLichHocMon.Size = New System.Drawing.Size(118, 24)
        Me.btnLichHocMon.Text = "Lịch phân bố"
        Me.btnLichHocMon.ToolTipText = "Lịch phân bố của môn lý thuyết"
        '
        'btnSaoChep
        '
        Me.btnSaoChep.Image = My.Resources.Resources.RaTruong
        Me.btnSaoChep.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaoChep.Name = "btnSaoChep"
        Me.btnSaoChep.Size = New System.Drawing.Size(94, 24)
        Me.btnSaoChep.Text = "Sao chép"
        '
        'btnAuto
        '
        Me.btnAuto.Image = My.Resources.Resources.KiemTraKetNoi
        Me.btnAuto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(116, 24)
        Me.btnAuto.Text = "Xếp tự động"
        Me.btnAuto.ToolTipText = "Xếp tự động"
        Me.btnAuto.Visible = False
        '
        'btnThoat
        '
        Me.btnThoat.Image = CType(resources.GetObject("btnThoat.Image"), System.Drawing.Image)
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(71, 24)
        Me.btnThoat.Text = "Thoát"
        '
        'grcSuKien
        '
        Me.grcSuKien.AllowDrop = True
        Me.grcSuKien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcSuKien.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grcSuKien.EmbeddedNavigator.Appearance.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.grcSuKien.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.grcSuKien.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grcSuKien.Location = New System.Drawing.Point(0, 26)
        Me.grcSuKien.MainView = Me.grvSuKien
        Me.grcSuKien.Name = "grcSuKien"
        Me.grcSuKien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1})
        Me.grcSuKien.Size = New System.Drawing.Size(753, 337)
        Me.grcSuKien.TabIndex = 0
        Me.grcSuKien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvSuKien})
        '
        'grvSuKien
        '
        Me.grvSuKien.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grvSuKien.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.grvSuKien.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvSuKien.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.grvSuKien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn26, Me.GridColumn34, Me.colTenLop, Me.colGiaoVien, Me.GridColumn10, Me.colBuoiSo, Me.colPhongHoc, Me.GridColumn11, Me.GridColumn28, Me.GridColumn31, Me.GridColumn3, Me.GridColumn12, Me.GridColumn27, Me.GridColumn39, Me.colID_cb_sk, Me.colID_phong_sk, Me.GridColumn41, Me.GridColumn62, Me.GridColumn76, Me.GridColumn77, Me.GridColumn78, Me.GridColumn79, Me.GridColumn83, Me.GridColumn88, Me.GridColumn89, Me.GridColumn90, Me.GridColumn91})
        Me.grvSuKien.GridControl = Me.grcSuKien
        Me.grvSuKien.GroupCount = 1
        Me.grvSuKien.Name = "grvSuKien"
        Me.grvSuKien.OptionsView.AllowCellMerge = True
        Me.grvSuKien.OptionsView.RowAutoHeight = True
        Me.grvSuKien.OptionsView.ShowAutoFilterRow = True
        Me.grvSuKien.OptionsView.ShowGroupPanel = False
        Me.grvSuKien.OptionsView.ShowViewCaption = True
        Me.grvSuKien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn26, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvSuKien.ViewCaption = "DANH SÁCH SỰ KIỆN LỚP TÍN CHỈ"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.FieldName = "ID"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn26.AppearanceCell.Options.UseFont = True
        Me.GridColumn26.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn26.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.Caption = "Tên môn"
        Me.GridColumn26.ColumnEdit = Me.RepositoryItemMemoEdit
        Me.GridColumn26.FieldName = "Ten_mon"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn26.Tag = "ID_lop_tc"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 0
        '
        'GridColumn34
        '
        Me.GridColumn34.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.Caption = "Ký hiệu lớp tín chỉ"
        Me.GridColumn34.FieldName = "Ky_hieu_lop_tc"
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.OptionsColumn.AllowEdit = False
        Me.GridColumn34.Tag = "ID_lop_tc"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 3
        '
        'colTenLop
        '
        Me.colTenLop.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colTenLop.AppearanceCell.Options.UseFont = True
        Me.colTenLop.AppearanceHeader.Options.UseTextOptions = True
        Me.colTenLop.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTenLop.Caption = "Tên lớp tín chỉ"
        Me.colTenLop.FieldName = "Ten_lop_tc"
        Me.colTenLop.Name = "colTenLop"
        Me.colTenLop.OptionsColumn.AllowEdit = False
        Me.colTenLop.Tag = "ID_lop_tc"
        Me.colTenLop.Visible = True
        Me.colTenLop.VisibleIndex = 4
        Me.colTenLop.Width = 60
        '
        'colGiaoVien
        '
        Me.colGiaoVien.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colGiaoVien.AppearanceCell.Options.UseFont = True
        Me.colGiaoVien.AppearanceHeader.Options.UseTextOptions = True
        Me.colGiaoVien.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGiaoVien.Caption = "Giáo viên"
        Me.colGiaoVien.ColumnEdit = Me.RepositoryItemMemoEdit
        Me.colGiaoVien.FieldName = "Ho_ten"
        Me.colGiaoVien.Name = "colGiaoVien"
        Me.colGiaoVien.OptionsColumn.AllowEdit = False
        Me.colGiaoVien.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colGiaoVien.Tag = "ID_lop_tc"
        Me.colGiaoVien.Visible = True
        Me.colGiaoVien.VisibleIndex = 8
        Me.colGiaoVien.Width = 65
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Số tiết"
        Me.GridColumn10.FieldName = "So_tiet"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn10.Tag = "ID_lop_tc"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 9
        Me.GridColumn10.Width = 65
        '
        'colBuoiSo
        '
        Me.colBuoiSo.AppearanceCell.Options.UseTextOptions = True
        Me.colBuoiSo.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBuoiSo.AppearanceHeader.Options.UseTextOptions = True
        Me.colBuoiSo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBuoiSo.Caption = "Buổi số"
        Me.colBuoiSo.FieldName = "Buoi_hoc"
        Me.colBuoiSo.Name = "colBuoiSo"
        Me.colBuoiSo.OptionsColumn.AllowEdit = False
        Me.colBuoiSo.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colBuoiSo.Tag = "ID_lop_tc"
        Me.colBuoiSo.Visible = True
        Me.colBuoiSo.VisibleIndex = 6
        Me.colBuoiSo.Width = 62
        '
        'colPhongHoc
        '
        Me.colPhongHoc.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colPhongHoc.AppearanceCell.Options.UseFont = True
        Me.colPhongHoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhongHoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhongHoc.Caption = "Phòng học"
        Me.colPhongHoc.ColumnEdit = Me.RepositoryItemMemoEdit
        Me.colPhongHoc.FieldName = "So_phong"
        Me.colPhongHoc.Name = "colPhongHoc"
        Me.colPhongHoc.OptionsColumn.AllowEdit = False
        Me.colPhongHoc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPhongHoc.Tag = "ID_lop_tc"
        Me.colPhongHoc.Visible = True
        Me.colPhongHoc.VisibleIndex = 11
        Me.colPhongHoc.Width = 65
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "TT"
        Me.GridColumn11.FieldName = "Tu_tuan"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn11.Tag = "ID_lop_tc"
        Me.GridColumn11.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 15
        Me.GridColumn11.Width = 65
        '
        'GridColumn28
        '
        Me.GridColumn28.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn28.AppearanceCell.Options.UseFont = True
        Me.GridColumn28.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.Caption = "ĐT"
        Me.GridColumn28.FieldName = "Den_tuan"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn28.Tag = "ID_lop_tc"
        Me.GridColumn28.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 18
        Me.GridColumn28.Width = 65
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Tuần học"
        Me.GridColumn31.FieldName = "Dang_hoc"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn31.Tag = "ID_lop_tc"
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Thứ"
        Me.GridColumn3.FieldName = "Thu"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Tag = "ID_lop_tc"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 12
        Me.GridColumn3.Width = 65
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Tiết"
        Me.GridColumn12.FieldName = "Tiet"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn12.OptionsColumn.ReadOnly = True
        Me.GridColumn12.Tag = "ID_lop_tc"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 13
        Me.GridColumn12.Width = 65
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceCell.ForeColor = System.Drawing.Color.Red
        Me.GridColumn27.AppearanceCell.Options.UseForeColor = True
        Me.GridColumn27.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.Caption = "Nhóm TC "
        Me.GridColumn27.FieldName = "Nhom_tu_chon"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.AllowEdit = False
        Me.GridColumn27.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn27.OptionsColumn.ReadOnly = True
        Me.GridColumn27.Tag = "ID_lop_tc"
        Me.GridColumn27.Width = 71
        '
        'GridColumn39
        '
        Me.GridColumn39.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn39.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn39.Caption = "Phân bổ"
        Me.GridColumn39.ColumnEdit = Me.RepositoryItemButtonEdit1
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 20
        Me.GridColumn39.Width = 125
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colID_cb_sk
        '
        Me.colID_cb_sk.Caption = "ID_cb"
        Me.colID_cb_sk.FieldName = "ID_cb"
        Me.colID_cb_sk.Name = "colID_cb_sk"
        Me.colID_cb_sk.OptionsColumn.AllowEdit = False
        Me.colID_cb_sk.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colID_cb_sk.OptionsColumn.ReadOnly = True
        '
        'colID_phong_sk
        '
        Me.colID_phong_sk.Caption = "ID_phong"
        Me.colID_phong_sk.FieldName = "ID_phong"
        Me.colID_phong_sk.Name = "colID_phong_sk"
        Me.colID_phong_sk.OptionsColumn.AllowEdit = False
        Me.colID_phong_sk.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colID_phong_sk.OptionsColumn.ReadOnly = True
        '
        'GridColumn41
        '
        Me.GridColumn41.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn41.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn41.Caption = "Loại"
        Me.GridColumn41.FieldName = "Loai_lop"
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Tag = "ID_lop_tc"
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 2
        Me.GridColumn41.Width = 28
        '
        'GridColumn62
        '
        Me.GridColumn62.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn62.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn62.Caption = "Mã cb"
        Me.GridColumn62.FieldName = "Ma_cb"
        Me.GridColumn62.Name = "GridColumn62"
        Me.GridColumn62.OptionsColumn.AllowEdit = False
        Me.GridColumn62.Tag = "ID_lop_tc"
        Me.GridColumn62.Visible = True
        Me.GridColumn62.VisibleIndex = 7
        Me.GridColumn62.Width = 33
        '
        'GridColumn76
        '
        Me.GridColumn76.Caption = "Ca học"
        Me.GridColumn76.FieldName = "Ca_hoc"
        Me.GridColumn76.Name = "GridColumn76"
        Me.GridColumn76.OptionsColumn.AllowEdit = False
        Me.GridColumn76.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn76.Tag = "ID_lop_tc"
        Me.GridColumn76.Width = 63
        '
        'GridColumn77
        '
        Me.GridColumn77.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn77.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn77.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn77.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn77.Caption = "Đã xếp"
        Me.GridColumn77.FieldName = "So_tiet_da_xep"
        Me.GridColumn77.Name = "GridColumn77"
        Me.GridColumn77.OptionsColumn.AllowEdit = False
        Me.GridColumn77.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn77.Tag = "ID_lop_tc"
        Me.GridColumn77.Visible = True
        Me.GridColumn77.VisibleIndex = 10
        Me.GridColumn77.Width = 63
        '
        'GridColumn78
        '
        Me.GridColumn78.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn78.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn78.Caption = "Chọn"
        Me.GridColumn78.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn78.FieldName = "Chon"
        Me.GridColumn78.Name = "GridColumn78"
        Me.GridColumn78.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn78.Visible = True
        Me.GridColumn78.VisibleIndex = 0
        Me.GridColumn78.Width = 41
        '
        'GridColumn79
        '
        Me.GridColumn79.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn79.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn79.Caption = "Khóa"
        Me.GridColumn79.FieldName = "Locked"
        Me.GridColumn79.Name = "GridColumn79"
        Me.GridColumn79.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn79.Visible = True
        Me.GridColumn79.VisibleIndex = 1
        Me.GridColumn79.Width = 34
        '
        'GridColumn83
        '
        Me.GridColumn83.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn83.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn83.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn83.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn83.Caption = "Sĩ số"
        Me.GridColumn83.FieldName = "Si_so"
        Me.GridColumn83.Name = "GridColumn83"
        Me.GridColumn83.OptionsColumn.AllowEdit = False
        Me.GridColumn83.Tag = "ID_lop_tc"
        Me.GridColumn83.Visible = True
        Me.GridColumn83.VisibleIndex = 5
        Me.GridColumn83.Width = 38
        '
        'GridColumn88
        '
        Me.GridColumn88.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn88.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn88.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn88.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn88.Caption = "Từ năm"
        Me.GridColumn88.FieldName = "Tu_nam"
        Me.GridColumn88.Name = "GridColumn88"
        Me.GridColumn88.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn88.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn88.Visible = True
        Me.GridColumn88.VisibleIndex = 14
        '
        'GridColumn89
        '
        Me.GridColumn89.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn89.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn89.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn89.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn89.Caption = "Đến năm"
        Me.GridColumn89.FieldName = "Den_nam"
        Me.GridColumn89.Name = "GridColumn89"
        Me.GridColumn89.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn89.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn89.Visible = True
        Me.GridColumn89.VisibleIndex = 17
        '
        'GridColumn90
        '
        Me.GridColumn90.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn90.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn90.Caption = "Từ ngày"
        Me.GridColumn90.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn90.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn90.FieldName = "Tu_ngay"
        Me.GridColumn90.Name = "GridColumn90"
        Me.GridColumn90.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn90.UnboundType = DevExpress.Data.UnboundColumnType.DateTime
        Me.GridColumn90.Visible = True
        Me.GridColumn90.VisibleIndex = 16
        '
        'GridColumn91
        '
        Me.GridColumn91.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn91.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn91.Caption = "Đến ngày"
        Me.GridColumn91.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn91.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn91.FieldName = "Den_ngay"
        Me.GridColumn91.Name = "GridColumn91"
        Me.GridColumn91.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn91.UnboundType = DevExpress.Data.UnboundColumnType.DateTime
        Me.GridColumn91.Visible = True
        Me.GridColumn91.VisibleIndex = 19
        '
        'grcTKB
        '
        Me.grcTKB.AllowDrop = True
        Me.grcTKB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcTKB.Location = New System.Drawing.Point(0, 26)
        Me.grcTKB.MainView = Me.grvTKB
        Me.grcTKB.Name = "grcTKB"
        Me.grcTKB.Size = New System.Drawing.Size(363, 174)
        Me.grcTKB.TabIndex = 1
        Me.grcTKB.Tag = "False"
        Me.grcTKB.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvTKB})
        '
        'grvTKB
        '
        Me.grvTKB.Appearance.FocusedRow.BackColor = System.Drawing.Color.White
        Me.grvTKB.Appearance.FocusedRow.BackColor2 = System.Drawing.Color.White
        Me.grvTKB.Appearance.FocusedRow.BorderColor = System.Drawing.Color.Transparent
        Me.grvTKB.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grvTKB.Appearance.FocusedRow.Options.UseBorderColor = True
        Me.grvTKB.Appearance.Row.BorderColor = System.Drawing.Color.Transparent
        Me.grvTKB.Appearance.Row.Options.UseBorderColor = True
        Me.grvTKB.Appearance.SelectedRow.BackColor = System.Drawing.Color.White
        Me.grvTKB.Appearance.SelectedRow.BackColor2 = System.Drawing.Color.White
        Me.grvTKB.Appearance.SelectedRow.BorderColor = System.Drawing.Color.Transparent
        Me.grvTKB.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grvTKB.Appearance.SelectedRow.Options.UseBorderColor = True
        Me.grvTKB.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvTKB.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn2, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn40, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn80, Me.GridColumn55, Me.GridColumn56, Me.GridColumn57, Me.GridColumn58, Me.GridColumn59, Me.GridColumn60, Me.GridColumn81, Me.GridColumn63, Me.GridColumn64, Me.GridColumn65, Me.GridColumn66, Me.GridColumn67, Me.GridColumn68, Me.GridColumn82, Me.GridColumn69, Me.GridColumn70, Me.GridColumn71, Me.GridColumn72, Me.GridColumn73, Me.GridColumn74, Me.GridColumn75})
        Me.grvTKB.GridControl = Me.grcTKB
        Me.grvTKB.Name = "grvTKB"
        Me.grvTKB.OptionsBehavior.Editable = False
        Me.grvTKB.OptionsView.ShowGroupPanel = False
        Me.grvTKB.OptionsView.ShowViewCaption = True
        Me.grvTKB.RowHeight = 25
        Me.grvTKB.ViewCaption = "XẾP THỜI KHÓA BIỂU"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Thứ hai"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "Thu_0"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Thứ ba"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn5.FieldName = "Thu_1"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Thứ 4"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn6.FieldName = "Thu_2"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Thứ 5"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn7.FieldName = "Thu_3"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Thứ 6"
        Me.GridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn8.FieldName = "Thu_4"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Thứ 7"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "Thu_5"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Chủ nhật"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.FieldName = "Thu_6"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "2"
        Me.GridColumn13.FieldName = "Thu_0_show"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 1
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "3"
        Me.GridColumn14.FieldName = "Thu_1_show"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 2
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "4"
        Me.GridColumn15.FieldName = "Thu_2_show"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 3
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "5"
        Me.GridColumn16.FieldName = "Thu_3_show"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 4
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "6"
        Me.GridColumn17.FieldName = "Thu_4_show"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 5
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "7"
        Me.GridColumn18.FieldName = "Thu_5_show"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 6
        '
        'GridColumn40
        '
        Me.GridColumn40.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.Caption = "CN"
        Me.GridColumn40.FieldName = "Thu_6_show"
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 7
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Tiết"
        Me.GridColumn19.FieldName = "Tiet"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 0
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "GridColumn20"
        Me.GridColumn20.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn20.FieldName = "Thu_0_checktiet"
        Me.GridColumn20.Name = "GridColumn20"
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "GridColumn21"
        Me.GridColumn21.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn21.FieldName = "Thu_1_checktiet"
        Me.GridColumn21.Name = "GridColumn21"
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "GridColumn22"
        Me.GridColumn22.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn22.FieldName = "Thu_2_checktiet"
        Me.GridColumn22.Name = "GridColumn22"
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "GridColumn23"
        Me.GridColumn23.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn23.FieldName = "Thu_3_checktiet"
        Me.GridColumn23.Name = "GridColumn23"
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "GridColumn24"
        Me.GridColumn24.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn24.FieldName = "Thu_4_checktiet"
        Me.GridColumn24.Name = "GridColumn24"
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "GridColumn25"
        Me.GridColumn25.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn25.FieldName = "Thu_5_checktiet"
        Me.GridColumn25.Name = "GridColumn25"
        '
        'GridColumn80
        '
        Me.GridColumn80.Caption = "GridColumn80"
        Me.GridColumn80.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn80.FieldName = "Thu_6_checktiet"
        Me.GridColumn80.Name = "GridColumn80"
        '
        'GridColumn55
        '
        Me.GridColumn55.Caption = "GridColumn55"
        Me.GridColumn55.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn55.FieldName = "Thu_0_checkphong"
        Me.GridColumn55.Name = "GridColumn55"
        Me.GridColumn55.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn56
        '
        Me.GridColumn56.Caption = "GridColumn56"
        Me.GridColumn56.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn56.FieldName = "Thu_1_checkphong"
        Me.GridColumn56.Name = "GridColumn56"
        Me.GridColumn56.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn57
        '
        Me.GridColumn57.Caption = "GridColumn57"
        Me.GridColumn57.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn57.FieldName = "Thu_2_checkphong"
        Me.GridColumn57.Name = "GridColumn57"
        Me.GridColumn57.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn58
        '
        Me.GridColumn58.Caption = "GridColumn58"
        Me.GridColumn58.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn58.FieldName = "Thu_3_checkphong"
        Me.GridColumn58.Name = "GridColumn58"
        Me.GridColumn58.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn59
        '
        Me.GridColumn59.Caption = "GridColumn59"
        Me.GridColumn59.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn59.FieldName = "Thu_4_checkphong"
        Me.GridColumn59.Name = "GridColumn59"
        Me.GridColumn59.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn60
        '
        Me.GridColumn60.Caption = "GridColumn60"
        Me.GridColumn60.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn60.FieldName = "Thu_5_checkphong"
        Me.GridColumn60.Name = "GridColumn60"
        Me.GridColumn60.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn81
        '
        Me.GridColumn81.Caption = "GridColumn81"
        Me.GridColumn81.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn81.FieldName = "Thu_6_checkphong"
        Me.GridColumn81.Name = "GridColumn81"
        '
        'GridColumn63
        '
        Me.GridColumn63.Caption = "GridColumn63"
        Me.GridColumn63.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn63.FieldName = "Thu_0_checkngaynghi"
        Me.GridColumn63.Name = "GridColumn63"
        '
        'GridColumn64
        '
        Me.GridColumn64.Caption = "GridColumn64"
        Me.GridColumn64.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn64.FieldName = "Thu_1_checkngaynghi"
        Me.GridColumn64.Name = "GridColumn64"
        '
        'GridColumn65
        '
        Me.GridColumn65.Caption = "GridColumn65"
        Me.GridColumn65.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn65.FieldName = "Thu_2_checkngaynghi"
        Me.GridColumn65.Name = "GridColumn65"
        '
        'GridColumn66
        '
        Me.GridColumn66.Caption = "GridColumn66"
        Me.GridColumn66.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn66.FieldName = "Thu_3_checkngaynghi"
        Me.GridColumn66.Name = "GridColumn66"
        '
        'GridColumn67
        '
        Me.GridColumn67.Caption = "GridColumn67"
        Me.GridColumn67.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn67.FieldName = "Thu_4_checkngaynghi"
        Me.GridColumn67.Name = "GridColumn67"
        '
        'GridColumn68
        '
        Me.GridColumn68.Caption = "GridColumn68"
        Me.GridColumn68.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn68.FieldName = "Thu_5_checkngaynghi"
        Me.GridColumn68.Name = "GridColumn68"
        '
        'GridColumn82
        '
        Me.GridColumn82.Caption = "GridColumn82"
        Me.GridColumn82.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn82.FieldName = "Thu_6_checkngaynghi"
        Me.GridColumn82.Name = "GridColumn82"
        '
        'GridColumn69
        '
        Me.GridColumn69.Caption = "GridColumn69"
        Me.GridColumn69.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn69.FieldName = "Thu_0_checkphamvi"
        Me.GridColumn69.Name = "GridColumn69"
        '
        'GridColumn70
        '
        Me.GridColumn70.Caption = "GridColumn70"
        Me.GridColumn70.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn70.FieldName = "Thu_1_checkphamvi"
        Me.GridColumn70.Name = "GridColumn70"
        '
        'GridColumn71
        '
        Me.GridColumn71.Caption = "GridColumn71"
        Me.GridColumn71.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn71.FieldName = "Thu_2_checkphamvi"
        Me.GridColumn71.Name = "GridColumn71"
        '
        'GridColumn72
        '
        Me.GridColumn72.Caption = "GridColumn72"
        Me.GridColumn72.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn72.FieldName = "Thu_3_checkphamvi"
        Me.GridColumn72.Name = "GridColumn72"
        '
        'GridColumn73
        '
        Me.GridColumn73.Caption = "GridColumn73"
        Me.GridColumn73.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn73.FieldName = "Thu_4_checkphamvi"
        Me.GridColumn73.Name = "GridColumn73"
        '
        'GridColumn74
        '
        Me.GridColumn74.Caption = "GridColumn74"
        Me.GridColumn74.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn74.FieldName = "Thu_5_checkphamvi"
        Me.GridColumn74.Name = "GridColumn74"
        '
        'GridColumn75
        '
        Me.GridColumn75.Caption = "GridColumn75"
        Me.GridColumn75.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn75.FieldName = "Thu_6_checkphamvi"
        Me.GridColumn75.Name = "GridColumn75"
        '
        'grcLichDaoTao
        '
        Me.grcLichDaoTao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcLichDaoTao.Location = New System.Drawing.Point(0, 0)
        Me.grcLichDaoTao.MainView = Me.grvLichDaoTao
        Me.grcLichDaoTao.Name = "grcLichDaoTao"
        Me.grcLichDaoTao.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit3})
        Me.grcLichDaoTao.Size = New System.Drawing.Size(1129, 177)
        Me.grcLichDaoTao.TabIndex = 2
        Me.grcLichDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLichDaoTao})
        '
        'grvLichDaoTao
        '
        Me.grvLichDaoTao.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.gridBand7, Me.GridBand1, Me.gridBand2, Me.gridBand3, Me.gridBand4, Me.gridBand5, Me.gridBand6, Me.gridBand8})
        Me.grvLichDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colT2, Me.colT3, Me.colT4, Me.colT5, Me.colT6, Me.colT7, Me.colT8, Me.GridColumn42, Me.GridColumn43, Me.GridColumn44, Me.GridColumn52, Me.GridColumn53, Me.GridColumn54, Me.BandedGridColumn2, Me.GridColumn61, Me.BandedGridColumn1})
        Me.grvLichDaoTao.GridControl = Me.grcLichDaoTao
        Me.grvLichDaoTao.Name = "grvLichDaoTao"
        Me.grvLichDaoTao.OptionsBehavior.Editable = False
        Me.grvLichDaoTao.OptionsView.AllowCellMerge = True
        Me.grvLichDaoTao.OptionsView.RowAutoHeight = True
        Me.grvLichDaoTao.OptionsView.ShowGroupPanel = False
        Me.grvLichDaoTao.OptionsView.ShowViewCaption = True
        Me.grvLichDaoTao.ViewCaption = "LỊCH ĐÃ XẾP TRONG CÙNG PHẠM VI"
        Me.grvLichDaoTao.ViewCaptionHeight = 25
        '
        'gridBand7
        '
        Me.gridBand7.Caption = "Tên môn"
        Me.gridBand7.Columns.Add(Me.GridColumn61)
        Me.gridBand7.Name = "gridBand7"
        Me.gridBand7.VisibleIndex = 0
        Me.gridBand7.Width = 75
        '
        'GridColumn61
        '
        Me.GridColumn61.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn61.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn61.Caption = " "
        Me.GridColumn61.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.GridColumn61.FieldName = "Ten_mon"
        Me.GridColumn61.Name = "GridColumn61"
        Me.GridColumn61.Visible = True
        '
        'RepositoryItemMemoEdit3
        '
        Me.RepositoryItemMemoEdit3.Name = "RepositoryItemMemoEdit3"
        '
        'GridBand1
        '
        Me.GridBand1.Caption = "T2"
        Me.GridBand1.Columns.Add(Me.colT2)
        Me.GridBand1.Columns.Add(Me.GridColumn42)
        Me.GridBand1.Columns.Add(Me.GridColumn43)
        Me.GridBand1.Columns.Add(Me.GridColumn44)
        Me.GridBand1.Columns.Add(Me.GridColumn52)
        Me.GridBand1.Columns.Add(Me.GridColumn53)
        Me.GridBand1.Columns.Add(Me.GridColumn54)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 1
        Me.GridBand1.Width = 75
        '
        'colT2
        '
        Me.colT2.AppearanceCell.Options.UseTextOptions = True
        Me.colT2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT2.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT2.AppearanceHeader.Options.UseTextOptions = True
        Me.colT2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT2.Caption = " "
        Me.colT2.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT2.FieldName = "Thu_0"
        Me.colT2.Name = "colT2"
        Me.colT2.Visible = True
        '
        'GridColumn42
        '
        Me.GridColumn42.Caption = "T2_hide"
        Me.GridColumn42.FieldName = "Thu_0_hide"
        Me.GridColumn42.Name = "GridColumn42"
        '
        'GridColumn43
        '
        Me.GridColumn43.Caption = "T3_hide"
        Me.GridColumn43.FieldName = "Thu_1_hide"
        Me.GridColumn43.Name = "GridColumn43"
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "T4_hide"
        Me.GridColumn44.FieldName = "Thu_2_hide"
        Me.GridColumn44.Name = "GridColumn44"
        '
        'GridColumn52
        '
        Me.GridColumn52.Caption = "T5_hide"
        Me.GridColumn52.FieldName = "Thu_3_hide"
        Me.GridColumn52.Name = "GridColumn52"
        '
        'GridColumn53
        '
        Me.GridColumn53.Caption = "T6_hide"
        Me.GridColumn53.FieldName = "Thu_4_hide"
        Me.GridColumn53.Name = "GridColumn53"
        '
        'GridColumn54
        '
        Me.GridColumn54.Caption = "T7_hide"
        Me.GridColumn54.FieldName = "Thu_5_hide"
        Me.GridColumn54.Name = "GridColumn54"
        '
        'gridBand2
        '
        Me.gridBand2.Caption = "T3"
        Me.gridBand2.Columns.Add(Me.colT3)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.VisibleIndex = 2
        Me.gridBand2.Width = 75
        '
        'colT3
        '
        Me.colT3.AppearanceCell.Options.UseTextOptions = True
        Me.colT3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT3.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT3.AppearanceHeader.Options.UseTextOptions = True
        Me.colT3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT3.Caption = " "
        Me.colT3.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT3.FieldName = "Thu_1"
        Me.colT3.Name = "colT3"
        Me.colT3.Visible = True
        '
        'gridBand3
        '
        Me.gridBand3.Caption = "T4"
        Me.gridBand3.Columns.Add(Me.colT4)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.VisibleIndex = 3
        Me.gridBand3.Width = 75
        '
        'colT4
        '
        Me.colT4.AppearanceCell.Options.UseTextOptions = True
        Me.colT4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT4.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT4.AppearanceHeader.Options.UseTextOptions = True
        Me.colT4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT4.Caption = " "
        Me.colT4.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT4.FieldName = "Thu_2"
        Me.colT4.Name = "colT4"
        Me.colT4.Visible = True
        '
        'gridBand4
        '
        Me.gridBand4.Caption = "T5"
        Me.gridBand4.Columns.Add(Me.colT5)
        Me.gridBand4.Name = "gridBand4"
        Me.gridBand4.VisibleIndex = 4
        Me.gridBand4.Width = 75
        '
        'colT5
        '
        Me.colT5.AppearanceCell.Options.UseTextOptions = True
        Me.colT5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT5.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT5.AppearanceHeader.Options.UseTextOptions = True
        Me.colT5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT5.Caption = " "
        Me.colT5.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT5.FieldName = "Thu_3"
        Me.colT5.Name = "colT5"
        Me.colT5.Visible = True
        '
        'gridBand5
        '
        Me.gridBand5.Caption = "T6"
        Me.gridBand5.Columns.Add(Me.colT6)
        Me.gridBand5.Name = "gridBand5"
        Me.gridBand5.VisibleIndex = 5
        Me.gridBand5.Width = 75
        '
        'colT6
        '
        Me.colT6.AppearanceCell.Options.UseTextOptions = True
        Me.colT6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT6.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT6.AppearanceHeader.Options.UseTextOptions = True
        Me.colT6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT6.Caption = " "
        Me.colT6.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT6.FieldName = "Thu_4"
        Me.colT6.Name = "colT6"
        Me.colT6.Visible = True
        '
        'gridBand6
        '
        Me.gridBand6.Caption = "T7"
        Me.gridBand6.Columns.Add(Me.colT7)
        Me.gridBand6.Name = "gridBand6"
        Me.gridBand6.VisibleIndex = 6
        Me.gridBand6.Width = 75
        '
        'colT7
        '
        Me.colT7.AppearanceCell.Options.UseTextOptions = True
        Me.colT7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT7.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT7.AppearanceHeader.Options.UseTextOptions = True
        Me.colT7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT7.Caption = " "
        Me.colT7.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT7.FieldName = "Thu_5"
        Me.colT7.Name = "colT7"
        Me.colT7.Visible = True
        '
        'gridBand8
        '
        Me.gridBand8.Caption = "T8"
        Me.gridBand8.Columns.Add(Me.colT8)
        Me.gridBand8.Name = "gridBand8"
        Me.gridBand8.VisibleIndex = 7
        Me.gridBand8.Width = 75
        '
        'colT8
        '
        Me.colT8.AppearanceCell.Options.UseTextOptions = True
        Me.colT8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT8.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT8.AppearanceHeader.Options.UseTextOptions = True
        Me.colT8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT8.Caption = "CN"
        Me.colT8.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT8.FieldName = "Thu_6"
        Me.colT8.Name = "colT8"
        Me.colT8.Visible = True
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.Caption = "T8_hide"
        Me.BandedGridColumn2.FieldName = "Thu_6_hide"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "isFocused"
        Me.BandedGridColumn1.FieldName = "isFocused"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        '
        'ckGiaoVienBoMon
        '
        Me.ckGiaoVienBoMon.AutoSize = True
        Me.ckGiaoVienBoMon.Checked = True
        Me.ckGiaoVienBoMon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckGiaoVienBoMon.Location = New System.Drawing.Point(0, 4)
        Me.ckGiaoVienBoMon.Name = "ckGiaoVienBoMon"
        Me.ckGiaoVienBoMon.Size = New System.Drawing.Size(159, 21)
        Me.ckGiaoVienBoMon.TabIndex = 8
        Me.ckGiaoVienBoMon.Text = "Hiển thị theo bộ môn"
        Me.ckGiaoVienBoMon.UseVisualStyleBackColor = True
        '
        'cmbTuanHienTai
        '
        Me.cmbTuanHienTai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTuanHienTai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuanHienTai.Enabled = False
        Me.cmbTuanHienTai.FormattingEnabled = True
        Me.cmbTuanHienTai.Location = New System.Drawing.Point(592, 0)
        Me.cmbTuanHienTai.Name = "cmbTuanHienTai"
        Me.cmbTuanHienTai.Size = New System.Drawing.Size(72, 28)
        Me.cmbTuanHienTai.TabIndex = 6
        Me.cmbTuanHienTai.Visible = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(589, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 20)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Tuần hiện tại:"
        Me.Label11.Visible = False
        '
        'SplitContainerControl_Main
        '
        Me.SplitContainerControl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl_Main.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl_Main.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainerControl_Main.Name = "SplitContainerControl_Main"
        '
        'SplitContainerControl_Main.Panel1
        '
        Me.SplitContainerControl_Main.Panel1.Controls.Add(Me.SplitContainerControlLich_PhamVi)
        Me.SplitContainerControl_Main.Panel1.Text = "Panel1"
        '
        'SplitContainerControl_Main.Panel2
        '
        Me.SplitContainerControl_Main.Panel2.Controls.Add(Me.SplitContainerControlGiaoVien_PhongHoc)
        Me.SplitContainerControl_Main.Panel2.Text = "Panel2"
        Me.SplitContainerControl_Main.Size = New System.Drawing.Size(1494, 580)
        Me.SplitContainerControl_Main.SplitterPosition = 353
        Me.SplitContainerControl_Main.TabIndex = 26
        Me.SplitContainerControl_Main.Text = "SplitContainerControl3"
        '
        'SplitContainerControlLich_PhamVi
        '
        Me.SplitContainerControlLich_PhamVi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlLich_PhamVi.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControlLich_PhamVi.Horizontal = False
        Me.SplitContainerControlLich_PhamVi.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlLich_PhamVi.Name = "SplitContainerControlLich_PhamVi"
        '
        'SplitContainerControlLich_PhamVi.Panel1
        '
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.SplitContainerControlLop_LichHoc)
        Me.SplitContainerControlLich_PhamVi.Panel1.Text = "Panel1"
        '
        'SplitContainerControlLich_PhamVi.Panel2
        '
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.LinkLabel1)
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.grcLichDaoTao)
        Me.SplitContainerControlLich_PhamVi.Panel2.Text = "Panel2"
        Me.SplitContainerControlLich_PhamVi.Size = New System.Drawing.Size(1129, 580)
        Me.SplitContainerControlLich_PhamVi.SplitterPosition = 177
        Me.SplitContainerControlLich_PhamVi.TabIndex = 0
        Me.SplitContainerControlLich_PhamVi.Text = "SplitContainerControl3"
        '
        'SplitContainerControlLop_LichHoc
        '
        Me.SplitContainerControlLop_LichHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlLop_LichHoc.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControlLop_LichHoc.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlLop_LichHoc.Name = "SplitContainerControlLop_LichHoc"
        '
        'SplitContainerControlLop_LichHoc.Panel1
        '
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.chkChoPhepThayDoiKhauBai)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.btn_Redo)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.btn_Undo)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.btnDown)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.btnUp)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.chkCheckAll)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.ckPhamVi)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.grcSuKien)
        Me.SplitContainerControlLop_LichHoc.Panel1.Text = "Panel1"
        '
        'SplitContainerControlLop_LichHoc.Panel2
        '
        Me.SplitContainerControlLop_LichHoc.Panel2.Controls.Add(Me.SplitContainerControlTiet_DanhMucTuan)
        Me.SplitContainerControlLop_LichHoc.Panel2.Controls.Add(Me.btnRight)
        Me.SplitContainerControlLop_LichHoc.Panel2.Controls.Add(Me.btnLeft)
        Me.SplitContainerControlLop_LichHoc.Panel2.Text = "Panel2"
        Me.SplitContainerControlLop_LichHoc.Size = New System.Drawing.Size(1129, 391)
        Me.SplitContainerControlLop_LichHoc.SplitterPosition = 364
        Me.SplitContainerControlLop_LichHoc.TabIndex = 0
        Me.SplitContainerControlLop_LichHoc.Text = "SplitContainerControl3"
        '
        'chkChoPhepThayDoiKhauBai
        '
        Me.chkChoPhepThayDoiKhauBai.AutoSize = True
        Me.chkChoPhepThayDoiKhauBai.BackColor = System.Drawing.Color.Transparent
        Me.chkChoPhepThayDoiKhauBai.Checked = True
        Me.chkChoPhepThayDoiKhauBai.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChoPhepThayDoiKhauBai.Location = New System.Drawing.Point(289, 4)
        Me.chkChoPhepThayDoiKhauBai.Name = "chkChoPhepThayDoiKhauBai"
        Me.chkChoPhepThayDoiKhauBai.Size = New System.Drawing.Size(286, 21)
        Me.chkChoPhepThayDoiKhauBai.TabIndex = 13
        Me.chkChoPhepThayDoiKhauBai.Text = "Cho phép thay đổi lịch giảng theo lịch học"
        Me.chkChoPhepThayDoiKhauBai.UseVisualStyleBackColor = False
        '
        'btn_Redo
        '
        Me.btn_Redo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Redo.ImageOptions.Image = My.Resources.Resources.redo_16x16
        Me.btn_Redo.Location = New System.Drawing.Point(689, 365)
        Me.btn_Redo.Name = "btn_Redo"
        Me.btn_Redo.Size = New System.Drawing.Size(64, 23)
        Me.btn_Redo.TabIndex = 11
        Me.btn_Redo.Text = "Redo"
        '
        'btn_Undo
        '
        Me.btn_Undo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Undo.ImageOptions.Image = My.Resources.Resources.undo_16x16
        Me.btn_Undo.Location = New System.Drawing.Point(619, 365)
        Me.btn_Undo.Name = "btn_Undo"
        Me.btn_Undo.Size = New System.Drawing.Size(64, 23)
        Me.btn_Undo.TabIndex = 12
        Me.btn_Undo.Text = "Undo"
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDown.ImageOptions.Image = My.Resources.Resources.movedown_16x16
        Me.btnDown.Location = New System.Drawing.Point(30, 365)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(24, 23)
        Me.btnDown.TabIndex = 10
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUp.ImageOptions.Image = My.Resources.Resources.moveup_16x16
        Me.btnUp.Location = New System.Drawing.Point(0, 365)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(24, 23)
        Me.btnUp.TabIndex = 10
        '
        'chkCheckAll
        '
        Me.chkCheckAll.AutoSize = True
        Me.chkCheckAll.Location = New System.Drawing.Point(3, 4)
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Size = New System.Drawing.Size(102, 21)
        Me.chkCheckAll.TabIndex = 9
        Me.chkCheckAll.Text = "Chọn tất cả"
        Me.chkCheckAll.UseVisualStyleBackColor = True
        '
        'ckPhamVi
        '
        Me.ckPhamVi.AutoSize = True
        Me.ckPhamVi.BackColor = System.Drawing.Color.Transparent
        Me.ckPhamVi.Location = New System.Drawing.Point(91, 4)
        Me.ckPhamVi.Name = "ckPhamVi"
        Me.ckPhamVi.Size = New System.Drawing.Size(248, 21)
        Me.ckPhamVi.TabIndex = 8
        Me.ckPhamVi.Text = "Chỉ hiển thị lớp tín chỉ đúng phạm vi"
        Me.ckPhamVi.UseVisualStyleBackColor = False
        '
        'SplitContainerControlTiet_DanhMucTuan
        '
        Me.SplitContainerControlTiet_DanhMucTuan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControlTiet_DanhMucTuan.Horizontal = False
        Me.SplitContainerControlTiet_DanhMucTuan.Location = New System.Drawing.Point(1, 0)
        Me.SplitContainerControlTiet_DanhMucTuan.Name = "SplitContainerControlTiet_DanhMucTuan"
        '
        'SplitContainerControlTiet_DanhMucTuan.Panel1
        '
        Me.SplitContainerControlTiet_DanhMucTuan.Panel1.Controls.Add(Me.grcTKB)
        Me.SplitContainerControlTiet_DanhMucTuan.Panel1.Controls.Add(Me.chkCheckDieuKienPhamVi)
        Me.SplitContainerControlTiet_DanhMucTuan.Panel1.Text = "Panel1"
        '
        'SplitContainerControlTiet_DanhMucTuan.Panel2
        '
        Me.SplitContainerControlTiet_DanhMucTuan.Panel2.Controls.Add(Me.grcKeHoachTuan)
        Me.SplitContainerControlTiet_DanhMucTuan.Panel2.Text = "Panel2"
        Me.SplitContainerControlTiet_DanhMucTuan.Size = New System.Drawing.Size(363, 363)
        Me.SplitContainerControlTiet_DanhMucTuan.SplitterPosition = 200
        Me.SplitContainerControlTiet_DanhMucTuan.TabIndex = 11
        '
        'chkCheckDieuKienPhamVi
        '
        Me.chkCheckDieuKienPhamVi.AutoSize = True
        Me.chkCheckDieuKienPhamVi.BackColor = System.Drawing.Color.Transparent
        Me.chkCheckDieuKienPhamVi.Checked = True
        Me.chkCheckDieuKienPhamVi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCheckDieuKienPhamVi.Location = New System.Drawing.Point(3, 4)
        Me.chkCheckDieuKienPhamVi.Name = "chkCheckDieuKienPhamVi"
        Me.chkCheckDieuKienPhamVi.Size = New System.Drawing.Size(121, 21)
        Me.chkCheckDieuKienPhamVi.TabIndex = 8
        Me.chkCheckDieuKienPhamVi.Text = "Check phạm vi"
        Me.chkCheckDieuKienPhamVi.UseVisualStyleBackColor = False
        '
        'grcKeHoachTuan
        '
        Me.grcKeHoachTuan.AllowDrop = True
        Me.grcKeHoachTuan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcKeHoachTuan.Location = New System.Drawing.Point(0, 0)
        Me.grcKeHoachTuan.MainView = Me.grvKeHoachTuan
        Me.grcKeHoachTuan.Name = "grcKeHoachTuan"
        Me.grcKeHoachTuan.Size = New System.Drawing.Size(363, 151)
        Me.grcKeHoachTuan.TabIndex = 2
        Me.grcKeHoachTuan.Tag = "False"
        Me.grcKeHoachTuan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvKeHoachTuan})
        '
        'grvKeHoachTuan
        '
        Me.grvKeHoachTuan.Appearance.FocusedRow.BackColor = System.Drawing.Color.White
        Me.grvKeHoachTuan.Appearance.FocusedRow.BackColor2 = System.Drawing.Color.White
        Me.grvKeHoachTuan.Appearance.FocusedRow.BorderColor = System.Drawing.Color.Transparent
        Me.grvKeHoachTuan.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grvKeHoachTuan.Appearance.FocusedRow.Options.UseBorderColor = True
        Me.grvKeHoachTuan.Appearance.Row.BorderColor = System.Drawing.Color.Transparent
        Me.grvKeHoachTuan.Appearance.Row.Options.UseBorderColor = True
        Me.grvKeHoachTuan.Appearance.SelectedRow.BackColor = System.Drawing.Color.White
        Me.grvKeHoachTuan.Appearance.SelectedRow.BackColor2 = System.Drawing.Color.White
        Me.grvKeHoachTuan.Appearance.SelectedRow.BorderColor = System.Drawing.Color.Transparent
        Me.grvKeHoachTuan.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grvKeHoachTuan.Appearance.SelectedRow.Options.UseBorderColor = True
        Me.grvKeHoachTuan.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvKeHoachTuan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn29, Me.GridColumn30, Me.GridColumn32, Me.GridColumn33})
        Me.grvKeHoachTuan.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.grvKeHoachTuan.GridControl = Me.grcKeHoachTuan
        Me.grvKeHoachTuan.Name = "grvKeHoachTuan"
        Me.grvKeHoachTuan.OptionsBehavior.Editable = False
        Me.grvKeHoachTuan.OptionsView.ShowGroupPanel = False
        Me.grvKeHoachTuan.OptionsView.ShowViewCaption = True
        Me.grvKeHoachTuan.ViewCaption = "KẾ HOẠCH TUẦN"
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "Năm"
        Me.GridColumn29.FieldName = "Nam"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 0
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "Tuần thứ"
        Me.GridColumn30.FieldName = "Tuan_thu"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 1
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.Caption = "Từ ngày"
        Me.GridColumn32.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn32.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn32.FieldName = "Tu_ngay"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 2
        '
        'GridColumn33
        '
        Me.GridColumn33.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.Caption = "Đến ngày"
        Me.GridColumn33.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn33.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn33.FieldName = "Den_ngay"
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 3
        '
        'btnRight
        '
        Me.btnRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRight.ImageOptions.Image = My.Resources.Resources.next_16x16
        Me.btnRight.Location = New System.Drawing.Point(335, 367)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(24, 23)
        Me.btnRight.TabIndex = 10
        '
        'btnLeft
        '
        Me.btnLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLeft.ImageOptions.Image = My.Resources.Resources.prev_16x16
        Me.btnLeft.Location = New System.Drawing.Point(305, 367)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(24, 23)
        Me.btnLeft.TabIndex = 10
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LinkLabel1.Location = New System.Drawing.Point(18, 6)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(87, 21)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Xuất excel"
        '
        'SplitContainerControlGiaoVien_PhongHoc
        '
        Me.SplitContainerControlGiaoVien_PhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlGiaoVien_PhongHoc.Horizontal = False
        Me.SplitContainerControlGiaoVien_PhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlGiaoVien_PhongHoc.Name = "SplitContainerControlGiaoVien_PhongHoc"
        '
        'SplitContainerControlGiaoVien_PhongHoc.Panel1
        '
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel1.Controls.Add(Me.grcGiaoVien)
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel1.Controls.Add(Me.ckGiaoVienBoMon)
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel1.Text = "Panel1"
        '
        'SplitContainerControlGiaoVien_PhongHoc.Panel2
        '
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel2.Controls.Add(Me.TabPanePhong)
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel2.Text = "Panel2"
        Me.SplitContainerControlGiaoVien_PhongHoc.Size = New System.Drawing.Size(353, 580)
        Me.SplitContainerControlGiaoVien_PhongHoc.SplitterPosition = 200
        Me.SplitContainerControlGiaoVien_PhongHoc.TabIndex = 0
        Me.SplitContainerControlGiaoVien_PhongHoc.Text = "SplitContainerControl4"
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4)
        Me.grcGiaoVien.Location = New System.Drawing.Point(0, 26)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Margin = New System.Windows.Forms.Padding(4)
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(349, 174)
        Me.grcGiaoVien.TabIndex = 11
        Me.grcGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiaoVien})
        '
        'grvGiaoVien
        '
        Me.grvGiaoVien.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand17, Me.GridBand18, Me.GridBand19, Me.GridBand20, Me.GridBand21, Me.GridBand22, Me.GridBand23, Me.GridBand24})
        Me.grvGiaoVien.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn20, Me.BandedGridColumn21, Me.BandedGridColumn22, Me.BandedGridColumn23, Me.BandedGridColumn24, Me.BandedGridColumn25, Me.BandedGridColumn26, Me.colMa_cb, Me.colHo_ten})
        Me.grvGiaoVien.GridControl = Me.grcGiaoVien
        Me.grvGiaoVien.Name = "grvGiaoVien"
        Me.grvGiaoVien.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvGiaoVien.OptionsBehavior.Editable = False
        Me.grvGiaoVien.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvGiaoVien.OptionsView.ShowViewCaption = True
        Me.grvGiaoVien.Tag = True
        '
        'GridBand17
        '
        Me.GridBand17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand17.Caption = "Thông tin"
        Me.GridBand17.Columns.Add(Me.colMa_cb)
        Me.GridBand17.Columns.Add(Me.colHo_ten)
        Me.GridBand17.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridBand17.Name = "GridBand17"
        Me.GridBand17.OptionsBand.FixedWidth = True
        Me.GridBand17.VisibleIndex = 0
        Me.GridBand17.Width = 220
        '
        'colMa_cb
        '
        Me.colMa_cb.AppearanceHeader.Options.UseTextOptions = True
        Me.colMa_cb.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMa_cb.Caption = "Mã cán bộ"
        Me.colMa_cb.FieldName = "Ma_cb"
        Me.colMa_cb.Name = "colMa_cb"
        Me.colMa_cb.OptionsColumn.FixedWidth = True
        Me.colMa_cb.Visible = True
        Me.colMa_cb.Width = 80
        '
        'colHo_ten
        '
        Me.colHo_ten.AppearanceHeader.Options.UseTextOptions = True
        Me.colHo_ten.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHo_ten.Caption = "Họ tên"
        Me.colHo_ten.FieldName = "Ho_ten"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.Visible = True
        Me.colHo_ten.Width = 140
        '
        'GridBand18
        '
        Me.GridBand18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand18.Caption = "Thứ 2"
        Me.GridBand18.Columns.Add(Me.BandedGridColumn20)
        Me.GridBand18.Name = "GridBand18"
        Me.GridBand18.VisibleIndex = 1
        Me.GridBand18.Width = 101
        '
        'BandedGridColumn20
        '
        Me.BandedGridColumn20.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn20.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn20.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn20.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn20.FieldName = "T_0"
        Me.BandedGridColumn20.Name = "BandedGridColumn20"
        Me.BandedGridColumn20.Visible = True
        Me.BandedGridColumn20.Width = 101
        '
        'GridBand19
        '
        Me.GridBand19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand19.Caption = "Thứ 3"
        Me.GridBand19.Columns.Add(Me.BandedGridColumn21)
        Me.GridBand19.Name = "GridBand19"
        Me.GridBand19.VisibleIndex = 2
        Me.GridBand19.Width = 101
        '
        'BandedGridColumn21
        '
        Me.BandedGridColumn21.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn21.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn21.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn21.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn21.FieldName = "T_1"
        Me.BandedGridColumn21.Name = "BandedGridColumn21"
        Me.BandedGridColumn21.Visible = True
        Me.BandedGridColumn21.Width = 101
        '
        'GridBand20
        '
        Me.GridBand20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand20.Caption = "Thứ 4"
        Me.GridBand20.Columns.Add(Me.BandedGridColumn22)
        Me.GridBand20.Name = "GridBand20"
        Me.GridBand20.VisibleIndex = 3
        Me.GridBand20.Width = 101
        '
        'BandedGridColumn22
        '
        Me.BandedGridColumn22.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn22.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn22.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn22.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn22.FieldName = "T_2"
        Me.BandedGridColumn22.Name = "BandedGridColumn22"
        Me.BandedGridColumn22.Visible = True
        Me.BandedGridColumn22.Width = 101
        '
        'GridBand21
        '
        Me.GridBand21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand21.Caption = "Thứ 5"
        Me.GridBand21.Columns.Add(Me.BandedGridColumn23)
        Me.GridBand21.Name = "GridBand21"
        Me.GridBand21.VisibleIndex = 4
        Me.GridBand21.Width = 101
        '
        'BandedGridColumn23
        '
        Me.BandedGridColumn23.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn23.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn23.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn23.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn23.FieldName = "T_3"
        Me.BandedGridColumn23.Name = "BandedGridColumn23"
        Me.BandedGridColumn23.Visible = True
        Me.BandedGridColumn23.Width = 101
        '
        'GridBand22
        '
        Me.GridBand22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand22.Caption = "Thứ 6"
        Me.GridBand22.Columns.Add(Me.BandedGridColumn24)
        Me.GridBand22.Name = "GridBand22"
        Me.GridBand22.VisibleIndex = 5
        Me.GridBand22.Width = 101
        '
        'BandedGridColumn24
        '
        Me.BandedGridColumn24.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn24.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn24.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn24.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn24.FieldName = "T_4"
        Me.BandedGridColumn24.Name = "BandedGridColumn24"
        Me.BandedGridColumn24.Visible = True
        Me.BandedGridColumn24.Width = 101
        '
        'GridBand23
        '
        Me.GridBand23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand23.Caption = "Thứ 7"
        Me.GridBand23.Columns.Add(Me.BandedGridColumn25)
        Me.GridBand23.Name = "GridBand23"
        Me.GridBand23.VisibleIndex = 6
        Me.GridBand23.Width = 106
        '
        'BandedGridColumn25
        '
        Me.BandedGridColumn25.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn25.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn25.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn25.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn25.FieldName = "T_5"
        Me.BandedGridColumn25.Name = "BandedGridColumn25"
        Me.BandedGridColumn25.Visible = True
        Me.BandedGridColumn25.Width = 106
        '
        'GridBand24
        '
        Me.GridBand24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand24.Caption = "Chủ nhật"
        Me.GridBand24.Columns.Add(Me.BandedGridColumn26)
        Me.GridBand24.Name = "GridBand24"
        Me.GridBand24.VisibleIndex = 7
        Me.GridBand24.Width = 112
        '
        'BandedGridColumn26
        '
        Me.BandedGridColumn26.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn26.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn26.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn26.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn26.FieldName = "T_6"
        Me.BandedGridColumn26.Name = "BandedGridColumn26"
        Me.BandedGridColumn26.Visible = True
        Me.BandedGridColumn26.Width = 112
        '
        'TabPanePhong
        '
        Me.TabPanePhong.Controls.Add(Me.tabLichBan1Phong)
        Me.TabPanePhong.Controls.Add(Me.TabNavigationPage2)
        Me.TabPanePhong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPanePhong.Location = New System.Drawing.Point(0, 0)
        Me.TabPanePhong.Name = "TabPanePhong"
        Me.TabPanePhong.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabLichBan1Phong, Me.TabNavigationPage2})
        Me.TabPanePhong.RegularSize = New System.Drawing.Size(353, 368)
        Me.TabPanePhong.SelectedPage = Me.tabLichBan1Phong
        Me.TabPanePhong.Size = New System.Drawing.Size(353, 368)
        Me.TabPanePhong.TabIndex = 4
        Me.TabPanePhong.Text = "TabPane1"
        '
        'tabLichBan1Phong
        '
        Me.tabLichBan1Phong.Caption = "Lịch của một phòng"
        Me.tabLichBan1Phong.Controls.Add(Me.txtTenToaNha)
        Me.tabLichBan1Phong.Controls.Add(Me.btnNext)
        Me.tabLichBan1Phong.Controls.Add(Me.btnGoiY)
        Me.tabLichBan1Phong.Controls.Add(Me.Label2)
        Me.tabLichBan1Phong.Controls.Add(Me.Label1)
        Me.tabLichBan1Phong.Controls.Add(Me.txtSo_phong)
        Me.tabLichBan1Phong.Controls.Add(Me.grcLichBanCua1Phong)
        Me.tabLichBan1Phong.Name = "tabLichBan1Phong"
        Me.tabLichBan1Phong.Size = New System.Drawing.Size(353, 332)
        '
        'txtTenToaNha
        '
        Me.txtTenToaNha.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtTenToaNha.Location = New System.Drawing.Point(215, 7)
        Me.txtTenToaNha.Name = "txtTenToaNha"
        Me.txtTenToaNha.Size = New System.Drawing.Size(41, 27)
        Me.txtTenToaNha.TabIndex = 8
        Me.txtTenToaNha.Text = "H"
        Me.txtTenToaNha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnNext.Image = My.Resources.Resources.RaTruong
        Me.btnNext.Location = New System.Drawing.Point(297, 8)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(35, 23)
        Me.btnNext.TabIndex = 7
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnGoiY
        '
        Me.btnGoiY.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGoiY.FlatAppearance.BorderSize = 0
        Me.btnGoiY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGoiY.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnGoiY.Image = My.Resources.Resources.KiemTraKetNoi
        Me.btnGoiY.Location = New System.Drawing.Point(267, 8)
        Me.btnGoiY.Name = "btnGoiY"
        Me.btnGoiY.Size = New System.Drawing.Size(35, 23)
        Me.btnGoiY.TabIndex = 7
        Me.btnGoiY.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(197, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "/"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(4, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Tên phòng / Tòa:"
        '
        'txtSo_phong
        '
        Me.txtSo_phong.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSo_phong.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSo_phong.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtSo_phong.Location = New System.Drawing.Point(102, 7)
        Me.txtSo_phong.Name = "txtSo_phong"
        Me.txtSo_phong.Size = New System.Drawing.Size(89, 27)
        Me.txtSo_phong.TabIndex = 5
        '
        'grcLichBanCua1Phong
        '
        Me.grcLichBanCua1Phong.AllowDrop = True
        Me.grcLichBanCua1Phong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcLichBanCua1Phong.Location = New System.Drawing.Point(4, 37)
        Me.grcLichBanCua1Phong.MainView = Me.grvLichBanCua1Phong
        Me.grcLichBanCua1Phong.Name = "grcLichBanCua1Phong"
        Me.grcLichBanCua1Phong.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit4})
        Me.grcLichBanCua1Phong.Size = New System.Drawing.Size(346, 301)
        Me.grcLichBanCua1Phong.TabIndex = 4
        Me.grcLichBanCua1Phong.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLichBanCua1Phong})
        '
        'grvLichBanCua1Phong
        '
        Me.grvLichBanCua1Phong.Appearance.SelectedRow.BackColor = System.Drawing.Color.Transparent
        Me.grvLichBanCua1Phong.Appearance.SelectedRow.BackColor2 = System.Drawing.Color.Transparent
        Me.grvLichBanCua1Phong.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grvLichBanCua1Phong.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvLichBanCua1Phong.GridControl = Me.grcLichBanCua1Phong
        Me.grvLichBanCua1Phong.Name = "grvLichBanCua1Phong"
        Me.grvLichBanCua1Phong.OptionsBehavior.Editable = False
        Me.grvLichBanCua1Phong.OptionsView.RowAutoHeight = True
        Me.grvLichBanCua1Phong.OptionsView.ShowAutoFilterRow = True
        Me.grvLichBanCua1Phong.OptionsView.ShowGroupPanel = False
        Me.grvLichBanCua1Phong.OptionsView.ShowViewCaption = True
        Me.grvLichBanCua1Phong.ViewCaption = "LỊCH BẬN PHÒNG HỌC"
        '
        'RepositoryItemMemoEdit4
        '
        Me.RepositoryItemMemoEdit4.Name = "RepositoryItemMemoEdit4"
        '
        'TabNavigationPage2
        '
        Me.TabNavigationPage2.Caption = "Lịch của tất cả phòng"
        Me.TabNavigationPage2.Controls.Add(Me.grcPhongHoc)
        Me.TabNavigationPage2.Controls.Add(Me.ckTheoBuoiHoc)
        Me.TabNavigationPage2.Controls.Add(Me.ckSucChua)
        Me.TabNavigationPage2.Name = "TabNavigationPage2"
        Me.TabNavigationPage2.Size = New System.Drawing.Size(353, 343)
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcPhongHoc.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4)
        Me.grcPhongHoc.Location = New System.Drawing.Point(3, 39)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Margin = New System.Windows.Forms.Padding(4)
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(346, 303)
        Me.grcPhongHoc.TabIndex = 10
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand9, Me.GridBand10, Me.GridBand11, Me.GridBand12, Me.GridBand13, Me.GridBand14, Me.GridBand15, Me.GridBand16})
        Me.grvPhongHoc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn3, Me.BandedGridColumn5, Me.BandedGridColumn4, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.BandedGridColumn12, Me.BandedGridColumn13, Me.BandedGridColumn14})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.GroupCount = 1
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.OptionsView.ShowViewCaption = True
        Me.grvPhongHoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BandedGridColumn3, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvPhongHoc.Tag = True
        '
        'GridBand9
        '
        Me.GridBand9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand9.Caption = "Thông tin"
        Me.GridBand9.Columns.Add(Me.BandedGridColumn3)
        Me.GridBand9.Columns.Add(Me.BandedGridColumn14)
        Me.GridBand9.Columns.Add(Me.BandedGridColumn5)
        Me.GridBand9.Columns.Add(Me.BandedGridColumn4)
        Me.GridBand9.Columns.Add(Me.BandedGridColumn6)
        Me.GridBand9.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridBand9.Name = "GridBand9"
        Me.GridBand9.OptionsBand.FixedWidth = True
        Me.GridBand9.VisibleIndex = 0
        Me.GridBand9.Width = 180
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "Cơ sở"
        Me.BandedGridColumn3.FieldName = "Ten_co_so"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        Me.BandedGridColumn3.Width = 54
        '
        'BandedGridColumn14
        '
        Me.BandedGridColumn14.Caption = "Tên nhà"
        Me.BandedGridColumn14.FieldName = "Ten_nha"
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.Width = 60
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn5.Caption = "Số phòng"
        Me.BandedGridColumn5.FieldName = "So_phong"
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.Visible = True
        Me.BandedGridColumn5.Width = 120
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.Caption = "Sức chứa"
        Me.BandedGridColumn4.FieldName = "Suc_chua"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn4.Visible = True
        Me.BandedGridColumn4.Width = 60
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.Caption = "Tiết"
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.RowIndex = 1
        Me.BandedGridColumn6.Width = 225
        '
        'GridBand10
        '
        Me.GridBand10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand10.Caption = "Thứ 2"
        Me.GridBand10.Columns.Add(Me.BandedGridColumn7)
        Me.GridBand10.Name = "GridBand10"
        Me.GridBand10.VisibleIndex = 1
        Me.GridBand10.Width = 101
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn7.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn7.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn7.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn7.FieldName = "T_0"
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.Visible = True
        Me.BandedGridColumn7.Width = 101
        '
        'GridBand11
        '
        Me.GridBand11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand11.Caption = "Thứ 3"
        Me.GridBand11.Columns.Add(Me.BandedGridColumn8)
        Me.GridBand11.Name = "GridBand11"
        Me.GridBand11.VisibleIndex = 2
        Me.GridBand11.Width = 101
        '
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn8.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn8.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn8.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn8.FieldName = "T_1"
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.Visible = True
        Me.BandedGridColumn8.Width = 101
        '
        'GridBand12
        '
        Me.GridBand12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand12.Caption = "Thứ 4"
        Me.GridBand12.Columns.Add(Me.BandedGridColumn9)
        Me.GridBand12.Name = "GridBand12"
        Me.GridBand12.VisibleIndex = 3
        Me.GridBand12.Width = 101
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn9.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn9.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn9.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn9.FieldName = "T_2"
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.Visible = True
        Me.BandedGridColumn9.Width = 101
        '
        'GridBand13
        '
        Me.GridBand13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand13.Caption = "Thứ 5"
        Me.GridBand13.Columns.Add(Me.BandedGridColumn10)
        Me.GridBand13.Name = "GridBand13"
        Me.GridBand13.VisibleIndex = 4
        Me.GridBand13.Width = 101
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn10.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn10.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn10.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn10.FieldName = "T_3"
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        Me.BandedGridColumn10.Visible = True
        Me.BandedGridColumn10.Width = 101
        '
        'GridBand14
        '
        Me.GridBand14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand14.Caption = "Thứ 6"
        Me.GridBand14.Columns.Add(Me.BandedGridColumn11)
        Me.GridBand14.Name = "GridBand14"
        Me.GridBand14.VisibleIndex = 5
        Me.GridBand14.Width = 101
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn11.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn11.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn11.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn11.FieldName = "T_4"
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        Me.BandedGridColumn11.Visible = True
        Me.BandedGridColumn11.Width = 101
        '
        'GridBand15
        '
        Me.GridBand15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand15.Caption = "Thứ 7"
        Me.GridBand15.Columns.Add(Me.BandedGridColumn12)
        Me.GridBand15.Name = "GridBand15"
        Me.GridBand15.VisibleIndex = 6
        Me.GridBand15.Width = 106
        '
        'BandedGridColumn12
        '
        Me.BandedGridColumn12.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn12.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn12.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn12.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn12.FieldName = "T_5"
        Me.BandedGridColumn12.Name = "BandedGridColumn12"
        Me.BandedGridColumn12.Visible = True
        Me.BandedGridColumn12.Width = 106
        '
        'GridBand16
        '
        Me.GridBand16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand16.Caption = "Chủ nhật"
        Me.GridBand16.Columns.Add(Me.BandedGridColumn13)
        Me.GridBand16.Name = "GridBand16"
        Me.GridBand16.VisibleIndex = 7
        Me.GridBand16.Width = 112
        '
        'BandedGridColumn13
        '
        Me.BandedGridColumn13.AppearanceCell.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn13.AppearanceCell.Options.UseFont = True
        Me.BandedGridColumn13.AppearanceHeader.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.BandedGridColumn13.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn13.FieldName = "T_6"
        Me.BandedGridColumn13.Name = "BandedGridColumn13"
        Me.BandedGridColumn13.Visible = True
        Me.BandedGridColumn13.Width = 112
        '
        'ckTheoBuoiHoc
        '
        Me.ckTheoBuoiHoc.AutoSize = True
        Me.ckTheoBuoiHoc.Checked = True
        Me.ckTheoBuoiHoc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckTheoBuoiHoc.Location = New System.Drawing.Point(119, 11)
        Me.ckTheoBuoiHoc.Name = "ckTheoBuoiHoc"
        Me.ckTheoBuoiHoc.Size = New System.Drawing.Size(229, 21)
        Me.ckTheoBuoiHoc.TabIndex = 8
        Me.ckTheoBuoiHoc.Text = "Kiểm tra theo sự kiện đang chọn"
        Me.ckTheoBuoiHoc.UseVisualStyleBackColor = True
        '
        'ckSucChua
        '
        Me.ckSucChua.AutoSize = True
        Me.ckSucChua.Checked = True
        Me.ckSucChua.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckSucChua.Location = New System.Drawing.Point(5, 12)
        Me.ckSucChua.Name = "ckSucChua"
        Me.ckSucChua.Size = New System.Drawing.Size(141, 21)
        Me.ckSucChua.TabIndex = 9
        Me.ckSucChua.Text = "Kiểm tra sức chứa"
        Me.ckSucChua.UseVisualStyleBackColor = True
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(1136, 2)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_chuyen_nganh", "Mã chuyên ngành"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Chuyen_nganh", "Chuyên ngành")})
        Me.luID_chuyen_nganh.Properties.DisplayMember = "Chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.NullText = "Chuyên ngành"
        Me.luID_chuyen_nganh.Properties.ValueMember = "ID_chuyen_nganh"
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(120, 26)
        Me.luID_chuyen_nganh.TabIndex = 42
        '
        'luID_khoa
        '
        Me.luID_khoa.Location = New System.Drawing.Point(1010, 2)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_khoa", "Mã khoa"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_khoa", "Tên khoa")})
        Me.luID_khoa.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa.Properties.NullText = "Khoa"
        Me.luID_khoa.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa.Size = New System.Drawing.Size(120, 26)
        Me.luID_khoa.TabIndex = 42
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(884, 2)
        Me.luID_he.MenuManager = Me.BarManager1
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_he", "Mã hệ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_he", "Tên hệ")})
        Me.luID_he.Properties.DisplayMember = "Ten_he"
        Me.luID_he.Properties.NullText = "Hệ"
        Me.luID_he.Properties.ValueMember = "ID_he"
        Me.luID_he.Size = New System.Drawing.Size(120, 26)
        Me.luID_he.TabIndex = 42
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnMnNgatSuKien, Me.btnMnThemSuKien, Me.btnMnXoaSuKien, Me.BarButtonItem3, Me.btnMnLichPhanBo, Me.btnKiemTraLichTrong, Me.btnKiemTraTrungLich, Me.btnKhoaLich, Me.btnMoKhoa, Me.btnXuatLichRaExcel, Me.btnCapNhatLichTuExcel, Me.btnKiemTraLopChuaXepLich, Me.btnKiemTraGiaoVienDayKhacCoSo, Me.btnKiemTraLichTrungNgayNghiLe, Me.btnSaoChepSuKienLopTinChi, Me.btnKiemTraTrungGiaoVien, Me.btnKiemTraTrungPhongHoc})
        Me.BarManager1.MaxItemId = 17
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1494, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 607)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1494, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 607)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1494, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 607)
        '
        'btnMnNgatSuKien
        '
        Me.btnMnNgatSuKien.Caption = "Ngắt sự kiện này"
        Me.btnMnNgatSuKien.Id = 0
        Me.btnMnNgatSuKien.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnMnNgatSuKien.Name = "btnMnNgatSuKien"
        '
        'btnMnThemSuKien
        '
        Me.btnMnThemSuKien.Caption = "Thêm sự kiện mới"
        Me.btnMnThemSuKien.Id = 1
        Me.btnMnThemSuKien.ImageOptions.ImageUri.Uri = "Add"
        Me.btnMnThemSuKien.Name = "btnMnThemSuKien"
        '
        'btnMnXoaSuKien
        '
        Me.btnMnXoaSuKien.Caption = "Xóa sự kiện này"
        Me.btnMnXoaSuKien.Id = 2
        Me.btnMnXoaSuKien.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnMnXoaSuKien.Name = "btnMnXoaSuKien"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Id = 3
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'btnMnLichPhanBo
        '
        Me.btnMnLichPhanBo.Caption = "Xem lịch phân bổ"
        Me.btnMnLichPhanBo.Id = 4
        Me.btnMnLichPhanBo.ImageOptions.ImageUri.Uri = "Today"
        Me.btnMnLichPhanBo.Name = "btnMnLichPhanBo"
        '
        'btnKiemTraLichTrong
        '
        Me.btnKiemTraLichTrong.Caption = "Kiểm tra lịch trống của sự kiện này"
        Me.btnKiemTraLichTrong.Id = 5
        Me.btnKiemTraLichTrong.ImageOptions.ImageUri.Uri = "SwitchTimeScalesTo"
        Me.btnKiemTraLichTrong.Name = "btnKiemTraLichTrong"
        '
        'btnKiemTraTrungLich
        '
        Me.btnKiemTraTrungLich.Caption = "Kiểm tra trùng lịch"
        Me.btnKiemTraTrungLich.Id = 6
        Me.btnKiemTraTrungLich.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraTrungLich.Name = "btnKiemTraTrungLich"
        '
        'btnKhoaLich
        '
        Me.btnKhoaLich.Caption = "Khóa lịch"
        Me.btnKhoaLich.Id = 7
        Me.btnKhoaLich.ImageOptions.ImageUri.Uri = "SaveAndClose"
        Me.btnKhoaLich.Name = "btnKhoaLich"
        '
        'btnMoKhoa
        '
        Me.btnMoKhoa.Caption = "Mở khóa lịch"
        Me.btnMoKhoa.Id = 8
        Me.btnMoKhoa.ImageOptions.ImageUri.Uri = "Save"
        Me.btnMoKhoa.Name = "btnMoKhoa"
        '
        'btnXuatLichRaExcel
        '
        Me.btnXuatLichRaExcel.Caption = "Xuất lịch ra excel lưu trữ"
        Me.btnXuatLichRaExcel.Id = 9
        Me.btnXuatLichRaExcel.ImageOptions.ImageUri.Uri = "ExportToXLSX"
        Me.btnXuatLichRaExcel.Name = "btnXuatLichRaExcel"
        '
        'btnCapNhatLichTuExcel
        '
        Me.btnCapNhatLichTuExcel.Caption = "Nạp lịch file excel lưu trữ"
        Me.btnCapNhatLichTuExcel.Id = 10
        Me.btnCapNhatLichTuExcel.ImageOptions.ImageUri.Uri = "SendXLSX"
        Me.btnCapNhatLichTuExcel.Name = "btnCapNhatLichTuExcel"
        '
        'btnKiemTraLopChuaXepLich
        '
        Me.btnKiemTraLopChuaXepLich.Caption = "Kiểm tra lớp chưa xếp lịch"
        Me.btnKiemTraLopChuaXepLich.Id = 11
        Me.btnKiemTraLopChuaXepLich.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraLopChuaXepLich.Name = "btnKiemTraLopChuaXepLich"
        '
        'btnKiemTraGiaoVienDayKhacCoSo
        '
        Me.btnKiemTraGiaoVienDayKhacCoSo.Caption = "Kiểm tra giáo viên dạy khác cơ sở"
        Me.btnKiemTraGiaoVienDayKhacCoSo.Id = 12
        Me.btnKiemTraGiaoVienDayKhacCoSo.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraGiaoVienDayKhacCoSo.Name = "btnKiemTraGiaoVienDayKhacCoSo"
        '
        'btnKiemTraLichTrungNgayNghiLe
        '
        Me.btnKiemTraLichTrungNgayNghiLe.Caption = "Kiểm tra các sự kiện đang trùng ngày nghỉ lễ"
        Me.btnKiemTraLichTrungNgayNghiLe.Id = 13
        Me.btnKiemTraLichTrungNgayNghiLe.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraLichTrungNgayNghiLe.Name = "btnKiemTraLichTrungNgayNghiLe"
        '
        'btnSaoChepSuKienLopTinChi
        '
        Me.btnSaoChepSuKienLopTinChi.Caption = "Sao chép các sự kiện của lớp tín chỉ này"
        Me.btnSaoChepSuKienLopTinChi.Id = 14
        Me.btnSaoChepSuKienLopTinChi.ImageOptions.ImageUri.Uri = "Copy"
        Me.btnSaoChepSuKienLopTinChi.Name = "btnSaoChepSuKienLopTinChi"
        '
        'btnKiemTraTrungGiaoVien
        '
        Me.btnKiemTraTrungGiaoVien.Caption = "Kiểm tra trùng giáo viên"
        Me.btnKiemTraTrungGiaoVien.Id = 15
        Me.btnKiemTraTrungGiaoVien.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraTrungGiaoVien.Name = "btnKiemTraTrungGiaoVien"
        '
        'btnKiemTraTrungPhongHoc
        '
        Me.btnKiemTraTrungPhongHoc.Caption = "Kiểm tra trùng phòng học"
        Me.btnKiemTraTrungPhongHoc.Id = 16
        Me.btnKiemTraTrungPhongHoc.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraTrungPhongHoc.Name = "btnKiemTraTrungPhongHoc"
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(758, 2)
        Me.luID_co_so.MenuManager = Me.BarManager1
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_co_so", "Mã cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở")})
        Me.luID_co_so.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so.Properties.NullText = "Cơ sở"
        Me.luID_co_so.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so.Size = New System.Drawing.Size(120, 26)
        Me.luID_co_so.TabIndex = 41
        '
        'luKhoa_hoc
        '
        Me.luKhoa_hoc.Location = New System.Drawing.Point(1262, 2)
        Me.luKhoa_hoc.Name = "luKhoa_hoc"
        Me.luKhoa_hoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luKhoa_hoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoa_hoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoa_hoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Khoa_hoc", "Khoá học")})
        Me.luKhoa_hoc.Properties.DisplayMember = "Khoa_hoc"
        Me.luKhoa_hoc.Properties.NullText = "Khoá học"
        Me.luKhoa_hoc.Properties.ValueMember = "Khoa_hoc"
        Me.luKhoa_hoc.Size = New System.Drawing.Size(120, 26)
        Me.luKhoa_hoc.TabIndex = 43
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnNgatSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnThemSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnXoaSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepSuKienLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnLichPhanBo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLichTrong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungGiaoVien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungPhongHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLopChuaXepLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraGiaoVienDayKhacCoSo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLichTrungNgayNghiLe), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoaLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatLichRaExcel), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.btnCapNhatLichTuExcel, "Nạp lịch từ file excel lưu trữ")})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'luLop
        '
        Me.luLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luLop.EditValue = "123"
        Me.luLop.Location = New System.Drawing.Point(1388, 2)
        Me.luLop.MenuManager = Me.BarManager1
        Me.luLop.Name = "luLop"
        Me.luLop.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luLop.Properties.Appearance.Options.UseFont = True
        Me.luLop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luLop.Properties.NullText = "Lớp"
        Me.luLop.Properties.PopupView = Me.GridLookUpEditLopGoc
        Me.luLop.Size = New System.Drawing.Size(100, 26)
        Me.luLop.TabIndex = 36
        '
        'GridLookUpEditLopGoc
        '
        Me.GridLookUpEditLopGoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn84, Me.GridColumn85, Me.GridColumn86, Me.GridColumn87})
        Me.GridLookUpEditLopGoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.GridLookUpEditLopGoc.Name = "GridLookUpEditLopGoc"
        Me.GridLookUpEditLopGoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEditLopGoc.OptionsSelection.MultiSelect = True
        Me.GridLookUpEditLopGoc.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEditLopGoc.OptionsView.ShowGroupPanel = False
        '
        'GridColumn84
        '
        Me.GridColumn84.Caption = "Tên hệ"
        Me.GridColumn84.FieldName = "Ten_he"
        Me.GridColumn84.Name = "GridColumn84"
        Me.GridColumn84.Visible = True
        Me.GridColumn84.VisibleIndex = 0
        '
        'GridColumn85
        '
        Me.GridColumn85.Caption = "Chuyên ngành"
        Me.GridColumn85.FieldName = "Chuyen_nganh"
        Me.GridColumn85.Name = "GridColumn85"
        Me.GridColumn85.Visible = True
        Me.GridColumn85.VisibleIndex = 1
        '
        'GridColumn86
        '
        Me.GridColumn86.Caption = "Khóa học"
        Me.GridColumn86.FieldName = "Khoa_hoc"
        Me.GridColumn86.Name = "GridColumn86"
        Me.GridColumn86.Visible = True
        Me.GridColumn86.VisibleIndex = 2
        '
        'GridColumn87
        '
        Me.GridColumn87.Caption = "Tên lớp"
        Me.GridColumn87.FieldName = "Ten_lop"
        Me.GridColumn87.Name = "GridColumn87"
        Me.GridColumn87.Visible = True
        Me.GridColumn87.VisibleIndex = 3
        '
        'frmXepLichThuCong_New_ListVALLALIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1494, 607)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luID_khoa)
        Me.Controls.Add(Me.luKhoa_hoc)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.luLop)
        Me.Controls.Add(Me.SplitContainerControl_Main)
        Me.Controls.Add(Me.luID_co_so)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbTuanHienTai)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "frmXepLichThuCong_New_ListVALLALIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xếp lịch thủ công"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcLichDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLichDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_Main.ResumeLayout(False)
        CType(Me.SplitContainerControlLich_PhamVi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlLich_PhamVi.ResumeLayout(False)
        CType(Me.SplitContainerControlLop_LichHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlLop_LichHoc.ResumeLayout(False)
        CType(Me.SplitContainerControlTiet_DanhMucTuan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlTiet_DanhMucTuan.ResumeLayout(False)
        CType(Me.grcKeHoachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvKeHoachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControlGiaoVien_PhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlGiaoVien_PhongHoc.ResumeLayout(False)
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPanePhong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPanePhong.ResumeLayout(False)
        Me.tabLichBan1Phong.ResumeLayout(False)
        Me.tabLichBan1Phong.PerformLayout()
        CType(Me.grcLichBanCua1Phong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLichBanCua1Phong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage2.ResumeLayout(False)
        Me.TabNavigationPage2.PerformLayout()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
