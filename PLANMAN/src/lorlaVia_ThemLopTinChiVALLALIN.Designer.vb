Partial Class lorlaVia_ThemLopTinChiVALLALIN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ThemLopTinChiVALLALIN))
        Me.luMonHoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grvMonHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThuc_hanh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLy_thuyet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBai_tap = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBai_tap_lon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThuc_tap = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_chon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_hoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThao_luan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThi_nghiem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTich_hợp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKiem_tra = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SpTong = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachLopSuKien = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachLopSuKien = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.girdMon = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colTT = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolLy_thuyet = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolThuc_hanh = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolBai_tap = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolBai_tap_lon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolThao_luan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolThi_nghiem = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolThuc_tap = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolTich_hop = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolKiem_tra = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolTu_chon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolTu_hoc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn17 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.tabLopHocPhan = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn16 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn19 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_lop_hp = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn18 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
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
        Me.GridColumn36 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luThu = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn40 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luTiet = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BandedGridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luTuTuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn15 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luDenTuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnThemSk = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnXoaSk = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colKy_hieu_ten_mon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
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
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.luID_khoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.luKhoa_hoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnTaiLopTinChiTuDongTuKyThu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnImportTkbBELTAREX = New DevExpress.XtraBars.BarButtonItem()
        Me.btnImportDKMHUFL = New DevExpress.XtraBars.BarButtonItem()
        Me.mnCaiDatTruongSuDung = New DevExpress.XtraBars.BarButtonItem()
        Me.tgHienThiMonDungTienDoCTDT = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.luTuTuanDefault = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.luID_lop = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.SearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tgThemPhamViTheoChuongTrinh = New DevExpress.XtraEditors.ToggleSwitch()
        CType(Me.luMonHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvMonHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpTong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpTong.SuspendLayout()
        CType(Me.grcDanhSachLopSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachLopSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThemLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoaLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThemLopThucHanh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luThu, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTuTuanDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_lop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tgThemPhamViTheoChuongTrinh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'luMonHoc
        '
        Me.luMonHoc.EditValue = ""
        Me.luMonHoc.Location = New System.Drawing.Point(267, 33)
        Me.luMonHoc.Margin = New System.Windows.Forms.Padding(5)
        Me.luMonHoc.Name = "luMonHoc"
        Me.luMonHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luMonHoc.Properties.Appearance.Options.UseFont = True
        Me.luMonHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luMonHoc.Properties.NullText = ""
        Me.luMonHoc.Properties.PopupView = Me.grvMonHoc
        Me.luMonHoc.Size = New System.Drawing.Size(305, 22)
        Me.luMonHoc.TabIndex = 114
        '
        'grvMonHoc
        '
        Me.grvMonHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.colThuc_hanh, Me.colLy_thuyet, Me.colBai_tap, Me.colBai_tap_lon, Me.colThuc_tap, Me.colTu_chon, Me.colTu_hoc, Me.colThao_luan, Me.colThi_nghiem, Me.colTich_hợp, Me.colKiem_tra})
        Me.grvMonHoc.DetailHeight = 354
        Me.grvMonHoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grvMonHoc.Name = "grvMonHoc"
        Me.grvMonHoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grvMonHoc.OptionsSelection.MultiSelect = True
        Me.grvMonHoc.OptionsView.ColumnAutoWidth = False
        Me.grvMonHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvMonHoc.OptionsView.ShowGroupPanel = False
        Me.grvMonHoc.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[True]
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Ký hiệu"
        Me.GridColumn1.FieldName = "Ky_hieu"
        Me.GridColumn1.MinWidth = 19
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 78
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Tên môn"
        Me.GridColumn2.FieldName = "Ten_mon"
        Me.GridColumn2.MinWidth = 19
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 152
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Bộ môn"
        Me.GridColumn3.FieldName = "Bo_mon"
        Me.GridColumn3.MinWidth = 19
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        Me.GridColumn3.Width = 78
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Số tín chỉ"
        Me.GridColumn4.FieldName = "So_hoc_trinh"
        Me.GridColumn4.MinWidth = 19
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 78
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Số tín lý thuyêt"
        Me.GridColumn5.FieldName = "So_hoc_trinh_ly_thuyet"
        Me.GridColumn5.MinWidth = 19
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 78
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Số tín thực hành"
        Me.GridColumn6.FieldName = "So_hoc_trinh_thuc_hanh"
        Me.GridColumn6.MinWidth = 19
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        Me.GridColumn6.Width = 78
        '
        'colThuc_hanh
        '
        Me.colThuc_hanh.AppearanceCell.Options.UseTextOptions = True
        Me.colThuc_hanh.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThuc_hanh.AppearanceHeader.Options.UseTextOptions = True
        Me.colThuc_hanh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThuc_hanh.Caption = "Thực hành"
        Me.colThuc_hanh.FieldName = "Thuc_hanh"
        Me.colThuc_hanh.MinWidth = 19
        Me.colThuc_hanh.Name = "colThuc_hanh"
        Me.colThuc_hanh.Visible = True
        Me.colThuc_hanh.VisibleIndex = 6
        Me.colThuc_hanh.Width = 82
        '
        'colLy_thuyet
        '
        Me.colLy_thuyet.AppearanceCell.Options.UseTextOptions = True
        Me.colLy_thuyet.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLy_thuyet.AppearanceHeader.Options.UseTextOptions = True
        Me.colLy_thuyet.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLy_thuyet.Caption = "Lý thuyết"
        Me.colLy_thuyet.FieldName = "Ly_thuyet"
        Me.colLy_thuyet.MinWidth = 19
        Me.colLy_thuyet.Name = "colLy_thuyet"
        Me.colLy_thuyet.Visible = True
        Me.colLy_thuyet.VisibleIndex = 7
        Me.colLy_thuyet.Width = 91
        '
        'colBai_tap
        '
        Me.colBai_tap.AppearanceCell.Options.UseTextOptions = True
        Me.colBai_tap.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBai_tap.AppearanceHeader.Options.UseTextOptions = True
        Me.colBai_tap.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBai_tap.Caption = "Bài tập"
        Me.colBai_tap.FieldName = "Bai_tap"
        Me.colBai_tap.Name = "colBai_tap"
        Me.colBai_tap.Visible = True
        Me.colBai_tap.VisibleIndex = 8
        '
        'colBai_tap_lon
        '
        Me.colBai_tap_lon.AppearanceCell.Options.UseTextOptions = True
        Me.colBai_tap_lon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBai_tap_lon.AppearanceHeader.Options.UseTextOptions = True
        Me.colBai_tap_lon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBai_tap_lon.Caption = "Bài tập lớn"
        Me.colBai_tap_lon.FieldName = "Bai_tap_lon"
        Me.colBai_tap_lon.Name = "colBai_tap_lon"
        Me.colBai_tap_lon.Visible = True
        Me.colBai_tap_lon.VisibleIndex = 9
        '
        'colThuc_tap
        '
        Me.colThuc_tap.AppearanceCell.Options.UseTextOptions = True
        Me.colThuc_tap.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThuc_tap.AppearanceHeader.Options.UseTextOptions = True
        Me.colThuc_tap.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThuc_tap.Caption = "Thực tập"
        Me.colThuc_tap.FieldName = "Thuc_tap"
        Me.colThuc_tap.Name = "colThuc_tap"
        Me.colThuc_tap.Visible = True
        Me.colThuc_tap.VisibleIndex = 10
        '
        'colTu_chon
        '
        Me.colTu_chon.AppearanceCell.Options.UseTextOptions = True
        Me.colTu_chon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTu_chon.AppearanceHeader.Options.UseTextOptions = True
        Me.colTu_chon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTu_chon.Caption = "Tự chọn"
        Me.colTu_chon.FieldName = "Tu_chon"
        Me.colTu_chon.Name = "colTu_chon"
        Me.colTu_chon.Visible = True
        Me.colTu_chon.VisibleIndex = 11
        '
        'colTu_hoc
        '
        Me.colTu_hoc.AppearanceCell.Options.UseTextOptions = True
        Me.colTu_hoc.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTu_hoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colTu_hoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTu_hoc.Caption = "Tự học"
        Me.colTu_hoc.FieldName = "Tu_hoc"
        Me.colTu_hoc.Name = "colTu_hoc"
        Me.colTu_hoc.Visible = True
        Me.colTu_hoc.VisibleIndex = 12
        '
        'colThao_luan
        '
        Me.colThao_luan.AppearanceCell.Options.UseTextOptions = True
        Me.colThao_luan.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThao_luan.AppearanceHeader.Options.UseTextOptions = True
        Me.colThao_luan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThao_luan.Caption = "Thảo luận"
        Me.colThao_luan.FieldName = "Thao_luan"
        Me.colThao_luan.Name = "colThao_luan"
        Me.colThao_luan.Visible = True
        Me.colThao_luan.VisibleIndex = 13
        '
        'colThi_nghiem
        '
        Me.colThi_nghiem.AppearanceCell.Options.UseTextOptions = True
        Me.colThi_nghiem.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThi_nghiem.AppearanceHeader.Options.UseTextOptions = True
        Me.colThi_nghiem.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThi_nghiem.Caption = "Thí nghiệm"
        Me.colThi_nghiem.FieldName = "Thi_nghiem"
        Me.colThi_nghiem.Name = "colThi_nghiem"
        Me.colThi_nghiem.Visible = True
        Me.colThi_nghiem.VisibleIndex = 14
        '
        'colTich_hợp
        '
        Me.colTich_hợp.AppearanceCell.Options.UseTextOptions = True
        Me.colTich_hợp.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTich_hợp.AppearanceHeader.Options.UseTextOptions = True
        Me.colTich_hợp.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTich_hợp.Caption = "Tích hợp"
        Me.colTich_hợp.FieldName = "Tich_hop"
        Me.colTich_hợp.Name = "colTich_hợp"
        Me.colTich_hợp.Visible = True
        Me.colTich_hợp.VisibleIndex = 15
        '
        'colKiem_tra
        '
        Me.colKiem_tra.AppearanceCell.Options.UseTextOptions = True
        Me.colKiem_tra.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKiem_tra.AppearanceHeader.Options.UseTextOptions = True
        Me.colKiem_tra.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKiem_tra.Caption = "Kiểm tra"
        Me.colKiem_tra.FieldName = "Kiem_tra"
        Me.colKiem_tra.Name = "colKiem_tra"
        Me.colKiem_tra.Visible = True
        Me.colKiem_tra.VisibleIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(208, 37)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 15)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "Môn học:"
        '
        'SpTong
        '
        Me.SpTong.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SpTong.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SpTong.Location = New System.Drawing.Point(2, 61)
        Me.SpTong.Name = "SpTong"
        '
        'SpTong.Panel1
        '
        Me.SpTong.Panel1.Controls.Add(Me.grcDanhSachLopSuKien)
        Me.SpTong.Panel1.Text = "Panel1"
        '
        'SpTong.Panel2
        '
        Me.SpTong.Panel2.Controls.Add(Me.tabThongTin)
        Me.SpTong.Panel2.Text = "Panel2"
        Me.SpTong.Size = New System.Drawing.Size(1510, 437)
        Me.SpTong.SplitterPosition = 301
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
        Me.grcDanhSachLopSuKien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnThemSk, Me.btnXoaSk, Me.btnThemLop, Me.btnXoaLop, Me.luTuTuan, Me.luDenTuan, Me.btnThemLopThucHanh, Me.luThu, Me.luTiet})
        Me.grcDanhSachLopSuKien.Size = New System.Drawing.Size(1199, 437)
        Me.grcDanhSachLopSuKien.TabIndex = 0
        Me.grcDanhSachLopSuKien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachLopSuKien})
        '
        'grvDanhSachLopSuKien
        '
        Me.grvDanhSachLopSuKien.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.girdMon, Me.tabLopHocPhan, Me.tabSuKien})
        Me.grvDanhSachLopSuKien.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colKy_hieu_ten_mon, Me.GridColumn25, Me.GridColumn26, Me.colTen_lop_hp, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.bcolLy_thuyet, Me.bcolThuc_hanh, Me.BandedGridColumn14, Me.BandedGridColumn15, Me.BandedGridColumn16, Me.BandedGridColumn17, Me.BandedGridColumn18, Me.BandedGridColumn19, Me.bcolBai_tap, Me.bcolBai_tap_lon, Me.bcolThuc_tap, Me.bcolTu_chon, Me.bcolTu_hoc, Me.bcolThao_luan, Me.bcolThi_nghiem, Me.bcolTich_hop, Me.bcolKiem_tra, Me.colTT})
        Me.grvDanhSachLopSuKien.DetailHeight = 354
        Me.grvDanhSachLopSuKien.GridControl = Me.grcDanhSachLopSuKien
        Me.grvDanhSachLopSuKien.GroupCount = 1
        Me.grvDanhSachLopSuKien.Name = "grvDanhSachLopSuKien"
        Me.grvDanhSachLopSuKien.OptionsBehavior.AllowGroupExpandAnimation = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvDanhSachLopSuKien.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachLopSuKien.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachLopSuKien.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachLopSuKien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colKy_hieu_ten_mon, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BandedGridColumn3, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'girdMon
        '
        Me.girdMon.AppearanceHeader.Options.UseTextOptions = True
        Me.girdMon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.girdMon.Caption = "Môn"
        Me.girdMon.Columns.Add(Me.colTT)
        Me.girdMon.Columns.Add(Me.GridColumn25)
        Me.girdMon.Columns.Add(Me.GridColumn26)
        Me.girdMon.Columns.Add(Me.bcolLy_thuyet)
        Me.girdMon.Columns.Add(Me.bcolThuc_hanh)
        Me.girdMon.Columns.Add(Me.bcolBai_tap)
        Me.girdMon.Columns.Add(Me.bcolBai_tap_lon)
        Me.girdMon.Columns.Add(Me.bcolThao_luan)
        Me.girdMon.Columns.Add(Me.bcolThi_nghiem)
        Me.girdMon.Columns.Add(Me.bcolThuc_tap)
        Me.girdMon.Columns.Add(Me.bcolTich_hop)
        Me.girdMon.Columns.Add(Me.bcolKiem_tra)
        Me.girdMon.Columns.Add(Me.bcolTu_chon)
        Me.girdMon.Columns.Add(Me.bcolTu_hoc)
        Me.girdMon.Columns.Add(Me.BandedGridColumn17)
        Me.girdMon.MinWidth = 11
        Me.girdMon.Name = "girdMon"
        Me.girdMon.VisibleIndex = 0
        Me.girdMon.Width = 482
        '
        'colTT
        '
        Me.colTT.AppearanceCell.Options.UseTextOptions = True
        Me.colTT.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTT.AppearanceHeader.Options.UseTextOptions = True
        Me.colTT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTT.Caption = "TT"
        Me.colTT.FieldName = "TT"
        Me.colTT.Name = "colTT"
        Me.colTT.OptionsColumn.FixedWidth = True
        Me.colTT.Visible = True
        Me.colTT.Width = 25
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Ký hiệu"
        Me.GridColumn25.FieldName = "Ky_hieu"
        Me.GridColumn25.MinWidth = 19
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.Width = 19
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Tên môn"
        Me.GridColumn26.FieldName = "Ten_mon"
        Me.GridColumn26.MinWidth = 19
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.Width = 20
        '
        'bcolLy_thuyet
        '
        Me.bcolLy_thuyet.AppearanceCell.Options.UseTextOptions = True
        Me.bcolLy_thuyet.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolLy_thuyet.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolLy_thuyet.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolLy_thuyet.Caption = "Lý thuyết"
        Me.bcolLy_thuyet.FieldName = "Ly_thuyet"
        Me.bcolLy_thuyet.MinWidth = 19
        Me.bcolLy_thuyet.Name = "bcolLy_thuyet"
        Me.bcolLy_thuyet.Visible = True
        Me.bcolLy_thuyet.Width = 34
        '
        'bcolThuc_hanh
        '
        Me.bcolThuc_hanh.AppearanceCell.Options.UseTextOptions = True
        Me.bcolThuc_hanh.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolThuc_hanh.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolThuc_hanh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolThuc_hanh.Caption = "Thực hành"
        Me.bcolThuc_hanh.FieldName = "Thuc_hanh"
        Me.bcolThuc_hanh.MinWidth = 19
        Me.bcolThuc_hanh.Name = "bcolThuc_hanh"
        Me.bcolThuc_hanh.Visible = True
        Me.bcolThuc_hanh.Width = 34
        '
        'bcolBai_tap
        '
        Me.bcolBai_tap.AppearanceCell.Options.UseTextOptions = True
        Me.bcolBai_tap.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolBai_tap.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolBai_tap.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolBai_tap.Caption = "Bài tập"
        Me.bcolBai_tap.FieldName = "Bai_tap"
        Me.bcolBai_tap.Name = "bcolBai_tap"
        Me.bcolBai_tap.Visible = True
        Me.bcolBai_tap.Width = 34
        '
        'bcolBai_tap_lon
        '
        Me.bcolBai_tap_lon.AppearanceCell.Options.UseTextOptions = True
        Me.bcolBai_tap_lon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolBai_tap_lon.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolBai_tap_lon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolBai_tap_lon.Caption = "Bài tập lớn"
        Me.bcolBai_tap_lon.FieldName = "Bai_tap_lon"
        Me.bcolBai_tap_lon.Name = "bcolBai_tap_lon"
        Me.bcolBai_tap_lon.Visible = True
        Me.bcolBai_tap_lon.Width = 34
        '
        'bcolThao_luan
        '
        Me.bcolThao_luan.AppearanceCell.Options.UseTextOptions = True
        Me.bcolThao_luan.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolThao_luan.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolThao_luan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolThao_luan.Caption = "Thảo luận"
        Me.bcolThao_luan.FieldName = "Thao_luan"
        Me.bcolThao_luan.Name = "bcolThao_luan"
        Me.bcolThao_luan.Visible = True
        Me.bcolThao_luan.Width = 34
        '
        'bcolThi_nghiem
        '
        Me.bcolThi_nghiem.AppearanceCell.Options.UseTextOptions = True
        Me.bcolThi_nghiem.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolThi_nghiem.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolThi_nghiem.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolThi_nghiem.Caption = "Thí nghiệm"
        Me.bcolThi_nghiem.FieldName = "Thi_nghiem"
        Me.bcolThi_nghiem.Name = "bcolThi_nghiem"
        Me.bcolThi_nghiem.Visible = True
        Me.bcolThi_nghiem.Width = 34
        '
        'bcolThuc_tap
        '
        Me.bcolThuc_tap.AppearanceCell.Options.UseTextOptions = True
        Me.bcolThuc_tap.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolThuc_tap.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolThuc_tap.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolThuc_tap.Caption = "Thực tập"
        Me.bcolThuc_tap.FieldName = "Thuc_tap"
        Me.bcolThuc_tap.Name = "bcolThuc_tap"
        Me.bcolThuc_tap.Visible = True
        Me.bcolThuc_tap.Width = 34
        '
        'bcolTich_hop
        '
        Me.bcolTich_hop.AppearanceCell.Options.UseTextOptions = True
        Me.bcolTich_hop.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolTich_hop.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolTich_hop.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolTich_hop.Caption = "Tích hợp"
        Me.bcolTich_hop.FieldName = "Tich_hop"
        Me.bcolTich_hop.Name = "bcolTich_hop"
        Me.bcolTich_hop.Visible = True
        Me.bcolTich_hop.Width = 34
        '
        'bcolKiem_tra
        '
        Me.bcolKiem_tra.AppearanceCell.Options.UseTextOptions = True
        Me.bcolKiem_tra.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolKiem_tra.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolKiem_tra.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolKiem_tra.Caption = "Kiểm tra"
        Me.bcolKiem_tra.FieldName = "Kiem_tra"
        Me.bcolKiem_tra.Name = "bcolKiem_tra"
        Me.bcolKiem_tra.Visible = True
        Me.bcolKiem_tra.Width = 34
        '
        'bcolTu_chon
        '
        Me.bcolTu_chon.AppearanceCell.Options.UseTextOptions = True
        Me.bcolTu_chon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolTu_chon.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolTu_chon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolTu_chon.Caption = "Tự chọn"
        Me.bcolTu_chon.FieldName = "Tu_chon"
        Me.bcolTu_chon.Name = "bcolTu_chon"
        Me.bcolTu_chon.Visible = True
        Me.bcolTu_chon.Width = 34
        '
        'bcolTu_hoc
        '
        Me.bcolTu_hoc.AppearanceCell.Options.UseTextOptions = True
        Me.bcolTu_hoc.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolTu_hoc.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolTu_hoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolTu_hoc.Caption = "Tự học"
        Me.bcolTu_hoc.FieldName = "Tu_hoc"
        Me.bcolTu_hoc.Name = "bcolTu_hoc"
        Me.bcolTu_hoc.Visible = True
        Me.bcolTu_hoc.Width = 34
        '
        'BandedGridColumn17
        '
        Me.BandedGridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn17.Caption = "Tổng tiết"
        Me.BandedGridColumn17.FieldName = "Tong_tiet"
        Me.BandedGridColumn17.MinWidth = 19
        Me.BandedGridColumn17.Name = "BandedGridColumn17"
        Me.BandedGridColumn17.Visible = True
        Me.BandedGridColumn17.Width = 44
        '
        'tabLopHocPhan
        '
        Me.tabLopHocPhan.AppearanceHeader.Options.UseTextOptions = True
        Me.tabLopHocPhan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabLopHocPhan.Caption = "Lớp học phần"
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn16)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn19)
        Me.tabLopHocPhan.Columns.Add(Me.colTen_lop_hp)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn6)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn29)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn30)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn31)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn18)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn4)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn5)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn9)
        Me.tabLopHocPhan.MinWidth = 11
        Me.tabLopHocPhan.Name = "tabLopHocPhan"
        Me.tabLopHocPhan.VisibleIndex = 1
        Me.tabLopHocPhan.Width = 310
        '
        'BandedGridColumn16
        '
        Me.BandedGridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn16.Caption = "Chọn"
        Me.BandedGridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn16.FieldName = "Chon"
        Me.BandedGridColumn16.MinWidth = 19
        Me.BandedGridColumn16.Name = "BandedGridColumn16"
        Me.BandedGridColumn16.Visible = True
        Me.BandedGridColumn16.Width = 19
        '
        'BandedGridColumn19
        '
        Me.BandedGridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn19.Caption = "Học phần"
        Me.BandedGridColumn19.FieldName = "Ky_hieu_lop_tc"
        Me.BandedGridColumn19.MinWidth = 19
        Me.BandedGridColumn19.Name = "BandedGridColumn19"
        Me.BandedGridColumn19.Visible = True
        Me.BandedGridColumn19.Width = 20
        '
        'colTen_lop_hp
        '
        Me.colTen_lop_hp.Caption = "Tên lớp học phần"
        Me.colTen_lop_hp.FieldName = "Ten_lop_hp"
        Me.colTen_lop_hp.MinWidth = 19
        Me.colTen_lop_hp.Name = "colTen_lop_hp"
        Me.colTen_lop_hp.Visible = True
        Me.colTen_lop_hp.Width = 19
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.Caption = "Lớp thực hành"
        Me.BandedGridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn6.FieldName = "isThuc_hanh"
        Me.BandedGridColumn6.MinWidth = 19
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn6.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn6.Visible = True
        Me.BandedGridColumn6.Width = 19
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "Số tín chỉ"
        Me.GridColumn29.FieldName = "So_tin_chi"
        Me.GridColumn29.MinWidth = 19
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.Width = 19
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "Sĩ số min"
        Me.GridColumn30.FieldName = "So_sv_min"
        Me.GridColumn30.MinWidth = 19
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.Width = 19
        '
        'GridColumn31
        '
        Me.GridColumn31.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.Caption = "Sĩ số max"
        Me.GridColumn31.FieldName = "So_sv_max"
        Me.GridColumn31.MinWidth = 19
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.Width = 19
        '
        'BandedGridColumn18
        '
        Me.BandedGridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn18.Caption = "Tổng tiết đã xếp"
        Me.BandedGridColumn18.FieldName = "Tong_tiet_da_xep"
        Me.BandedGridColumn18.MinWidth = 19
        Me.BandedGridColumn18.Name = "BandedGridColumn18"
        Me.BandedGridColumn18.Visible = True
        Me.BandedGridColumn18.Width = 26
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.BandedGridColumn4.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.Caption = "Thêm"
        Me.BandedGridColumn4.ColumnEdit = Me.btnThemLop
        Me.BandedGridColumn4.FieldName = "btnThem_lop"
        Me.BandedGridColumn4.MinWidth = 19
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn4.Visible = True
        Me.BandedGridColumn4.Width = 50
        '
        'btnThemLop
        '
        Me.btnThemLop.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.add_16x16
        Me.btnThemLop.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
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
        Me.BandedGridColumn5.FieldName = "btnXoa_lop"
        Me.BandedGridColumn5.MinWidth = 19
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn5.Visible = True
        Me.BandedGridColumn5.Width = 50
        '
        'btnXoaLop
        '
        Me.btnXoaLop.AutoHeight = False
        EditorButtonImageOptions2.Image = My.Resources.Resources.cancel_16x16
        Me.btnXoaLop.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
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
        Me.BandedGridColumn9.FieldName = "btnChia_nhom"
        Me.BandedGridColumn9.MinWidth = 19
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn9.Visible = True
        Me.BandedGridColumn9.Width = 50
        '
        'btnThemLopThucHanh
        '
        Me.btnThemLopThucHanh.AutoHeight = False
        EditorButtonImageOptions3.Image = My.Resources.Resources.squeeze_16x16
        Me.btnThemLopThucHanh.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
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
        Me.tabSuKien.Columns.Add(Me.GridColumn36)
        Me.tabSuKien.Columns.Add(Me.GridColumn38)
        Me.tabSuKien.Columns.Add(Me.GridColumn39)
        Me.tabSuKien.Columns.Add(Me.GridColumn40)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn14)
        Me.tabSuKien.Columns.Add(Me.GridColumn33)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn7)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn15)
        Me.tabSuKien.Columns.Add(Me.GridColumn34)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn8)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn1)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn2)
        Me.tabSuKien.MinWidth = 11
        Me.tabSuKien.Name = "tabSuKien"
        Me.tabSuKien.VisibleIndex = 2
        Me.tabSuKien.Width = 401
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.Caption = "Sk"
        Me.GridColumn32.FieldName = "Sk"
        Me.GridColumn32.MinWidth = 19
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.Width = 22
        '
        'GridColumn37
        '
        Me.GridColumn37.Caption = "Số phòng"
        Me.GridColumn37.FieldName = "So_phong"
        Me.GridColumn37.MinWidth = 19
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.OptionsColumn.AllowEdit = False
        Me.GridColumn37.OptionsColumn.ReadOnly = True
        Me.GridColumn37.Visible = True
        Me.GridColumn37.Width = 22
        '
        'GridColumn35
        '
        Me.GridColumn35.Caption = "Mã cán bộ"
        Me.GridColumn35.FieldName = "Ma_cb"
        Me.GridColumn35.MinWidth = 19
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.OptionsColumn.AllowEdit = False
        Me.GridColumn35.OptionsColumn.ReadOnly = True
        Me.GridColumn35.Visible = True
        Me.GridColumn35.Width = 22
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "Họ tên"
        Me.GridColumn36.FieldName = "Ho_ten"
        Me.GridColumn36.MinWidth = 19
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.OptionsColumn.AllowEdit = False
        Me.GridColumn36.OptionsColumn.ReadOnly = True
        Me.GridColumn36.Visible = True
        Me.GridColumn36.Width = 22
        '
        'GridColumn38
        '
        Me.GridColumn38.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn38.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn38.Caption = "Số tiết"
        Me.GridColumn38.FieldName = "So_tiet"
        Me.GridColumn38.MinWidth = 19
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.Width = 22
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
        Me.GridColumn39.MinWidth = 19
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.Visible = True
        Me.GridColumn39.Width = 22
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
        'GridColumn40
        '
        Me.GridColumn40.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.Caption = "Tiết"
        Me.GridColumn40.ColumnEdit = Me.luTiet
        Me.GridColumn40.FieldName = "Tiet"
        Me.GridColumn40.MinWidth = 19
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.Width = 22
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
        'BandedGridColumn14
        '
        Me.BandedGridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn14.AppearanceHeader.BackColor = System.Drawing.Color.LightBlue
        Me.BandedGridColumn14.AppearanceHeader.Options.UseBackColor = True
        Me.BandedGridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn14.Caption = "Từ năm"
        Me.BandedGridColumn14.FieldName = "Tu_nam"
        Me.BandedGridColumn14.MinWidth = 19
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.Visible = True
        Me.BandedGridColumn14.Width = 24
        '
        'GridColumn33
        '
        Me.GridColumn33.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.AppearanceHeader.BackColor = System.Drawing.Color.LightBlue
        Me.GridColumn33.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn33.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.Caption = "Từ tuần"
        Me.GridColumn33.ColumnEdit = Me.luTuTuan
        Me.GridColumn33.FieldName = "Tu_tuan"
        Me.GridColumn33.MinWidth = 19
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.Width = 22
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
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.AppearanceHeader.BackColor = System.Drawing.Color.LightBlue
        Me.BandedGridColumn7.AppearanceHeader.Options.UseBackColor = True
        Me.BandedGridColumn7.Caption = "Từ ngày"
        Me.BandedGridColumn7.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.BandedGridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BandedGridColumn7.FieldName = "Tu_ngay"
        Me.BandedGridColumn7.MinWidth = 19
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn7.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn7.Visible = True
        Me.BandedGridColumn7.Width = 22
        '
        'BandedGridColumn15
        '
        Me.BandedGridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn15.AppearanceHeader.BackColor = System.Drawing.Color.SteelBlue
        Me.BandedGridColumn15.AppearanceHeader.Options.UseBackColor = True
        Me.BandedGridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn15.Caption = "Đến năm"
        Me.BandedGridColumn15.FieldName = "Den_nam"
        Me.BandedGridColumn15.MinWidth = 19
        Me.BandedGridColumn15.Name = "BandedGridColumn15"
        Me.BandedGridColumn15.Visible = True
        Me.BandedGridColumn15.Width = 23
        '
        'GridColumn34
        '
        Me.GridColumn34.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.AppearanceHeader.BackColor = System.Drawing.Color.SteelBlue
        Me.GridColumn34.AppearanceHeader.Options.UseBackColor = True
        Me.GridColumn34.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.Caption = "Đến tuần"
        Me.GridColumn34.ColumnEdit = Me.luDenTuan
        Me.GridColumn34.FieldName = "Den_tuan"
        Me.GridColumn34.MinWidth = 19
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.Width = 22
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
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.AppearanceHeader.BackColor = System.Drawing.Color.SteelBlue
        Me.BandedGridColumn8.AppearanceHeader.Options.UseBackColor = True
        Me.BandedGridColumn8.Caption = "Đến ngày"
        Me.BandedGridColumn8.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.BandedGridColumn8.FieldName = "Den_ngay"
        Me.BandedGridColumn8.MinWidth = 19
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn8.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn8.Visible = True
        Me.BandedGridColumn8.Width = 34
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.BandedGridColumn1.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn1.Caption = "Thêm"
        Me.BandedGridColumn1.ColumnEdit = Me.btnThemSk
        Me.BandedGridColumn1.FieldName = "btnThem_sk"
        Me.BandedGridColumn1.MinWidth = 19
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn1.Visible = True
        Me.BandedGridColumn1.Width = 50
        '
        'btnThemSk
        '
        Me.btnThemSk.AutoHeight = False
        EditorButtonImageOptions4.Image = My.Resources.Resources.add_16x16
        Me.btnThemSk.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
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
        Me.BandedGridColumn2.FieldName = "btnXoa_sk"
        Me.BandedGridColumn2.MinWidth = 19
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn2.Visible = True
        Me.BandedGridColumn2.Width = 50
        '
        'btnXoaSk
        '
        Me.btnXoaSk.AutoHeight = False
        EditorButtonImageOptions5.Image = My.Resources.Resources.cancel_16x16
        Me.btnXoaSk.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnXoaSk.Name = "btnXoaSk"
        Me.btnXoaSk.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colKy_hieu_ten_mon
        '
        Me.colKy_hieu_ten_mon.Caption = "Học phần"
        Me.colKy_hieu_ten_mon.FieldName = "Ky_hieu_ten_mon"
        Me.colKy_hieu_ten_mon.MinWidth = 25
        Me.colKy_hieu_ten_mon.Name = "colKy_hieu_ten_mon"
        Me.colKy_hieu_ten_mon.Width = 94
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "Lớp"
        Me.BandedGridColumn3.FieldName = "Ten_lop_hp"
        Me.BandedGridColumn3.MinWidth = 19
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.Visible = True
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.Caption = "ID_phong"
        Me.BandedGridColumn10.FieldName = "ID_phong"
        Me.BandedGridColumn10.MinWidth = 19
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.Caption = "ID_cb"
        Me.BandedGridColumn11.FieldName = "ID_cb"
        Me.BandedGridColumn11.MinWidth = 19
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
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
        Me.tabThongTin.RegularSize = New System.Drawing.Size(301, 437)
        Me.tabThongTin.SelectedPage = Me.tab_GiaoVien
        Me.tabThongTin.Size = New System.Drawing.Size(301, 437)
        Me.tabThongTin.TabIndex = 16
        Me.tabThongTin.Text = "Giáo viên"
        '
        'tab_GiaoVien
        '
        Me.tab_GiaoVien.Caption = "Giáo viên"
        Me.tab_GiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tab_GiaoVien.Controls.Add(Me.ckGiaoVien)
        Me.tab_GiaoVien.Name = "tab_GiaoVien"
        Me.tab_GiaoVien.Size = New System.Drawing.Size(301, 408)
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(9, 34)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(288, 359)
        Me.grcGiaoVien.TabIndex = 9
        Me.grcGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiaoVien})
        '
        'grvGiaoVien
        '
        Me.grvGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_cb, Me.colMaCanBo, Me.colHoTen, Me.colID_bm, Me.GridColumn11})
        Me.grvGiaoVien.DetailHeight = 354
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
        Me.colID_cb.MinWidth = 19
        Me.colID_cb.Name = "colID_cb"
        '
        'colMaCanBo
        '
        Me.colMaCanBo.Caption = "Mã cán bộ"
        Me.colMaCanBo.FieldName = "Ma_cb"
        Me.colMaCanBo.MinWidth = 19
        Me.colMaCanBo.Name = "colMaCanBo"
        Me.colMaCanBo.Visible = True
        Me.colMaCanBo.VisibleIndex = 0
        '
        'colHoTen
        '
        Me.colHoTen.Caption = "Họ tên"
        Me.colHoTen.FieldName = "Ho_ten"
        Me.colHoTen.MinWidth = 19
        Me.colHoTen.Name = "colHoTen"
        Me.colHoTen.Visible = True
        Me.colHoTen.VisibleIndex = 1
        '
        'colID_bm
        '
        Me.colID_bm.Caption = "GridColumn10"
        Me.colID_bm.FieldName = "ID_bm"
        Me.colID_bm.MinWidth = 19
        Me.colID_bm.Name = "colID_bm"
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Bộ môn"
        Me.GridColumn11.FieldName = "Bo_mon"
        Me.GridColumn11.MinWidth = 19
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
        Me.ckGiaoVien.Location = New System.Drawing.Point(5, 7)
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
        Me.tab_PhongHoc.Size = New System.Drawing.Size(301, 408)
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(301, 408)
        Me.grcPhongHoc.TabIndex = 10
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn9, Me.GridColumn10, Me.GridColumn12, Me.GridColumn13})
        Me.grvPhongHoc.DetailHeight = 354
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.GroupCount = 1
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn12, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "GridColumn7"
        Me.GridColumn9.FieldName = "ID_phong"
        Me.GridColumn9.MinWidth = 19
        Me.GridColumn9.Name = "GridColumn9"
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Tên phòng"
        Me.GridColumn10.FieldName = "So_phong"
        Me.GridColumn10.MinWidth = 19
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 0
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Tên nhà"
        Me.GridColumn12.FieldName = "Ten_nha"
        Me.GridColumn12.MinWidth = 19
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 2
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Sức chứa"
        Me.GridColumn13.FieldName = "Suc_chua"
        Me.GridColumn13.MinWidth = 19
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 1
        '
        'tab_phamvi
        '
        Me.tab_phamvi.Caption = "Phạm vi"
        Me.tab_phamvi.Controls.Add(Me.SplitContainerControl1)
        Me.tab_phamvi.Name = "tab_phamvi"
        Me.tab_phamvi.Size = New System.Drawing.Size(301, 408)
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
        Me.SplitContainerControl1.Size = New System.Drawing.Size(301, 408)
        Me.SplitContainerControl1.SplitterPosition = 173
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
        Me.grcDaoTao.Size = New System.Drawing.Size(301, 173)
        Me.grcDaoTao.TabIndex = 11
        Me.grcDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTao})
        '
        'grvDaoTao
        '
        Me.grvDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19})
        Me.grvDaoTao.DetailHeight = 354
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
        Me.GridColumn14.MinWidth = 19
        Me.GridColumn14.Name = "GridColumn14"
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Hệ"
        Me.GridColumn15.FieldName = "Ten_he"
        Me.GridColumn15.MinWidth = 19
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
        Me.GridColumn16.MinWidth = 19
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
        Me.GridColumn17.MinWidth = 19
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
        Me.GridColumn18.MinWidth = 19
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
        Me.GridColumn19.MinWidth = 19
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
        Me.RepositoryItemButtonEdit_BoChon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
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
        Me.grcDaoTaoChuaChon.Size = New System.Drawing.Size(301, 225)
        Me.grcDaoTaoChuaChon.TabIndex = 12
        Me.grcDaoTaoChuaChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTaoChuaChon})
        '
        'grvDaoTaoChuaChon
        '
        Me.grvDaoTaoChuaChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn27})
        Me.grvDaoTaoChuaChon.DetailHeight = 354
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
        Me.GridColumn20.MinWidth = 19
        Me.GridColumn20.Name = "GridColumn20"
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Hệ"
        Me.GridColumn21.FieldName = "Ten_he"
        Me.GridColumn21.MinWidth = 19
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
        Me.GridColumn22.MinWidth = 19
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
        Me.GridColumn23.MinWidth = 19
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
        Me.GridColumn24.MinWidth = 19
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
        Me.GridColumn27.MinWidth = 19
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
        Me.tab_LichHoc.Size = New System.Drawing.Size(278, 385)
        '
        'tab_KeHoachTuan
        '
        Me.tab_KeHoachTuan.Caption = "Kế hoạch tuần"
        Me.tab_KeHoachTuan.Controls.Add(Me.txtFilterNgay)
        Me.tab_KeHoachTuan.Controls.Add(Me.grcKeHoachTuan)
        Me.tab_KeHoachTuan.Name = "tab_KeHoachTuan"
        Me.tab_KeHoachTuan.Size = New System.Drawing.Size(301, 408)
        '
        'txtFilterNgay
        '
        Me.txtFilterNgay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilterNgay.Location = New System.Drawing.Point(0, 3)
        Me.txtFilterNgay.Name = "txtFilterNgay"
        Me.txtFilterNgay.Size = New System.Drawing.Size(301, 21)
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
        Me.grcKeHoachTuan.Size = New System.Drawing.Size(301, 383)
        Me.grcKeHoachTuan.TabIndex = 10
        Me.grcKeHoachTuan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvKeHoachTuan})
        '
        'grvKeHoachTuan
        '
        Me.grvKeHoachTuan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn41, Me.GridColumn42, Me.GridColumn43, Me.GridColumn44})
        Me.grvKeHoachTuan.DetailHeight = 354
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
        Me.GridColumn41.MinWidth = 19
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
        Me.GridColumn42.MinWidth = 19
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
        Me.GridColumn43.MinWidth = 19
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
        Me.GridColumn44.MinWidth = 19
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 3
        Me.GridColumn44.Width = 239
        '
        'btnTai
        '
        Me.btnTai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTai.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTai.Appearance.Options.UseFont = True
        Me.btnTai.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnTai.Location = New System.Drawing.Point(1131, 4)
        Me.btnTai.Name = "btnTai"
        Me.btnTai.Size = New System.Drawing.Size(75, 22)
        Me.btnTai.TabIndex = 116
        Me.btnTai.Text = "Tải"
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLuu.Appearance.Options.UseFont = True
        Me.btnLuu.ImageOptions.Image = CType(resources.GetObject("btnLuu.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLuu.Location = New System.Drawing.Point(1210, 4)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 22)
        Me.btnLuu.TabIndex = 116
        Me.btnLuu.Text = "Lưu"
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThoat.Appearance.Options.UseFont = True
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(1431, 4)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 22)
        Me.btnThoat.TabIndex = 116
        Me.btnThoat.Text = "Thoát"
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(46, 4)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.NullText = ""
        Me.luID_he.Size = New System.Drawing.Size(138, 22)
        Me.luID_he.TabIndex = 117
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 15)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Hệ:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(208, 9)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 15)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Khoa:"
        '
        'luID_khoa
        '
        Me.luID_khoa.Location = New System.Drawing.Point(267, 4)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.NullText = ""
        Me.luID_khoa.Size = New System.Drawing.Size(138, 22)
        Me.luID_khoa.TabIndex = 117
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(431, 9)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 15)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "Khóa học:"
        '
        'luKhoa_hoc
        '
        Me.luKhoa_hoc.Location = New System.Drawing.Point(502, 4)
        Me.luKhoa_hoc.Name = "luKhoa_hoc"
        Me.luKhoa_hoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luKhoa_hoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoa_hoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoa_hoc.Properties.NullText = ""
        Me.luKhoa_hoc.Size = New System.Drawing.Size(70, 22)
        Me.luKhoa_hoc.TabIndex = 117
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(601, 9)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 15)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = "Chuyên ngành:"
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(702, 4)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.NullText = ""
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(138, 22)
        Me.luID_chuyen_nganh.TabIndex = 117
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 37)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 15)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Cơ sở:"
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(46, 33)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dia_chi", "Địa chỉ")})
        Me.luID_co_so.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so.Properties.NullText = ""
        Me.luID_co_so.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so.Size = New System.Drawing.Size(138, 22)
        Me.luID_co_so.TabIndex = 117
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.DropDownButton1.Appearance.Options.UseFont = True
        Me.DropDownButton1.DropDownControl = Me.PopupMenu1
        Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.list_16x16
        Me.DropDownButton1.Location = New System.Drawing.Point(1289, 4)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(138, 22)
        Me.DropDownButton1.TabIndex = 118
        Me.DropDownButton1.Text = "Chức năng khác"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnTaiLopTinChiTuDongTuKyThu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnImportTkbBELTAREX), New DevExpress.XtraBars.LinkPersistInfo(Me.btnImportDKMHUFL), New DevExpress.XtraBars.LinkPersistInfo(Me.mnCaiDatTruongSuDung), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiMonDungTienDoCTDT)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnTaiLopTinChiTuDongTuKyThu
        '
        Me.btnTaiLopTinChiTuDongTuKyThu.Caption = "Tải - tạo lớp tín chỉ tự động dựa vào kỳ thứ khung chương trình"
        Me.btnTaiLopTinChiTuDongTuKyThu.Id = 0
        Me.btnTaiLopTinChiTuDongTuKyThu.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnTaiLopTinChiTuDongTuKyThu.Name = "btnTaiLopTinChiTuDongTuKyThu"
        '
        'btnImportTkbBELTAREX
        '
        Me.btnImportTkbBELTAREX.Caption = "Import TKB BELTAREX"
        Me.btnImportTkbBELTAREX.Id = 1
        Me.btnImportTkbBELTAREX.Name = "btnImportTkbBELTAREX"
        Me.btnImportTkbBELTAREX.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnImportDKMHUFL
        '
        Me.btnImportDKMHUFL.Caption = "Import DKMH BELTAREX"
        Me.btnImportDKMHUFL.Id = 2
        Me.btnImportDKMHUFL.Name = "btnImportDKMHUFL"
        Me.btnImportDKMHUFL.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnCaiDatTruongSuDung
        '
        Me.mnCaiDatTruongSuDung.Caption = "Cài đặt trường dữ liệu sử dụng"
        Me.mnCaiDatTruongSuDung.Id = 3
        Me.mnCaiDatTruongSuDung.ImageOptions.Image = My.Resources.Resources.design_16x16
        Me.mnCaiDatTruongSuDung.Name = "mnCaiDatTruongSuDung"
        '
        'tgHienThiMonDungTienDoCTDT
        '
        Me.tgHienThiMonDungTienDoCTDT.Caption = "Hiện thị môn đúng tiến độ CTDT"
        Me.tgHienThiMonDungTienDoCTDT.Id = 4
        Me.tgHienThiMonDungTienDoCTDT.ImageOptions.Image = My.Resources.Resources.highlightcellsrules_16x16
        Me.tgHienThiMonDungTienDoCTDT.Name = "tgHienThiMonDungTienDoCTDT"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnTaiLopTinChiTuDongTuKyThu, Me.btnImportTkbBELTAREX, Me.btnImportDKMHUFL, Me.mnCaiDatTruongSuDung, Me.tgHienThiMonDungTienDoCTDT})
        Me.BarManager1.MaxItemId = 5
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1508, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 499)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1508, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 499)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1508, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 499)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'luTuTuanDefault
        '
        Me.luTuTuanDefault.Location = New System.Drawing.Point(702, 33)
        Me.luTuTuanDefault.Name = "luTuTuanDefault"
        Me.luTuTuanDefault.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luTuTuanDefault.Properties.Appearance.Options.UseFont = True
        Me.luTuTuanDefault.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTuTuanDefault.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tuan_thu", "Tuần thứ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luTuTuanDefault.Properties.DisplayMember = "Tuan_thu"
        Me.luTuTuanDefault.Properties.NullText = ""
        Me.luTuTuanDefault.Properties.ValueMember = "Tuan_thu"
        Me.luTuTuanDefault.Size = New System.Drawing.Size(138, 22)
        Me.luTuTuanDefault.TabIndex = 117
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(601, 36)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 15)
        Me.Label7.TabIndex = 113
        Me.Label7.Text = "Từ tuần (default)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(867, 9)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 15)
        Me.Label8.TabIndex = 113
        Me.Label8.Text = "Lớp:"
        '
        'luID_lop
        '
        Me.luID_lop.Location = New System.Drawing.Point(902, 4)
        Me.luID_lop.Name = "luID_lop"
        Me.luID_lop.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_lop.Properties.Appearance.Options.UseFont = True
        Me.luID_lop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_lop.Properties.DisplayMember = "Ten_lop"
        Me.luID_lop.Properties.NullText = ""
        Me.luID_lop.Properties.PopupView = Me.SearchLookUpEdit1View
        Me.luID_lop.Properties.ValueMember = "ID_lop"
        Me.luID_lop.Size = New System.Drawing.Size(138, 22)
        Me.luID_lop.TabIndex = 117
        '
        'SearchLookUpEdit1View
        '
        Me.SearchLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn45, Me.GridColumn46, Me.GridColumn47, Me.GridColumn48})
        Me.SearchLookUpEdit1View.DetailHeight = 354
        Me.SearchLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.SearchLookUpEdit1View.Name = "SearchLookUpEdit1View"
        Me.SearchLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.SearchLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'GridColumn45
        '
        Me.GridColumn45.Caption = "Tên hệ"
        Me.GridColumn45.FieldName = "Ten_he"
        Me.GridColumn45.MinWidth = 19
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 0
        '
        'GridColumn46
        '
        Me.GridColumn46.Caption = "Chuyên ngành"
        Me.GridColumn46.FieldName = "Chuyen_nganh"
        Me.GridColumn46.MinWidth = 19
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 1
        '
        'GridColumn47
        '
        Me.GridColumn47.Caption = "Khoá học"
        Me.GridColumn47.FieldName = "Khoa_hoc"
        Me.GridColumn47.MinWidth = 19
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 2
        '
        'GridColumn48
        '
        Me.GridColumn48.Caption = "Tên lớp"
        Me.GridColumn48.FieldName = "Ten_lop"
        Me.GridColumn48.MinWidth = 19
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 3
        '
        'tgThemPhamViTheoChuongTrinh
        '
        Me.tgThemPhamViTheoChuongTrinh.Location = New System.Drawing.Point(902, 36)
        Me.tgThemPhamViTheoChuongTrinh.MenuManager = Me.BarManager1
        Me.tgThemPhamViTheoChuongTrinh.Name = "tgThemPhamViTheoChuongTrinh"
        Me.tgThemPhamViTheoChuongTrinh.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tgThemPhamViTheoChuongTrinh.Properties.OffText = "Tùy chọn thêm phạm vi lớp theo danh sách lớp thuộc chương trình"
        Me.tgThemPhamViTheoChuongTrinh.Properties.OnText = "Tùy chọn thêm phạm vi lớp theo danh sách lớp học cùng mô học"
        Me.tgThemPhamViTheoChuongTrinh.Size = New System.Drawing.Size(385, 18)
        Me.tgThemPhamViTheoChuongTrinh.TabIndex = 123
        '
        'lorlaVia_ThemLopTinChiVALLALIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1508, 499)
        Me.Controls.Add(Me.tgThemPhamViTheoChuongTrinh)
        Me.Controls.Add(Me.DropDownButton1)
        Me.Controls.Add(Me.luTuTuanDefault)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luKhoa_hoc)
        Me.Controls.Add(Me.luID_khoa)
        Me.Controls.Add(Me.luID_co_so)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnTai)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SpTong)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.luMonHoc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.luID_lop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "lorlaVia_ThemLopTinChiVALLALIN"
        Me.Text = "Thêm lớp tín chỉ"
        CType(Me.luMonHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvMonHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpTong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpTong.ResumeLayout(False)
        CType(Me.grcDanhSachLopSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachLopSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThemLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoaLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThemLopThucHanh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luThu, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTuTuanDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_lop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tgThemPhamViTheoChuongTrinh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
