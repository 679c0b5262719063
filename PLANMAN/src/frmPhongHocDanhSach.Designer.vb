<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhongHocDanhSach
    Inherits System.Windows.Forms.Form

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
        Me.SplitContainerControlMain = New DevExpress.XtraEditors.SplitContainerControl()
        Me.TrvPhongHoc = New PLANMAN.TreeViewPhongHoc()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_co_so = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_nha = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_tang = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_phong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSuc_chua = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSuc_chua_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_loai_phong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThiet_bi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKhong_ToChucThi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKhong_XepLichHoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_hinh_thuc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGhi_chu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMo_ta_co_so_thuc_tap = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colisNgoai_tinh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDangKyPhongBan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnDangKyPhongBan = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSua = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnSua = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colPhamViMon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnPhamViMon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnInDanhSachPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThemPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDatLichKhoaPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCaiDatTruongSuDung = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.popupChucNang = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlMain.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDangKyPhongBan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnSua, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPhamViMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popupChucNang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControlMain
        '
        Me.SplitContainerControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlMain.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlMain.Name = "SplitContainerControlMain"
        '
        'SplitContainerControlMain.Panel1
        '
        Me.SplitContainerControlMain.Panel1.Controls.Add(Me.TrvPhongHoc)
        Me.SplitContainerControlMain.Panel1.Text = "Panel1"
        '
        'SplitContainerControlMain.Panel2
        '
        Me.SplitContainerControlMain.Panel2.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControlMain.Panel2.Controls.Add(Me.btnThoat)
        Me.SplitContainerControlMain.Panel2.Controls.Add(Me.DropDownButton1)
        Me.SplitContainerControlMain.Panel2.Text = "Panel2"
        Me.SplitContainerControlMain.Size = New System.Drawing.Size(1356, 568)
        Me.SplitContainerControlMain.SplitterPosition = 283
        Me.SplitContainerControlMain.TabIndex = 1
        '
        'TrvPhongHoc
        '
        Me.TrvPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrvPhongHoc.dtPhongHoc = Nothing
        Me.TrvPhongHoc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TrvPhongHoc.ID_co_so = 0
        Me.TrvPhongHoc.ID_nha = 0
        Me.TrvPhongHoc.ID_phong = 0
        Me.TrvPhongHoc.ID_phongs = Nothing
        Me.TrvPhongHoc.ID_tang = 0
        Me.TrvPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.TrvPhongHoc.Name = "TrvPhongHoc"
        Me.TrvPhongHoc.Size = New System.Drawing.Size(283, 568)
        Me.TrvPhongHoc.TabIndex = 0
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(3, 12)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.MenuManager = Me.BarManager1
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnDangKyPhongBan, Me.btnSua, Me.btnPhamViMon})
        Me.grcDanhSach.Size = New System.Drawing.Size(1057, 514)
        Me.grcDanhSach.TabIndex = 4
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon, Me.colTen_co_so, Me.colTen_nha, Me.colTen_tang, Me.colSo_phong, Me.colSuc_chua, Me.colSuc_chua_thi, Me.colTen_loai_phong, Me.colThiet_bi, Me.colKhong_ToChucThi, Me.colKhong_XepLichHoc, Me.colTen_hinh_thuc, Me.colGhi_chu, Me.colMo_ta_co_so_thuc_tap, Me.colisNgoai_tinh, Me.colDangKyPhongBan, Me.colSua, Me.colPhamViMon})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 1
        Me.grvDanhSach.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Suc_chua", Me.colSuc_chua, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Suc_chua_thi", Me.colSuc_chua_thi, "")})
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSach.OptionsView.RowAutoHeight = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupedColumns = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colTen_co_so, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colChon
        '
        Me.colChon.AppearanceCell.Options.UseTextOptions = True
        Me.colChon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChon.AppearanceHeader.Options.UseTextOptions = True
        Me.colChon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChon.Caption = "Chọn"
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.OptionsColumn.FixedWidth = True
        Me.colChon.Visible = True
        Me.colChon.VisibleIndex = 0
        Me.colChon.Width = 50
        '
        'colTen_co_so
        '
        Me.colTen_co_so.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_co_so.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_co_so.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_co_so.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_co_so.Caption = "Cơ sở"
        Me.colTen_co_so.FieldName = "Ten_co_so"
        Me.colTen_co_so.Name = "colTen_co_so"
        Me.colTen_co_so.Visible = True
        Me.colTen_co_so.VisibleIndex = 1
        Me.colTen_co_so.Width = 50
        '
        'colTen_nha
        '
        Me.colTen_nha.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_nha.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_nha.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_nha.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_nha.Caption = "Toà nhà"
        Me.colTen_nha.FieldName = "Ten_nha"
        Me.colTen_nha.Name = "colTen_nha"
        Me.colTen_nha.Visible = True
        Me.colTen_nha.VisibleIndex = 2
        Me.colTen_nha.Width = 50
        '
        'colTen_tang
        '
        Me.colTen_tang.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_tang.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_tang.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_tang.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_tang.Caption = "Tầng"
        Me.colTen_tang.FieldName = "Ten_tang"
        Me.colTen_tang.Name = "colTen_tang"
        Me.colTen_tang.Visible = True
        Me.colTen_tang.VisibleIndex = 3
        Me.colTen_tang.Width = 50
        '
        'colSo_phong
        '
        Me.colSo_phong.AppearanceCell.Options.UseTextOptions = True
        Me.colSo_phong.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colSo_phong.AppearanceHeader.Options.UseTextOptions = True
        Me.colSo_phong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_phong.Caption = "Số phòng"
        Me.colSo_phong.FieldName = "So_phong"
        Me.colSo_phong.Name = "colSo_phong"
        Me.colSo_phong.Visible = True
        Me.colSo_phong.VisibleIndex = 4
        Me.colSo_phong.Width = 50
        '
        'colSuc_chua
        '
        Me.colSuc_chua.AppearanceCell.Options.UseTextOptions = True
        Me.colSuc_chua.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSuc_chua.AppearanceHeader.Options.UseTextOptions = True
        Me.colSuc_chua.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSuc_chua.Caption = "Sức chứa"
        Me.colSuc_chua.FieldName = "Suc_chua"
        Me.colSuc_chua.Name = "colSuc_chua"
        Me.colSuc_chua.Visible = True
        Me.colSuc_chua.VisibleIndex = 5
        Me.colSuc_chua.Width = 50
        '
        'colSuc_chua_thi
        '
        Me.colSuc_chua_thi.AppearanceCell.Options.UseTextOptions = True
        Me.colSuc_chua_thi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSuc_chua_thi.AppearanceHeader.Options.UseTextOptions = True
        Me.colSuc_chua_thi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSuc_chua_thi.Caption = "Sức chứa thi"
        Me.colSuc_chua_thi.FieldName = "Suc_chua_thi"
        Me.colSuc_chua_thi.Name = "colSuc_chua_thi"
        Me.colSuc_chua_thi.Visible = True
        Me.colSuc_chua_thi.VisibleIndex = 6
        Me.colSuc_chua_thi.Width = 50
        '
        'colTen_loai_phong
        '
        Me.colTen_loai_phong.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_loai_phong.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_loai_phong.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_loai_phong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_loai_phong.Caption = "Loại phòng"
        Me.colTen_loai_phong.FieldName = "Ten_loai_phong"
        Me.colTen_loai_phong.Name = "colTen_loai_phong"
        Me.colTen_loai_phong.Visible = True
        Me.colTen_loai_phong.VisibleIndex = 7
        Me.colTen_loai_phong.Width = 50
        '
        'colThiet_bi
        '
        Me.colThiet_bi.AppearanceCell.Options.UseTextOptions = True
        Me.colThiet_bi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colThiet_bi.AppearanceHeader.Options.UseTextOptions = True
        Me.colThiet_bi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThiet_bi.Caption = "Thiết bị"
        Me.colThiet_bi.FieldName = "Thiet_bi"
        Me.colThiet_bi.Name = "colThiet_bi"
        Me.colThiet_bi.Visible = True
        Me.colThiet_bi.VisibleIndex = 11
        Me.colThiet_bi.Width = 50
        '
        'colKhong_ToChucThi
        '
        Me.colKhong_ToChucThi.AppearanceCell.Options.UseTextOptions = True
        Me.colKhong_ToChucThi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colKhong_ToChucThi.AppearanceHeader.Options.UseTextOptions = True
        Me.colKhong_ToChucThi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKhong_ToChucThi.Caption = "Không sử dụng thi"
        Me.colKhong_ToChucThi.FieldName = "Khong_ToChucThi"
        Me.colKhong_ToChucThi.Name = "colKhong_ToChucThi"
        Me.colKhong_ToChucThi.Visible = True
        Me.colKhong_ToChucThi.VisibleIndex = 9
        Me.colKhong_ToChucThi.Width = 50
        '
        'colKhong_XepLichHoc
        '
        Me.colKhong_XepLichHoc.AppearanceCell.Options.UseTextOptions = True
        Me.colKhong_XepLichHoc.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colKhong_XepLichHoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colKhong_XepLichHoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKhong_XepLichHoc.Caption = "Không sử dụng học"
        Me.colKhong_XepLichHoc.FieldName = "Khong_XepLichHoc"
        Me.colKhong_XepLichHoc.Name = "colKhong_XepLichHoc"
        Me.colKhong_XepLichHoc.Visible = True
        Me.colKhong_XepLichHoc.VisibleIndex = 10
        Me.colKhong_XepLichHoc.Width = 50
        '
        'colTen_hinh_thuc
        '
        Me.colTen_hinh_thuc.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_hinh_thuc.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_hinh_thuc.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_hinh_thuc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_hinh_thuc.Caption = "Hình thức thi (nếu thi)"
        Me.colTen_hinh_thuc.FieldName = "Ten_hinh_thuc"
        Me.colTen_hinh_thuc.Name = "colTen_hinh_thuc"
        Me.colTen_hinh_thuc.Visible = True
        Me.colTen_hinh_thuc.VisibleIndex = 8
        Me.colTen_hinh_thuc.Width = 50
        '
        'colGhi_chu
        '
        Me.colGhi_chu.AppearanceCell.Options.UseTextOptions = True
        Me.colGhi_chu.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colGhi_chu.AppearanceHeader.Options.UseTextOptions = True
        Me.colGhi_chu.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGhi_chu.Caption = "Ghi chú"
        Me.colGhi_chu.FieldName = "Ghi_chu"
        Me.colGhi_chu.Name = "colGhi_chu"
        Me.colGhi_chu.Visible = True
        Me.colGhi_chu.VisibleIndex = 12
        Me.colGhi_chu.Width = 58
        '
        'colMo_ta_co_so_thuc_tap
        '
        Me.colMo_ta_co_so_thuc_tap.Caption = "Mô tả cơ sở thực tập"
        Me.colMo_ta_co_so_thuc_tap.FieldName = "Mo_ta_co_so_thuc_tap"
        Me.colMo_ta_co_so_thuc_tap.MinWidth = 30
        Me.colMo_ta_co_so_thuc_tap.Name = "colMo_ta_co_so_thuc_tap"
        Me.colMo_ta_co_so_thuc_tap.Width = 93
        '
        'colisNgoai_tinh
        '
        Me.colisNgoai_tinh.Caption = "Cơ sở TT Ngoại tỉnh"
        Me.colisNgoai_tinh.FieldName = "isNgoai_tinh"
        Me.colisNgoai_tinh.MinWidth = 30
        Me.colisNgoai_tinh.Name = "colisNgoai_tinh"
        Me.colisNgoai_tinh.Width = 104
        '
        'colDangKyPhongBan
        '
        Me.colDangKyPhongBan.AppearanceCell.Options.UseTextOptions = True
        Me.colDangKyPhongBan.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDangKyPhongBan.AppearanceHeader.Options.UseTextOptions = True
        Me.colDangKyPhongBan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDangKyPhongBan.Caption = "Phạm vi bận"
        Me.colDangKyPhongBan.ColumnEdit = Me.btnDangKyPhongBan
        Me.colDangKyPhongBan.FieldName = "colSua"
        Me.colDangKyPhongBan.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.colDangKyPhongBan.Name = "colDangKyPhongBan"
        Me.colDangKyPhongBan.OptionsColumn.FixedWidth = True
        Me.colDangKyPhongBan.Visible = True
        Me.colDangKyPhongBan.VisibleIndex = 14
        Me.colDangKyPhongBan.Width = 50
        '
        'btnDangKyPhongBan
        '
        Me.btnDangKyPhongBan.AutoHeight = False
        ImageOptions1.Image = My.Resources.Resources.about_16x16
        Me.btnDangKyPhongBan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, ImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnDangKyPhongBan.Name = "btnDangKyPhongBan"
        Me.btnDangKyPhongBan.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colSua
        '
        Me.colSua.AppearanceCell.Options.UseTextOptions = True
        Me.colSua.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSua.AppearanceHeader.Options.UseTextOptions = True
        Me.colSua.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSua.Caption = "Sửa"
        Me.colSua.ColumnEdit = Me.btnSua
        Me.colSua.FieldName = "colSua"
        Me.colSua.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.colSua.Name = "colSua"
        Me.colSua.OptionsColumn.FixedWidth = True
        Me.colSua.Visible = True
        Me.colSua.VisibleIndex = 15
        Me.colSua.Width = 50
        '
        'btnSua
        '
        Me.btnSua.AutoHeight = False
        ImageOptions2.Image = My.Resources.Resources.design_16x16
        Me.btnSua.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, ImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnSua.Name = "btnSua"
        Me.btnSua.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colPhamViMon
        '
        Me.colPhamViMon.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhamViMon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhamViMon.Caption = "Phạm vi môn"
        Me.colPhamViMon.ColumnEdit = Me.btnPhamViMon
        Me.colPhamViMon.FieldName = "colPhamViMon"
        Me.colPhamViMon.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.colPhamViMon.Name = "colPhamViMon"
        Me.colPhamViMon.OptionsColumn.FixedWidth = True
        Me.colPhamViMon.Visible = True
        Me.colPhamViMon.VisibleIndex = 13
        Me.colPhamViMon.Width = 50
        '
        'btnPhamViMon
        '
        Me.btnPhamViMon.AutoHeight = False
        ImageOptions3.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.btnPhamViMon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, ImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnPhamViMon.Name = "btnPhamViMon"
        Me.btnPhamViMon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnInDanhSachPhong, Me.btnThemPhong, Me.btnXoaPhong, Me.btnXuatExcel, Me.btnDatLichKhoaPhong, Me.btnCaiDatTruongSuDung})
        Me.BarManager1.MaxItemId = 6
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1356, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 568)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1356, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 568)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1356, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 568)
        '
        'btnInDanhSachPhong
        '
        Me.btnInDanhSachPhong.Caption = "In danh sách phòng"
        Me.btnInDanhSachPhong.Id = 0
        Me.btnInDanhSachPhong.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnInDanhSachPhong.Name = "btnInDanhSachPhong"
        '
        'btnThemPhong
        '
        Me.btnThemPhong.Caption = "Thêm phòng"
        Me.btnThemPhong.Id = 1
        Me.btnThemPhong.ImageOptions.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnThemPhong.Name = "btnThemPhong"
        '
        'btnXoaPhong
        '
        Me.btnXoaPhong.Caption = "Xoá phòng (tích chọn các phòng cần thao tác)"
        Me.btnXoaPhong.Id = 2
        Me.btnXoaPhong.ImageOptions.Image = My.Resources.Resources.Remove
        Me.btnXoaPhong.Name = "btnXoaPhong"
        '
        'btnXuatExcel
        '
        Me.btnXuatExcel.Caption = "Xuất excel"
        Me.btnXuatExcel.Id = 3
        Me.btnXuatExcel.ImageOptions.Image = My.Resources.Resources.opendoc_16x16
        Me.btnXuatExcel.Name = "btnXuatExcel"
        '
        'btnDatLichKhoaPhong
        '
        Me.btnDatLichKhoaPhong.Caption = "Đặt lịch phòng bận (tích chọn các phòng cần thao tác)"
        Me.btnDatLichKhoaPhong.Id = 4
        Me.btnDatLichKhoaPhong.ImageOptions.Image = My.Resources.Resources.highlightcellsrules_16x16
        Me.btnDatLichKhoaPhong.Name = "btnDatLichKhoaPhong"
        '
        'btnCaiDatTruongSuDung
        '
        Me.btnCaiDatTruongSuDung.Caption = "Cài đặt những trường sử dụng"
        Me.btnCaiDatTruongSuDung.Id = 5
        Me.btnCaiDatTruongSuDung.ImageOptions.Image = My.Resources.Resources.properties_16x161
        Me.btnCaiDatTruongSuDung.Name = "btnCaiDatTruongSuDung"
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(990, 532)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(70, 26)
        Me.btnThoat.TabIndex = 3
        Me.btnThoat.Text = "Thoát"
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.DropDownControl = Me.popupChucNang
        Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.listbullets_16x16
        Me.DropDownButton1.Location = New System.Drawing.Point(849, 532)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(135, 26)
        Me.DropDownButton1.TabIndex = 2
        Me.DropDownButton1.Text = "Chức năng khác"
        '
        'popupChucNang
        '
        Me.popupChucNang.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnThemPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDatLichKhoaPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCaiDatTruongSuDung)})
        Me.popupChucNang.Manager = Me.BarManager1
        Me.popupChucNang.Name = "popupChucNang"
        '
        'frmPhongHocDanhSach
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1356, 568)
        Me.Controls.Add(Me.SplitContainerControlMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmPhongHocDanhSach"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPhongHocDanhSach"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.SplitContainerControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlMain.ResumeLayout(False)
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDangKyPhongBan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnSua, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPhamViMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popupChucNang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TrvPhongHoc As TreeViewPhongHoc
    Friend WithEvents SplitContainerControlMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents DropDownButton1 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents popupChucNang As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnInDanhSachPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnThemPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXoaPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDatLichKhoaPhong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXuatExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCaiDatTruongSuDung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colChon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_co_so As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_nha As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_tang As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_phong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSuc_chua As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSuc_chua_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_loai_phong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThiet_bi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKhong_ToChucThi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKhong_XepLichHoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_hinh_thuc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGhi_chu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDangKyPhongBan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnDangKyPhongBan As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSua As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnSua As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colMo_ta_co_so_thuc_tap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colisNgoai_tinh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhamViMon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnPhamViMon As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
End Class
