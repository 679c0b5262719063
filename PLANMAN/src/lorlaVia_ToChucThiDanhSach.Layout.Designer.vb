Partial Class lorlaVia_ToChucThiDanhSach
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.splitDanhSachChiTiet = New DevExpress.XtraEditors.SplitContainerControl()
		Me.splitDanhSach = New DevExpress.XtraEditors.SplitContainerControl()
		Me.btnTai = New DevExpress.XtraEditors.SimpleButton()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.luKhoa = New DevExpress.XtraEditors.LookUpEdit()
		Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
		Me.popupTuyChon = New DevExpress.XtraBars.PopupMenu(Me.components)
		Me.tgLocDanhSachCoGhiChuThi = New DevExpress.XtraBars.BarToggleSwitchItem()
		Me.tgHienThiDanhSachGhiChuThi = New DevExpress.XtraBars.BarToggleSwitchItem()
		Me.tgInLocBoSinhVienGhiChuThi = New DevExpress.XtraBars.BarToggleSwitchItem()
		Me.btnSapXepTheo = New DevExpress.XtraBars.BarEditItem()
		Me.cmbSapXepTheo = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
		Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
		Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
		Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
		Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
		Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
		Me.btnThemToChucThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnSuaToChucThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnXoaToChucThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnThemPhong = New DevExpress.XtraBars.BarButtonItem()
		Me.btnSuaPhong = New DevExpress.XtraBars.BarButtonItem()
		Me.btnXoaPhong = New DevExpress.XtraBars.BarButtonItem()
		Me.btnImportExcel = New DevExpress.XtraBars.BarButtonItem()
		Me.btnXoaSinhVien = New DevExpress.XtraBars.BarButtonItem()
		Me.btnDanhSoBaoDanh = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachDanPhongThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachLuanVanVanDap = New DevExpress.XtraBars.BarButtonItem()
		Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
		Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInMauDanhSachMauTracNhiemTuLuan = New DevExpress.XtraBars.BarButtonItem()
		Me.btnQuet = New DevExpress.XtraBars.BarButtonItem()
		Me.btnQuetGhiChuThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnQuetGhiChuThi_HocTap = New DevExpress.XtraBars.BarButtonItem()
		Me.btnQuetGhiChuThi_HocPhi = New DevExpress.XtraBars.BarButtonItem()
		Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
		Me.btnBRILERIX_InDanhSachDuThiTuLuan = New DevExpress.XtraBars.BarButtonItem()
		Me.btnBELTAREXDanhSachDuThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnBRILERIX_DanhSachDuThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnBELTAREX_DanhSachDuThi_ThiLai = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInBienBanBanGiaoDuThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachDuThiKetThucHocPhan = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachDuThiKetThucHocPhan_RENLANOR = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachDuThiKetThucHocPhan_VELVORIA = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachDuThiKetThucHocPhan_PELRINO = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachKetThucHocPhanCDR_PELRINO = New DevExpress.XtraBars.BarButtonItem()
		Me.btnALTAREN_DanhSachDuThiKetThucHocPhan = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachKetQuaThiLan1 = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachKetQuaThiLan2 = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachKetQuaThiLai = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInMauXacNhanDe = New DevExpress.XtraBars.BarButtonItem()
		Me.btnVELVORIA_DanhSachCamThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnInDanhSachDuThiTheoPhong = New DevExpress.XtraBars.BarButtonItem()
		Me.btnQuetGhiChuThi_LePhi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnQuetGhiChuThi_hocphihoclai = New DevExpress.XtraBars.BarButtonItem()
		Me.btnKhoaToChucThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnMoKhoaToChucThi = New DevExpress.XtraBars.BarButtonItem()
		Me.btnRENLANOR_InDanhSachDuThiTheoPhong = New DevExpress.XtraBars.BarButtonItem()
		Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
		Me.chkChonTatCaMon = New DevExpress.XtraEditors.CheckEdit()
		Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
		Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.btnRight = New DevExpress.XtraEditors.SimpleButton()
		Me.btnLeft = New DevExpress.XtraEditors.SimpleButton()
		Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
		Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
		Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.colThanhPhanThi = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.chkChonTatCaPhong = New DevExpress.XtraEditors.CheckEdit()
		Me.btnDown = New DevExpress.XtraEditors.SimpleButton()
		Me.grcDanhSachPhong = New DevExpress.XtraGrid.GridControl()
		Me.grvDanhSachPhong = New DevExpress.XtraGrid.Views.Grid.GridView()
		Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.btnUp = New DevExpress.XtraEditors.SimpleButton()
		Me.chkChonTatCaSinhVien = New DevExpress.XtraEditors.CheckEdit()
		Me.labelTong_sv = New System.Windows.Forms.Label()
		Me.grcDanhSachChiTiet = New DevExpress.XtraGrid.GridControl()
		Me.grvDanhSachChiTiet = New DevExpress.XtraGrid.Views.Grid.GridView()
		Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.luID_loai_doi_tuong_thi = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
		Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
		Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
		Me.PopupMenu3 = New DevExpress.XtraBars.PopupMenu(Me.components)
		Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
		Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
		Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
		CType(Me.splitDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.splitDanhSachChiTiet.SuspendLayout()
		CType(Me.splitDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.splitDanhSach.SuspendLayout()
		CType(Me.luKhoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.popupTuyChon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbSapXepTheo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkChonTatCaMon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkChonTatCaPhong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkChonTatCaSinhVien.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grcDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grvDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.luID_loai_doi_tuong_thi, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PopupMenu3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'splitDanhSachChiTiet
		'
		Me.splitDanhSachChiTiet.Dock = System.Windows.Forms.DockStyle.Fill
		Me.splitDanhSachChiTiet.Horizontal = False
		Me.splitDanhSachChiTiet.Location = New System.Drawing.Point(0, 0)
		Me.splitDanhSachChiTiet.Name = "splitDanhSachChiTiet"
		'
		'splitDanhSachChiTiet.Panel1
		'
		Me.splitDanhSachChiTiet.Panel1.Controls.Add(Me.splitDanhSach)
		Me.splitDanhSachChiTiet.Panel1.Text = "Panel1"
		'
		'splitDanhSachChiTiet.Panel2
		'
		Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.chkChonTatCaSinhVien)
		Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.labelTong_sv)
		Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.grcDanhSachChiTiet)
		Me.splitDanhSachChiTiet.Panel2.Text = "Panel2"
		Me.splitDanhSachChiTiet.Size = New System.Drawing.Size(1159, 545)
		Me.splitDanhSachChiTiet.SplitterPosition = 282
		Me.splitDanhSachChiTiet.TabIndex = 0
		Me.splitDanhSachChiTiet.Text = "SplitContainerControl1"
		'
		'splitDanhSach
		'
		Me.splitDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
		Me.splitDanhSach.Location = New System.Drawing.Point(0, 0)
		Me.splitDanhSach.Name = "splitDanhSach"
		'
		'splitDanhSach.Panel1
		'
		Me.splitDanhSach.Panel1.Controls.Add(Me.btnTai)
		Me.splitDanhSach.Panel1.Controls.Add(Me.Label4)
		Me.splitDanhSach.Panel1.Controls.Add(Me.luKhoa)
		Me.splitDanhSach.Panel1.Controls.Add(Me.DropDownButton1)
		Me.splitDanhSach.Panel1.Controls.Add(Me.luNamHoc)
		Me.splitDanhSach.Panel1.Controls.Add(Me.chkChonTatCaMon)
		Me.splitDanhSach.Panel1.Controls.Add(Me.luHocKy)
		Me.splitDanhSach.Panel1.Controls.Add(Me.luDot)
		Me.splitDanhSach.Panel1.Controls.Add(Me.Label3)
		Me.splitDanhSach.Panel1.Controls.Add(Me.btnRight)
		Me.splitDanhSach.Panel1.Controls.Add(Me.btnLeft)
		Me.splitDanhSach.Panel1.Controls.Add(Me.grcDanhSach)
		Me.splitDanhSach.Panel1.Controls.Add(Me.Label2)
		Me.splitDanhSach.Panel1.Controls.Add(Me.Label1)
		Me.splitDanhSach.Panel1.Text = "Panel1"
		'
		'splitDanhSach.Panel2
		'
		Me.splitDanhSach.Panel2.Controls.Add(Me.chkChonTatCaPhong)
		Me.splitDanhSach.Panel2.Controls.Add(Me.btnDown)
		Me.splitDanhSach.Panel2.Controls.Add(Me.grcDanhSachPhong)
		Me.splitDanhSach.Panel2.Controls.Add(Me.btnUp)
		Me.splitDanhSach.Panel2.Text = "Panel2"
		Me.splitDanhSach.Size = New System.Drawing.Size(1159, 282)
		Me.splitDanhSach.SplitterPosition = 755
		Me.splitDanhSach.TabIndex = 1
		Me.splitDanhSach.Text = "SplitContainerControl2"
		'
		'btnTai
		'
		Me.btnTai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnTai.ImageOptions.Image = My.Resources.Resources.reset_16x16
		Me.btnTai.Location = New System.Drawing.Point(658, 7)
		Me.btnTai.Name = "btnTai"
		Me.btnTai.Size = New System.Drawing.Size(54, 22)
		Me.btnTai.TabIndex = 158
		Me.btnTai.Text = "Tải"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(429, 11)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(36, 15)
		Me.Label4.TabIndex = 157
		Me.Label4.Text = "Khoa"
		'
		'luKhoa
		'
		Me.luKhoa.Location = New System.Drawing.Point(468, 7)
		Me.luKhoa.Name = "luKhoa"
		Me.luKhoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.luKhoa.Properties.Appearance.Options.UseFont = True
		Me.luKhoa.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
		Me.luKhoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.luKhoa.Properties.NullText = ""
		Me.luKhoa.Size = New System.Drawing.Size(89, 22)
		Me.luKhoa.TabIndex = 156
		'
		'DropDownButton1
		'
		Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DropDownButton1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.DropDownButton1.DropDownControl = Me.popupTuyChon
		Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.properties_16x161
		Me.DropDownButton1.Location = New System.Drawing.Point(715, 7)
		Me.DropDownButton1.MenuManager = Me.BarManager1
		Me.DropDownButton1.Name = "DropDownButton1"
		Me.DropDownButton1.Size = New System.Drawing.Size(37, 22)
		Me.DropDownButton1.TabIndex = 122
		'
		'popupTuyChon
		'
		Me.popupTuyChon.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tgLocDanhSachCoGhiChuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiDanhSachGhiChuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.tgInLocBoSinhVienGhiChuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSapXepTheo)})
		Me.popupTuyChon.Manager = Me.BarManager1
		Me.popupTuyChon.Name = "popupTuyChon"
		'
		'tgLocDanhSachCoGhiChuThi
		'
		Me.tgLocDanhSachCoGhiChuThi.Caption = "Khi hiển thị, lọc bỏ sinh viên không đủ điều kiện dự thi"
		Me.tgLocDanhSachCoGhiChuThi.Id = 24
		Me.tgLocDanhSachCoGhiChuThi.Name = "tgLocDanhSachCoGhiChuThi"
		'
		'tgHienThiDanhSachGhiChuThi
		'
		Me.tgHienThiDanhSachGhiChuThi.Caption = "Hiển thị sinh viên có ghi chú thi"
		Me.tgHienThiDanhSachGhiChuThi.Id = 25
		Me.tgHienThiDanhSachGhiChuThi.Name = "tgHienThiDanhSachGhiChuThi"
		'
		'tgInLocBoSinhVienGhiChuThi
		'
		Me.tgInLocBoSinhVienGhiChuThi.Caption = "Khi in, lọc bỏ sinh viên không đủ điều kiện dự thi"
		Me.tgInLocBoSinhVienGhiChuThi.Id = 26
		Me.tgInLocBoSinhVienGhiChuThi.Name = "tgInLocBoSinhVienGhiChuThi"
		'
		'btnSapXepTheo
		'
		Me.btnSapXepTheo.AutoFillWidthInMenu = DevExpress.Utils.DefaultBoolean.[False]
		Me.btnSapXepTheo.Caption = "Sắp xếp theo"
		Me.btnSapXepTheo.Edit = Me.cmbSapXepTheo
		Me.btnSapXepTheo.EditWidth = 100
		Me.btnSapXepTheo.Id = 28
		Me.btnSapXepTheo.Name = "btnSapXepTheo"
		'
		'cmbSapXepTheo
		'
		Me.cmbSapXepTheo.AutoHeight = False
		Me.cmbSapXepTheo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cmbSapXepTheo.Items.AddRange(New Object() {"SBD", "Mã sinh viên", "Lớp - Họ tên", "Họ và tên"})
		Me.cmbSapXepTheo.Name = "cmbSapXepTheo"
		'
		'BarManager1
		'
		Me.BarManager1.DockControls.Add(Me.barDockControlTop)
		Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
		Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
		Me.BarManager1.DockControls.Add(Me.barDockControlRight)
		Me.BarManager1.Form = Me
		Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnThemToChucThi, Me.btnSuaToChucThi, Me.btnXoaToChucThi, Me.btnThemPhong, Me.btnSuaPhong, Me.btnXoaPhong, Me.btnImportExcel, Me.btnXoaSinhVien, Me.btnDanhSoBaoDanh, Me.btnInDanhSachDanPhongThi, Me.btnInDanhSachLuanVanVanDap, Me.BarButtonItem1, Me.BarButtonItem2, Me.btnInMauDanhSachMauTracNhiemTuLuan, Me.btnQuet, Me.btnQuetGhiChuThi, Me.btnQuetGhiChuThi_HocTap, Me.btnQuetGhiChuThi_HocPhi, Me.BarSubItem1, Me.btnInBienBanBanGiaoDuThi, Me.btnBELTAREXDanhSachDuThi, Me.btnInDanhSachDuThiKetThucHocPhan, Me.btnInDanhSachKetQuaThiLan1, Me.btnInDanhSachKetQuaThiLan2, Me.tgLocDanhSachCoGhiChuThi, Me.tgHienThiDanhSachGhiChuThi, Me.tgInLocBoSinhVienGhiChuThi, Me.btnInDanhSachDuThiTheoPhong, Me.btnSapXepTheo, Me.btnInDanhSachDuThiKetThucHocPhan_VELVORIA, Me.btnInDanhSachDuThiKetThucHocPhan_PELRINO, Me.btnInDanhSachDuThiKetThucHocPhan_RENLANOR, Me.btnInMauXacNhanDe, Me.btnQuetGhiChuThi_LePhi, Me.btnInDanhSachKetThucHocPhanCDR_PELRINO, Me.btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA, Me.btnInDanhSachKetQuaThiLai, Me.btnBRILERIX_DanhSachDuThi, Me.btnQuetGhiChuThi_hocphihoclai, Me.btnBELTAREX_DanhSachDuThi_ThiLai, Me.btnBRILERIX_InDanhSachDuThiTuLuan, Me.btnALTAREN_DanhSachDuThiKetThucHocPhan, Me.btnKhoaToChucThi, Me.btnMoKhoaToChucThi, Me.btnRENLANOR_InDanhSachDuThiTheoPhong, Me.btnVELVORIA_DanhSachCamThi})
		Me.BarManager1.MaxItemId = 47
		Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cmbSapXepTheo})
		'
		'barDockControlTop
		'
		Me.barDockControlTop.CausesValidation = False
		Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
		Me.barDockControlTop.Manager = Me.BarManager1
		Me.barDockControlTop.Size = New System.Drawing.Size(1159, 0)
		'
		'barDockControlBottom
		'
		Me.barDockControlBottom.CausesValidation = False
		Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.barDockControlBottom.Location = New System.Drawing.Point(0, 545)
		Me.barDockControlBottom.Manager = Me.BarManager1
		Me.barDockControlBottom.Size = New System.Drawing.Size(1159, 0)
		'
		'barDockControlLeft
		'
		Me.barDockControlLeft.CausesValidation = False
		Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
		Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
		Me.barDockControlLeft.Manager = Me.BarManager1
		Me.barDockControlLeft.Size = New System.Drawing.Size(0, 545)
		'
		'barDockControlRight
		'
		Me.barDockControlRight.CausesValidation = False
		Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
		Me.barDockControlRight.Location = New System.Drawing.Point(1159, 0)
		Me.barDockControlRight.Manager = Me.BarManager1
		Me.barDockControlRight.Size = New System.Drawing.Size(0, 545)
		'
		'btnThemToChucThi
		'
		Me.btnThemToChucThi.Caption = "Thêm tổ chức thi"
		Me.btnThemToChucThi.Id = 0
		Me.btnThemToChucThi.ImageOptions.ImageUri.Uri = "Add"
		Me.btnThemToChucThi.Name = "btnThemToChucThi"
		'
		'btnSuaToChucThi
		'
		Me.btnSuaToChucThi.Caption = "Sửa tổ chức thi"
		Me.btnSuaToChucThi.Id = 1
		Me.btnSuaToChucThi.ImageOptions.ImageUri.Uri = "Edit"
		Me.btnSuaToChucThi.Name = "btnSuaToChucThi"
		'
		'btnXoaToChucThi
		'
		Me.btnXoaToChucThi.Caption = "Xóa tổ chức thi"
		Me.btnXoaToChucThi.Id = 2
		Me.btnXoaToChucThi.ImageOptions.ImageUri.Uri = "Delete"
		Me.btnXoaToChucThi.Name = "btnXoaToChucThi"
		'
		'btnThemPhong
		'
		Me.btnThemPhong.Caption = "Thêm phòng"
		Me.btnThemPhong.Id = 3
		Me.btnThemPhong.ImageOptions.ImageUri.Uri = "Add"
		Me.btnThemPhong.Name = "btnThemPhong"
		'
		'btnSuaPhong
		'
		Me.btnSuaPhong.Caption = "Sửa phòng"
		Me.btnSuaPhong.Id = 4
		Me.btnSuaPhong.ImageOptions.ImageUri.Uri = "Edit"
		Me.btnSuaPhong.Name = "btnSuaPhong"
		'
		'btnXoaPhong
		'
		Me.btnXoaPhong.Caption = "Xóa phòng"
		Me.btnXoaPhong.Id = 5
		Me.btnXoaPhong.ImageOptions.ImageUri.Uri = "Delete"
		Me.btnXoaPhong.Name = "btnXoaPhong"
		'
		'btnImportExcel
		'
		Me.btnImportExcel.Caption = "Import danh sách từ excel"
		Me.btnImportExcel.Id = 6
		Me.btnImportExcel.ImageOptions.ImageUri.Uri = "SendBehindText"
		Me.btnImportExcel.Name = "btnImportExcel"
		'
		'btnXoaSinhVien
		'
		Me.btnXoaSinhVien.Caption = "Xóa sinh viên khỏi phòng (tích chọn sinh viên cần xóa)"
		Me.btnXoaSinhVien.Id = 7
		Me.btnXoaSinhVien.ImageOptions.ImageUri.Uri = "Delete"
		Me.btnXoaSinhVien.Name = "btnXoaSinhVien"
		'
		'btnDanhSoBaoDanh
		'
		Me.btnDanhSoBaoDanh.Caption = "Đánh số báo danh cho các phòng ( tích chọn các phòng cần đánh)"
		Me.btnDanhSoBaoDanh.Id = 9
		Me.btnDanhSoBaoDanh.ImageOptions.ImageUri.Uri = "SpellCheckAsYouType"
		Me.btnDanhSoBaoDanh.Name = "btnDanhSoBaoDanh"
		'
		'btnInDanhSachDanPhongThi
		'
		Me.btnInDanhSachDanPhongThi.Caption = "In danh sách dự thi ( tích chọn các phòng cần in)"
		Me.btnInDanhSachDanPhongThi.Id = 10
		Me.btnInDanhSachDanPhongThi.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachDanPhongThi.Name = "btnInDanhSachDanPhongThi"
		Me.btnInDanhSachDanPhongThi.Tag = "PELRINO,IXNOREX,VELVORIA,BELTAREX"
		'
		'btnInDanhSachLuanVanVanDap
		'
		Me.btnInDanhSachLuanVanVanDap.Caption = "In danh sách dự thi"
		Me.btnInDanhSachLuanVanVanDap.Id = 11
		Me.btnInDanhSachLuanVanVanDap.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachLuanVanVanDap.Name = "btnInDanhSachLuanVanVanDap"
		Me.btnInDanhSachLuanVanVanDap.Tag = "PELRINO,IXNOREX"
		'
		'BarButtonItem1
		'
		Me.BarButtonItem1.Caption = "In danh sách mẫu tiểu luận "
		Me.BarButtonItem1.Id = 12
		Me.BarButtonItem1.ImageOptions.ImageUri.Uri = "Print"
		Me.BarButtonItem1.Name = "BarButtonItem1"
		'
		'BarButtonItem2
		'
		Me.BarButtonItem2.Caption = "In danh sách mẫu chuyên cần, kiểm tra"
		Me.BarButtonItem2.Id = 13
		Me.BarButtonItem2.ImageOptions.ImageUri.Uri = "Print"
		Me.BarButtonItem2.Name = "BarButtonItem2"
		'
		'btnInMauDanhSachMauTracNhiemTuLuan
		'
		Me.btnInMauDanhSachMauTracNhiemTuLuan.Caption = "In danh sách dự thi mẫu vấn đáp, tự luận, trắc nhiệm (tích chọn các phòng cần in)" &
    ""
		Me.btnInMauDanhSachMauTracNhiemTuLuan.Id = 14
		Me.btnInMauDanhSachMauTracNhiemTuLuan.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInMauDanhSachMauTracNhiemTuLuan.Name = "btnInMauDanhSachMauTracNhiemTuLuan"
		'
		'btnQuet
		'
		Me.btnQuet.Caption = "Quét tổ chức thi mất ds phòng"
		Me.btnQuet.Id = 15
		Me.btnQuet.Name = "btnQuet"
		Me.btnQuet.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
		'
		'btnQuetGhiChuThi
		'
		Me.btnQuetGhiChuThi.Caption = "Quét ghi chú học tập, học phí, học phí học lại (tích chọn các môn cần thao tác)"
		Me.btnQuetGhiChuThi.Id = 16
		Me.btnQuetGhiChuThi.ImageOptions.ImageUri.Uri = "Zoom"
		Me.btnQuetGhiChuThi.Name = "btnQuetGhiChuThi"
		'
		'btnQuetGhiChuThi_HocTap
		'
		Me.btnQuetGhiChuThi_HocTap.Caption = "Quét ghi chú thi học tập (tích chọn các môn cần thao tác)"
		Me.btnQuetGhiChuThi_HocTap.Id = 162
		Me.btnQuetGhiChuThi_HocTap.ImageOptions.ImageUri.Uri = "Zoom"
		Me.btnQuetGhiChuThi_HocTap.Name = "btnQuetGhiChuThi_HocTap"
		'
		'btnQuetGhiChuThi_HocPhi
		'
		Me.btnQuetGhiChuThi_HocPhi.Caption = "Quét ghi chú thi học phí (tích chọn các môn cần thao tác)"
		Me.btnQuetGhiChuThi_HocPhi.Id = 163
		Me.btnQuetGhiChuThi_HocPhi.ImageOptions.ImageUri.Uri = "Zoom"
		Me.btnQuetGhiChuThi_HocPhi.Name = "btnQuetGhiChuThi_HocPhi"
		'
		'BarSubItem1
		'
		Me.BarSubItem1.Caption = "In (tích chọn các môn cần thao tác)"
		Me.BarSubItem1.Id = 18
		Me.BarSubItem1.ImageOptions.ImageUri.Uri = "Print"
		Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachLuanVanVanDap), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBRILERIX_InDanhSachDuThiTuLuan), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBELTAREXDanhSachDuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBRILERIX_DanhSachDuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBELTAREX_DanhSachDuThi_ThiLai), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInBienBanBanGiaoDuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachDuThiKetThucHocPhan), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachDuThiKetThucHocPhan_RENLANOR), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachDuThiKetThucHocPhan_VELVORIA), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachDuThiKetThucHocPhan_PELRINO), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachKetThucHocPhanCDR_PELRINO), New DevExpress.XtraBars.LinkPersistInfo(Me.btnALTAREN_DanhSachDuThiKetThucHocPhan), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachKetQuaThiLan1), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachKetQuaThiLan2), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachKetQuaThiLai), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInMauXacNhanDe), New DevExpress.XtraBars.LinkPersistInfo(Me.btnVELVORIA_DanhSachCamThi)})
		Me.BarSubItem1.Name = "BarSubItem1"
		'
		'btnBRILERIX_InDanhSachDuThiTuLuan
		'
		Me.btnBRILERIX_InDanhSachDuThiTuLuan.Caption = "In danh sách dự thi"
		Me.btnBRILERIX_InDanhSachDuThiTuLuan.Id = 41
		Me.btnBRILERIX_InDanhSachDuThiTuLuan.ImageOptions.ImageUri.Uri = "Print"
		Me.btnBRILERIX_InDanhSachDuThiTuLuan.Name = "btnBRILERIX_InDanhSachDuThiTuLuan"
		Me.btnBRILERIX_InDanhSachDuThiTuLuan.Tag = "BRILERIX"
		'
		'btnBELTAREXDanhSachDuThi
		'
		Me.btnBELTAREXDanhSachDuThi.Caption = "In danh sách dự thi (mã đề)"
		Me.btnBELTAREXDanhSachDuThi.Id = 20
		Me.btnBELTAREXDanhSachDuThi.ImageOptions.ImageUri.Uri = "Print"
		Me.btnBELTAREXDanhSachDuThi.Name = "btnBELTAREXDanhSachDuThi"
		Me.btnBELTAREXDanhSachDuThi.Tag = "BELTAREX"
		'
		'btnBRILERIX_DanhSachDuThi
		'
		Me.btnBRILERIX_DanhSachDuThi.Caption = "In danh sách dự thi (mã đề)"
		Me.btnBRILERIX_DanhSachDuThi.Id = 38
		Me.btnBRILERIX_DanhSachDuThi.ImageOptions.ImageUri.Uri = "Print"
		Me.btnBRILERIX_DanhSachDuThi.Name = "btnBRILERIX_DanhSachDuThi"
		Me.btnBRILERIX_DanhSachDuThi.Tag = "BRILERIX"
		'
		'btnBELTAREX_DanhSachDuThi_ThiLai
		'
		Me.btnBELTAREX_DanhSachDuThi_ThiLai.Caption = "In danh sách dự thi (thi lại)"
		Me.btnBELTAREX_DanhSachDuThi_ThiLai.Id = 40
		Me.btnBELTAREX_DanhSachDuThi_ThiLai.ImageOptions.ImageUri.Uri = "Print"
		Me.btnBELTAREX_DanhSachDuThi_ThiLai.Name = "btnBELTAREX_DanhSachDuThi_ThiLai"
		Me.btnBELTAREX_DanhSachDuThi_ThiLai.Tag = "BELTAREX"
		'
		'btnInBienBanBanGiaoDuThi
		'
		Me.btnInBienBanBanGiaoDuThi.Caption = "In biên bản bàn giao dự thi"
		Me.btnInBienBanBanGiaoDuThi.Id = 19
		Me.btnInBienBanBanGiaoDuThi.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInBienBanBanGiaoDuThi.Name = "btnInBienBanBanGiaoDuThi"
		'
		'btnInDanhSachDuThiKetThucHocPhan
		'
		Me.btnInDanhSachDuThiKetThucHocPhan.Caption = "In danh sách dự thi kết thúc học phần"
		Me.btnInDanhSachDuThiKetThucHocPhan.Id = 21
		Me.btnInDanhSachDuThiKetThucHocPhan.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachDuThiKetThucHocPhan.Name = "btnInDanhSachDuThiKetThucHocPhan"
		Me.btnInDanhSachDuThiKetThucHocPhan.Tag = "PRITELIX"
		'
		'btnInDanhSachDuThiKetThucHocPhan_RENLANOR
		'
		Me.btnInDanhSachDuThiKetThucHocPhan_RENLANOR.Caption = "In danh sách dự thi kết thúc học phần"
		Me.btnInDanhSachDuThiKetThucHocPhan_RENLANOR.Id = 30
		Me.btnInDanhSachDuThiKetThucHocPhan_RENLANOR.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachDuThiKetThucHocPhan_RENLANOR.Name = "btnInDanhSachDuThiKetThucHocPhan_RENLANOR"
		Me.btnInDanhSachDuThiKetThucHocPhan_RENLANOR.Tag = "RENLANOR"
		'
		'btnInDanhSachDuThiKetThucHocPhan_VELVORIA
		'
		Me.btnInDanhSachDuThiKetThucHocPhan_VELVORIA.Caption = "In danh sách dự thi kết thúc học phần (giảng đường)"
		Me.btnInDanhSachDuThiKetThucHocPhan_VELVORIA.Id = 29
		Me.btnInDanhSachDuThiKetThucHocPhan_VELVORIA.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachDuThiKetThucHocPhan_VELVORIA.Name = "btnInDanhSachDuThiKetThucHocPhan_VELVORIA"
		Me.btnInDanhSachDuThiKetThucHocPhan_VELVORIA.Tag = "VELVORIA"
		'
		'btnInDanhSachDuThiKetThucHocPhan_PELRINO
		'
		Me.btnInDanhSachDuThiKetThucHocPhan_PELRINO.Caption = "In danh sách dự thi kết thúc học phần"
		Me.btnInDanhSachDuThiKetThucHocPhan_PELRINO.Id = 30
		Me.btnInDanhSachDuThiKetThucHocPhan_PELRINO.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachDuThiKetThucHocPhan_PELRINO.Name = "btnInDanhSachDuThiKetThucHocPhan_PELRINO"
		Me.btnInDanhSachDuThiKetThucHocPhan_PELRINO.Tag = "PELRINO"
		'
		'btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA
		'
		Me.btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA.Caption = "In danh sách dự thi kết thúc học phần (phòng máy)"
		Me.btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA.Id = 35
		Me.btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA.Name = "btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA"
		Me.btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA.Tag = "VELVORIA"
		'
		'btnInDanhSachKetThucHocPhanCDR_PELRINO
		'
		Me.btnInDanhSachKetThucHocPhanCDR_PELRINO.Caption = "In danh sách dự thi kết thúc học phần (CDR)"
		Me.btnInDanhSachKetThucHocPhanCDR_PELRINO.Id = 34
		Me.btnInDanhSachKetThucHocPhanCDR_PELRINO.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachKetThucHocPhanCDR_PELRINO.Name = "btnInDanhSachKetThucHocPhanCDR_PELRINO"
		Me.btnInDanhSachKetThucHocPhanCDR_PELRINO.Tag = "PELRINO"
		'
		'btnALTAREN_DanhSachDuThiKetThucHocPhan
		'
		Me.btnALTAREN_DanhSachDuThiKetThucHocPhan.Caption = "In danh sách dự thi kết thúc học phần"
		Me.btnALTAREN_DanhSachDuThiKetThucHocPhan.Id = 42
		Me.btnALTAREN_DanhSachDuThiKetThucHocPhan.ImageOptions.ImageUri.Uri = "Print"
		Me.btnALTAREN_DanhSachDuThiKetThucHocPhan.Name = "btnALTAREN_DanhSachDuThiKetThucHocPhan"
		Me.btnALTAREN_DanhSachDuThiKetThucHocPhan.Tag = "ALTAREN"
		'
		'btnInDanhSachKetQuaThiLan1
		'
		Me.btnInDanhSachKetQuaThiLan1.Caption = "In danh sách kết quả thi lần 1"
		Me.btnInDanhSachKetQuaThiLan1.Id = 22
		Me.btnInDanhSachKetQuaThiLan1.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachKetQuaThiLan1.Name = "btnInDanhSachKetQuaThiLan1"
		Me.btnInDanhSachKetQuaThiLan1.Tag = "PRITELIX"
		'
		'btnInDanhSachKetQuaThiLan2
		'
		Me.btnInDanhSachKetQuaThiLan2.Caption = "In danh sách vào điểm lần 1"
		Me.btnInDanhSachKetQuaThiLan2.Id = 23
		Me.btnInDanhSachKetQuaThiLan2.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachKetQuaThiLan2.Name = "btnInDanhSachKetQuaThiLan2"
		Me.btnInDanhSachKetQuaThiLan2.Tag = "PRITELIX"
		'
		'btnInDanhSachKetQuaThiLai
		'
		Me.btnInDanhSachKetQuaThiLai.Caption = "In danh sách vào điểm lần 2"
		Me.btnInDanhSachKetQuaThiLai.Id = 37
		Me.btnInDanhSachKetQuaThiLai.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachKetQuaThiLai.Name = "btnInDanhSachKetQuaThiLai"
		Me.btnInDanhSachKetQuaThiLai.Tag = "PRITELIX"
		'
		'btnInMauXacNhanDe
		'
		Me.btnInMauXacNhanDe.Caption = "In giấy xác nhận hiện trạng đề"
		Me.btnInMauXacNhanDe.Id = 32
		Me.btnInMauXacNhanDe.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInMauXacNhanDe.Name = "btnInMauXacNhanDe"
		Me.btnInMauXacNhanDe.Tag = "PRITELIX"
		'
		'btnVELVORIA_DanhSachCamThi
		'
		Me.btnVELVORIA_DanhSachCamThi.Caption = "Danh sách cấm thi"
		Me.btnVELVORIA_DanhSachCamThi.Id = 46
		Me.btnVELVORIA_DanhSachCamThi.ImageOptions.ImageUri.Uri = "Print"
		Me.btnVELVORIA_DanhSachCamThi.Name = "btnVELVORIA_DanhSachCamThi"
		Me.btnVELVORIA_DanhSachCamThi.Tag = "VELVORIA"
		'
		'btnInDanhSachDuThiTheoPhong
		'
		Me.btnInDanhSachDuThiTheoPhong.Caption = "In danh sách dự thi kết thúc học phần (tích chọn các phòng cần in)"
		Me.btnInDanhSachDuThiTheoPhong.Id = 27
		Me.btnInDanhSachDuThiTheoPhong.ImageOptions.ImageUri.Uri = "Print"
		Me.btnInDanhSachDuThiTheoPhong.Name = "btnInDanhSachDuThiTheoPhong"
		Me.btnInDanhSachDuThiTheoPhong.Tag = "PRITELIX"
		'
		'btnQuetGhiChuThi_LePhi
		'
		Me.btnQuetGhiChuThi_LePhi.Caption = "Quét ghi chú thi lệ phí (tích chọn các môn cần thao tác)"
		Me.btnQuetGhiChuThi_LePhi.Id = 33
		Me.btnQuetGhiChuThi_LePhi.ImageOptions.ImageUri.Uri = "Zoom"
		Me.btnQuetGhiChuThi_LePhi.Name = "btnQuetGhiChuThi_LePhi"
		'
		'btnQuetGhiChuThi_hocphihoclai
		'
		Me.btnQuetGhiChuThi_hocphihoclai.Caption = "Quét ghi chú thi học phí học lại (tích chọn các môn cần thao tác)"
		Me.btnQuetGhiChuThi_hocphihoclai.Id = 39
		Me.btnQuetGhiChuThi_hocphihoclai.ImageOptions.ImageUri.Uri = "Zoom"
		Me.btnQuetGhiChuThi_hocphihoclai.Name = "btnQuetGhiChuThi_hocphihoclai"
		'
		'btnKhoaToChucThi
		'
		Me.btnKhoaToChucThi.Caption = "Khóa tổ chức thi (tích chọn các môn cần khóa)"
		Me.btnKhoaToChucThi.Id = 43
		Me.btnKhoaToChucThi.ImageOptions.ImageUri.Uri = "scheduling/private"
		Me.btnKhoaToChucThi.Name = "btnKhoaToChucThi"
		'
		'btnMoKhoaToChucThi
		'
		Me.btnMoKhoaToChucThi.Caption = "Mở khóa tổ chức thi (tích chọn các môn cần khóa)"
		Me.btnMoKhoaToChucThi.Id = 44
		Me.btnMoKhoaToChucThi.ImageOptions.ImageUri.Uri = "icon%20builder/security_unlock"
		Me.btnMoKhoaToChucThi.Name = "btnMoKhoaToChucThi"
		'
		'btnRENLANOR_InDanhSachDuThiTheoPhong
		'
		Me.btnRENLANOR_InDanhSachDuThiTheoPhong.Caption = "In danh sách dự thi kết thúc học phần (tích chọn các phòng cần in)"
		Me.btnRENLANOR_InDanhSachDuThiTheoPhong.Id = 45
		Me.btnRENLANOR_InDanhSachDuThiTheoPhong.ImageOptions.ImageUri.Uri = "Print"
		Me.btnRENLANOR_InDanhSachDuThiTheoPhong.Name = "btnRENLANOR_InDanhSachDuThiTheoPhong"
		Me.btnRENLANOR_InDanhSachDuThiTheoPhong.Tag = "RENLANOR"
		'
		'luNamHoc
		'
		Me.luNamHoc.Location = New System.Drawing.Point(153, 7)
		Me.luNamHoc.Name = "luNamHoc"
		Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
		Me.luNamHoc.Properties.Appearance.Options.UseFont = True
		Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.luNamHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày")})
		Me.luNamHoc.Properties.DisplayMember = "Nam_hoc"
		Me.luNamHoc.Properties.NullText = ""
		Me.luNamHoc.Properties.ValueMember = "Nam_hoc"
		Me.luNamHoc.Size = New System.Drawing.Size(75, 22)
		Me.luNamHoc.TabIndex = 74
		'
		'chkChonTatCaMon
		'
		Me.chkChonTatCaMon.Location = New System.Drawing.Point(2, 33)
		Me.chkChonTatCaMon.Name = "chkChonTatCaMon"
		Me.chkChonTatCaMon.Properties.Caption = "Chọn tất cả"
		Me.chkChonTatCaMon.Size = New System.Drawing.Size(85, 20)
		Me.chkChonTatCaMon.TabIndex = 5
		'
		'luHocKy
		'
		Me.luHocKy.Location = New System.Drawing.Point(49, 7)
		Me.luHocKy.Name = "luHocKy"
		Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
		Me.luHocKy.Properties.Appearance.Options.UseFont = True
		Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.luHocKy.Properties.NullText = ""
		Me.luHocKy.Size = New System.Drawing.Size(38, 22)
		Me.luHocKy.TabIndex = 75
		'
		'luDot
		'
		Me.luDot.Location = New System.Drawing.Point(272, 7)
		Me.luDot.Name = "luDot"
		Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
		Me.luDot.Properties.Appearance.Options.UseFont = True
		Me.luDot.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
		Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot_thi", "Đợt thi", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Center, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta", "Mô tả", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
		Me.luDot.Properties.DisplayMember = "Ten_dot"
		Me.luDot.Properties.NullText = "Chọn đợt"
		Me.luDot.Properties.ValueMember = "ID_dot_thi"
		Me.luDot.Size = New System.Drawing.Size(146, 22)
		Me.luDot.TabIndex = 121
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!)
		Me.Label3.Location = New System.Drawing.Point(242, 11)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(27, 15)
		Me.Label3.TabIndex = 120
		Me.Label3.Text = "Đợt"
		'
		'btnRight
		'
		Me.btnRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnRight.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.btnRight.ImageOptions.Image = My.Resources.Resources.double_right_16px
		Me.btnRight.Location = New System.Drawing.Point(632, 9)
		Me.btnRight.Name = "btnRight"
		Me.btnRight.Size = New System.Drawing.Size(20, 20)
		Me.btnRight.TabIndex = 3
		Me.btnRight.ToolTip = "Thu hẹp"
		'
		'btnLeft
		'
		Me.btnLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnLeft.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.btnLeft.ImageOptions.Image = My.Resources.Resources.double_left_16px
		Me.btnLeft.Location = New System.Drawing.Point(606, 9)
		Me.btnLeft.Name = "btnLeft"
		Me.btnLeft.Size = New System.Drawing.Size(20, 20)
		Me.btnLeft.TabIndex = 3
		Me.btnLeft.ToolTip = "Mở rộng"
		'
		'grcDanhSach
		'
		Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grcDanhSach.Location = New System.Drawing.Point(3, 56)
		Me.grcDanhSach.MainView = Me.grvDanhSach
		Me.grcDanhSach.Name = "grcDanhSach"
		Me.grcDanhSach.Size = New System.Drawing.Size(749, 223)
		Me.grcDanhSach.TabIndex = 2
		Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
		'
		'grvDanhSach
		'
		Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn28, Me.colThanhPhanThi, Me.GridColumn31, Me.GridColumn32})
		Me.grvDanhSach.GridControl = Me.grcDanhSach
		Me.grvDanhSach.Name = "grvDanhSach"
		Me.grvDanhSach.OptionsSelection.MultiSelect = True
		Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
		Me.grvDanhSach.OptionsView.ShowGroupPanel = False
		'
		'GridColumn1
		'
		Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn1.Caption = "Tên môn"
		Me.GridColumn1.FieldName = "Ten_mon"
		Me.GridColumn1.Name = "GridColumn1"
		Me.GridColumn1.OptionsColumn.AllowEdit = False
		Me.GridColumn1.OptionsColumn.ReadOnly = True
		Me.GridColumn1.Visible = True
		Me.GridColumn1.VisibleIndex = 3
		Me.GridColumn1.Width = 347
		'
		'GridColumn2
		'
		Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn2.Caption = "Lần thi"
		Me.GridColumn2.FieldName = "Lan_thi"
		Me.GridColumn2.Name = "GridColumn2"
		Me.GridColumn2.OptionsColumn.AllowEdit = False
		Me.GridColumn2.OptionsColumn.ReadOnly = True
		Me.GridColumn2.Visible = True
		Me.GridColumn2.VisibleIndex = 8
		Me.GridColumn2.Width = 74
		'
		'GridColumn3
		'
		Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn3.Caption = "Đợt thi"
		Me.GridColumn3.FieldName = "Dot_thi"
		Me.GridColumn3.Name = "GridColumn3"
		Me.GridColumn3.OptionsColumn.AllowEdit = False
		Me.GridColumn3.OptionsColumn.ReadOnly = True
		Me.GridColumn3.Visible = True
		Me.GridColumn3.VisibleIndex = 9
		Me.GridColumn3.Width = 76
		'
		'GridColumn4
		'
		Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn4.Caption = "Ký hiệu"
		Me.GridColumn4.FieldName = "Ky_hieu"
		Me.GridColumn4.Name = "GridColumn4"
		Me.GridColumn4.OptionsColumn.AllowEdit = False
		Me.GridColumn4.OptionsColumn.ReadOnly = True
		Me.GridColumn4.Visible = True
		Me.GridColumn4.VisibleIndex = 2
		Me.GridColumn4.Width = 91
		'
		'GridColumn5
		'
		Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn5.Caption = "Chọn"
		Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.GridColumn5.FieldName = "Chon"
		Me.GridColumn5.Name = "GridColumn5"
		Me.GridColumn5.Visible = True
		Me.GridColumn5.VisibleIndex = 0
		Me.GridColumn5.Width = 40
		'
		'GridColumn24
		'
		Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn24.Caption = "Ngày thi"
		Me.GridColumn24.DisplayFormat.FormatString = "dd/MM/yyyy"
		Me.GridColumn24.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
		Me.GridColumn24.FieldName = "Ngay_thi"
		Me.GridColumn24.Name = "GridColumn24"
		Me.GridColumn24.Visible = True
		Me.GridColumn24.VisibleIndex = 7
		Me.GridColumn24.Width = 74
		'
		'GridColumn25
		'
		Me.GridColumn25.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn25.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn25.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn25.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn25.Caption = "TT"
		Me.GridColumn25.FieldName = "STT"
		Me.GridColumn25.Name = "GridColumn25"
		Me.GridColumn25.Visible = True
		Me.GridColumn25.VisibleIndex = 1
		'
		'GridColumn26
		'
		Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn26.Caption = "Hình thức thi"
		Me.GridColumn26.FieldName = "Ten_hinh_thuc"
		Me.GridColumn26.Name = "GridColumn26"
		Me.GridColumn26.Visible = True
		Me.GridColumn26.VisibleIndex = 6
		'
		'GridColumn28
		'
		Me.GridColumn28.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn28.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn28.Caption = "Ghi chú"
		Me.GridColumn28.FieldName = "Ghi_chu"
		Me.GridColumn28.Name = "GridColumn28"
		Me.GridColumn28.Visible = True
		Me.GridColumn28.VisibleIndex = 10
		'
		'colThanhPhanThi
		'
		Me.colThanhPhanThi.AppearanceHeader.Options.UseTextOptions = True
		Me.colThanhPhanThi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.colThanhPhanThi.Caption = "Thành phần thi"
		Me.colThanhPhanThi.FieldName = "Ten_thanh_phan"
		Me.colThanhPhanThi.Name = "colThanhPhanThi"
		Me.colThanhPhanThi.Visible = True
		Me.colThanhPhanThi.VisibleIndex = 5
		'
		'GridColumn31
		'
		Me.GridColumn31.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn31.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn31.Caption = "Khóa"
		Me.GridColumn31.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.GridColumn31.FieldName = "Locked"
		Me.GridColumn31.Name = "GridColumn31"
		Me.GridColumn31.Visible = True
		Me.GridColumn31.VisibleIndex = 11
		'
		'GridColumn32
		'
		Me.GridColumn32.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn32.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn32.Caption = "Khóa học"
		Me.GridColumn32.FieldName = "Khoa_hoc"
		Me.GridColumn32.Name = "GridColumn32"
		Me.GridColumn32.Visible = True
		Me.GridColumn32.VisibleIndex = 4
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(96, 11)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(54, 15)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Năm học"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(1, 11)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(45, 15)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Học kỳ"
		'
		'chkChonTatCaPhong
		'
		Me.chkChonTatCaPhong.Location = New System.Drawing.Point(4, 33)
		Me.chkChonTatCaPhong.Name = "chkChonTatCaPhong"
		Me.chkChonTatCaPhong.Properties.Caption = "Chọn tất cả"
		Me.chkChonTatCaPhong.Size = New System.Drawing.Size(87, 20)
		Me.chkChonTatCaPhong.TabIndex = 5
		'
		'btnDown
		'
		Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnDown.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.btnDown.ImageOptions.Image = My.Resources.Resources.double_down_16px
		Me.btnDown.Location = New System.Drawing.Point(346, 9)
		Me.btnDown.Name = "btnDown"
		Me.btnDown.Size = New System.Drawing.Size(20, 20)
		Me.btnDown.TabIndex = 3
		Me.btnDown.ToolTip = "Thu hẹp"
		'
		'grcDanhSachPhong
		'
		Me.grcDanhSachPhong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grcDanhSachPhong.Location = New System.Drawing.Point(4, 56)
		Me.grcDanhSachPhong.MainView = Me.grvDanhSachPhong
		Me.grcDanhSachPhong.Name = "grcDanhSachPhong"
		Me.grcDanhSachPhong.Size = New System.Drawing.Size(387, 223)
		Me.grcDanhSachPhong.TabIndex = 3
		Me.grcDanhSachPhong.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachPhong})
		'
		'grvDanhSachPhong
		'
		Me.grvDanhSachPhong.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn36, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn27, Me.GridColumn29})
		Me.grvDanhSachPhong.GridControl = Me.grcDanhSachPhong
		Me.grvDanhSachPhong.Name = "grvDanhSachPhong"
		Me.grvDanhSachPhong.OptionsSelection.MultiSelect = True
		Me.grvDanhSachPhong.OptionsView.ShowAutoFilterRow = True
		Me.grvDanhSachPhong.OptionsView.ShowGroupPanel = False
		'
		'GridColumn6
		'
		Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn6.Caption = "Chọn"
		Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.GridColumn6.FieldName = "Chon"
		Me.GridColumn6.Name = "GridColumn6"
		Me.GridColumn6.Visible = True
		Me.GridColumn6.VisibleIndex = 0
		Me.GridColumn6.Width = 44
		'
		'GridColumn7
		'
		Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn7.Caption = "Tên phòng"
		Me.GridColumn7.FieldName = "Ten_phong"
		Me.GridColumn7.Name = "GridColumn7"
		Me.GridColumn7.OptionsColumn.AllowEdit = False
		Me.GridColumn7.OptionsColumn.ReadOnly = True
		Me.GridColumn7.Visible = True
		Me.GridColumn7.VisibleIndex = 1
		Me.GridColumn7.Width = 71
		'
		'GridColumn8
		'
		Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn8.Caption = "Số phòng"
		Me.GridColumn8.FieldName = "So_phong"
		Me.GridColumn8.Name = "GridColumn8"
		Me.GridColumn8.OptionsColumn.AllowEdit = False
		Me.GridColumn8.OptionsColumn.ReadOnly = True
		Me.GridColumn8.Visible = True
		Me.GridColumn8.VisibleIndex = 2
		Me.GridColumn8.Width = 71
		'
		'GridColumn9
		'
		Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn9.Caption = "Số sinh viên dự kiến"
		Me.GridColumn9.FieldName = "So_sv"
		Me.GridColumn9.Name = "GridColumn9"
		Me.GridColumn9.OptionsColumn.AllowEdit = False
		Me.GridColumn9.OptionsColumn.ReadOnly = True
		Me.GridColumn9.Visible = True
		Me.GridColumn9.VisibleIndex = 3
		Me.GridColumn9.Width = 71
		'
		'GridColumn10
		'
		Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn10.Caption = "Số sinh viên đã chia"
		Me.GridColumn10.FieldName = "So_sv_da_chia"
		Me.GridColumn10.Name = "GridColumn10"
		Me.GridColumn10.OptionsColumn.AllowEdit = False
		Me.GridColumn10.OptionsColumn.ReadOnly = True
		Me.GridColumn10.Visible = True
		Me.GridColumn10.VisibleIndex = 4
		Me.GridColumn10.Width = 71
		'
		'GridColumn11
		'
		Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn11.Caption = "Ngày thi"
		Me.GridColumn11.DisplayFormat.FormatString = "dd/MM/yyyy"
		Me.GridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
		Me.GridColumn11.FieldName = "Ngay_thi"
		Me.GridColumn11.Name = "GridColumn11"
		Me.GridColumn11.OptionsColumn.AllowEdit = False
		Me.GridColumn11.OptionsColumn.ReadOnly = True
		Me.GridColumn11.Visible = True
		Me.GridColumn11.VisibleIndex = 6
		Me.GridColumn11.Width = 71
		'
		'GridColumn12
		'
		Me.GridColumn12.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn12.Caption = "Tiết"
		Me.GridColumn12.FieldName = "Tu_tiet"
		Me.GridColumn12.Name = "GridColumn12"
		Me.GridColumn12.OptionsColumn.AllowEdit = False
		Me.GridColumn12.OptionsColumn.ReadOnly = True
		Me.GridColumn12.Visible = True
		Me.GridColumn12.VisibleIndex = 7
		Me.GridColumn12.Width = 71
		'
		'GridColumn13
		'
		Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn13.Caption = "Số tiết"
		Me.GridColumn13.FieldName = "So_tiet"
		Me.GridColumn13.Name = "GridColumn13"
		Me.GridColumn13.OptionsColumn.AllowEdit = False
		Me.GridColumn13.OptionsColumn.ReadOnly = True
		Me.GridColumn13.Visible = True
		Me.GridColumn13.VisibleIndex = 8
		Me.GridColumn13.Width = 71
		'
		'GridColumn14
		'
		Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn14.Caption = "Cán bộ coi thi 1"
		Me.GridColumn14.FieldName = "Ho_ten1"
		Me.GridColumn14.Name = "GridColumn14"
		Me.GridColumn14.OptionsColumn.AllowEdit = False
		Me.GridColumn14.OptionsColumn.ReadOnly = True
		Me.GridColumn14.Visible = True
		Me.GridColumn14.VisibleIndex = 9
		Me.GridColumn14.Width = 71
		'
		'GridColumn15
		'
		Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn15.Caption = "Cán bộ coi thi 2"
		Me.GridColumn15.FieldName = "Ho_ten2"
		Me.GridColumn15.Name = "GridColumn15"
		Me.GridColumn15.OptionsColumn.AllowEdit = False
		Me.GridColumn15.OptionsColumn.ReadOnly = True
		Me.GridColumn15.Visible = True
		Me.GridColumn15.VisibleIndex = 10
		Me.GridColumn15.Width = 84
		'
		'GridColumn27
		'
		Me.GridColumn27.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn27.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn27.Caption = "Giờ thi"
		Me.GridColumn27.FieldName = "Gio_thi"
		Me.GridColumn27.Name = "GridColumn27"
		Me.GridColumn27.Visible = True
		Me.GridColumn27.VisibleIndex = 11
		'
		'GridColumn29
		'
		Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn29.Caption = "Ghi chú"
		Me.GridColumn29.FieldName = "Ghi_chu"
		Me.GridColumn29.Name = "GridColumn29"
		Me.GridColumn29.Visible = True
		Me.GridColumn29.VisibleIndex = 12
		'
		'btnUp
		'
		Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnUp.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.btnUp.ImageOptions.Image = My.Resources.Resources.double_up_16px
		Me.btnUp.Location = New System.Drawing.Point(372, 9)
		Me.btnUp.Name = "btnUp"
		Me.btnUp.Size = New System.Drawing.Size(20, 20)
		Me.btnUp.TabIndex = 3
		Me.btnUp.ToolTip = "Mở rộng"
		'
		'chkChonTatCaSinhVien
		'
		Me.chkChonTatCaSinhVien.Location = New System.Drawing.Point(2, -2)
		Me.chkChonTatCaSinhVien.MenuManager = Me.BarManager1
		Me.chkChonTatCaSinhVien.Name = "chkChonTatCaSinhVien"
		Me.chkChonTatCaSinhVien.Properties.Caption = "Chọn tất cả"
		Me.chkChonTatCaSinhVien.Size = New System.Drawing.Size(85, 20)
		Me.chkChonTatCaSinhVien.TabIndex = 5
		'
		'labelTong_sv
		'
		Me.labelTong_sv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.labelTong_sv.AutoSize = True
		Me.labelTong_sv.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.labelTong_sv.Location = New System.Drawing.Point(1036, 2)
		Me.labelTong_sv.Name = "labelTong_sv"
		Me.labelTong_sv.Size = New System.Drawing.Size(81, 13)
		Me.labelTong_sv.TabIndex = 6
		Me.labelTong_sv.Text = "Tổng số SV: 2"
		'
		'grcDanhSachChiTiet
		'
		Me.grcDanhSachChiTiet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grcDanhSachChiTiet.Location = New System.Drawing.Point(3, 19)
		Me.grcDanhSachChiTiet.MainView = Me.grvDanhSachChiTiet
		Me.grcDanhSachChiTiet.Name = "grcDanhSachChiTiet"
		Me.grcDanhSachChiTiet.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.luID_loai_doi_tuong_thi})
		Me.grcDanhSachChiTiet.Size = New System.Drawing.Size(1153, 234)
		Me.grcDanhSachChiTiet.TabIndex = 4
		Me.grcDanhSachChiTiet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachChiTiet})
		'
		'grvDanhSachChiTiet
		'
		Me.grvDanhSachChiTiet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn30, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35})
		Me.grvDanhSachChiTiet.GridControl = Me.grcDanhSachChiTiet
		Me.grvDanhSachChiTiet.Name = "grvDanhSachChiTiet"
		Me.grvDanhSachChiTiet.OptionsSelection.MultiSelect = True
		Me.grvDanhSachChiTiet.OptionsView.ShowAutoFilterRow = True
		Me.grvDanhSachChiTiet.OptionsView.ShowGroupPanel = False
		'
		'GridColumn16
		'
		Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn16.Caption = "Chọn"
		Me.GridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
		Me.GridColumn16.FieldName = "Chon"
		Me.GridColumn16.Name = "GridColumn16"
		Me.GridColumn16.OptionsColumn.FixedWidth = True
		Me.GridColumn16.Visible = True
		Me.GridColumn16.VisibleIndex = 0
		Me.GridColumn16.Width = 44
		'
		'GridColumn17
		'
		Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn17.Caption = "Mã sinh viên"
		Me.GridColumn17.FieldName = "Ma_sv"
		Me.GridColumn17.Name = "GridColumn17"
		Me.GridColumn17.OptionsColumn.ReadOnly = True
		Me.GridColumn17.Visible = True
		Me.GridColumn17.VisibleIndex = 1
		Me.GridColumn17.Width = 71
		'
		'GridColumn18
		'
		Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn18.Caption = "Họ tên"
		Me.GridColumn18.FieldName = "Ho_ten"
		Me.GridColumn18.Name = "GridColumn18"
		Me.GridColumn18.OptionsColumn.AllowEdit = False
		Me.GridColumn18.OptionsColumn.ReadOnly = True
		Me.GridColumn18.Visible = True
		Me.GridColumn18.VisibleIndex = 2
		Me.GridColumn18.Width = 71
		'
		'GridColumn19
		'
		Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn19.Caption = "Ngày sinh"
		Me.GridColumn19.FieldName = "Ngay_sinh"
		Me.GridColumn19.Name = "GridColumn19"
		Me.GridColumn19.OptionsColumn.AllowEdit = False
		Me.GridColumn19.OptionsColumn.ReadOnly = True
		Me.GridColumn19.Visible = True
		Me.GridColumn19.VisibleIndex = 3
		Me.GridColumn19.Width = 71
		'
		'GridColumn20
		'
		Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn20.Caption = "Tên lớp"
		Me.GridColumn20.FieldName = "Ten_lop"
		Me.GridColumn20.Name = "GridColumn20"
		Me.GridColumn20.OptionsColumn.AllowEdit = False
		Me.GridColumn20.OptionsColumn.ReadOnly = True
		Me.GridColumn20.Visible = True
		Me.GridColumn20.VisibleIndex = 4
		Me.GridColumn20.Width = 71
		'
		'GridColumn21
		'
		Me.GridColumn21.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn21.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn21.Caption = "Số báo danh"
		Me.GridColumn21.FieldName = "So_bao_danh"
		Me.GridColumn21.Name = "GridColumn21"
		Me.GridColumn21.Visible = True
		Me.GridColumn21.VisibleIndex = 5
		Me.GridColumn21.Width = 71
		'
		'GridColumn22
		'
		Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn22.Caption = "Ghi chú"
		Me.GridColumn22.FieldName = "Ghi_chu_thi"
		Me.GridColumn22.Name = "GridColumn22"
		Me.GridColumn22.Visible = True
		Me.GridColumn22.VisibleIndex = 10
		Me.GridColumn22.Width = 71
		'
		'GridColumn23
		'
		Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn23.Caption = "ID_ds_thi"
		Me.GridColumn23.FieldName = "ID_ds_thi"
		Me.GridColumn23.Name = "GridColumn23"
		'
		'GridColumn30
		'
		Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn30.Caption = "Đối tượng thi"
		Me.GridColumn30.ColumnEdit = Me.luID_loai_doi_tuong_thi
		Me.GridColumn30.FieldName = "ID_loai_doi_tuong_thi"
		Me.GridColumn30.Name = "GridColumn30"
		Me.GridColumn30.Visible = True
		Me.GridColumn30.VisibleIndex = 6
		'
		'luID_loai_doi_tuong_thi
		'
		Me.luID_loai_doi_tuong_thi.AutoHeight = False
		Me.luID_loai_doi_tuong_thi.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.luID_loai_doi_tuong_thi.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_loai_doi_tuong", "Loại đối tượng")})
		Me.luID_loai_doi_tuong_thi.DisplayMember = "Ten_loai_doi_tuong"
		Me.luID_loai_doi_tuong_thi.Name = "luID_loai_doi_tuong_thi"
		Me.luID_loai_doi_tuong_thi.ValueMember = "ID_loai_doi_tuong_thi"
		'
		'GridColumn33
		'
		Me.GridColumn33.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn33.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn33.Caption = "Học kỳ điểm cũ (nếu có)"
		Me.GridColumn33.FieldName = "Hoc_ky_diem"
		Me.GridColumn33.Name = "GridColumn33"
		Me.GridColumn33.Visible = True
		Me.GridColumn33.VisibleIndex = 7
		'
		'GridColumn34
		'
		Me.GridColumn34.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn34.Caption = "Năm học điểm cũ (nếu có)"
		Me.GridColumn34.FieldName = "Nam_hoc_diem"
		Me.GridColumn34.Name = "GridColumn34"
		Me.GridColumn34.Visible = True
		Me.GridColumn34.VisibleIndex = 8
		'
		'GridColumn35
		'
		Me.GridColumn35.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn35.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn35.Caption = "Đợt điểm cũ (nếu có)"
		Me.GridColumn35.FieldName = "Dot_hoc_diem"
		Me.GridColumn35.Name = "GridColumn35"
		Me.GridColumn35.Visible = True
		Me.GridColumn35.VisibleIndex = 9
		'
		'PopupMenu1
		'
		Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnThemToChucThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSuaToChucThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaToChucThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoaToChucThi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoaToChucThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetGhiChuThi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetGhiChuThi_HocTap), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetGhiChuThi_HocPhi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetGhiChuThi_LePhi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetGhiChuThi_hocphihoclai), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuet)})
		Me.PopupMenu1.Manager = Me.BarManager1
		Me.PopupMenu1.Name = "PopupMenu1"
		'
		'PopupMenu2
		'
		Me.PopupMenu2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnThemPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSuaPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDanhSoBaoDanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachDanPhongThi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInMauDanhSachMauTracNhiemTuLuan), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachDuThiTheoPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnRENLANOR_InDanhSachDuThiTheoPhong)})
		Me.PopupMenu2.Manager = Me.BarManager1
		Me.PopupMenu2.Name = "PopupMenu2"
		'
		'PopupMenu3
		'
		Me.PopupMenu3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnImportExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaSinhVien)})
		Me.PopupMenu3.Manager = Me.BarManager1
		Me.PopupMenu3.Name = "PopupMenu3"
		'
		'RepositoryItemCheckEdit1
		'
		Me.RepositoryItemCheckEdit1.Caption = "Chọn tất cả"
		Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
		'
		'RepositoryItemCheckEdit2
		'
		Me.RepositoryItemCheckEdit2.Caption = "Chọn tất cả"
		Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
		'
		'GridColumn36
		'
		Me.GridColumn36.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn36.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn36.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn36.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn36.Caption = "Số sinh viên đủ đkdt"
		Me.GridColumn36.FieldName = "So_sv_du_dkdt"
		Me.GridColumn36.Name = "GridColumn36"
		Me.GridColumn36.Visible = True
		Me.GridColumn36.VisibleIndex = 5
		'
		'lorlaVia_ToChucThiDanhSach
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1159, 545)
		Me.Controls.Add(Me.splitDanhSachChiTiet)
		Me.Controls.Add(Me.barDockControlLeft)
		Me.Controls.Add(Me.barDockControlRight)
		Me.Controls.Add(Me.barDockControlBottom)
		Me.Controls.Add(Me.barDockControlTop)
		Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "lorlaVia_ToChucThiDanhSach"
		Me.Text = "lorlaVia_ToChucThiDanhSach"
		CType(Me.splitDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
		Me.splitDanhSachChiTiet.ResumeLayout(False)
		CType(Me.splitDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
		Me.splitDanhSach.ResumeLayout(False)
		CType(Me.luKhoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.popupTuyChon, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbSapXepTheo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkChonTatCaMon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkChonTatCaPhong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkChonTatCaSinhVien.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grcDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grvDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.luID_loai_doi_tuong_thi, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PopupMenu3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
