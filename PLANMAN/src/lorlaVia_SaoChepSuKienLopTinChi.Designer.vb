<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_SaoChepSuKienLopTinChi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.grcSuKienGoc = New DevExpress.XtraGrid.GridControl()
        Me.grvSuKienGoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTenLop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGiaoVien = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhongHoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_cb_sk = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_phong_sk = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn62 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn78 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.luLopGoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnSaoChepThuTiet = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepTuTuanDenTuan = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepGiaoVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepPhongHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnNhanLichHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.GridLookUpEditLopGoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.chkCheckAllGoc = New System.Windows.Forms.CheckBox()
        Me.luLopDich = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DropDownButton2 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.grcSuKienDich = New DevExpress.XtraGrid.GridControl()
        Me.grvSuKienDich = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkCheckAllDich = New System.Windows.Forms.CheckBox()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSaoChepSoTiet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepAll = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcSuKienGoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvSuKienGoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.luLopGoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luLopDich.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcSuKienDich, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvSuKienDich, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'grcSuKienGoc
        '
        Me.grcSuKienGoc.AllowDrop = True
        Me.grcSuKienGoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcSuKienGoc.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grcSuKienGoc.EmbeddedNavigator.Appearance.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.grcSuKienGoc.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.grcSuKienGoc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grcSuKienGoc.Location = New System.Drawing.Point(3, 61)
        Me.grcSuKienGoc.MainView = Me.grvSuKienGoc
        Me.grcSuKienGoc.Name = "grcSuKienGoc"
        Me.grcSuKienGoc.Size = New System.Drawing.Size(567, 386)
        Me.grcSuKienGoc.TabIndex = 30
        Me.grcSuKienGoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvSuKienGoc})
        '
        'grvSuKienGoc
        '
        Me.grvSuKienGoc.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grvSuKienGoc.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.grvSuKienGoc.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvSuKienGoc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.grvSuKienGoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn26, Me.colTenLop, Me.colGiaoVien, Me.GridColumn10, Me.colPhongHoc, Me.GridColumn11, Me.GridColumn28, Me.GridColumn3, Me.GridColumn12, Me.colID_cb_sk, Me.colID_phong_sk, Me.GridColumn62, Me.GridColumn78})
        Me.grvSuKienGoc.GridControl = Me.grcSuKienGoc
        Me.grvSuKienGoc.GroupCount = 1
        Me.grvSuKienGoc.Name = "grvSuKienGoc"
        Me.grvSuKienGoc.OptionsBehavior.AllowPixelScrolling = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvSuKienGoc.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvSuKienGoc.OptionsDetail.EnableMasterViewMode = False
        Me.grvSuKienGoc.OptionsView.AllowCellMerge = True
        Me.grvSuKienGoc.OptionsView.RowAutoHeight = True
        Me.grvSuKienGoc.OptionsView.ShowAutoFilterRow = True
        Me.grvSuKienGoc.OptionsView.ShowGroupPanel = False
        Me.grvSuKienGoc.OptionsView.ShowViewCaption = True
        Me.grvSuKienGoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn26, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvSuKienGoc.ViewCaption = "DANH SÁCH SỰ KIỆN LỚP TÍN CHỈ GỐC"
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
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
        Me.GridColumn26.FieldName = "Ten_mon"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn26.Tag = "ID_lop_tc"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 0
        '
        'colTenLop
        '
        Me.colTenLop.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colTenLop.AppearanceCell.Options.UseFont = True
        Me.colTenLop.AppearanceHeader.Options.UseTextOptions = True
        Me.colTenLop.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTenLop.Caption = "Tên lớp tín chỉ"
        Me.colTenLop.FieldName = "Ten_lop_hp"
        Me.colTenLop.Name = "colTenLop"
        Me.colTenLop.OptionsColumn.AllowEdit = False
        Me.colTenLop.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.colTenLop.Tag = "ID_lop_tc"
        Me.colTenLop.Visible = True
        Me.colTenLop.VisibleIndex = 1
        Me.colTenLop.Width = 131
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
        Me.colGiaoVien.Visible = True
        Me.colGiaoVien.VisibleIndex = 3
        Me.colGiaoVien.Width = 108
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
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 5
        Me.GridColumn10.Width = 57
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
        Me.colPhongHoc.Visible = True
        Me.colPhongHoc.VisibleIndex = 4
        Me.colPhongHoc.Width = 123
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
        Me.GridColumn11.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 8
        Me.GridColumn11.Width = 37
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
        Me.GridColumn28.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 9
        Me.GridColumn28.Width = 48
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
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 6
        Me.GridColumn3.Width = 44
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
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 7
        Me.GridColumn12.Width = 43
        '
        'colID_cb_sk
        '
        Me.colID_cb_sk.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_cb_sk.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_cb_sk.Caption = "ID_cb"
        Me.colID_cb_sk.FieldName = "ID_cb"
        Me.colID_cb_sk.Name = "colID_cb_sk"
        Me.colID_cb_sk.OptionsColumn.AllowEdit = False
        Me.colID_cb_sk.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colID_cb_sk.OptionsColumn.ReadOnly = True
        '
        'colID_phong_sk
        '
        Me.colID_phong_sk.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_phong_sk.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_phong_sk.Caption = "ID_phong"
        Me.colID_phong_sk.FieldName = "ID_phong"
        Me.colID_phong_sk.Name = "colID_phong_sk"
        Me.colID_phong_sk.OptionsColumn.AllowEdit = False
        Me.colID_phong_sk.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colID_phong_sk.OptionsColumn.ReadOnly = True
        '
        'GridColumn62
        '
        Me.GridColumn62.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn62.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn62.Caption = "Mã cb"
        Me.GridColumn62.FieldName = "Ma_cb"
        Me.GridColumn62.Name = "GridColumn62"
        Me.GridColumn62.OptionsColumn.AllowEdit = False
        Me.GridColumn62.Tag = "Ma_cb"
        Me.GridColumn62.Visible = True
        Me.GridColumn62.VisibleIndex = 2
        Me.GridColumn62.Width = 57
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
        Me.GridColumn78.Width = 48
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 1)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.luLopGoc)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.DropDownButton1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkCheckAllGoc)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcSuKienGoc)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.luLopDich)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.DropDownButton2)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcSuKienDich)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.chkCheckAllDich)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1152, 452)
        Me.SplitContainerControl1.SplitterPosition = 574
        Me.SplitContainerControl1.TabIndex = 31
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'luLopGoc
        '
        Me.luLopGoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luLopGoc.EditValue = ""
        Me.luLopGoc.Location = New System.Drawing.Point(3, 8)
        Me.luLopGoc.MenuManager = Me.BarManager1
        Me.luLopGoc.Name = "luLopGoc"
        Me.luLopGoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luLopGoc.Properties.Appearance.Options.UseFont = True
        Me.luLopGoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.luLopGoc.Properties.PopupView = Me.GridLookUpEditLopGoc
        Me.luLopGoc.Size = New System.Drawing.Size(567, 22)
        Me.luLopGoc.TabIndex = 35
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnSaoChepThuTiet, Me.BarButtonItem2, Me.btnSaoChepTuTuanDenTuan, Me.btnSaoChepGiaoVien, Me.btnSaoChepPhongHoc, Me.btnNhanLichHoc, Me.btnSaoChepSoTiet, Me.btnSaoChepAll})
        Me.BarManager1.MaxItemId = 8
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
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 488)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1155, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 488)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1155, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 488)
        '
        'btnSaoChepThuTiet
        '
        Me.btnSaoChepThuTiet.Caption = "Sao chép thông tin thứ, tiết (tích chọn sự kiện gốc và đích cần thao tác)"
        Me.btnSaoChepThuTiet.Id = 0
        Me.btnSaoChepThuTiet.ImageOptions.ImageUri.Uri = "Copy"
        Me.btnSaoChepThuTiet.Name = "btnSaoChepThuTiet"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Sao chép tiết"
        Me.BarButtonItem2.Id = 1
        Me.BarButtonItem2.ImageOptions.ImageUri.Uri = "ListNumbers"
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'btnSaoChepTuTuanDenTuan
        '
        Me.btnSaoChepTuTuanDenTuan.Caption = "Sao chép thông tin từ tuần, đến tuần (tích chọn sự kiện gốc và đích cần thao tác)"
        Me.btnSaoChepTuTuanDenTuan.Id = 2
        Me.btnSaoChepTuTuanDenTuan.ImageOptions.ImageUri.Uri = "Copy"
        Me.btnSaoChepTuTuanDenTuan.Name = "btnSaoChepTuTuanDenTuan"
        '
        'btnSaoChepGiaoVien
        '
        Me.btnSaoChepGiaoVien.Caption = "Sao chép thông tin giáo viên (tích chọn sự kiện gốc và đích cần thao tác)"
        Me.btnSaoChepGiaoVien.Id = 3
        Me.btnSaoChepGiaoVien.ImageOptions.ImageUri.Uri = "Copy"
        Me.btnSaoChepGiaoVien.Name = "btnSaoChepGiaoVien"
        '
        'btnSaoChepPhongHoc
        '
        Me.btnSaoChepPhongHoc.Caption = "Sao chép thông tin phòng học (tích chọn sự kiện gốc và đích cần thao tác)"
        Me.btnSaoChepPhongHoc.Id = 4
        Me.btnSaoChepPhongHoc.ImageOptions.ImageUri.Uri = "Copy"
        Me.btnSaoChepPhongHoc.Name = "btnSaoChepPhongHoc"
        '
        'btnNhanLichHoc
        '
        Me.btnNhanLichHoc.Caption = "Insert thêm sự kiện học cho lớp đích chỉ định (tích chọn các sự kiện cần thao tác" & _
    ")"
        Me.btnNhanLichHoc.Id = 5
        Me.btnNhanLichHoc.ImageOptions.ImageUri.Uri = "Stretch"
        Me.btnNhanLichHoc.Name = "btnNhanLichHoc"
        '
        'GridLookUpEditLopGoc
        '
        Me.GridLookUpEditLopGoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23})
        Me.GridLookUpEditLopGoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEditLopGoc.Name = "GridLookUpEditLopGoc"
        Me.GridLookUpEditLopGoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEditLopGoc.OptionsSelection.MultiSelect = True
        Me.GridLookUpEditLopGoc.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEditLopGoc.OptionsView.ShowGroupPanel = False
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Ký hiệu"
        Me.GridColumn20.FieldName = "Ky_hieu"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 0
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Tên môn"
        Me.GridColumn21.FieldName = "Ten_mon"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 1
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Tên lớp hp"
        Me.GridColumn22.FieldName = "Ten_lop_hp"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 2
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Số tín chỉ"
        Me.GridColumn23.FieldName = "So_tin_chi"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 3
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.DropDownControl = Me.PopupMenu1
        Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.list_16x16
        Me.DropDownButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.DropDownButton1.Location = New System.Drawing.Point(468, 35)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(102, 21)
        Me.DropDownButton1.TabIndex = 33
        Me.DropDownButton1.Text = "Chức năng"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepThuTiet), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepTuTuanDenTuan), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepGiaoVien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepPhongHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepSoTiet), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepAll), New DevExpress.XtraBars.LinkPersistInfo(Me.btnNhanLichHoc)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'chkCheckAllGoc
        '
        Me.chkCheckAllGoc.AutoSize = True
        Me.chkCheckAllGoc.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCheckAllGoc.Location = New System.Drawing.Point(3, 34)
        Me.chkCheckAllGoc.Name = "chkCheckAllGoc"
        Me.chkCheckAllGoc.Size = New System.Drawing.Size(95, 21)
        Me.chkCheckAllGoc.TabIndex = 32
        Me.chkCheckAllGoc.Text = "Chọn tất cả"
        Me.chkCheckAllGoc.UseVisualStyleBackColor = True
        '
        'luLopDich
        '
        Me.luLopDich.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luLopDich.EditValue = ""
        Me.luLopDich.Location = New System.Drawing.Point(3, 8)
        Me.luLopDich.Name = "luLopDich"
        Me.luLopDich.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luLopDich.Properties.Appearance.Options.UseFont = True
        Me.luLopDich.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.luLopDich.Properties.PopupView = Me.GridView1
        Me.luLopDich.Size = New System.Drawing.Size(567, 22)
        Me.luLopDich.TabIndex = 35
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn24, Me.GridColumn25, Me.GridColumn27, Me.GridColumn29})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Ký hiệu"
        Me.GridColumn24.FieldName = "Ky_hieu"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 0
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Tên môn"
        Me.GridColumn25.FieldName = "Ten_mon"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 1
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Tên lớp hp"
        Me.GridColumn27.FieldName = "Ten_lop_hp"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 2
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Số tín chỉ"
        Me.GridColumn29.FieldName = "So_tin_chi"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 3
        '
        'DropDownButton2
        '
        Me.DropDownButton2.DropDownControl = Me.PopupMenu2
        Me.DropDownButton2.ImageOptions.Image = My.Resources.Resources.Add
        Me.DropDownButton2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.DropDownButton2.Location = New System.Drawing.Point(4, 35)
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Size = New System.Drawing.Size(102, 21)
        Me.DropDownButton2.TabIndex = 33
        Me.DropDownButton2.Text = "Chức năng"
        Me.DropDownButton2.Visible = False
        '
        'PopupMenu2
        '
        Me.PopupMenu2.Manager = Me.BarManager1
        Me.PopupMenu2.Name = "PopupMenu2"
        '
        'grcSuKienDich
        '
        Me.grcSuKienDich.AllowDrop = True
        Me.grcSuKienDich.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcSuKienDich.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grcSuKienDich.EmbeddedNavigator.Appearance.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.grcSuKienDich.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.grcSuKienDich.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grcSuKienDich.Location = New System.Drawing.Point(4, 61)
        Me.grcSuKienDich.MainView = Me.grvSuKienDich
        Me.grcSuKienDich.Name = "grcSuKienDich"
        Me.grcSuKienDich.Size = New System.Drawing.Size(567, 386)
        Me.grcSuKienDich.TabIndex = 33
        Me.grcSuKienDich.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvSuKienDich})
        '
        'grvSuKienDich
        '
        Me.grvSuKienDich.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grvSuKienDich.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.grvSuKienDich.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvSuKienDich.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.grvSuKienDich.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19})
        Me.grvSuKienDich.GridControl = Me.grcSuKienDich
        Me.grvSuKienDich.GroupCount = 1
        Me.grvSuKienDich.Name = "grvSuKienDich"
        Me.grvSuKienDich.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvSuKienDich.OptionsView.AllowCellMerge = True
        Me.grvSuKienDich.OptionsView.RowAutoHeight = True
        Me.grvSuKienDich.OptionsView.ShowAutoFilterRow = True
        Me.grvSuKienDich.OptionsView.ShowGroupPanel = False
        Me.grvSuKienDich.OptionsView.ShowViewCaption = True
        Me.grvSuKienDich.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn4, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvSuKienDich.ViewCaption = "DANH SÁCH SỰ KIỆN LỚP TÍN CHỈ ĐÍCH"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "GridColumn1"
        Me.GridColumn2.FieldName = "ID"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn4.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Tên môn"
        Me.GridColumn4.FieldName = "Ten_mon"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn4.Tag = "ID_lop_tc"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Tên lớp tín chỉ"
        Me.GridColumn5.FieldName = "Ten_lop_hp"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn5.Tag = "ID_lop_tc"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        Me.GridColumn5.Width = 131
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Giáo viên"
        Me.GridColumn6.FieldName = "Ho_ten"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 3
        Me.GridColumn6.Width = 108
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Số tiết"
        Me.GridColumn7.FieldName = "So_tiet"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 5
        Me.GridColumn7.Width = 57
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Phòng học"
        Me.GridColumn8.FieldName = "So_phong"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 4
        Me.GridColumn8.Width = 123
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "TT"
        Me.GridColumn9.FieldName = "Tu_tuan"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn9.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 8
        Me.GridColumn9.Width = 37
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn13.AppearanceCell.Options.UseFont = True
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "ĐT"
        Me.GridColumn13.FieldName = "Den_tuan"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn13.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 9
        Me.GridColumn13.Width = 48
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Thứ"
        Me.GridColumn14.FieldName = "Thu"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 6
        Me.GridColumn14.Width = 44
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Tiết"
        Me.GridColumn15.FieldName = "Tiet"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn15.OptionsColumn.ReadOnly = True
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 7
        Me.GridColumn15.Width = 43
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "ID_cb"
        Me.GridColumn16.FieldName = "ID_cb"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn16.OptionsColumn.ReadOnly = True
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "ID_phong"
        Me.GridColumn17.FieldName = "ID_phong"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn17.OptionsColumn.ReadOnly = True
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Mã cb"
        Me.GridColumn18.FieldName = "Ma_cb"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Tag = "Ma_cb"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 2
        Me.GridColumn18.Width = 57
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Chọn"
        Me.GridColumn19.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn19.FieldName = "Chon"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 0
        Me.GridColumn19.Width = 48
        '
        'chkCheckAllDich
        '
        Me.chkCheckAllDich.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCheckAllDich.AutoSize = True
        Me.chkCheckAllDich.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCheckAllDich.Location = New System.Drawing.Point(475, 36)
        Me.chkCheckAllDich.Name = "chkCheckAllDich"
        Me.chkCheckAllDich.Size = New System.Drawing.Size(95, 21)
        Me.chkCheckAllDich.TabIndex = 32
        Me.chkCheckAllDich.Text = "Chọn tất cả"
        Me.chkCheckAllDich.UseVisualStyleBackColor = True
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Close
        Me.btnThoat.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnThoat.Location = New System.Drawing.Point(1075, 454)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(77, 28)
        Me.btnThoat.TabIndex = 31
        Me.btnThoat.Text = "Thoát"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.CadetBlue
        Me.Label1.Location = New System.Drawing.Point(2, 460)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(447, 15)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "* Lưu ý: Sau khi thao tác xong, vui lòng tải lại dữ liệu để nạp và hiển thị dữ liệu" & _
    " mới"
        '
        'btnSaoChepSoTiet
        '
        Me.btnSaoChepSoTiet.Caption = "Sao chép thông tin số tiết (tích chọn sự kiện gốc và đích cần thao tác)"
        Me.btnSaoChepSoTiet.Id = 6
        Me.btnSaoChepSoTiet.ImageOptions.ImageUri.Uri = "Copy"
        Me.btnSaoChepSoTiet.Name = "btnSaoChepSoTiet"
        '
        'btnSaoChepAll
        '
        Me.btnSaoChepAll.Caption = "Sao chép tất cả thông tin: thứ, tiết, tuần, giáo viên, phòng (tích chọn sự kiện g" & _
    "ốc và đích cần thao tác)"
        Me.btnSaoChepAll.Id = 7
        Me.btnSaoChepAll.ImageOptions.ImageUri.Uri = "Copy"
        Me.btnSaoChepAll.Name = "btnSaoChepAll"
        '
        'lorlaVia_SaoChepSuKienLopTinChi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1155, 488)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_SaoChepSuKienLopTinChi"
        Me.Text = "lorlaVia_SaoChepSuKienLopTinChi"
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcSuKienGoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvSuKienGoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.luLopGoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luLopDich.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcSuKienDich, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvSuKienDich, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grcSuKienGoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvSuKienGoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTenLop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGiaoVien As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhongHoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_cb_sk As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_phong_sk As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn62 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn78 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents chkCheckAllGoc As System.Windows.Forms.CheckBox
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents chkCheckAllDich As System.Windows.Forms.CheckBox
    Friend WithEvents grcSuKienDich As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvSuKienDich As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DropDownButton1 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents DropDownButton2 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents PopupMenu2 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnSaoChepThuTiet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSaoChepTuTuanDenTuan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSaoChepGiaoVien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSaoChepPhongHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnNhanLichHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents luLopGoc As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEditLopGoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luLopDich As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnSaoChepSoTiet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSaoChepAll As DevExpress.XtraBars.BarButtonItem
End Class
