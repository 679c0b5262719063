<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_TachDe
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
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTen_lop_hp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKhoa_hoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lops = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThanhPhanThi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnThemMaDe = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnXoaMaDe = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colTen_mon_full = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnNhapMaDe = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnThemNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChonDanhSach = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBoChonDanhSach = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBoChonNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadNgayKetThuc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLoadNgayKetThuc_ = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCapNhat = New DevExpress.XtraEditors.SimpleButton()
        Me.chkChonTatCa = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachMon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachMon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.chkChonTatCaMon = New System.Windows.Forms.CheckBox()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThemMaDe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoaMaDe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grcDanhSachMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4)
        Me.grcDanhSach.Location = New System.Drawing.Point(2, 30)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Margin = New System.Windows.Forms.Padding(4)
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnThemMaDe, Me.btnXoaMaDe})
        Me.grcDanhSach.Size = New System.Drawing.Size(677, 281)
        Me.grcDanhSach.TabIndex = 4
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTen_lop_hp, Me.colKhoa_hoc, Me.colTen_lops, Me.GridColumn4, Me.GridColumn5, Me.colThanhPhanThi, Me.GridColumn8, Me.GridColumn9, Me.colTen_mon_full})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 1
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSach.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colTen_mon_full, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colTen_lop_hp
        '
        Me.colTen_lop_hp.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_lop_hp.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_lop_hp.Caption = "Tên lớp tín chỉ"
        Me.colTen_lop_hp.FieldName = "Ten_lop_hp"
        Me.colTen_lop_hp.Name = "colTen_lop_hp"
        Me.colTen_lop_hp.OptionsColumn.AllowEdit = False
        Me.colTen_lop_hp.OptionsColumn.ReadOnly = True
        Me.colTen_lop_hp.Visible = True
        Me.colTen_lop_hp.VisibleIndex = 1
        Me.colTen_lop_hp.Width = 127
        '
        'colKhoa_hoc
        '
        Me.colKhoa_hoc.AppearanceCell.Options.UseTextOptions = True
        Me.colKhoa_hoc.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKhoa_hoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colKhoa_hoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKhoa_hoc.Caption = "Khoá học"
        Me.colKhoa_hoc.FieldName = "Khoa_hoc"
        Me.colKhoa_hoc.Name = "colKhoa_hoc"
        Me.colKhoa_hoc.OptionsColumn.AllowEdit = False
        Me.colKhoa_hoc.OptionsColumn.ReadOnly = True
        Me.colKhoa_hoc.Visible = True
        Me.colKhoa_hoc.VisibleIndex = 2
        Me.colKhoa_hoc.Width = 127
        '
        'colTen_lops
        '
        Me.colTen_lops.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_lops.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_lops.Caption = "Phạm vi lớp hành chính"
        Me.colTen_lops.FieldName = "Ten_lops"
        Me.colTen_lops.Name = "colTen_lops"
        Me.colTen_lops.OptionsColumn.AllowEdit = False
        Me.colTen_lops.OptionsColumn.ReadOnly = True
        Me.colTen_lops.Visible = True
        Me.colTen_lops.VisibleIndex = 3
        Me.colTen_lops.Width = 401
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Mã đề"
        Me.GridColumn4.FieldName = "Group"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 5
        Me.GridColumn4.Width = 118
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Chọn"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn5.FieldName = "Chon"
        Me.GridColumn5.MaxWidth = 50
        Me.GridColumn5.MinWidth = 40
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        Me.GridColumn5.Width = 50
        '
        'colThanhPhanThi
        '
        Me.colThanhPhanThi.AppearanceHeader.Options.UseTextOptions = True
        Me.colThanhPhanThi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThanhPhanThi.Caption = "Thành phần thi"
        Me.colThanhPhanThi.FieldName = "Ten_thanh_phan"
        Me.colThanhPhanThi.Name = "colThanhPhanThi"
        Me.colThanhPhanThi.Visible = True
        Me.colThanhPhanThi.VisibleIndex = 4
        Me.colThanhPhanThi.Width = 95
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Thêm mã đề"
        Me.GridColumn8.ColumnEdit = Me.btnThemMaDe
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 6
        '
        'btnThemMaDe
        '
        Me.btnThemMaDe.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnThemMaDe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnThemMaDe.Name = "btnThemMaDe"
        Me.btnThemMaDe.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Xóa mã đề"
        Me.GridColumn9.ColumnEdit = Me.btnXoaMaDe
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 7
        '
        'btnXoaMaDe
        '
        Me.btnXoaMaDe.AutoHeight = False
        EditorButtonImageOptions2.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.btnXoaMaDe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnXoaMaDe.Name = "btnXoaMaDe"
        Me.btnXoaMaDe.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colTen_mon_full
        '
        Me.colTen_mon_full.Caption = "Môn"
        Me.colTen_mon_full.FieldName = "Ten_mon_full"
        Me.colTen_mon_full.Name = "colTen_mon_full"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnNhapMaDe)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnNhapMaDe
        '
        Me.btnNhapMaDe.Caption = "Nhập mã đề"
        Me.btnNhapMaDe.Id = 2
        Me.btnNhapMaDe.ImageOptions.ImageUri.Uri = "Apply"
        Me.btnNhapMaDe.Name = "btnNhapMaDe"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnThemNhieu, Me.btnXoaNhieu, Me.btnNhapMaDe, Me.btnChonDanhSach, Me.btnBoChonDanhSach, Me.btnBoChonNhieu, Me.btnLoadNgayKetThuc, Me.btnLoadNgayKetThuc_})
        Me.BarManager1.MaxItemId = 8
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(4)
        Me.barDockControlTop.Size = New System.Drawing.Size(1123, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 406)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1123, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 406)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1123, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 406)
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
        'PopupMenu2
        '
        Me.PopupMenu2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnChonDanhSach), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBoChonDanhSach), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLoadNgayKetThuc_)})
        Me.PopupMenu2.Manager = Me.BarManager1
        Me.PopupMenu2.Name = "PopupMenu2"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.Label2.Location = New System.Drawing.Point(14, 327)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Lưu ý: "
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.Label3.Location = New System.Drawing.Point(14, 345)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(540, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "- Trong cùng 1 đợt tổ chức thi, 1 mã môn học, phần mềm khởi tạo mặc định là một mã" &
    " đề. "
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.Label4.Location = New System.Drawing.Point(14, 363)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(876, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "- Trong trường hợp muốn tách các khoá học đề khác nhau, hoặc trong cùng 1 khoá c" &
    "ác lớp thi đề khác nhau thì thay đổi tham số group về cùng 1 số"
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.cancel_16x16
        Me.btnThoat.Location = New System.Drawing.Point(1036, 370)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 28)
        Me.btnThoat.TabIndex = 12
        Me.btnThoat.Text = "Thoát"
        '
        'btnCapNhat
        '
        Me.btnCapNhat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCapNhat.ImageOptions.Image = My.Resources.Resources.save_16x16
        Me.btnCapNhat.Location = New System.Drawing.Point(955, 370)
        Me.btnCapNhat.Name = "btnCapNhat"
        Me.btnCapNhat.Size = New System.Drawing.Size(75, 28)
        Me.btnCapNhat.TabIndex = 12
        Me.btnCapNhat.Text = "Cập nhật"
        '
        'chkChonTatCa
        '
        Me.chkChonTatCa.AutoSize = True
        Me.chkChonTatCa.Location = New System.Drawing.Point(2, 6)
        Me.chkChonTatCa.Name = "chkChonTatCa"
        Me.chkChonTatCa.Size = New System.Drawing.Size(82, 17)
        Me.chkChonTatCa.TabIndex = 17
        Me.chkChonTatCa.Text = "Chọn tất cả"
        Me.chkChonTatCa.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.Label5.Location = New System.Drawing.Point(14, 381)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(635, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "- Có thể nhập trực tiếp trên lưới, hoặc tích chọn nhiều lớp và nhập 1 lần bằng th" &
    "ao tác trên menu chuột phải"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 4)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkChonTatCaMon)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSachMon)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.chkChonTatCa)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1119, 311)
        Me.SplitContainerControl1.SplitterPosition = 426
        Me.SplitContainerControl1.TabIndex = 27
        '
        'grcDanhSachMon
        '
        Me.grcDanhSachMon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachMon.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4)
        Me.grcDanhSachMon.Location = New System.Drawing.Point(4, 30)
        Me.grcDanhSachMon.MainView = Me.grvDanhSachMon
        Me.grcDanhSachMon.Margin = New System.Windows.Forms.Padding(4)
        Me.grcDanhSachMon.Name = "grcDanhSachMon"
        Me.grcDanhSachMon.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.RepositoryItemButtonEdit2})
        Me.grcDanhSachMon.Size = New System.Drawing.Size(418, 281)
        Me.grcDanhSachMon.TabIndex = 5
        Me.grcDanhSachMon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachMon})
        '
        'grvDanhSachMon
        '
        Me.grvDanhSachMon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn10})
        Me.grvDanhSachMon.GridControl = Me.grcDanhSachMon
        Me.grvDanhSachMon.Name = "grvDanhSachMon"
        Me.grvDanhSachMon.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachMon.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grvDanhSachMon.OptionsSelection.MultiSelect = True
        Me.grvDanhSachMon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachMon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachMon.OptionsView.ShowViewCaption = True
        Me.grvDanhSachMon.ViewCaption = "Danh sách môn thi trong đợt"
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Chọn"
        Me.GridColumn1.FieldName = "Chon"
        Me.GridColumn1.MaxWidth = 50
        Me.GridColumn1.MinWidth = 40
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 50
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Ký hiệu"
        Me.GridColumn2.FieldName = "Ky_hieu"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Tên môn"
        Me.GridColumn3.FieldName = "Ten_mon"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Số tín chỉ"
        Me.GridColumn10.FieldName = "So_tin_chi"
        Me.GridColumn10.MaxWidth = 60
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        Me.GridColumn10.Width = 60
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        EditorButtonImageOptions3.Image = My.Resources.Resources.addgroupheader_16x16
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemButtonEdit2
        '
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        EditorButtonImageOptions4.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        Me.RepositoryItemButtonEdit2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'chkChonTatCaMon
        '
        Me.chkChonTatCaMon.AutoSize = True
        Me.chkChonTatCaMon.Location = New System.Drawing.Point(4, 6)
        Me.chkChonTatCaMon.Name = "chkChonTatCaMon"
        Me.chkChonTatCaMon.Size = New System.Drawing.Size(82, 17)
        Me.chkChonTatCaMon.TabIndex = 18
        Me.chkChonTatCaMon.Text = "Chọn tất cả"
        Me.chkChonTatCaMon.UseVisualStyleBackColor = True
        '
        'lorlaVia_TachDe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1123, 406)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.btnCapNhat)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_TachDe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tách đề"
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThemMaDe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoaMaDe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grcDanhSachMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnThemNhieu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnXoaNhieu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenu2 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnNhapMaDe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChonDanhSach As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBoChonDanhSach As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBoChonNhieu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLoadNgayKetThuc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLoadNgayKetThuc_ As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCapNhat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colTen_lop_hp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKhoa_hoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_lops As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkChonTatCa As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents colThanhPhanThi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnThemMaDe As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnXoaMaDe As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcDanhSachMon As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachMon As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_mon_full As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkChonTatCaMon As CheckBox
End Class
