Partial Class lorlaVia_ChonDoiTuongThi
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.btnXoaMon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.grcDanhSachMonChon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachMonChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn56 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn57 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn58 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn59 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_luong_chon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn61 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnThemMon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn70 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.splitLopTinChi = New DevExpress.XtraEditors.SplitContainerControl()
        Me.DropDownButton2 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenuCaiDat = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.tgWidthDanhSach = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.btnXuatExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.tgWidthDanhSachChon = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgHienThiNhungMonDaToChuThi = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.btnCaiDatTruongDuLieuSuDung = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnChonDanhSachChon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBoChonNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThemNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadNgayKetThuc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadPhamViLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChonDanhSach = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBoChonDanhSach = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadNgayKetThuc_ = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadPhamViLop_ = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnExportExcelDanhSachChon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCaiDatTruongDuLieuSuDung_MonChuaChon = New DevExpress.XtraBars.BarButtonItem()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSi_so = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnXoa = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn60 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn73 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_bm = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luID_khoa = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.SearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnDown = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUp = New DevExpress.XtraEditors.SimpleButton()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenuCaiDatDMChonMon = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.grcDanhSachChon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSi_so_chon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnThem = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn54 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn72 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luID_bm_chon = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luDot_chon = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_co_so_chon = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_khoa_chon = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tabDoiTuongKhac = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.SplitDanhSachChiTietNguonKhac = New DevExpress.XtraEditors.SplitContainerControl()
        Me.splitNguonKhac = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkChonTatCaDoiTuongKhac = New System.Windows.Forms.CheckBox()
        Me.grcDanhSachMon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachMon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn52 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn53 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_luong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn55 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn69 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn71 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkChonTatCaDoiTuongKhacChon = New System.Windows.Forms.CheckBox()
        Me.btnDownNguonKhac = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUpNguonKhac = New DevExpress.XtraEditors.SimpleButton()
        Me.grcDanhSachChiTietNguonKhac = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachChiTietNguonKhac = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn67 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn68 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabDoiTuongLopTinChi = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.splitDanhSachChiTiet = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachChiTiet = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachChiTiet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn62 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn63 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn64 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn65 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn66 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.btnXoaMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachMonChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachMonChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThemMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitLopTinChi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitLopTinChi.SuspendLayout()
        CType(Me.PopupMenuCaiDat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuCaiDatDMChonMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_bm_chon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot_chon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so_chon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa_chon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.tabDoiTuongKhac.SuspendLayout()
        CType(Me.SplitDanhSachChiTietNguonKhac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitDanhSachChiTietNguonKhac.SuspendLayout()
        CType(Me.splitNguonKhac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitNguonKhac.SuspendLayout()
        CType(Me.grcDanhSachMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachChiTietNguonKhac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachChiTietNguonKhac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDoiTuongLopTinChi.SuspendLayout()
        CType(Me.splitDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitDanhSachChiTiet.SuspendLayout()
        CType(Me.grcDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnXoaMon
        '
        Me.btnXoaMon.AutoHeight = False
        EditorButtonImageOptions5.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.btnXoaMon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnXoaMon.Name = "btnXoaMon"
        Me.btnXoaMon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'grcDanhSachMonChon
        '
        Me.grcDanhSachMonChon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachMonChon.Location = New System.Drawing.Point(3, 29)
        Me.grcDanhSachMonChon.MainView = Me.grvDanhSachMonChon
        Me.grcDanhSachMonChon.Name = "grcDanhSachMonChon"
        Me.grcDanhSachMonChon.Size = New System.Drawing.Size(606, 554)
        Me.grcDanhSachMonChon.TabIndex = 127
        Me.grcDanhSachMonChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachMonChon})
        '
        'grvDanhSachMonChon
        '
        Me.grvDanhSachMonChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn56, Me.GridColumn57, Me.GridColumn58, Me.GridColumn59, Me.colSo_luong_chon, Me.GridColumn61, Me.GridColumn70, Me.GridColumn39})
        Me.grvDanhSachMonChon.GridControl = Me.grcDanhSachMonChon
        Me.grvDanhSachMonChon.GroupCount = 1
        Me.grvDanhSachMonChon.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "So_luong", Me.colSo_luong_chon, "{0:0}")})
        Me.grvDanhSachMonChon.Name = "grvDanhSachMonChon"
        Me.grvDanhSachMonChon.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachMonChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachMonChon.OptionsView.ShowGroupedColumns = True
        Me.grvDanhSachMonChon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachMonChon.OptionsView.ShowViewCaption = True
        Me.grvDanhSachMonChon.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn58, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvDanhSachMonChon.ViewCaption = "DANH SÁCH MÔN DỰ KIẾN"
        '
        'GridColumn56
        '
        Me.GridColumn56.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn56.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn56.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn56.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn56.Caption = "Chọn"
        Me.GridColumn56.FieldName = "Chon"
        Me.GridColumn56.Name = "GridColumn56"
        Me.GridColumn56.OptionsColumn.FixedWidth = True
        Me.GridColumn56.Visible = True
        Me.GridColumn56.VisibleIndex = 7
        Me.GridColumn56.Width = 50
        '
        'GridColumn57
        '
        Me.GridColumn57.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn57.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn57.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn57.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn57.Caption = "Ký hiệu"
        Me.GridColumn57.FieldName = "Ky_hieu"
        Me.GridColumn57.Name = "GridColumn57"
        Me.GridColumn57.Visible = True
        Me.GridColumn57.VisibleIndex = 1
        Me.GridColumn57.Width = 104
        '
        'GridColumn58
        '
        Me.GridColumn58.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn58.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn58.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn58.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn58.Caption = "Tên môn"
        Me.GridColumn58.FieldName = "Ten_mon"
        Me.GridColumn58.Name = "GridColumn58"
        Me.GridColumn58.Visible = True
        Me.GridColumn58.VisibleIndex = 2
        Me.GridColumn58.Width = 104
        '
        'GridColumn59
        '
        Me.GridColumn59.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn59.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn59.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn59.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn59.Caption = "Số tín chỉ"
        Me.GridColumn59.FieldName = "So_tin_chi"
        Me.GridColumn59.Name = "GridColumn59"
        Me.GridColumn59.Visible = True
        Me.GridColumn59.VisibleIndex = 4
        Me.GridColumn59.Width = 104
        '
        'colSo_luong_chon
        '
        Me.colSo_luong_chon.AppearanceCell.Options.UseTextOptions = True
        Me.colSo_luong_chon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_luong_chon.AppearanceHeader.Options.UseTextOptions = True
        Me.colSo_luong_chon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_luong_chon.Caption = "Số lượng"
        Me.colSo_luong_chon.FieldName = "So_luong"
        Me.colSo_luong_chon.Name = "colSo_luong_chon"
        Me.colSo_luong_chon.Visible = True
        Me.colSo_luong_chon.VisibleIndex = 6
        Me.colSo_luong_chon.Width = 57
        '
        'GridColumn61
        '
        Me.GridColumn61.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn61.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn61.AppearanceHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridColumn61.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn61.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn61.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn61.Caption = "Thêm"
        Me.GridColumn61.ColumnEdit = Me.btnThemMon
        Me.GridColumn61.Name = "GridColumn61"
        Me.GridColumn61.OptionsColumn.FixedWidth = True
        Me.GridColumn61.Visible = True
        Me.GridColumn61.VisibleIndex = 0
        Me.GridColumn61.Width = 50
        '
        'btnThemMon
        '
        Me.btnThemMon.AutoHeight = False
        EditorButtonImageOptions6.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnThemMon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnThemMon.Name = "btnThemMon"
        Me.btnThemMon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn70
        '
        Me.GridColumn70.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn70.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn70.Caption = "Loại đối tượng"
        Me.GridColumn70.FieldName = "Ten_loai_doi_tuong"
        Me.GridColumn70.Name = "GridColumn70"
        Me.GridColumn70.Visible = True
        Me.GridColumn70.VisibleIndex = 5
        Me.GridColumn70.Width = 95
        '
        'GridColumn39
        '
        Me.GridColumn39.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn39.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn39.Caption = "Tên lớp tín chỉ"
        Me.GridColumn39.FieldName = "Ten_lop_hp"
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 3
        '
        'splitLopTinChi
        '
        Me.splitLopTinChi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitLopTinChi.Location = New System.Drawing.Point(0, 0)
        Me.splitLopTinChi.Name = "splitLopTinChi"
        '
        'splitLopTinChi.Panel1
        '
        Me.splitLopTinChi.Panel1.Controls.Add(Me.DropDownButton2)
        Me.splitLopTinChi.Panel1.Controls.Add(Me.grcDanhSach)
        Me.splitLopTinChi.Panel1.Controls.Add(Me.luID_co_so)
        Me.splitLopTinChi.Panel1.Controls.Add(Me.luDot)
        Me.splitLopTinChi.Panel1.Controls.Add(Me.luID_bm)
        Me.splitLopTinChi.Panel1.Controls.Add(Me.luID_khoa)
        Me.splitLopTinChi.Panel1.Text = "Panel1"
        '
        'splitLopTinChi.Panel2
        '
        Me.splitLopTinChi.Panel2.Controls.Add(Me.btnDown)
        Me.splitLopTinChi.Panel2.Controls.Add(Me.btnUp)
        Me.splitLopTinChi.Panel2.Controls.Add(Me.DropDownButton1)
        Me.splitLopTinChi.Panel2.Controls.Add(Me.grcDanhSachChon)
        Me.splitLopTinChi.Panel2.Controls.Add(Me.luID_bm_chon)
        Me.splitLopTinChi.Panel2.Controls.Add(Me.luDot_chon)
        Me.splitLopTinChi.Panel2.Controls.Add(Me.luID_co_so_chon)
        Me.splitLopTinChi.Panel2.Controls.Add(Me.luID_khoa_chon)
        Me.splitLopTinChi.Panel2.Text = "Panel2"
        Me.splitLopTinChi.Size = New System.Drawing.Size(1234, 362)
        Me.splitLopTinChi.SplitterPosition = 612
        Me.splitLopTinChi.TabIndex = 0
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton2.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.DropDownButton2.Appearance.Options.UseFont = True
        Me.DropDownButton2.DropDownControl = Me.PopupMenuCaiDat
        Me.DropDownButton2.Location = New System.Drawing.Point(536, 4)
        Me.DropDownButton2.MenuManager = Me.BarManager1
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Size = New System.Drawing.Size(73, 22)
        Me.DropDownButton2.TabIndex = 130
        Me.DropDownButton2.Text = "Cài đặt"
        '
        'PopupMenuCaiDat
        '
        Me.PopupMenuCaiDat.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tgWidthDanhSach), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCaiDatTruongDuLieuSuDung)})
        Me.PopupMenuCaiDat.Manager = Me.BarManager1
        Me.PopupMenuCaiDat.Name = "PopupMenuCaiDat"
        '
        'tgWidthDanhSach
        '
        Me.tgWidthDanhSach.Caption = "Chiều rộng cột tự động"
        Me.tgWidthDanhSach.Id = 14
        Me.tgWidthDanhSach.Name = "tgWidthDanhSach"
        '
        'btnXuatExcel
        '
        Me.btnXuatExcel.Caption = "Xuất excel"
        Me.btnXuatExcel.Id = 15
        Me.btnXuatExcel.Name = "btnXuatExcel"
        '
        'tgWidthDanhSachChon
        '
        Me.tgWidthDanhSachChon.Caption = "Chiều rộng cột tự động"
        Me.tgWidthDanhSachChon.Id = 10
        Me.tgWidthDanhSachChon.Name = "tgWidthDanhSachChon"
        '
        'tgHienThiNhungMonDaToChuThi
        '
        Me.tgHienThiNhungMonDaToChuThi.Caption = "Hiển thị những môn đã tổ chức"
        Me.tgHienThiNhungMonDaToChuThi.Id = 12
        Me.tgHienThiNhungMonDaToChuThi.Name = "tgHienThiNhungMonDaToChuThi"
        '
        'btnCaiDatTruongDuLieuSuDung
        '
        Me.btnCaiDatTruongDuLieuSuDung.Caption = "Cài đặt trường dữ liệu sử dụng"
        Me.btnCaiDatTruongDuLieuSuDung.Id = 16
        Me.btnCaiDatTruongDuLieuSuDung.Name = "btnCaiDatTruongDuLieuSuDung"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnChonDanhSachChon, Me.btnBoChonNhieu, Me.btnThemNhieu, Me.btnLoadNgayKetThuc, Me.btnLoadPhamViLop, Me.btnChonDanhSach, Me.btnBoChonDanhSach, Me.btnXoaNhieu, Me.btnLoadNgayKetThuc_, Me.btnLoadPhamViLop_, Me.tgWidthDanhSachChon, Me.BarButtonItem1, Me.tgHienThiNhungMonDaToChuThi, Me.btnExportExcelDanhSachChon, Me.tgWidthDanhSach, Me.btnXuatExcel, Me.btnCaiDatTruongDuLieuSuDung, Me.btnCaiDatTruongDuLieuSuDung_MonChuaChon})
        Me.BarManager1.MaxItemId = 18
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1234, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 619)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1234, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 619)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1234, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 619)
        '
        'btnChonDanhSachChon
        '
        Me.btnChonDanhSachChon.Caption = "Chọn nhiều"
        Me.btnChonDanhSachChon.Id = 0
        Me.btnChonDanhSachChon.ImageOptions.ImageUri.Uri = "Apply"
        Me.btnChonDanhSachChon.Name = "btnChonDanhSachChon"
        '
        'btnBoChonNhieu
        '
        Me.btnBoChonNhieu.Caption = "Bỏ chọn nhiều"
        Me.btnBoChonNhieu.Id = 1
        Me.btnBoChonNhieu.ImageOptions.ImageUri.Uri = "Cancel"
        Me.btnBoChonNhieu.Name = "btnBoChonNhieu"
        '
        'btnThemNhieu
        '
        Me.btnThemNhieu.Caption = "Thêm lớp tín chỉ sang tổ chức thi (tích chọn các lớp)"
        Me.btnThemNhieu.Id = 2
        Me.btnThemNhieu.ImageOptions.ImageUri.Uri = "Add"
        Me.btnThemNhieu.Name = "btnThemNhieu"
        '
        'btnLoadNgayKetThuc
        '
        Me.btnLoadNgayKetThuc.Caption = "Load ngày kết thúc (tích chọn các lớp)"
        Me.btnLoadNgayKetThuc.Id = 3
        Me.btnLoadNgayKetThuc.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnLoadNgayKetThuc.Name = "btnLoadNgayKetThuc"
        '
        'btnLoadPhamViLop
        '
        Me.btnLoadPhamViLop.Caption = "Load phạm vi lớp tín chỉ (tích chọn các lớp)"
        Me.btnLoadPhamViLop.Id = 4
        Me.btnLoadPhamViLop.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnLoadPhamViLop.Name = "btnLoadPhamViLop"
        '
        'btnChonDanhSach
        '
        Me.btnChonDanhSach.Caption = "Chọn nhiều"
        Me.btnChonDanhSach.Id = 5
        Me.btnChonDanhSach.ImageOptions.ImageUri.Uri = "Apply"
        Me.btnChonDanhSach.Name = "btnChonDanhSach"
        '
        'btnBoChonDanhSach
        '
        Me.btnBoChonDanhSach.Caption = "Bỏ chọn nhiều"
        Me.btnBoChonDanhSach.Id = 6
        Me.btnBoChonDanhSach.ImageOptions.ImageUri.Uri = "Cancel"
        Me.btnBoChonDanhSach.Name = "btnBoChonDanhSach"
        '
        'btnXoaNhieu
        '
        Me.btnXoaNhieu.Caption = "Xóa các lớp tín chỉ ra khỏi danh sách (tích chọn các lớp cần xoá)"
        Me.btnXoaNhieu.Id = 7
        Me.btnXoaNhieu.ImageOptions.ImageUri.Uri = "Cancel"
        Me.btnXoaNhieu.Name = "btnXoaNhieu"
        '
        'btnLoadNgayKetThuc_
        '
        Me.btnLoadNgayKetThuc_.Caption = "Load ngày kết thúc (tích chọn các lớp cần load)"
        Me.btnLoadNgayKetThuc_.Id = 8
        Me.btnLoadNgayKetThuc_.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnLoadNgayKetThuc_.Name = "btnLoadNgayKetThuc_"
        '
        'btnLoadPhamViLop_
        '
        Me.btnLoadPhamViLop_.Caption = "Load phạm vi lớp tín chỉ (tích chọn các lớp)"
        Me.btnLoadPhamViLop_.Id = 9
        Me.btnLoadPhamViLop_.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnLoadPhamViLop_.Name = "btnLoadPhamViLop_"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 11
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'btnExportExcelDanhSachChon
        '
        Me.btnExportExcelDanhSachChon.Caption = "Xuất excel"
        Me.btnExportExcelDanhSachChon.Id = 13
        Me.btnExportExcelDanhSachChon.Name = "btnExportExcelDanhSachChon"
        '
        'btnCaiDatTruongDuLieuSuDung_MonChuaChon
        '
        Me.btnCaiDatTruongDuLieuSuDung_MonChuaChon.Caption = "Cài đặt trường dữ liệu sử dụng"
        Me.btnCaiDatTruongDuLieuSuDung_MonChuaChon.Id = 17
        Me.btnCaiDatTruongDuLieuSuDung_MonChuaChon.Name = "btnCaiDatTruongDuLieuSuDung_MonChuaChon"
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(4, 31)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnXoa})
        Me.grcDanhSach.Size = New System.Drawing.Size(605, 328)
        Me.grcDanhSach.TabIndex = 126
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.colSi_so, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn47, Me.GridColumn60, Me.GridColumn73})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 1
        Me.grvDanhSach.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Si_so", Me.colSi_so, "{0:0}")})
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupedColumns = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Tên môn"
        Me.GridColumn1.FieldName = "Ten_mon"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 47
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Ký hiệu"
        Me.GridColumn2.FieldName = "Ky_hieu"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 3
        Me.GridColumn2.Width = 48
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Tên lớp tc"
        Me.GridColumn3.FieldName = "Ten_lop_hp"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 5
        Me.GridColumn3.Width = 48
        '
        'colSi_so
        '
        Me.colSi_so.AppearanceCell.Options.UseTextOptions = True
        Me.colSi_so.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSi_so.AppearanceHeader.Options.UseTextOptions = True
        Me.colSi_so.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSi_so.Caption = "Sĩ số"
        Me.colSi_so.FieldName = "Si_so"
        Me.colSi_so.Name = "colSi_so"
        Me.colSi_so.Visible = True
        Me.colSi_so.VisibleIndex = 7
        Me.colSi_so.Width = 51
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Đợt mở lớp"
        Me.GridColumn5.FieldName = "Dot"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 8
        Me.GridColumn5.Width = 51
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Chọn"
        Me.GridColumn6.FieldName = "Chon"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.FixedWidth = True
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        Me.GridColumn6.Width = 40
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Ngày kết thúc"
        Me.GridColumn7.FieldName = "Ngay_ket_thuc"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 9
        Me.GridColumn7.Width = 51
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Tên khoa"
        Me.GridColumn8.FieldName = "Ten_khoa"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 10
        Me.GridColumn8.Width = 51
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Tên cơ sở"
        Me.GridColumn9.FieldName = "Ten_co_so"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 11
        Me.GridColumn9.Width = 51
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Hình thức thi"
        Me.GridColumn10.FieldName = "Ten_hinh_thuc"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 12
        Me.GridColumn10.Width = 51
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Lớp thực hành"
        Me.GridColumn11.FieldName = "isThuc_hanh"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 13
        Me.GridColumn11.Width = 51
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Phạm vi"
        Me.GridColumn12.FieldName = "Pham_vi"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 14
        Me.GridColumn12.Width = 51
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Họ tên gv"
        Me.GridColumn13.FieldName = "Ho_ten"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 15
        Me.GridColumn13.Width = 103
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "ID_dot_thi"
        Me.GridColumn14.FieldName = "ID_dot_thi"
        Me.GridColumn14.Name = "GridColumn14"
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "ID_mon"
        Me.GridColumn15.FieldName = "ID_mon"
        Me.GridColumn15.Name = "GridColumn15"
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "ID_mon_tc"
        Me.GridColumn16.FieldName = "ID_mon_tc"
        Me.GridColumn16.Name = "GridColumn16"
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "ID_lop_tc"
        Me.GridColumn17.FieldName = "ID_lop_tc"
        Me.GridColumn17.Name = "GridColumn17"
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "ID_dot_thi_mon"
        Me.GridColumn18.FieldName = "ID_dot_thi_mon"
        Me.GridColumn18.Name = "GridColumn18"
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn19.AppearanceHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridColumn19.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Xóa"
        Me.GridColumn19.ColumnEdit = Me.btnXoa
        Me.GridColumn19.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.FixedWidth = True
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 16
        Me.GridColumn19.Width = 40
        '
        'btnXoa
        '
        Me.btnXoa.AutoHeight = False
        EditorButtonImageOptions7.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.btnXoa.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn47
        '
        Me.GridColumn47.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn47.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn47.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn47.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn47.Caption = "Khóa học"
        Me.GridColumn47.FieldName = "Khoa_hocs"
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 6
        Me.GridColumn47.Width = 60
        '
        'GridColumn60
        '
        Me.GridColumn60.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn60.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn60.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn60.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn60.Caption = "Số tín chỉ"
        Me.GridColumn60.FieldName = "So_tin_chi"
        Me.GridColumn60.Name = "GridColumn60"
        Me.GridColumn60.Visible = True
        Me.GridColumn60.VisibleIndex = 2
        Me.GridColumn60.Width = 51
        '
        'GridColumn73
        '
        Me.GridColumn73.Caption = "Ký hiệu lớp tc"
        Me.GridColumn73.FieldName = "Ky_hieu_lop_tc"
        Me.GridColumn73.Name = "GridColumn73"
        Me.GridColumn73.Visible = True
        Me.GridColumn73.VisibleIndex = 4
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(4, 4)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luID_co_so.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở")})
        Me.luID_co_so.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so.Properties.NullText = "Chọn cơ sở"
        Me.luID_co_so.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so.Size = New System.Drawing.Size(94, 22)
        Me.luID_co_so.TabIndex = 122
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(103, 4)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = "Chọn đợt"
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(94, 22)
        Me.luDot.TabIndex = 123
        '
        'luID_bm
        '
        Me.luID_bm.EditValue = "Chọn khoa"
        Me.luID_bm.Location = New System.Drawing.Point(302, 4)
        Me.luID_bm.Name = "luID_bm"
        Me.luID_bm.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_bm.Properties.Appearance.Options.UseFont = True
        Me.luID_bm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luID_bm.Properties.DisplayMember = "Bo_mon"
        Me.luID_bm.Properties.NullText = "Chọn bộ môn"
        Me.luID_bm.Properties.PopupView = Me.GridView1
        Me.luID_bm.Properties.ValueMember = "ID_bm"
        Me.luID_bm.Size = New System.Drawing.Size(94, 22)
        Me.luID_bm.TabIndex = 124
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn44, Me.GridColumn45})
        Me.GridView1.DetailHeight = 303
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'GridColumn44
        '
        Me.GridColumn44.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn44.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn44.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn44.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn44.Caption = "Mã bộ môn"
        Me.GridColumn44.FieldName = "Ma_bo_mon"
        Me.GridColumn44.MinWidth = 17
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 0
        Me.GridColumn44.Width = 181
        '
        'GridColumn45
        '
        Me.GridColumn45.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn45.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45.Caption = "Bộ môn"
        Me.GridColumn45.FieldName = "Bo_mon"
        Me.GridColumn45.MinWidth = 17
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 1
        Me.GridColumn45.Width = 609
        '
        'luID_khoa
        '
        Me.luID_khoa.EditValue = "Chọn khoa"
        Me.luID_khoa.Location = New System.Drawing.Point(202, 4)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luID_khoa.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa.Properties.NullText = "Chọn khoa"
        Me.luID_khoa.Properties.PopupView = Me.SearchLookUpEdit1View
        Me.luID_khoa.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa.Size = New System.Drawing.Size(94, 22)
        Me.luID_khoa.TabIndex = 125
        '
        'SearchLookUpEdit1View
        '
        Me.SearchLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn42, Me.GridColumn43})
        Me.SearchLookUpEdit1View.DetailHeight = 303
        Me.SearchLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.SearchLookUpEdit1View.Name = "SearchLookUpEdit1View"
        Me.SearchLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.SearchLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.SearchLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'GridColumn42
        '
        Me.GridColumn42.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn42.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn42.Caption = "Mã khoa"
        Me.GridColumn42.FieldName = "Ma_khoa"
        Me.GridColumn42.MinWidth = 17
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 0
        Me.GridColumn42.Width = 181
        '
        'GridColumn43
        '
        Me.GridColumn43.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn43.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn43.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn43.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn43.Caption = "Tên khoa"
        Me.GridColumn43.FieldName = "Ten_khoa"
        Me.GridColumn43.MinWidth = 17
        Me.GridColumn43.Name = "GridColumn43"
        Me.GridColumn43.Visible = True
        Me.GridColumn43.VisibleIndex = 1
        Me.GridColumn43.Width = 609
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnDown.ImageOptions.Image = My.Resources.Resources.double_down_16px
        Me.btnDown.Location = New System.Drawing.Point(496, 4)
        Me.btnDown.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(20, 20)
        Me.btnDown.TabIndex = 130
        Me.btnDown.ToolTip = "Thu nhỏ danh sách sinh viên lớp tín chỉ"
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnUp.ImageOptions.Image = My.Resources.Resources.double_up_16px
        Me.btnUp.Location = New System.Drawing.Point(514, 4)
        Me.btnUp.Margin = New System.Windows.Forms.Padding(2)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(20, 20)
        Me.btnUp.TabIndex = 131
        Me.btnUp.ToolTip = "Mở rộng danh sách sinh viên lớp tín chỉ"
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.DropDownButton1.Appearance.Options.UseFont = True
        Me.DropDownButton1.DropDownControl = Me.PopupMenuCaiDatDMChonMon
        Me.DropDownButton1.Location = New System.Drawing.Point(536, 3)
        Me.DropDownButton1.MenuManager = Me.BarManager1
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(73, 22)
        Me.DropDownButton1.TabIndex = 129
        Me.DropDownButton1.Text = "Cài đặt"
        '
        'PopupMenuCaiDatDMChonMon
        '
        Me.PopupMenuCaiDatDMChonMon.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tgWidthDanhSachChon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnExportExcelDanhSachChon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCaiDatTruongDuLieuSuDung_MonChuaChon), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiNhungMonDaToChuThi)})
        Me.PopupMenuCaiDatDMChonMon.Manager = Me.BarManager1
        Me.PopupMenuCaiDatDMChonMon.Name = "PopupMenuCaiDatDMChonMon"
        '
        'grcDanhSachChon
        '
        Me.grcDanhSachChon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachChon.Location = New System.Drawing.Point(3, 31)
        Me.grcDanhSachChon.MainView = Me.grvDanhSachChon
        Me.grcDanhSachChon.Name = "grcDanhSachChon"
        Me.grcDanhSachChon.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnThem})
        Me.grcDanhSachChon.Size = New System.Drawing.Size(606, 328)
        Me.grcDanhSachChon.TabIndex = 127
        Me.grcDanhSachChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachChon})
        '
        'grvDanhSachChon
        '
        Me.grvDanhSachChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.colSi_so_chon, Me.GridColumn24, Me.colChon, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn46, Me.GridColumn54, Me.GridColumn72})
        Me.grvDanhSachChon.GridControl = Me.grcDanhSachChon
        Me.grvDanhSachChon.GroupCount = 1
        Me.grvDanhSachChon.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Si_so", Me.colSi_so_chon, "{0:0}")})
        Me.grvDanhSachChon.Name = "grvDanhSachChon"
        Me.grvDanhSachChon.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachChon.OptionsMenu.ShowFooterItem = True
        Me.grvDanhSachChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachChon.OptionsView.ShowGroupedColumns = True
        Me.grvDanhSachChon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachChon.OptionsView.ShowViewCaption = True
        Me.grvDanhSachChon.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn20, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "Tên môn"
        Me.GridColumn20.FieldName = "Ten_mon"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 1
        Me.GridColumn20.Width = 42
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Ký hiệu"
        Me.GridColumn21.FieldName = "Ky_hieu"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 3
        Me.GridColumn21.Width = 43
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "Tên lớp tc"
        Me.GridColumn22.FieldName = "Ten_lop_hp"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 5
        Me.GridColumn22.Width = 44
        '
        'colSi_so_chon
        '
        Me.colSi_so_chon.AppearanceCell.Options.UseTextOptions = True
        Me.colSi_so_chon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSi_so_chon.AppearanceHeader.Options.UseTextOptions = True
        Me.colSi_so_chon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSi_so_chon.Caption = "Sĩ số"
        Me.colSi_so_chon.FieldName = "Si_so"
        Me.colSi_so_chon.Name = "colSi_so_chon"
        Me.colSi_so_chon.Visible = True
        Me.colSi_so_chon.VisibleIndex = 7
        Me.colSi_so_chon.Width = 48
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Đợt mở lớp"
        Me.GridColumn24.FieldName = "Dot"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 8
        Me.GridColumn24.Width = 48
        '
        'colChon
        '
        Me.colChon.AppearanceCell.Options.UseTextOptions = True
        Me.colChon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colChon.AppearanceHeader.Options.UseTextOptions = True
        Me.colChon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChon.Caption = "Chọn"
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.OptionsColumn.FixedWidth = True
        Me.colChon.Visible = True
        Me.colChon.VisibleIndex = 16
        Me.colChon.Width = 40
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.Caption = "Ngày kết thúc"
        Me.GridColumn26.FieldName = "Ngay_ket_thuc"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 9
        Me.GridColumn26.Width = 48
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn27.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.Caption = "Tên khoa"
        Me.GridColumn27.FieldName = "Ten_khoa"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 10
        Me.GridColumn27.Width = 48
        '
        'GridColumn28
        '
        Me.GridColumn28.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn28.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.Caption = "Tên cơ sở"
        Me.GridColumn28.FieldName = "Ten_co_so"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 11
        Me.GridColumn28.Width = 48
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "Hình thức thi"
        Me.GridColumn29.FieldName = "Ten_hinh_thuc"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 12
        Me.GridColumn29.Width = 48
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "Lớp thực hành"
        Me.GridColumn30.FieldName = "isThuc_hanh"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 13
        Me.GridColumn30.Width = 48
        '
        'GridColumn31
        '
        Me.GridColumn31.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn31.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.Caption = "Phạm vi"
        Me.GridColumn31.FieldName = "Pham_vi"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 14
        Me.GridColumn31.Width = 48
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.Caption = "Họ tên gv"
        Me.GridColumn32.FieldName = "Ho_ten"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 15
        Me.GridColumn32.Width = 109
        '
        'GridColumn33
        '
        Me.GridColumn33.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn33.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.Caption = "ID_dot_thi"
        Me.GridColumn33.FieldName = "ID_dot_thi"
        Me.GridColumn33.Name = "GridColumn33"
        '
        'GridColumn34
        '
        Me.GridColumn34.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn34.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.Caption = "ID_mon"
        Me.GridColumn34.FieldName = "ID_mon"
        Me.GridColumn34.Name = "GridColumn34"
        '
        'GridColumn35
        '
        Me.GridColumn35.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn35.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn35.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn35.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn35.Caption = "ID_mon_tc"
        Me.GridColumn35.FieldName = "ID_mon_tc"
        Me.GridColumn35.Name = "GridColumn35"
        '
        'GridColumn36
        '
        Me.GridColumn36.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn36.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn36.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn36.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn36.Caption = "ID_lop_tc"
        Me.GridColumn36.FieldName = "ID_lop_tc"
        Me.GridColumn36.Name = "GridColumn36"
        '
        'GridColumn37
        '
        Me.GridColumn37.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn37.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn37.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn37.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn37.Caption = "ID_dot_thi_mon"
        Me.GridColumn37.FieldName = "ID_dot_thi_mon"
        Me.GridColumn37.Name = "GridColumn37"
        '
        'GridColumn38
        '
        Me.GridColumn38.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn38.AppearanceHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridColumn38.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn38.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn38.Caption = "Thêm"
        Me.GridColumn38.ColumnEdit = Me.btnThem
        Me.GridColumn38.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.OptionsColumn.FixedWidth = True
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 0
        Me.GridColumn38.Width = 40
        '
        'btnThem
        '
        Me.btnThem.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnThem.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnThem.Name = "btnThem"
        Me.btnThem.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn46
        '
        Me.GridColumn46.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn46.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn46.Caption = "Khóa học"
        Me.GridColumn46.FieldName = "Khoa_hocs"
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 6
        Me.GridColumn46.Width = 47
        '
        'GridColumn54
        '
        Me.GridColumn54.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn54.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn54.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn54.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn54.Caption = "Số tín chỉ"
        Me.GridColumn54.FieldName = "So_tin_chi"
        Me.GridColumn54.Name = "GridColumn54"
        Me.GridColumn54.Visible = True
        Me.GridColumn54.VisibleIndex = 2
        Me.GridColumn54.Width = 42
        '
        'GridColumn72
        '
        Me.GridColumn72.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn72.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn72.Caption = "Ký hiệu lớp tc"
        Me.GridColumn72.FieldName = "Ky_hieu_lop_tc"
        Me.GridColumn72.Name = "GridColumn72"
        Me.GridColumn72.Visible = True
        Me.GridColumn72.VisibleIndex = 4
        Me.GridColumn72.Width = 54
        '
        'luID_bm_chon
        '
        Me.luID_bm_chon.EditValue = "Chọn khoa"
        Me.luID_bm_chon.Location = New System.Drawing.Point(301, 4)
        Me.luID_bm_chon.Name = "luID_bm_chon"
        Me.luID_bm_chon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_bm_chon.Properties.Appearance.Options.UseFont = True
        Me.luID_bm_chon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luID_bm_chon.Properties.DisplayMember = "Bo_mon"
        Me.luID_bm_chon.Properties.NullText = "Chọn bộ môn"
        Me.luID_bm_chon.Properties.PopupView = Me.GridView3
        Me.luID_bm_chon.Properties.ValueMember = "ID_bm"
        Me.luID_bm_chon.Size = New System.Drawing.Size(94, 22)
        Me.luID_bm_chon.TabIndex = 124
        '
        'GridView3
        '
        Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn48, Me.GridColumn49})
        Me.GridView3.DetailHeight = 303
        Me.GridView3.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView3.OptionsView.ShowAutoFilterRow = True
        Me.GridView3.OptionsView.ShowGroupPanel = False
        '
        'GridColumn48
        '
        Me.GridColumn48.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn48.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn48.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn48.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn48.Caption = "Mã bộ môn"
        Me.GridColumn48.FieldName = "Ma_bo_mon"
        Me.GridColumn48.MinWidth = 17
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 0
        Me.GridColumn48.Width = 181
        '
        'GridColumn49
        '
        Me.GridColumn49.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn49.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn49.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn49.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49.Caption = "Bộ môn"
        Me.GridColumn49.FieldName = "Bo_mon"
        Me.GridColumn49.MinWidth = 17
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.Visible = True
        Me.GridColumn49.VisibleIndex = 1
        Me.GridColumn49.Width = 609
        '
        'luDot_chon
        '
        Me.luDot_chon.Location = New System.Drawing.Point(102, 4)
        Me.luDot_chon.Name = "luDot_chon"
        Me.luDot_chon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot_chon.Properties.Appearance.Options.UseFont = True
        Me.luDot_chon.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luDot_chon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luDot_chon.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot_chon.Properties.DisplayMember = "Hien_thi"
        Me.luDot_chon.Properties.NullText = "Chọn đợt"
        Me.luDot_chon.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot_chon.Size = New System.Drawing.Size(94, 22)
        Me.luDot_chon.TabIndex = 122
        '
        'luID_co_so_chon
        '
        Me.luID_co_so_chon.Location = New System.Drawing.Point(3, 4)
        Me.luID_co_so_chon.Name = "luID_co_so_chon"
        Me.luID_co_so_chon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_co_so_chon.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so_chon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luID_co_so_chon.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở")})
        Me.luID_co_so_chon.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so_chon.Properties.NullText = "Chọn cơ sở"
        Me.luID_co_so_chon.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so_chon.Size = New System.Drawing.Size(94, 22)
        Me.luID_co_so_chon.TabIndex = 123
        '
        'luID_khoa_chon
        '
        Me.luID_khoa_chon.EditValue = "Chọn khoa"
        Me.luID_khoa_chon.Location = New System.Drawing.Point(201, 4)
        Me.luID_khoa_chon.Name = "luID_khoa_chon"
        Me.luID_khoa_chon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa_chon.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa_chon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luID_khoa_chon.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa_chon.Properties.NullText = "Chọn khoa"
        Me.luID_khoa_chon.Properties.PopupView = Me.GridLookUpEdit1View
        Me.luID_khoa_chon.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa_chon.Size = New System.Drawing.Size(94, 22)
        Me.luID_khoa_chon.TabIndex = 125
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn40, Me.GridColumn41})
        Me.GridLookUpEdit1View.DetailHeight = 303
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'GridColumn40
        '
        Me.GridColumn40.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn40.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.Caption = "Mã khoa"
        Me.GridColumn40.FieldName = "Ma_khoa"
        Me.GridColumn40.MinWidth = 17
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 0
        Me.GridColumn40.Width = 181
        '
        'GridColumn41
        '
        Me.GridColumn41.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn41.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn41.Caption = "Tên khoa"
        Me.GridColumn41.FieldName = "Ten_khoa"
        Me.GridColumn41.MinWidth = 17
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 1
        Me.GridColumn41.Width = 609
        '
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.tabDoiTuongKhac)
        Me.TabPane1.Controls.Add(Me.tabDoiTuongLopTinChi)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane1.Location = New System.Drawing.Point(0, 0)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabDoiTuongLopTinChi, Me.tabDoiTuongKhac})
        Me.TabPane1.RegularSize = New System.Drawing.Size(1234, 619)
        Me.TabPane1.SelectedPage = Me.tabDoiTuongLopTinChi
        Me.TabPane1.Size = New System.Drawing.Size(1234, 619)
        Me.TabPane1.TabIndex = 1
        Me.TabPane1.Text = "TabPane1"
        '
        'tabDoiTuongKhac
        '
        Me.tabDoiTuongKhac.Caption = "Đối tượng: tổng hợp đăng ký khác"
        Me.tabDoiTuongKhac.Controls.Add(Me.SplitDanhSachChiTietNguonKhac)
        Me.tabDoiTuongKhac.Name = "tabDoiTuongKhac"
        Me.tabDoiTuongKhac.Size = New System.Drawing.Size(1234, 590)
        '
        'SplitDanhSachChiTietNguonKhac
        '
        Me.SplitDanhSachChiTietNguonKhac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitDanhSachChiTietNguonKhac.Horizontal = False
        Me.SplitDanhSachChiTietNguonKhac.Location = New System.Drawing.Point(0, 0)
        Me.SplitDanhSachChiTietNguonKhac.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitDanhSachChiTietNguonKhac.Name = "SplitDanhSachChiTietNguonKhac"
        '
        'SplitDanhSachChiTietNguonKhac.Panel1
        '
        Me.SplitDanhSachChiTietNguonKhac.Panel1.Controls.Add(Me.splitNguonKhac)
        Me.SplitDanhSachChiTietNguonKhac.Panel1.Text = "Panel1"
        '
        'SplitDanhSachChiTietNguonKhac.Panel2
        '
        Me.SplitDanhSachChiTietNguonKhac.Panel2.Controls.Add(Me.grcDanhSachChiTietNguonKhac)
        Me.SplitDanhSachChiTietNguonKhac.Panel2.Text = "Panel2"
        Me.SplitDanhSachChiTietNguonKhac.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        Me.SplitDanhSachChiTietNguonKhac.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.SplitDanhSachChiTietNguonKhac.Size = New System.Drawing.Size(1234, 590)
        Me.SplitDanhSachChiTietNguonKhac.SplitterPosition = 384
        Me.SplitDanhSachChiTietNguonKhac.TabIndex = 2
        '
        'splitNguonKhac
        '
        Me.splitNguonKhac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitNguonKhac.Location = New System.Drawing.Point(0, 0)
        Me.splitNguonKhac.Name = "splitNguonKhac"
        '
        'splitNguonKhac.Panel1
        '
        Me.splitNguonKhac.Panel1.Controls.Add(Me.chkChonTatCaDoiTuongKhac)
        Me.splitNguonKhac.Panel1.Controls.Add(Me.grcDanhSachMon)
        Me.splitNguonKhac.Panel1.Text = "Panel1"
        '
        'splitNguonKhac.Panel2
        '
        Me.splitNguonKhac.Panel2.Controls.Add(Me.chkChonTatCaDoiTuongKhacChon)
        Me.splitNguonKhac.Panel2.Controls.Add(Me.btnDownNguonKhac)
        Me.splitNguonKhac.Panel2.Controls.Add(Me.btnUpNguonKhac)
        Me.splitNguonKhac.Panel2.Controls.Add(Me.grcDanhSachMonChon)
        Me.splitNguonKhac.Panel2.Text = "Panel2"
        Me.splitNguonKhac.Size = New System.Drawing.Size(1234, 590)
        Me.splitNguonKhac.SplitterPosition = 612
        Me.splitNguonKhac.TabIndex = 1
        '
        'chkChonTatCaDoiTuongKhac
        '
        Me.chkChonTatCaDoiTuongKhac.AutoSize = True
        Me.chkChonTatCaDoiTuongKhac.Location = New System.Drawing.Point(4, 6)
        Me.chkChonTatCaDoiTuongKhac.Name = "chkChonTatCaDoiTuongKhac"
        Me.chkChonTatCaDoiTuongKhac.Size = New System.Drawing.Size(82, 17)
        Me.chkChonTatCaDoiTuongKhac.TabIndex = 135
        Me.chkChonTatCaDoiTuongKhac.Text = "Chọn tất cả"
        Me.chkChonTatCaDoiTuongKhac.UseVisualStyleBackColor = True
        '
        'grcDanhSachMon
        '
        Me.grcDanhSachMon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachMon.Location = New System.Drawing.Point(4, 29)
        Me.grcDanhSachMon.MainView = Me.grvDanhSachMon
        Me.grcDanhSachMon.Name = "grcDanhSachMon"
        Me.grcDanhSachMon.Size = New System.Drawing.Size(605, 554)
        Me.grcDanhSachMon.TabIndex = 126
        Me.grcDanhSachMon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachMon})
        '
        'grvDanhSachMon
        '
        Me.grvDanhSachMon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn50, Me.GridColumn51, Me.GridColumn52, Me.GridColumn53, Me.colSo_luong, Me.GridColumn55, Me.GridColumn69, Me.GridColumn71})
        Me.grvDanhSachMon.GridControl = Me.grcDanhSachMon
        Me.grvDanhSachMon.GroupCount = 1
        Me.grvDanhSachMon.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "So_luong", Me.colSo_luong, "{0:0}")})
        Me.grvDanhSachMon.Name = "grvDanhSachMon"
        Me.grvDanhSachMon.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachMon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachMon.OptionsView.ShowGroupedColumns = True
        Me.grvDanhSachMon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachMon.OptionsView.ShowViewCaption = True
        Me.grvDanhSachMon.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn52, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvDanhSachMon.ViewCaption = "DANH SÁCH MÔN ĐÃ CHỌN"
        '
        'GridColumn50
        '
        Me.GridColumn50.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn50.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn50.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn50.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn50.Caption = "Chọn"
        Me.GridColumn50.FieldName = "Chon"
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.OptionsColumn.FixedWidth = True
        Me.GridColumn50.Visible = True
        Me.GridColumn50.VisibleIndex = 0
        Me.GridColumn50.Width = 50
        '
        'GridColumn51
        '
        Me.GridColumn51.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn51.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn51.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn51.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn51.Caption = "Ký hiệu"
        Me.GridColumn51.FieldName = "Ky_hieu"
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 1
        Me.GridColumn51.Width = 104
        '
        'GridColumn52
        '
        Me.GridColumn52.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn52.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn52.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn52.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn52.Caption = "Tên môn"
        Me.GridColumn52.FieldName = "Ten_mon"
        Me.GridColumn52.Name = "GridColumn52"
        Me.GridColumn52.Visible = True
        Me.GridColumn52.VisibleIndex = 2
        Me.GridColumn52.Width = 104
        '
        'GridColumn53
        '
        Me.GridColumn53.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn53.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn53.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn53.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn53.Caption = "Số tín chỉ"
        Me.GridColumn53.FieldName = "So_tin_chi"
        Me.GridColumn53.Name = "GridColumn53"
        Me.GridColumn53.Visible = True
        Me.GridColumn53.VisibleIndex = 4
        Me.GridColumn53.Width = 104
        '
        'colSo_luong
        '
        Me.colSo_luong.AppearanceCell.Options.UseTextOptions = True
        Me.colSo_luong.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_luong.AppearanceHeader.Options.UseTextOptions = True
        Me.colSo_luong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_luong.Caption = "Số lượng"
        Me.colSo_luong.FieldName = "So_luong"
        Me.colSo_luong.Name = "colSo_luong"
        Me.colSo_luong.Visible = True
        Me.colSo_luong.VisibleIndex = 6
        Me.colSo_luong.Width = 42
        '
        'GridColumn55
        '
        Me.GridColumn55.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn55.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn55.AppearanceHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridColumn55.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn55.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn55.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn55.Caption = "Xóa"
        Me.GridColumn55.ColumnEdit = Me.btnXoaMon
        Me.GridColumn55.Name = "GridColumn55"
        Me.GridColumn55.OptionsColumn.FixedWidth = True
        Me.GridColumn55.Visible = True
        Me.GridColumn55.VisibleIndex = 7
        Me.GridColumn55.Width = 50
        '
        'GridColumn69
        '
        Me.GridColumn69.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn69.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn69.Caption = "Loại đối tượng"
        Me.GridColumn69.FieldName = "Ten_loai_doi_tuong"
        Me.GridColumn69.Name = "GridColumn69"
        Me.GridColumn69.Visible = True
        Me.GridColumn69.VisibleIndex = 5
        Me.GridColumn69.Width = 111
        '
        'GridColumn71
        '
        Me.GridColumn71.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn71.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn71.Caption = "Tên lớp tín chỉ"
        Me.GridColumn71.FieldName = "Ten_lop_hp"
        Me.GridColumn71.Name = "GridColumn71"
        Me.GridColumn71.Visible = True
        Me.GridColumn71.VisibleIndex = 3
        '
        'chkChonTatCaDoiTuongKhacChon
        '
        Me.chkChonTatCaDoiTuongKhacChon.AutoSize = True
        Me.chkChonTatCaDoiTuongKhacChon.Location = New System.Drawing.Point(3, 6)
        Me.chkChonTatCaDoiTuongKhacChon.Name = "chkChonTatCaDoiTuongKhacChon"
        Me.chkChonTatCaDoiTuongKhacChon.Size = New System.Drawing.Size(82, 17)
        Me.chkChonTatCaDoiTuongKhacChon.TabIndex = 134
        Me.chkChonTatCaDoiTuongKhacChon.Text = "Chọn tất cả"
        Me.chkChonTatCaDoiTuongKhacChon.UseVisualStyleBackColor = True
        '
        'btnDownNguonKhac
        '
        Me.btnDownNguonKhac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownNguonKhac.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnDownNguonKhac.ImageOptions.Image = My.Resources.Resources.double_down_16px
        Me.btnDownNguonKhac.Location = New System.Drawing.Point(571, 3)
        Me.btnDownNguonKhac.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDownNguonKhac.Name = "btnDownNguonKhac"
        Me.btnDownNguonKhac.Size = New System.Drawing.Size(20, 20)
        Me.btnDownNguonKhac.TabIndex = 132
        Me.btnDownNguonKhac.ToolTip = "Thu nhỏ danh sách sinh viên lớp tín chỉ"
        '
        'btnUpNguonKhac
        '
        Me.btnUpNguonKhac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpNguonKhac.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnUpNguonKhac.ImageOptions.Image = My.Resources.Resources.double_up_16px
        Me.btnUpNguonKhac.Location = New System.Drawing.Point(589, 3)
        Me.btnUpNguonKhac.Margin = New System.Windows.Forms.Padding(2)
        Me.btnUpNguonKhac.Name = "btnUpNguonKhac"
        Me.btnUpNguonKhac.Size = New System.Drawing.Size(20, 20)
        Me.btnUpNguonKhac.TabIndex = 133
        Me.btnUpNguonKhac.ToolTip = "Mở rộng danh sách sinh viên lớp tín chỉ"
        '
        'grcDanhSachChiTietNguonKhac
        '
        Me.grcDanhSachChiTietNguonKhac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachChiTietNguonKhac.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grcDanhSachChiTietNguonKhac.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachChiTietNguonKhac.MainView = Me.grvDanhSachChiTietNguonKhac
        Me.grcDanhSachChiTietNguonKhac.Margin = New System.Windows.Forms.Padding(2)
        Me.grcDanhSachChiTietNguonKhac.Name = "grcDanhSachChiTietNguonKhac"
        Me.grcDanhSachChiTietNguonKhac.Size = New System.Drawing.Size(0, 0)
        Me.grcDanhSachChiTietNguonKhac.TabIndex = 6
        Me.grcDanhSachChiTietNguonKhac.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachChiTietNguonKhac})
        '
        'grvDanhSachChiTietNguonKhac
        '
        Me.grvDanhSachChiTietNguonKhac.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn23, Me.GridColumn25, Me.GridColumn67, Me.GridColumn68})
        Me.grvDanhSachChiTietNguonKhac.DetailHeight = 227
        Me.grvDanhSachChiTietNguonKhac.FixedLineWidth = 1
        Me.grvDanhSachChiTietNguonKhac.GridControl = Me.grcDanhSachChiTietNguonKhac
        Me.grvDanhSachChiTietNguonKhac.Name = "grvDanhSachChiTietNguonKhac"
        Me.grvDanhSachChiTietNguonKhac.OptionsSelection.MultiSelect = True
        Me.grvDanhSachChiTietNguonKhac.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachChiTietNguonKhac.OptionsView.ShowGroupPanel = False
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Chọn"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "Chon"
        Me.GridColumn4.MinWidth = 13
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.FixedWidth = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        Me.GridColumn4.Width = 29
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "Mã sinh viên"
        Me.GridColumn23.FieldName = "Ma_sv"
        Me.GridColumn23.MinWidth = 13
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.ReadOnly = True
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 1
        Me.GridColumn23.Width = 47
        '
        'GridColumn25
        '
        Me.GridColumn25.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn25.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn25.Caption = "Họ tên"
        Me.GridColumn25.FieldName = "Ho_ten"
        Me.GridColumn25.MinWidth = 13
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.OptionsColumn.AllowEdit = False
        Me.GridColumn25.OptionsColumn.ReadOnly = True
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 2
        Me.GridColumn25.Width = 47
        '
        'GridColumn67
        '
        Me.GridColumn67.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn67.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn67.Caption = "Ngày sinh"
        Me.GridColumn67.FieldName = "Ngay_sinh"
        Me.GridColumn67.MinWidth = 13
        Me.GridColumn67.Name = "GridColumn67"
        Me.GridColumn67.OptionsColumn.AllowEdit = False
        Me.GridColumn67.OptionsColumn.ReadOnly = True
        Me.GridColumn67.Visible = True
        Me.GridColumn67.VisibleIndex = 3
        Me.GridColumn67.Width = 47
        '
        'GridColumn68
        '
        Me.GridColumn68.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn68.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn68.Caption = "Tên lớp"
        Me.GridColumn68.FieldName = "Ten_lop"
        Me.GridColumn68.MinWidth = 13
        Me.GridColumn68.Name = "GridColumn68"
        Me.GridColumn68.OptionsColumn.AllowEdit = False
        Me.GridColumn68.OptionsColumn.ReadOnly = True
        Me.GridColumn68.Visible = True
        Me.GridColumn68.VisibleIndex = 4
        Me.GridColumn68.Width = 47
        '
        'tabDoiTuongLopTinChi
        '
        Me.tabDoiTuongLopTinChi.Caption = "Đối tượng: lớp tín chỉ"
        Me.tabDoiTuongLopTinChi.Controls.Add(Me.splitDanhSachChiTiet)
        Me.tabDoiTuongLopTinChi.Name = "tabDoiTuongLopTinChi"
        Me.tabDoiTuongLopTinChi.Size = New System.Drawing.Size(1234, 590)
        '
        'splitDanhSachChiTiet
        '
        Me.splitDanhSachChiTiet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitDanhSachChiTiet.Horizontal = False
        Me.splitDanhSachChiTiet.Location = New System.Drawing.Point(0, 0)
        Me.splitDanhSachChiTiet.Margin = New System.Windows.Forms.Padding(2)
        Me.splitDanhSachChiTiet.Name = "splitDanhSachChiTiet"
        '
        'splitDanhSachChiTiet.Panel1
        '
        Me.splitDanhSachChiTiet.Panel1.Controls.Add(Me.splitLopTinChi)
        Me.splitDanhSachChiTiet.Panel1.Text = "Panel1"
        '
        'splitDanhSachChiTiet.Panel2
        '
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.grcDanhSachChiTiet)
        Me.splitDanhSachChiTiet.Panel2.Text = "Panel2"
        Me.splitDanhSachChiTiet.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.splitDanhSachChiTiet.Size = New System.Drawing.Size(1234, 590)
        Me.splitDanhSachChiTiet.SplitterPosition = 362
        Me.splitDanhSachChiTiet.TabIndex = 1
        '
        'grcDanhSachChiTiet
        '
        Me.grcDanhSachChiTiet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachChiTiet.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grcDanhSachChiTiet.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachChiTiet.MainView = Me.grvDanhSachChiTiet
        Me.grcDanhSachChiTiet.Margin = New System.Windows.Forms.Padding(2)
        Me.grcDanhSachChiTiet.Name = "grcDanhSachChiTiet"
        Me.grcDanhSachChiTiet.Size = New System.Drawing.Size(1234, 218)
        Me.grcDanhSachChiTiet.TabIndex = 5
        Me.grcDanhSachChiTiet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachChiTiet})
        '
        'grvDanhSachChiTiet
        '
        Me.grvDanhSachChiTiet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn62, Me.GridColumn63, Me.GridColumn64, Me.GridColumn65, Me.GridColumn66})
        Me.grvDanhSachChiTiet.DetailHeight = 227
        Me.grvDanhSachChiTiet.FixedLineWidth = 1
        Me.grvDanhSachChiTiet.GridControl = Me.grcDanhSachChiTiet
        Me.grvDanhSachChiTiet.Name = "grvDanhSachChiTiet"
        Me.grvDanhSachChiTiet.OptionsSelection.MultiSelect = True
        Me.grvDanhSachChiTiet.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachChiTiet.OptionsView.ShowGroupPanel = False
        '
        'GridColumn62
        '
        Me.GridColumn62.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn62.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn62.Caption = "Chọn"
        Me.GridColumn62.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn62.FieldName = "Chon"
        Me.GridColumn62.MinWidth = 13
        Me.GridColumn62.Name = "GridColumn62"
        Me.GridColumn62.OptionsColumn.FixedWidth = True
        Me.GridColumn62.Visible = True
        Me.GridColumn62.VisibleIndex = 0
        Me.GridColumn62.Width = 29
        '
        'GridColumn63
        '
        Me.GridColumn63.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn63.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn63.Caption = "Mã sinh viên"
        Me.GridColumn63.FieldName = "Ma_sv"
        Me.GridColumn63.MinWidth = 13
        Me.GridColumn63.Name = "GridColumn63"
        Me.GridColumn63.OptionsColumn.ReadOnly = True
        Me.GridColumn63.Visible = True
        Me.GridColumn63.VisibleIndex = 1
        Me.GridColumn63.Width = 47
        '
        'GridColumn64
        '
        Me.GridColumn64.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn64.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn64.Caption = "Họ tên"
        Me.GridColumn64.FieldName = "Ho_ten"
        Me.GridColumn64.MinWidth = 13
        Me.GridColumn64.Name = "GridColumn64"
        Me.GridColumn64.OptionsColumn.AllowEdit = False
        Me.GridColumn64.OptionsColumn.ReadOnly = True
        Me.GridColumn64.Visible = True
        Me.GridColumn64.VisibleIndex = 2
        Me.GridColumn64.Width = 47
        '
        'GridColumn65
        '
        Me.GridColumn65.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn65.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn65.Caption = "Ngày sinh"
        Me.GridColumn65.FieldName = "Ngay_sinh"
        Me.GridColumn65.MinWidth = 13
        Me.GridColumn65.Name = "GridColumn65"
        Me.GridColumn65.OptionsColumn.AllowEdit = False
        Me.GridColumn65.OptionsColumn.ReadOnly = True
        Me.GridColumn65.Visible = True
        Me.GridColumn65.VisibleIndex = 3
        Me.GridColumn65.Width = 47
        '
        'GridColumn66
        '
        Me.GridColumn66.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn66.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn66.Caption = "Tên lớp"
        Me.GridColumn66.FieldName = "Ten_lop"
        Me.GridColumn66.MinWidth = 13
        Me.GridColumn66.Name = "GridColumn66"
        Me.GridColumn66.OptionsColumn.AllowEdit = False
        Me.GridColumn66.OptionsColumn.ReadOnly = True
        Me.GridColumn66.Visible = True
        Me.GridColumn66.VisibleIndex = 4
        Me.GridColumn66.Width = 47
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnChonDanhSachChon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBoChonNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThemNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadNgayKetThuc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadPhamViLop)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'PopupMenu2
        '
        Me.PopupMenu2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnChonDanhSach), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBoChonDanhSach), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadNgayKetThuc_), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadPhamViLop_)})
        Me.PopupMenu2.Manager = Me.BarManager1
        Me.PopupMenu2.Name = "PopupMenu2"
        '
        'lorlaVia_ChonDoiTuongThi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1234, 619)
        Me.Controls.Add(Me.TabPane1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "lorlaVia_ChonDoiTuongThi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chọn môn thi"
        CType(Me.btnXoaMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachMonChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachMonChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThemMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.splitLopTinChi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitLopTinChi.ResumeLayout(False)
        CType(Me.PopupMenuCaiDat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuCaiDatDMChonMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_bm_chon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot_chon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so_chon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa_chon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.tabDoiTuongKhac.ResumeLayout(False)
        CType(Me.SplitDanhSachChiTietNguonKhac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitDanhSachChiTietNguonKhac.ResumeLayout(False)
        CType(Me.splitNguonKhac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitNguonKhac.ResumeLayout(False)
        CType(Me.grcDanhSachMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachChiTietNguonKhac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachChiTietNguonKhac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDoiTuongLopTinChi.ResumeLayout(False)
        CType(Me.splitDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitDanhSachChiTiet.ResumeLayout(False)
        CType(Me.grcDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
