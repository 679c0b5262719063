Partial Class lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject57 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject58 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject59 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject60 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject61 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject62 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject63 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject64 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject65 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject66 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject67 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject68 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbNamHoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbHocKy = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnLichSu = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSearch = New DevExpress.XtraEditors.SimpleButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.grcDanhSachMon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachMon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colKy_hieu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_mon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_tin_chi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colisDa_dang_ky = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTinh_chat_dang_ky = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lueTinhChatDK = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colLy_thuyet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThuc_hanh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTBCMH = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkAnMonCoDiemTichLuy = New System.Windows.Forms.CheckBox()
        Me.chkHienThiDungPhamVi = New System.Windows.Forms.CheckBox()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.bgrvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colDang_ky = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colHuy = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colXoa = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colHuy_dang_ky = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colRut_bot_hoc_han = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTT = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colNhom = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTen_lop_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSi_so = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colSo_sv_max = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_cb = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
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
        Me.colCon_trong = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.lueGiaoVien = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTokenEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTokenEdit()
        Me.riHoc_ky = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.riNam_hoc = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.btnDang_ky = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnHuyDangKy = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnXoa = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ColorDaGanMon = New System.Windows.Forms.Panel()
        Me.ColorTrungGiaoVienCoiThi2 = New System.Windows.Forms.Panel()
        Me.chkBoQuaCheckTrung = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblHo_ten = New System.Windows.Forms.Label()
        Me.cmbChuyenNganh = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.colDiem_chu = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueTinhChatDK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTokenEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riHoc_ky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riNam_hoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDang_ky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnHuyDangKy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(311, 7)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = ""
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(274, 20)
        Me.luDot.TabIndex = 125
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(279, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 124
        Me.Label4.Text = "Đợt:"
        '
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(175, 6)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(78, 21)
        Me.cmbNamHoc.TabIndex = 122
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(120, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "Năm học:"
        '
        'cmbHocKy
        '
        Me.cmbHocKy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHocKy.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbHocKy.FormattingEnabled = True
        Me.cmbHocKy.Location = New System.Drawing.Point(53, 6)
        Me.cmbHocKy.Name = "cmbHocKy"
        Me.cmbHocKy.Size = New System.Drawing.Size(43, 21)
        Me.cmbHocKy.TabIndex = 123
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 121
        Me.Label1.Text = "Học kỳ:"
        '
        'btnLichSu
        '
        Me.btnLichSu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLichSu.ImageOptions.Image = My.Resources.Resources.customer_16x16
        Me.btnLichSu.ImageOptions.ImageIndex = 17
        Me.btnLichSu.Location = New System.Drawing.Point(1336, 6)
        Me.btnLichSu.Name = "btnLichSu"
        Me.btnLichSu.Size = New System.Drawing.Size(79, 21)
        Me.btnLichSu.TabIndex = 183
        Me.btnLichSu.Text = "Tra log"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.ImageOptions.Image = My.Resources.Resources.Search
        Me.btnSearch.ImageOptions.ImageIndex = 19
        Me.btnSearch.Location = New System.Drawing.Point(1251, 6)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(78, 21)
        Me.btnSearch.TabIndex = 184
        Me.btnSearch.Text = "Tìm kiếm"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(1062, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 181
        Me.Label3.Text = "Mã SV:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMa_sv
        '
        Me.txtMa_sv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMa_sv.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtMa_sv.Location = New System.Drawing.Point(1117, 6)
        Me.txtMa_sv.Name = "txtMa_sv"
        Me.txtMa_sv.Size = New System.Drawing.Size(128, 21)
        Me.txtMa_sv.TabIndex = 182
        Me.txtMa_sv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grcDanhSachMon
        '
        Me.grcDanhSachMon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachMon.Location = New System.Drawing.Point(0, 28)
        Me.grcDanhSachMon.MainView = Me.grvDanhSachMon
        Me.grcDanhSachMon.Name = "grcDanhSachMon"
        Me.grcDanhSachMon.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.lueTinhChatDK})
        Me.grcDanhSachMon.Size = New System.Drawing.Size(508, 387)
        Me.grcDanhSachMon.TabIndex = 186
        Me.grcDanhSachMon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachMon})
        '
        'grvDanhSachMon
        '
        Me.grvDanhSachMon.Appearance.ViewCaption.FontSizeDelta = 1
        Me.grvDanhSachMon.Appearance.ViewCaption.Options.UseFont = True
        Me.grvDanhSachMon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colKy_hieu, Me.colTen_mon, Me.colSo_tin_chi, Me.colisDa_dang_ky, Me.colTinh_chat_dang_ky, Me.colLy_thuyet, Me.colThuc_hanh, Me.colTBCMH, Me.colDiem_chu})
        Me.grvDanhSachMon.GridControl = Me.grcDanhSachMon
        Me.grvDanhSachMon.Name = "grvDanhSachMon"
        Me.grvDanhSachMon.OptionsBehavior.ReadOnly = True
        Me.grvDanhSachMon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachMon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachMon.OptionsView.ShowViewCaption = True
        Me.grvDanhSachMon.ViewCaption = "Tổng số TC: 0"
        Me.grvDanhSachMon.ViewCaptionHeight = 2
        '
        'colKy_hieu
        '
        Me.colKy_hieu.Caption = "Mã môn"
        Me.colKy_hieu.FieldName = "Ky_hieu"
        Me.colKy_hieu.MinWidth = 25
        Me.colKy_hieu.Name = "colKy_hieu"
        Me.colKy_hieu.Visible = True
        Me.colKy_hieu.VisibleIndex = 0
        Me.colKy_hieu.Width = 46
        '
        'colTen_mon
        '
        Me.colTen_mon.Caption = "Tên môn"
        Me.colTen_mon.FieldName = "Ten_mon"
        Me.colTen_mon.MinWidth = 25
        Me.colTen_mon.Name = "colTen_mon"
        Me.colTen_mon.Visible = True
        Me.colTen_mon.VisibleIndex = 1
        Me.colTen_mon.Width = 148
        '
        'colSo_tin_chi
        '
        Me.colSo_tin_chi.Caption = "Số TC"
        Me.colSo_tin_chi.FieldName = "So_tin_chi"
        Me.colSo_tin_chi.MinWidth = 25
        Me.colSo_tin_chi.Name = "colSo_tin_chi"
        Me.colSo_tin_chi.Visible = True
        Me.colSo_tin_chi.VisibleIndex = 2
        Me.colSo_tin_chi.Width = 34
        '
        'colisDa_dang_ky
        '
        Me.colisDa_dang_ky.Caption = "Đã ĐK"
        Me.colisDa_dang_ky.FieldName = "isDa_dang_ky"
        Me.colisDa_dang_ky.MinWidth = 25
        Me.colisDa_dang_ky.Name = "colisDa_dang_ky"
        Me.colisDa_dang_ky.Visible = True
        Me.colisDa_dang_ky.VisibleIndex = 3
        Me.colisDa_dang_ky.Width = 39
        '
        'colTinh_chat_dang_ky
        '
        Me.colTinh_chat_dang_ky.Caption = "Tính chất ĐK"
        Me.colTinh_chat_dang_ky.ColumnEdit = Me.lueTinhChatDK
        Me.colTinh_chat_dang_ky.FieldName = "Hoc_lai"
        Me.colTinh_chat_dang_ky.MinWidth = 25
        Me.colTinh_chat_dang_ky.Name = "colTinh_chat_dang_ky"
        Me.colTinh_chat_dang_ky.Visible = True
        Me.colTinh_chat_dang_ky.VisibleIndex = 4
        Me.colTinh_chat_dang_ky.Width = 55
        '
        'lueTinhChatDK
        '
        Me.lueTinhChatDK.AutoHeight = False
        Me.lueTinhChatDK.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueTinhChatDK.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_loai", "Tên loại")})
        Me.lueTinhChatDK.DisplayMember = "Ten_loai"
        Me.lueTinhChatDK.Name = "lueTinhChatDK"
        Me.lueTinhChatDK.NullText = ""
        Me.lueTinhChatDK.ValueMember = "ID"
        '
        'colLy_thuyet
        '
        Me.colLy_thuyet.Caption = "LT"
        Me.colLy_thuyet.FieldName = "Ly_thuyet"
        Me.colLy_thuyet.MinWidth = 25
        Me.colLy_thuyet.Name = "colLy_thuyet"
        Me.colLy_thuyet.Width = 36
        '
        'colThuc_hanh
        '
        Me.colThuc_hanh.Caption = "TH"
        Me.colThuc_hanh.FieldName = "Thuc_hanh"
        Me.colThuc_hanh.MinWidth = 25
        Me.colThuc_hanh.Name = "colThuc_hanh"
        Me.colThuc_hanh.Width = 30
        '
        'colTBCMH
        '
        Me.colTBCMH.Caption = "TBCMH Max"
        Me.colTBCMH.FieldName = "TBCMH"
        Me.colTBCMH.MinWidth = 25
        Me.colTBCMH.Name = "colTBCMH"
        Me.colTBCMH.Visible = True
        Me.colTBCMH.VisibleIndex = 5
        Me.colTBCMH.Width = 25
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Location = New System.Drawing.Point(13, 60)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSachMon)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkAnMonCoDiemTichLuy)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.chkHienThiDungPhamVi)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ColorDaGanMon)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ColorTrungGiaoVienCoiThi2)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.chkBoQuaCheckTrung)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1402, 415)
        Me.SplitContainerControl1.SplitterPosition = 508
        Me.SplitContainerControl1.TabIndex = 187
        '
        'chkAnMonCoDiemTichLuy
        '
        Me.chkAnMonCoDiemTichLuy.AutoSize = True
        Me.chkAnMonCoDiemTichLuy.Location = New System.Drawing.Point(1, 5)
        Me.chkAnMonCoDiemTichLuy.Name = "chkAnMonCoDiemTichLuy"
        Me.chkAnMonCoDiemTichLuy.Size = New System.Drawing.Size(123, 17)
        Me.chkAnMonCoDiemTichLuy.TabIndex = 189
        Me.chkAnMonCoDiemTichLuy.Text = "Ẩn học phần tích lũy"
        Me.chkAnMonCoDiemTichLuy.UseVisualStyleBackColor = True
        '
        'chkHienThiDungPhamVi
        '
        Me.chkHienThiDungPhamVi.AutoSize = True
        Me.chkHienThiDungPhamVi.Location = New System.Drawing.Point(1, 5)
        Me.chkHienThiDungPhamVi.Name = "chkHienThiDungPhamVi"
        Me.chkHienThiDungPhamVi.Size = New System.Drawing.Size(146, 17)
        Me.chkHienThiDungPhamVi.TabIndex = 199
        Me.chkHienThiDungPhamVi.Text = "Hiển thị lớp đúng phạm vi"
        Me.chkHienThiDungPhamVi.UseVisualStyleBackColor = True
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 28)
        Me.grcDanhSach.MainView = Me.bgrvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.lueGiaoVien, Me.RepositoryItemTokenEdit1, Me.riHoc_ky, Me.riNam_hoc, Me.btnDang_ky, Me.btnHuyDangKy, Me.btnXoa})
        Me.grcDanhSach.Size = New System.Drawing.Size(884, 387)
        Me.grcDanhSach.TabIndex = 174
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.bgrvDanhSach})
        '
        'bgrvDanhSach
        '
        Me.bgrvDanhSach.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.bgrvDanhSach.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bgrvDanhSach.Appearance.Row.Options.UseTextOptions = True
        Me.bgrvDanhSach.Appearance.Row.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bgrvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1, Me.gridBand2})
        Me.bgrvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colDang_ky, Me.colHuy, Me.colXoa, Me.colRut_bot_hoc_han, Me.colHuy_dang_ky, Me.colTT, Me.colNhom, Me.colTen_lop_tc, Me.colSi_so, Me.colSo_sv_max, Me.colCon_trong, Me.colID_cb, Me.colThu_0, Me.colThu_1, Me.colThu_2, Me.colThu_3, Me.colThu_4, Me.colThu_5, Me.colThu_6, Me.colTu_ngay, Me.colDen_ngay, Me.colGhi_chu})
        Me.bgrvDanhSach.GridControl = Me.grcDanhSach
        Me.bgrvDanhSach.Name = "bgrvDanhSach"
        Me.bgrvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.bgrvDanhSach.OptionsClipboard.AllowCopy = DevExpress.Utils.DefaultBoolean.[True]
        Me.bgrvDanhSach.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.[True]
        Me.bgrvDanhSach.OptionsView.ColumnAutoWidth = False
        Me.bgrvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.bgrvDanhSach.OptionsView.ShowGroupPanel = False
        '
        'GridBand1
        '
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = "Lớp tín chỉ"
        Me.GridBand1.Columns.Add(Me.colDang_ky)
        Me.GridBand1.Columns.Add(Me.colHuy)
        Me.GridBand1.Columns.Add(Me.colXoa)
        Me.GridBand1.Columns.Add(Me.colHuy_dang_ky)
        Me.GridBand1.Columns.Add(Me.colRut_bot_hoc_han)
        Me.GridBand1.Columns.Add(Me.colTT)
        Me.GridBand1.Columns.Add(Me.colNhom)
        Me.GridBand1.Columns.Add(Me.colTen_lop_tc)
        Me.GridBand1.Columns.Add(Me.colSi_so)
        Me.GridBand1.Columns.Add(Me.colSo_sv_max)
        Me.GridBand1.Columns.Add(Me.colID_cb)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 0
        Me.GridBand1.Width = 750
        '
        'colDang_ky
        '
        Me.colDang_ky.Caption = "Đăng ký"
        Me.colDang_ky.FieldName = "Dang_ky"
        Me.colDang_ky.MinWidth = 25
        Me.colDang_ky.Name = "colDang_ky"
        Me.colDang_ky.Visible = True
        Me.colDang_ky.Width = 69
        '
        'colHuy
        '
        Me.colHuy.Caption = "Hủy"
        Me.colHuy.FieldName = "Huy"
        Me.colHuy.MinWidth = 30
        Me.colHuy.Name = "colHuy"
        Me.colHuy.Visible = True
        Me.colHuy.Width = 57
        '
        'colXoa
        '
        Me.colXoa.Caption = "Xóa"
        Me.colXoa.FieldName = "Xoa"
        Me.colXoa.MinWidth = 30
        Me.colXoa.Name = "colXoa"
        Me.colXoa.Visible = True
        Me.colXoa.Width = 46
        '
        'colHuy_dang_ky
        '
        Me.colHuy_dang_ky.Caption = "Hủy đăng ký"
        Me.colHuy_dang_ky.FieldName = "Huy_dang_ky"
        Me.colHuy_dang_ky.MinWidth = 30
        Me.colHuy_dang_ky.Name = "colHuy_dang_ky"
        Me.colHuy_dang_ky.OptionsColumn.ReadOnly = True
        Me.colHuy_dang_ky.Visible = True
        Me.colHuy_dang_ky.Width = 72
        '
        'colRut_bot_hoc_han
        '
        Me.colRut_bot_hoc_han.Caption = "Rút bớt HP"
        Me.colRut_bot_hoc_han.FieldName = "Rut_bot_hoc_phan"
        Me.colRut_bot_hoc_han.MinWidth = 30
        Me.colRut_bot_hoc_han.Name = "colRut_bot_hoc_han"
        Me.colRut_bot_hoc_han.OptionsColumn.ReadOnly = True
        Me.colRut_bot_hoc_han.Visible = True
        Me.colRut_bot_hoc_han.Width = 57
        '
        'colTT
        '
        Me.colTT.Caption = "TT"
        Me.colTT.FieldName = "STT"
        Me.colTT.MinWidth = 30
        Me.colTT.Name = "colTT"
        Me.colTT.OptionsColumn.ReadOnly = True
        Me.colTT.Visible = True
        Me.colTT.Width = 58
        '
        'colNhom
        '
        Me.colNhom.Caption = "Nhóm"
        Me.colNhom.FieldName = "STT_lop"
        Me.colNhom.MinWidth = 30
        Me.colNhom.Name = "colNhom"
        Me.colNhom.OptionsColumn.ReadOnly = True
        Me.colNhom.Visible = True
        Me.colNhom.Width = 58
        '
        'colTen_lop_tc
        '
        Me.colTen_lop_tc.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_lop_tc.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_lop_tc.Caption = "Tên lớp học phần"
        Me.colTen_lop_tc.FieldName = "Ten_lop_tc"
        Me.colTen_lop_tc.MinWidth = 30
        Me.colTen_lop_tc.Name = "colTen_lop_tc"
        Me.colTen_lop_tc.OptionsColumn.ReadOnly = True
        Me.colTen_lop_tc.Visible = True
        Me.colTen_lop_tc.Width = 152
        '
        'colSi_so
        '
        Me.colSi_so.Caption = "Sĩ số"
        Me.colSi_so.FieldName = "Si_so"
        Me.colSi_so.MinWidth = 30
        Me.colSi_so.Name = "colSi_so"
        Me.colSi_so.OptionsColumn.ReadOnly = True
        Me.colSi_so.Visible = True
        Me.colSi_so.Width = 58
        '
        'colSo_sv_max
        '
        Me.colSo_sv_max.Caption = "Số sv max"
        Me.colSo_sv_max.FieldName = "So_sv_max"
        Me.colSo_sv_max.MinWidth = 30
        Me.colSo_sv_max.Name = "colSo_sv_max"
        Me.colSo_sv_max.Visible = True
        Me.colSo_sv_max.Width = 58
        '
        'colID_cb
        '
        Me.colID_cb.AppearanceCell.Options.UseTextOptions = True
        Me.colID_cb.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colID_cb.Caption = "Giảng viên"
        Me.colID_cb.FieldName = "Ho_ten"
        Me.colID_cb.MinWidth = 30
        Me.colID_cb.Name = "colID_cb"
        Me.colID_cb.OptionsColumn.ReadOnly = True
        Me.colID_cb.Visible = True
        Me.colID_cb.Width = 65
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
        Me.gridBand2.Width = 1030
        '
        'colThu_0
        '
        Me.colThu_0.Caption = "Thứ 2"
        Me.colThu_0.FieldName = "Thu_0"
        Me.colThu_0.MinWidth = 30
        Me.colThu_0.Name = "colThu_0"
        Me.colThu_0.OptionsColumn.ReadOnly = True
        Me.colThu_0.Visible = True
        Me.colThu_0.Width = 103
        '
        'colThu_1
        '
        Me.colThu_1.Caption = "Thứ 3"
        Me.colThu_1.FieldName = "Thu_1"
        Me.colThu_1.MinWidth = 30
        Me.colThu_1.Name = "colThu_1"
        Me.colThu_1.OptionsColumn.ReadOnly = True
        Me.colThu_1.Visible = True
        Me.colThu_1.Width = 103
        '
        'colThu_2
        '
        Me.colThu_2.Caption = "Thứ 4"
        Me.colThu_2.FieldName = "Thu_2"
        Me.colThu_2.MinWidth = 30
        Me.colThu_2.Name = "colThu_2"
        Me.colThu_2.OptionsColumn.ReadOnly = True
        Me.colThu_2.Visible = True
        Me.colThu_2.Width = 103
        '
        'colThu_3
        '
        Me.colThu_3.Caption = "Thứ 5"
        Me.colThu_3.FieldName = "Thu_3"
        Me.colThu_3.MinWidth = 30
        Me.colThu_3.Name = "colThu_3"
        Me.colThu_3.OptionsColumn.ReadOnly = True
        Me.colThu_3.Visible = True
        Me.colThu_3.Width = 103
        '
        'colThu_4
        '
        Me.colThu_4.Caption = "Thứ 6"
        Me.colThu_4.FieldName = "Thu_4"
        Me.colThu_4.MinWidth = 30
        Me.colThu_4.Name = "colThu_4"
        Me.colThu_4.OptionsColumn.ReadOnly = True
        Me.colThu_4.Visible = True
        Me.colThu_4.Width = 103
        '
        'colThu_5
        '
        Me.colThu_5.Caption = "Thứ 7"
        Me.colThu_5.FieldName = "Thu_5"
        Me.colThu_5.MinWidth = 30
        Me.colThu_5.Name = "colThu_5"
        Me.colThu_5.OptionsColumn.ReadOnly = True
        Me.colThu_5.Visible = True
        Me.colThu_5.Width = 103
        '
        'colThu_6
        '
        Me.colThu_6.Caption = "Chủ nhật"
        Me.colThu_6.FieldName = "Thu_6"
        Me.colThu_6.MinWidth = 30
        Me.colThu_6.Name = "colThu_6"
        Me.colThu_6.OptionsColumn.ReadOnly = True
        Me.colThu_6.Visible = True
        Me.colThu_6.Width = 103
        '
        'colTu_ngay
        '
        Me.colTu_ngay.Caption = "Ngày bắt đầu"
        Me.colTu_ngay.FieldName = "Tu_ngay"
        Me.colTu_ngay.MinWidth = 30
        Me.colTu_ngay.Name = "colTu_ngay"
        Me.colTu_ngay.OptionsColumn.ReadOnly = True
        Me.colTu_ngay.Visible = True
        Me.colTu_ngay.Width = 103
        '
        'colDen_ngay
        '
        Me.colDen_ngay.Caption = "Ngày kết thúc"
        Me.colDen_ngay.FieldName = "Den_ngay"
        Me.colDen_ngay.MinWidth = 30
        Me.colDen_ngay.Name = "colDen_ngay"
        Me.colDen_ngay.OptionsColumn.ReadOnly = True
        Me.colDen_ngay.Visible = True
        Me.colDen_ngay.Width = 103
        '
        'colGhi_chu
        '
        Me.colGhi_chu.Caption = "Ghi chú"
        Me.colGhi_chu.FieldName = "Ghi_chu_lop"
        Me.colGhi_chu.MinWidth = 25
        Me.colGhi_chu.Name = "colGhi_chu"
        Me.colGhi_chu.OptionsColumn.ReadOnly = True
        Me.colGhi_chu.Visible = True
        Me.colGhi_chu.Width = 103
        '
        'colCon_trong
        '
        Me.colCon_trong.Caption = "Còn trống"
        Me.colCon_trong.FieldName = "Con_trong"
        Me.colCon_trong.MinWidth = 25
        Me.colCon_trong.Name = "colCon_trong"
        Me.colCon_trong.Width = 94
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
        Me.RepositoryItemGridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn20, Me.GridColumn19})
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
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
        'RepositoryItemTokenEdit1
        '
        Me.RepositoryItemTokenEdit1.Name = "RepositoryItemTokenEdit1"
        '
        'riHoc_ky
        '
        Me.riHoc_ky.AutoHeight = False
        Me.riHoc_ky.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riHoc_ky.Name = "riHoc_ky"
        Me.riHoc_ky.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'riNam_hoc
        '
        Me.riNam_hoc.AutoHeight = False
        Me.riNam_hoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riNam_hoc.Name = "riNam_hoc"
        Me.riNam_hoc.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'btnDang_ky
        '
        Me.btnDang_ky.AutoHeight = False
        EditorButtonImageOptions10.Image = My.Resources.Resources.add_16x16
        Me.btnDang_ky.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnDang_ky.Name = "btnDang_ky"
        Me.btnDang_ky.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'btnHuyDangKy
        '
        Me.btnHuyDangKy.AutoHeight = False
        EditorButtonImageOptions11.Image = My.Resources.Resources.Remove
        Me.btnHuyDangKy.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, SerializableAppearanceObject64, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnHuyDangKy.Name = "btnHuyDangKy"
        Me.btnHuyDangKy.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'btnXoa
        '
        Me.btnXoa.AutoHeight = False
        EditorButtonImageOptions12.Image = My.Resources.Resources.Delete
        Me.btnXoa.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject65, SerializableAppearanceObject66, SerializableAppearanceObject67, SerializableAppearanceObject68, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'ColorDaGanMon
        '
        Me.ColorDaGanMon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorDaGanMon.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.ColorDaGanMon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorDaGanMon.Location = New System.Drawing.Point(765, 3)
        Me.ColorDaGanMon.Name = "ColorDaGanMon"
        Me.ColorDaGanMon.Size = New System.Drawing.Size(56, 21)
        Me.ColorDaGanMon.TabIndex = 192
        '
        'ColorTrungGiaoVienCoiThi2
        '
        Me.ColorTrungGiaoVienCoiThi2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorTrungGiaoVienCoiThi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.ColorTrungGiaoVienCoiThi2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTrungGiaoVienCoiThi2.Location = New System.Drawing.Point(627, 3)
        Me.ColorTrungGiaoVienCoiThi2.Name = "ColorTrungGiaoVienCoiThi2"
        Me.ColorTrungGiaoVienCoiThi2.Size = New System.Drawing.Size(56, 21)
        Me.ColorTrungGiaoVienCoiThi2.TabIndex = 193
        '
        'chkBoQuaCheckTrung
        '
        Me.chkBoQuaCheckTrung.AutoSize = True
        Me.chkBoQuaCheckTrung.Location = New System.Drawing.Point(153, 5)
        Me.chkBoQuaCheckTrung.Name = "chkBoQuaCheckTrung"
        Me.chkBoQuaCheckTrung.Size = New System.Drawing.Size(118, 17)
        Me.chkBoQuaCheckTrung.TabIndex = 194
        Me.chkBoQuaCheckTrung.Text = "Bỏ qua check trùng"
        Me.chkBoQuaCheckTrung.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(827, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 190
        Me.Label7.Text = "Lớp đã ĐK"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(689, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 191
        Me.Label6.Text = "Trùng lịch"
        '
        'lblHo_ten
        '
        Me.lblHo_ten.AutoSize = True
        Me.lblHo_ten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHo_ten.ForeColor = System.Drawing.Color.Black
        Me.lblHo_ten.Location = New System.Drawing.Point(9, 41)
        Me.lblHo_ten.Name = "lblHo_ten"
        Me.lblHo_ten.Size = New System.Drawing.Size(146, 13)
        Me.lblHo_ten.TabIndex = 188
        Me.lblHo_ten.Text = "Họ tên: ................................"
        Me.lblHo_ten.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbChuyenNganh
        '
        Me.cmbChuyenNganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChuyenNganh.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbChuyenNganh.Items.AddRange(New Object() {"Chuyên ngành chính", "Chuyên ngành 2"})
        Me.cmbChuyenNganh.Location = New System.Drawing.Point(670, 6)
        Me.cmbChuyenNganh.Name = "cmbChuyenNganh"
        Me.cmbChuyenNganh.Size = New System.Drawing.Size(183, 21)
        Me.cmbChuyenNganh.TabIndex = 198
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label8.Location = New System.Drawing.Point(608, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 197
        Me.Label8.Text = "C.Ngành:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel1.Location = New System.Drawing.Point(12, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1403, 1)
        Me.Panel1.TabIndex = 199
        '
        'colDiem_chu
        '
        Me.colDiem_chu.Caption = "Điểm chữ"
        Me.colDiem_chu.FieldName = "Diem_chu"
        Me.colDiem_chu.MinWidth = 35
        Me.colDiem_chu.Name = "colDiem_chu"
        Me.colDiem_chu.Visible = True
        Me.colDiem_chu.VisibleIndex = 6
        Me.colDiem_chu.Width = 35
        '
        'lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1420, 483)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmbChuyenNganh)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblHo_ten)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.btnLichSu)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbNamHoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHocKy)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach"
        Me.Text = "lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach"
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueTinhChatDK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTokenEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riHoc_ky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riNam_hoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDang_ky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnHuyDangKy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
