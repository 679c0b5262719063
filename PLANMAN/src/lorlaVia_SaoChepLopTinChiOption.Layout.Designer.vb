Partial Class lorlaVia_SaoChepLopTinChiOption
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.luTu_ky_dang_ky = New DevExpress.XtraEditors.LookUpEdit()
        Me.luTu_hoc_ky = New DevExpress.XtraEditors.LookUpEdit()
        Me.luTu_nam_hoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdTuMonHoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcTuDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvTuDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luTuTiet = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luTuThu = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luTu_tu_tuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luTu_den_tuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabMain = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TuDot = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.DenDot = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.grcDenDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDenDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luDenTiet = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luDenThu = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luDen_tu_tuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luDen_den_tuan = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luDen_nam_hoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luDen_ky_dang_ky = New DevExpress.XtraEditors.LookUpEdit()
        Me.grdDenMonHoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.luDen_hoc_ky = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkTu_chon_tat_ca = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDen_chon_tat_ca = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.luTu_ky_dang_ky.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTu_hoc_ky.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTu_nam_hoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTuMonHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcTuDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvTuDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTuTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTuThu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTu_tu_tuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTu_den_tuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMain.SuspendLayout()
        Me.TuDot.SuspendLayout()
        Me.DenDot.SuspendLayout()
        CType(Me.grcDenDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDenDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDenTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDenThu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDen_tu_tuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDen_den_tuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDen_nam_hoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDen_ky_dang_ky.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDenMonHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDen_hoc_ky.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTu_chon_tat_ca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDen_chon_tat_ca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'luTu_ky_dang_ky
        '
        Me.luTu_ky_dang_ky.Location = New System.Drawing.Point(408, 10)
        Me.luTu_ky_dang_ky.Name = "luTu_ky_dang_ky"
        Me.luTu_ky_dang_ky.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luTu_ky_dang_ky.Properties.Appearance.Options.UseFont = True
        Me.luTu_ky_dang_ky.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTu_ky_dang_ky.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luTu_ky_dang_ky.Properties.DisplayMember = "Dot"
        Me.luTu_ky_dang_ky.Properties.NullText = ""
        Me.luTu_ky_dang_ky.Properties.ValueMember = "Ky_dang_ky"
        Me.luTu_ky_dang_ky.Size = New System.Drawing.Size(77, 24)
        Me.luTu_ky_dang_ky.TabIndex = 257
        '
        'luTu_hoc_ky
        '
        Me.luTu_hoc_ky.Location = New System.Drawing.Point(79, 10)
        Me.luTu_hoc_ky.Name = "luTu_hoc_ky"
        Me.luTu_hoc_ky.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luTu_hoc_ky.Properties.Appearance.Options.UseFont = True
        Me.luTu_hoc_ky.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTu_hoc_ky.Properties.NullText = ""
        Me.luTu_hoc_ky.Size = New System.Drawing.Size(52, 24)
        Me.luTu_hoc_ky.TabIndex = 255
        '
        'luTu_nam_hoc
        '
        Me.luTu_nam_hoc.Location = New System.Drawing.Point(222, 10)
        Me.luTu_nam_hoc.Name = "luTu_nam_hoc"
        Me.luTu_nam_hoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luTu_nam_hoc.Properties.Appearance.Options.UseFont = True
        Me.luTu_nam_hoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTu_nam_hoc.Properties.NullText = ""
        Me.luTu_nam_hoc.Size = New System.Drawing.Size(122, 24)
        Me.luTu_nam_hoc.TabIndex = 256
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 20)
        Me.Label3.TabIndex = 253
        Me.Label3.Text = "Học kỳ:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(156, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 20)
        Me.Label4.TabIndex = 254
        Me.Label4.Text = "Năm học:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(370, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 20)
        Me.Label2.TabIndex = 252
        Me.Label2.Text = "Đợt:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(516, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 20)
        Me.Label1.TabIndex = 253
        Me.Label1.Text = "Môn học:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grdTuMonHoc
        '
        Me.grdTuMonHoc.EditValue = "Chọn môn"
        Me.grdTuMonHoc.Location = New System.Drawing.Point(583, 10)
        Me.grdTuMonHoc.Name = "grdTuMonHoc"
        Me.grdTuMonHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.grdTuMonHoc.Properties.Appearance.Options.UseFont = True
        Me.grdTuMonHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.grdTuMonHoc.Properties.DisplayMember = "Ten_mon"
        Me.grdTuMonHoc.Properties.NullText = "Chọn môn"
        Me.grdTuMonHoc.Properties.PopupView = Me.GridLookUpEdit1View
        Me.grdTuMonHoc.Properties.ValueMember = "ID_mon"
        Me.grdTuMonHoc.Size = New System.Drawing.Size(406, 24)
        Me.grdTuMonHoc.TabIndex = 260
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39})
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Ký hiệu"
        Me.GridColumn1.FieldName = "Ky_hieu"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 146
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Tên môn"
        Me.GridColumn2.FieldName = "Ten_mon"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 692
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Số tín chỉ"
        Me.GridColumn3.FieldName = "So_tin_chi"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 178
        '
        'GridColumn37
        '
        Me.GridColumn37.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn37.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn37.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn37.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn37.Caption = "Lý thuyết"
        Me.GridColumn37.FieldName = "Ly_thuyet"
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 3
        '
        'GridColumn38
        '
        Me.GridColumn38.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn38.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn38.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn38.Caption = "Thực hành"
        Me.GridColumn38.FieldName = "Thuc_hanh"
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 4
        '
        'GridColumn39
        '
        Me.GridColumn39.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn39.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn39.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn39.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn39.Caption = "Bài tập"
        Me.GridColumn39.FieldName = "Bai_tap"
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 5
        '
        'grcTuDanhSach
        '
        Me.grcTuDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcTuDanhSach.Location = New System.Drawing.Point(12, 66)
        Me.grcTuDanhSach.MainView = Me.grvTuDanhSach
        Me.grcTuDanhSach.Name = "grcTuDanhSach"
        Me.grcTuDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.luTuThu, Me.luTuTiet, Me.luTu_den_tuan, Me.luTu_tu_tuan})
        Me.grcTuDanhSach.Size = New System.Drawing.Size(1334, 523)
        Me.grcTuDanhSach.TabIndex = 261
        Me.grcTuDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvTuDanhSach})
        '
        'grvTuDanhSach
        '
        Me.grvTuDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18})
        Me.grvTuDanhSach.GridControl = Me.grcTuDanhSach
        Me.grvTuDanhSach.GroupCount = 1
        Me.grvTuDanhSach.Name = "grvTuDanhSach"
        Me.grvTuDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvTuDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvTuDanhSach.OptionsView.ShowGroupedColumns = True
        Me.grvTuDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvTuDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn5, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Chọn"
        Me.GridColumn4.FieldName = "Chon"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.FixedWidth = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        Me.GridColumn4.Width = 50
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Tên lớp tín chỉ"
        Me.GridColumn5.FieldName = "Ten_lop_hp"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 318
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Ký hiệu lớp tín chỉ"
        Me.GridColumn6.FieldName = "Ky_hieu_lop_tc"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 1
        Me.GridColumn6.Width = 211
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Sk"
        Me.GridColumn7.FieldName = "Sk"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.FixedWidth = True
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 3
        Me.GridColumn7.Width = 33
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Tiết"
        Me.GridColumn8.ColumnEdit = Me.luTuTiet
        Me.GridColumn8.FieldName = "Tiet"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.FixedWidth = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 4
        Me.GridColumn8.Width = 50
        '
        'luTuTiet
        '
        Me.luTuTiet.AutoHeight = False
        Me.luTuTiet.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTuTiet.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TietShow", "Tiết"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Gio_bat_dau", "Từ giờ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Gio_ket_thuc", "Đến giờ")})
        Me.luTuTiet.DisplayMember = "TietShow"
        Me.luTuTiet.Name = "luTuTiet"
        Me.luTuTiet.NullText = "Chưa xác định"
        Me.luTuTiet.ValueMember = "Tiet"
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Số tiết"
        Me.GridColumn9.FieldName = "So_tiet"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.FixedWidth = True
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 5
        Me.GridColumn9.Width = 50
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Thứ"
        Me.GridColumn10.ColumnEdit = Me.luTuThu
        Me.GridColumn10.FieldName = "Thu"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.FixedWidth = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 6
        Me.GridColumn10.Width = 50
        '
        'luTuThu
        '
        Me.luTuThu.AutoHeight = False
        Me.luTuThu.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTuThu.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ThuShow", "Thứ")})
        Me.luTuThu.DisplayMember = "ThuShow"
        Me.luTuThu.Name = "luTuThu"
        Me.luTuThu.NullText = "Chưa xác định"
        Me.luTuThu.ValueMember = "Thu"
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Từ năm"
        Me.GridColumn11.FieldName = "Tu_nam"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.FixedWidth = True
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 9
        Me.GridColumn11.Width = 60
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Từ tuần"
        Me.GridColumn12.ColumnEdit = Me.luTu_tu_tuan
        Me.GridColumn12.FieldName = "Tu_tuan"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.FixedWidth = True
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 10
        Me.GridColumn12.Width = 60
        '
        'luTu_tu_tuan
        '
        Me.luTu_tu_tuan.AutoHeight = False
        Me.luTu_tu_tuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTu_tu_tuan.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tuan_thu", "Tuần thứ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luTu_tu_tuan.DisplayMember = "Tuan_thu"
        Me.luTu_tu_tuan.Name = "luTu_tu_tuan"
        Me.luTu_tu_tuan.NullText = "Chọn tuần"
        Me.luTu_tu_tuan.ValueMember = "Tuan_thu"
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Từ ngày"
        Me.GridColumn13.FieldName = "Tu_ngay"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.FixedWidth = True
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 11
        Me.GridColumn13.Width = 100
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Đến năm"
        Me.GridColumn14.FieldName = "Den_nam"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.FixedWidth = True
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 12
        Me.GridColumn14.Width = 60
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Đến tuần"
        Me.GridColumn15.ColumnEdit = Me.luTu_den_tuan
        Me.GridColumn15.FieldName = "Den_tuan"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.FixedWidth = True
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 13
        Me.GridColumn15.Width = 60
        '
        'luTu_den_tuan
        '
        Me.luTu_den_tuan.AutoHeight = False
        Me.luTu_den_tuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTu_den_tuan.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tuan_thu", "Tuần thứ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luTu_den_tuan.DisplayMember = "Tuan_thu"
        Me.luTu_den_tuan.Name = "luTu_den_tuan"
        Me.luTu_den_tuan.ValueMember = "Tuan_thu"
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Đến ngày"
        Me.GridColumn16.FieldName = "Den_ngay"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.FixedWidth = True
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 14
        Me.GridColumn16.Width = 100
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Số phòng"
        Me.GridColumn17.FieldName = "So_phong"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 7
        Me.GridColumn17.Width = 47
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Giáo viên"
        Me.GridColumn18.FieldName = "Ho_ten"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 8
        Me.GridColumn18.Width = 50
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.TuDot)
        Me.TabMain.Controls.Add(Me.DenDot)
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.Location = New System.Drawing.Point(0, 0)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TuDot, Me.DenDot})
        Me.TabMain.RegularSize = New System.Drawing.Size(1358, 630)
        Me.TabMain.SelectedPage = Me.TuDot
        Me.TabMain.Size = New System.Drawing.Size(1358, 630)
        Me.TabMain.TabIndex = 262
        Me.TabMain.Text = "TabPane1"
        '
        'TuDot
        '
        Me.TuDot.Caption = "Từ đợt"
        Me.TuDot.Controls.Add(Me.chkTu_chon_tat_ca)
        Me.TuDot.Controls.Add(Me.luTu_nam_hoc)
        Me.TuDot.Controls.Add(Me.luTu_ky_dang_ky)
        Me.TuDot.Controls.Add(Me.grdTuMonHoc)
        Me.TuDot.Controls.Add(Me.grcTuDanhSach)
        Me.TuDot.Controls.Add(Me.Label2)
        Me.TuDot.Controls.Add(Me.Label4)
        Me.TuDot.Controls.Add(Me.luTu_hoc_ky)
        Me.TuDot.Controls.Add(Me.Label1)
        Me.TuDot.Controls.Add(Me.Label3)
        Me.TuDot.Name = "TuDot"
        Me.TuDot.Size = New System.Drawing.Size(1358, 601)
        '
        'DenDot
        '
        Me.DenDot.Caption = "Đến đợt"
        Me.DenDot.Controls.Add(Me.chkDen_chon_tat_ca)
        Me.DenDot.Controls.Add(Me.btnSave)
        Me.DenDot.Controls.Add(Me.grcDenDanhSach)
        Me.DenDot.Controls.Add(Me.luDen_nam_hoc)
        Me.DenDot.Controls.Add(Me.luDen_ky_dang_ky)
        Me.DenDot.Controls.Add(Me.grdDenMonHoc)
        Me.DenDot.Controls.Add(Me.Label5)
        Me.DenDot.Controls.Add(Me.Label6)
        Me.DenDot.Controls.Add(Me.luDen_hoc_ky)
        Me.DenDot.Controls.Add(Me.Label7)
        Me.DenDot.Controls.Add(Me.Label8)
        Me.DenDot.Name = "DenDot"
        Me.DenDot.Size = New System.Drawing.Size(1358, 601)
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.ImageOptions.Image = My.Resources.Resources.copy_16x16
        Me.btnSave.Location = New System.Drawing.Point(1271, 36)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 24)
        Me.btnSave.TabIndex = 271
        Me.btnSave.Text = "Lưu lại"
        '
        'grcDenDanhSach
        '
        Me.grcDenDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDenDanhSach.Location = New System.Drawing.Point(12, 66)
        Me.grcDenDanhSach.MainView = Me.grvDenDanhSach
        Me.grcDenDanhSach.Name = "grcDenDanhSach"
        Me.grcDenDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.luDenThu, Me.luDenTiet, Me.luDen_tu_tuan, Me.luDen_den_tuan})
        Me.grcDenDanhSach.Size = New System.Drawing.Size(1334, 523)
        Me.grcDenDanhSach.TabIndex = 270
        Me.grcDenDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDenDanhSach})
        '
        'grvDenDanhSach
        '
        Me.grvDenDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36})
        Me.grvDenDanhSach.GridControl = Me.grcDenDanhSach
        Me.grvDenDanhSach.GroupCount = 1
        Me.grvDenDanhSach.Name = "grvDenDanhSach"
        Me.grvDenDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDenDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDenDanhSach.OptionsView.ShowGroupedColumns = True
        Me.grvDenDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDenDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn23, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "Chọn"
        Me.GridColumn22.FieldName = "Chon"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.FixedWidth = True
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 0
        Me.GridColumn22.Width = 50
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "Tên lớp tín chỉ"
        Me.GridColumn23.FieldName = "Ten_lop_hp"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 2
        Me.GridColumn23.Width = 318
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Ký hiệu lớp tín chỉ"
        Me.GridColumn24.FieldName = "Ky_hieu_lop_tc"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 1
        Me.GridColumn24.Width = 211
        '
        'GridColumn25
        '
        Me.GridColumn25.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn25.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn25.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn25.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn25.Caption = "Sk"
        Me.GridColumn25.FieldName = "Sk"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.OptionsColumn.FixedWidth = True
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 3
        Me.GridColumn25.Width = 33
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.Caption = "Tiết"
        Me.GridColumn26.ColumnEdit = Me.luDenTiet
        Me.GridColumn26.FieldName = "Tiet"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.FixedWidth = True
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 4
        Me.GridColumn26.Width = 50
        '
        'luDenTiet
        '
        Me.luDenTiet.AutoHeight = False
        Me.luDenTiet.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDenTiet.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TietShow", "Tiết"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Gio_bat_dau", "Từ giờ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Gio_ket_thuc", "Đến giờ")})
        Me.luDenTiet.DisplayMember = "TietShow"
        Me.luDenTiet.Name = "luDenTiet"
        Me.luDenTiet.NullText = "Chưa xác định"
        Me.luDenTiet.ValueMember = "Tiet"
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.Caption = "Số tiết"
        Me.GridColumn27.FieldName = "So_tiet"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.FixedWidth = True
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 5
        Me.GridColumn27.Width = 50
        '
        'GridColumn28
        '
        Me.GridColumn28.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.Caption = "Thứ"
        Me.GridColumn28.ColumnEdit = Me.luDenThu
        Me.GridColumn28.FieldName = "Thu"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.OptionsColumn.FixedWidth = True
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 6
        Me.GridColumn28.Width = 50
        '
        'luDenThu
        '
        Me.luDenThu.AutoHeight = False
        Me.luDenThu.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDenThu.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ThuShow", "Thứ")})
        Me.luDenThu.DisplayMember = "ThuShow"
        Me.luDenThu.Name = "luDenThu"
        Me.luDenThu.NullText = "Chưa xác định"
        Me.luDenThu.ValueMember = "Thu"
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "Từ năm"
        Me.GridColumn29.FieldName = "Tu_nam"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.OptionsColumn.FixedWidth = True
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 9
        Me.GridColumn29.Width = 60
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "Từ tuần"
        Me.GridColumn30.ColumnEdit = Me.luDen_tu_tuan
        Me.GridColumn30.FieldName = "Tu_tuan"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.OptionsColumn.FixedWidth = True
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 10
        Me.GridColumn30.Width = 60
        '
        'luDen_tu_tuan
        '
        Me.luDen_tu_tuan.AutoHeight = False
        Me.luDen_tu_tuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDen_tu_tuan.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tuan_thu", "Tuần thứ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDen_tu_tuan.DisplayMember = "Tuan_thu"
        Me.luDen_tu_tuan.Name = "luDen_tu_tuan"
        Me.luDen_tu_tuan.ValueMember = "Tuan_thu"
        '
        'GridColumn31
        '
        Me.GridColumn31.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn31.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn31.Caption = "Từ ngày"
        Me.GridColumn31.FieldName = "Tu_ngay"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.OptionsColumn.FixedWidth = True
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 11
        Me.GridColumn31.Width = 100
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.Caption = "Đến năm"
        Me.GridColumn32.FieldName = "Den_nam"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.OptionsColumn.FixedWidth = True
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 12
        Me.GridColumn32.Width = 60
        '
        'GridColumn33
        '
        Me.GridColumn33.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.Caption = "Đến tuần"
        Me.GridColumn33.ColumnEdit = Me.luDen_den_tuan
        Me.GridColumn33.FieldName = "Den_tuan"
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.OptionsColumn.FixedWidth = True
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 13
        Me.GridColumn33.Width = 60
        '
        'luDen_den_tuan
        '
        Me.luDen_den_tuan.AutoHeight = False
        Me.luDen_den_tuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDen_den_tuan.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tuan_thu", "Tuần thứ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDen_den_tuan.DisplayMember = "Tuan_thu"
        Me.luDen_den_tuan.Name = "luDen_den_tuan"
        Me.luDen_den_tuan.NullText = "Chọn tuần"
        Me.luDen_den_tuan.ValueMember = "Tuan_thu"
        '
        'GridColumn34
        '
        Me.GridColumn34.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.Caption = "Đến ngày"
        Me.GridColumn34.FieldName = "Den_ngay"
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.OptionsColumn.FixedWidth = True
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 14
        Me.GridColumn34.Width = 100
        '
        'GridColumn35
        '
        Me.GridColumn35.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn35.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn35.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn35.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn35.Caption = "Số phòng"
        Me.GridColumn35.FieldName = "So_phong"
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 7
        Me.GridColumn35.Width = 47
        '
        'GridColumn36
        '
        Me.GridColumn36.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn36.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn36.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn36.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn36.Caption = "Giáo viên"
        Me.GridColumn36.FieldName = "Ho_ten"
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 8
        Me.GridColumn36.Width = 50
        '
        'luDen_nam_hoc
        '
        Me.luDen_nam_hoc.Location = New System.Drawing.Point(222, 10)
        Me.luDen_nam_hoc.Name = "luDen_nam_hoc"
        Me.luDen_nam_hoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luDen_nam_hoc.Properties.Appearance.Options.UseFont = True
        Me.luDen_nam_hoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDen_nam_hoc.Properties.NullText = ""
        Me.luDen_nam_hoc.Size = New System.Drawing.Size(122, 24)
        Me.luDen_nam_hoc.TabIndex = 267
        '
        'luDen_ky_dang_ky
        '
        Me.luDen_ky_dang_ky.Location = New System.Drawing.Point(408, 10)
        Me.luDen_ky_dang_ky.Name = "luDen_ky_dang_ky"
        Me.luDen_ky_dang_ky.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luDen_ky_dang_ky.Properties.Appearance.Options.UseFont = True
        Me.luDen_ky_dang_ky.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDen_ky_dang_ky.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDen_ky_dang_ky.Properties.DisplayMember = "Dot"
        Me.luDen_ky_dang_ky.Properties.NullText = ""
        Me.luDen_ky_dang_ky.Properties.ValueMember = "Ky_dang_ky"
        Me.luDen_ky_dang_ky.Size = New System.Drawing.Size(77, 24)
        Me.luDen_ky_dang_ky.TabIndex = 268
        '
        'grdDenMonHoc
        '
        Me.grdDenMonHoc.EditValue = "Chọn môn"
        Me.grdDenMonHoc.Location = New System.Drawing.Point(583, 10)
        Me.grdDenMonHoc.Name = "grdDenMonHoc"
        Me.grdDenMonHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.grdDenMonHoc.Properties.Appearance.Options.UseFont = True
        Me.grdDenMonHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.grdDenMonHoc.Properties.DisplayMember = "Ten_mon"
        Me.grdDenMonHoc.Properties.NullText = "Chọn môn"
        Me.grdDenMonHoc.Properties.PopupView = Me.GridView1
        Me.grdDenMonHoc.Properties.ValueMember = "ID_mon"
        Me.grdDenMonHoc.Size = New System.Drawing.Size(406, 24)
        Me.grdDenMonHoc.TabIndex = 269
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn40, Me.GridColumn41, Me.GridColumn42})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Ký hiệu"
        Me.GridColumn19.FieldName = "Ky_hieu"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 0
        Me.GridColumn19.Width = 146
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
        Me.GridColumn20.Width = 692
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Số tín chỉ"
        Me.GridColumn21.FieldName = "So_tin_chi"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 2
        Me.GridColumn21.Width = 178
        '
        'GridColumn40
        '
        Me.GridColumn40.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.Caption = "Lý thuyết"
        Me.GridColumn40.FieldName = "Ly_thuyet"
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 3
        '
        'GridColumn41
        '
        Me.GridColumn41.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn41.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn41.Caption = "Thực hành"
        Me.GridColumn41.FieldName = "Thuc_hanh"
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 4
        '
        'GridColumn42
        '
        Me.GridColumn42.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn42.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn42.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn42.Caption = "Bài tập"
        Me.GridColumn42.FieldName = "Bai_tap"
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 5
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(370, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 20)
        Me.Label5.TabIndex = 262
        Me.Label5.Text = "Đợt:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(156, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 20)
        Me.Label6.TabIndex = 265
        Me.Label6.Text = "Năm học:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'luDen_hoc_ky
        '
        Me.luDen_hoc_ky.Location = New System.Drawing.Point(79, 10)
        Me.luDen_hoc_ky.Name = "luDen_hoc_ky"
        Me.luDen_hoc_ky.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luDen_hoc_ky.Properties.Appearance.Options.UseFont = True
        Me.luDen_hoc_ky.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDen_hoc_ky.Properties.NullText = ""
        Me.luDen_hoc_ky.Size = New System.Drawing.Size(52, 24)
        Me.luDen_hoc_ky.TabIndex = 266
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(516, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 20)
        Me.Label7.TabIndex = 263
        Me.Label7.Text = "Môn học:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 20)
        Me.Label8.TabIndex = 264
        Me.Label8.Text = "Học kỳ:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkTu_chon_tat_ca
        '
        Me.chkTu_chon_tat_ca.Location = New System.Drawing.Point(12, 40)
        Me.chkTu_chon_tat_ca.Name = "chkTu_chon_tat_ca"
        Me.chkTu_chon_tat_ca.Properties.Caption = "Chọn tất cả"
        Me.chkTu_chon_tat_ca.Size = New System.Drawing.Size(103, 20)
        Me.chkTu_chon_tat_ca.TabIndex = 262
        '
        'chkDen_chon_tat_ca
        '
        Me.chkDen_chon_tat_ca.Location = New System.Drawing.Point(12, 40)
        Me.chkDen_chon_tat_ca.Name = "chkDen_chon_tat_ca"
        Me.chkDen_chon_tat_ca.Properties.Caption = "Chọn tất cả"
        Me.chkDen_chon_tat_ca.Size = New System.Drawing.Size(103, 20)
        Me.chkDen_chon_tat_ca.TabIndex = 272
        '
        'lorlaVia_SaoChepLopTinChiOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1358, 630)
        Me.Controls.Add(Me.TabMain)
        Me.Name = "lorlaVia_SaoChepLopTinChiOption"
        Me.Text = "lorlaVia_SaoChepLopTinChiOption"
        CType(Me.luTu_ky_dang_ky.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTu_hoc_ky.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTu_nam_hoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTuMonHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcTuDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvTuDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTuTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTuThu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTu_tu_tuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTu_den_tuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMain.ResumeLayout(False)
        Me.TuDot.ResumeLayout(False)
        Me.DenDot.ResumeLayout(False)
        CType(Me.grcDenDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDenDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDenTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDenThu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDen_tu_tuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDen_den_tuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDen_nam_hoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDen_ky_dang_ky.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDenMonHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDen_hoc_ky.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTu_chon_tat_ca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDen_chon_tat_ca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
