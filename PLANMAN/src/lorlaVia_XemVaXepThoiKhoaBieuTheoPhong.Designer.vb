Partial Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RepositoryItemMemoEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Global.PLANMAN.waitForm), True, True)
        Me.grcSuKien = New DevExpress.XtraGrid.GridControl()
        Me.grvSuKien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcTKB = New DevExpress.XtraGrid.GridControl()
        Me.grvTKB = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.MemoSuKien = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.ttTKB = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.chkChoPhepThayDoiKhauBai = New DevExpress.XtraEditors.CheckEdit()
        Me.ckPhamVi = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCheckAll = New DevExpress.XtraEditors.CheckEdit()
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
        Me.tsLocGiaoVienBoMon = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.tgHienThiCaSang = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgHienThiCaChieu = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgHienThiCaToi = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgDoRongThichNghi = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgCheDoMergeCell = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgChiHienThiLichCuaLopDangChon = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgChiHienThiLichPhamViCuaLopDangChon = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.btnThietLapThongTinSuDung = New DevExpress.XtraBars.BarButtonItem()
        Me.btnReload = New DevExpress.XtraBars.BarButtonItem()
        Me.tgHienThiLuoiSuKienChiTiet = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgHienThiMoTaChiTietSuKien = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgHienThiTenMonVietTat = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.btnMnNgatSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnThemSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnXoaSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepSuKienLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnLichPhanBo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraLichTrong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraTrungLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraTrungGiaoVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraTrungPhongHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraLopChuaXepLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraGiaoVienDayKhacCoSo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraLichTrungNgayNghiLe = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhoaLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMoKhoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatLichTuExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatLichRaExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnExcel = New DevExpress.XtraBars.BarButtonItem()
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
        Me.tabKeHoachTuan = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcKeHoachTuan = New DevExpress.XtraGrid.GridControl()
        Me.grvKeHoachTuan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.DragDropEvents1 = New DevExpress.Utils.DragDrop.DragDropEvents(Me.components)
        Me.splitMain = New DevExpress.XtraEditors.SplitContainerControl()
        Me.luDen_tuan = New DevExpress.XtraEditors.LookUpEdit()
        Me.luTu_tuan = New DevExpress.XtraEditors.LookUpEdit()
        Me.DropDownButton3 = New DevExpress.XtraEditors.DropDownButton()
        Me.CaiDatKhac = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.CaiDatHienThi = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnTaiDuLieu = New DevExpress.XtraEditors.SimpleButton()
        Me.luPID_phong = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luPID_tang = New DevExpress.XtraEditors.LookUpEdit()
        Me.luPID_nha = New DevExpress.XtraEditors.LookUpEdit()
        Me.luPID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.splitSuKienVaGiaoVien = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkKiemTraSucChuaPhong = New DevExpress.XtraEditors.CheckEdit()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.MenuKhuVucDanhSachSuKien = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnInDanhSachPhongTrong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachPhongTrongChiTiet = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCheckDieuKienPhamVi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spEditHight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChoPhepThayDoiKhauBai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckPhamVi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCheckAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPaneGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPaneGiaoVien.SuspendLayout()
        Me.tabLichMotGiaoVien.SuspendLayout()
        CType(Me.luID_cb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcLichMotGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLichMotGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLichTatCaGiaoVien.SuspendLayout()
        CType(Me.CaiDatKhucVucGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabKeHoachTuan.SuspendLayout()
        CType(Me.grcKeHoachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvKeHoachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.SuspendLayout()
        CType(Me.luDen_tuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTu_tuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaiDatKhac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaiDatHienThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luPID_phong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luPID_tang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luPID_nha.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luPID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitSuKienVaGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitSuKienVaGiaoVien.SuspendLayout()
        CType(Me.chkKiemTraSucChuaPhong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuKhuVucDanhSachSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grcSuKien.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcSuKien.Location = New System.Drawing.Point(6, 69)
        Me.grcSuKien.MainView = Me.grvSuKien
        Me.grcSuKien.Name = "grcSuKien"
        Me.grcSuKien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1})
        Me.grcSuKien.Size = New System.Drawing.Size(996, 208)
        Me.grcSuKien.TabIndex = 0
        Me.grcSuKien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvSuKien})
        '
        'grvSuKien
        '
        Me.grvSuKien.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grvSuKien.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.grvSuKien.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvSuKien.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvSuKien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn26, Me.GridColumn13, Me.GridColumn34, Me.colTenLop, Me.colGiaoVien, Me.GridColumn10, Me.colBuoiSo, Me.colPhongHoc, Me.GridColumn11, Me.GridColumn28, Me.GridColumn31, Me.GridColumn3, Me.GridColumn12, Me.GridColumn27, Me.GridColumn39, Me.colID_cb_sk, Me.colID_phong_sk, Me.GridColumn41, Me.GridColumn62, Me.GridColumn76, Me.GridColumn77, Me.GridColumn78, Me.GridColumn79, Me.GridColumn83, Me.GridColumn88, Me.GridColumn89, Me.GridColumn90, Me.GridColumn91, Me.GridColumn9})
        Me.grvSuKien.GridControl = Me.grcSuKien
        Me.grvSuKien.GroupCount = 1
        Me.grvSuKien.Name = "grvSuKien"
        Me.grvSuKien.OptionsView.AllowCellMerge = True
        Me.grvSuKien.OptionsView.RowAutoHeight = True
        Me.grvSuKien.OptionsView.ShowAutoFilterRow = True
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
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Tổng tiết"
        Me.GridColumn13.FieldName = "Tong_tiet"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn13.Tag = "ID_lop_tc"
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
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines))})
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
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Ghi chú"
        Me.GridColumn9.FieldName = "Ghi_chu"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 21
        '
        'grcTKB
        '
        Me.grcTKB.AllowDrop = True
        Me.grcTKB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcTKB.Location = New System.Drawing.Point(6, 37)
        Me.grcTKB.MainView = Me.grvTKB
        Me.grcTKB.Name = "grcTKB"
        Me.grcTKB.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.MemoSuKien})
        Me.grcTKB.Size = New System.Drawing.Size(1387, 342)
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
        Me.grvTKB.GridControl = Me.grcTKB
        Me.grvTKB.Name = "grvTKB"
        Me.grvTKB.OptionsBehavior.Editable = False
        Me.grvTKB.OptionsCustomization.AllowRowSizing = True
        Me.grvTKB.OptionsView.AllowCellMerge = True
        Me.grvTKB.OptionsView.ShowGroupPanel = False
        Me.grvTKB.OptionsView.ShowViewCaption = True
        Me.grvTKB.RowHeight = 25
        Me.grvTKB.ViewCaption = "XẾP THỜI KHÓA BIỂU"
        '
        'MemoSuKien
        '
        Me.MemoSuKien.Name = "MemoSuKien"
        '
        'chkCheckDieuKienPhamVi
        '
        Me.chkCheckDieuKienPhamVi.Location = New System.Drawing.Point(539, 40)
        Me.chkCheckDieuKienPhamVi.Name = "chkCheckDieuKienPhamVi"
        Me.chkCheckDieuKienPhamVi.Properties.Caption = "Kiểm tra phạm vi"
        Me.chkCheckDieuKienPhamVi.Size = New System.Drawing.Size(114, 20)
        Me.chkCheckDieuKienPhamVi.TabIndex = 46
        '
        'spEditHight
        '
        Me.spEditHight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spEditHight.EditValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.spEditHight.Location = New System.Drawing.Point(1351, 41)
        Me.spEditHight.Name = "spEditHight"
        Me.spEditHight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spEditHight.Size = New System.Drawing.Size(42, 20)
        Me.spEditHight.TabIndex = 45
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(384, 7)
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
        Me.luID_khoa.Location = New System.Drawing.Point(258, 7)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_khoa", "Mã khoa"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_khoa", "Tên khoa")})
        Me.luID_khoa.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa.Properties.NullText = "Khoa"
        Me.luID_khoa.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa.Size = New System.Drawing.Size(120, 22)
        Me.luID_khoa.TabIndex = 42
        '
        'luKhoa_hoc
        '
        Me.luKhoa_hoc.Location = New System.Drawing.Point(510, 7)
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
        Me.btnRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRight.ImageOptions.Image = My.Resources.Resources.next_16x16
        Me.btnRight.Location = New System.Drawing.Point(978, 7)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(24, 22)
        Me.btnRight.TabIndex = 10
        Me.btnRight.ToolTip = "Thu hẹp tab phụ"
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(132, 7)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_he", "Mã hệ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_he", "Tên hệ")})
        Me.luID_he.Properties.DisplayMember = "Ten_he"
        Me.luID_he.Properties.NullText = "Hệ"
        Me.luID_he.Properties.ValueMember = "ID_he"
        Me.luID_he.Size = New System.Drawing.Size(120, 22)
        Me.luID_he.TabIndex = 42
        '
        'btn_Redo
        '
        Me.btn_Redo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Redo.ImageOptions.Image = My.Resources.Resources.redo_16x16
        Me.btn_Redo.Location = New System.Drawing.Point(878, 7)
        Me.btn_Redo.Name = "btn_Redo"
        Me.btn_Redo.Size = New System.Drawing.Size(64, 22)
        Me.btn_Redo.TabIndex = 11
        Me.btn_Redo.Text = "Redo"
        '
        'luLop
        '
        Me.luLop.EditValue = "123"
        Me.luLop.Location = New System.Drawing.Point(636, 7)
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
        Me.btnLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLeft.ImageOptions.Image = My.Resources.Resources.prev_16x16
        Me.btnLeft.Location = New System.Drawing.Point(948, 7)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(24, 22)
        Me.btnLeft.TabIndex = 10
        Me.btnLeft.ToolTip = "Mở rộng tab phụ"
        '
        'btn_Undo
        '
        Me.btn_Undo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Undo.ImageOptions.Image = My.Resources.Resources.undo_16x16
        Me.btn_Undo.Location = New System.Drawing.Point(808, 7)
        Me.btn_Undo.Name = "btn_Undo"
        Me.btn_Undo.Size = New System.Drawing.Size(64, 22)
        Me.btn_Undo.TabIndex = 12
        Me.btn_Undo.Text = "Undo"
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(6, 7)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_co_so", "Mã cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở")})
        Me.luID_co_so.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so.Properties.NullText = "Cơ sở"
        Me.luID_co_so.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so.Size = New System.Drawing.Size(120, 22)
        Me.luID_co_so.TabIndex = 41
        '
        'chkChoPhepThayDoiKhauBai
        '
        Me.chkChoPhepThayDoiKhauBai.EditValue = True
        Me.chkChoPhepThayDoiKhauBai.Location = New System.Drawing.Point(304, 40)
        Me.chkChoPhepThayDoiKhauBai.Name = "chkChoPhepThayDoiKhauBai"
        Me.chkChoPhepThayDoiKhauBai.Properties.Caption = "Cho phép thay đổi lịch giảng theo lịch học"
        Me.chkChoPhepThayDoiKhauBai.Size = New System.Drawing.Size(229, 20)
        Me.chkChoPhepThayDoiKhauBai.TabIndex = 49
        '
        'ckPhamVi
        '
        Me.ckPhamVi.Location = New System.Drawing.Point(97, 40)
        Me.ckPhamVi.Name = "ckPhamVi"
        Me.ckPhamVi.Properties.Caption = "Chỉ hiển thị lớp tín chỉ đúng phạm vi"
        Me.ckPhamVi.Size = New System.Drawing.Size(199, 20)
        Me.ckPhamVi.TabIndex = 48
        '
        'chkCheckAll
        '
        Me.chkCheckAll.Location = New System.Drawing.Point(6, 40)
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Properties.Caption = "Chọn tất cả"
        Me.chkCheckAll.Size = New System.Drawing.Size(114, 20)
        Me.chkCheckAll.TabIndex = 47
        '
        'TabPaneGiaoVien
        '
        Me.TabPaneGiaoVien.Controls.Add(Me.tabLichMotGiaoVien)
        Me.TabPaneGiaoVien.Controls.Add(Me.tabLichTatCaGiaoVien)
        Me.TabPaneGiaoVien.Controls.Add(Me.tabKeHoachTuan)
        Me.TabPaneGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPaneGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.TabPaneGiaoVien.Name = "TabPaneGiaoVien"
        Me.TabPaneGiaoVien.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabLichTatCaGiaoVien, Me.tabLichMotGiaoVien, Me.tabKeHoachTuan})
        Me.TabPaneGiaoVien.RegularSize = New System.Drawing.Size(386, 278)
        Me.TabPaneGiaoVien.SelectedPage = Me.tabLichTatCaGiaoVien
        Me.TabPaneGiaoVien.Size = New System.Drawing.Size(386, 278)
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
        Me.tabLichMotGiaoVien.Size = New System.Drawing.Size(386, 249)
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.ImageOptions.Image = My.Resources.Resources.support_16x16
        Me.SimpleButton1.Location = New System.Drawing.Point(296, 7)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(89, 23)
        Me.SimpleButton1.TabIndex = 13
        Me.SimpleButton1.Text = "Gợi ý gv"
        '
        'luID_cb
        '
        Me.luID_cb.Location = New System.Drawing.Point(1, 8)
        Me.luID_cb.Name = "luID_cb"
        Me.luID_cb.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_cb.Properties.Appearance.Options.UseFont = True
        Me.luID_cb.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_cb.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_cb", "Mã cán bộ", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ho_ten", "Họ tên")})
        Me.luID_cb.Properties.DisplayMember = "Ho_ten"
        Me.luID_cb.Properties.NullText = "Giáo viên"
        Me.luID_cb.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.luID_cb.Properties.ValueMember = "ID_cb"
        Me.luID_cb.Size = New System.Drawing.Size(128, 22)
        Me.luID_cb.TabIndex = 12
        '
        'grcLichMotGiaoVien
        '
        Me.grcLichMotGiaoVien.AllowDrop = True
        Me.grcLichMotGiaoVien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcLichMotGiaoVien.Location = New System.Drawing.Point(2, 36)
        Me.grcLichMotGiaoVien.MainView = Me.grvLichMotGiaoVien
        Me.grcLichMotGiaoVien.Name = "grcLichMotGiaoVien"
        Me.grcLichMotGiaoVien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit1})
        Me.grcLichMotGiaoVien.Size = New System.Drawing.Size(382, 208)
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
        Me.tabLichTatCaGiaoVien.Size = New System.Drawing.Size(386, 249)
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.DropDownButton2.DropDownControl = Me.CaiDatKhucVucGiaoVien
        Me.DropDownButton2.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.DropDownButton2.Location = New System.Drawing.Point(298, 7)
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
        'tsLocGiaoVienBoMon
        '
        Me.tsLocGiaoVienBoMon.Caption = "Lọc giáo viên theo bộ môn"
        Me.tsLocGiaoVienBoMon.Id = 0
        Me.tsLocGiaoVienBoMon.Name = "tsLocGiaoVienBoMon"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tsLocGiaoVienBoMon, Me.tgHienThiCaSang, Me.tgHienThiCaChieu, Me.tgHienThiCaToi, Me.tgDoRongThichNghi, Me.tgCheDoMergeCell, Me.tgChiHienThiLichCuaLopDangChon, Me.tgChiHienThiLichPhamViCuaLopDangChon, Me.btnThietLapThongTinSuDung, Me.btnReload, Me.tgHienThiLuoiSuKienChiTiet, Me.tgHienThiMoTaChiTietSuKien, Me.tgHienThiTenMonVietTat, Me.btnMnNgatSuKien, Me.btnMnThemSuKien, Me.btnMnXoaSuKien, Me.btnSaoChepSuKienLopTinChi, Me.btnMnLichPhanBo, Me.btnKiemTraLichTrong, Me.btnKiemTraTrungLich, Me.btnKiemTraTrungGiaoVien, Me.btnKiemTraTrungPhongHoc, Me.btnKiemTraLopChuaXepLich, Me.btnKiemTraGiaoVienDayKhacCoSo, Me.btnKiemTraLichTrungNgayNghiLe, Me.btnKhoaLich, Me.btnMoKhoa, Me.btnCapNhatLichTuExcel, Me.btnXuatLichRaExcel, Me.btnExcel, Me.btnInDanhSachPhongTrong, Me.btnInDanhSachPhongTrongChiTiet})
        Me.BarManager1.MaxItemId = 32
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1399, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 667)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1399, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 667)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1399, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 667)
        '
        'tgHienThiCaSang
        '
        Me.tgHienThiCaSang.BindableChecked = True
        Me.tgHienThiCaSang.Caption = "Hiển thị ca sáng"
        Me.tgHienThiCaSang.Checked = True
        Me.tgHienThiCaSang.Id = 1
        Me.tgHienThiCaSang.ImageOptions.SvgImage = My.Resources.Resources.itemtypechecked
        Me.tgHienThiCaSang.Name = "tgHienThiCaSang"
        '
        'tgHienThiCaChieu
        '
        Me.tgHienThiCaChieu.BindableChecked = True
        Me.tgHienThiCaChieu.Caption = "Hiển thị ca chiều"
        Me.tgHienThiCaChieu.Checked = True
        Me.tgHienThiCaChieu.Id = 2
        Me.tgHienThiCaChieu.ImageOptions.SvgImage = My.Resources.Resources.itemtypechecked
        Me.tgHienThiCaChieu.Name = "tgHienThiCaChieu"
        '
        'tgHienThiCaToi
        '
        Me.tgHienThiCaToi.Caption = "Hiển thị ca tối"
        Me.tgHienThiCaToi.Id = 3
        Me.tgHienThiCaToi.ImageOptions.SvgImage = My.Resources.Resources.itemtypechecked
        Me.tgHienThiCaToi.Name = "tgHienThiCaToi"
        '
        'tgDoRongThichNghi
        '
        Me.tgDoRongThichNghi.Caption = "Chế độ - độ rộng cột thích nghi"
        Me.tgDoRongThichNghi.Id = 6
        Me.tgDoRongThichNghi.ImageOptions.Image = My.Resources.Resources.bestfit_16x16
        Me.tgDoRongThichNghi.Name = "tgDoRongThichNghi"
        '
        'tgCheDoMergeCell
        '
        Me.tgCheDoMergeCell.BindableChecked = True
        Me.tgCheDoMergeCell.Caption = "Chế độ merge cell"
        Me.tgCheDoMergeCell.Checked = True
        Me.tgCheDoMergeCell.Id = 7
        Me.tgCheDoMergeCell.ImageOptions.Image = My.Resources.Resources.mergecenter_16x16
        Me.tgCheDoMergeCell.ImageOptions.LargeImage = My.Resources.Resources.mergecenter_32x32
        Me.tgCheDoMergeCell.Name = "tgCheDoMergeCell"
        '
        'tgChiHienThiLichCuaLopDangChon
        '
        Me.tgChiHienThiLichCuaLopDangChon.Caption = "Chỉ hiển thị lịch - theo sự kiện đang trỏ"
        Me.tgChiHienThiLichCuaLopDangChon.Id = 8
        Me.tgChiHienThiLichCuaLopDangChon.ImageOptions.SvgImage = My.Resources.Resources.itemtypechecked
        Me.tgChiHienThiLichCuaLopDangChon.Name = "tgChiHienThiLichCuaLopDangChon"
        '
        'tgChiHienThiLichPhamViCuaLopDangChon
        '
        Me.tgChiHienThiLichPhamViCuaLopDangChon.Caption = "Chỉ hiển thị lịch phạm vi - theo sự kiện đang trỏ"
        Me.tgChiHienThiLichPhamViCuaLopDangChon.Id = 9
        Me.tgChiHienThiLichPhamViCuaLopDangChon.ImageOptions.SvgImage = My.Resources.Resources.itemtypechecked
        Me.tgChiHienThiLichPhamViCuaLopDangChon.Name = "tgChiHienThiLichPhamViCuaLopDangChon"
        '
        'btnThietLapThongTinSuDung
        '
        Me.btnThietLapThongTinSuDung.Caption = "Thiết lập trường thông tin sử dụng"
        Me.btnThietLapThongTinSuDung.Id = 10
        Me.btnThietLapThongTinSuDung.ImageOptions.Image = My.Resources.Resources.panelbottom_16x16
        Me.btnThietLapThongTinSuDung.Name = "btnThietLapThongTinSuDung"
        '
        'btnReload
        '
        Me.btnReload.Caption = "Nạp lại dữ liệu thời khóa biểu"
        Me.btnReload.Id = 11
        Me.btnReload.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnReload.Name = "btnReload"
        '
        'tgHienThiLuoiSuKienChiTiet
        '
        Me.tgHienThiLuoiSuKienChiTiet.Caption = "Hiển thị chế độ lịch chi tiết"
        Me.tgHienThiLuoiSuKienChiTiet.Id = 12
        Me.tgHienThiLuoiSuKienChiTiet.ImageOptions.Image = My.Resources.Resources.list_16x16
        Me.tgHienThiLuoiSuKienChiTiet.Name = "tgHienThiLuoiSuKienChiTiet"
        '
        'tgHienThiMoTaChiTietSuKien
        '
        Me.tgHienThiMoTaChiTietSuKien.Caption = "Hiển mô tả chi tiết trên sự kiện"
        Me.tgHienThiMoTaChiTietSuKien.Id = 13
        Me.tgHienThiMoTaChiTietSuKien.ImageOptions.ImageUri.Uri = "outlook%20inspired/detailed"
        Me.tgHienThiMoTaChiTietSuKien.Name = "tgHienThiMoTaChiTietSuKien"
        '
        'tgHienThiTenMonVietTat
        '
        Me.tgHienThiTenMonVietTat.Caption = "Hiển thị tên viết tắt thay tên môn học"
        Me.tgHienThiTenMonVietTat.Id = 14
        Me.tgHienThiTenMonVietTat.ImageOptions.ImageUri.Uri = "outlook%20inspired/detailed"
        Me.tgHienThiTenMonVietTat.Name = "tgHienThiTenMonVietTat"
        '
        'btnMnNgatSuKien
        '
        Me.btnMnNgatSuKien.Caption = "Ngắt sự kiện này"
        Me.btnMnNgatSuKien.Id = 15
        Me.btnMnNgatSuKien.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnMnNgatSuKien.Name = "btnMnNgatSuKien"
        '
        'btnMnThemSuKien
        '
        Me.btnMnThemSuKien.Caption = "Thêm sự kiện mới"
        Me.btnMnThemSuKien.Id = 16
        Me.btnMnThemSuKien.ImageOptions.ImageUri.Uri = "Add"
        Me.btnMnThemSuKien.Name = "btnMnThemSuKien"
        '
        'btnMnXoaSuKien
        '
        Me.btnMnXoaSuKien.Caption = "Xóa sự kiện này hoặc các sự kiện được chọn"
        Me.btnMnXoaSuKien.Id = 17
        Me.btnMnXoaSuKien.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnMnXoaSuKien.Name = "btnMnXoaSuKien"
        '
        'btnSaoChepSuKienLopTinChi
        '
        Me.btnSaoChepSuKienLopTinChi.Caption = "Sao chép các sự kiện của lớp tín chỉ này"
        Me.btnSaoChepSuKienLopTinChi.Id = 18
        Me.btnSaoChepSuKienLopTinChi.ImageOptions.ImageUri.Uri = "Copy"
        Me.btnSaoChepSuKienLopTinChi.Name = "btnSaoChepSuKienLopTinChi"
        '
        'btnMnLichPhanBo
        '
        Me.btnMnLichPhanBo.Caption = "Xem lịch phân bổ"
        Me.btnMnLichPhanBo.Id = 19
        Me.btnMnLichPhanBo.ImageOptions.ImageUri.Uri = "Today"
        Me.btnMnLichPhanBo.Name = "btnMnLichPhanBo"
        '
        'btnKiemTraLichTrong
        '
        Me.btnKiemTraLichTrong.Caption = "Kiểm tra lịch trống của sự kiện này"
        Me.btnKiemTraLichTrong.Id = 20
        Me.btnKiemTraLichTrong.ImageOptions.ImageUri.Uri = "SwitchTimeScalesTo"
        Me.btnKiemTraLichTrong.Name = "btnKiemTraLichTrong"
        '
        'btnKiemTraTrungLich
        '
        Me.btnKiemTraTrungLich.Caption = "Kiểm tra trùng lịch"
        Me.btnKiemTraTrungLich.Id = 21
        Me.btnKiemTraTrungLich.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraTrungLich.Name = "btnKiemTraTrungLich"
        '
        'btnKiemTraTrungGiaoVien
        '
        Me.btnKiemTraTrungGiaoVien.Caption = "Kiểm tra trùng giáo viên"
        Me.btnKiemTraTrungGiaoVien.Id = 22
        Me.btnKiemTraTrungGiaoVien.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraTrungGiaoVien.Name = "btnKiemTraTrungGiaoVien"
        '
        'btnKiemTraTrungPhongHoc
        '
        Me.btnKiemTraTrungPhongHoc.Caption = "Kiểm tra trùng phòng học"
        Me.btnKiemTraTrungPhongHoc.Id = 23
        Me.btnKiemTraTrungPhongHoc.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraTrungPhongHoc.Name = "btnKiemTraTrungPhongHoc"
        '
        'btnKiemTraLopChuaXepLich
        '
        Me.btnKiemTraLopChuaXepLich.Caption = "Kiểm tra lớp chưa xếp lịch"
        Me.btnKiemTraLopChuaXepLich.Id = 24
        Me.btnKiemTraLopChuaXepLich.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraLopChuaXepLich.Name = "btnKiemTraLopChuaXepLich"
        '
        'btnKiemTraGiaoVienDayKhacCoSo
        '
        Me.btnKiemTraGiaoVienDayKhacCoSo.Caption = "Kiểm tra giáo viên dạy khác cơ sở"
        Me.btnKiemTraGiaoVienDayKhacCoSo.Id = 25
        Me.btnKiemTraGiaoVienDayKhacCoSo.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraGiaoVienDayKhacCoSo.Name = "btnKiemTraGiaoVienDayKhacCoSo"
        '
        'btnKiemTraLichTrungNgayNghiLe
        '
        Me.btnKiemTraLichTrungNgayNghiLe.Caption = "Kiểm tra các sự kiện đang trùng ngày nghỉ lễ"
        Me.btnKiemTraLichTrungNgayNghiLe.Id = 26
        Me.btnKiemTraLichTrungNgayNghiLe.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraLichTrungNgayNghiLe.Name = "btnKiemTraLichTrungNgayNghiLe"
        '
        'btnKhoaLich
        '
        Me.btnKhoaLich.Caption = "Khóa lịch"
        Me.btnKhoaLich.Id = 27
        Me.btnKhoaLich.ImageOptions.ImageUri.Uri = "SaveAndClose"
        Me.btnKhoaLich.Name = "btnKhoaLich"
        '
        'btnMoKhoa
        '
        Me.btnMoKhoa.Caption = "Mở khóa lịch"
        Me.btnMoKhoa.Id = 28
        Me.btnMoKhoa.ImageOptions.ImageUri.Uri = "Save"
        Me.btnMoKhoa.Name = "btnMoKhoa"
        '
        'btnCapNhatLichTuExcel
        '
        Me.btnCapNhatLichTuExcel.Caption = "Nạp lịch file excel lưu trữ"
        Me.btnCapNhatLichTuExcel.Id = 29
        Me.btnCapNhatLichTuExcel.ImageOptions.ImageUri.Uri = "SendXLSX"
        Me.btnCapNhatLichTuExcel.Name = "btnCapNhatLichTuExcel"
        '
        'btnXuatLichRaExcel
        '
        Me.btnXuatLichRaExcel.Caption = "Xuất lịch ra excel lưu trữ"
        Me.btnXuatLichRaExcel.Id = 30
        Me.btnXuatLichRaExcel.ImageOptions.ImageUri.Uri = "ExportToXLSX"
        Me.btnXuatLichRaExcel.Name = "btnXuatLichRaExcel"
        '
        'btnExcel
        '
        Me.btnExcel.Caption = "Xuất excel"
        Me.btnExcel.Id = 31
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.exporttoxlsx_16x161
        Me.btnExcel.ImageOptions.LargeImage = My.Resources.Resources.exporttoxlsx_32x32
        Me.btnExcel.Name = "btnExcel"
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
        Me.grcGiaoVien.Size = New System.Drawing.Size(382, 208)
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
        'tabKeHoachTuan
        '
        Me.tabKeHoachTuan.Caption = "Lịch kế hoạch tuần"
        Me.tabKeHoachTuan.Controls.Add(Me.grcKeHoachTuan)
        Me.tabKeHoachTuan.Name = "tabKeHoachTuan"
        Me.tabKeHoachTuan.Size = New System.Drawing.Size(386, 249)
        '
        'grcKeHoachTuan
        '
        Me.grcKeHoachTuan.AllowDrop = True
        Me.grcKeHoachTuan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcKeHoachTuan.Location = New System.Drawing.Point(0, 0)
        Me.grcKeHoachTuan.MainView = Me.grvKeHoachTuan
        Me.grcKeHoachTuan.Name = "grcKeHoachTuan"
        Me.grcKeHoachTuan.Size = New System.Drawing.Size(386, 249)
        Me.grcKeHoachTuan.TabIndex = 3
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
        'Bar2
        '
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 1
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.Text = "Custom 3"
        '
        'splitMain
        '
        Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMain.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.splitMain.Horizontal = False
        Me.splitMain.Location = New System.Drawing.Point(0, 0)
        Me.splitMain.Name = "splitMain"
        '
        'splitMain.Panel1
        '
        Me.splitMain.Panel1.Controls.Add(Me.spEditHight)
        Me.splitMain.Panel1.Controls.Add(Me.luDen_tuan)
        Me.splitMain.Panel1.Controls.Add(Me.luTu_tuan)
        Me.splitMain.Panel1.Controls.Add(Me.DropDownButton3)
        Me.splitMain.Panel1.Controls.Add(Me.DropDownButton1)
        Me.splitMain.Panel1.Controls.Add(Me.btnTaiDuLieu)
        Me.splitMain.Panel1.Controls.Add(Me.luPID_phong)
        Me.splitMain.Panel1.Controls.Add(Me.luPID_tang)
        Me.splitMain.Panel1.Controls.Add(Me.luPID_nha)
        Me.splitMain.Panel1.Controls.Add(Me.luPID_co_so)
        Me.splitMain.Panel1.Controls.Add(Me.grcTKB)
        Me.splitMain.Panel1.Text = "Panel1"
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.splitSuKienVaGiaoVien)
        Me.splitMain.Panel2.Text = "Panel2"
        Me.splitMain.Size = New System.Drawing.Size(1399, 667)
        Me.splitMain.SplitterPosition = 278
        Me.splitMain.TabIndex = 31
        '
        'luDen_tuan
        '
        Me.luDen_tuan.Location = New System.Drawing.Point(636, 9)
        Me.luDen_tuan.Name = "luDen_tuan"
        Me.luDen_tuan.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luDen_tuan.Properties.Appearance.Options.UseFont = True
        Me.luDen_tuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDen_tuan.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tuan_thu", "Tuần thứ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày")})
        Me.luDen_tuan.Properties.DisplayMember = "Tuan_thu"
        Me.luDen_tuan.Properties.NullText = "Đến tuần"
        Me.luDen_tuan.Properties.ValueMember = "Tuan_thu"
        Me.luDen_tuan.Size = New System.Drawing.Size(120, 22)
        Me.luDen_tuan.TabIndex = 55
        '
        'luTu_tuan
        '
        Me.luTu_tuan.Location = New System.Drawing.Point(510, 9)
        Me.luTu_tuan.Name = "luTu_tuan"
        Me.luTu_tuan.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luTu_tuan.Properties.Appearance.Options.UseFont = True
        Me.luTu_tuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTu_tuan.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tuan_thu", "Tuần thứ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày")})
        Me.luTu_tuan.Properties.DisplayMember = "Tuan_thu"
        Me.luTu_tuan.Properties.NullText = "Từ tuần"
        Me.luTu_tuan.Properties.ValueMember = "Tuan_thu"
        Me.luTu_tuan.Size = New System.Drawing.Size(120, 22)
        Me.luTu_tuan.TabIndex = 54
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton3.DropDownControl = Me.CaiDatKhac
        Me.DropDownButton3.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.DropDownButton3.Location = New System.Drawing.Point(1258, 8)
        Me.DropDownButton3.MenuManager = Me.BarManager1
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Size = New System.Drawing.Size(135, 23)
        Me.DropDownButton3.TabIndex = 53
        Me.DropDownButton3.Text = "Chức năng khác"
        '
        'CaiDatKhac
        '
        Me.CaiDatKhac.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnReload), New DevExpress.XtraBars.LinkPersistInfo(Me.tgChiHienThiLichCuaLopDangChon), New DevExpress.XtraBars.LinkPersistInfo(Me.tgChiHienThiLichPhamViCuaLopDangChon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachPhongTrong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachPhongTrongChiTiet)})
        Me.CaiDatKhac.Manager = Me.BarManager1
        Me.CaiDatKhac.Name = "CaiDatKhac"
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.DropDownControl = Me.CaiDatHienThi
        Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.colors_16x16
        Me.DropDownButton1.Location = New System.Drawing.Point(1173, 8)
        Me.DropDownButton1.MenuManager = Me.BarManager1
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(79, 23)
        Me.DropDownButton1.TabIndex = 52
        Me.DropDownButton1.Text = "Cài đặt"
        '
        'CaiDatHienThi
        '
        Me.CaiDatHienThi.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnThietLapThongTinSuDung), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiCaSang), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiCaChieu), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiCaToi), New DevExpress.XtraBars.LinkPersistInfo(Me.tgDoRongThichNghi), New DevExpress.XtraBars.LinkPersistInfo(Me.tgCheDoMergeCell), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiLuoiSuKienChiTiet), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiMoTaChiTietSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiTenMonVietTat)})
        Me.CaiDatHienThi.Manager = Me.BarManager1
        Me.CaiDatHienThi.Name = "CaiDatHienThi"
        '
        'btnTaiDuLieu
        '
        Me.btnTaiDuLieu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTaiDuLieu.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnTaiDuLieu.Location = New System.Drawing.Point(1084, 8)
        Me.btnTaiDuLieu.Name = "btnTaiDuLieu"
        Me.btnTaiDuLieu.Size = New System.Drawing.Size(83, 23)
        Me.btnTaiDuLieu.TabIndex = 51
        Me.btnTaiDuLieu.Text = "Tải dữ liệu"
        '
        'luPID_phong
        '
        Me.luPID_phong.EditValue = ""
        Me.luPID_phong.Location = New System.Drawing.Point(384, 9)
        Me.luPID_phong.Name = "luPID_phong"
        Me.luPID_phong.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luPID_phong.Properties.Appearance.Options.UseFont = True
        Me.luPID_phong.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luPID_phong.Properties.NullText = "Phòng"
        Me.luPID_phong.Properties.PopupView = Me.GridView1
        Me.luPID_phong.Size = New System.Drawing.Size(120, 22)
        Me.luPID_phong.TabIndex = 50
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.GroupCount = 1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AutoExpandAllGroups = True
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowGroupedColumns = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn6, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Số phòng"
        Me.GridColumn2.FieldName = "So_phong"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 3
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Sức chứa"
        Me.GridColumn4.FieldName = "Suc_chua"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Ghi chú"
        Me.GridColumn5.FieldName = "Ghi_chu"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Cơ sở"
        Me.GridColumn6.FieldName = "Ten_co_so"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Tòa nhà"
        Me.GridColumn7.FieldName = "Ten_nha"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 1
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Tầng"
        Me.GridColumn8.FieldName = "Ten_tang"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 2
        '
        'luPID_tang
        '
        Me.luPID_tang.Location = New System.Drawing.Point(258, 9)
        Me.luPID_tang.Name = "luPID_tang"
        Me.luPID_tang.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luPID_tang.Properties.Appearance.Options.UseFont = True
        Me.luPID_tang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luPID_tang.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_tang", "Mã tầng"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_tang", "Tầng")})
        Me.luPID_tang.Properties.DisplayMember = "Ten_tang"
        Me.luPID_tang.Properties.NullText = "Tầng"
        Me.luPID_tang.Properties.ValueMember = "ID_tang"
        Me.luPID_tang.Size = New System.Drawing.Size(120, 22)
        Me.luPID_tang.TabIndex = 49
        '
        'luPID_nha
        '
        Me.luPID_nha.Location = New System.Drawing.Point(132, 9)
        Me.luPID_nha.Name = "luPID_nha"
        Me.luPID_nha.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luPID_nha.Properties.Appearance.Options.UseFont = True
        Me.luPID_nha.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luPID_nha.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_nha", "Ký hiệu tòa"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_nha", "Tên tòa")})
        Me.luPID_nha.Properties.DisplayMember = "Ten_nha"
        Me.luPID_nha.Properties.NullText = "Tòa nhà"
        Me.luPID_nha.Properties.ValueMember = "ID_nha"
        Me.luPID_nha.Size = New System.Drawing.Size(120, 22)
        Me.luPID_nha.TabIndex = 48
        '
        'luPID_co_so
        '
        Me.luPID_co_so.Location = New System.Drawing.Point(6, 9)
        Me.luPID_co_so.Name = "luPID_co_so"
        Me.luPID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luPID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luPID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luPID_co_so.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_co_so", "Mã cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dia_chi", "Địa chỉ")})
        Me.luPID_co_so.Properties.DisplayMember = "Ten_co_so"
        Me.luPID_co_so.Properties.NullText = "Cơ sở"
        Me.luPID_co_so.Properties.ValueMember = "ID_co_so"
        Me.luPID_co_so.Size = New System.Drawing.Size(120, 22)
        Me.luPID_co_so.TabIndex = 42
        '
        'splitSuKienVaGiaoVien
        '
        Me.splitSuKienVaGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitSuKienVaGiaoVien.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.splitSuKienVaGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.splitSuKienVaGiaoVien.Name = "splitSuKienVaGiaoVien"
        '
        'splitSuKienVaGiaoVien.Panel1
        '
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.chkKiemTraSucChuaPhong)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.chkChoPhepThayDoiKhauBai)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.ckPhamVi)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.chkCheckAll)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.luID_chuyen_nganh)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.grcSuKien)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.luID_khoa)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.luKhoa_hoc)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.luID_co_so)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.btnRight)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.btn_Undo)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.luID_he)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.btnLeft)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.chkCheckDieuKienPhamVi)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.btn_Redo)
        Me.splitSuKienVaGiaoVien.Panel1.Controls.Add(Me.luLop)
        Me.splitSuKienVaGiaoVien.Panel1.Text = "Panel1"
        '
        'splitSuKienVaGiaoVien.Panel2
        '
        Me.splitSuKienVaGiaoVien.Panel2.Controls.Add(Me.TabPaneGiaoVien)
        Me.splitSuKienVaGiaoVien.Panel2.Text = "Panel2"
        Me.splitSuKienVaGiaoVien.Size = New System.Drawing.Size(1399, 278)
        Me.splitSuKienVaGiaoVien.SplitterPosition = 386
        Me.splitSuKienVaGiaoVien.TabIndex = 0
        '
        'chkKiemTraSucChuaPhong
        '
        Me.chkKiemTraSucChuaPhong.Location = New System.Drawing.Point(659, 40)
        Me.chkKiemTraSucChuaPhong.Name = "chkKiemTraSucChuaPhong"
        Me.chkKiemTraSucChuaPhong.Properties.Caption = "Kiểm sức chứa"
        Me.chkKiemTraSucChuaPhong.Size = New System.Drawing.Size(114, 20)
        Me.chkKiemTraSucChuaPhong.TabIndex = 50
        '
        'GridBand1
        '
        Me.GridBand1.Caption = "GridBand1"
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = -1
        '
        'MenuKhuVucDanhSachSuKien
        '
        Me.MenuKhuVucDanhSachSuKien.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnNgatSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnThemSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnXoaSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepSuKienLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnLichPhanBo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLichTrong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungGiaoVien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungPhongHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLopChuaXepLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraGiaoVienDayKhacCoSo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLichTrungNgayNghiLe), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoaLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatLichRaExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatLichTuExcel)})
        Me.MenuKhuVucDanhSachSuKien.Manager = Me.BarManager1
        Me.MenuKhuVucDanhSachSuKien.Name = "MenuKhuVucDanhSachSuKien"
        '
        'btnInDanhSachPhongTrong
        '
        Me.btnInDanhSachPhongTrong.Caption = "Danh sách phòng trống"
        Me.btnInDanhSachPhongTrong.Id = 32
        Me.btnInDanhSachPhongTrong.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnInDanhSachPhongTrong.Name = "btnInDanhSachPhongTrong"
        Me.btnInDanhSachPhongTrong.Tag = "AltaRen"
        '
        'btnInDanhSachPhongTrongChiTiet
        '
        Me.btnInDanhSachPhongTrongChiTiet.Caption = "Danh sách phòng trống theo buổi, tiết"
        Me.btnInDanhSachPhongTrongChiTiet.Id = 33
        Me.btnInDanhSachPhongTrongChiTiet.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnInDanhSachPhongTrongChiTiet.Name = "btnInDanhSachPhongTrongChiTiet"
        Me.btnInDanhSachPhongTrongChiTiet.Tag = "AltaRen"
        '
        'lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1399, 667)
        Me.Controls.Add(Me.splitMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "lorlaVia_XemVaXepThoiKhoaBieuTheoPhong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xếp lịch theo phòng"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCheckDieuKienPhamVi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spEditHight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChoPhepThayDoiKhauBai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckPhamVi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCheckAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPaneGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPaneGiaoVien.ResumeLayout(False)
        Me.tabLichMotGiaoVien.ResumeLayout(False)
        CType(Me.luID_cb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcLichMotGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLichMotGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLichTatCaGiaoVien.ResumeLayout(False)
        CType(Me.CaiDatKhucVucGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabKeHoachTuan.ResumeLayout(False)
        CType(Me.grcKeHoachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvKeHoachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.ResumeLayout(False)
        CType(Me.luDen_tuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTu_tuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaiDatKhac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaiDatHienThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luPID_phong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luPID_tang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luPID_nha.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luPID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.splitSuKienVaGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitSuKienVaGiaoVien.ResumeLayout(False)
        CType(Me.chkKiemTraSucChuaPhong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuKhuVucDanhSachSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
