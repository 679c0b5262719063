Partial Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_XepThoiKhoaBieuThuCong))
        Me.RepositoryItemMemoEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Global.PLANMAN.waitForm), True, True)
        Me.grcSuKien = New DevExpress.XtraGrid.GridControl()
        Me.grvSuKien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.colPhanBo = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luLoaiTiet = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luDoiTuongGiangDay = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colLichSu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnLichSuSuKien = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.grcTKB = New DevExpress.XtraGrid.GridControl()
        Me.grvTKB = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_ca = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MemoSuKien = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_0_checktiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_1_checktiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_2_checktiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_3_checktiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_4_checktiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_5_checktiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_6_checktiet = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.Thu_0_ids = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_1_ids = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_2_ids = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_3_ids = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_4_ids = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_5_ids = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Thu_6_ids = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ttTKB = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainerControl_Main = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControlLich_PhamVi = New DevExpress.XtraEditors.SplitContainerControl()
        Me.luID_khoa_mon = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_co_so_tc = New DevExpress.XtraEditors.LookUpEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.mnThem = New DevExpress.XtraBars.BarButtonItem()
        Me.mnXoa = New DevExpress.XtraBars.BarButtonItem()
        Me.mnSaoChep = New DevExpress.XtraBars.BarButtonItem()
        Me.mnReload = New DevExpress.XtraBars.BarButtonItem()
        Me.mnLichPhanBo = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.btnThietLapTruongHienThi = New DevExpress.XtraBars.BarButtonItem()
        Me.tsHienThiLichChiTietLopTinChi = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tsHienThiLichChiTietLopTinChiCungPhamVi = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tsHienThiLichChiTietLopTinChiCungMon = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tsLocLichHienThiTheoSuKien = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.mnThoat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnMnNgatSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnThemSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnXoaSuKien = New DevExpress.XtraBars.BarButtonItem()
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
        Me.tsKiemTraSucChua = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tsKiemTraPhongTheoSuKienDangChon = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tsLocPhongHocTrong = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.tsLocGiaoVienBoMon = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.btnGoiYPhongHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatExcelKhuVuc1Phong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatExcelKhuVucPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkCheckDieuKienPhamVi = New DevExpress.XtraEditors.CheckEdit()
        Me.spEditHight = New DevExpress.XtraEditors.SpinEdit()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_khoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKhoa_hoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnRight = New DevExpress.XtraEditors.SimpleButton()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.btn_Redo = New DevExpress.XtraEditors.SimpleButton()
        Me.luLop = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEditLopGoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn84 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn85 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn86 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn87 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnLeft = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Undo = New DevExpress.XtraEditors.SimpleButton()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.spEditSoTietTach = New DevExpress.XtraEditors.SpinEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkChoPhepThayDoiKhauBai = New DevExpress.XtraEditors.CheckEdit()
        Me.ckPhamVi = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCheckAll = New DevExpress.XtraEditors.CheckEdit()
        Me.SplitContainerControlGiaoVien_PhongHoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.TabPaneGiaoVien = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tabLichMotGiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.luID_cb = New DevExpress.XtraEditors.LookUpEdit()
        Me.grcLichMotGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvLichMotGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.tabLichTatCaGiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.DropDownButton2 = New DevExpress.XtraEditors.DropDownButton()
        Me.CaiDatKhucVucGiaoVien = New DevExpress.XtraBars.PopupMenu(Me.components)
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
        Me.DropDownButton3 = New DevExpress.XtraEditors.DropDownButton()
        Me.CaiDatKhuVuc1PhongHoc = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.luID_phong = New DevExpress.XtraEditors.LookUpEdit()
        Me.grcLichBanCua1Phong = New DevExpress.XtraGrid.GridControl()
        Me.grvLichBanCua1Phong = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemMemoEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.tabLichBanCacPhong = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.CaiDatKhuVucPhongHoc = New DevExpress.XtraBars.PopupMenu(Me.components)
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
        Me.tabKeHoachTuan = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcKeHoachTuan = New DevExpress.XtraGrid.GridControl()
        Me.grvKeHoachTuan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MenuKhuVucDanhSachSuKien = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.DragDropEvents1 = New DevExpress.Utils.DragDrop.DragDropEvents(Me.components)
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luLoaiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDoiTuongGiangDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLichSuSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl_Main.SuspendLayout()
        CType(Me.SplitContainerControlLich_PhamVi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlLich_PhamVi.SuspendLayout()
        CType(Me.luID_khoa_mon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so_tc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCheckDieuKienPhamVi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEditHight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEditSoTietTach.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChoPhepThayDoiKhauBai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckPhamVi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCheckAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlGiaoVien_PhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlGiaoVien_PhongHoc.SuspendLayout()
        CType(Me.TabPaneGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPaneGiaoVien.SuspendLayout()
        Me.tabLichMotGiaoVien.SuspendLayout()
        CType(Me.luID_cb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcLichMotGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLichMotGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLichTatCaGiaoVien.SuspendLayout()
        CType(Me.CaiDatKhucVucGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPanePhong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPanePhong.SuspendLayout()
        Me.tabLichBan1Phong.SuspendLayout()
        CType(Me.CaiDatKhuVuc1PhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_phong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcLichBanCua1Phong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLichBanCua1Phong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLichBanCacPhong.SuspendLayout()
        CType(Me.CaiDatKhuVucPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabKeHoachTuan.SuspendLayout()
        CType(Me.grcKeHoachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvKeHoachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuKhuVucDanhSachSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grcSuKien.Location = New System.Drawing.Point(4, 25)
        Me.grcSuKien.MainView = Me.grvSuKien
        Me.grcSuKien.Name = "grcSuKien"
        Me.grcSuKien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.luLoaiTiet, Me.luDoiTuongGiangDay, Me.btnLichSuSuKien})
        Me.grcSuKien.Size = New System.Drawing.Size(1232, 301)
        Me.grcSuKien.TabIndex = 0
        Me.grcSuKien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvSuKien})
        '
        'grvSuKien
        '
        Me.grvSuKien.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grvSuKien.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.grvSuKien.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvSuKien.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvSuKien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn22, Me.GridColumn26, Me.GridColumn23, Me.GridColumn34, Me.colTenLop, Me.colGiaoVien, Me.GridColumn10, Me.colBuoiSo, Me.colPhongHoc, Me.GridColumn11, Me.GridColumn28, Me.GridColumn31, Me.GridColumn3, Me.GridColumn12, Me.GridColumn27, Me.colPhanBo, Me.colID_cb_sk, Me.colID_phong_sk, Me.GridColumn41, Me.GridColumn62, Me.GridColumn76, Me.GridColumn77, Me.GridColumn78, Me.GridColumn79, Me.GridColumn24, Me.GridColumn83, Me.GridColumn88, Me.GridColumn89, Me.GridColumn90, Me.GridColumn91, Me.GridColumn20, Me.GridColumn21, Me.colLichSu})
        Me.grvSuKien.GridControl = Me.grcSuKien
        Me.grvSuKien.GroupCount = 1
        Me.grvSuKien.Name = "grvSuKien"
        Me.grvSuKien.OptionsView.AllowCellMerge = True
        Me.grvSuKien.OptionsView.RowAutoHeight = True
        Me.grvSuKien.OptionsView.ShowAutoFilterRow = True
        Me.grvSuKien.OptionsView.ShowGroupedColumns = True
        Me.grvSuKien.OptionsView.ShowGroupPanel = False
        Me.grvSuKien.OptionsView.ShowViewCaption = True
        Me.grvSuKien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn26, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvSuKien.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ - SỰ KIỆN"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.FieldName = "ID"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "Ký hiệu"
        Me.GridColumn22.FieldName = "Ky_hieu"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn22.Tag = "ID_lop_tc"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 2
        Me.GridColumn22.Width = 41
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
        Me.GridColumn26.VisibleIndex = 3
        Me.GridColumn26.Width = 55
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "Tổng tiết"
        Me.GridColumn23.FieldName = "Tong_tiet"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.AllowEdit = False
        Me.GridColumn23.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn23.Tag = "ID_lop_tc"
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
        Me.GridColumn34.VisibleIndex = 5
        Me.GridColumn34.Width = 39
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
        Me.colTenLop.VisibleIndex = 6
        Me.colTenLop.Width = 30
        '
        'colGiaoVien
        '
        Me.colGiaoVien.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colGiaoVien.AppearanceCell.Options.UseFont = True
        Me.colGiaoVien.AppearanceHeader.Options.UseTextOptions = True
        Me.colGiaoVien.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGiaoVien.Caption = "Giáo viên"
        Me.colGiaoVien.FieldName = "Ho_ten"
        Me.colGiaoVien.Name = "colGiaoVien"
        Me.colGiaoVien.OptionsColumn.AllowEdit = False
        Me.colGiaoVien.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colGiaoVien.Tag = "ID_lop_tc"
        Me.colGiaoVien.Visible = True
        Me.colGiaoVien.VisibleIndex = 11
        Me.colGiaoVien.Width = 31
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
        Me.GridColumn10.VisibleIndex = 13
        Me.GridColumn10.Width = 31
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
        Me.colBuoiSo.VisibleIndex = 9
        Me.colBuoiSo.Width = 29
        '
        'colPhongHoc
        '
        Me.colPhongHoc.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colPhongHoc.AppearanceCell.Options.UseFont = True
        Me.colPhongHoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhongHoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhongHoc.Caption = "Phòng học"
        Me.colPhongHoc.FieldName = "So_phong"
        Me.colPhongHoc.Name = "colPhongHoc"
        Me.colPhongHoc.OptionsColumn.AllowEdit = False
        Me.colPhongHoc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPhongHoc.Tag = "ID_lop_tc"
        Me.colPhongHoc.Visible = True
        Me.colPhongHoc.VisibleIndex = 16
        Me.colPhongHoc.Width = 31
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
        Me.GridColumn11.VisibleIndex = 20
        Me.GridColumn11.Width = 31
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
        Me.GridColumn28.VisibleIndex = 23
        Me.GridColumn28.Width = 31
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
        Me.GridColumn3.VisibleIndex = 17
        Me.GridColumn3.Width = 31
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
        Me.GridColumn12.VisibleIndex = 18
        Me.GridColumn12.Width = 31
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
        'colPhanBo
        '
        Me.colPhanBo.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhanBo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhanBo.Caption = "Phân bổ"
        Me.colPhanBo.ColumnEdit = Me.RepositoryItemButtonEdit1
        Me.colPhanBo.FieldName = "colPhanBo"
        Me.colPhanBo.MaxWidth = 65
        Me.colPhanBo.MinWidth = 45
        Me.colPhanBo.Name = "colPhanBo"
        Me.colPhanBo.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPhanBo.Visible = True
        Me.colPhanBo.VisibleIndex = 25
        Me.colPhanBo.Width = 52
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo)})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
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
        Me.GridColumn41.VisibleIndex = 4
        Me.GridColumn41.Width = 20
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
        Me.GridColumn62.VisibleIndex = 10
        Me.GridColumn62.Width = 20
        '
        'GridColumn76
        '
        Me.GridColumn76.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn76.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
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
        Me.GridColumn77.VisibleIndex = 15
        Me.GridColumn77.Width = 30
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
        Me.GridColumn78.OptionsColumn.FixedWidth = True
        Me.GridColumn78.Visible = True
        Me.GridColumn78.VisibleIndex = 0
        Me.GridColumn78.Width = 40
        '
        'GridColumn79
        '
        Me.GridColumn79.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn79.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn79.Caption = "Khóa"
        Me.GridColumn79.FieldName = "Locked"
        Me.GridColumn79.Name = "GridColumn79"
        Me.GridColumn79.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn79.OptionsColumn.FixedWidth = True
        Me.GridColumn79.Visible = True
        Me.GridColumn79.VisibleIndex = 1
        Me.GridColumn79.Width = 40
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
        Me.GridColumn83.VisibleIndex = 7
        Me.GridColumn83.Width = 39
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
        Me.GridColumn88.VisibleIndex = 19
        Me.GridColumn88.Width = 37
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
        Me.GridColumn89.VisibleIndex = 22
        Me.GridColumn89.Width = 37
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
        Me.GridColumn90.VisibleIndex = 21
        Me.GridColumn90.Width = 37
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
        Me.GridColumn91.VisibleIndex = 24
        Me.GridColumn91.Width = 76
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "Loại tiết"
        Me.GridColumn20.ColumnEdit = Me.luLoaiTiet
        Me.GridColumn20.FieldName = "Loai_tiet"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 14
        Me.GridColumn20.Width = 37
        '
        'luLoaiTiet
        '
        Me.luLoaiTiet.AutoHeight = False
        Me.luLoaiTiet.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luLoaiTiet.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_loai", "Tên loại")})
        Me.luLoaiTiet.DisplayMember = "Ten_loai"
        Me.luLoaiTiet.Name = "luLoaiTiet"
        Me.luLoaiTiet.ValueMember = "ID_loai_tiet"
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Đối tượng giảng dạy"
        Me.GridColumn21.ColumnEdit = Me.luDoiTuongGiangDay
        Me.GridColumn21.FieldName = "ID_loai_doi_tuong"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 12
        Me.GridColumn21.Width = 37
        '
        'luDoiTuongGiangDay
        '
        Me.luDoiTuongGiangDay.AutoHeight = False
        Me.luDoiTuongGiangDay.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDoiTuongGiangDay.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_loai", "Tên loại")})
        Me.luDoiTuongGiangDay.DisplayMember = "Ten_loai"
        Me.luDoiTuongGiangDay.Name = "luDoiTuongGiangDay"
        Me.luDoiTuongGiangDay.ValueMember = "ID_loai_doi_tuong"
        '
        'colLichSu
        '
        Me.colLichSu.AppearanceHeader.Options.UseTextOptions = True
        Me.colLichSu.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLichSu.Caption = "Lịch sử"
        Me.colLichSu.ColumnEdit = Me.btnLichSuSuKien
        Me.colLichSu.FieldName = "colLichSu"
        Me.colLichSu.MaxWidth = 65
        Me.colLichSu.MinWidth = 45
        Me.colLichSu.Name = "colLichSu"
        Me.colLichSu.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colLichSu.Visible = True
        Me.colLichSu.VisibleIndex = 26
        Me.colLichSu.Width = 65
        '
        'btnLichSuSuKien
        '
        Me.btnLichSuSuKien.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.historyitem_16x16
        Me.btnLichSuSuKien.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnLichSuSuKien.Name = "btnLichSuSuKien"
        Me.btnLichSuSuKien.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'grcTKB
        '
        Me.grcTKB.AllowDrop = True
        Me.grcTKB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcTKB.Location = New System.Drawing.Point(4, 26)
        Me.grcTKB.MainView = Me.grvTKB
        Me.grcTKB.Name = "grcTKB"
        Me.grcTKB.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.MemoSuKien})
        Me.grcTKB.Size = New System.Drawing.Size(1232, 185)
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
        Me.BehaviorManager1.SetBehaviors(Me.grvTKB, New DevExpress.Utils.Behaviors.Behavior() {DevExpress.Utils.DragDrop.DragDropBehavior.Create(GetType(DevExpress.XtraGrid.Extensions.ColumnViewDragDropSource), True, True, True, True, Me.DragDropEvents1)})
        Me.grvTKB.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvTKB.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn2, Me.colTen_ca, Me.GridColumn19, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn40, Me.Thu_0_checktiet, Me.Thu_1_checktiet, Me.Thu_2_checktiet, Me.Thu_3_checktiet, Me.Thu_4_checktiet, Me.Thu_5_checktiet, Me.Thu_6_checktiet, Me.GridColumn55, Me.GridColumn56, Me.GridColumn57, Me.GridColumn58, Me.GridColumn59, Me.GridColumn60, Me.GridColumn81, Me.GridColumn63, Me.GridColumn64, Me.GridColumn65, Me.GridColumn66, Me.GridColumn67, Me.GridColumn68, Me.GridColumn82, Me.GridColumn69, Me.GridColumn70, Me.GridColumn71, Me.GridColumn72, Me.GridColumn73, Me.GridColumn74, Me.GridColumn75, Me.Thu_0_ids, Me.Thu_1_ids, Me.Thu_2_ids, Me.Thu_3_ids, Me.Thu_4_ids, Me.Thu_5_ids, Me.Thu_6_ids})
        Me.grvTKB.GridControl = Me.grcTKB
        Me.grvTKB.Name = "grvTKB"
        Me.grvTKB.OptionsBehavior.Editable = False
        Me.grvTKB.OptionsCustomization.AllowRowSizing = True
        Me.grvTKB.OptionsView.AllowCellMerge = True
        Me.grvTKB.OptionsView.ColumnAutoWidth = False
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
        'colTen_ca
        '
        Me.colTen_ca.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_ca.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_ca.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_ca.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_ca.Caption = "Ca"
        Me.colTen_ca.FieldName = "Ten_ca"
        Me.colTen_ca.Name = "colTen_ca"
        Me.colTen_ca.OptionsColumn.FixedWidth = True
        Me.colTen_ca.Visible = True
        Me.colTen_ca.VisibleIndex = 0
        Me.colTen_ca.Width = 50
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
        Me.GridColumn19.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn19.OptionsColumn.FixedWidth = True
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 1
        Me.GridColumn19.Width = 50
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Thứ hai"
        Me.GridColumn13.ColumnEdit = Me.MemoSuKien
        Me.GridColumn13.FieldName = "Thu_0_show"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 2
        Me.GridColumn13.Width = 171
        '
        'MemoSuKien
        '
        Me.MemoSuKien.Name = "MemoSuKien"
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Thứ ba"
        Me.GridColumn14.ColumnEdit = Me.MemoSuKien
        Me.GridColumn14.FieldName = "Thu_1_show"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 3
        Me.GridColumn14.Width = 171
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Thứ tư"
        Me.GridColumn15.ColumnEdit = Me.MemoSuKien
        Me.GridColumn15.FieldName = "Thu_2_show"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 4
        Me.GridColumn15.Width = 171
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Thứ năm"
        Me.GridColumn16.ColumnEdit = Me.MemoSuKien
        Me.GridColumn16.FieldName = "Thu_3_show"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 5
        Me.GridColumn16.Width = 171
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Thứ sáu"
        Me.GridColumn17.ColumnEdit = Me.MemoSuKien
        Me.GridColumn17.FieldName = "Thu_4_show"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 6
        Me.GridColumn17.Width = 171
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.AppearanceHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridColumn18.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Thứ bảy"
        Me.GridColumn18.ColumnEdit = Me.MemoSuKien
        Me.GridColumn18.FieldName = "Thu_5_show"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 7
        Me.GridColumn18.Width = 171
        '
        'GridColumn40
        '
        Me.GridColumn40.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.AppearanceHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridColumn40.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn40.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.Caption = "Chủ nhật"
        Me.GridColumn40.ColumnEdit = Me.MemoSuKien
        Me.GridColumn40.FieldName = "Thu_6_show"
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 8
        Me.GridColumn40.Width = 189
        '
        'Thu_0_checktiet
        '
        Me.Thu_0_checktiet.Caption = "GridColumn20"
        Me.Thu_0_checktiet.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Thu_0_checktiet.FieldName = "Thu_0_checktiet"
        Me.Thu_0_checktiet.Name = "Thu_0_checktiet"
        '
        'Thu_1_checktiet
        '
        Me.Thu_1_checktiet.Caption = "GridColumn21"
        Me.Thu_1_checktiet.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Thu_1_checktiet.FieldName = "Thu_1_checktiet"
        Me.Thu_1_checktiet.Name = "Thu_1_checktiet"
        '
        'Thu_2_checktiet
        '
        Me.Thu_2_checktiet.Caption = "GridColumn22"
        Me.Thu_2_checktiet.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Thu_2_checktiet.FieldName = "Thu_2_checktiet"
        Me.Thu_2_checktiet.Name = "Thu_2_checktiet"
        '
        'Thu_3_checktiet
        '
        Me.Thu_3_checktiet.Caption = "GridColumn23"
        Me.Thu_3_checktiet.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Thu_3_checktiet.FieldName = "Thu_3_checktiet"
        Me.Thu_3_checktiet.Name = "Thu_3_checktiet"
        '
        'Thu_4_checktiet
        '
        Me.Thu_4_checktiet.Caption = "GridColumn24"
        Me.Thu_4_checktiet.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Thu_4_checktiet.FieldName = "Thu_4_checktiet"
        Me.Thu_4_checktiet.Name = "Thu_4_checktiet"
        '
        'Thu_5_checktiet
        '
        Me.Thu_5_checktiet.Caption = "GridColumn25"
        Me.Thu_5_checktiet.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Thu_5_checktiet.FieldName = "Thu_5_checktiet"
        Me.Thu_5_checktiet.Name = "Thu_5_checktiet"
        '
        'Thu_6_checktiet
        '
        Me.Thu_6_checktiet.Caption = "GridColumn80"
        Me.Thu_6_checktiet.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Thu_6_checktiet.FieldName = "Thu_6_checktiet"
        Me.Thu_6_checktiet.Name = "Thu_6_checktiet"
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
        'Thu_0_ids
        '
        Me.Thu_0_ids.Caption = "GridColumn20"
        Me.Thu_0_ids.FieldName = "Thu_0_ids"
        Me.Thu_0_ids.Name = "Thu_0_ids"
        '
        'Thu_1_ids
        '
        Me.Thu_1_ids.Caption = "GridColumn21"
        Me.Thu_1_ids.FieldName = "Thu_1_ids"
        Me.Thu_1_ids.Name = "Thu_1_ids"
        '
        'Thu_2_ids
        '
        Me.Thu_2_ids.Caption = "GridColumn22"
        Me.Thu_2_ids.FieldName = "Thu_2_ids"
        Me.Thu_2_ids.Name = "Thu_2_ids"
        '
        'Thu_3_ids
        '
        Me.Thu_3_ids.Caption = "GridColumn23"
        Me.Thu_3_ids.FieldName = "Thu_3_ids"
        Me.Thu_3_ids.Name = "Thu_3_ids"
        '
        'Thu_4_ids
        '
        Me.Thu_4_ids.Caption = "GridColumn24"
        Me.Thu_4_ids.FieldName = "Thu_4_ids"
        Me.Thu_4_ids.Name = "Thu_4_ids"
        '
        'Thu_5_ids
        '
        Me.Thu_5_ids.Caption = "GridColumn25"
        Me.Thu_5_ids.FieldName = "Thu_5_ids"
        Me.Thu_5_ids.Name = "Thu_5_ids"
        '
        'Thu_6_ids
        '
        Me.Thu_6_ids.Caption = "GridColumn35"
        Me.Thu_6_ids.FieldName = "Thu_6_ids"
        Me.Thu_6_ids.Name = "Thu_6_ids"
        '
        'SplitContainerControl_Main
        '
        Me.SplitContainerControl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl_Main.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl_Main.Location = New System.Drawing.Point(0, 24)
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
        Me.SplitContainerControl_Main.Size = New System.Drawing.Size(1623, 583)
        Me.SplitContainerControl_Main.SplitterPosition = 372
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
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.luID_khoa_mon)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.luID_co_so_tc)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.chkCheckDieuKienPhamVi)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.spEditHight)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.luID_chuyen_nganh)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.grcTKB)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.luID_khoa)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.luKhoa_hoc)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.btnRight)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.luID_he)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.btn_Redo)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.luLop)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.btnLeft)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.btn_Undo)
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.luID_co_so)
        Me.SplitContainerControlLich_PhamVi.Panel1.Text = "Panel1"
        '
        'SplitContainerControlLich_PhamVi.Panel2
        '
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.spEditSoTietTach)
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.chkChoPhepThayDoiKhauBai)
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.ckPhamVi)
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.chkCheckAll)
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.grcSuKien)
        Me.SplitContainerControlLich_PhamVi.Panel2.Text = "Panel2"
        Me.SplitContainerControlLich_PhamVi.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.SplitContainerControlLich_PhamVi.Size = New System.Drawing.Size(1241, 583)
        Me.SplitContainerControlLich_PhamVi.SplitterPosition = 329
        Me.SplitContainerControlLich_PhamVi.TabIndex = 0
        Me.SplitContainerControlLich_PhamVi.Text = "SplitContainerControl3"
        '
        'luID_khoa_mon
        '
        Me.luID_khoa_mon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.luID_khoa_mon.Location = New System.Drawing.Point(131, 217)
        Me.luID_khoa_mon.Name = "luID_khoa_mon"
        Me.luID_khoa_mon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa_mon.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa_mon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa_mon.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_khoa", "Mã khoa"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_khoa", "Tên khoa")})
        Me.luID_khoa_mon.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa_mon.Properties.NullText = "Khoa môn học"
        Me.luID_khoa_mon.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa_mon.Size = New System.Drawing.Size(120, 22)
        Me.luID_khoa_mon.TabIndex = 49
        '
        'luID_co_so_tc
        '
        Me.luID_co_so_tc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.luID_co_so_tc.Location = New System.Drawing.Point(5, 217)
        Me.luID_co_so_tc.MenuManager = Me.BarManager1
        Me.luID_co_so_tc.Name = "luID_co_so_tc"
        Me.luID_co_so_tc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_co_so_tc.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so_tc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so_tc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_co_so", "Mã cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở")})
        Me.luID_co_so_tc.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so_tc.Properties.NullText = "Cơ sở lớp tc"
        Me.luID_co_so_tc.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so_tc.Size = New System.Drawing.Size(120, 22)
        Me.luID_co_so_tc.TabIndex = 48
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnMnNgatSuKien, Me.btnMnThemSuKien, Me.btnMnXoaSuKien, Me.btnMnLichPhanBo, Me.btnKiemTraLichTrong, Me.btnKiemTraTrungLich, Me.btnKhoaLich, Me.btnMoKhoa, Me.btnXuatLichRaExcel, Me.btnCapNhatLichTuExcel, Me.btnKiemTraLopChuaXepLich, Me.btnKiemTraGiaoVienDayKhacCoSo, Me.btnKiemTraLichTrungNgayNghiLe, Me.btnSaoChepSuKienLopTinChi, Me.btnKiemTraTrungGiaoVien, Me.btnKiemTraTrungPhongHoc, Me.BarSubItem1, Me.mnThem, Me.mnXoa, Me.mnLichPhanBo, Me.mnSaoChep, Me.mnThoat, Me.btnThietLapTruongHienThi, Me.tsLocLichHienThiTheoSuKien, Me.tsHienThiLichChiTietLopTinChi, Me.tsHienThiLichChiTietLopTinChiCungPhamVi, Me.tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien, Me.tsKiemTraSucChua, Me.tsKiemTraPhongTheoSuKienDangChon, Me.tsLocPhongHocTrong, Me.BarButtonItem1, Me.tsLocGiaoVienBoMon, Me.mnReload, Me.btnGoiYPhongHoc, Me.btnXuatExcelKhuVuc1Phong, Me.btnXuatExcelKhuVucPhong, Me.BarButtonItem2, Me.tsHienThiLichChiTietLopTinChiCungMon})
        Me.BarManager1.MaxItemId = 47
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 2"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnThem, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnXoa, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnSaoChep, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnReload, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnLichPhanBo, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnThoat, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.Text = "Custom 2"
        '
        'mnThem
        '
        Me.mnThem.Caption = "Thêm"
        Me.mnThem.Id = 23
        Me.mnThem.ImageOptions.Image = My.Resources.Resources.addgroupheader_16x16
        Me.mnThem.Name = "mnThem"
        '
        'mnXoa
        '
        Me.mnXoa.Caption = "Xoá"
        Me.mnXoa.Id = 24
        Me.mnXoa.ImageOptions.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.mnXoa.Name = "mnXoa"
        '
        'mnSaoChep
        '
        Me.mnSaoChep.Caption = "Sao chép"
        Me.mnSaoChep.Id = 26
        Me.mnSaoChep.ImageOptions.Image = My.Resources.Resources.copy_16x16
        Me.mnSaoChep.Name = "mnSaoChep"
        '
        'mnReload
        '
        Me.mnReload.Caption = "Tải dữ liệu"
        Me.mnReload.Id = 41
        Me.mnReload.ImageOptions.Image = My.Resources.Resources.recurrence_16x16
        Me.mnReload.Name = "mnReload"
        '
        'mnLichPhanBo
        '
        Me.mnLichPhanBo.Caption = "Lịch phân bổ"
        Me.mnLichPhanBo.Id = 25
        Me.mnLichPhanBo.ImageOptions.Image = My.Resources.Resources.printstartdate_16x16
        Me.mnLichPhanBo.Name = "mnLichPhanBo"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Chức năng khác"
        Me.BarSubItem1.Id = 17
        Me.BarSubItem1.ImageOptions.Image = My.Resources.Resources.design_16x16
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnThietLapTruongHienThi), New DevExpress.XtraBars.LinkPersistInfo(Me.tsHienThiLichChiTietLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.tsHienThiLichChiTietLopTinChiCungPhamVi), New DevExpress.XtraBars.LinkPersistInfo(Me.tsHienThiLichChiTietLopTinChiCungMon), New DevExpress.XtraBars.LinkPersistInfo(Me.tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.tsLocLichHienThiTheoSuKien)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'btnThietLapTruongHienThi
        '
        Me.btnThietLapTruongHienThi.Caption = "Thiết lập trường thông tin hiển thị"
        Me.btnThietLapTruongHienThi.Id = 28
        Me.btnThietLapTruongHienThi.ImageOptions.Image = My.Resources.Resources.linespacing_16x16
        Me.btnThietLapTruongHienThi.ImageOptions.LargeImage = My.Resources.Resources.linespacing_32x32
        Me.btnThietLapTruongHienThi.Name = "btnThietLapTruongHienThi"
        '
        'tsHienThiLichChiTietLopTinChi
        '
        Me.tsHienThiLichChiTietLopTinChi.Caption = "Cho phép hiển thị lịch chi tiểt của lớp tín chỉ"
        Me.tsHienThiLichChiTietLopTinChi.Id = 31
        Me.tsHienThiLichChiTietLopTinChi.ImageOptions.Image = My.Resources.Resources.freezepanes_16x16
        Me.tsHienThiLichChiTietLopTinChi.ImageOptions.LargeImage = My.Resources.Resources.panelbottom_32x32
        Me.tsHienThiLichChiTietLopTinChi.Name = "tsHienThiLichChiTietLopTinChi"
        '
        'tsHienThiLichChiTietLopTinChiCungPhamVi
        '
        Me.tsHienThiLichChiTietLopTinChiCungPhamVi.Caption = "Cho phép hiển thị lịch các môn cùng phạm vi"
        Me.tsHienThiLichChiTietLopTinChiCungPhamVi.Id = 32
        Me.tsHienThiLichChiTietLopTinChiCungPhamVi.ImageOptions.Image = My.Resources.Resources.freezepanes_16x16
        Me.tsHienThiLichChiTietLopTinChiCungPhamVi.ImageOptions.LargeImage = My.Resources.Resources.freezepanes_32x32
        Me.tsHienThiLichChiTietLopTinChiCungPhamVi.Name = "tsHienThiLichChiTietLopTinChiCungPhamVi"
        '
        'tsHienThiLichChiTietLopTinChiCungMon
        '
        Me.tsHienThiLichChiTietLopTinChiCungMon.Caption = "Cho phép hiển thị lịch các lớp cùng môn với sự kiện"
        Me.tsHienThiLichChiTietLopTinChiCungMon.Id = 46
        Me.tsHienThiLichChiTietLopTinChiCungMon.ImageOptions.Image = My.Resources.Resources.freezepanes_16x16
        Me.tsHienThiLichChiTietLopTinChiCungMon.Name = "tsHienThiLichChiTietLopTinChiCungMon"
        '
        'tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien
        '
        Me.tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Caption = "Cho phép lọc hiển thị lịch của lớp tín chỉ - theo giai đoạn của sự kiện"
        Me.tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Id = 33
        Me.tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.ImageOptions.Image = My.Resources.Resources.bestfit_16x16
        Me.tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien.Name = "tsLocLichHienThiSuKienLopTinChiTheoGiaiDoanSuKien"
        '
        'tsLocLichHienThiTheoSuKien
        '
        Me.tsLocLichHienThiTheoSuKien.Caption = "Cho phép lọc hiển thị lịch cùng phạm vi - theo giai đoạn của sự kiện"
        Me.tsLocLichHienThiTheoSuKien.Id = 30
        Me.tsLocLichHienThiTheoSuKien.ImageOptions.Image = My.Resources.Resources.bestfit_16x16
        Me.tsLocLichHienThiTheoSuKien.ImageOptions.LargeImage = My.Resources.Resources.bestfit_32x32
        Me.tsLocLichHienThiTheoSuKien.Name = "tsLocLichHienThiTheoSuKien"
        '
        'mnThoat
        '
        Me.mnThoat.Caption = "Thoát"
        Me.mnThoat.Id = 27
        Me.mnThoat.ImageOptions.Image = My.Resources.Resources.cancel_16x161
        Me.mnThoat.Name = "mnThoat"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1623, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 607)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1623, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 583)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1623, 24)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 583)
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
        Me.btnMnXoaSuKien.Caption = "Xóa sự kiện này hoặc các sự kiện được chọn"
        Me.btnMnXoaSuKien.Id = 2
        Me.btnMnXoaSuKien.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnMnXoaSuKien.Name = "btnMnXoaSuKien"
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
        'tsKiemTraSucChua
        '
        Me.tsKiemTraSucChua.BindableChecked = True
        Me.tsKiemTraSucChua.Caption = "Cho phép kiểm tra sức chứa của phòng"
        Me.tsKiemTraSucChua.Checked = True
        Me.tsKiemTraSucChua.Id = 34
        Me.tsKiemTraSucChua.ImageOptions.SvgImage = My.Resources.Resources.itemtypechecked
        Me.tsKiemTraSucChua.Name = "tsKiemTraSucChua"
        '
        'tsKiemTraPhongTheoSuKienDangChon
        '
        Me.tsKiemTraPhongTheoSuKienDangChon.BindableChecked = True
        Me.tsKiemTraPhongTheoSuKienDangChon.Caption = "Cho phép tải thông tin phòng theo sự kiện đang trỏ"
        Me.tsKiemTraPhongTheoSuKienDangChon.Checked = True
        Me.tsKiemTraPhongTheoSuKienDangChon.Id = 37
        Me.tsKiemTraPhongTheoSuKienDangChon.ImageOptions.SvgImage = My.Resources.Resources.itemtypechecked
        Me.tsKiemTraPhongTheoSuKienDangChon.Name = "tsKiemTraPhongTheoSuKienDangChon"
        '
        'tsLocPhongHocTrong
        '
        Me.tsLocPhongHocTrong.Caption = "Cho phép lọc các phòng trống theo sự kiện đang trỏ"
        Me.tsLocPhongHocTrong.Id = 38
        Me.tsLocPhongHocTrong.ImageOptions.SvgImage = My.Resources.Resources.itemtypechecked
        Me.tsLocPhongHocTrong.Name = "tsLocPhongHocTrong"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Lọc giáo viên theo bộ môn"
        Me.BarButtonItem1.Id = 39
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'tsLocGiaoVienBoMon
        '
        Me.tsLocGiaoVienBoMon.BindableChecked = True
        Me.tsLocGiaoVienBoMon.Caption = "Lọc giáo viên theo bộ môn của sự kiện"
        Me.tsLocGiaoVienBoMon.Checked = True
        Me.tsLocGiaoVienBoMon.Id = 40
        Me.tsLocGiaoVienBoMon.ImageOptions.SvgImage = My.Resources.Resources.itemtypechecked
        Me.tsLocGiaoVienBoMon.Name = "tsLocGiaoVienBoMon"
        '
        'btnGoiYPhongHoc
        '
        Me.btnGoiYPhongHoc.Caption = "Gợi ý phòng cho sự kiện đang chọn"
        Me.btnGoiYPhongHoc.Id = 42
        Me.btnGoiYPhongHoc.ImageOptions.Image = CType(resources.GetObject("btnGoiYPhongHoc.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGoiYPhongHoc.ImageOptions.LargeImage = CType(resources.GetObject("btnGoiYPhongHoc.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnGoiYPhongHoc.Name = "btnGoiYPhongHoc"
        '
        'btnXuatExcelKhuVuc1Phong
        '
        Me.btnXuatExcelKhuVuc1Phong.Caption = "Xuất excel"
        Me.btnXuatExcelKhuVuc1Phong.Id = 43
        Me.btnXuatExcelKhuVuc1Phong.ImageOptions.Image = CType(resources.GetObject("btnXuatExcelKhuVuc1Phong.ImageOptions.Image"), System.Drawing.Image)
        Me.btnXuatExcelKhuVuc1Phong.ImageOptions.LargeImage = CType(resources.GetObject("btnXuatExcelKhuVuc1Phong.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnXuatExcelKhuVuc1Phong.Name = "btnXuatExcelKhuVuc1Phong"
        '
        'btnXuatExcelKhuVucPhong
        '
        Me.btnXuatExcelKhuVucPhong.Caption = "Xuất excel"
        Me.btnXuatExcelKhuVucPhong.Id = 44
        Me.btnXuatExcelKhuVucPhong.ImageOptions.Image = CType(resources.GetObject("btnXuatExcelKhuVucPhong.ImageOptions.Image"), System.Drawing.Image)
        Me.btnXuatExcelKhuVucPhong.ImageOptions.LargeImage = CType(resources.GetObject("btnXuatExcelKhuVucPhong.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnXuatExcelKhuVucPhong.Name = "btnXuatExcelKhuVucPhong"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Cho phép hiển thị lịch các lớp cùng môn với sự kiện"
        Me.BarButtonItem2.Id = 45
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1145, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Độ rộng"
        '
        'chkCheckDieuKienPhamVi
        '
        Me.chkCheckDieuKienPhamVi.Location = New System.Drawing.Point(4, 2)
        Me.chkCheckDieuKienPhamVi.MenuManager = Me.BarManager1
        Me.chkCheckDieuKienPhamVi.Name = "chkCheckDieuKienPhamVi"
        Me.chkCheckDieuKienPhamVi.Properties.Caption = "Kiểm tra phạm vi"
        Me.chkCheckDieuKienPhamVi.Size = New System.Drawing.Size(114, 20)
        Me.chkCheckDieuKienPhamVi.TabIndex = 46
        '
        'spEditHight
        '
        Me.spEditHight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spEditHight.EditValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.spEditHight.Location = New System.Drawing.Point(1194, 1)
        Me.spEditHight.MenuManager = Me.BarManager1
        Me.spEditHight.Name = "spEditHight"
        Me.spEditHight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spEditHight.Size = New System.Drawing.Size(42, 20)
        Me.spEditHight.TabIndex = 45
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(635, 217)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_chuyen_nganh", "Mã chuyên ngành"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Chuyen_nganh", "Chuyên ngành")})
        Me.luID_chuyen_nganh.Properties.DisplayMember = "Chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.NullText = "Chuyên ngành"
        Me.luID_chuyen_nganh.Properties.ValueMember = "ID_chuyen_nganh"
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(120, 22)
        Me.luID_chuyen_nganh.TabIndex = 42
        '
        'luID_khoa
        '
        Me.luID_khoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.luID_khoa.Location = New System.Drawing.Point(509, 217)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_khoa", "Mã khoa"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_khoa", "Tên khoa")})
        Me.luID_khoa.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa.Properties.NullText = "Khoa lớp hc"
        Me.luID_khoa.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa.Size = New System.Drawing.Size(120, 22)
        Me.luID_khoa.TabIndex = 42
        '
        'luKhoa_hoc
        '
        Me.luKhoa_hoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.luKhoa_hoc.Location = New System.Drawing.Point(761, 217)
        Me.luKhoa_hoc.Name = "luKhoa_hoc"
        Me.luKhoa_hoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luKhoa_hoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoa_hoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoa_hoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Khoa_hoc", "Khoá học")})
        Me.luKhoa_hoc.Properties.DisplayMember = "Khoa_hoc"
        Me.luKhoa_hoc.Properties.NullText = "Khoá học"
        Me.luKhoa_hoc.Properties.ValueMember = "Khoa_hoc"
        Me.luKhoa_hoc.Size = New System.Drawing.Size(120, 22)
        Me.luKhoa_hoc.TabIndex = 43
        '
        'btnRight
        '
        Me.btnRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRight.ImageOptions.Image = My.Resources.Resources.next_16x16
        Me.btnRight.Location = New System.Drawing.Point(1212, 217)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(24, 22)
        Me.btnRight.TabIndex = 10
        Me.btnRight.ToolTip = "Thu hẹp tab phụ"
        '
        'luID_he
        '
        Me.luID_he.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.luID_he.Location = New System.Drawing.Point(383, 217)
        Me.luID_he.MenuManager = Me.BarManager1
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_he", "Mã hệ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_he", "Tên hệ")})
        Me.luID_he.Properties.DisplayMember = "Ten_he"
        Me.luID_he.Properties.NullText = "Hệ lớp hc"
        Me.luID_he.Properties.ValueMember = "ID_he"
        Me.luID_he.Size = New System.Drawing.Size(120, 22)
        Me.luID_he.TabIndex = 42
        '
        'btn_Redo
        '
        Me.btn_Redo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Redo.ImageOptions.Image = My.Resources.Resources.redo_16x16
        Me.btn_Redo.Location = New System.Drawing.Point(1112, 217)
        Me.btn_Redo.Name = "btn_Redo"
        Me.btn_Redo.Size = New System.Drawing.Size(64, 22)
        Me.btn_Redo.TabIndex = 11
        Me.btn_Redo.Text = "Redo"
        '
        'luLop
        '
        Me.luLop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.luLop.EditValue = "123"
        Me.luLop.Location = New System.Drawing.Point(887, 217)
        Me.luLop.MenuManager = Me.BarManager1
        Me.luLop.Name = "luLop"
        Me.luLop.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luLop.Properties.Appearance.Options.UseFont = True
        Me.luLop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luLop.Properties.NullText = "Lớp"
        Me.luLop.Properties.PopupView = Me.GridLookUpEditLopGoc
        Me.luLop.Size = New System.Drawing.Size(120, 22)
        Me.luLop.TabIndex = 36
        '
        'GridLookUpEditLopGoc
        '
        Me.GridLookUpEditLopGoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn84, Me.GridColumn85, Me.GridColumn86, Me.GridColumn87})
        Me.GridLookUpEditLopGoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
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
        'btnLeft
        '
        Me.btnLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLeft.ImageOptions.Image = My.Resources.Resources.prev_16x16
        Me.btnLeft.Location = New System.Drawing.Point(1182, 217)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(24, 22)
        Me.btnLeft.TabIndex = 10
        Me.btnLeft.ToolTip = "Mở rộng tab phụ"
        '
        'btn_Undo
        '
        Me.btn_Undo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Undo.ImageOptions.Image = My.Resources.Resources.undo_16x16
        Me.btn_Undo.Location = New System.Drawing.Point(1042, 217)
        Me.btn_Undo.Name = "btn_Undo"
        Me.btn_Undo.Size = New System.Drawing.Size(64, 22)
        Me.btn_Undo.TabIndex = 12
        Me.btn_Undo.Text = "Undo"
        '
        'luID_co_so
        '
        Me.luID_co_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.luID_co_so.Location = New System.Drawing.Point(257, 217)
        Me.luID_co_so.MenuManager = Me.BarManager1
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_co_so", "Mã cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở")})
        Me.luID_co_so.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so.Properties.NullText = "Cơ sở lớp hc"
        Me.luID_co_so.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so.Size = New System.Drawing.Size(120, 22)
        Me.luID_co_so.TabIndex = 41
        '
        'spEditSoTietTach
        '
        Me.spEditSoTietTach.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spEditSoTietTach.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spEditSoTietTach.Location = New System.Drawing.Point(1194, 2)
        Me.spEditSoTietTach.MenuManager = Me.BarManager1
        Me.spEditSoTietTach.Name = "spEditSoTietTach"
        Me.spEditSoTietTach.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spEditSoTietTach.Size = New System.Drawing.Size(42, 20)
        Me.spEditSoTietTach.TabIndex = 50
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1086, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 13)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Số tiết chia mặc định"
        '
        'chkChoPhepThayDoiKhauBai
        '
        Me.chkChoPhepThayDoiKhauBai.EditValue = True
        Me.chkChoPhepThayDoiKhauBai.Location = New System.Drawing.Point(301, 2)
        Me.chkChoPhepThayDoiKhauBai.MenuManager = Me.BarManager1
        Me.chkChoPhepThayDoiKhauBai.Name = "chkChoPhepThayDoiKhauBai"
        Me.chkChoPhepThayDoiKhauBai.Properties.Caption = "Cho phép thay đổi lịch giảng theo lịch học"
        Me.chkChoPhepThayDoiKhauBai.Size = New System.Drawing.Size(229, 20)
        Me.chkChoPhepThayDoiKhauBai.TabIndex = 49
        '
        'ckPhamVi
        '
        Me.ckPhamVi.Location = New System.Drawing.Point(94, 2)
        Me.ckPhamVi.MenuManager = Me.BarManager1
        Me.ckPhamVi.Name = "ckPhamVi"
        Me.ckPhamVi.Properties.Caption = "Chỉ hiển thị lớp tín chỉ đúng phạm vi"
        Me.ckPhamVi.Size = New System.Drawing.Size(199, 20)
        Me.ckPhamVi.TabIndex = 48
        '
        'chkCheckAll
        '
        Me.chkCheckAll.Location = New System.Drawing.Point(3, 2)
        Me.chkCheckAll.MenuManager = Me.BarManager1
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Properties.Caption = "Chọn tất cả"
        Me.chkCheckAll.Size = New System.Drawing.Size(114, 20)
        Me.chkCheckAll.TabIndex = 47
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
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel1.Controls.Add(Me.TabPaneGiaoVien)
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel1.Text = "Panel1"
        '
        'SplitContainerControlGiaoVien_PhongHoc.Panel2
        '
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel2.Controls.Add(Me.TabPanePhong)
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel2.Text = "Panel2"
        Me.SplitContainerControlGiaoVien_PhongHoc.Size = New System.Drawing.Size(372, 583)
        Me.SplitContainerControlGiaoVien_PhongHoc.SplitterPosition = 268
        Me.SplitContainerControlGiaoVien_PhongHoc.TabIndex = 0
        Me.SplitContainerControlGiaoVien_PhongHoc.Text = "SplitContainerControl4"
        '
        'TabPaneGiaoVien
        '
        Me.TabPaneGiaoVien.Controls.Add(Me.tabLichMotGiaoVien)
        Me.TabPaneGiaoVien.Controls.Add(Me.tabLichTatCaGiaoVien)
        Me.TabPaneGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPaneGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.TabPaneGiaoVien.Name = "TabPaneGiaoVien"
        Me.TabPaneGiaoVien.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabLichTatCaGiaoVien, Me.tabLichMotGiaoVien})
        Me.TabPaneGiaoVien.RegularSize = New System.Drawing.Size(372, 268)
        Me.TabPaneGiaoVien.SelectedPage = Me.tabLichTatCaGiaoVien
        Me.TabPaneGiaoVien.Size = New System.Drawing.Size(372, 268)
        Me.TabPaneGiaoVien.TabIndex = 12
        Me.TabPaneGiaoVien.Text = "TabPane1"
        '
        'tabLichMotGiaoVien
        '
        Me.tabLichMotGiaoVien.Caption = "Lịch của một giáo viên"
        Me.tabLichMotGiaoVien.Controls.Add(Me.SimpleButton1)
        Me.tabLichMotGiaoVien.Controls.Add(Me.luID_cb)
        Me.tabLichMotGiaoVien.Controls.Add(Me.grcLichMotGiaoVien)
        Me.tabLichMotGiaoVien.Name = "tabLichMotGiaoVien"
        Me.tabLichMotGiaoVien.Size = New System.Drawing.Size(372, 239)
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.ImageOptions.Image = My.Resources.Resources.support_16x16
        Me.SimpleButton1.Location = New System.Drawing.Point(282, 7)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(89, 23)
        Me.SimpleButton1.TabIndex = 13
        Me.SimpleButton1.Text = "Gợi ý gv"
        '
        'luID_cb
        '
        Me.luID_cb.Location = New System.Drawing.Point(1, 8)
        Me.luID_cb.MenuManager = Me.BarManager1
        Me.luID_cb.Name = "luID_cb"
        Me.luID_cb.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_cb.Properties.Appearance.Options.UseFont = True
        Me.luID_cb.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_cb.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_cb", "Mã cán bộ", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ho_ten", "Họ tên")})
        Me.luID_cb.Properties.DisplayMember = "Ho_ten"
        Me.luID_cb.Properties.NullText = "Giáo viên"
        Me.luID_cb.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.luID_cb.Properties.ValueMember = "ID_cb"
        Me.luID_cb.Size = New System.Drawing.Size(104, 22)
        Me.luID_cb.TabIndex = 12
        '
        'grcLichMotGiaoVien
        '
        Me.grcLichMotGiaoVien.AllowDrop = True
        Me.grcLichMotGiaoVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcLichMotGiaoVien.Location = New System.Drawing.Point(2, 36)
        Me.grcLichMotGiaoVien.MainView = Me.grvLichMotGiaoVien
        Me.grcLichMotGiaoVien.Name = "grcLichMotGiaoVien"
        Me.grcLichMotGiaoVien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit1})
        Me.grcLichMotGiaoVien.Size = New System.Drawing.Size(368, 198)
        Me.grcLichMotGiaoVien.TabIndex = 11
        Me.grcLichMotGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLichMotGiaoVien})
        '
        'grvLichMotGiaoVien
        '
        Me.grvLichMotGiaoVien.Appearance.SelectedRow.BackColor = System.Drawing.Color.Transparent
        Me.grvLichMotGiaoVien.Appearance.SelectedRow.BackColor2 = System.Drawing.Color.Transparent
        Me.grvLichMotGiaoVien.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grvLichMotGiaoVien.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvLichMotGiaoVien.GridControl = Me.grcLichMotGiaoVien
        Me.grvLichMotGiaoVien.Name = "grvLichMotGiaoVien"
        Me.grvLichMotGiaoVien.OptionsBehavior.Editable = False
        Me.grvLichMotGiaoVien.OptionsView.RowAutoHeight = True
        Me.grvLichMotGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvLichMotGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvLichMotGiaoVien.OptionsView.ShowViewCaption = True
        Me.grvLichMotGiaoVien.ViewCaption = "LỊCH BẬN GIÁO VIÊN"
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'tabLichTatCaGiaoVien
        '
        Me.tabLichTatCaGiaoVien.Caption = "Lịch của tất cả giáo viên"
        Me.tabLichTatCaGiaoVien.Controls.Add(Me.DropDownButton2)
        Me.tabLichTatCaGiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tabLichTatCaGiaoVien.Name = "tabLichTatCaGiaoVien"
        Me.tabLichTatCaGiaoVien.Size = New System.Drawing.Size(372, 239)
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.DropDownButton2.DropDownControl = Me.CaiDatKhucVucGiaoVien
        Me.DropDownButton2.ImageOptions.Image = My.Resources.Resources.properties_16x162
        Me.DropDownButton2.Location = New System.Drawing.Point(284, 7)
        Me.DropDownButton2.MenuManager = Me.BarManager1
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Size = New System.Drawing.Size(85, 23)
        Me.DropDownButton2.TabIndex = 12
        Me.DropDownButton2.Text = "Tuỳ chọn"
        '
        'CaiDatKhucVucGiaoVien
        '
        Me.CaiDatKhucVucGiaoVien.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tsLocGiaoVienBoMon)})
        Me.CaiDatKhucVucGiaoVien.Manager = Me.BarManager1
        Me.CaiDatKhucVucGiaoVien.Name = "CaiDatKhucVucGiaoVien"
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4)
        Me.grcGiaoVien.Location = New System.Drawing.Point(2, 36)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Margin = New System.Windows.Forms.Padding(4)
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(368, 198)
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
        Me.grvGiaoVien.ViewCaption = "LỊCH BẬN GIÁO VIÊN"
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
        Me.TabPanePhong.Controls.Add(Me.tabLichBanCacPhong)
        Me.TabPanePhong.Controls.Add(Me.tabKeHoachTuan)
        Me.TabPanePhong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPanePhong.Location = New System.Drawing.Point(0, 0)
        Me.TabPanePhong.Name = "TabPanePhong"
        Me.TabPanePhong.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabLichBanCacPhong, Me.tabLichBan1Phong, Me.tabKeHoachTuan})
        Me.TabPanePhong.RegularSize = New System.Drawing.Size(372, 305)
        Me.TabPanePhong.SelectedPage = Me.tabLichBanCacPhong
        Me.TabPanePhong.Size = New System.Drawing.Size(372, 305)
        Me.TabPanePhong.TabIndex = 4
        Me.TabPanePhong.Text = "TabPane1"
        '
        'tabLichBan1Phong
        '
        Me.tabLichBan1Phong.Caption = "Lịch của một phòng"
        Me.tabLichBan1Phong.Controls.Add(Me.DropDownButton3)
        Me.tabLichBan1Phong.Controls.Add(Me.luID_phong)
        Me.tabLichBan1Phong.Controls.Add(Me.grcLichBanCua1Phong)
        Me.tabLichBan1Phong.Name = "tabLichBan1Phong"
        Me.tabLichBan1Phong.Size = New System.Drawing.Size(419, 276)
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.DropDownButton3.DropDownControl = Me.CaiDatKhuVuc1PhongHoc
        Me.DropDownButton3.ImageOptions.Image = My.Resources.Resources.properties_16x162
        Me.DropDownButton3.Location = New System.Drawing.Point(331, 9)
        Me.DropDownButton3.MenuManager = Me.BarManager1
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Size = New System.Drawing.Size(85, 23)
        Me.DropDownButton3.TabIndex = 12
        Me.DropDownButton3.Text = "Tuỳ chọn"
        '
        'CaiDatKhuVuc1PhongHoc
        '
        Me.CaiDatKhuVuc1PhongHoc.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnGoiYPhongHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatExcelKhuVuc1Phong)})
        Me.CaiDatKhuVuc1PhongHoc.Manager = Me.BarManager1
        Me.CaiDatKhuVuc1PhongHoc.Name = "CaiDatKhuVuc1PhongHoc"
        '
        'luID_phong
        '
        Me.luID_phong.Location = New System.Drawing.Point(1, 9)
        Me.luID_phong.MenuManager = Me.BarManager1
        Me.luID_phong.Name = "luID_phong"
        Me.luID_phong.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_phong.Properties.Appearance.Options.UseFont = True
        Me.luID_phong.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_phong.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Cơ sở", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_nha", "Toà nhà", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("So_phong", "Số phòng", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Suc_chua", "Sức chứa")})
        Me.luID_phong.Properties.DisplayMember = "So_phong"
        Me.luID_phong.Properties.NullText = "Phòng học"
        Me.luID_phong.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.luID_phong.Properties.ValueMember = "ID_phong"
        Me.luID_phong.Size = New System.Drawing.Size(104, 22)
        Me.luID_phong.TabIndex = 9
        '
        'grcLichBanCua1Phong
        '
        Me.grcLichBanCua1Phong.AllowDrop = True
        Me.grcLichBanCua1Phong.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcLichBanCua1Phong.Location = New System.Drawing.Point(2, 39)
        Me.grcLichBanCua1Phong.MainView = Me.grvLichBanCua1Phong
        Me.grcLichBanCua1Phong.Name = "grcLichBanCua1Phong"
        Me.grcLichBanCua1Phong.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit4})
        Me.grcLichBanCua1Phong.Size = New System.Drawing.Size(415, 233)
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
        'tabLichBanCacPhong
        '
        Me.tabLichBanCacPhong.Caption = "Lịch của tất cả phòng"
        Me.tabLichBanCacPhong.Controls.Add(Me.DropDownButton1)
        Me.tabLichBanCacPhong.Controls.Add(Me.grcPhongHoc)
        Me.tabLichBanCacPhong.Name = "tabLichBanCacPhong"
        Me.tabLichBanCacPhong.Size = New System.Drawing.Size(372, 276)
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.DropDownButton1.DropDownControl = Me.CaiDatKhuVucPhongHoc
        Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.properties_16x162
        Me.DropDownButton1.Location = New System.Drawing.Point(284, 9)
        Me.DropDownButton1.MenuManager = Me.BarManager1
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(85, 23)
        Me.DropDownButton1.TabIndex = 11
        Me.DropDownButton1.Text = "Tuỳ chọn"
        '
        'CaiDatKhuVucPhongHoc
        '
        Me.CaiDatKhuVucPhongHoc.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tsKiemTraSucChua), New DevExpress.XtraBars.LinkPersistInfo(Me.tsKiemTraPhongTheoSuKienDangChon), New DevExpress.XtraBars.LinkPersistInfo(Me.tsLocPhongHocTrong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatExcelKhuVucPhong)})
        Me.CaiDatKhuVucPhongHoc.Manager = Me.BarManager1
        Me.CaiDatKhuVucPhongHoc.Name = "CaiDatKhuVucPhongHoc"
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcPhongHoc.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4)
        Me.grcPhongHoc.Location = New System.Drawing.Point(2, 39)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Margin = New System.Windows.Forms.Padding(4)
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(368, 231)
        Me.grcPhongHoc.TabIndex = 10
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand9, Me.GridBand10, Me.GridBand11, Me.GridBand12, Me.GridBand13, Me.GridBand14, Me.GridBand15, Me.GridBand16})
        Me.grvPhongHoc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn3, Me.BandedGridColumn5, Me.BandedGridColumn4, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.BandedGridColumn12, Me.BandedGridColumn13, Me.BandedGridColumn14})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.GroupCount = 2
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.OptionsView.ShowViewCaption = True
        Me.grvPhongHoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BandedGridColumn3, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BandedGridColumn14, DevExpress.Data.ColumnSortOrder.Ascending)})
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
        Me.GridBand9.Width = 226
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "Cơ sở"
        Me.BandedGridColumn3.FieldName = "Ten_co_so"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        Me.BandedGridColumn3.Visible = True
        Me.BandedGridColumn3.Width = 59
        '
        'BandedGridColumn14
        '
        Me.BandedGridColumn14.Caption = "Tên nhà"
        Me.BandedGridColumn14.FieldName = "Ten_nha"
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.Visible = True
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
        Me.BandedGridColumn5.Width = 67
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.Caption = "Sức chứa"
        Me.BandedGridColumn4.FieldName = "Suc_chua"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn4.Visible = True
        Me.BandedGridColumn4.Width = 40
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
        'tabKeHoachTuan
        '
        Me.tabKeHoachTuan.Caption = "Kế hoạch tuần"
        Me.tabKeHoachTuan.Controls.Add(Me.grcKeHoachTuan)
        Me.tabKeHoachTuan.Name = "tabKeHoachTuan"
        Me.tabKeHoachTuan.Size = New System.Drawing.Size(419, 276)
        '
        'grcKeHoachTuan
        '
        Me.grcKeHoachTuan.AllowDrop = True
        Me.grcKeHoachTuan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcKeHoachTuan.Location = New System.Drawing.Point(2, 0)
        Me.grcKeHoachTuan.MainView = Me.grvKeHoachTuan
        Me.grcKeHoachTuan.Name = "grcKeHoachTuan"
        Me.grcKeHoachTuan.Size = New System.Drawing.Size(415, 270)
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
        Me.grvKeHoachTuan.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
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
        'MenuKhuVucDanhSachSuKien
        '
        Me.MenuKhuVucDanhSachSuKien.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnNgatSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnThemSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnXoaSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepSuKienLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnLichPhanBo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLichTrong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungGiaoVien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungPhongHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLopChuaXepLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraGiaoVienDayKhacCoSo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLichTrungNgayNghiLe), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoaLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatLichRaExcel), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.btnCapNhatLichTuExcel, "Nạp lịch từ file excel lưu trữ")})
        Me.MenuKhuVucDanhSachSuKien.Manager = Me.BarManager1
        Me.MenuKhuVucDanhSachSuKien.Name = "MenuKhuVucDanhSachSuKien"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 1
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.Text = "Custom 3"
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Sĩ số max"
        Me.GridColumn24.FieldName = "So_sv_max"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.AllowEdit = False
        Me.GridColumn24.Tag = "ID_lop_tc"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 8
        Me.GridColumn24.Width = 41
        '
        'lorlaVia_XepThoiKhoaBieuThuCong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1623, 607)
        Me.Controls.Add(Me.SplitContainerControl_Main)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "lorlaVia_XepThoiKhoaBieuThuCong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xếp lịch thủ công"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luLoaiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDoiTuongGiangDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLichSuSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_Main.ResumeLayout(False)
        CType(Me.SplitContainerControlLich_PhamVi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlLich_PhamVi.ResumeLayout(False)
        CType(Me.luID_khoa_mon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so_tc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCheckDieuKienPhamVi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEditHight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEditSoTietTach.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChoPhepThayDoiKhauBai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckPhamVi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCheckAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControlGiaoVien_PhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlGiaoVien_PhongHoc.ResumeLayout(False)
        CType(Me.TabPaneGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPaneGiaoVien.ResumeLayout(False)
        Me.tabLichMotGiaoVien.ResumeLayout(False)
        CType(Me.luID_cb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcLichMotGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLichMotGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLichTatCaGiaoVien.ResumeLayout(False)
        CType(Me.CaiDatKhucVucGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPanePhong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPanePhong.ResumeLayout(False)
        Me.tabLichBan1Phong.ResumeLayout(False)
        CType(Me.CaiDatKhuVuc1PhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_phong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcLichBanCua1Phong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLichBanCua1Phong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLichBanCacPhong.ResumeLayout(False)
        CType(Me.CaiDatKhuVucPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabKeHoachTuan.ResumeLayout(False)
        CType(Me.grcKeHoachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvKeHoachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuKhuVucDanhSachSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
