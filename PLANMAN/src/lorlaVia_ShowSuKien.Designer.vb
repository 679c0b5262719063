Imports DevExpress.XtraGrid.Views.Grid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ShowSuKien
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.DragDropEvents1 = New DevExpress.Utils.DragDrop.DragDropEvents(Me.components)
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grvDanhSach.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.BehaviorManager1.SetBehaviors(Me.grvDanhSach, New DevExpress.Utils.Behaviors.Behavior() {DevExpress.Utils.DragDrop.DragDropBehavior.Create(GetType(DevExpress.XtraGrid.Extensions.ColumnViewDragDropSource), True, True, True, True, Me.DragDropEvents1)})
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn26, Me.GridColumn34, Me.colTenLop, Me.colGiaoVien, Me.GridColumn10, Me.colBuoiSo, Me.colPhongHoc, Me.GridColumn11, Me.GridColumn28, Me.GridColumn31, Me.GridColumn3, Me.GridColumn12, Me.GridColumn27, Me.colID_cb_sk, Me.colID_phong_sk, Me.GridColumn41, Me.GridColumn62, Me.GridColumn76, Me.GridColumn77, Me.GridColumn78, Me.GridColumn79, Me.GridColumn83, Me.GridColumn88, Me.GridColumn89, Me.GridColumn90, Me.GridColumn91})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 1
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSach.OptionsBehavior.Editable = False
        Me.grvDanhSach.OptionsBehavior.ReadOnly = True
        Me.grvDanhSach.OptionsSelection.EnableAppearanceHotTrackedRow = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvDanhSach.OptionsView.RowAutoHeight = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn26, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvDanhSach.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ - SỰ KIỆN"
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
        Me.GridColumn26.FieldName = "Ten_mon"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn26.Tag = "ID_lop_tc"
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
        Me.colTenLop.VisibleIndex = 0
        Me.colTenLop.Width = 308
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
        Me.colGiaoVien.VisibleIndex = 1
        Me.colGiaoVien.Width = 175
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
        Me.GridColumn10.OptionsColumn.FixedWidth = True
        Me.GridColumn10.Tag = "ID_lop_tc"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        Me.GridColumn10.Width = 40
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
        Me.colPhongHoc.VisibleIndex = 2
        Me.colPhongHoc.Width = 126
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
        Me.GridColumn11.OptionsColumn.FixedWidth = True
        Me.GridColumn11.Tag = "ID_lop_tc"
        Me.GridColumn11.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 6
        Me.GridColumn11.Width = 40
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
        Me.GridColumn28.OptionsColumn.FixedWidth = True
        Me.GridColumn28.Tag = "ID_lop_tc"
        Me.GridColumn28.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 7
        Me.GridColumn28.Width = 40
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
        Me.GridColumn3.OptionsColumn.FixedWidth = True
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Tag = "ID_lop_tc"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 4
        Me.GridColumn3.Width = 40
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
        Me.GridColumn12.OptionsColumn.FixedWidth = True
        Me.GridColumn12.OptionsColumn.ReadOnly = True
        Me.GridColumn12.Tag = "ID_lop_tc"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 5
        Me.GridColumn12.Width = 40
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
        '
        'grcDanhSach
        '
        Me.grcDanhSach.AllowDrop = True
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grcDanhSach.EmbeddedNavigator.Appearance.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.grcDanhSach.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.grcDanhSach.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1})
        Me.grcDanhSach.Size = New System.Drawing.Size(589, 187)
        Me.grcDanhSach.TabIndex = 1
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'lorlaVia_ShowSuKien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 187)
        Me.Controls.Add(Me.grcDanhSach)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "lorlaVia_ShowSuKien"
        Me.Text = "Sự kiện"
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTenLop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGiaoVien As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBuoiSo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhongHoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colID_cb_sk As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_phong_sk As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn62 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn76 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn77 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn78 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn79 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn83 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn88 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn89 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn90 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn91 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DragDropEvents1 As DevExpress.Utils.DragDrop.DragDropEvents
End Class
