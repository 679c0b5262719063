Partial Class frmPhanQuanLyDieuPhoiMon_LopTinChi
    Inherits System.Windows.Forms.Form

    'component initialization.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.RepositoryItemButtonEditChon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.btnReload = New System.Windows.Forms.ToolStripButton()
        Me.btnSave = New System.Windows.Forms.ToolStripButton()
        Me.cmbNamHoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbHocKy = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTienTo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_cb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaCanBo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_bm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ckHienThiTatCa = New System.Windows.Forms.CheckBox()
        Me.tabGiaoVien = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tab_GiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.tab_PhongHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcPhongHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tab_phamvi = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDaoTao = New DevExpress.XtraGrid.GridControl()
        Me.grvDaoTao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.ckThucHanh = New System.Windows.Forms.CheckBox()
        Me.ckPhamVi = New System.Windows.Forms.CheckBox()
        Me.ckGiaoVien = New System.Windows.Forms.CheckBox()
        Me.ckSoTiet = New System.Windows.Forms.CheckBox()
        Me.cmbDot = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbKhoa = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbChuyenNganh = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbKhoaHoc = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbLop = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbHe = New System.Windows.Forms.ComboBox()
        Me.colThiNghiemThucHanh = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colBaiTap = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.btnShow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.bgrvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.colID_mon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_mon_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTenMon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_lop_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_lop_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colGiaoVien1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTuTuan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colDenTuan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSTT = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colKyHieu = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTinChi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colChanged = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSoBuoiTrenTuan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_phong = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSoTietTuan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSoNhom = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.SegoeUI = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        CType(Me.RepositoryItemButtonEditChon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGiaoVien.SuspendLayout()
        Me.tab_GiaoVien.SuspendLayout()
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
        CType(Me.cmbLop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemButtonEditChon
        '
        Me.RepositoryItemButtonEditChon.AutoHeight = False
        Me.RepositoryItemButtonEditChon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Remove, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.RepositoryItemButtonEditChon.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemButtonEditChon.Name = "RepositoryItemButtonEditChon"
        Me.RepositoryItemButtonEditChon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnThoat, Me.btnReload, Me.btnSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(1235, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnThoat
        '
        Me.btnThoat.Image = Global.PLANMAN.My.Resources.Resources.Close
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(57, 22)
        Me.btnThoat.Text = "Thoát"
        Me.btnThoat.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnReload
        '
        Me.btnReload.Image = Global.PLANMAN.My.Resources.Resources.ChuyenLop
        Me.btnReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(81, 22)
        Me.btnReload.Text = "Tải dữ liệu"
        Me.btnReload.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnSave
        '
        Me.btnSave.Image = Global.PLANMAN.My.Resources.Resources.Save
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(47, 22)
        Me.btnSave.Text = "Lưu"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(159, 2)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(97, 21)
        Me.cmbNamHoc.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(95, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Năm học:"
        '
        'cmbHocKy
        '
        Me.cmbHocKy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHocKy.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbHocKy.FormattingEnabled = True
        Me.cmbHocKy.Location = New System.Drawing.Point(50, 2)
        Me.cmbHocKy.Name = "cmbHocKy"
        Me.cmbHocKy.Size = New System.Drawing.Size(43, 21)
        Me.cmbHocKy.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Học kỳ:"
        '
        'txtTienTo
        '
        Me.txtTienTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTienTo.Location = New System.Drawing.Point(626, 383)
        Me.txtTienTo.Name = "txtTienTo"
        Me.txtTienTo.Size = New System.Drawing.Size(19, 21)
        Me.txtTienTo.TabIndex = 8
        Me.txtTienTo.Text = "CC"
        Me.txtTienTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTienTo.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(498, 386)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tiền tố tên lớp tc:"
        Me.Label3.Visible = False
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(350, 361)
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
        Me.grvGiaoVien.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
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
        'ckHienThiTatCa
        '
        Me.ckHienThiTatCa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckHienThiTatCa.AutoSize = True
        Me.ckHienThiTatCa.Location = New System.Drawing.Point(501, 387)
        Me.ckHienThiTatCa.Name = "ckHienThiTatCa"
        Me.ckHienThiTatCa.Size = New System.Drawing.Size(143, 17)
        Me.ckHienThiTatCa.TabIndex = 10
        Me.ckHienThiTatCa.Text = "Hiển thị chi tiết kế hoạch"
        Me.ckHienThiTatCa.UseVisualStyleBackColor = True
        Me.ckHienThiTatCa.Visible = False
        '
        'tabGiaoVien
        '
        Me.tabGiaoVien.Controls.Add(Me.tab_GiaoVien)
        Me.tabGiaoVien.Controls.Add(Me.tab_PhongHoc)
        Me.tabGiaoVien.Controls.Add(Me.tab_phamvi)
        Me.tabGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.tabGiaoVien.Name = "tabGiaoVien"
        Me.tabGiaoVien.PageProperties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabGiaoVien.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tab_GiaoVien, Me.tab_PhongHoc, Me.tab_phamvi})
        Me.tabGiaoVien.RegularSize = New System.Drawing.Size(368, 406)
        Me.tabGiaoVien.SelectedPage = Me.tab_GiaoVien
        Me.tabGiaoVien.Size = New System.Drawing.Size(368, 406)
        Me.tabGiaoVien.TabIndex = 15
        Me.tabGiaoVien.Text = "Giáo viên"
        '
        'tab_GiaoVien
        '
        Me.tab_GiaoVien.Caption = "Giáo viên"
        Me.tab_GiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tab_GiaoVien.Name = "tab_GiaoVien"
        Me.tab_GiaoVien.Size = New System.Drawing.Size(350, 361)
        '
        'tab_PhongHoc
        '
        Me.tab_PhongHoc.Caption = "Phòng học"
        Me.tab_PhongHoc.Controls.Add(Me.grcPhongHoc)
        Me.tab_PhongHoc.Name = "tab_PhongHoc"
        Me.tab_PhongHoc.Size = New System.Drawing.Size(352, 360)
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(352, 360)
        Me.grcPhongHoc.TabIndex = 10
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        Me.grcPhongHoc.Visible = False
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn12, Me.GridColumn9})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.GroupCount = 1
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn12, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "GridColumn7"
        Me.GridColumn7.FieldName = "ID_phong"
        Me.GridColumn7.Name = "GridColumn7"
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Tên phòng"
        Me.GridColumn8.FieldName = "So_phong"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Tên nhà"
        Me.GridColumn12.FieldName = "Ten_nha"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 2
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Loại phòng"
        Me.GridColumn9.FieldName = "Ten_loai_phong"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        '
        'tab_phamvi
        '
        Me.tab_phamvi.Caption = "Phạm vi"
        Me.tab_phamvi.Controls.Add(Me.SplitContainerControl1)
        Me.tab_phamvi.Name = "tab_phamvi"
        Me.tab_phamvi.Size = New System.Drawing.Size(352, 360)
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
        Me.SplitContainerControl1.Size = New System.Drawing.Size(352, 360)
        Me.SplitContainerControl1.SplitterPosition = 140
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
        Me.grcDaoTao.Size = New System.Drawing.Size(352, 140)
        Me.grcDaoTao.TabIndex = 11
        Me.grcDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTao})
        '
        'grvDaoTao
        '
        Me.grvDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn10, Me.GridColumn13, Me.GridColumn14, Me.GridColumn16, Me.GridColumn17, Me.GridColumn15})
        Me.grvDaoTao.GridControl = Me.grcDaoTao
        Me.grvDaoTao.GroupCount = 2
        Me.grvDaoTao.Name = "grvDaoTao"
        Me.grvDaoTao.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvDaoTao.OptionsView.AllowCellMerge = True
        Me.grvDaoTao.OptionsView.ShowAutoFilterRow = True
        Me.grvDaoTao.OptionsView.ShowGroupPanel = False
        Me.grvDaoTao.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn13, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn14, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "GridColumn7"
        Me.GridColumn10.FieldName = "ID_dt"
        Me.GridColumn10.Name = "GridColumn10"
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Hệ"
        Me.GridColumn13.FieldName = "Ten_he"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.ReadOnly = True
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 0
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Khóa"
        Me.GridColumn14.FieldName = "Khoa_hoc"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 0
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Chuyên ngành"
        Me.GridColumn16.FieldName = "Chuyen_nganh"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.ReadOnly = True
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 0
        Me.GridColumn16.Width = 104
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Tên lớp"
        Me.GridColumn17.FieldName = "Ten_lop"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.ReadOnly = True
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 1
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Bỏ phạm vi"
        Me.GridColumn15.ColumnEdit = Me.RepositoryItemButtonEdit_BoChon
        Me.GridColumn15.FieldName = "Chon"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn15.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn15.Tag = "Chuyen_nganh"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 2
        '
        'RepositoryItemButtonEdit_BoChon
        '
        Me.RepositoryItemButtonEdit_BoChon.AutoHeight = False
        Me.RepositoryItemButtonEdit_BoChon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right)})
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
        Me.grcDaoTaoChuaChon.Size = New System.Drawing.Size(352, 215)
        Me.grcDaoTaoChuaChon.TabIndex = 12
        Me.grcDaoTaoChuaChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTaoChuaChon})
        '
        'grvDaoTaoChuaChon
        '
        Me.grvDaoTaoChuaChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn27})
        Me.grvDaoTaoChuaChon.GridControl = Me.grcDaoTaoChuaChon
        Me.grvDaoTaoChuaChon.GroupCount = 1
        Me.grvDaoTaoChuaChon.Name = "grvDaoTaoChuaChon"
        Me.grvDaoTaoChuaChon.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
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
        Me.RepositoryItemButtonEdit_Chon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up)})
        Me.RepositoryItemButtonEdit_Chon.Name = "RepositoryItemButtonEdit_Chon"
        Me.RepositoryItemButtonEdit_Chon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ckThucHanh
        '
        Me.ckThucHanh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckThucHanh.AutoSize = True
        Me.ckThucHanh.BackColor = System.Drawing.Color.Bisque
        Me.ckThucHanh.Location = New System.Drawing.Point(392, 385)
        Me.ckThucHanh.Name = "ckThucHanh"
        Me.ckThucHanh.Size = New System.Drawing.Size(131, 17)
        Me.ckThucHanh.TabIndex = 18
        Me.ckThucHanh.Text = "Hiện thị lớp thực hành"
        Me.ckThucHanh.UseVisualStyleBackColor = False
        '
        'ckPhamVi
        '
        Me.ckPhamVi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckPhamVi.AutoSize = True
        Me.ckPhamVi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ckPhamVi.Checked = True
        Me.ckPhamVi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPhamVi.Location = New System.Drawing.Point(0, 385)
        Me.ckPhamVi.Name = "ckPhamVi"
        Me.ckPhamVi.Size = New System.Drawing.Size(206, 17)
        Me.ckPhamVi.TabIndex = 16
        Me.ckPhamVi.Text = "Chỉ hiển thị môn của lớp phân phạm vi"
        Me.ckPhamVi.UseVisualStyleBackColor = False
        '
        'ckGiaoVien
        '
        Me.ckGiaoVien.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckGiaoVien.AutoSize = True
        Me.ckGiaoVien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ckGiaoVien.Checked = True
        Me.ckGiaoVien.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckGiaoVien.Location = New System.Drawing.Point(202, 385)
        Me.ckGiaoVien.Name = "ckGiaoVien"
        Me.ckGiaoVien.Size = New System.Drawing.Size(193, 17)
        Me.ckGiaoVien.TabIndex = 11
        Me.ckGiaoVien.Text = "Chỉ hiển thị giáo viên thuộc bộ môn"
        Me.ckGiaoVien.UseVisualStyleBackColor = False
        '
        'ckSoTiet
        '
        Me.ckSoTiet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckSoTiet.AutoSize = True
        Me.ckSoTiet.Location = New System.Drawing.Point(564, 386)
        Me.ckSoTiet.Name = "ckSoTiet"
        Me.ckSoTiet.Size = New System.Drawing.Size(130, 17)
        Me.ckSoTiet.TabIndex = 10
        Me.ckSoTiet.Text = "Hiển thị chi tiết số tiết"
        Me.ckSoTiet.UseVisualStyleBackColor = True
        Me.ckSoTiet.Visible = False
        '
        'cmbDot
        '
        Me.cmbDot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbDot.FormattingEnabled = True
        Me.cmbDot.Location = New System.Drawing.Point(289, 2)
        Me.cmbDot.Name = "cmbDot"
        Me.cmbDot.Size = New System.Drawing.Size(161, 21)
        Me.cmbDot.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(259, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 15)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Đợt:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(272, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Khoa:"
        Me.Label5.Visible = False
        '
        'cmbKhoa
        '
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbKhoa.FormattingEnabled = True
        Me.cmbKhoa.Location = New System.Drawing.Point(311, 29)
        Me.cmbKhoa.Name = "cmbKhoa"
        Me.cmbKhoa.Size = New System.Drawing.Size(247, 21)
        Me.cmbKhoa.TabIndex = 6
        Me.cmbKhoa.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(571, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 15)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "C.Ngành:"
        Me.Label6.Visible = False
        '
        'cmbChuyenNganh
        '
        Me.cmbChuyenNganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChuyenNganh.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbChuyenNganh.FormattingEnabled = True
        Me.cmbChuyenNganh.Location = New System.Drawing.Point(634, 28)
        Me.cmbChuyenNganh.Name = "cmbChuyenNganh"
        Me.cmbChuyenNganh.Size = New System.Drawing.Size(198, 21)
        Me.cmbChuyenNganh.TabIndex = 6
        Me.cmbChuyenNganh.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(845, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Khóa:"
        Me.Label7.Visible = False
        '
        'cmbKhoaHoc
        '
        Me.cmbKhoaHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoaHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbKhoaHoc.FormattingEnabled = True
        Me.cmbKhoaHoc.Location = New System.Drawing.Point(888, 28)
        Me.cmbKhoaHoc.Name = "cmbKhoaHoc"
        Me.cmbKhoaHoc.Size = New System.Drawing.Size(89, 21)
        Me.cmbKhoaHoc.TabIndex = 6
        Me.cmbKhoaHoc.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(983, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Lớp:"
        Me.Label8.Visible = False
        '
        'cmbLop
        '
        Me.cmbLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLop.Location = New System.Drawing.Point(1021, 27)
        Me.cmbLop.Name = "cmbLop"
        Me.cmbLop.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cmbLop.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbLop.Properties.Appearance.Options.UseBackColor = True
        Me.cmbLop.Properties.Appearance.Options.UseFont = True
        Me.cmbLop.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmbLop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbLop.Size = New System.Drawing.Size(205, 22)
        Me.cmbLop.TabIndex = 15
        Me.cmbLop.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 15)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Tên hệ:"
        Me.Label9.Visible = False
        '
        'cmbHe
        '
        Me.cmbHe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHe.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbHe.FormattingEnabled = True
        Me.cmbHe.Location = New System.Drawing.Point(56, 30)
        Me.cmbHe.Name = "cmbHe"
        Me.cmbHe.Size = New System.Drawing.Size(210, 21)
        Me.cmbHe.TabIndex = 6
        Me.cmbHe.Visible = False
        '
        'colThiNghiemThucHanh
        '
        Me.colThiNghiemThucHanh.AppearanceCell.Options.UseTextOptions = True
        Me.colThiNghiemThucHanh.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colThiNghiemThucHanh.Caption = "TN-TH"
        Me.colThiNghiemThucHanh.FieldName = "Thuc_hanh"
        Me.colThiNghiemThucHanh.Name = "colThiNghiemThucHanh"
        Me.colThiNghiemThucHanh.OptionsColumn.ReadOnly = True
        Me.colThiNghiemThucHanh.Tag = "ID_mon_tc"
        Me.colThiNghiemThucHanh.Width = 48
        '
        'colBaiTap
        '
        Me.colBaiTap.AppearanceCell.Options.UseTextOptions = True
        Me.colBaiTap.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colBaiTap.Caption = "BT"
        Me.colBaiTap.FieldName = "Bai_tap"
        Me.colBaiTap.Name = "colBaiTap"
        Me.colBaiTap.OptionsColumn.ReadOnly = True
        Me.colBaiTap.Tag = "ID_mon_tc"
        Me.colBaiTap.Width = 48
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl2.Location = New System.Drawing.Point(1, 55)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ckSoTiet)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ckThucHanh)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ckHienThiTatCa)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.txtTienTo)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ckGiaoVien)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ckPhamVi)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ToolStrip3)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.tabGiaoVien)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1234, 406)
        Me.SplitContainerControl2.SplitterPosition = 861
        Me.SplitContainerControl2.TabIndex = 16
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'btnShow
        '
        Me.btnShow.Image = Global.PLANMAN.My.Resources.Resources.RaTruong
        Me.btnShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(76, 20)
        Me.btnShow.Text = "Phóng to"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ToolStripButton2.Image = Global.PLANMAN.My.Resources.Resources.NhapTruong
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(71, 20)
        Me.ToolStripButton2.Text = "Thu nhỏ"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnShow, Me.ToolStripButton2})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 383)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip3.Size = New System.Drawing.Size(861, 23)
        Me.ToolStrip3.TabIndex = 3
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupPanelText = "Kéo, thả một hoặc nhiều cột để nhóm"
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvDanhSach.OptionsView.AllowCellMerge = True
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.FieldName = "ID_mon"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Tên học phần"
        Me.GridColumn2.FieldName = "Ten_mon"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Chi tiết số lượng"
        Me.GridColumn3.FieldName = "Chi_tiet_so_luong"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Mã học phần"
        Me.GridColumn4.FieldName = "Ky_hieu"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Dự kiến"
        Me.GridColumn5.FieldName = "Du_doan"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Thực mở"
        Me.GridColumn6.FieldName = "Thuc_mo"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        '
        'bgrvDanhSach
        '
        Me.bgrvDanhSach.Appearance.EvenRow.BackColor = System.Drawing.Color.Gainsboro
        Me.bgrvDanhSach.Appearance.EvenRow.Options.UseBackColor = True
        Me.bgrvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.RoyalBlue
        Me.bgrvDanhSach.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.bgrvDanhSach.Appearance.FocusedCell.ForeColor = System.Drawing.Color.White
        Me.bgrvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.bgrvDanhSach.Appearance.FocusedCell.Options.UseForeColor = True
        Me.bgrvDanhSach.Appearance.FocusedRow.BackColor = System.Drawing.Color.RoyalBlue
        Me.bgrvDanhSach.Appearance.FocusedRow.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.bgrvDanhSach.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.bgrvDanhSach.Appearance.FocusedRow.Options.UseBackColor = True
        Me.bgrvDanhSach.Appearance.FocusedRow.Options.UseForeColor = True
        Me.bgrvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.SegoeUI, Me.GridBand1})
        Me.bgrvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colID_mon, Me.colID_mon_tc, Me.colTenMon, Me.colID_lop_tc, Me.colTen_lop_tc, Me.colGiaoVien1, Me.colTuTuan, Me.colDenTuan, Me.colSTT, Me.colKyHieu, Me.colTinChi, Me.BandedGridColumn2, Me.colChanged, Me.colSoBuoiTrenTuan, Me.colID_phong, Me.BandedGridColumn1, Me.colSoTietTuan, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.colSoNhom, Me.BandedGridColumn7, Me.BandedGridColumn11})
        Me.bgrvDanhSach.GridControl = Me.grcDanhSach
        Me.bgrvDanhSach.GroupPanelText = "Kéo, thả một hoặc nhiều cột để nhóm"
        Me.bgrvDanhSach.Name = "bgrvDanhSach"
        Me.bgrvDanhSach.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.bgrvDanhSach.OptionsView.AllowCellMerge = True
        Me.bgrvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.bgrvDanhSach.OptionsView.ShowGroupPanel = False
        '
        'colID_mon
        '
        Me.colID_mon.Caption = "ID_mon"
        Me.colID_mon.FieldName = "ID_mon"
        Me.colID_mon.Name = "colID_mon"
        Me.colID_mon.ToolTip = "colID_mon"
        '
        'colID_mon_tc
        '
        Me.colID_mon_tc.Caption = "ID_mon_tc"
        Me.colID_mon_tc.FieldName = "ID_mon_tc"
        Me.colID_mon_tc.Name = "colID_mon_tc"
        Me.colID_mon_tc.OptionsColumn.ReadOnly = True
        '
        'colTenMon
        '
        Me.colTenMon.Caption = "Tên môn"
        Me.colTenMon.FieldName = "Ten_mon"
        Me.colTenMon.Name = "colTenMon"
        Me.colTenMon.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.colTenMon.OptionsColumn.ReadOnly = True
        Me.colTenMon.Tag = "ID_mon_tc"
        Me.colTenMon.Visible = True
        Me.colTenMon.Width = 82
        '
        'colID_lop_tc
        '
        Me.colID_lop_tc.Caption = "colID_lop_tc"
        Me.colID_lop_tc.FieldName = "ID_lop_tc"
        Me.colID_lop_tc.Name = "colID_lop_tc"
        Me.colID_lop_tc.OptionsColumn.ReadOnly = True
        '
        'colTen_lop_tc
        '
        Me.colTen_lop_tc.Caption = "Tên lớp tín chỉ"
        Me.colTen_lop_tc.FieldName = "Ten_lop_tc"
        Me.colTen_lop_tc.Name = "colTen_lop_tc"
        Me.colTen_lop_tc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTen_lop_tc.Visible = True
        Me.colTen_lop_tc.Width = 83
        '
        'colGiaoVien1
        '
        Me.colGiaoVien1.Caption = "Giáo viên"
        Me.colGiaoVien1.FieldName = "Ho_ten_DieuPhoiMon"
        Me.colGiaoVien1.Name = "colGiaoVien1"
        Me.colGiaoVien1.OptionsColumn.AllowEdit = False
        Me.colGiaoVien1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colGiaoVien1.OptionsColumn.ReadOnly = True
        Me.colGiaoVien1.Visible = True
        Me.colGiaoVien1.Width = 235
        '
        'colTuTuan
        '
        Me.colTuTuan.AppearanceCell.Options.UseTextOptions = True
        Me.colTuTuan.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTuTuan.Caption = "Từ Tuần"
        Me.colTuTuan.FieldName = "Tu_tuan"
        Me.colTuTuan.Name = "colTuTuan"
        Me.colTuTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTuTuan.Visible = True
        Me.colTuTuan.Width = 54
        '
        'colDenTuan
        '
        Me.colDenTuan.AppearanceCell.Options.UseTextOptions = True
        Me.colDenTuan.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colDenTuan.Caption = "Đến tuần"
        Me.colDenTuan.FieldName = "Den_tuan"
        Me.colDenTuan.Name = "colDenTuan"
        Me.colDenTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colDenTuan.Tag = ""
        Me.colDenTuan.Visible = True
        Me.colDenTuan.Width = 66
        '
        'colSTT
        '
        Me.colSTT.AppearanceCell.Options.UseTextOptions = True
        Me.colSTT.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSTT.Caption = "TT lớp"
        Me.colSTT.FieldName = "STT_Lop"
        Me.colSTT.Name = "colSTT"
        Me.colSTT.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSTT.OptionsColumn.ReadOnly = True
        Me.colSTT.Width = 49
        '
        'colKyHieu
        '
        Me.colKyHieu.Caption = "Ký hiệu"
        Me.colKyHieu.FieldName = "Ky_hieu"
        Me.colKyHieu.Name = "colKyHieu"
        Me.colKyHieu.OptionsColumn.ReadOnly = True
        Me.colKyHieu.Tag = "ID_mon_tc"
        Me.colKyHieu.Visible = True
        Me.colKyHieu.Width = 82
        '
        'colTinChi
        '
        Me.colTinChi.AppearanceCell.Options.UseTextOptions = True
        Me.colTinChi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTinChi.Caption = "Tín chỉ"
        Me.colTinChi.FieldName = "So_hoc_trinh"
        Me.colTinChi.Name = "colTinChi"
        Me.colTinChi.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTinChi.Tag = "ID_mon_tc"
        Me.colTinChi.Visible = True
        Me.colTinChi.Width = 82
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.Caption = "colID_cb"
        Me.BandedGridColumn2.FieldName = "ID_cb"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.ReadOnly = True
        '
        'colChanged
        '
        Me.colChanged.Caption = "Changed"
        Me.colChanged.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChanged.FieldName = "Changed"
        Me.colChanged.Name = "colChanged"
        Me.colChanged.OptionsColumn.ReadOnly = True
        Me.colChanged.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'colSoBuoiTrenTuan
        '
        Me.colSoBuoiTrenTuan.Caption = "Số buổi/tuần"
        Me.colSoBuoiTrenTuan.FieldName = "So_buoi_tuan"
        Me.colSoBuoiTrenTuan.Name = "colSoBuoiTrenTuan"
        Me.colSoBuoiTrenTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSoBuoiTrenTuan.Tag = "ID_mon_tc"
        Me.colSoBuoiTrenTuan.Width = 58
        '
        'colID_phong
        '
        Me.colID_phong.Caption = "BandedGridColumn1"
        Me.colID_phong.FieldName = "ID_phong"
        Me.colID_phong.Name = "colID_phong"
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "Mã GV"
        Me.BandedGridColumn1.FieldName = "Ma_cb"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn1.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn1.Width = 49
        '
        'colSoTietTuan
        '
        Me.colSoTietTuan.Caption = "Số tiết 1 buổi"
        Me.colSoTietTuan.FieldName = "So_tiet_buoi"
        Me.colSoTietTuan.Name = "colSoTietTuan"
        Me.colSoTietTuan.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "ID_bm"
        Me.BandedGridColumn3.FieldName = "ID_bm"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.Caption = "Bộ môn"
        Me.BandedGridColumn4.FieldName = "Bo_mon"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.Tag = "ID_bm"
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.Caption = "ID_dts"
        Me.BandedGridColumn5.FieldName = "ID_dts"
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.Caption = "ID_lops"
        Me.BandedGridColumn6.FieldName = "ID_lops"
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        '
        'colSoNhom
        '
        Me.colSoNhom.Caption = "Số nhóm TH"
        Me.colSoNhom.FieldName = "So_nhom"
        Me.colSoNhom.Name = "colSoNhom"
        Me.colSoNhom.OptionsColumn.AllowEdit = False
        Me.colSoNhom.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colSoNhom.OptionsColumn.ReadOnly = True
        Me.colSoNhom.Visible = True
        Me.colSoNhom.Width = 66
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.Caption = "BandedGridColumn7"
        Me.BandedGridColumn7.FieldName = "ID_CB_DieuPhoiMon"
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.Caption = "isChangedHeSo"
        Me.BandedGridColumn11.FieldName = "isChangedHeSo"
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        '
        'GridBand1
        '
        Me.GridBand1.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridBand1.AppearanceHeader.Options.UseFont = True
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = "Lớp tín chỉ"
        Me.GridBand1.Columns.Add(Me.colSTT)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn11)
        Me.GridBand1.Columns.Add(Me.colTen_lop_tc)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn1)
        Me.GridBand1.Columns.Add(Me.colSoNhom)
        Me.GridBand1.Columns.Add(Me.colGiaoVien1)
        Me.GridBand1.Columns.Add(Me.colID_lop_tc)
        Me.GridBand1.Columns.Add(Me.colTuTuan)
        Me.GridBand1.Columns.Add(Me.colDenTuan)
        Me.GridBand1.Columns.Add(Me.colChanged)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 1
        Me.GridBand1.Width = 504
        '
        'SegoeUI
        '
        Me.SegoeUI.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.SegoeUI.AppearanceHeader.Options.UseFont = True
        Me.SegoeUI.AppearanceHeader.Options.UseTextOptions = True
        Me.SegoeUI.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SegoeUI.Caption = "Học phần"
        Me.SegoeUI.Columns.Add(Me.colID_mon_tc)
        Me.SegoeUI.Columns.Add(Me.colID_mon)
        Me.SegoeUI.Columns.Add(Me.BandedGridColumn4)
        Me.SegoeUI.Columns.Add(Me.colKyHieu)
        Me.SegoeUI.Columns.Add(Me.colTenMon)
        Me.SegoeUI.Columns.Add(Me.colTinChi)
        Me.SegoeUI.Columns.Add(Me.colSoTietTuan)
        Me.SegoeUI.Columns.Add(Me.colSoBuoiTrenTuan)
        Me.SegoeUI.Name = "SegoeUI"
        Me.SegoeUI.VisibleIndex = 0
        Me.SegoeUI.Width = 246
        '
        'grcDanhSach
        '
        Me.grcDanhSach.AllowDrop = True
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.bgrvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(861, 383)
        Me.grcDanhSach.TabIndex = 2
        Me.grcDanhSach.Tag = "False"
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.bgrvDanhSach, Me.grvDanhSach})
        '
        'frmPhanQuanLyDieuPhoiMon_LopTinChi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1235, 462)
        Me.Controls.Add(Me.SplitContainerControl2)
        Me.Controls.Add(Me.cmbLop)
        Me.Controls.Add(Me.cmbDot)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbKhoaHoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbChuyenNganh)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHe)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbKhoa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbNamHoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHocKy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.KeyPreview = True
        Me.Name = "frmPhanQuanLyDieuPhoiMon_LopTinChi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mở lớp, phân giáo viên"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RepositoryItemButtonEditChon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGiaoVien.ResumeLayout(False)
        Me.tab_GiaoVien.ResumeLayout(False)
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
        CType(Me.cmbLop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
