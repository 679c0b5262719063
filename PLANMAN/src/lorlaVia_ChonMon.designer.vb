Partial Class lorlaVia_ChonMon
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified Using the Windows Form Designer.  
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
        Me.btnXoa = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnThem = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSi_so = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitDoiTuongThiLopTinChi = New DevExpress.XtraEditors.SplitContainerControl()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnThemNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChonDanhSachChon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChonDanhSach = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBoChonDanhSach = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBoChonNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadNgayKetThuc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadNgayKetThuc_ = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadPhamViLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadPhamViLop_ = New DevExpress.XtraBars.BarButtonItem()
        Me.luID_bm = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SidePanel1 = New DevExpress.XtraEditors.SidePanel()
        Me.luID_khoa = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.SearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SidePanel2 = New DevExpress.XtraEditors.SidePanel()
        Me.grcDanhSachChon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luID_bm_chon = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luDot_chon = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_khoa_chon = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luID_co_so_chon = New DevExpress.XtraEditors.LookUpEdit()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tabLopTinChi = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.tabDoiTuongThi = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.SplitDoiTuongThiKhac = New DevExpress.XtraEditors.SplitContainerControl()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu3 = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitDoiTuongThiLopTinChi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitDoiTuongThiLopTinChi.SuspendLayout()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SidePanel1.SuspendLayout()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SidePanel2.SuspendLayout()
        CType(Me.grcDanhSachChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_bm_chon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot_chon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa_chon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so_chon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.tabLopTinChi.SuspendLayout()
        Me.tabDoiTuongThi.SuspendLayout()
        CType(Me.SplitDoiTuongThiKhac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitDoiTuongThiKhac.SuspendLayout()
        CType(Me.PopupMenu3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnXoa
        '
        Me.btnXoa.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.cancel_16x16
        Me.btnXoa.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'btnThem
        '
        Me.btnThem.AutoHeight = False
        EditorButtonImageOptions2.Image = My.Resources.Resources.add_16x16
        Me.btnThem.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnThem.Name = "btnThem"
        Me.btnThem.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(599, 481)
        Me.grcDanhSach.TabIndex = 4
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn6, Me.colSi_so, Me.GridColumn4, Me.GridColumn14, Me.GridColumn15, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn28, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn37, Me.GridColumn39, Me.GridColumn40})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 1
        Me.grvDanhSach.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Si_so", Me.colSi_so, "")})
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSach.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Tên môn"
        Me.GridColumn1.FieldName = "Ten_mon"
        Me.GridColumn1.MinWidth = 17
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 262
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Mã học phần"
        Me.GridColumn2.FieldName = "Ky_hieu"
        Me.GridColumn2.MinWidth = 17
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 50
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên lớp tc"
        Me.GridColumn3.FieldName = "Ten_lop_hp"
        Me.GridColumn3.MinWidth = 17
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 6
        Me.GridColumn3.Width = 170
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Xóa"
        Me.GridColumn6.ColumnEdit = Me.btnXoa
        Me.GridColumn6.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 14
        Me.GridColumn6.Width = 43
        '
        'colSi_so
        '
        Me.colSi_so.Caption = "Sĩ số"
        Me.colSi_so.FieldName = "Si_so"
        Me.colSi_so.MinWidth = 17
        Me.colSi_so.Name = "colSi_so"
        Me.colSi_so.Visible = True
        Me.colSi_so.VisibleIndex = 11
        Me.colSi_so.Width = 42
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Đợt mở lớp"
        Me.GridColumn4.FieldName = "Dot"
        Me.GridColumn4.MinWidth = 17
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 9
        Me.GridColumn4.Width = 30
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Chọn"
        Me.GridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn14.FieldName = "Chon"
        Me.GridColumn14.MinWidth = 17
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 0
        Me.GridColumn14.Width = 35
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Ngày kết thúc"
        Me.GridColumn15.FieldName = "Ngay_ket_thuc"
        Me.GridColumn15.MinWidth = 17
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 10
        Me.GridColumn15.Width = 57
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "ID_dot_thi_mon"
        Me.GridColumn20.FieldName = "ID_dot_thi_mon"
        Me.GridColumn20.MinWidth = 17
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Width = 64
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "ID_lop_tc"
        Me.GridColumn21.FieldName = "ID_lop_tc"
        Me.GridColumn21.MinWidth = 17
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Width = 64
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "ID_mon_tc"
        Me.GridColumn22.FieldName = "ID_mon_tc"
        Me.GridColumn22.MinWidth = 17
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Width = 64
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "ID_mon"
        Me.GridColumn23.FieldName = "ID_mon"
        Me.GridColumn23.MinWidth = 17
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Width = 64
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Bộ môn"
        Me.GridColumn24.FieldName = "Bo_mon"
        Me.GridColumn24.MinWidth = 17
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 4
        Me.GridColumn24.Width = 31
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Tên khoa"
        Me.GridColumn25.FieldName = "Ten_khoa"
        Me.GridColumn25.MinWidth = 17
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 5
        Me.GridColumn25.Width = 31
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Tên cơ sở"
        Me.GridColumn28.FieldName = "Ten_co_so"
        Me.GridColumn28.MinWidth = 17
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 1
        Me.GridColumn28.Width = 47
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "Hình thức thi"
        Me.GridColumn30.FieldName = "Ten_hinh_thuc"
        Me.GridColumn30.MinWidth = 17
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 12
        Me.GridColumn30.Width = 31
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Lớp thực hành"
        Me.GridColumn31.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn31.FieldName = "isThuc_hanh"
        Me.GridColumn31.MinWidth = 17
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 13
        Me.GridColumn31.Width = 39
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "Tên môn"
        Me.GridColumn32.FieldName = "Ten_mon"
        Me.GridColumn32.MinWidth = 17
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 3
        Me.GridColumn32.Width = 64
        '
        'GridColumn37
        '
        Me.GridColumn37.Caption = "Phạm vi"
        Me.GridColumn37.FieldName = "Pham_vi"
        Me.GridColumn37.MinWidth = 17
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 7
        Me.GridColumn37.Width = 64
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "Họ tên gv"
        Me.GridColumn39.FieldName = "Ho_ten"
        Me.GridColumn39.MinWidth = 17
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 8
        Me.GridColumn39.Width = 64
        '
        'GridColumn40
        '
        Me.GridColumn40.Caption = "ID_dot_thi"
        Me.GridColumn40.FieldName = "ID_dot_thi"
        Me.GridColumn40.MinWidth = 17
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Width = 64
        '
        'SplitDoiTuongThiLopTinChi
        '
        Me.SplitDoiTuongThiLopTinChi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitDoiTuongThiLopTinChi.Location = New System.Drawing.Point(0, 0)
        Me.SplitDoiTuongThiLopTinChi.Name = "SplitDoiTuongThiLopTinChi"
        '
        'SplitDoiTuongThiLopTinChi.Panel1
        '
        Me.SplitDoiTuongThiLopTinChi.Panel1.Controls.Add(Me.luID_co_so)
        Me.SplitDoiTuongThiLopTinChi.Panel1.Controls.Add(Me.luDot)
        Me.SplitDoiTuongThiLopTinChi.Panel1.Controls.Add(Me.luID_bm)
        Me.SplitDoiTuongThiLopTinChi.Panel1.Controls.Add(Me.SidePanel1)
        Me.SplitDoiTuongThiLopTinChi.Panel1.Controls.Add(Me.luID_khoa)
        Me.SplitDoiTuongThiLopTinChi.Panel1.Text = "Panel1"
        '
        'SplitDoiTuongThiLopTinChi.Panel2
        '
        Me.SplitDoiTuongThiLopTinChi.Panel2.Controls.Add(Me.DropDownButton1)
        Me.SplitDoiTuongThiLopTinChi.Panel2.Controls.Add(Me.SidePanel2)
        Me.SplitDoiTuongThiLopTinChi.Panel2.Controls.Add(Me.luID_bm_chon)
        Me.SplitDoiTuongThiLopTinChi.Panel2.Controls.Add(Me.luDot_chon)
        Me.SplitDoiTuongThiLopTinChi.Panel2.Controls.Add(Me.luID_khoa_chon)
        Me.SplitDoiTuongThiLopTinChi.Panel2.Controls.Add(Me.luID_co_so_chon)
        Me.SplitDoiTuongThiLopTinChi.Panel2.Text = "Panel2"
        Me.SplitDoiTuongThiLopTinChi.Size = New System.Drawing.Size(1213, 514)
        Me.SplitDoiTuongThiLopTinChi.SplitterPosition = 599
        Me.SplitDoiTuongThiLopTinChi.TabIndex = 5
        Me.SplitDoiTuongThiLopTinChi.Text = "SplitContainerControl1"
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(0, 8)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở")})
        Me.luID_co_so.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so.Properties.NullText = "Chọn cơ sở"
        Me.luID_co_so.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so.Size = New System.Drawing.Size(94, 22)
        Me.luID_co_so.TabIndex = 119
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(99, 8)
        Me.luDot.MenuManager = Me.BarManager1
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = "Chọn đợt"
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(94, 22)
        Me.luDot.TabIndex = 119
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnThemNhieu, Me.btnXoaNhieu, Me.btnChonDanhSachChon, Me.btnChonDanhSach, Me.btnBoChonDanhSach, Me.btnBoChonNhieu, Me.btnLoadNgayKetThuc, Me.btnLoadNgayKetThuc_, Me.btnLoadPhamViLop, Me.btnLoadPhamViLop_})
        Me.BarManager1.MaxItemId = 10
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1213, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 543)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1213, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 543)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1213, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 543)
        '
        'btnThemNhieu
        '
        Me.btnThemNhieu.Caption = "Thêm lớp tín chỉ sang tổ chức thi (tích chọn các lớp)"
        Me.btnThemNhieu.Id = 0
        Me.btnThemNhieu.ImageOptions.ImageUri.Uri = "Add"
        Me.btnThemNhieu.Name = "btnThemNhieu"
        '
        'btnXoaNhieu
        '
        Me.btnXoaNhieu.Caption = "Xóa các lớp tín chỉ ra khỏi danh sách (tích chọn các lớp cần xoá)"
        Me.btnXoaNhieu.Id = 1
        Me.btnXoaNhieu.ImageOptions.ImageUri.Uri = "Cancel"
        Me.btnXoaNhieu.Name = "btnXoaNhieu"
        '
        'btnChonDanhSachChon
        '
        Me.btnChonDanhSachChon.Caption = "Chọn nhiều"
        Me.btnChonDanhSachChon.Id = 2
        Me.btnChonDanhSachChon.ImageOptions.ImageUri.Uri = "Apply"
        Me.btnChonDanhSachChon.Name = "btnChonDanhSachChon"
        '
        'btnChonDanhSach
        '
        Me.btnChonDanhSach.Caption = "Chọn nhiều"
        Me.btnChonDanhSach.Id = 3
        Me.btnChonDanhSach.ImageOptions.ImageUri.Uri = "Apply"
        Me.btnChonDanhSach.Name = "btnChonDanhSach"
        '
        'btnBoChonDanhSach
        '
        Me.btnBoChonDanhSach.Caption = "Bỏ chọn nhiều"
        Me.btnBoChonDanhSach.Id = 4
        Me.btnBoChonDanhSach.ImageOptions.ImageUri.Uri = "Redo"
        Me.btnBoChonDanhSach.Name = "btnBoChonDanhSach"
        '
        'btnBoChonNhieu
        '
        Me.btnBoChonNhieu.Caption = "Bỏ chọn nhiều"
        Me.btnBoChonNhieu.Id = 5
        Me.btnBoChonNhieu.ImageOptions.ImageUri.Uri = "Redo"
        Me.btnBoChonNhieu.Name = "btnBoChonNhieu"
        '
        'btnLoadNgayKetThuc
        '
        Me.btnLoadNgayKetThuc.Caption = "Load ngày kết thúc (tích chọn các lớp)"
        Me.btnLoadNgayKetThuc.Id = 6
        Me.btnLoadNgayKetThuc.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnLoadNgayKetThuc.Name = "btnLoadNgayKetThuc"
        '
        'btnLoadNgayKetThuc_
        '
        Me.btnLoadNgayKetThuc_.Caption = "Load ngày kết thúc (tích chọn các lớp cần load)"
        Me.btnLoadNgayKetThuc_.Id = 7
        Me.btnLoadNgayKetThuc_.ImageOptions.ImageUri.Uri = "Recurrence"
        Me.btnLoadNgayKetThuc_.Name = "btnLoadNgayKetThuc_"
        '
        'btnLoadPhamViLop
        '
        Me.btnLoadPhamViLop.Caption = "Load phạm vi lớp tín chỉ (tích chọn các lớp)"
        Me.btnLoadPhamViLop.Id = 8
        Me.btnLoadPhamViLop.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnLoadPhamViLop.Name = "btnLoadPhamViLop"
        '
        'btnLoadPhamViLop_
        '
        Me.btnLoadPhamViLop_.Caption = "Load phạm vi lớp tín chỉ (tích chọn các lớp)"
        Me.btnLoadPhamViLop_.Id = 9
        Me.btnLoadPhamViLop_.ImageOptions.ImageUri.Uri = "Recurrence"
        Me.btnLoadPhamViLop_.Name = "btnLoadPhamViLop_"
        '
        'luID_bm
        '
        Me.luID_bm.EditValue = "Chọn khoa"
        Me.luID_bm.Location = New System.Drawing.Point(298, 8)
        Me.luID_bm.Name = "luID_bm"
        Me.luID_bm.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_bm.Properties.Appearance.Options.UseFont = True
        Me.luID_bm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_bm.Properties.DisplayMember = "Bo_mon"
        Me.luID_bm.Properties.NullText = "Chọn bộ môn"
        Me.luID_bm.Properties.PopupView = Me.GridView1
        Me.luID_bm.Properties.ValueMember = "ID_bm"
        Me.luID_bm.Size = New System.Drawing.Size(94, 22)
        Me.luID_bm.TabIndex = 121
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
        'SidePanel1
        '
        Me.SidePanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SidePanel1.Controls.Add(Me.grcDanhSach)
        Me.SidePanel1.Location = New System.Drawing.Point(0, 33)
        Me.SidePanel1.Name = "SidePanel1"
        Me.SidePanel1.Size = New System.Drawing.Size(599, 481)
        Me.SidePanel1.TabIndex = 122
        Me.SidePanel1.Text = "SidePanel1"
        '
        'luID_khoa
        '
        Me.luID_khoa.EditValue = "Chọn khoa"
        Me.luID_khoa.Location = New System.Drawing.Point(198, 8)
        Me.luID_khoa.MenuManager = Me.BarManager1
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa.Properties.NullText = "Chọn khoa"
        Me.luID_khoa.Properties.PopupView = Me.SearchLookUpEdit1View
        Me.luID_khoa.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa.Size = New System.Drawing.Size(94, 22)
        Me.luID_khoa.TabIndex = 121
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
        'SidePanel2
        '
        Me.SidePanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SidePanel2.Controls.Add(Me.grcDanhSachChon)
        Me.SidePanel2.Location = New System.Drawing.Point(3, 33)
        Me.SidePanel2.Name = "SidePanel2"
        Me.SidePanel2.Size = New System.Drawing.Size(601, 481)
        Me.SidePanel2.TabIndex = 122
        Me.SidePanel2.Text = "SidePanel2"
        '
        'grcDanhSachChon
        '
        Me.grcDanhSachChon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachChon.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachChon.MainView = Me.grvDanhSachChon
        Me.grcDanhSachChon.Name = "grcDanhSachChon"
        Me.grcDanhSachChon.Size = New System.Drawing.Size(601, 481)
        Me.grcDanhSachChon.TabIndex = 5
        Me.grcDanhSachChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachChon})
        '
        'grvDanhSachChon
        '
        Me.grvDanhSachChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn11, Me.GridColumn10, Me.GridColumn12, Me.GridColumn13, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn26, Me.GridColumn27, Me.GridColumn29, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn38, Me.GridColumn41})
        Me.grvDanhSachChon.GridControl = Me.grcDanhSachChon
        Me.grvDanhSachChon.GroupCount = 1
        Me.grvDanhSachChon.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Si_so", Me.GridColumn11, "")})
        Me.grvDanhSachChon.Name = "grvDanhSachChon"
        Me.grvDanhSachChon.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachChon.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grvDanhSachChon.OptionsSelection.MultiSelect = True
        Me.grvDanhSachChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachChon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachChon.OptionsView.ShowViewCaption = True
        Me.grvDanhSachChon.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn5, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Tên môn"
        Me.GridColumn5.FieldName = "Ten_mon"
        Me.GridColumn5.MinWidth = 17
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        Me.GridColumn5.Width = 262
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Mã học phần"
        Me.GridColumn7.FieldName = "Ky_hieu"
        Me.GridColumn7.MinWidth = 17
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 2
        Me.GridColumn7.Width = 47
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Tên lớp tc"
        Me.GridColumn8.FieldName = "Ten_lop_hp"
        Me.GridColumn8.MinWidth = 17
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 6
        Me.GridColumn8.Width = 159
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Thêm"
        Me.GridColumn9.ColumnEdit = Me.btnThem
        Me.GridColumn9.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 14
        Me.GridColumn9.Width = 41
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Sĩ số"
        Me.GridColumn11.FieldName = "Si_so"
        Me.GridColumn11.MinWidth = 17
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 11
        Me.GridColumn11.Width = 45
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Đợt mở lớp"
        Me.GridColumn10.FieldName = "Dot"
        Me.GridColumn10.MinWidth = 17
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 9
        Me.GridColumn10.Width = 33
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Chọn"
        Me.GridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn12.FieldName = "Chon"
        Me.GridColumn12.MinWidth = 17
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 0
        Me.GridColumn12.Width = 39
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Ngày kết thúc"
        Me.GridColumn13.FieldName = "Ngay_ket_thuc"
        Me.GridColumn13.MinWidth = 17
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 10
        Me.GridColumn13.Width = 58
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "ID_dot_thi_mon"
        Me.GridColumn16.FieldName = "ID_dot_thi_mon"
        Me.GridColumn16.MinWidth = 17
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Width = 64
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "ID_lop_tc"
        Me.GridColumn17.FieldName = "ID_lop_tc"
        Me.GridColumn17.MinWidth = 17
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Width = 64
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "ID_mon_tc"
        Me.GridColumn18.FieldName = "ID_mon_tc"
        Me.GridColumn18.MinWidth = 17
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Width = 64
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "ID_mon"
        Me.GridColumn19.FieldName = "ID_mon"
        Me.GridColumn19.MinWidth = 17
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Width = 64
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Bộ môn"
        Me.GridColumn26.FieldName = "Bo_mon"
        Me.GridColumn26.MinWidth = 17
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 4
        Me.GridColumn26.Width = 31
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Tên khoa"
        Me.GridColumn27.FieldName = "Ten_khoa"
        Me.GridColumn27.MinWidth = 17
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 5
        Me.GridColumn27.Width = 31
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Tên cơ sở"
        Me.GridColumn29.FieldName = "Ten_co_so"
        Me.GridColumn29.MinWidth = 17
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 1
        Me.GridColumn29.Width = 31
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "Tên môn"
        Me.GridColumn33.FieldName = "Ten_mon"
        Me.GridColumn33.MinWidth = 17
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 3
        Me.GridColumn33.Width = 31
        '
        'GridColumn34
        '
        Me.GridColumn34.Caption = "Hình thức thi"
        Me.GridColumn34.FieldName = "Ten_hinh_thuc"
        Me.GridColumn34.MinWidth = 17
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 12
        Me.GridColumn34.Width = 31
        '
        'GridColumn35
        '
        Me.GridColumn35.Caption = "Lớp thực hành"
        Me.GridColumn35.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn35.FieldName = "isThuc_hanh"
        Me.GridColumn35.MinWidth = 17
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 13
        Me.GridColumn35.Width = 31
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "Phạm vi"
        Me.GridColumn36.FieldName = "Pham_vi"
        Me.GridColumn36.MinWidth = 17
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 7
        Me.GridColumn36.Width = 64
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "Họ tên gv"
        Me.GridColumn38.FieldName = "Ho_ten"
        Me.GridColumn38.MinWidth = 17
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 8
        Me.GridColumn38.Width = 64
        '
        'GridColumn41
        '
        Me.GridColumn41.Caption = "ID_dot_thi"
        Me.GridColumn41.FieldName = "ID_dot_thi"
        Me.GridColumn41.MinWidth = 17
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Width = 64
        '
        'luID_bm_chon
        '
        Me.luID_bm_chon.EditValue = "Chọn khoa"
        Me.luID_bm_chon.Location = New System.Drawing.Point(301, 8)
        Me.luID_bm_chon.Name = "luID_bm_chon"
        Me.luID_bm_chon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_bm_chon.Properties.Appearance.Options.UseFont = True
        Me.luID_bm_chon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_bm_chon.Properties.DisplayMember = "Bo_mon"
        Me.luID_bm_chon.Properties.NullText = "Chọn bộ môn"
        Me.luID_bm_chon.Properties.PopupView = Me.GridView3
        Me.luID_bm_chon.Properties.ValueMember = "ID_bm"
        Me.luID_bm_chon.Size = New System.Drawing.Size(94, 22)
        Me.luID_bm_chon.TabIndex = 121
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
        Me.luDot_chon.Location = New System.Drawing.Point(102, 8)
        Me.luDot_chon.Name = "luDot_chon"
        Me.luDot_chon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot_chon.Properties.Appearance.Options.UseFont = True
        Me.luDot_chon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot_chon.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot_chon.Properties.DisplayMember = "Hien_thi"
        Me.luDot_chon.Properties.NullText = "Chọn đợt"
        Me.luDot_chon.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot_chon.Size = New System.Drawing.Size(94, 22)
        Me.luDot_chon.TabIndex = 119
        '
        'luID_khoa_chon
        '
        Me.luID_khoa_chon.EditValue = "Chọn khoa"
        Me.luID_khoa_chon.Location = New System.Drawing.Point(201, 8)
        Me.luID_khoa_chon.Name = "luID_khoa_chon"
        Me.luID_khoa_chon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa_chon.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa_chon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa_chon.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa_chon.Properties.NullText = "Chọn khoa"
        Me.luID_khoa_chon.Properties.PopupView = Me.GridView2
        Me.luID_khoa_chon.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa_chon.Size = New System.Drawing.Size(94, 22)
        Me.luID_khoa_chon.TabIndex = 121
        '
        'GridView2
        '
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn46, Me.GridColumn47})
        Me.GridView2.DetailHeight = 303
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsView.ShowAutoFilterRow = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        '
        'GridColumn46
        '
        Me.GridColumn46.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn46.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn46.Caption = "Mã khoa"
        Me.GridColumn46.FieldName = "Ma_khoa"
        Me.GridColumn46.MinWidth = 17
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 0
        Me.GridColumn46.Width = 181
        '
        'GridColumn47
        '
        Me.GridColumn47.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn47.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn47.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn47.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn47.Caption = "Tên khoa"
        Me.GridColumn47.FieldName = "Ten_khoa"
        Me.GridColumn47.MinWidth = 17
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 1
        Me.GridColumn47.Width = 609
        '
        'luID_co_so_chon
        '
        Me.luID_co_so_chon.Location = New System.Drawing.Point(3, 8)
        Me.luID_co_so_chon.Name = "luID_co_so_chon"
        Me.luID_co_so_chon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_co_so_chon.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so_chon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so_chon.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở")})
        Me.luID_co_so_chon.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so_chon.Properties.NullText = "Chọn cơ sở"
        Me.luID_co_so_chon.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so_chon.Size = New System.Drawing.Size(94, 22)
        Me.luID_co_so_chon.TabIndex = 119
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
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.tabLopTinChi)
        Me.TabPane1.Controls.Add(Me.tabDoiTuongThi)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane1.Location = New System.Drawing.Point(0, 0)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabLopTinChi, Me.tabDoiTuongThi})
        Me.TabPane1.RegularSize = New System.Drawing.Size(1213, 543)
        Me.TabPane1.SelectedPage = Me.tabLopTinChi
        Me.TabPane1.Size = New System.Drawing.Size(1213, 543)
        Me.TabPane1.TabIndex = 10
        Me.TabPane1.Text = "TabPane1"
        '
        'tabLopTinChi
        '
        Me.tabLopTinChi.Caption = "Danh sách lớp tín chỉ"
        Me.tabLopTinChi.Controls.Add(Me.SplitDoiTuongThiLopTinChi)
        Me.tabLopTinChi.Name = "tabLopTinChi"
        Me.tabLopTinChi.Size = New System.Drawing.Size(1213, 514)
        '
        'tabDoiTuongThi
        '
        Me.tabDoiTuongThi.Caption = "Danh sách đối tượng thi khác"
        Me.tabDoiTuongThi.Controls.Add(Me.SplitDoiTuongThiKhac)
        Me.tabDoiTuongThi.Name = "tabDoiTuongThi"
        Me.tabDoiTuongThi.Size = New System.Drawing.Size(1213, 514)
        '
        'SplitDoiTuongThiKhac
        '
        Me.SplitDoiTuongThiKhac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitDoiTuongThiKhac.Location = New System.Drawing.Point(0, 0)
        Me.SplitDoiTuongThiKhac.Name = "SplitDoiTuongThiKhac"
        '
        'SplitDoiTuongThiKhac.Panel1
        '
        Me.SplitDoiTuongThiKhac.Panel1.Text = "Panel1"
        '
        'SplitDoiTuongThiKhac.Panel2
        '
        Me.SplitDoiTuongThiKhac.Panel2.Text = "Panel2"
        Me.SplitDoiTuongThiKhac.Size = New System.Drawing.Size(1213, 514)
        Me.SplitDoiTuongThiKhac.SplitterPosition = 602
        Me.SplitDoiTuongThiKhac.TabIndex = 0
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.DropDownButton1.Appearance.Options.UseFont = True
        Me.DropDownButton1.Location = New System.Drawing.Point(531, 7)
        Me.DropDownButton1.MenuManager = Me.BarManager1
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(73, 23)
        Me.DropDownButton1.TabIndex = 123
        Me.DropDownButton1.Text = "Cài đặt"
        '
        'PopupMenu3
        '
        Me.PopupMenu3.Manager = Me.BarManager1
        Me.PopupMenu3.Name = "PopupMenu3"
        '
        'lorlaVia_ChonMon
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1213, 543)
        Me.Controls.Add(Me.TabPane1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_ChonMon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chọn môn thi"
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitDoiTuongThiLopTinChi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitDoiTuongThiLopTinChi.ResumeLayout(False)
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SidePanel1.ResumeLayout(False)
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SidePanel2.ResumeLayout(False)
        CType(Me.grcDanhSachChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_bm_chon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot_chon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa_chon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so_chon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.tabLopTinChi.ResumeLayout(False)
        Me.tabDoiTuongThi.ResumeLayout(False)
        CType(Me.SplitDoiTuongThiKhac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitDoiTuongThiKhac.ResumeLayout(False)
        CType(Me.PopupMenu3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
