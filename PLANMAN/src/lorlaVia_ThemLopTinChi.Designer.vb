Partial Class lorlaVia_ThemLopTinChi
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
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
        Me.luMonHoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grvMonHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SpTong = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachLopSuKien = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachLopSuKien = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.girdMon = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn25 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn13 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn15 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.tabLopHocPhan = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn16 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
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
        Me.GridColumn33 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luTuTuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn34 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.luDenTuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnThemSk = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnXoaSk = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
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
        Me.txtTienToLopTc = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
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
        Me.SuspendLayout()
        '
        'luMonHoc
        '
        Me.luMonHoc.EditValue = ""
        Me.luMonHoc.Location = New System.Drawing.Point(304, 36)
        Me.luMonHoc.Margin = New System.Windows.Forms.Padding(4)
        Me.luMonHoc.Name = "luMonHoc"
        Me.luMonHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luMonHoc.Properties.Appearance.Options.UseFont = True
        Me.luMonHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luMonHoc.Properties.NullText = ""
        Me.luMonHoc.Properties.PopupView = Me.grvMonHoc
        Me.luMonHoc.Size = New System.Drawing.Size(342, 24)
        Me.luMonHoc.TabIndex = 114
        '
        'grvMonHoc
        '
        Me.grvMonHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8})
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
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 78
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Tên môn"
        Me.GridColumn2.FieldName = "Ten_mon"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 152
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Bộ môn"
        Me.GridColumn3.FieldName = "Bo_mon"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        Me.GridColumn3.Width = 78
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Số tín chỉ"
        Me.GridColumn4.FieldName = "So_hoc_trinh"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 78
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Số tín lý thuyêt"
        Me.GridColumn5.FieldName = "So_hoc_trinh_ly_thuyet"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 78
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Số tín thực hành"
        Me.GridColumn6.FieldName = "So_hoc_trinh_thuc_hanh"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        Me.GridColumn6.Width = 78
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Số tiết thực hành"
        Me.GridColumn7.FieldName = "Thuc_hanh"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        Me.GridColumn7.Width = 82
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Số tiết lý thuyết"
        Me.GridColumn8.FieldName = "Ly_thuyet"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 7
        Me.GridColumn8.Width = 91
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(238, 39)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 17)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "Môn học:"
        '
        'SpTong
        '
        Me.SpTong.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SpTong.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SpTong.Location = New System.Drawing.Point(2, 67)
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
        Me.SpTong.Size = New System.Drawing.Size(1330, 425)
        Me.SpTong.SplitterPosition = 324
        Me.SpTong.TabIndex = 115
        Me.SpTong.Text = "SplitContainerControl1"
        '
        'grcDanhSachLopSuKien
        '
        Me.grcDanhSachLopSuKien.AllowDrop = True
        Me.grcDanhSachLopSuKien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachLopSuKien.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachLopSuKien.MainView = Me.grvDanhSachLopSuKien
        Me.grcDanhSachLopSuKien.Name = "grcDanhSachLopSuKien"
        Me.grcDanhSachLopSuKien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnThemSk, Me.btnXoaSk, Me.btnThemLop, Me.btnXoaLop, Me.luTuTuan, Me.luDenTuan, Me.btnThemLopThucHanh, Me.luThu, Me.luTiet})
        Me.grcDanhSachLopSuKien.Size = New System.Drawing.Size(1000, 417)
        Me.grcDanhSachLopSuKien.TabIndex = 0
        Me.grcDanhSachLopSuKien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachLopSuKien})
        '
        'grvDanhSachLopSuKien
        '
        Me.grvDanhSachLopSuKien.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.girdMon, Me.tabLopHocPhan, Me.tabSuKien})
        Me.grvDanhSachLopSuKien.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.GridColumn25, Me.GridColumn26, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.BandedGridColumn12, Me.BandedGridColumn13, Me.BandedGridColumn14, Me.BandedGridColumn15, Me.BandedGridColumn16})
        Me.grvDanhSachLopSuKien.GridControl = Me.grcDanhSachLopSuKien
        Me.grvDanhSachLopSuKien.GroupCount = 1
        Me.grvDanhSachLopSuKien.Name = "grvDanhSachLopSuKien"
        Me.grvDanhSachLopSuKien.OptionsBehavior.AllowGroupExpandAnimation = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvDanhSachLopSuKien.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachLopSuKien.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachLopSuKien.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachLopSuKien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BandedGridColumn3, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'girdMon
        '
        Me.girdMon.AppearanceHeader.Options.UseTextOptions = True
        Me.girdMon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.girdMon.Caption = "Môn"
        Me.girdMon.Columns.Add(Me.GridColumn25)
        Me.girdMon.Columns.Add(Me.GridColumn26)
        Me.girdMon.Columns.Add(Me.BandedGridColumn12)
        Me.girdMon.Columns.Add(Me.BandedGridColumn13)
        Me.girdMon.Columns.Add(Me.BandedGridColumn15)
        Me.girdMon.Name = "girdMon"
        Me.girdMon.VisibleIndex = 0
        Me.girdMon.Width = 315
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Ký hiệu"
        Me.GridColumn25.FieldName = "Ky_hieu"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.Width = 44
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Tên môn"
        Me.GridColumn26.FieldName = "Ten_mon"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.Width = 46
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
        '
        'BandedGridColumn15
        '
        Me.BandedGridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn15.Caption = "Tổng tiết"
        Me.BandedGridColumn15.FieldName = "Tong_tiet"
        Me.BandedGridColumn15.Name = "BandedGridColumn15"
        Me.BandedGridColumn15.Visible = True
        '
        'tabLopHocPhan
        '
        Me.tabLopHocPhan.AppearanceHeader.Options.UseTextOptions = True
        Me.tabLopHocPhan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabLopHocPhan.Caption = "Lớp học phần"
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn14)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn28)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn6)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn29)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn30)
        Me.tabLopHocPhan.Columns.Add(Me.GridColumn31)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn16)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn4)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn5)
        Me.tabLopHocPhan.Columns.Add(Me.BandedGridColumn9)
        Me.tabLopHocPhan.Name = "tabLopHocPhan"
        Me.tabLopHocPhan.VisibleIndex = 1
        Me.tabLopHocPhan.Width = 487
        '
        'BandedGridColumn14
        '
        Me.BandedGridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn14.Caption = "Chọn"
        Me.BandedGridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn14.FieldName = "Chon"
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn14.Visible = True
        Me.BandedGridColumn14.Width = 42
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Tên lớp học phần"
        Me.GridColumn28.FieldName = "Ten_lop_hp"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.Width = 44
        '
        'BandedGridColumn6
        '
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
        'BandedGridColumn16
        '
        Me.BandedGridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn16.Caption = "Tổng tiết đã xếp"
        Me.BandedGridColumn16.FieldName = "Tong_tiet_da_xep"
        Me.BandedGridColumn16.Name = "BandedGridColumn16"
        Me.BandedGridColumn16.Visible = True
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.BandedGridColumn4.AppearanceHeader.Options.UseFont = True
        Me.BandedGridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.Caption = "Thêm"
        Me.BandedGridColumn4.ColumnEdit = Me.btnThemLop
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
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn9.Visible = True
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
        Me.tabSuKien.Columns.Add(Me.GridColumn36)
        Me.tabSuKien.Columns.Add(Me.GridColumn38)
        Me.tabSuKien.Columns.Add(Me.GridColumn39)
        Me.tabSuKien.Columns.Add(Me.GridColumn40)
        Me.tabSuKien.Columns.Add(Me.GridColumn33)
        Me.tabSuKien.Columns.Add(Me.GridColumn34)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn7)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn8)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn1)
        Me.tabSuKien.Columns.Add(Me.BandedGridColumn2)
        Me.tabSuKien.Name = "tabSuKien"
        Me.tabSuKien.VisibleIndex = 2
        Me.tabSuKien.Width = 589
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
        Me.GridColumn35.Caption = "Mã cán bộ"
        Me.GridColumn35.FieldName = "Ma_cb"
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.OptionsColumn.AllowEdit = False
        Me.GridColumn35.OptionsColumn.ReadOnly = True
        Me.GridColumn35.Visible = True
        Me.GridColumn35.Width = 43
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "Họ tên"
        Me.GridColumn36.FieldName = "Ho_ten"
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.OptionsColumn.AllowEdit = False
        Me.GridColumn36.OptionsColumn.ReadOnly = True
        Me.GridColumn36.Visible = True
        Me.GridColumn36.Width = 43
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
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "Lớp"
        Me.BandedGridColumn3.FieldName = "Ten_lop_hp"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.Visible = True
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.Caption = "ID_phong"
        Me.BandedGridColumn10.FieldName = "ID_phong"
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.Caption = "ID_cb"
        Me.BandedGridColumn11.FieldName = "ID_cb"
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
        Me.tabThongTin.RegularSize = New System.Drawing.Size(324, 425)
        Me.tabThongTin.SelectedPage = Me.tab_GiaoVien
        Me.tabThongTin.Size = New System.Drawing.Size(324, 425)
        Me.tabThongTin.TabIndex = 16
        Me.tabThongTin.Text = "Giáo viên"
        '
        'tab_GiaoVien
        '
        Me.tab_GiaoVien.Caption = "Giáo viên"
        Me.tab_GiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tab_GiaoVien.Controls.Add(Me.ckGiaoVien)
        Me.tab_GiaoVien.Name = "tab_GiaoVien"
        Me.tab_GiaoVien.Size = New System.Drawing.Size(324, 396)
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(3, 28)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(300, 352)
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
        Me.tab_PhongHoc.Size = New System.Drawing.Size(306, 380)
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(306, 380)
        Me.grcPhongHoc.TabIndex = 10
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn9, Me.GridColumn10, Me.GridColumn12, Me.GridColumn13})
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
        Me.GridColumn9.Name = "GridColumn9"
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Tên phòng"
        Me.GridColumn10.FieldName = "So_phong"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 0
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Tên nhà"
        Me.GridColumn12.FieldName = "Ten_nha"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 2
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Sức chứa"
        Me.GridColumn13.FieldName = "Suc_chua"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 1
        '
        'tab_phamvi
        '
        Me.tab_phamvi.Caption = "Phạm vi"
        Me.tab_phamvi.Controls.Add(Me.SplitContainerControl1)
        Me.tab_phamvi.Name = "tab_phamvi"
        Me.tab_phamvi.Size = New System.Drawing.Size(324, 396)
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
        Me.SplitContainerControl1.Size = New System.Drawing.Size(324, 396)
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
        Me.grcDaoTao.Size = New System.Drawing.Size(324, 171)
        Me.grcDaoTao.TabIndex = 11
        Me.grcDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTao})
        '
        'grvDaoTao
        '
        Me.grvDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19})
        Me.grvDaoTao.GridControl = Me.grcDaoTao
        Me.grvDaoTao.GroupCount = 2
        Me.grvDaoTao.Name = "grvDaoTao"
        Me.grvDaoTao.OptionsView.AllowCellMerge = True
        Me.grvDaoTao.OptionsView.ShowAutoFilterRow = True
        Me.grvDaoTao.OptionsView.ShowGroupPanel = False
        Me.grvDaoTao.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn15, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn16, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "GridColumn7"
        Me.GridColumn14.FieldName = "ID_dt"
        Me.GridColumn14.Name = "GridColumn14"
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Hệ"
        Me.GridColumn15.FieldName = "Ten_he"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.ReadOnly = True
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 0
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Khóa"
        Me.GridColumn16.FieldName = "Khoa_hoc"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.ReadOnly = True
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 0
        '
        'GridColumn17
        '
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
        Me.GridColumn18.Caption = "Tên lớp"
        Me.GridColumn18.FieldName = "Ten_lop"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.ReadOnly = True
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 1
        '
        'GridColumn19
        '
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
        Me.RepositoryItemButtonEdit_BoChon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(2, DevExpress.XtraEditors.Controls.ButtonPredefines))})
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
        Me.grcDaoTaoChuaChon.Size = New System.Drawing.Size(324, 215)
        Me.grcDaoTaoChuaChon.TabIndex = 12
        Me.grcDaoTaoChuaChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTaoChuaChon})
        '
        'grvDaoTaoChuaChon
        '
        Me.grvDaoTaoChuaChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn27})
        Me.grvDaoTaoChuaChon.GridControl = Me.grcDaoTaoChuaChon
        Me.grvDaoTaoChuaChon.GroupCount = 1
        Me.grvDaoTaoChuaChon.Name = "grvDaoTaoChuaChon"
        Me.grvDaoTaoChuaChon.OptionsView.AllowCellMerge = True
        Me.grvDaoTaoChuaChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDaoTaoChuaChon.OptionsView.ShowGroupPanel = False
        Me.grvDaoTaoChuaChon.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn21, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "GridColumn7"
        Me.GridColumn20.FieldName = "ID_dt"
        Me.GridColumn20.Name = "GridColumn20"
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Hệ"
        Me.GridColumn21.FieldName = "Ten_he"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.ReadOnly = True
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 0
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Khóa"
        Me.GridColumn22.FieldName = "Khoa_hoc"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.ReadOnly = True
        Me.GridColumn22.Tag = "Ten_he"
        '
        'GridColumn23
        '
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
        Me.GridColumn24.Caption = "Tên lớp"
        Me.GridColumn24.FieldName = "Ten_lop"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.ReadOnly = True
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 1
        '
        'GridColumn27
        '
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
        Me.RepositoryItemButtonEdit_Chon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(4, DevExpress.XtraEditors.Controls.ButtonPredefines))})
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
        Me.tab_KeHoachTuan.Size = New System.Drawing.Size(324, 396)
        '
        'txtFilterNgay
        '
        Me.txtFilterNgay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilterNgay.Location = New System.Drawing.Point(0, 3)
        Me.txtFilterNgay.Name = "txtFilterNgay"
        Me.txtFilterNgay.Size = New System.Drawing.Size(324, 21)
        Me.txtFilterNgay.TabIndex = 12
        Me.txtFilterNgay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grcKeHoachTuan
        '
        Me.grcKeHoachTuan.AllowDrop = True
        Me.grcKeHoachTuan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcKeHoachTuan.Location = New System.Drawing.Point(3, 25)
        Me.grcKeHoachTuan.MainView = Me.grvKeHoachTuan
        Me.grcKeHoachTuan.Name = "grcKeHoachTuan"
        Me.grcKeHoachTuan.Size = New System.Drawing.Size(321, 371)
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
        Me.GridColumn42.VisibleIndex = 0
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
        Me.GridColumn43.VisibleIndex = 1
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
        Me.GridColumn44.VisibleIndex = 2
        Me.GridColumn44.Width = 239
        '
        'btnTai
        '
        Me.btnTai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTai.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTai.Appearance.Options.UseFont = True
        Me.btnTai.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnTai.Location = New System.Drawing.Point(1095, 6)
        Me.btnTai.Name = "btnTai"
        Me.btnTai.Size = New System.Drawing.Size(75, 23)
        Me.btnTai.TabIndex = 116
        Me.btnTai.Text = "Tải"
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLuu.Appearance.Options.UseFont = True
        Me.btnLuu.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnLuu.Location = New System.Drawing.Point(1176, 6)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 23)
        Me.btnLuu.TabIndex = 116
        Me.btnLuu.Text = "Lưu"
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThoat.Appearance.Options.UseFont = True
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Close
        Me.btnThoat.Location = New System.Drawing.Point(1257, 6)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 23)
        Me.btnThoat.TabIndex = 116
        Me.btnThoat.Text = "Thoát"
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(61, 5)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.NullText = ""
        Me.luID_he.Size = New System.Drawing.Size(169, 24)
        Me.luID_he.TabIndex = 117
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 17)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Hệ:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(238, 9)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 17)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Khoa:"
        '
        'luID_khoa
        '
        Me.luID_khoa.Location = New System.Drawing.Point(304, 5)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.NullText = ""
        Me.luID_khoa.Size = New System.Drawing.Size(181, 24)
        Me.luID_khoa.TabIndex = 117
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(505, 10)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 17)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "Khóa học:"
        '
        'luKhoa_hoc
        '
        Me.luKhoa_hoc.Location = New System.Drawing.Point(576, 6)
        Me.luKhoa_hoc.Name = "luKhoa_hoc"
        Me.luKhoa_hoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luKhoa_hoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoa_hoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoa_hoc.Properties.NullText = ""
        Me.luKhoa_hoc.Size = New System.Drawing.Size(70, 24)
        Me.luKhoa_hoc.TabIndex = 117
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(664, 8)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 17)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = "Chuyên ngành:"
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(773, 5)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.NullText = ""
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(181, 24)
        Me.luID_chuyen_nganh.TabIndex = 117
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 39)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 17)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Cơ sở:"
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(61, 35)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Tên cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dia_chi", "Địa chỉ")})
        Me.luID_co_so.Properties.DisplayMember = "Ten_co_so"
        Me.luID_co_so.Properties.NullText = ""
        Me.luID_co_so.Properties.ValueMember = "ID_co_so"
        Me.luID_co_so.Size = New System.Drawing.Size(169, 24)
        Me.luID_co_so.TabIndex = 117
        '
        'txtTienToLopTc
        '
        Me.txtTienToLopTc.Location = New System.Drawing.Point(773, 35)
        Me.txtTienToLopTc.Name = "txtTienToLopTc"
        Me.txtTienToLopTc.Size = New System.Drawing.Size(181, 25)
        Me.txtTienToLopTc.TabIndex = 118
        Me.txtTienToLopTc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(664, 39)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 17)
        Me.Label7.TabIndex = 113
        Me.Label7.Text = "Tiền tố lớp tc:"
        '
        'lorlaVia_ThemLopTinChi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1335, 493)
        Me.Controls.Add(Me.txtTienToLopTc)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luKhoa_hoc)
        Me.Controls.Add(Me.luID_khoa)
        Me.Controls.Add(Me.luID_co_so)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.btnLuu)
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
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_ThemLopTinChi"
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
