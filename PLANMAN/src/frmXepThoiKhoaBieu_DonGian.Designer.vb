Partial Class frmXepThoiKhoaBieu_DonGian
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXepThoiKhoaBieu_DonGian))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.luKhoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKhoaHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.bgrvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colChon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTT = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colNhom = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colKy_hieu = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_mon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_lop_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_viet_tat = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSo_tin_chi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSi_so = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colCon_lai = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSo_sv_max = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_cb = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.lueGiaoVien = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colBo_mon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colisHien_thi_tren_cong = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colThu_0 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colThu_1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colThu_2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colThu_3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colThu_4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colThu_5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colThu_6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTu_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colDen_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colGhi_chu = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colisLockDiemThi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colHoc_ky_vao_diem = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.riHoc_ky = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colNam_hoc_vao_diem = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.riNam_hoc = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colID_dts = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_lops = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemTokenEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTokenEdit()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnExport = New DevExpress.XtraBars.BarButtonItem()
        Me.btnApDungTuNgayDenNgay = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKeThuaLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHuyLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXemThongTinLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHienThiTrenCongMonChon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhongHienThiTrenCongMonChon = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.luID_bm = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnRight = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLeft = New DevExpress.XtraEditors.SimpleButton()
        Me.splitDanhSach = New DevExpress.XtraEditors.SplitContainerControl()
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
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit_Chon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        CType(Me.luKhoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riHoc_ky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riNam_hoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTokenEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitDanhSach.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grcDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit_BoChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDaoTaoChuaChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDaoTaoChuaChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit_Chon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(690, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 19)
        Me.Label3.TabIndex = 171
        Me.Label3.Text = "(*)"
        '
        'luKhoa
        '
        Me.luKhoa.Location = New System.Drawing.Point(717, 5)
        Me.luKhoa.Name = "luKhoa"
        Me.luKhoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luKhoa.Properties.Appearance.Options.UseFont = True
        Me.luKhoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoa.Properties.NullText = ""
        Me.luKhoa.Size = New System.Drawing.Size(144, 26)
        Me.luKhoa.TabIndex = 170
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(304, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 19)
        Me.Label1.TabIndex = 169
        Me.Label1.Text = "(*)"
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(4, 5)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = "Đợt"
        Me.luDot.Properties.PopupFormMinSize = New System.Drawing.Size(700, 350)
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(299, 26)
        Me.luDot.TabIndex = 168
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(1017, 5)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.NullText = ""
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(144, 26)
        Me.luID_chuyen_nganh.TabIndex = 164
        '
        'luKhoaHoc
        '
        Me.luKhoaHoc.Location = New System.Drawing.Point(867, 5)
        Me.luKhoaHoc.Name = "luKhoaHoc"
        Me.luKhoaHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luKhoaHoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoaHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoaHoc.Properties.NullText = ""
        Me.luKhoaHoc.Size = New System.Drawing.Size(144, 26)
        Me.luKhoaHoc.TabIndex = 165
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(540, 5)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.NullText = ""
        Me.luID_he.Size = New System.Drawing.Size(144, 26)
        Me.luID_he.TabIndex = 166
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(330, 5)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.NullText = ""
        Me.luID_co_so.Size = New System.Drawing.Size(204, 26)
        Me.luID_co_so.TabIndex = 167
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.bgrvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.lueGiaoVien, Me.RepositoryItemTokenEdit1, Me.riHoc_ky, Me.riNam_hoc})
        Me.grcDanhSach.Size = New System.Drawing.Size(1601, 633)
        Me.grcDanhSach.TabIndex = 173
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.bgrvDanhSach})
        '
        'bgrvDanhSach
        '
        Me.bgrvDanhSach.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.bgrvDanhSach.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bgrvDanhSach.Appearance.Row.Options.UseTextOptions = True
        Me.bgrvDanhSach.Appearance.Row.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bgrvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1, Me.gridBand2, Me.gridBand3})
        Me.bgrvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colChon, Me.colTT, Me.colNhom, Me.colKy_hieu, Me.colTen_mon, Me.colTen_lop_tc, Me.colTen_viet_tat, Me.colSo_tin_chi, Me.colisHien_thi_tren_cong, Me.colSi_so, Me.colSo_sv_max, Me.colCon_lai, Me.colID_cb, Me.colThu_0, Me.colThu_1, Me.colThu_2, Me.colThu_3, Me.colThu_4, Me.colThu_5, Me.colThu_6, Me.colTu_ngay, Me.colDen_ngay, Me.colGhi_chu, Me.colisLockDiemThi, Me.colHoc_ky_vao_diem, Me.colNam_hoc_vao_diem, Me.colID_dts, Me.colID_lops})
        Me.bgrvDanhSach.GridControl = Me.grcDanhSach
        Me.bgrvDanhSach.GroupCount = 2
        Me.bgrvDanhSach.Name = "bgrvDanhSach"
        Me.bgrvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.bgrvDanhSach.OptionsClipboard.AllowCopy = DevExpress.Utils.DefaultBoolean.[True]
        Me.bgrvDanhSach.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.[True]
        Me.bgrvDanhSach.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.[True]
        Me.bgrvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.bgrvDanhSach.OptionsView.ShowGroupPanel = False
        Me.bgrvDanhSach.OptionsView.ShowGroupPanelColumnsAsSingleRow = True
        Me.bgrvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colTen_mon, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colKy_hieu, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridBand1
        '
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = "Lớp tín chỉ"
        Me.GridBand1.Columns.Add(Me.colChon)
        Me.GridBand1.Columns.Add(Me.colTT)
        Me.GridBand1.Columns.Add(Me.colNhom)
        Me.GridBand1.Columns.Add(Me.colKy_hieu)
        Me.GridBand1.Columns.Add(Me.colTen_mon)
        Me.GridBand1.Columns.Add(Me.colTen_lop_tc)
        Me.GridBand1.Columns.Add(Me.colTen_viet_tat)
        Me.GridBand1.Columns.Add(Me.colSo_tin_chi)
        Me.GridBand1.Columns.Add(Me.colSi_so)
        Me.GridBand1.Columns.Add(Me.colCon_lai)
        Me.GridBand1.Columns.Add(Me.colSo_sv_max)
        Me.GridBand1.Columns.Add(Me.colID_cb)
        Me.GridBand1.Columns.Add(Me.colisHien_thi_tren_cong)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 0
        Me.GridBand1.Width = 640
        '
        'colChon
        '
        Me.colChon.Caption = "Chọn"
        Me.colChon.FieldName = "Chon"
        Me.colChon.MinWidth = 25
        Me.colChon.Name = "colChon"
        Me.colChon.Visible = True
        Me.colChon.Width = 54
        '
        'colTT
        '
        Me.colTT.Caption = "TT"
        Me.colTT.FieldName = "STT"
        Me.colTT.MinWidth = 30
        Me.colTT.Name = "colTT"
        Me.colTT.Visible = True
        Me.colTT.Width = 30
        '
        'colNhom
        '
        Me.colNhom.Caption = "Nhóm"
        Me.colNhom.FieldName = "STT_lop"
        Me.colNhom.MinWidth = 30
        Me.colNhom.Name = "colNhom"
        Me.colNhom.Visible = True
        Me.colNhom.Width = 30
        '
        'colKy_hieu
        '
        Me.colKy_hieu.AppearanceCell.Options.UseTextOptions = True
        Me.colKy_hieu.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colKy_hieu.Caption = "Mã HP"
        Me.colKy_hieu.FieldName = "Ky_hieu"
        Me.colKy_hieu.MinWidth = 30
        Me.colKy_hieu.Name = "colKy_hieu"
        Me.colKy_hieu.Visible = True
        Me.colKy_hieu.Width = 49
        '
        'colTen_mon
        '
        Me.colTen_mon.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_mon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_mon.Caption = "Tên môn"
        Me.colTen_mon.FieldName = "Ten_mon"
        Me.colTen_mon.MinWidth = 30
        Me.colTen_mon.Name = "colTen_mon"
        Me.colTen_mon.Visible = True
        Me.colTen_mon.Width = 123
        '
        'colTen_lop_tc
        '
        Me.colTen_lop_tc.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_lop_tc.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_lop_tc.Caption = "Tên lớp học phần"
        Me.colTen_lop_tc.FieldName = "Ten_lop_tc"
        Me.colTen_lop_tc.MinWidth = 30
        Me.colTen_lop_tc.Name = "colTen_lop_tc"
        Me.colTen_lop_tc.Visible = True
        Me.colTen_lop_tc.Width = 79
        '
        'colTen_viet_tat
        '
        Me.colTen_viet_tat.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_viet_tat.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_viet_tat.Caption = "Viết tắt"
        Me.colTen_viet_tat.FieldName = "Ten_viet_tat"
        Me.colTen_viet_tat.MinWidth = 30
        Me.colTen_viet_tat.Name = "colTen_viet_tat"
        Me.colTen_viet_tat.Visible = True
        Me.colTen_viet_tat.Width = 49
        '
        'colSo_tin_chi
        '
        Me.colSo_tin_chi.Caption = "Số TC"
        Me.colSo_tin_chi.FieldName = "So_tin_chi"
        Me.colSo_tin_chi.MinWidth = 30
        Me.colSo_tin_chi.Name = "colSo_tin_chi"
        Me.colSo_tin_chi.Visible = True
        Me.colSo_tin_chi.Width = 30
        '
        'colSi_so
        '
        Me.colSi_so.Caption = "Sĩ số"
        Me.colSi_so.FieldName = "Si_so"
        Me.colSi_so.MinWidth = 30
        Me.colSi_so.Name = "colSi_so"
        Me.colSi_so.Visible = True
        Me.colSi_so.Width = 30
        '
        'colCon_lai
        '
        Me.colCon_lai.Caption = "Còn lại"
        Me.colCon_lai.FieldName = "Con_lai"
        Me.colCon_lai.MinWidth = 30
        Me.colCon_lai.Name = "colCon_lai"
        Me.colCon_lai.Width = 42
        '
        'colSo_sv_max
        '
        Me.colSo_sv_max.Caption = "Số sv max"
        Me.colSo_sv_max.FieldName = "So_sv_max"
        Me.colSo_sv_max.MinWidth = 30
        Me.colSo_sv_max.Name = "colSo_sv_max"
        Me.colSo_sv_max.Visible = True
        Me.colSo_sv_max.Width = 30
        '
        'colID_cb
        '
        Me.colID_cb.AppearanceCell.Options.UseTextOptions = True
        Me.colID_cb.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colID_cb.Caption = "Giảng viên"
        Me.colID_cb.ColumnEdit = Me.lueGiaoVien
        Me.colID_cb.FieldName = "ID_cb"
        Me.colID_cb.MinWidth = 30
        Me.colID_cb.Name = "colID_cb"
        Me.colID_cb.Visible = True
        Me.colID_cb.Width = 99
        '
        'lueGiaoVien
        '
        Me.lueGiaoVien.AutoHeight = False
        Me.lueGiaoVien.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueGiaoVien.DisplayMember = "Ho_ten"
        Me.lueGiaoVien.Name = "lueGiaoVien"
        Me.lueGiaoVien.PopupView = Me.RepositoryItemGridLookUpEdit1View
        Me.lueGiaoVien.ValueMember = "ID_cb"
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colBo_mon, Me.GridColumn20, Me.GridColumn19})
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.GroupCount = 1
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsBehavior.AutoExpandAllGroups = True
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.RepositoryItemGridLookUpEdit1View.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colBo_mon, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colBo_mon
        '
        Me.colBo_mon.Caption = "Bộ môn"
        Me.colBo_mon.FieldName = "Bo_mon"
        Me.colBo_mon.Name = "colBo_mon"
        Me.colBo_mon.Visible = True
        Me.colBo_mon.VisibleIndex = 2
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Mã CB"
        Me.GridColumn20.FieldName = "Ma_cb"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 0
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Họ tên"
        Me.GridColumn19.FieldName = "Ho_ten"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 1
        '
        'colisHien_thi_tren_cong
        '
        Me.colisHien_thi_tren_cong.Caption = "Hiển thị trên cổng"
        Me.colisHien_thi_tren_cong.FieldName = "isHien_thi_tren_cong"
        Me.colisHien_thi_tren_cong.MinWidth = 30
        Me.colisHien_thi_tren_cong.Name = "colisHien_thi_tren_cong"
        Me.colisHien_thi_tren_cong.Visible = True
        Me.colisHien_thi_tren_cong.Width = 37
        '
        'gridBand2
        '
        Me.gridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand2.Caption = "Lịch học"
        Me.gridBand2.Columns.Add(Me.colThu_0)
        Me.gridBand2.Columns.Add(Me.colThu_1)
        Me.gridBand2.Columns.Add(Me.colThu_2)
        Me.gridBand2.Columns.Add(Me.colThu_3)
        Me.gridBand2.Columns.Add(Me.colThu_4)
        Me.gridBand2.Columns.Add(Me.colThu_5)
        Me.gridBand2.Columns.Add(Me.colThu_6)
        Me.gridBand2.Columns.Add(Me.colTu_ngay)
        Me.gridBand2.Columns.Add(Me.colDen_ngay)
        Me.gridBand2.Columns.Add(Me.colGhi_chu)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.VisibleIndex = 1
        Me.gridBand2.Width = 779
        '
        'colThu_0
        '
        Me.colThu_0.Caption = "Thứ 2"
        Me.colThu_0.FieldName = "Thu_0"
        Me.colThu_0.MinWidth = 30
        Me.colThu_0.Name = "colThu_0"
        Me.colThu_0.Visible = True
        Me.colThu_0.Width = 83
        '
        'colThu_1
        '
        Me.colThu_1.Caption = "Thứ 3"
        Me.colThu_1.FieldName = "Thu_1"
        Me.colThu_1.MinWidth = 30
        Me.colThu_1.Name = "colThu_1"
        Me.colThu_1.Visible = True
        Me.colThu_1.Width = 68
        '
        'colThu_2
        '
        Me.colThu_2.Caption = "Thứ 4"
        Me.colThu_2.FieldName = "Thu_2"
        Me.colThu_2.MinWidth = 30
        Me.colThu_2.Name = "colThu_2"
        Me.colThu_2.Visible = True
        Me.colThu_2.Width = 80
        '
        'colThu_3
        '
        Me.colThu_3.Caption = "Thứ 5"
        Me.colThu_3.FieldName = "Thu_3"
        Me.colThu_3.MinWidth = 30
        Me.colThu_3.Name = "colThu_3"
        Me.colThu_3.Visible = True
        Me.colThu_3.Width = 81
        '
        'colThu_4
        '
        Me.colThu_4.Caption = "Thứ 6"
        Me.colThu_4.FieldName = "Thu_4"
        Me.colThu_4.MinWidth = 30
        Me.colThu_4.Name = "colThu_4"
        Me.colThu_4.Visible = True
        Me.colThu_4.Width = 83
        '
        'colThu_5
        '
        Me.colThu_5.Caption = "Thứ 7"
        Me.colThu_5.FieldName = "Thu_5"
        Me.colThu_5.MinWidth = 30
        Me.colThu_5.Name = "colThu_5"
        Me.colThu_5.Visible = True
        '
        'colThu_6
        '
        Me.colThu_6.Caption = "Chủ nhật"
        Me.colThu_6.FieldName = "Thu_6"
        Me.colThu_6.MinWidth = 30
        Me.colThu_6.Name = "colThu_6"
        Me.colThu_6.Visible = True
        Me.colThu_6.Width = 83
        '
        'colTu_ngay
        '
        Me.colTu_ngay.Caption = "Ngày bắt đầu"
        Me.colTu_ngay.FieldName = "Tu_ngay"
        Me.colTu_ngay.MinWidth = 30
        Me.colTu_ngay.Name = "colTu_ngay"
        Me.colTu_ngay.Visible = True
        Me.colTu_ngay.Width = 56
        '
        'colDen_ngay
        '
        Me.colDen_ngay.Caption = "Ngày kết thúc"
        Me.colDen_ngay.FieldName = "Den_ngay"
        Me.colDen_ngay.MinWidth = 30
        Me.colDen_ngay.Name = "colDen_ngay"
        Me.colDen_ngay.Visible = True
        Me.colDen_ngay.Width = 64
        '
        'colGhi_chu
        '
        Me.colGhi_chu.Caption = "Ghi chú"
        Me.colGhi_chu.FieldName = "Ghi_chu"
        Me.colGhi_chu.MinWidth = 25
        Me.colGhi_chu.Name = "colGhi_chu"
        Me.colGhi_chu.Visible = True
        Me.colGhi_chu.Width = 106
        '
        'gridBand3
        '
        Me.gridBand3.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand3.Caption = "Học kỳ năm học vào điểm"
        Me.gridBand3.Columns.Add(Me.colisLockDiemThi)
        Me.gridBand3.Columns.Add(Me.colHoc_ky_vao_diem)
        Me.gridBand3.Columns.Add(Me.colNam_hoc_vao_diem)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.VisibleIndex = 2
        Me.gridBand3.Width = 152
        '
        'colisLockDiemThi
        '
        Me.colisLockDiemThi.Caption = "Khoá điểm"
        Me.colisLockDiemThi.FieldName = "isLockDiemThi"
        Me.colisLockDiemThi.MinWidth = 25
        Me.colisLockDiemThi.Name = "colisLockDiemThi"
        Me.colisLockDiemThi.OptionsColumn.ReadOnly = True
        Me.colisLockDiemThi.Visible = True
        Me.colisLockDiemThi.Width = 30
        '
        'colHoc_ky_vao_diem
        '
        Me.colHoc_ky_vao_diem.Caption = "Học kỳ"
        Me.colHoc_ky_vao_diem.ColumnEdit = Me.riHoc_ky
        Me.colHoc_ky_vao_diem.FieldName = "Hoc_ky_vao_diem"
        Me.colHoc_ky_vao_diem.MinWidth = 30
        Me.colHoc_ky_vao_diem.Name = "colHoc_ky_vao_diem"
        Me.colHoc_ky_vao_diem.Visible = True
        Me.colHoc_ky_vao_diem.Width = 39
        '
        'riHoc_ky
        '
        Me.riHoc_ky.AutoHeight = False
        Me.riHoc_ky.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riHoc_ky.Name = "riHoc_ky"
        Me.riHoc_ky.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colNam_hoc_vao_diem
        '
        Me.colNam_hoc_vao_diem.Caption = "Năm học"
        Me.colNam_hoc_vao_diem.ColumnEdit = Me.riNam_hoc
        Me.colNam_hoc_vao_diem.FieldName = "Nam_hoc_vao_diem"
        Me.colNam_hoc_vao_diem.MinWidth = 30
        Me.colNam_hoc_vao_diem.Name = "colNam_hoc_vao_diem"
        Me.colNam_hoc_vao_diem.Visible = True
        Me.colNam_hoc_vao_diem.Width = 83
        '
        'riNam_hoc
        '
        Me.riNam_hoc.AutoHeight = False
        Me.riNam_hoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riNam_hoc.Name = "riNam_hoc"
        Me.riNam_hoc.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colID_dts
        '
        Me.colID_dts.FieldName = "ID_dts"
        Me.colID_dts.MinWidth = 30
        Me.colID_dts.Name = "colID_dts"
        Me.colID_dts.Visible = True
        Me.colID_dts.Width = 112
        '
        'colID_lops
        '
        Me.colID_lops.FieldName = "ID_lops"
        Me.colID_lops.MinWidth = 30
        Me.colID_lops.Name = "colID_lops"
        Me.colID_lops.Visible = True
        Me.colID_lops.Width = 112
        '
        'RepositoryItemTokenEdit1
        '
        Me.RepositoryItemTokenEdit1.Name = "RepositoryItemTokenEdit1"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnExport), New DevExpress.XtraBars.LinkPersistInfo(Me.btnApDungTuNgayDenNgay), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKeThuaLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnHuyLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXemThongTinLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnHienThiTrenCongMonChon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhongHienThiTrenCongMonChon)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnExport
        '
        Me.btnExport.Caption = "Xuất Excel"
        Me.btnExport.Id = 0
        Me.btnExport.ImageOptions.Image = CType(resources.GetObject("btnExport.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExport.Name = "btnExport"
        '
        'btnApDungTuNgayDenNgay
        '
        Me.btnApDungTuNgayDenNgay.Caption = "Áp dụng Từ ngày, Đến ngày cho lớp chọn"
        Me.btnApDungTuNgayDenNgay.Id = 1
        Me.btnApDungTuNgayDenNgay.ImageOptions.Image = CType(resources.GetObject("btnApDungTuNgayDenNgay.ImageOptions.Image"), System.Drawing.Image)
        Me.btnApDungTuNgayDenNgay.Name = "btnApDungTuNgayDenNgay"
        '
        'btnKeThuaLop
        '
        Me.btnKeThuaLop.Caption = "Kế thừa (Lớp, buổi học, sinh viên)  sang môn khác học kỳ tới"
        Me.btnKeThuaLop.Id = 2
        Me.btnKeThuaLop.ImageOptions.Image = CType(resources.GetObject("btnKeThuaLop.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKeThuaLop.ImageOptions.LargeImage = CType(resources.GetObject("btnKeThuaLop.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKeThuaLop.Name = "btnKeThuaLop"
        '
        'btnXoaLop
        '
        Me.btnXoaLop.Caption = "Xóa lớp tín chỉ (Chọn)"
        Me.btnXoaLop.Id = 3
        Me.btnXoaLop.ImageOptions.Image = My.Resources.Resources.cancel_16x16
        Me.btnXoaLop.Name = "btnXoaLop"
        '
        'btnHuyLop
        '
        Me.btnHuyLop.Caption = "Hủy lớp tín chỉ (Chọn)"
        Me.btnHuyLop.Id = 4
        Me.btnHuyLop.ImageOptions.Image = My.Resources.Resources.cancel_16x16
        Me.btnHuyLop.Name = "btnHuyLop"
        '
        'btnXemThongTinLopTinChi
        '
        Me.btnXemThongTinLopTinChi.Caption = "Xem thông tin lớp Tín chỉ"
        Me.btnXemThongTinLopTinChi.Id = 5
        Me.btnXemThongTinLopTinChi.ImageOptions.Image = My.Resources.Resources.about_16x16
        Me.btnXemThongTinLopTinChi.Name = "btnXemThongTinLopTinChi"
        '
        'btnHienThiTrenCongMonChon
        '
        Me.btnHienThiTrenCongMonChon.Caption = "Cho hiển thị trên cổng tất cả các lớp của môn"
        Me.btnHienThiTrenCongMonChon.Id = 6
        Me.btnHienThiTrenCongMonChon.ImageOptions.Image = CType(resources.GetObject("btnHienThiTrenCongMonChon.ImageOptions.Image"), System.Drawing.Image)
        Me.btnHienThiTrenCongMonChon.ImageOptions.LargeImage = CType(resources.GetObject("btnHienThiTrenCongMonChon.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnHienThiTrenCongMonChon.Name = "btnHienThiTrenCongMonChon"
        '
        'btnKhongHienThiTrenCongMonChon
        '
        Me.btnKhongHienThiTrenCongMonChon.Caption = "Không hiển thị trên cổng tất cả các lớp của môn"
        Me.btnKhongHienThiTrenCongMonChon.Id = 7
        Me.btnKhongHienThiTrenCongMonChon.ImageOptions.Image = CType(resources.GetObject("btnKhongHienThiTrenCongMonChon.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKhongHienThiTrenCongMonChon.ImageOptions.LargeImage = CType(resources.GetObject("btnKhongHienThiTrenCongMonChon.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKhongHienThiTrenCongMonChon.Name = "btnKhongHienThiTrenCongMonChon"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnExport, Me.btnApDungTuNgayDenNgay, Me.btnKeThuaLop, Me.btnXoaLop, Me.btnHuyLop, Me.btnXemThongTinLopTinChi, Me.btnHienThiTrenCongMonChon, Me.btnKhongHienThiTrenCongMonChon})
        Me.BarManager1.MaxItemId = 8
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1607, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 674)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1607, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 674)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1607, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 674)
        '
        'luID_bm
        '
        Me.luID_bm.Location = New System.Drawing.Point(1166, 5)
        Me.luID_bm.Name = "luID_bm"
        Me.luID_bm.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_bm.Properties.Appearance.Options.UseFont = True
        Me.luID_bm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_bm.Properties.NullText = ""
        Me.luID_bm.Size = New System.Drawing.Size(236, 26)
        Me.luID_bm.TabIndex = 178
        '
        'btnRight
        '
        Me.btnRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRight.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnRight.ImageOptions.Image = My.Resources.Resources.double_right_16px
        Me.btnRight.Location = New System.Drawing.Point(1575, 13)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(20, 20)
        Me.btnRight.TabIndex = 183
        '
        'btnLeft
        '
        Me.btnLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLeft.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnLeft.ImageOptions.Image = My.Resources.Resources.double_left_16px
        Me.btnLeft.Location = New System.Drawing.Point(1549, 13)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(20, 20)
        Me.btnLeft.TabIndex = 184
        '
        'splitDanhSach
        '
        Me.splitDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splitDanhSach.Location = New System.Drawing.Point(4, 39)
        Me.splitDanhSach.Name = "splitDanhSach"
        '
        'splitDanhSach.Panel1
        '
        Me.splitDanhSach.Panel1.Controls.Add(Me.grcDanhSach)
        Me.splitDanhSach.Panel1.Text = "Panel1"
        '
        'splitDanhSach.Panel2
        '
        Me.splitDanhSach.Panel2.Controls.Add(Me.SplitContainerControl1)
        Me.splitDanhSach.Panel2.Text = "Panel2"
        Me.splitDanhSach.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        Me.splitDanhSach.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.splitDanhSach.Size = New System.Drawing.Size(1601, 633)
        Me.splitDanhSach.SplitterPosition = 1243
        Me.splitDanhSach.TabIndex = 185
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
        Me.SplitContainerControl1.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.SplitContainerControl1.Size = New System.Drawing.Size(0, 0)
        Me.SplitContainerControl1.SplitterPosition = 290
        Me.SplitContainerControl1.TabIndex = 13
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
        Me.grcDaoTao.Size = New System.Drawing.Size(0, 0)
        Me.grcDaoTao.TabIndex = 11
        Me.grcDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTao})
        '
        'grvDaoTao
        '
        Me.grvDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn10, Me.GridColumn13, Me.GridColumn14, Me.GridColumn16, Me.GridColumn17, Me.GridColumn15})
        Me.grvDaoTao.GridControl = Me.grcDaoTao
        Me.grvDaoTao.GroupCount = 2
        Me.grvDaoTao.Name = "grvDaoTao"
        Me.grvDaoTao.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDaoTao.OptionsView.AllowCellMerge = True
        Me.grvDaoTao.OptionsView.ShowAutoFilterRow = True
        Me.grvDaoTao.OptionsView.ShowGroupPanel = False
        Me.grvDaoTao.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn13, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn14, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "GridColumn7"
        Me.GridColumn10.FieldName = "ID_dt"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Tag = "Chuyen_nganh"
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Hệ"
        Me.GridColumn13.FieldName = "Ten_he"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.ReadOnly = True
        Me.GridColumn13.Tag = "Chuyen_nganh"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 0
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Khóa"
        Me.GridColumn14.FieldName = "Khoa_hoc"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.Tag = "Chuyen_nganh"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 0
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Chuyên ngành"
        Me.GridColumn16.FieldName = "Chuyen_nganh"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.ReadOnly = True
        Me.GridColumn16.Tag = "Chuyen_nganh"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 0
        Me.GridColumn16.Width = 104
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Tên lớp"
        Me.GridColumn17.FieldName = "Ten_lop"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.ReadOnly = True
        Me.GridColumn17.Tag = "Chuyen_nganh"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 1
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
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
        Me.grcDaoTaoChuaChon.Size = New System.Drawing.Size(0, 0)
        Me.grcDaoTaoChuaChon.TabIndex = 12
        Me.grcDaoTaoChuaChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDaoTaoChuaChon})
        '
        'grvDaoTaoChuaChon
        '
        Me.grvDaoTaoChuaChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn27})
        Me.grvDaoTaoChuaChon.GridControl = Me.grcDaoTaoChuaChon
        Me.grvDaoTaoChuaChon.GroupCount = 1
        Me.grvDaoTaoChuaChon.Name = "grvDaoTaoChuaChon"
        Me.grvDaoTaoChuaChon.OptionsView.AllowCellMerge = True
        Me.grvDaoTaoChuaChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDaoTaoChuaChon.OptionsView.ShowGroupPanel = False
        Me.grvDaoTaoChuaChon.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn21, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "GridColumn7"
        Me.GridColumn1.FieldName = "ID_dt"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Tag = "Chuyen_nganh"
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Hệ"
        Me.GridColumn21.FieldName = "Ten_he"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.ReadOnly = True
        Me.GridColumn21.Tag = "Chuyen_nganh"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 0
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "Khóa"
        Me.GridColumn22.FieldName = "Khoa_hoc"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.ReadOnly = True
        Me.GridColumn22.Tag = "Chuyen_nganh"
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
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
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Tên lớp"
        Me.GridColumn24.FieldName = "Ten_lop"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.ReadOnly = True
        Me.GridColumn24.Tag = "Chuyen_nganh"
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
        'frmXepThoiKhoaBieu_DonGian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1607, 674)
        Me.Controls.Add(Me.splitDanhSach)
        Me.Controls.Add(Me.btnRight)
        Me.Controls.Add(Me.btnLeft)
        Me.Controls.Add(Me.luID_bm)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.luKhoa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luKhoaHoc)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.luID_co_so)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "frmXepThoiKhoaBieu_DonGian"
        Me.Text = "frmXepThoiKhoaBieu_DonGian"
        CType(Me.luKhoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riHoc_ky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riNam_hoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTokenEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_bm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.splitDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitDanhSach.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grcDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit_BoChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDaoTaoChuaChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDaoTaoChuaChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit_Chon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
