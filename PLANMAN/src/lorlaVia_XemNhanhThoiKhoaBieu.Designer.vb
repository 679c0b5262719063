Partial Class lorlaVia_XemNhanhThoiKhoaBieu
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
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.SpTong = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachLopSuKien = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachLopSuKien = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.girdMon = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn29 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_khoa = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn17 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_mon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn13 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn23 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.tabLopHocPhan = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn16 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn22 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_lop_hp = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colPham_vi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn24 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnThemLop = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnXoaLop = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BandedGridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnThemLopThucHanh = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.tabSuKien = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn32 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colHo_ten_gv = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn28 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luDoiTuongGiangDay = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn39 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luThu = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BandedGridColumn27 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luLoaiTiet = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn40 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luTiet = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn38 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn25 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn26 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luTuTuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BandedGridColumn15 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luDenTuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnThemSk = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnXoaSk = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BandedGridColumn18 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn19 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn20 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn21 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.tabThongTin = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tab_GiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_cb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaCanBo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_bm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ckGiaoVien = New System.Windows.Forms.CheckBox()
        Me.tab_PhongHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcPhongHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tab_phamvi = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDaoTao = New DevExpress.XtraGrid.GridControl()
        Me.grvDaoTao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit_BoChon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.grcDaoTaoChuaChon = New DevExpress.XtraGrid.GridControl()
        Me.grvDaoTaoChuaChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit_Chon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.tab_LichHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.tab_KeHoachTuan = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.txtFilterNgay = New System.Windows.Forms.TextBox()
        Me.grcKeHoachTuan = New DevExpress.XtraGrid.GridControl()
        Me.grvKeHoachTuan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnTai = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnXuat = New DevExpress.XtraEditors.SimpleButton()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.popupCaiDat = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.tgGroupLopTinChi = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgGroupKhoa = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgGroupMon = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgGroupLopHanhChinh = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgGroupGiangVien = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgHienThiGroup = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.mnCaiDatTruongSuDung = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.SpTong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpTong.SuspendLayout()
        CType(Me.grcDanhSachLopSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachLopSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThemLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoaLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThemLopThucHanh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDoiTuongGiangDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luThu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luLoaiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTuTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDenTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThemSk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoaSk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabThongTin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabThongTin.SuspendLayout()
        Me.tab_GiaoVien.SuspendLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tab_KeHoachTuan.SuspendLayout()
        CType(Me.grcKeHoachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvKeHoachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popupCaiDat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SpTong
        '
        Me.SpTong.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SpTong.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SpTong.Location = New System.Drawing.Point(2, 35)
        Me.SpTong.Name = "SpTong"
        Me.SpTong.Panel1.Controls.Add(Me.grcDanhSachLopSuKien)
        Me.SpTong.Panel1.Text = "Panel1"
        Me.SpTong.Panel2.Controls.Add(Me.tabThongTin)
        Me.SpTong.Panel2.Text = "Panel2"
        Me.SpTong.Size = New System.Drawing.Size(1366, 457)
        Me.SpTong.SplitterPosition = 321
        Me.SpTong.TabIndex = 115
        Me.SpTong.Text = "SplitContainerControl1"
        '
        'grcDanhSachLopSuKien
        '
        Me.grcDanhSachLopSuKien.AllowDrop = True
        Me.grcDanhSachLopSuKien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachLopSuKien.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachLopSuKien.MainView = Me.grvDanhSachLopSuKien
        Me.grcDanhSachLopSuKien.Name = "grcDanhSachLopSuKien"
        Me.grcDanhSachLopSuKien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnThemSk, Me.btnXoaSk, Me.btnThemLop, Me.btnXoaLop, Me.luTuTuan, Me.luDenTuan, Me.btnThemLopThucHanh, Me.luThu, Me.luTiet, Me.luLoaiTiet, Me.luDoiTuongGiangDay})
        Me.grcDanhSachLopSuKien.Size = New System.Drawing.Size(1035, 457)
        Me.grcDanhSachLopSuKien.TabIndex = 0
        Me.grcDanhSachLopSuKien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachLopSuKien})
        '
        'grvDanhSachLopSuKien
        '
        Me.grvDanhSachLopSuKien.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.girdMon, Me.tabLopHocPhan, Me.tabSuKien})
        Me.grvDanhSachLopSuKien.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn18, Me.BandedGridColumn17, Me.colTen_mon, Me.colTen_lop_hp, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.colHo_ten_gv, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.BandedGridColumn12, Me.BandedGridColumn13, Me.BandedGridColumn14, Me.BandedGridColumn15, Me.BandedGridColumn16, Me.BandedGridColumn19, Me.BandedGridColumn20, Me.BandedGridColumn21, Me.BandedGridColumn22, Me.BandedGridColumn23, Me.BandedGridColumn24, Me.BandedGridColumn25, Me.BandedGridColumn26, Me.BandedGridColumn27, Me.BandedGridColumn28, Me.BandedGridColumn29, Me.colTen_khoa, Me.colPham_vi})
        Me.grvDanhSachLopSuKien.GridControl = Me.grcDanhSachLopSuKien
        Me.grvDanhSachLopSuKien.GroupCount = 1
        Me.grvDanhSachLopSuKien.Name = "grvDanhSachLopSuKien"
        Me.grvDanhSachLopSuKien.OptionsBehavior.AllowGroupExpandAnimation = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvDanhSachLopSuKien.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachLopSuKien.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachLopSuKien.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachLopSuKien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colTen_lop_hp, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'girdMon
        '
        Me.girdMon.AppearanceHeader.Options.UseTextOptions = True
        Me.girdMon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.girdMon.Caption = "Môn"
        Me.girdMon.Columns.Add(Me.BandedGridColumn29)
        Me.girdMon.Columns.Add(Me.colTen_khoa)
        Me.girdMon.Columns.Add(Me.BandedGridColumn17)
        Me.girdMon.Columns.Add(Me.colTen_mon)
        Me.girdMon.Columns.Add(Me.BandedGridColumn12)
        Me.girdMon.Columns.Add(Me.BandedGridColumn13)
        Me.girdMon.Columns.Add(Me.BandedGridColumn23)
        Me.girdMon.Name = "girdMon"
        Me.girdMon.VisibleIndex = 0
        Me.girdMon.Width = 450
        '
        'BandedGridColumn29
        '
        Me.BandedGridColumn29.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn29.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn29.Caption = "TT"
        Me.BandedGridColumn29.FieldName = "TT"
        Me.BandedGridColumn29.Name = "BandedGridColumn29"
        Me.BandedGridColumn29.Visible = True
        Me.BandedGridColumn29.Width = 41
        '
        'colTen_khoa
        '
        Me.colTen_khoa.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_khoa.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_khoa.Caption = "Tên khoa"
        Me.colTen_khoa.FieldName = "Ten_khoa"
        Me.colTen_khoa.Name = "colTen_khoa"
        Me.colTen_khoa.Visible = True
        '
        'BandedGridColumn17
        '
        Me.BandedGridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.BandedGridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn17.Caption = "Ký hiệu"
        Me.BandedGridColumn17.FieldName = "Ky_hieu"
        Me.BandedGridColumn17.Name = "BandedGridColumn17"
        Me.BandedGridColumn17.Visible = True
        Me.BandedGridColumn17.Width = 41
        '
        'colTen_mon
        '
        Me.colTen_mon.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_mon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_mon.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_mon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_mon.Caption = "Tên môn"
        Me.colTen_mon.FieldName = "Ten_mon"
        Me.colTen_mon.Name = "colTen_mon"
        Me.colTen_mon.Visible = True
        Me.colTen_mon.Width = 64
        '
        'BandedGridColumn12
        '
        Me.BandedGridColumn12.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn12.Caption = "Lý thuyết"
        Me.BandedGridColumn12.FieldName = "Ly_thuyet"
        Me.BandedGridColumn12.Name = "BandedGridColumn12"
        Me.BandedGridColumn12.Visible = True
        Me.BandedGridColumn12.Width = 87
        '
        'BandedGridColumn13
        '
        Me.BandedGridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn13.Caption = "Thực hành"
        Me.BandedGridColumn13.FieldName = "Thuc_hanh"
        Me.BandedGridColumn13.Name = "BandedGridColumn13"
        Me.BandedGridColumn13.Visible = True
        Me.BandedGridColumn13.Width = 67
        '
        'BandedGridColumn23
        '
        Me.BandedGridColumn23.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn23.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn23.Caption = "Tổng tiết"
        Me.BandedGridColumn23.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn23.FieldName = "Tong_tiet"
        Me.BandedGridColumn23.Name = "BandedGridColumn23"
        Me.BandedGridColumn23.Visible = True
        '
        'tabLopHocPhan
        '
        Me.tabLopHocPhan.AppearanceHeader.Options.UseTextOptions = True
        Me.tabLopHocPhan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabLopHocPhan.Caption = "Lớp học phần"
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn16)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn22)
        Me.tabLopHocPhan.Columns.Add(Me.colTen_lop_hp)
        Me.tabLopHocPhan.Columns.Add(Me.colPham_vi)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn6)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn29)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn30)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn31)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn24)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn4)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn5)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn9)
        Me.tabLopHocPhan.Name = "tabLopHocPhan"
        Me.tabLopHocPhan.VisibleIndex = 1
        Me.tabLopHocPhan.Width = 567
        '
        'BandedGridColumn16
        '
        Me.BandedGridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn16.Caption = "Chọn"
        Me.BandedGridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn16.FieldName = "Chon"
        Me.BandedGridColumn16.Name = "BandedGridColumn16"
        Me.BandedGridColumn16.Visible = True
        Me.BandedGridColumn16.Width = 44
        '
        'BandedGridColumn22
        '
        Me.BandedGridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn22.Caption = "Ký hiệu lớp học phần"
        Me.BandedGridColumn22.FieldName = "Ky_hieu_lop_tc"
        Me.BandedGridColumn22.Name = "BandedGridColumn22"
        Me.BandedGridColumn22.Visible = True
        Me.BandedGridColumn22.Width = 53
        '
        'colTen_lop_hp
        '
        Me.colTen_lop_hp.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_lop_hp.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_lop_hp.Caption = "Tên lớp học phần"
        Me.colTen_lop_hp.FieldName = "Ten_lop_hp"
        Me.colTen_lop_hp.Name = "colTen_lop_hp"
        Me.colTen_lop_hp.Visible = True
        Me.colTen_lop_hp.Width = 44
        '
        'colPham_vi
        '
        Me.colPham_vi.AppearanceHeader.Options.UseTextOptions = True
        Me.colPham_vi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPham_vi.Caption = "Tên lớp hành chính"
        Me.colPham_vi.FieldName = "Pham_vi"
        Me.colPham_vi.Name = "colPham_vi"
        Me.colPham_vi.Visible = True
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn6.Caption = "Lớp thực hành"
        Me.BandedGridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn6.FieldName = "isThuc_hanh"
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn6.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn6.Visible = True
        Me.BandedGridColumn6.Width = 44
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "Số tín chỉ"
        Me.GridColumn29.FieldName = "So_tin_chi"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.Width = 44
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "Sĩ số min"
        Me.GridColumn30.FieldName = "So_sv_min"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.Width = 44
        '
        'GridColumn31
        '
        Me.GridColumn31.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.Caption = "Sĩ số max"
        Me.GridColumn31.FieldName = "So_sv_max"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.Width = 44
        '
        'BandedGridColumn24
        '
        Me.BandedGridColumn24.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn24.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn24.Caption = "Tổng tiết đã xếp"
        Me.BandedGridColumn24.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn24.FieldName = "Tong_tiet_da_xep"
        Me.BandedGridColumn24.Name = "BandedGridColumn24"
        Me.BandedGridColumn24.Visible = True
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.BandedGridColumn4.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.Caption = "Thêm"
        Me.BandedGridColumn4.ColumnEdit = Me.btnThemLop
        Me.BandedGridColumn4.FieldName = "btnThemLop"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn4.Visible = True
        Me.BandedGridColumn4.Width = 50
        '
        'btnThemLop
        '
        Me.btnThemLop.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.add_16x16
        Me.btnThemLop.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnThemLop.Name = "btnThemLop"
        Me.btnThemLop.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.BandedGridColumn5.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn5.Caption = "Xóa"
        Me.BandedGridColumn5.ColumnEdit = Me.btnXoaLop
        Me.BandedGridColumn5.FieldName = "btnXoaLop"
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn5.Visible = True
        Me.BandedGridColumn5.Width = 50
        '
        'btnXoaLop
        '
        Me.btnXoaLop.AutoHeight = False
        EditorButtonImageOptions2.Image = My.Resources.Resources.cancel_16x16
        Me.btnXoaLop.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnXoaLop.Name = "btnXoaLop"
        Me.btnXoaLop.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.BandedGridColumn9.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn9.Caption = "Chia nhóm"
        Me.BandedGridColumn9.ColumnEdit = Me.btnThemLopThucHanh
        Me.BandedGridColumn9.FieldName = "btnThemLopThucHanh"
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn9.Width = 50
        '
        'btnThemLopThucHanh
        '
        Me.btnThemLopThucHanh.AutoHeight = False
        EditorButtonImageOptions3.Image = My.Resources.Resources.squeeze_16x16
        Me.btnThemLopThucHanh.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnThemLopThucHanh.Name = "btnThemLopThucHanh"
        Me.btnThemLopThucHanh.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'tabSuKien
        '
        Me.tabSuKien.AppearanceHeader.Options.UseTextOptions = True
        Me.tabSuKien.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabSuKien.Caption = "Lịch học"
        Me.tabSuKien.Columns.Add(Me.GridColumn32)
        Me.tabSuKien.Columns.Add(Me.GridColumn37)
        Me.tabSuKien.Columns.Add(Me.GridColumn35)
        Me.tabSuKien.Columns.Add(Me.colHo_ten_gv)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn28)
        Me.tabSuKien.Columns.Add(Me.GridColumn39)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn27)
        Me.tabSuKien.Columns.Add(Me.GridColumn40)
        Me.tabSuKien.Columns.Add(Me.GridColumn38)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn25)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn26)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn14)
        Me.tabSuKien.Columns.Add(Me.GridColumn33)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn15)
        Me.tabSuKien.Columns.Add(Me.GridColumn34)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn7)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn8)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn1)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn2)
        Me.tabSuKien.Name = "tabSuKien"
        Me.tabSuKien.VisibleIndex = 2
        Me.tabSuKien.Width = 926
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.Caption = "Sk"
        Me.GridColumn32.FieldName = "Sk"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.Width = 43
        '
        'GridColumn37
        '
        Me.GridColumn37.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn37.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn37.Caption = "Số phòng"
        Me.GridColumn37.FieldName = "So_phong"
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.OptionsColumn.AllowEdit = False
        Me.GridColumn37.OptionsColumn.ReadOnly = True
        Me.GridColumn37.Visible = True
        Me.GridColumn37.Width = 43
        '
        'GridColumn35
        '
        Me.GridColumn35.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn35.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn35.Caption = "Mã cán bộ"
        Me.GridColumn35.FieldName = "Ma_cb"
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.OptionsColumn.AllowEdit = False
        Me.GridColumn35.OptionsColumn.ReadOnly = True
        Me.GridColumn35.Visible = True
        Me.GridColumn35.Width = 43
        '
        'colHo_ten_gv
        '
        Me.colHo_ten_gv.AppearanceHeader.Options.UseTextOptions = True
        Me.colHo_ten_gv.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHo_ten_gv.Caption = "Họ tên"
        Me.colHo_ten_gv.FieldName = "Ho_ten"
        Me.colHo_ten_gv.Name = "colHo_ten_gv"
        Me.colHo_ten_gv.OptionsColumn.AllowEdit = False
        Me.colHo_ten_gv.OptionsColumn.ReadOnly = True
        Me.colHo_ten_gv.Visible = True
        Me.colHo_ten_gv.Width = 43
        '
        'BandedGridColumn28
        '
        Me.BandedGridColumn28.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn28.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn28.Caption = "Đối tượng giảng dạy"
        Me.BandedGridColumn28.ColumnEdit = Me.luDoiTuongGiangDay
        Me.BandedGridColumn28.FieldName = "ID_loai_doi_tuong"
        Me.BandedGridColumn28.Name = "BandedGridColumn28"
        Me.BandedGridColumn28.Visible = True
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
        'GridColumn39
        '
        Me.GridColumn39.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn39.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn39.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn39.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn39.Caption = "Thứ"
        Me.GridColumn39.ColumnEdit = Me.luThu
        Me.GridColumn39.FieldName = "Thu"
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.Visible = True
        Me.GridColumn39.Width = 43
        '
        'luThu
        '
        Me.luThu.AutoHeight = False
        Me.luThu.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luThu.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ThuShow", "Thứ")})
        Me.luThu.DisplayMember = "ThuShow"
        Me.luThu.Name = "luThu"
        Me.luThu.NullText = "Chưa xác định"
        Me.luThu.ValueMember = "Thu"
        '
        'BandedGridColumn27
        '
        Me.BandedGridColumn27.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn27.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn27.Caption = "Loại tiết"
        Me.BandedGridColumn27.ColumnEdit = Me.luLoaiTiet
        Me.BandedGridColumn27.FieldName = "Loai_tiet"
        Me.BandedGridColumn27.Name = "BandedGridColumn27"
        Me.BandedGridColumn27.Visible = True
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
        'GridColumn40
        '
        Me.GridColumn40.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.Caption = "Tiết"
        Me.GridColumn40.ColumnEdit = Me.luTiet
        Me.GridColumn40.FieldName = "Tiet"
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.Width = 43
        '
        'luTiet
        '
        Me.luTiet.AutoHeight = False
        Me.luTiet.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTiet.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TietShow", "Tiết"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Gio_bat_dau", "Từ giờ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Gio_ket_thuc", "Đến giờ")})
        Me.luTiet.DisplayMember = "TietShow"
        Me.luTiet.Name = "luTiet"
        Me.luTiet.NullText = "Chưa xác định"
        Me.luTiet.ValueMember = "Tiet"
        '
        'GridColumn38
        '
        Me.GridColumn38.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn38.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn38.Caption = "Số tiết"
        Me.GridColumn38.FieldName = "So_tiet"
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.Width = 43
        '
        'BandedGridColumn25
        '
        Me.BandedGridColumn25.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn25.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn25.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn25.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn25.Caption = "Từ tiết"
        Me.BandedGridColumn25.FieldName = "Tu_tiet"
        Me.BandedGridColumn25.Name = "BandedGridColumn25"
        Me.BandedGridColumn25.Visible = True
        Me.BandedGridColumn25.Width = 47
        '
        'BandedGridColumn26
        '
        Me.BandedGridColumn26.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn26.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn26.Caption = "Đến tiết"
        Me.BandedGridColumn26.FieldName = "Den_tiet"
        Me.BandedGridColumn26.Name = "BandedGridColumn26"
        Me.BandedGridColumn26.Visible = True
        Me.BandedGridColumn26.Width = 46
        '
        'BandedGridColumn14
        '
        Me.BandedGridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn14.Caption = "Từ năm"
        Me.BandedGridColumn14.FieldName = "Tu_nam"
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.Visible = True
        Me.BandedGridColumn14.Width = 48
        '
        'GridColumn33
        '
        Me.GridColumn33.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.Caption = "Từ tuần"
        Me.GridColumn33.ColumnEdit = Me.luTuTuan
        Me.GridColumn33.FieldName = "Tu_tuan"
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.Width = 43
        '
        'luTuTuan
        '
        Me.luTuTuan.AutoHeight = False
        Me.luTuTuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTuTuan.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tuan_thu", "Tuần thứ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luTuTuan.DisplayMember = "Tuan_thu"
        Me.luTuTuan.Name = "luTuTuan"
        Me.luTuTuan.NullText = "Chọn tuần"
        Me.luTuTuan.ValueMember = "Tuan_thu"
        '
        'BandedGridColumn15
        '
        Me.BandedGridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn15.Caption = "Đến năm"
        Me.BandedGridColumn15.FieldName = "Den_nam"
        Me.BandedGridColumn15.Name = "BandedGridColumn15"
        Me.BandedGridColumn15.Visible = True
        Me.BandedGridColumn15.Width = 46
        '
        'GridColumn34
        '
        Me.GridColumn34.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.Caption = "Đến tuần"
        Me.GridColumn34.ColumnEdit = Me.luDenTuan
        Me.GridColumn34.FieldName = "Den_tuan"
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.Width = 43
        '
        'luDenTuan
        '
        Me.luDenTuan.AutoHeight = False
        Me.luDenTuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDenTuan.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tuan_thu", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDenTuan.DisplayMember = "Tuan_thu"
        Me.luDenTuan.Name = "luDenTuan"
        Me.luDenTuan.NullText = "Chọn tuần"
        Me.luDenTuan.ValueMember = "Tuan_thu"
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn7.Caption = "Từ ngày"
        Me.BandedGridColumn7.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.BandedGridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn7.FieldName = "Tu_ngay"
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn7.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn7.Visible = True
        Me.BandedGridColumn7.Width = 43
        '
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn8.Caption = "Đến ngày"
        Me.BandedGridColumn8.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.BandedGridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn8.FieldName = "Den_ngay"
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn8.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn8.Visible = True
        Me.BandedGridColumn8.Width = 59
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.BandedGridColumn1.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn1.Caption = "Thêm"
        Me.BandedGridColumn1.ColumnEdit = Me.btnThemSk
        Me.BandedGridColumn1.FieldName = "btnThemSk"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn1.Visible = True
        Me.BandedGridColumn1.Width = 50
        '
        'btnThemSk
        '
        Me.btnThemSk.AutoHeight = False
        EditorButtonImageOptions4.Image = My.Resources.Resources.add_16x16
        Me.btnThemSk.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnThemSk.Name = "btnThemSk"
        Me.btnThemSk.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.BandedGridColumn2.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn2.Caption = "Xóa"
        Me.BandedGridColumn2.ColumnEdit = Me.btnXoaSk
        Me.BandedGridColumn2.FieldName = "btnXoaSk"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn2.Visible = True
        Me.BandedGridColumn2.Width = 50
        '
        'btnXoaSk
        '
        Me.btnXoaSk.AutoHeight = False
        EditorButtonImageOptions5.Image = My.Resources.Resources.cancel_16x16
        Me.btnXoaSk.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnXoaSk.Name = "btnXoaSk"
        Me.btnXoaSk.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'BandedGridColumn18
        '
        Me.BandedGridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn18.Caption = "ID"
        Me.BandedGridColumn18.FieldName = "ID"
        Me.BandedGridColumn18.Name = "BandedGridColumn18"
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn10.Caption = "ID_phong"
        Me.BandedGridColumn10.FieldName = "ID_phong"
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn11.Caption = "ID_cb"
        Me.BandedGridColumn11.FieldName = "ID_cb"
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        '
        'BandedGridColumn19
        '
        Me.BandedGridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn19.Caption = "ID_lop_tc"
        Me.BandedGridColumn19.FieldName = "ID_lop_tc"
        Me.BandedGridColumn19.Name = "BandedGridColumn19"
        '
        'BandedGridColumn20
        '
        Me.BandedGridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn20.Caption = "ID_lop_lt"
        Me.BandedGridColumn20.FieldName = "ID_lop_lt"
        Me.BandedGridColumn20.Name = "BandedGridColumn20"
        '
        'BandedGridColumn21
        '
        Me.BandedGridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn21.Caption = "ID_mon_tc"
        Me.BandedGridColumn21.FieldName = "ID_mon_tc"
        Me.BandedGridColumn21.Name = "BandedGridColumn21"
        '
        'tabThongTin
        '
        Me.tabThongTin.Controls.Add(Me.tab_GiaoVien)
        Me.tabThongTin.Controls.Add(Me.tab_PhongHoc)
        Me.tabThongTin.Controls.Add(Me.tab_phamvi)
        Me.tabThongTin.Controls.Add(Me.tab_LichHoc)
        Me.tabThongTin.Controls.Add(Me.tab_KeHoachTuan)
        Me.tabThongTin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabThongTin.Location = New System.Drawing.Point(0, 0)
        Me.tabThongTin.Name = "tabThongTin"
        Me.tabThongTin.PageProperties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabThongTin.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tab_GiaoVien, Me.tab_PhongHoc, Me.tab_phamvi, Me.tab_LichHoc, Me.tab_KeHoachTuan})
        Me.tabThongTin.RegularSize = New System.Drawing.Size(321, 457)
        Me.tabThongTin.SelectedPage = Me.tab_GiaoVien
        Me.tabThongTin.Size = New System.Drawing.Size(321, 457)
        Me.tabThongTin.TabIndex = 16
        Me.tabThongTin.Text = "Giáo viên"
        '
        'tab_GiaoVien
        '
        Me.tab_GiaoVien.Caption = "Giáo viên"
        Me.tab_GiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tab_GiaoVien.Controls.Add(Me.ckGiaoVien)
        Me.tab_GiaoVien.Name = "tab_GiaoVien"
        Me.tab_GiaoVien.Size = New System.Drawing.Size(321, 428)
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(4, 28)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(315, 397)
        Me.grcGiaoVien.TabIndex = 9
        Me.grcGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiaoVien})
        '
        'grvGiaoVien
        '
        Me.grvGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_cb, Me.colMaCanBo, Me.colHoTen, Me.colID_bm, Me.GridColumn11})
        Me.grvGiaoVien.GridControl = Me.grcGiaoVien
        Me.grvGiaoVien.GroupCount = 1
        Me.grvGiaoVien.Name = "grvGiaoVien"
        Me.grvGiaoVien.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvGiaoVien.OptionsBehavior.Editable = False
        Me.grvGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvGiaoVien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn11, DevExpress.Data.ColumnSortOrder.Ascending)})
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
        'ckGiaoVien
        '
        Me.ckGiaoVien.AutoSize = True
        Me.ckGiaoVien.BackColor = System.Drawing.Color.Transparent
        Me.ckGiaoVien.Checked = True
        Me.ckGiaoVien.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckGiaoVien.Location = New System.Drawing.Point(4, 7)
        Me.ckGiaoVien.Name = "ckGiaoVien"
        Me.ckGiaoVien.Size = New System.Drawing.Size(193, 17)
        Me.ckGiaoVien.TabIndex = 11
        Me.ckGiaoVien.Text = "Chỉ hiển thị giáo viên thuộc bộ môn"
        Me.ckGiaoVien.UseVisualStyleBackColor = False
        '
        'tab_PhongHoc
        '
        Me.tab_PhongHoc.Caption = "Phòng học"
        Me.tab_PhongHoc.Controls.Add(Me.grcPhongHoc)
        Me.tab_PhongHoc.Name = "tab_PhongHoc"
        Me.tab_PhongHoc.Size = New System.Drawing.Size(321, 428)
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(321, 428)
        Me.grcPhongHoc.TabIndex = 10
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn9, Me.GridColumn10, Me.GridColumn12, Me.GridColumn13, Me.GridColumn1})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.GroupCount = 2
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn12, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "GridColumn7"
        Me.GridColumn9.FieldName = "ID_phong"
        Me.GridColumn9.Name = "GridColumn9"
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Tên phòng"
        Me.GridColumn10.FieldName = "So_phong"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 0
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
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Sức chứa"
        Me.GridColumn13.FieldName = "Suc_chua"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 1
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Cơ sở"
        Me.GridColumn1.FieldName = "Ten_co_so"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        '
        'tab_phamvi
        '
        Me.tab_phamvi.Caption = "Phạm vi"
        Me.tab_phamvi.Controls.Add(Me.SplitContainerControl1)
        Me.tab_phamvi.Name = "tab_phamvi"
        Me.tab_phamvi.Size = New System.Drawing.Size(321, 428)
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDaoTao)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcDaoTaoChuaChon)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(321, 428)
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
        Me.grcDaoTao.Size = New System.Drawing.Size(321, 171)
        Me.grcDaoTao.TabIndex = 11
        Me.grcDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTao})
        '
        'grvDaoTao
        '
        Me.grvDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19})
        Me.grvDaoTao.GridControl = Me.grcDaoTao
        Me.grvDaoTao.GroupCount = 2
        Me.grvDaoTao.Name = "grvDaoTao"
        Me.grvDaoTao.OptionsBehavior.AllowGroupExpandAnimation = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvDaoTao.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDaoTao.OptionsView.AllowCellMerge = True
        Me.grvDaoTao.OptionsView.ShowAutoFilterRow = True
        Me.grvDaoTao.OptionsView.ShowGroupPanel = False
        Me.grvDaoTao.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn15, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn16, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "GridColumn7"
        Me.GridColumn14.FieldName = "ID_dt"
        Me.GridColumn14.Name = "GridColumn14"
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Hệ"
        Me.GridColumn15.FieldName = "Ten_he"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.ReadOnly = True
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 0
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Khóa"
        Me.GridColumn16.FieldName = "Khoa_hoc"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.ReadOnly = True
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 0
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Chuyên ngành"
        Me.GridColumn17.FieldName = "Chuyen_nganh"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.ReadOnly = True
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 0
        Me.GridColumn17.Width = 104
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Tên lớp"
        Me.GridColumn18.FieldName = "Ten_lop"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.ReadOnly = True
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 1
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Bỏ phạm vi"
        Me.GridColumn19.ColumnEdit = Me.RepositoryItemButtonEdit_BoChon
        Me.GridColumn19.FieldName = "Chon"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn19.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn19.Tag = "Chuyen_nganh"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 2
        '
        'RepositoryItemButtonEdit_BoChon
        '
        Me.RepositoryItemButtonEdit_BoChon.AutoHeight = False
        Me.RepositoryItemButtonEdit_BoChon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Minus)})
        Me.RepositoryItemButtonEdit_BoChon.Name = "RepositoryItemButtonEdit_BoChon"
        Me.RepositoryItemButtonEdit_BoChon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'grcDaoTaoChuaChon
        '
        Me.grcDaoTaoChuaChon.AllowDrop = True
        Me.grcDaoTaoChuaChon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDaoTaoChuaChon.Location = New System.Drawing.Point(0, 0)
        Me.grcDaoTaoChuaChon.MainView = Me.grvDaoTaoChuaChon
        Me.grcDaoTaoChuaChon.Name = "grcDaoTaoChuaChon"
        Me.grcDaoTaoChuaChon.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit_Chon})
        Me.grcDaoTaoChuaChon.Size = New System.Drawing.Size(321, 247)
        Me.grcDaoTaoChuaChon.TabIndex = 12
        Me.grcDaoTaoChuaChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTaoChuaChon})
        '
        'grvDaoTaoChuaChon
        '
        Me.grvDaoTaoChuaChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn27})
        Me.grvDaoTaoChuaChon.GridControl = Me.grcDaoTaoChuaChon
        Me.grvDaoTaoChuaChon.GroupCount = 2
        Me.grvDaoTaoChuaChon.Name = "grvDaoTaoChuaChon"
        Me.grvDaoTaoChuaChon.OptionsBehavior.AllowGroupExpandAnimation = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvDaoTaoChuaChon.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDaoTaoChuaChon.OptionsView.AllowCellMerge = True
        Me.grvDaoTaoChuaChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDaoTaoChuaChon.OptionsView.ShowGroupPanel = False
        Me.grvDaoTaoChuaChon.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn21, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn22, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "GridColumn7"
        Me.GridColumn20.FieldName = "ID_dt"
        Me.GridColumn20.Name = "GridColumn20"
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Hệ"
        Me.GridColumn21.FieldName = "Ten_he"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.ReadOnly = True
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 0
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "Khóa"
        Me.GridColumn22.FieldName = "Khoa_hoc"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.ReadOnly = True
        Me.GridColumn22.Tag = "Ten_he"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 3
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
        Me.GridColumn23.VisibleIndex = 0
        Me.GridColumn23.Width = 104
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Tên lớp"
        Me.GridColumn24.FieldName = "Ten_lop"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.ReadOnly = True
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 1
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
        Me.GridColumn27.VisibleIndex = 2
        '
        'RepositoryItemButtonEdit_Chon
        '
        Me.RepositoryItemButtonEdit_Chon.AutoHeight = False
        Me.RepositoryItemButtonEdit_Chon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus)})
        Me.RepositoryItemButtonEdit_Chon.Name = "RepositoryItemButtonEdit_Chon"
        Me.RepositoryItemButtonEdit_Chon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'tab_LichHoc
        '
        Me.tab_LichHoc.Caption = "Lịch"
        Me.tab_LichHoc.Name = "tab_LichHoc"
        Me.tab_LichHoc.PageVisible = False
        Me.tab_LichHoc.Size = New System.Drawing.Size(278, 380)
        '
        'tab_KeHoachTuan
        '
        Me.tab_KeHoachTuan.Caption = "Kế hoạch tuần"
        Me.tab_KeHoachTuan.Controls.Add(Me.txtFilterNgay)
        Me.tab_KeHoachTuan.Controls.Add(Me.grcKeHoachTuan)
        Me.tab_KeHoachTuan.Name = "tab_KeHoachTuan"
        Me.tab_KeHoachTuan.Size = New System.Drawing.Size(321, 428)
        '
        'txtFilterNgay
        '
        Me.txtFilterNgay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilterNgay.Location = New System.Drawing.Point(0, 3)
        Me.txtFilterNgay.Name = "txtFilterNgay"
        Me.txtFilterNgay.Size = New System.Drawing.Size(321, 21)
        Me.txtFilterNgay.TabIndex = 11
        Me.txtFilterNgay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grcKeHoachTuan
        '
        Me.grcKeHoachTuan.AllowDrop = True
        Me.grcKeHoachTuan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcKeHoachTuan.Location = New System.Drawing.Point(0, 25)
        Me.grcKeHoachTuan.MainView = Me.grvKeHoachTuan
        Me.grcKeHoachTuan.Name = "grcKeHoachTuan"
        Me.grcKeHoachTuan.Size = New System.Drawing.Size(321, 403)
        Me.grcKeHoachTuan.TabIndex = 10
        Me.grcKeHoachTuan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvKeHoachTuan})
        '
        'grvKeHoachTuan
        '
        Me.grvKeHoachTuan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn41, Me.GridColumn42, Me.GridColumn43, Me.GridColumn44})
        Me.grvKeHoachTuan.GridControl = Me.grcKeHoachTuan
        Me.grvKeHoachTuan.Name = "grvKeHoachTuan"
        Me.grvKeHoachTuan.OptionsBehavior.Editable = False
        Me.grvKeHoachTuan.OptionsView.ShowAutoFilterRow = True
        Me.grvKeHoachTuan.OptionsView.ShowGroupPanel = False
        '
        'GridColumn41
        '
        Me.GridColumn41.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn41.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn41.Caption = "Năm"
        Me.GridColumn41.FieldName = "Nam"
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 0
        Me.GridColumn41.Width = 97
        '
        'GridColumn42
        '
        Me.GridColumn42.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn42.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn42.Caption = "Tuần thứ"
        Me.GridColumn42.FieldName = "Tuan_thu"
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 1
        Me.GridColumn42.Width = 139
        '
        'GridColumn43
        '
        Me.GridColumn43.Caption = "Từ ngày"
        Me.GridColumn43.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn43.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn43.FieldName = "Tu_ngay"
        Me.GridColumn43.Name = "GridColumn43"
        Me.GridColumn43.Visible = True
        Me.GridColumn43.VisibleIndex = 2
        Me.GridColumn43.Width = 227
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "Đến ngày"
        Me.GridColumn44.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn44.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn44.FieldName = "Den_ngay"
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 3
        Me.GridColumn44.Width = 239
        '
        'btnTai
        '
        Me.btnTai.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnTai.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTai.Appearance.Options.UseFont = True
        Me.btnTai.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnTai.Location = New System.Drawing.Point(1042, 6)
        Me.btnTai.Name = "btnTai"
        Me.btnTai.Size = New System.Drawing.Size(75, 23)
        Me.btnTai.TabIndex = 116
        Me.btnTai.Text = "Tải"
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnThoat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThoat.Appearance.Options.UseFont = True
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Close
        Me.btnThoat.Location = New System.Drawing.Point(1291, 6)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 23)
        Me.btnThoat.TabIndex = 116
        Me.btnThoat.Text = "Thoát"
        '
        'btnXuat
        '
        Me.btnXuat.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnXuat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXuat.Appearance.Options.UseFont = True
        Me.btnXuat.ImageOptions.Image = My.Resources.Resources.opendoc_16x16
        Me.btnXuat.Location = New System.Drawing.Point(1210, 6)
        Me.btnXuat.Name = "btnXuat"
        Me.btnXuat.Size = New System.Drawing.Size(75, 23)
        Me.btnXuat.TabIndex = 116
        Me.btnXuat.Text = "Xuất"
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.DropDownButton1.DropDownControl = Me.popupCaiDat
        Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.properties_16x161
        Me.DropDownButton1.Location = New System.Drawing.Point(1123, 6)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(81, 23)
        Me.DropDownButton1.TabIndex = 117
        Me.DropDownButton1.Text = "Cài đặt"
        '
        'popupCaiDat
        '
        Me.popupCaiDat.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tgGroupLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.tgGroupKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.tgGroupMon), New DevExpress.XtraBars.LinkPersistInfo(Me.tgGroupLopHanhChinh), New DevExpress.XtraBars.LinkPersistInfo(Me.tgGroupGiangVien), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiGroup), New DevExpress.XtraBars.LinkPersistInfo(Me.mnCaiDatTruongSuDung)})
        Me.popupCaiDat.Manager = Me.BarManager1
        Me.popupCaiDat.Name = "popupCaiDat"
        '
        'tgGroupLopTinChi
        '
        Me.tgGroupLopTinChi.BindableChecked = True
        Me.tgGroupLopTinChi.Caption = "Group theo lớp tín chỉ"
        Me.tgGroupLopTinChi.Checked = True
        Me.tgGroupLopTinChi.Id = 0
        Me.tgGroupLopTinChi.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.tgGroupLopTinChi.Name = "tgGroupLopTinChi"
        '
        'tgGroupKhoa
        '
        Me.tgGroupKhoa.Caption = "Group theo khoa"
        Me.tgGroupKhoa.Id = 1
        Me.tgGroupKhoa.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.tgGroupKhoa.Name = "tgGroupKhoa"
        '
        'tgGroupMon
        '
        Me.tgGroupMon.Caption = "Group theo môn"
        Me.tgGroupMon.Id = 2
        Me.tgGroupMon.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.tgGroupMon.Name = "tgGroupMon"
        '
        'tgGroupLopHanhChinh
        '
        Me.tgGroupLopHanhChinh.Caption = "Group lớp hành chính"
        Me.tgGroupLopHanhChinh.Id = 3
        Me.tgGroupLopHanhChinh.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.tgGroupLopHanhChinh.Name = "tgGroupLopHanhChinh"
        '
        'tgGroupGiangVien
        '
        Me.tgGroupGiangVien.Caption = "Group theo giảng viên"
        Me.tgGroupGiangVien.Id = 5
        Me.tgGroupGiangVien.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.tgGroupGiangVien.Name = "tgGroupGiangVien"
        '
        'tgHienThiGroup
        '
        Me.tgHienThiGroup.Caption = "Hiển thị cài đặt group"
        Me.tgHienThiGroup.Id = 4
        Me.tgHienThiGroup.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.tgHienThiGroup.Name = "tgHienThiGroup"
        '
        'mnCaiDatTruongSuDung
        '
        Me.mnCaiDatTruongSuDung.Caption = "Cài đặt trường thông tin sử dụng"
        Me.mnCaiDatTruongSuDung.Id = 6
        Me.mnCaiDatTruongSuDung.ImageOptions.Image = My.Resources.Resources.design_16x16
        Me.mnCaiDatTruongSuDung.Name = "mnCaiDatTruongSuDung"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tgGroupLopTinChi, Me.tgGroupKhoa, Me.tgGroupMon, Me.tgGroupLopHanhChinh, Me.tgHienThiGroup, Me.tgGroupGiangVien, Me.mnCaiDatTruongSuDung})
        Me.BarManager1.MaxItemId = 7
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1370, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 493)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1370, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 493)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1370, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 493)
        '
        'lorlaVia_XemNhanhThoiKhoaBieu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 493)
        Me.Controls.Add(Me.DropDownButton1)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.btnXuat)
        Me.Controls.Add(Me.btnTai)
        Me.Controls.Add(Me.SpTong)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_XemNhanhThoiKhoaBieu"
        Me.Text = "Xem nhanh lịch"
        CType(Me.SpTong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpTong.ResumeLayout(False)
        CType(Me.grcDanhSachLopSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachLopSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThemLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoaLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThemLopThucHanh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDoiTuongGiangDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luThu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luLoaiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTuTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDenTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThemSk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoaSk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabThongTin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabThongTin.ResumeLayout(False)
        Me.tab_GiaoVien.ResumeLayout(False)
        Me.tab_GiaoVien.PerformLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.tab_KeHoachTuan.ResumeLayout(False)
        Me.tab_KeHoachTuan.PerformLayout()
        CType(Me.grcKeHoachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvKeHoachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popupCaiDat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
