Partial Class frmXepThoiKhoaBieuTinChi
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.tsdKeHoachThiBoMon = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnTKBTuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.printTheoBoMon = New System.Windows.Forms.ToolStripMenuItem()
        Me.printTheoKhoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.printToanTruong = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrintAllKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTkbTheoNgay = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInLichTuNgayDenNgay = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoGiaoVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTienDo = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhânEmailChoZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbChucNang = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnKhoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnKiemTraLichTrung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnKiemTraLichBanPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnElearning = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnLichMoPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnChuanHoaBuoiHoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnXepTuDongMonChung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnImportThoiKhoaBieu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDangKyTuDong = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImportDangKyExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnReload = New System.Windows.Forms.ToolStripButton()
        Me.btnXepList = New System.Windows.Forms.ToolStripButton()
        Me.btnLuu = New System.Windows.Forms.ToolStripButton()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.bgrvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.SegoeUI = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colID_mon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colKyHieu = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colTenMon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colTenLop = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colNhomTH = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colGiaoVien = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bandMoLop = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemMemoEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemMemoEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemMemoEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemMemoEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemMemoEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colID_lop_tc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmbNamHoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbHocKy = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbSoSukien = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbTuanThu = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbLop = New DevExpress.XtraEditors.TokenEdit()
        Me.cmbKhoa = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbKhoaHoc = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbChuyenNganh = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbHe = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbBoMon = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ckHienThiTatCa = New System.Windows.Forms.CheckBox()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(PLANMAN.waitForm), True, True)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.cmbLop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBoMon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnThoat, Me.tsdKeHoachThiBoMon, Me.cmbChucNang, Me.btnReload, Me.btnXepList, Me.btnLuu})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(1370, 27)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnThoat
        '
        Me.btnThoat.Image = My.Resources.Resources.record_16x16
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(61, 24)
        Me.btnThoat.Text = "Thoát"
        Me.btnThoat.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tsdKeHoachThiBoMon
        '
        Me.tsdKeHoachThiBoMon.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTKBTuan, Me.printTheoBoMon, Me.printTheoKhoa, Me.printToanTruong, Me.btnPrintAllKy, Me.btnInTheoLop, Me.btnInTkbTheoNgay, Me.btnInLichTuNgayDenNgay, Me.btnInTheoPhong, Me.btnInTheoGiaoVien, Me.btnInTienDo, Me.PhânEmailChoZoomToolStripMenuItem})
        Me.tsdKeHoachThiBoMon.Image = My.Resources.Resources.print_16x16
        Me.tsdKeHoachThiBoMon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdKeHoachThiBoMon.Name = "tsdKeHoachThiBoMon"
        Me.tsdKeHoachThiBoMon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsdKeHoachThiBoMon.Size = New System.Drawing.Size(50, 24)
        Me.tsdKeHoachThiBoMon.Text = "In"
        Me.tsdKeHoachThiBoMon.ToolTipText = "In"
        '
        'btnTKBTuan
        '
        Me.btnTKBTuan.Name = "btnTKBTuan"
        Me.btnTKBTuan.Size = New System.Drawing.Size(206, 22)
        Me.btnTKBTuan.Text = "In TKB tuần "
        '
        'printTheoBoMon
        '
        Me.printTheoBoMon.Name = "printTheoBoMon"
        Me.printTheoBoMon.Size = New System.Drawing.Size(206, 22)
        Me.printTheoBoMon.Text = "In theo bộ môn"
        '
        'printTheoKhoa
        '
        Me.printTheoKhoa.Name = "printTheoKhoa"
        Me.printTheoKhoa.Size = New System.Drawing.Size(206, 22)
        Me.printTheoKhoa.Text = "In theo khoa"
        '
        'printToanTruong
        '
        Me.printToanTruong.Name = "printToanTruong"
        Me.printToanTruong.Size = New System.Drawing.Size(206, 22)
        Me.printToanTruong.Text = "In toàn trường"
        '
        'btnPrintAllKy
        '
        Me.btnPrintAllKy.Name = "btnPrintAllKy"
        Me.btnPrintAllKy.Size = New System.Drawing.Size(206, 22)
        Me.btnPrintAllKy.Text = "In toàn trường cả kỳ"
        '
        'btnInTheoLop
        '
        Me.btnInTheoLop.Name = "btnInTheoLop"
        Me.btnInTheoLop.Size = New System.Drawing.Size(206, 22)
        Me.btnInTheoLop.Text = "In theo lớp"
        '
        'btnInTkbTheoNgay
        '
        Me.btnInTkbTheoNgay.Name = "btnInTkbTheoNgay"
        Me.btnInTkbTheoNgay.Size = New System.Drawing.Size(206, 22)
        Me.btnInTkbTheoNgay.Text = "In theo ngày"
        '
        'btnInLichTuNgayDenNgay
        '
        Me.btnInLichTuNgayDenNgay.Name = "btnInLichTuNgayDenNgay"
        Me.btnInLichTuNgayDenNgay.Size = New System.Drawing.Size(206, 22)
        Me.btnInLichTuNgayDenNgay.Text = "In theo từ ngày đến ngày"
        '
        'btnInTheoPhong
        '
        Me.btnInTheoPhong.Name = "btnInTheoPhong"
        Me.btnInTheoPhong.Size = New System.Drawing.Size(206, 22)
        Me.btnInTheoPhong.Text = "In theo phòng"
        '
        'btnInTheoGiaoVien
        '
        Me.btnInTheoGiaoVien.Name = "btnInTheoGiaoVien"
        Me.btnInTheoGiaoVien.Size = New System.Drawing.Size(206, 22)
        Me.btnInTheoGiaoVien.Text = "In theo giáo viên"
        '
        'btnInTienDo
        '
        Me.btnInTienDo.Name = "btnInTienDo"
        Me.btnInTienDo.Size = New System.Drawing.Size(206, 22)
        Me.btnInTienDo.Text = "In tiến độ đào tạo"
        '
        'PhânEmailChoZoomToolStripMenuItem
        '
        Me.PhânEmailChoZoomToolStripMenuItem.Name = "PhânEmailChoZoomToolStripMenuItem"
        Me.PhânEmailChoZoomToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.PhânEmailChoZoomToolStripMenuItem.Text = "Phân Email cho Zoom"
        '
        'cmbChucNang
        '
        Me.cmbChucNang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnKhoa, Me.mnKiemTraLichTrung, Me.mnKiemTraLichBanPhong, Me.mnElearning, Me.mnLichMoPhong, Me.mnChuanHoaBuoiHoc, Me.mnXepTuDongMonChung, Me.mnImportThoiKhoaBieu, Me.mnDangKyTuDong, Me.btnImportDangKyExcel})
        Me.cmbChucNang.Image = My.Resources.Resources.profilereport_16x16
        Me.cmbChucNang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmbChucNang.Name = "cmbChucNang"
        Me.cmbChucNang.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbChucNang.Size = New System.Drawing.Size(98, 24)
        Me.cmbChucNang.Text = "Chức năng"
        '
        'mnKhoa
        '
        Me.mnKhoa.Image = My.Resources.Resources.DangNhap
        Me.mnKhoa.Name = "mnKhoa"
        Me.mnKhoa.Size = New System.Drawing.Size(242, 26)
        Me.mnKhoa.Text = "Khoá"
        '
        'mnKiemTraLichTrung
        '
        Me.mnKiemTraLichTrung.Image = My.Resources.Resources.edittask_16x16
        Me.mnKiemTraLichTrung.Name = "mnKiemTraLichTrung"
        Me.mnKiemTraLichTrung.Size = New System.Drawing.Size(242, 26)
        Me.mnKiemTraLichTrung.Text = "Kiểm tra lịch trùng"
        '
        'mnKiemTraLichBanPhong
        '
        Me.mnKiemTraLichBanPhong.Image = My.Resources.Resources.edittask_16x16
        Me.mnKiemTraLichBanPhong.Name = "mnKiemTraLichBanPhong"
        Me.mnKiemTraLichBanPhong.Size = New System.Drawing.Size(242, 26)
        Me.mnKiemTraLichBanPhong.Text = "Kiểm tra lịch bận phòng"
        '
        'mnElearning
        '
        Me.mnElearning.Image = My.Resources.Resources.insert_16x16
        Me.mnElearning.Name = "mnElearning"
        Me.mnElearning.Size = New System.Drawing.Size(242, 26)
        Me.mnElearning.Text = "Tạo Elearning"
        '
        'mnLichMoPhong
        '
        Me.mnLichMoPhong.Image = My.Resources.Resources.insert_16x16
        Me.mnLichMoPhong.Name = "mnLichMoPhong"
        Me.mnLichMoPhong.Size = New System.Drawing.Size(242, 26)
        Me.mnLichMoPhong.Text = "Lịch mở phòng"
        '
        'mnChuanHoaBuoiHoc
        '
        Me.mnChuanHoaBuoiHoc.Image = My.Resources.Resources.insert_16x16
        Me.mnChuanHoaBuoiHoc.Name = "mnChuanHoaBuoiHoc"
        Me.mnChuanHoaBuoiHoc.Size = New System.Drawing.Size(242, 26)
        Me.mnChuanHoaBuoiHoc.Text = "Chuẩn hoá buổi học"
        Me.mnChuanHoaBuoiHoc.Visible = False
        '
        'mnXepTuDongMonChung
        '
        Me.mnXepTuDongMonChung.Image = My.Resources.Resources.insert_16x16
        Me.mnXepTuDongMonChung.Name = "mnXepTuDongMonChung"
        Me.mnXepTuDongMonChung.Size = New System.Drawing.Size(242, 26)
        Me.mnXepTuDongMonChung.Text = "Xếp lịch tự động môn chung"
        Me.mnXepTuDongMonChung.Visible = False
        '
        'mnImportThoiKhoaBieu
        '
        Me.mnImportThoiKhoaBieu.Image = My.Resources.Resources.opendoc_16x16
        Me.mnImportThoiKhoaBieu.Name = "mnImportThoiKhoaBieu"
        Me.mnImportThoiKhoaBieu.Size = New System.Drawing.Size(242, 26)
        Me.mnImportThoiKhoaBieu.Text = "Import thời khóa biểu"
        '
        'mnDangKyTuDong
        '
        Me.mnDangKyTuDong.Image = My.Resources.Resources.paste_16x16
        Me.mnDangKyTuDong.Name = "mnDangKyTuDong"
        Me.mnDangKyTuDong.Size = New System.Drawing.Size(242, 26)
        Me.mnDangKyTuDong.Text = "Đăng ký tự động theo phạm vi"
        '
        'btnImportDangKyExcel
        '
        Me.btnImportDangKyExcel.Image = My.Resources.Resources.paste_16x16
        Me.btnImportDangKyExcel.Name = "btnImportDangKyExcel"
        Me.btnImportDangKyExcel.Size = New System.Drawing.Size(242, 26)
        Me.btnImportDangKyExcel.Text = "Đăng ký tự động theo file excel"
        '
        'btnReload
        '
        Me.btnReload.Image = My.Resources.Resources.refresh_16x16
        Me.btnReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(85, 24)
        Me.btnReload.Text = "Tải dữ liệu"
        Me.btnReload.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnXepList
        '
        Me.btnXepList.Image = My.Resources.Resources.insert_16x16
        Me.btnXepList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXepList.Name = "btnXepList"
        Me.btnXepList.Size = New System.Drawing.Size(95, 24)
        Me.btnXepList.Text = "Xếp theo DS"
        Me.btnXepList.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnLuu
        '
        Me.btnLuu.Image = My.Resources.Resources.save_16x16
        Me.btnLuu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(51, 24)
        Me.btnLuu.Text = "Lưu"
        Me.btnLuu.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.bgrvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit1, Me.RepositoryItemMemoEdit2, Me.RepositoryItemMemoEdit3, Me.RepositoryItemMemoEdit4, Me.RepositoryItemMemoEdit5, Me.RepositoryItemMemoEdit6})
        Me.grcDanhSach.Size = New System.Drawing.Size(1370, 428)
        Me.grcDanhSach.TabIndex = 2
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.bgrvDanhSach, Me.grvDanhSach})
        '
        'bgrvDanhSach
        '
        Me.bgrvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.SegoeUI, Me.GridBand1, Me.bandMoLop})
        Me.bgrvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colID_mon, Me.colKyHieu, Me.colTenMon, Me.colTenLop, Me.colGiaoVien, Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.BandedGridColumn12, Me.colNhomTH, Me.colID_lop_tc})
        Me.bgrvDanhSach.GridControl = Me.grcDanhSach
        Me.bgrvDanhSach.GroupPanelText = "Kéo, thả một hoặc nhiều cột để nhóm"
        Me.bgrvDanhSach.Name = "bgrvDanhSach"
        Me.bgrvDanhSach.OptionsBehavior.Editable = False
        Me.bgrvDanhSach.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.bgrvDanhSach.OptionsView.AllowCellMerge = True
        Me.bgrvDanhSach.OptionsView.RowAutoHeight = True
        Me.bgrvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.bgrvDanhSach.OptionsView.ShowGroupPanel = False
        '
        'SegoeUI
        '
        Me.SegoeUI.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.SegoeUI.AppearanceHeader.Options.UseFont = True
        Me.SegoeUI.AppearanceHeader.Options.UseTextOptions = True
        Me.SegoeUI.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SegoeUI.Caption = "Học phần"
        Me.SegoeUI.Columns.Add(Me.colID_mon)
        Me.SegoeUI.Columns.Add(Me.colKyHieu)
        Me.SegoeUI.Columns.Add(Me.colTenMon)
        Me.SegoeUI.Columns.Add(Me.BandedGridColumn11)
        Me.SegoeUI.Name = "SegoeUI"
        Me.SegoeUI.VisibleIndex = 0
        Me.SegoeUI.Width = 75
        '
        'colID_mon
        '
        Me.colID_mon.Caption = "ID_mon"
        Me.colID_mon.FieldName = "ID_mon"
        Me.colID_mon.Name = "colID_mon"
        '
        'colKyHieu
        '
        Me.colKyHieu.Caption = "Mã học phần"
        Me.colKyHieu.FieldName = "Ky_hieu"
        Me.colKyHieu.Name = "colKyHieu"
        Me.colKyHieu.Tag = "ID_mon"
        '
        'colTenMon
        '
        Me.colTenMon.Caption = "Tên học phần"
        Me.colTenMon.FieldName = "Ten_mon"
        Me.colTenMon.Name = "colTenMon"
        Me.colTenMon.Tag = "ID_mon"
        Me.colTenMon.Visible = True
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.Caption = "Là môn chung"
        Me.BandedGridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn11.FieldName = "isMonChung"
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        Me.BandedGridColumn11.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn11.Tag = "ID_lop_tc"
        Me.BandedGridColumn11.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridBand1
        '
        Me.GridBand1.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GridBand1.AppearanceHeader.Options.UseFont = True
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = "Lớp tín chỉ"
        Me.GridBand1.Columns.Add(Me.colTenLop)
        Me.GridBand1.Columns.Add(Me.colNhomTH)
        Me.GridBand1.Columns.Add(Me.colGiaoVien)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn8)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn9)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn12)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn10)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 1
        Me.GridBand1.Width = 300
        '
        'colTenLop
        '
        Me.colTenLop.AppearanceCell.Options.UseTextOptions = True
        Me.colTenLop.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colTenLop.Caption = "Tên lớp"
        Me.colTenLop.FieldName = "Ten_lop_tc"
        Me.colTenLop.Name = "colTenLop"
        Me.colTenLop.Tag = "ID_lop_tc"
        Me.colTenLop.Visible = True
        '
        'colNhomTH
        '
        Me.colNhomTH.Caption = "Nhóm TH"
        Me.colNhomTH.FieldName = "Nhom_th"
        Me.colNhomTH.Name = "colNhomTH"
        Me.colNhomTH.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colNhomTH.Tag = "ID_lop_tc"
        Me.colNhomTH.Visible = True
        '
        'colGiaoVien
        '
        Me.colGiaoVien.Caption = "Giáo viên"
        Me.colGiaoVien.FieldName = "Ho_ten"
        Me.colGiaoVien.Name = "colGiaoVien"
        Me.colGiaoVien.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colGiaoVien.Tag = "ID_lop_tc"
        Me.colGiaoVien.Visible = True
        '
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.Caption = "Số buổi / tuần"
        Me.BandedGridColumn8.FieldName = "So_buoi_tuan"
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn8.Tag = "ID_lop_tc"
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.Caption = "Còn lại"
        Me.BandedGridColumn9.FieldName = "Con_lai"
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn9.Tag = "ID_lop_tc"
        Me.BandedGridColumn9.Visible = True
        '
        'BandedGridColumn12
        '
        Me.BandedGridColumn12.Caption = "Danh sách lớp"
        Me.BandedGridColumn12.FieldName = "Ten_lop"
        Me.BandedGridColumn12.Name = "BandedGridColumn12"
        Me.BandedGridColumn12.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn12.Tag = "ID_lop_tc"
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.Caption = "ID_dts"
        Me.BandedGridColumn10.FieldName = "ID_dts"
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        Me.BandedGridColumn10.Tag = "ID_lop_tc"
        '
        'bandMoLop
        '
        Me.bandMoLop.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.bandMoLop.AppearanceHeader.Options.UseFont = True
        Me.bandMoLop.AppearanceHeader.Options.UseTextOptions = True
        Me.bandMoLop.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bandMoLop.Caption = "Lịch học"
        Me.bandMoLop.Columns.Add(Me.BandedGridColumn1)
        Me.bandMoLop.Columns.Add(Me.BandedGridColumn2)
        Me.bandMoLop.Columns.Add(Me.BandedGridColumn3)
        Me.bandMoLop.Columns.Add(Me.BandedGridColumn4)
        Me.bandMoLop.Columns.Add(Me.BandedGridColumn5)
        Me.bandMoLop.Columns.Add(Me.BandedGridColumn6)
        Me.bandMoLop.Columns.Add(Me.BandedGridColumn7)
        Me.bandMoLop.Name = "bandMoLop"
        Me.bandMoLop.VisibleIndex = 2
        Me.bandMoLop.Width = 525
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn1.Caption = "Thứ 2"
        Me.BandedGridColumn1.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.BandedGridColumn1.FieldName = "Thu_0"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn1.Visible = True
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn2.Caption = "Thứ 3"
        Me.BandedGridColumn2.ColumnEdit = Me.RepositoryItemMemoEdit2
        Me.BandedGridColumn2.FieldName = "Thu_1"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn2.Visible = True
        '
        'RepositoryItemMemoEdit2
        '
        Me.RepositoryItemMemoEdit2.Name = "RepositoryItemMemoEdit2"
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn3.Caption = "Thứ 4"
        Me.BandedGridColumn3.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.BandedGridColumn3.FieldName = "Thu_2"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn3.Visible = True
        '
        'RepositoryItemMemoEdit3
        '
        Me.RepositoryItemMemoEdit3.Name = "RepositoryItemMemoEdit3"
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.Caption = "Thứ 5"
        Me.BandedGridColumn4.ColumnEdit = Me.RepositoryItemMemoEdit4
        Me.BandedGridColumn4.FieldName = "Thu_3"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn4.Visible = True
        '
        'RepositoryItemMemoEdit4
        '
        Me.RepositoryItemMemoEdit4.Name = "RepositoryItemMemoEdit4"
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn5.Caption = "Thứ 6"
        Me.BandedGridColumn5.ColumnEdit = Me.RepositoryItemMemoEdit5
        Me.BandedGridColumn5.FieldName = "Thu_4"
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn5.Visible = True
        '
        'RepositoryItemMemoEdit5
        '
        Me.RepositoryItemMemoEdit5.Name = "RepositoryItemMemoEdit5"
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn6.Caption = "Thứ 7"
        Me.BandedGridColumn6.ColumnEdit = Me.RepositoryItemMemoEdit6
        Me.BandedGridColumn6.FieldName = "Thu_5"
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn6.Visible = True
        '
        'RepositoryItemMemoEdit6
        '
        Me.RepositoryItemMemoEdit6.Name = "RepositoryItemMemoEdit6"
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.Caption = "Chủ nhật"
        Me.BandedGridColumn7.FieldName = "Thu_6"
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn7.Visible = True
        '
        'colID_lop_tc
        '
        Me.colID_lop_tc.Caption = "BandedGridColumn13"
        Me.colID_lop_tc.FieldName = "ID_lop_tc"
        Me.colID_lop_tc.Name = "colID_lop_tc"
        Me.colID_lop_tc.Tag = "ID_mon"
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
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(165, 2)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(87, 21)
        Me.cmbNamHoc.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(100, 4)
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
        Me.cmbHocKy.Location = New System.Drawing.Point(51, 2)
        Me.cmbHocKy.Name = "cmbHocKy"
        Me.cmbHocKy.Size = New System.Drawing.Size(43, 21)
        Me.cmbHocKy.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Học kỳ:"
        '
        'lbSoSukien
        '
        Me.lbSoSukien.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbSoSukien.AutoSize = True
        Me.lbSoSukien.ForeColor = System.Drawing.Color.Red
        Me.lbSoSukien.Location = New System.Drawing.Point(612, 3)
        Me.lbSoSukien.Name = "lbSoSukien"
        Me.lbSoSukien.Size = New System.Drawing.Size(43, 15)
        Me.lbSoSukien.TabIndex = 4
        Me.lbSoSukien.Text = "Đã xếp"
        Me.lbSoSukien.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbSoSukien.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tuần:"
        '
        'cmbTuanThu
        '
        Me.cmbTuanThu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuanThu.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbTuanThu.FormattingEnabled = True
        Me.cmbTuanThu.Location = New System.Drawing.Point(51, 6)
        Me.cmbTuanThu.Name = "cmbTuanThu"
        Me.cmbTuanThu.Size = New System.Drawing.Size(422, 21)
        Me.cmbTuanThu.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(255, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 15)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Đợt:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbLop)
        Me.Panel1.Controls.Add(Me.cmbKhoa)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cmbKhoaHoc)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cmbChuyenNganh)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cmbHe)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.cmbBoMon)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cmbTuanThu)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1370, 61)
        Me.Panel1.TabIndex = 17
        '
        'cmbLop
        '
        Me.cmbLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLop.Location = New System.Drawing.Point(971, 32)
        Me.cmbLop.Name = "cmbLop"
        Me.cmbLop.Properties.Separators.AddRange(New String() {","})
        Me.cmbLop.Size = New System.Drawing.Size(387, 20)
        Me.cmbLop.TabIndex = 27
        '
        'cmbKhoa
        '
        Me.cmbKhoa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbKhoa.FormattingEnabled = True
        Me.cmbKhoa.Location = New System.Drawing.Point(840, 6)
        Me.cmbKhoa.Name = "cmbKhoa"
        Me.cmbKhoa.Size = New System.Drawing.Size(518, 21)
        Me.cmbKhoa.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(935, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 15)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Lớp:"
        '
        'cmbKhoaHoc
        '
        Me.cmbKhoaHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoaHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbKhoaHoc.FormattingEnabled = True
        Me.cmbKhoaHoc.Location = New System.Drawing.Point(840, 31)
        Me.cmbKhoaHoc.Name = "cmbKhoaHoc"
        Me.cmbKhoaHoc.Size = New System.Drawing.Size(89, 21)
        Me.cmbKhoaHoc.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(797, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 15)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Khóa:"
        '
        'cmbChuyenNganh
        '
        Me.cmbChuyenNganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChuyenNganh.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbChuyenNganh.FormattingEnabled = True
        Me.cmbChuyenNganh.Location = New System.Drawing.Point(539, 31)
        Me.cmbChuyenNganh.Name = "cmbChuyenNganh"
        Me.cmbChuyenNganh.Size = New System.Drawing.Size(242, 21)
        Me.cmbChuyenNganh.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(478, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 15)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "C.Ngành:"
        '
        'cmbHe
        '
        Me.cmbHe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHe.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbHe.FormattingEnabled = True
        Me.cmbHe.Location = New System.Drawing.Point(539, 6)
        Me.cmbHe.Name = "cmbHe"
        Me.cmbHe.Size = New System.Drawing.Size(242, 21)
        Me.cmbHe.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(491, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Tên hệ:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(797, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 15)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Khoa:"
        '
        'cmbBoMon
        '
        Me.cmbBoMon.Location = New System.Drawing.Point(51, 30)
        Me.cmbBoMon.Name = "cmbBoMon"
        Me.cmbBoMon.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cmbBoMon.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbBoMon.Properties.Appearance.Options.UseBackColor = True
        Me.cmbBoMon.Properties.Appearance.Options.UseFont = True
        Me.cmbBoMon.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmbBoMon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBoMon.Size = New System.Drawing.Size(422, 22)
        Me.cmbBoMon.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Bộ môn:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.grcDanhSach)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 88)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1370, 428)
        Me.Panel2.TabIndex = 18
        '
        'ckHienThiTatCa
        '
        Me.ckHienThiTatCa.AutoSize = True
        Me.ckHienThiTatCa.Location = New System.Drawing.Point(479, 3)
        Me.ckHienThiTatCa.Name = "ckHienThiTatCa"
        Me.ckHienThiTatCa.Size = New System.Drawing.Size(100, 19)
        Me.ckHienThiTatCa.TabIndex = 19
        Me.ckHienThiTatCa.Text = "Hiển thị tất cả"
        Me.ckHienThiTatCa.UseVisualStyleBackColor = True
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(290, 2)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(183, 20)
        Me.luDot.TabIndex = 119
        '
        'SplashScreenManager
        '
        Me.SplashScreenManager.ClosingDelay = 500
        '
        'frmXepThoiKhoaBieuTinChi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 516)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.ckHienThiTatCa)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbNamHoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbSoSukien)
        Me.Controls.Add(Me.cmbHocKy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.KeyPreview = True
        Me.Name = "frmXepThoiKhoaBieuTinChi"
        Me.Text = "Xếp lịch học"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bgrvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.cmbLop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBoMon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
