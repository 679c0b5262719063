Partial Class lorlaVia_GanCanBoCoiThiDuKien
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grcDanhSachKhaiBao = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachKhaiBao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnAdd = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitContainerControlPhanCanBo = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkHienThiGvKhoa = New System.Windows.Forms.CheckBox()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_cb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaCanBo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_bm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tabPhanCanBoCoiThi = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.tabTongHop = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcTongHopGanCanBo = New DevExpress.XtraGrid.GridControl()
        Me.grvTongHopGanCanBo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSoLuong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.tabPhanCanBoCoiThiKhoa = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnTai = New DevExpress.XtraEditors.SimpleButton()
        Me.btnXuatExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnRenewCaThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThietLapTruongHienThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatTemplateExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnImportCanBoDuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnDanhSachCanBoCoiThiDuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.DropDownButton2 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenuIn = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachKhaiBao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachKhaiBao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlPhanCanBo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlPhanCanBo.SuspendLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.tabPhanCanBoCoiThi.SuspendLayout()
        Me.tabTongHop.SuspendLayout()
        CType(Me.grcTongHopGanCanBo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvTongHopGanCanBo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPhanCanBoCoiThiKhoa.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(169, 4)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày")})
        Me.luNamHoc.Properties.DisplayMember = "Nam_hoc"
        Me.luNamHoc.Properties.NullText = ""
        Me.luNamHoc.Properties.ValueMember = "Nam_hoc"
        Me.luNamHoc.Size = New System.Drawing.Size(89, 22)
        Me.luNamHoc.TabIndex = 124
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(52, 4)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Properties.NullText = ""
        Me.luHocKy.Size = New System.Drawing.Size(37, 22)
        Me.luHocKy.TabIndex = 125
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(308, 4)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot_thi", "Đợt thi", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Center, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta", "Mô tả", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Ten_dot"
        Me.luDot.Properties.NullText = "Chọn đợt"
        Me.luDot.Properties.ValueMember = "ID_dot_thi"
        Me.luDot.Size = New System.Drawing.Size(172, 22)
        Me.luDot.TabIndex = 127
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(279, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 15)
        Me.Label3.TabIndex = 126
        Me.Label3.Text = "Đợt"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(110, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "Năm học"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "Học kỳ"
        '
        'grcDanhSachKhaiBao
        '
        Me.grcDanhSachKhaiBao.AllowDrop = True
        Me.grcDanhSachKhaiBao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachKhaiBao.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachKhaiBao.MainView = Me.grvDanhSachKhaiBao
        Me.grcDanhSachKhaiBao.Name = "grcDanhSachKhaiBao"
        Me.grcDanhSachKhaiBao.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnAdd, Me.btnDelete})
        Me.grcDanhSachKhaiBao.Size = New System.Drawing.Size(840, 446)
        Me.grcDanhSachKhaiBao.TabIndex = 128
        Me.grcDanhSachKhaiBao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachKhaiBao})
        '
        'grvDanhSachKhaiBao
        '
        Me.grvDanhSachKhaiBao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn10, Me.GridColumn12, Me.GridColumn17, Me.GridColumn19, Me.GridColumn9, Me.GridColumn22, Me.GridColumn8})
        Me.grvDanhSachKhaiBao.GridControl = Me.grcDanhSachKhaiBao
        Me.grvDanhSachKhaiBao.Name = "grvDanhSachKhaiBao"
        Me.grvDanhSachKhaiBao.OptionsView.AllowCellMerge = True
        Me.grvDanhSachKhaiBao.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachKhaiBao.OptionsView.ShowGroupedColumns = True
        Me.grvDanhSachKhaiBao.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachKhaiBao.OptionsView.ShowViewCaption = True
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Tên hệ"
        Me.GridColumn1.FieldName = "Ten_he"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Width = 118
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Tên đơn vị"
        Me.GridColumn2.FieldName = "Ten_dv"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 4
        Me.GridColumn2.Width = 118
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Ngày thi"
        Me.GridColumn3.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn3.FieldName = "Ngay_thi"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        Me.GridColumn3.Width = 118
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Tiết"
        Me.GridColumn4.FieldName = "TietDisplay"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        Me.GridColumn4.Width = 118
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Mã cán bộ"
        Me.GridColumn5.FieldName = "Ma_cb"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        Me.GridColumn5.Width = 118
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Họ tên cán bộ"
        Me.GridColumn6.FieldName = "Ho_ten"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 6
        Me.GridColumn6.Width = 127
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Add"
        Me.GridColumn7.ColumnEdit = Me.btnAdd
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn7.OptionsColumn.FixedWidth = True
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 7
        Me.GridColumn7.Width = 50
        '
        'btnAdd
        '
        Me.btnAdd.AutoHeight = False
        ImageOptions1.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnAdd.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, ImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Bộ môn"
        Me.GridColumn10.FieldName = "Bo_mon"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Width = 64
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Delete"
        Me.GridColumn12.ColumnEdit = Me.btnDelete
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn12.OptionsColumn.FixedWidth = True
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 8
        Me.GridColumn12.Width = 50
        '
        'btnDelete
        '
        Me.btnDelete.AutoHeight = False
        ImageOptions2.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.btnDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, ImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Buổi thi"
        Me.GridColumn17.FieldName = "Ten_ca"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 1
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Giờ bắt đầu"
        Me.GridColumn19.FieldName = "Gio_bat_dau"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 3
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "ID_gan_cb"
        Me.GridColumn9.FieldName = "ID_gan_cb"
        Me.GridColumn9.Name = "GridColumn9"
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "ID_gan_du_kien"
        Me.GridColumn22.FieldName = "ID_gan_du_kien"
        Me.GridColumn22.Name = "GridColumn22"
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "ID_gan_cb_ct"
        Me.GridColumn8.FieldName = "ID_gan_cb_ct"
        Me.GridColumn8.Name = "GridColumn8"
        '
        'SplitContainerControlPhanCanBo
        '
        Me.SplitContainerControlPhanCanBo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlPhanCanBo.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControlPhanCanBo.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlPhanCanBo.Name = "SplitContainerControlPhanCanBo"
        '
        'SplitContainerControlPhanCanBo.Panel1
        '
        Me.SplitContainerControlPhanCanBo.Panel1.Controls.Add(Me.grcDanhSachKhaiBao)
        Me.SplitContainerControlPhanCanBo.Panel1.Text = "Panel1"
        '
        'SplitContainerControlPhanCanBo.Panel2
        '
        Me.SplitContainerControlPhanCanBo.Panel2.Controls.Add(Me.chkHienThiGvKhoa)
        Me.SplitContainerControlPhanCanBo.Panel2.Controls.Add(Me.grcGiaoVien)
        Me.SplitContainerControlPhanCanBo.Panel2.Text = "Panel2"
        Me.SplitContainerControlPhanCanBo.Size = New System.Drawing.Size(1148, 446)
        Me.SplitContainerControlPhanCanBo.SplitterPosition = 298
        Me.SplitContainerControlPhanCanBo.TabIndex = 129
        '
        'chkHienThiGvKhoa
        '
        Me.chkHienThiGvKhoa.AutoSize = True
        Me.chkHienThiGvKhoa.Location = New System.Drawing.Point(2, 4)
        Me.chkHienThiGvKhoa.Name = "chkHienThiGvKhoa"
        Me.chkHienThiGvKhoa.Size = New System.Drawing.Size(139, 17)
        Me.chkHienThiGvKhoa.TabIndex = 12
        Me.chkHienThiGvKhoa.Text = "Lọc giáo viên theo khoa"
        Me.chkHienThiGvKhoa.UseVisualStyleBackColor = True
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(2, 27)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(295, 419)
        Me.grcGiaoVien.TabIndex = 11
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
        Me.colMaCanBo.AppearanceCell.Options.UseTextOptions = True
        Me.colMaCanBo.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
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
        Me.colHoTen.AppearanceCell.Options.UseTextOptions = True
        Me.colHoTen.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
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
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Bộ môn"
        Me.GridColumn11.FieldName = "Bo_mon"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        '
        'TabPane1
        '
        Me.TabPane1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabPane1.Controls.Add(Me.tabPhanCanBoCoiThi)
        Me.TabPane1.Controls.Add(Me.tabTongHop)
        Me.TabPane1.Controls.Add(Me.tabPhanCanBoCoiThiKhoa)
        Me.TabPane1.Location = New System.Drawing.Point(6, 32)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabPhanCanBoCoiThiKhoa, Me.tabPhanCanBoCoiThi, Me.tabTongHop})
        Me.TabPane1.RegularSize = New System.Drawing.Size(1148, 475)
        Me.TabPane1.SelectedPage = Me.tabPhanCanBoCoiThiKhoa
        Me.TabPane1.Size = New System.Drawing.Size(1148, 475)
        Me.TabPane1.TabIndex = 130
        Me.TabPane1.Text = "TabPane1"
        '
        'tabPhanCanBoCoiThi
        '
        Me.tabPhanCanBoCoiThi.Caption = "Phân cán bộ coi thi dự kiến"
        Me.tabPhanCanBoCoiThi.Controls.Add(Me.SplitContainerControlPhanCanBo)
        Me.tabPhanCanBoCoiThi.Name = "tabPhanCanBoCoiThi"
        Me.tabPhanCanBoCoiThi.Size = New System.Drawing.Size(1148, 446)
        '
        'tabTongHop
        '
        Me.tabTongHop.Caption = "Tổng hợp"
        Me.tabTongHop.Controls.Add(Me.grcTongHopGanCanBo)
        Me.tabTongHop.Name = "tabTongHop"
        Me.tabTongHop.Size = New System.Drawing.Size(1148, 446)
        '
        'grcTongHopGanCanBo
        '
        Me.grcTongHopGanCanBo.AllowDrop = True
        Me.grcTongHopGanCanBo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcTongHopGanCanBo.Location = New System.Drawing.Point(0, 0)
        Me.grcTongHopGanCanBo.MainView = Me.grvTongHopGanCanBo
        Me.grcTongHopGanCanBo.Name = "grcTongHopGanCanBo"
        Me.grcTongHopGanCanBo.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.RepositoryItemButtonEdit2})
        Me.grcTongHopGanCanBo.Size = New System.Drawing.Size(1148, 446)
        Me.grcTongHopGanCanBo.TabIndex = 129
        Me.grcTongHopGanCanBo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvTongHopGanCanBo})
        '
        'grvTongHopGanCanBo
        '
        Me.grvTongHopGanCanBo.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.colSoLuong, Me.GridColumn18, Me.GridColumn20, Me.GridColumn21, Me.GridColumn23})
        Me.grvTongHopGanCanBo.GridControl = Me.grcTongHopGanCanBo
        Me.grvTongHopGanCanBo.GroupCount = 1
        Me.grvTongHopGanCanBo.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "So_luong", Me.colSoLuong, "Tổng:  {0}")})
        Me.grvTongHopGanCanBo.Name = "grvTongHopGanCanBo"
        Me.grvTongHopGanCanBo.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvTongHopGanCanBo.OptionsView.AllowCellMerge = True
        Me.grvTongHopGanCanBo.OptionsView.ShowAutoFilterRow = True
        Me.grvTongHopGanCanBo.OptionsView.ShowGroupedColumns = True
        Me.grvTongHopGanCanBo.OptionsView.ShowGroupPanel = False
        Me.grvTongHopGanCanBo.OptionsView.ShowViewCaption = True
        Me.grvTongHopGanCanBo.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn14, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Tên hệ"
        Me.GridColumn13.FieldName = "Ten_he"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Width = 118
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Tên đơn vị"
        Me.GridColumn14.FieldName = "Ten_dv"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 0
        Me.GridColumn14.Width = 118
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Ngày thi"
        Me.GridColumn15.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn15.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn15.FieldName = "Ngay_thi"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 1
        Me.GridColumn15.Width = 118
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Ca thi"
        Me.GridColumn16.FieldName = "Gio_bat_dau"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 3
        Me.GridColumn16.Width = 118
        '
        'colSoLuong
        '
        Me.colSoLuong.AppearanceCell.Options.UseTextOptions = True
        Me.colSoLuong.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSoLuong.AppearanceHeader.Options.UseTextOptions = True
        Me.colSoLuong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSoLuong.Caption = "Số lượng"
        Me.colSoLuong.FieldName = "So_luong"
        Me.colSoLuong.Name = "colSoLuong"
        Me.colSoLuong.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSoLuong.Visible = True
        Me.colSoLuong.VisibleIndex = 4
        Me.colSoLuong.Width = 118
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Trạng thái"
        Me.GridColumn18.FieldName = "Trang_thai"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 5
        Me.GridColumn18.Width = 127
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "ID_gan_cb_ct"
        Me.GridColumn20.FieldName = "ID_gan_cb_ct"
        Me.GridColumn20.Name = "GridColumn20"
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "ID_gan_cb"
        Me.GridColumn21.FieldName = "ID_gan_cb"
        Me.GridColumn21.Name = "GridColumn21"
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "Buổi thi"
        Me.GridColumn23.FieldName = "Ten_ca"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 2
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        ImageOptions3.Image = My.Resources.Resources.addgroupheader_16x16
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, ImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemButtonEdit2
        '
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        ImageOptions4.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, ImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        Me.RepositoryItemButtonEdit2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'tabPhanCanBoCoiThiKhoa
        '
        Me.tabPhanCanBoCoiThiKhoa.Caption = "Phân số lượng dự kiến"
        Me.tabPhanCanBoCoiThiKhoa.Controls.Add(Me.grcDanhSach)
        Me.tabPhanCanBoCoiThiKhoa.Name = "tabPhanCanBoCoiThiKhoa"
        Me.tabPhanCanBoCoiThiKhoa.Size = New System.Drawing.Size(1148, 446)
        '
        'grcDanhSach
        '
        Me.grcDanhSach.AllowDrop = True
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit3, Me.RepositoryItemButtonEdit4})
        Me.grcDanhSach.Size = New System.Drawing.Size(1148, 446)
        Me.grcDanhSach.TabIndex = 129
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsView.AllowCellMerge = True
        Me.grvDanhSach.OptionsView.ColumnAutoWidth = False
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowFooter = True
        Me.grvDanhSach.OptionsView.ShowGroupedColumns = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        '
        'RepositoryItemButtonEdit3
        '
        Me.RepositoryItemButtonEdit3.AutoHeight = False
        ImageOptions5.Image = My.Resources.Resources.addgroupheader_16x16
        Me.RepositoryItemButtonEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, ImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        Me.RepositoryItemButtonEdit3.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemButtonEdit4
        '
        Me.RepositoryItemButtonEdit4.AutoHeight = False
        ImageOptions6.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.RepositoryItemButtonEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, ImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.RepositoryItemButtonEdit4.Name = "RepositoryItemButtonEdit4"
        Me.RepositoryItemButtonEdit4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'btnTai
        '
        Me.btnTai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTai.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnTai.Location = New System.Drawing.Point(835, 4)
        Me.btnTai.Name = "btnTai"
        Me.btnTai.Size = New System.Drawing.Size(75, 23)
        Me.btnTai.TabIndex = 131
        Me.btnTai.Text = "Tải dữ liệu"
        '
        'btnXuatExcel
        '
        Me.btnXuatExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXuatExcel.ImageOptions.Image = My.Resources.Resources.exporttoxlsx_16x16
        Me.btnXuatExcel.Location = New System.Drawing.Point(1078, 4)
        Me.btnXuatExcel.Name = "btnXuatExcel"
        Me.btnXuatExcel.Size = New System.Drawing.Size(75, 23)
        Me.btnXuatExcel.TabIndex = 131
        Me.btnXuatExcel.Text = "Xuất excel"
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.DropDownControl = Me.PopupMenu1
        Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.listbullets_16x16
        Me.DropDownButton1.Location = New System.Drawing.Point(914, 4)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(96, 23)
        Me.DropDownButton1.TabIndex = 132
        Me.DropDownButton1.Text = "Chức năng"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnRenewCaThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThietLapTruongHienThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatTemplateExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnImportCanBoDuKien)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnRenewCaThi
        '
        Me.btnRenewCaThi.Caption = "Quét bổ kiểm tra tính đúng đắn và bổ sung dữ liệu nếu thiếu"
        Me.btnRenewCaThi.Id = 0
        Me.btnRenewCaThi.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnRenewCaThi.Name = "btnRenewCaThi"
        '
        'btnThietLapTruongHienThi
        '
        Me.btnThietLapTruongHienThi.Caption = "Cài đặt trường dữ liệu sử dụng"
        Me.btnThietLapTruongHienThi.Id = 1
        Me.btnThietLapTruongHienThi.ImageOptions.Image = My.Resources.Resources.design_16x16
        Me.btnThietLapTruongHienThi.Name = "btnThietLapTruongHienThi"
        '
        'btnXuatTemplateExcel
        '
        Me.btnXuatTemplateExcel.Caption = "Xuất mẫu template excel cán bộ dự kiến"
        Me.btnXuatTemplateExcel.Id = 2
        Me.btnXuatTemplateExcel.ImageOptions.Image = My.Resources.Resources.exporttoxlsx_16x16
        Me.btnXuatTemplateExcel.Name = "btnXuatTemplateExcel"
        '
        'btnImportCanBoDuKien
        '
        Me.btnImportCanBoDuKien.Caption = "Nhập dữ liệu cán bộ dự kiến từ excel"
        Me.btnImportCanBoDuKien.Id = 3
        Me.btnImportCanBoDuKien.ImageOptions.Image = My.Resources.Resources.up_16x16
        Me.btnImportCanBoDuKien.ImageOptions.LargeImage = My.Resources.Resources.up_32x32
        Me.btnImportCanBoDuKien.Name = "btnImportCanBoDuKien"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnRenewCaThi, Me.btnThietLapTruongHienThi, Me.btnDanhSachCanBoCoiThiDuKien, Me.btnXuatTemplateExcel, Me.btnImportCanBoDuKien})
        Me.BarManager1.MaxItemId = 4
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1155, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 510)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1155, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 510)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1155, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 510)
        '
        'btnDanhSachCanBoCoiThiDuKien
        '
        Me.btnDanhSachCanBoCoiThiDuKien.Caption = "In danh sách cán bộ coi thi dự kiến"
        Me.btnDanhSachCanBoCoiThiDuKien.Id = 1
        Me.btnDanhSachCanBoCoiThiDuKien.ImageOptions.ImageUri.Uri = "Print"
        Me.btnDanhSachCanBoCoiThiDuKien.Name = "btnDanhSachCanBoCoiThiDuKien"
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton2.DropDownControl = Me.PopupMenuIn
        Me.DropDownButton2.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.DropDownButton2.Location = New System.Drawing.Point(1014, 4)
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Size = New System.Drawing.Size(60, 23)
        Me.DropDownButton2.TabIndex = 137
        Me.DropDownButton2.Text = "In"
        '
        'PopupMenuIn
        '
        Me.PopupMenuIn.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnDanhSachCanBoCoiThiDuKien)})
        Me.PopupMenuIn.Manager = Me.BarManager1
        Me.PopupMenuIn.Name = "PopupMenuIn"
        '
        'lorlaVia_GanCanBoCoiThiDuKien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1155, 510)
        Me.Controls.Add(Me.DropDownButton2)
        Me.Controls.Add(Me.DropDownButton1)
        Me.Controls.Add(Me.btnXuatExcel)
        Me.Controls.Add(Me.btnTai)
        Me.Controls.Add(Me.TabPane1)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "lorlaVia_GanCanBoCoiThiDuKien"
        Me.Text = "lorlaVia_GanCanBoCoiThiDuKien"
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachKhaiBao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachKhaiBao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControlPhanCanBo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlPhanCanBo.ResumeLayout(False)
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.tabPhanCanBoCoiThi.ResumeLayout(False)
        Me.tabTongHop.ResumeLayout(False)
        CType(Me.grcTongHopGanCanBo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvTongHopGanCanBo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPhanCanBoCoiThiKhoa.ResumeLayout(False)
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
