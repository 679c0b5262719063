Partial Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.tsdKeHoachThiBoMon = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnTKBTuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.printTheoBoMon = New System.Windows.Forms.ToolStripMenuItem()
        Me.printTheoKhoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInThoiKhoaBieuTheoKhoa_PELRINO = New System.Windows.Forms.ToolStripMenuItem()
        Me.printToanTruong = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrintAllKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTkbTheoLopHanhChinhMauNgang = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoLopVALLALIN = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnThoiKhoaBieuChiTietVALLALIN = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInThoiKhoaBieuTheoLopTuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTKBTheoGiaoVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTkbTheoLopHanhChinh_DORRINOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTkbTheoLopHanhChinhCoSo_DORRINOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTkbTheoNgay = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInLichTuNgayDenNgay = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoGiaoVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTienDo = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoKhoaHoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoKhoaHoc_PRITELIX = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbImport_TKB = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTheoLop_MauTuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnKeHoachDaoTao = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnKeHoachDaoTaoLopVALLALIN = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTKBTheoKhoa_OBSADEX = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInTkbTheoLopHanhChinhMauMon_DORRINOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOBSATEC_ThoiKhoaBieuLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDangKyTuDong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbChucNang = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnKhoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnKiemTraLichTrung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnKiemTraLichBanPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnKiemTraLichBanLopHanhChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnLichMoPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnChuanHoaBuoiHoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnImportThoiKhoaBieu = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnReload = New System.Windows.Forms.ToolStripButton()
        Me.btnXepList = New System.Windows.Forms.ToolStripButton()
        Me.btnXepLichTheoPhong = New System.Windows.Forms.ToolStripButton()
        Me.btnXepLichTheoPhamVi = New System.Windows.Forms.ToolStripButton()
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
        Me.btnLANNONIA_TkbLopHanhChinh = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnThoat, Me.tsdKeHoachThiBoMon, Me.cmbChucNang, Me.btnReload, Me.btnXepList, Me.btnXepLichTheoPhong, Me.btnXepLichTheoPhamVi, Me.btnLuu})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(1448, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnThoat
        '
        Me.btnThoat.Image = My.Resources.Resources.record_16x16
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(57, 22)
        Me.btnThoat.Text = "Thoát"
        Me.btnThoat.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tsdKeHoachThiBoMon
        '
        Me.tsdKeHoachThiBoMon.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTKBTuan, Me.printTheoBoMon, Me.printTheoKhoa, Me.btnInThoiKhoaBieuTheoKhoa_PELRINO, Me.printToanTruong, Me.btnPrintAllKy, Me.btnInTheoLop, Me.btnInTkbTheoLopHanhChinhMauNgang, Me.btnInTheoLopVALLALIN, Me.btnThoiKhoaBieuChiTietVALLALIN, Me.btnInThoiKhoaBieuTheoLopTuan, Me.btnInTKBTheoGiaoVien, Me.btnInTkbTheoLopHanhChinh_DORRINOR, Me.btnInTkbTheoLopHanhChinhCoSo_DORRINOR, Me.btnInTkbTheoNgay, Me.btnInLichTuNgayDenNgay, Me.btnInTheoPhong, Me.btnInTheoGiaoVien, Me.btnInTienDo, Me.btnInTheoKhoaHoc, Me.btnInTheoKhoaHoc_PRITELIX, Me.cmbImport_TKB, Me.btnInTheoLop_MauTuan, Me.btnKeHoachDaoTao, Me.btnKeHoachDaoTaoLopVALLALIN, Me.btnInTKBTheoKhoa_OBSADEX, Me.btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX, Me.btnInTkbTheoLopHanhChinhMauMon_DORRINOR, Me.btnLANNONIA_TkbLopHanhChinh, Me.btnOBSATEC_ThoiKhoaBieuLop, Me.btnDangKyTuDong})
        Me.tsdKeHoachThiBoMon.Image = My.Resources.Resources.print_16x16
        Me.tsdKeHoachThiBoMon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdKeHoachThiBoMon.Name = "tsdKeHoachThiBoMon"
        Me.tsdKeHoachThiBoMon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsdKeHoachThiBoMon.Size = New System.Drawing.Size(46, 22)
        Me.tsdKeHoachThiBoMon.Text = "In"
        Me.tsdKeHoachThiBoMon.ToolTipText = "In"
        '
        'btnTKBTuan
        '
        Me.btnTKBTuan.Name = "btnTKBTuan"
        Me.btnTKBTuan.Size = New System.Drawing.Size(257, 22)
        Me.btnTKBTuan.Text = "In TKB tuần "
        '
        'printTheoBoMon
        '
        Me.printTheoBoMon.Name = "printTheoBoMon"
        Me.printTheoBoMon.Size = New System.Drawing.Size(257, 22)
        Me.printTheoBoMon.Text = "In theo bộ môn"
        '
        'printTheoKhoa
        '
        Me.printTheoKhoa.Name = "printTheoKhoa"
        Me.printTheoKhoa.Size = New System.Drawing.Size(257, 22)
        Me.printTheoKhoa.Text = "In theo khoa"
        '
        'btnInThoiKhoaBieuTheoKhoa_PELRINO
        '
        Me.btnInThoiKhoaBieuTheoKhoa_PELRINO.Name = "btnInThoiKhoaBieuTheoKhoa_PELRINO"
        Me.btnInThoiKhoaBieuTheoKhoa_PELRINO.Size = New System.Drawing.Size(257, 22)
        Me.btnInThoiKhoaBieuTheoKhoa_PELRINO.Text = "In theo khoa (mẫu ngang)"
        '
        'printToanTruong
        '
        Me.printToanTruong.Name = "printToanTruong"
        Me.printToanTruong.Size = New System.Drawing.Size(257, 22)
        Me.printToanTruong.Text = "In toàn trường"
        '
        'btnPrintAllKy
        '
        Me.btnPrintAllKy.Name = "btnPrintAllKy"
        Me.btnPrintAllKy.Size = New System.Drawing.Size(257, 22)
        Me.btnPrintAllKy.Text = "In toàn trường cả kỳ"
        '
        'btnInTheoLop
        '
        Me.btnInTheoLop.Name = "btnInTheoLop"
        Me.btnInTheoLop.Size = New System.Drawing.Size(257, 22)
        Me.btnInTheoLop.Text = "In theo lớp"
        '
        'btnInTkbTheoLopHanhChinhMauNgang
        '
        Me.btnInTkbTheoLopHanhChinhMauNgang.Name = "btnInTkbTheoLopHanhChinhMauNgang"
        Me.btnInTkbTheoLopHanhChinhMauNgang.Size = New System.Drawing.Size(257, 22)
        Me.btnInTkbTheoLopHanhChinhMauNgang.Text = "In theo lớp (mẫu ngang)"
        '
        'btnInTheoLopVALLALIN
        '
        Me.btnInTheoLopVALLALIN.Name = "btnInTheoLopVALLALIN"
        Me.btnInTheoLopVALLALIN.Size = New System.Drawing.Size(257, 22)
        Me.btnInTheoLopVALLALIN.Tag = "IXNOREX"
        Me.btnInTheoLopVALLALIN.Text = "In theo lớp (VALLALIN)"
        '
        'btnThoiKhoaBieuChiTietVALLALIN
        '
        Me.btnThoiKhoaBieuChiTietVALLALIN.Name = "btnThoiKhoaBieuChiTietVALLALIN"
        Me.btnThoiKhoaBieuChiTietVALLALIN.Size = New System.Drawing.Size(257, 22)
        Me.btnThoiKhoaBieuChiTietVALLALIN.Tag = "IXNOREX"
        Me.btnThoiKhoaBieuChiTietVALLALIN.Text = "In theo lớp chi tiết (VALLALIN)"
        '
        'btnInThoiKhoaBieuTheoLopTuan
        '
        Me.btnInThoiKhoaBieuTheoLopTuan.Name = "btnInThoiKhoaBieuTheoLopTuan"
        Me.btnInThoiKhoaBieuTheoLopTuan.Size = New System.Drawing.Size(257, 22)
        Me.btnInThoiKhoaBieuTheoLopTuan.Tag = "ALTAREN,VELDELIA"
        Me.btnInThoiKhoaBieuTheoLopTuan.Text = "In theo lớp- từng tuần"
        '
        'btnInTKBTheoGiaoVien
        '
        Me.btnInTKBTheoGiaoVien.Name = "btnInTKBTheoGiaoVien"
        Me.btnInTKBTheoGiaoVien.Size = New System.Drawing.Size(257, 22)
        Me.btnInTKBTheoGiaoVien.Tag = "VELDELIA"
        Me.btnInTKBTheoGiaoVien.Text = "In theo giáo viên (tuần thứ)"
        '
        'btnInTkbTheoLopHanhChinh_DORRINOR
        '
        Me.btnInTkbTheoLopHanhChinh_DORRINOR.Name = "btnInTkbTheoLopHanhChinh_DORRINOR"
        Me.btnInTkbTheoLopHanhChinh_DORRINOR.Size = New System.Drawing.Size(257, 22)
        Me.btnInTkbTheoLopHanhChinh_DORRINOR.Tag = "VELDELIA"
        Me.btnInTkbTheoLopHanhChinh_DORRINOR.Text = "In theo lớp hành chính (tuần thứ)"
        '
        'btnInTkbTheoLopHanhChinhCoSo_DORRINOR
        '
        Me.btnInTkbTheoLopHanhChinhCoSo_DORRINOR.Name = "btnInTkbTheoLopHanhChinhCoSo_DORRINOR"
        Me.btnInTkbTheoLopHanhChinhCoSo_DORRINOR.Size = New System.Drawing.Size(257, 22)
        Me.btnInTkbTheoLopHanhChinhCoSo_DORRINOR.Tag = "VELDELIA"
        Me.btnInTkbTheoLopHanhChinhCoSo_DORRINOR.Text = "In theo cơ sở (tuần thứ)"
        '
        'btnInTkbTheoNgay
        '
        Me.btnInTkbTheoNgay.Name = "btnInTkbTheoNgay"
        Me.btnInTkbTheoNgay.Size = New System.Drawing.Size(257, 22)
        Me.btnInTkbTheoNgay.Text = "In theo ngày"
        '
        'btnInLichTuNgayDenNgay
        '
        Me.btnInLichTuNgayDenNgay.Name = "btnInLichTuNgayDenNgay"
        Me.btnInLichTuNgayDenNgay.Size = New System.Drawing.Size(257, 22)
        Me.btnInLichTuNgayDenNgay.Text = "In theo từ ngày đến ngày"
        '
        'btnInTheoPhong
        '
        Me.btnInTheoPhong.Name = "btnInTheoPhong"
        Me.btnInTheoPhong.Size = New System.Drawing.Size(257, 22)
        Me.btnInTheoPhong.Text = "In theo phòng"
        '
        'btnInTheoGiaoVien
        '
        Me.btnInTheoGiaoVien.Name = "btnInTheoGiaoVien"
        Me.btnInTheoGiaoVien.Size = New System.Drawing.Size(257, 22)
        Me.btnInTheoGiaoVien.Text = "In theo giáo viên"
        '
        'btnInTienDo
        '
        Me.btnInTienDo.Name = "btnInTienDo"
        Me.btnInTienDo.Size = New System.Drawing.Size(257, 22)
        Me.btnInTienDo.Text = "In tiến độ đào tạo"
        '
        'btnInTheoKhoaHoc
        '
        Me.btnInTheoKhoaHoc.Name = "btnInTheoKhoaHoc"
        Me.btnInTheoKhoaHoc.Size = New System.Drawing.Size(257, 22)
        Me.btnInTheoKhoaHoc.Tag = "RENLANOR"
        Me.btnInTheoKhoaHoc.Text = "In theo khóa học"
        '
        'btnInTheoKhoaHoc_PRITELIX
        '
        Me.btnInTheoKhoaHoc_PRITELIX.Name = "btnInTheoKhoaHoc_PRITELIX"
        Me.btnInTheoKhoaHoc_PRITELIX.Size = New System.Drawing.Size(257, 22)
        Me.btnInTheoKhoaHoc_PRITELIX.Tag = "PRITELIX"
        Me.btnInTheoKhoaHoc_PRITELIX.Text = "In theo khóa học (bản ngang)"
        '
        'cmbImport_TKB
        '
        Me.cmbImport_TKB.Name = "cmbImport_TKB"
        Me.cmbImport_TKB.Size = New System.Drawing.Size(257, 22)
        Me.cmbImport_TKB.Text = "Import TKB"
        '
        'btnInTheoLop_MauTuan
        '
        Me.btnInTheoLop_MauTuan.Name = "btnInTheoLop_MauTuan"
        Me.btnInTheoLop_MauTuan.Size = New System.Drawing.Size(257, 22)
        Me.btnInTheoLop_MauTuan.Tag = "BRILERIX"
        Me.btnInTheoLop_MauTuan.Text = "In theo lớp (Mẫu tuần)"
        '
        'btnKeHoachDaoTao
        '
        Me.btnKeHoachDaoTao.Name = "btnKeHoachDaoTao"
        Me.btnKeHoachDaoTao.Size = New System.Drawing.Size(257, 22)
        Me.btnKeHoachDaoTao.Tag = "PELRINO"
        Me.btnKeHoachDaoTao.Text = "Kế hoạch đào tạo (VALLALIN)"
        '
        'btnKeHoachDaoTaoLopVALLALIN
        '
        Me.btnKeHoachDaoTaoLopVALLALIN.Name = "btnKeHoachDaoTaoLopVALLALIN"
        Me.btnKeHoachDaoTaoLopVALLALIN.Size = New System.Drawing.Size(257, 22)
        Me.btnKeHoachDaoTaoLopVALLALIN.Tag = "PELRINO"
        Me.btnKeHoachDaoTaoLopVALLALIN.Text = "Kế hoạch đào tạo lớp (VALLALIN)"
        '
        'btnInTKBTheoKhoa_OBSADEX
        '
        Me.btnInTKBTheoKhoa_OBSADEX.Name = "btnInTKBTheoKhoa_OBSADEX"
        Me.btnInTKBTheoKhoa_OBSADEX.Size = New System.Drawing.Size(257, 22)
        Me.btnInTKBTheoKhoa_OBSADEX.Tag = "OBSADEX"
        Me.btnInTKBTheoKhoa_OBSADEX.Text = "In theo khóa học"
        '
        'btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX
        '
        Me.btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX.Name = "btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX"
        Me.btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX.Size = New System.Drawing.Size(257, 22)
        Me.btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX.Tag = "PRIVIDEX"
        Me.btnInTkbTheoLopHanhChinhMauTuan_PRIVIDEX.Text = "In theo lớp hành chính (theo tuần)"
        '
        'btnInTkbTheoLopHanhChinhMauMon_DORRINOR
        '
        Me.btnInTkbTheoLopHanhChinhMauMon_DORRINOR.Name = "btnInTkbTheoLopHanhChinhMauMon_DORRINOR"
        Me.btnInTkbTheoLopHanhChinhMauMon_DORRINOR.Size = New System.Drawing.Size(257, 22)
        Me.btnInTkbTheoLopHanhChinhMauMon_DORRINOR.Tag = "PRIVIDEX"
        Me.btnInTkbTheoLopHanhChinhMauMon_DORRINOR.Text = "In theo lớp hành chính (theo môn)"
        '
        'btnOBSATEC_ThoiKhoaBieuLop
        '
        Me.btnOBSATEC_ThoiKhoaBieuLop.Name = "btnOBSATEC_ThoiKhoaBieuLop"
        Me.btnOBSATEC_ThoiKhoaBieuLop.Size = New System.Drawing.Size(257, 22)
        Me.btnOBSATEC_ThoiKhoaBieuLop.Tag = "OBSATEC"
        Me.btnOBSATEC_ThoiKhoaBieuLop.Text = "In theo lớp hành chính"
        '
        'btnDangKyTuDong
        '
        Me.btnDangKyTuDong.Name = "btnDangKyTuDong"
        Me.btnDangKyTuDong.Size = New System.Drawing.Size(257, 22)
        Me.btnDangKyTuDong.Text = "Đăng ký tự động"
        '
        'cmbChucNang
        '
        Me.cmbChucNang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnKhoa, Me.mnKiemTraLichTrung, Me.mnKiemTraLichBanPhong, Me.mnKiemTraLichBanLopHanhChinh, Me.mnLichMoPhong, Me.mnChuanHoaBuoiHoc, Me.mnImportThoiKhoaBieu})
        Me.cmbChucNang.Image = My.Resources.Resources.listbullets_16x16
        Me.cmbChucNang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmbChucNang.Name = "cmbChucNang"
        Me.cmbChucNang.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbChucNang.Size = New System.Drawing.Size(94, 22)
        Me.cmbChucNang.Text = "Chức năng"
        '
        'mnKhoa
        '
        Me.mnKhoa.Image = My.Resources.Resources.DangNhap
        Me.mnKhoa.Name = "mnKhoa"
        Me.mnKhoa.Size = New System.Drawing.Size(223, 22)
        Me.mnKhoa.Text = "Khoá"
        '
        'mnKiemTraLichTrung
        '
        Me.mnKiemTraLichTrung.Image = My.Resources.Resources.design_16x16
        Me.mnKiemTraLichTrung.Name = "mnKiemTraLichTrung"
        Me.mnKiemTraLichTrung.Size = New System.Drawing.Size(223, 22)
        Me.mnKiemTraLichTrung.Text = "Kiểm tra lịch trùng"
        '
        'mnKiemTraLichBanPhong
        '
        Me.mnKiemTraLichBanPhong.Image = My.Resources.Resources.design_16x16
        Me.mnKiemTraLichBanPhong.Name = "mnKiemTraLichBanPhong"
        Me.mnKiemTraLichBanPhong.Size = New System.Drawing.Size(223, 22)
        Me.mnKiemTraLichBanPhong.Text = "Kiểm tra lịch phòng"
        '
        'mnKiemTraLichBanLopHanhChinh
        '
        Me.mnKiemTraLichBanLopHanhChinh.Image = My.Resources.Resources.design_16x16
        Me.mnKiemTraLichBanLopHanhChinh.Name = "mnKiemTraLichBanLopHanhChinh"
        Me.mnKiemTraLichBanLopHanhChinh.Size = New System.Drawing.Size(223, 22)
        Me.mnKiemTraLichBanLopHanhChinh.Text = "Kiểm tra lịch lớp hành chính"
        '
        'mnLichMoPhong
        '
        Me.mnLichMoPhong.Image = My.Resources.Resources.conditionalformatting_16x16
        Me.mnLichMoPhong.Name = "mnLichMoPhong"
        Me.mnLichMoPhong.Size = New System.Drawing.Size(223, 22)
        Me.mnLichMoPhong.Text = "Lịch mở phòng"
        '
        'mnChuanHoaBuoiHoc
        '
        Me.mnChuanHoaBuoiHoc.Image = My.Resources.Resources.bringforward_16x16
        Me.mnChuanHoaBuoiHoc.Name = "mnChuanHoaBuoiHoc"
        Me.mnChuanHoaBuoiHoc.Size = New System.Drawing.Size(223, 22)
        Me.mnChuanHoaBuoiHoc.Text = "Chuẩn hoá buổi học"
        Me.mnChuanHoaBuoiHoc.Visible = False
        '
        'mnImportThoiKhoaBieu
        '
        Me.mnImportThoiKhoaBieu.Image = My.Resources.Resources.opendoc_16x16
        Me.mnImportThoiKhoaBieu.Name = "mnImportThoiKhoaBieu"
        Me.mnImportThoiKhoaBieu.Size = New System.Drawing.Size(223, 22)
        Me.mnImportThoiKhoaBieu.Text = "Import thời khoá biểu"
        '
        'btnReload
        '
        Me.btnReload.Image = My.Resources.Resources.refresh_16x16
        Me.btnReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(81, 22)
        Me.btnReload.Text = "Tải dữ liệu"
        Me.btnReload.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnXepList
        '
        Me.btnXepList.Image = My.Resources.Resources.productcomparisons_16x16
        Me.btnXepList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXepList.Name = "btnXepList"
        Me.btnXepList.Size = New System.Drawing.Size(131, 22)
        Me.btnXepList.Text = "Xếp theo danh sách"
        Me.btnXepList.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnXepLichTheoPhong
        '
        Me.btnXepLichTheoPhong.Image = My.Resources.Resources.productcomparisons_16x16
        Me.btnXepLichTheoPhong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXepLichTheoPhong.Name = "btnXepLichTheoPhong"
        Me.btnXepLichTheoPhong.Size = New System.Drawing.Size(112, 22)
        Me.btnXepLichTheoPhong.Text = "Xếp theo phòng"
        Me.btnXepLichTheoPhong.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnXepLichTheoPhamVi
        '
        Me.btnXepLichTheoPhamVi.Image = My.Resources.Resources.productcomparisons_16x16
        Me.btnXepLichTheoPhamVi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXepLichTheoPhamVi.Name = "btnXepLichTheoPhamVi"
        Me.btnXepLichTheoPhamVi.Size = New System.Drawing.Size(140, 22)
        Me.btnXepLichTheoPhamVi.Text = "Xếp theo lớp phạm vi"
        Me.btnXepLichTheoPhamVi.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnLuu
        '
        Me.btnLuu.Image = My.Resources.Resources.save_16x16
        Me.btnLuu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(47, 22)
        Me.btnLuu.Text = "Lưu"
        Me.btnLuu.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnLuu.Visible = False
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.bgrvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit1, Me.RepositoryItemMemoEdit2, Me.RepositoryItemMemoEdit3, Me.RepositoryItemMemoEdit4, Me.RepositoryItemMemoEdit5, Me.RepositoryItemMemoEdit6})
        Me.grcDanhSach.Size = New System.Drawing.Size(1448, 428)
        Me.grcDanhSach.TabIndex = 2
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.bgrvDanhSach, Me.grvDanhSach})
        '
        'bgrvDanhSach
        '
        Me.bgrvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.SegoeUI, Me.GridBand1, Me.bandMoLop})
        Me.bgrvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colID_mon, Me.colKyHieu, Me.colTenMon, Me.colTenLop, Me.colGiaoVien, Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.BandedGridColumn12, Me.colNhomTH, Me.colID_lop_tc})
        Me.bgrvDanhSach.DetailHeight = 303
        Me.bgrvDanhSach.GridControl = Me.grcDanhSach
        Me.bgrvDanhSach.GroupPanelText = "Kéo, thả một hoặc nhiều cột để nhóm"
        Me.bgrvDanhSach.Name = "bgrvDanhSach"
        Me.bgrvDanhSach.OptionsBehavior.Editable = False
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
        Me.SegoeUI.Width = 64
        '
        'colID_mon
        '
        Me.colID_mon.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_mon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_mon.Caption = "ID_mon"
        Me.colID_mon.FieldName = "ID_mon"
        Me.colID_mon.MinWidth = 17
        Me.colID_mon.Name = "colID_mon"
        Me.colID_mon.Width = 64
        '
        'colKyHieu
        '
        Me.colKyHieu.AppearanceHeader.Options.UseTextOptions = True
        Me.colKyHieu.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKyHieu.Caption = "Mã học phần"
        Me.colKyHieu.FieldName = "Ky_hieu"
        Me.colKyHieu.MinWidth = 17
        Me.colKyHieu.Name = "colKyHieu"
        Me.colKyHieu.Tag = "ID_mon"
        Me.colKyHieu.Width = 64
        '
        'colTenMon
        '
        Me.colTenMon.AppearanceHeader.Options.UseTextOptions = True
        Me.colTenMon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTenMon.Caption = "Tên học phần"
        Me.colTenMon.FieldName = "Ten_mon"
        Me.colTenMon.MinWidth = 17
        Me.colTenMon.Name = "colTenMon"
        Me.colTenMon.Tag = "ID_mon"
        Me.colTenMon.Visible = True
        Me.colTenMon.Width = 64
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn11.Caption = "Là môn chung"
        Me.BandedGridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BandedGridColumn11.FieldName = "isMonChung"
        Me.BandedGridColumn11.MinWidth = 17
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        Me.BandedGridColumn11.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn11.Tag = "ID_lop_tc"
        Me.BandedGridColumn11.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.BandedGridColumn11.Width = 64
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
        Me.GridBand1.Width = 256
        '
        'colTenLop
        '
        Me.colTenLop.AppearanceCell.Options.UseTextOptions = True
        Me.colTenLop.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTenLop.AppearanceHeader.Options.UseTextOptions = True
        Me.colTenLop.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTenLop.Caption = "Tên lớp"
        Me.colTenLop.FieldName = "Ten_lop_tc"
        Me.colTenLop.MinWidth = 17
        Me.colTenLop.Name = "colTenLop"
        Me.colTenLop.Tag = "ID_lop_tc"
        Me.colTenLop.Visible = True
        Me.colTenLop.Width = 64
        '
        'colNhomTH
        '
        Me.colNhomTH.AppearanceHeader.Options.UseTextOptions = True
        Me.colNhomTH.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhomTH.Caption = "Nhóm TH"
        Me.colNhomTH.FieldName = "Nhom_th"
        Me.colNhomTH.MinWidth = 17
        Me.colNhomTH.Name = "colNhomTH"
        Me.colNhomTH.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colNhomTH.Tag = "ID_lop_tc"
        Me.colNhomTH.Visible = True
        Me.colNhomTH.Width = 64
        '
        'colGiaoVien
        '
        Me.colGiaoVien.AppearanceHeader.Options.UseTextOptions = True
        Me.colGiaoVien.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGiaoVien.Caption = "Giáo viên"
        Me.colGiaoVien.FieldName = "Ho_ten"
        Me.colGiaoVien.MinWidth = 17
        Me.colGiaoVien.Name = "colGiaoVien"
        Me.colGiaoVien.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colGiaoVien.Tag = "ID_lop_tc"
        Me.colGiaoVien.Visible = True
        Me.colGiaoVien.Width = 64
        '
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn8.Caption = "Số buổi / tuần"
        Me.BandedGridColumn8.FieldName = "So_buoi_tuan"
        Me.BandedGridColumn8.MinWidth = 17
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn8.Tag = "ID_lop_tc"
        Me.BandedGridColumn8.Width = 64
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn9.Caption = "Còn lại"
        Me.BandedGridColumn9.FieldName = "Con_lai"
        Me.BandedGridColumn9.MinWidth = 17
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn9.Tag = "ID_lop_tc"
        Me.BandedGridColumn9.Visible = True
        Me.BandedGridColumn9.Width = 64
        '
        'BandedGridColumn12
        '
        Me.BandedGridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn12.Caption = "Danh sách lớp"
        Me.BandedGridColumn12.FieldName = "Ten_lop"
        Me.BandedGridColumn12.MinWidth = 17
        Me.BandedGridColumn12.Name = "BandedGridColumn12"
        Me.BandedGridColumn12.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn12.Tag = "ID_lop_tc"
        Me.BandedGridColumn12.Width = 64
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn10.Caption = "ID_dts"
        Me.BandedGridColumn10.FieldName = "ID_dts"
        Me.BandedGridColumn10.MinWidth = 17
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        Me.BandedGridColumn10.Tag = "ID_lop_tc"
        Me.BandedGridColumn10.Width = 64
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
        Me.bandMoLop.Width = 448
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn1.Caption = "Thứ 2"
        Me.BandedGridColumn1.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.BandedGridColumn1.FieldName = "Thu_0"
        Me.BandedGridColumn1.MinWidth = 17
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn1.Visible = True
        Me.BandedGridColumn1.Width = 64
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn2.Caption = "Thứ 3"
        Me.BandedGridColumn2.ColumnEdit = Me.RepositoryItemMemoEdit2
        Me.BandedGridColumn2.FieldName = "Thu_1"
        Me.BandedGridColumn2.MinWidth = 17
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn2.Visible = True
        Me.BandedGridColumn2.Width = 64
        '
        'RepositoryItemMemoEdit2
        '
        Me.RepositoryItemMemoEdit2.Name = "RepositoryItemMemoEdit2"
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn3.Caption = "Thứ 4"
        Me.BandedGridColumn3.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.BandedGridColumn3.FieldName = "Thu_2"
        Me.BandedGridColumn3.MinWidth = 17
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn3.Visible = True
        Me.BandedGridColumn3.Width = 64
        '
        'RepositoryItemMemoEdit3
        '
        Me.RepositoryItemMemoEdit3.Name = "RepositoryItemMemoEdit3"
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.Caption = "Thứ 5"
        Me.BandedGridColumn4.ColumnEdit = Me.RepositoryItemMemoEdit4
        Me.BandedGridColumn4.FieldName = "Thu_3"
        Me.BandedGridColumn4.MinWidth = 17
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn4.Visible = True
        Me.BandedGridColumn4.Width = 64
        '
        'RepositoryItemMemoEdit4
        '
        Me.RepositoryItemMemoEdit4.Name = "RepositoryItemMemoEdit4"
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn5.Caption = "Thứ 6"
        Me.BandedGridColumn5.ColumnEdit = Me.RepositoryItemMemoEdit5
        Me.BandedGridColumn5.FieldName = "Thu_4"
        Me.BandedGridColumn5.MinWidth = 17
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn5.Visible = True
        Me.BandedGridColumn5.Width = 64
        '
        'RepositoryItemMemoEdit5
        '
        Me.RepositoryItemMemoEdit5.Name = "RepositoryItemMemoEdit5"
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn6.Caption = "Thứ 7"
        Me.BandedGridColumn6.ColumnEdit = Me.RepositoryItemMemoEdit6
        Me.BandedGridColumn6.FieldName = "Thu_5"
        Me.BandedGridColumn6.MinWidth = 17
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn6.Visible = True
        Me.BandedGridColumn6.Width = 64
        '
        'RepositoryItemMemoEdit6
        '
        Me.RepositoryItemMemoEdit6.Name = "RepositoryItemMemoEdit6"
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn7.Caption = "Chủ nhật"
        Me.BandedGridColumn7.ColumnEdit = Me.RepositoryItemMemoEdit6
        Me.BandedGridColumn7.FieldName = "Thu_6"
        Me.BandedGridColumn7.MinWidth = 17
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn7.Visible = True
        Me.BandedGridColumn7.Width = 64
        '
        'colID_lop_tc
        '
        Me.colID_lop_tc.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_lop_tc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_lop_tc.Caption = "BandedGridColumn13"
        Me.colID_lop_tc.FieldName = "ID_lop_tc"
        Me.colID_lop_tc.MinWidth = 17
        Me.colID_lop_tc.Name = "colID_lop_tc"
        Me.colID_lop_tc.Tag = "ID_mon"
        Me.colID_lop_tc.Width = 64
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6})
        Me.grvDanhSach.DetailHeight = 303
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupPanelText = "Kéo, thả một hoặc nhiều cột để nhóm"
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsView.AllowCellMerge = True
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.FieldName = "ID_mon"
        Me.GridColumn1.MinWidth = 17
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Width = 64
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Tên học phần"
        Me.GridColumn2.FieldName = "Ten_mon"
        Me.GridColumn2.MinWidth = 17
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        Me.GridColumn2.Width = 64
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Chi tiết số lượng"
        Me.GridColumn3.FieldName = "Chi_tiet_so_luong"
        Me.GridColumn3.MinWidth = 17
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 64
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Mã học phần"
        Me.GridColumn4.FieldName = "Ky_hieu"
        Me.GridColumn4.MinWidth = 17
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        Me.GridColumn4.Width = 64
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Dự kiến"
        Me.GridColumn5.FieldName = "Du_doan"
        Me.GridColumn5.MinWidth = 17
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        Me.GridColumn5.Width = 64
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Thực mở"
        Me.GridColumn6.FieldName = "Thuc_mo"
        Me.GridColumn6.MinWidth = 17
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        Me.GridColumn6.Width = 64
        '
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(153, 3)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(75, 21)
        Me.cmbNamHoc.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(98, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Năm học:"
        '
        'cmbHocKy
        '
        Me.cmbHocKy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHocKy.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbHocKy.FormattingEnabled = True
        Me.cmbHocKy.Location = New System.Drawing.Point(49, 3)
        Me.cmbHocKy.Name = "cmbHocKy"
        Me.cmbHocKy.Size = New System.Drawing.Size(43, 21)
        Me.cmbHocKy.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Học kỳ:"
        '
        'lbSoSukien
        '
        Me.lbSoSukien.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbSoSukien.AutoSize = True
        Me.lbSoSukien.ForeColor = System.Drawing.Color.Red
        Me.lbSoSukien.Location = New System.Drawing.Point(551, 6)
        Me.lbSoSukien.Name = "lbSoSukien"
        Me.lbSoSukien.Size = New System.Drawing.Size(42, 13)
        Me.lbSoSukien.TabIndex = 4
        Me.lbSoSukien.Text = "Đã xếp"
        Me.lbSoSukien.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbSoSukien.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tuần:"
        '
        'cmbTuanThu
        '
        Me.cmbTuanThu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuanThu.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbTuanThu.FormattingEnabled = True
        Me.cmbTuanThu.Location = New System.Drawing.Point(49, 3)
        Me.cmbTuanThu.Name = "cmbTuanThu"
        Me.cmbTuanThu.Size = New System.Drawing.Size(357, 21)
        Me.cmbTuanThu.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(240, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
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
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1448, 53)
        Me.Panel1.TabIndex = 17
        '
        'cmbLop
        '
        Me.cmbLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLop.Location = New System.Drawing.Point(832, 28)
        Me.cmbLop.Name = "cmbLop"
        Me.cmbLop.Properties.Separators.AddRange(New String() {","})
        Me.cmbLop.Size = New System.Drawing.Size(607, 20)
        Me.cmbLop.TabIndex = 27
        '
        'cmbKhoa
        '
        Me.cmbKhoa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbKhoa.FormattingEnabled = True
        Me.cmbKhoa.Location = New System.Drawing.Point(720, 3)
        Me.cmbKhoa.Name = "cmbKhoa"
        Me.cmbKhoa.Size = New System.Drawing.Size(719, 21)
        Me.cmbKhoa.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(801, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Lớp:"
        '
        'cmbKhoaHoc
        '
        Me.cmbKhoaHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoaHoc.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbKhoaHoc.FormattingEnabled = True
        Me.cmbKhoaHoc.Location = New System.Drawing.Point(720, 27)
        Me.cmbKhoaHoc.Name = "cmbKhoaHoc"
        Me.cmbKhoaHoc.Size = New System.Drawing.Size(77, 21)
        Me.cmbKhoaHoc.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(683, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Khóa:"
        '
        'cmbChuyenNganh
        '
        Me.cmbChuyenNganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChuyenNganh.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbChuyenNganh.FormattingEnabled = True
        Me.cmbChuyenNganh.Location = New System.Drawing.Point(462, 27)
        Me.cmbChuyenNganh.Name = "cmbChuyenNganh"
        Me.cmbChuyenNganh.Size = New System.Drawing.Size(208, 21)
        Me.cmbChuyenNganh.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(410, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "C.Ngành:"
        '
        'cmbHe
        '
        Me.cmbHe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHe.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbHe.FormattingEnabled = True
        Me.cmbHe.Location = New System.Drawing.Point(462, 3)
        Me.cmbHe.Name = "cmbHe"
        Me.cmbHe.Size = New System.Drawing.Size(208, 21)
        Me.cmbHe.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(419, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Tên hệ:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(683, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Khoa:"
        '
        'cmbBoMon
        '
        Me.cmbBoMon.Location = New System.Drawing.Point(49, 28)
        Me.cmbBoMon.Name = "cmbBoMon"
        Me.cmbBoMon.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cmbBoMon.Properties.Appearance.Options.UseBackColor = True
        Me.cmbBoMon.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmbBoMon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBoMon.Size = New System.Drawing.Size(357, 20)
        Me.cmbBoMon.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Bộ môn:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.grcDanhSach)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 78)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1448, 428)
        Me.Panel2.TabIndex = 18
        '
        'ckHienThiTatCa
        '
        Me.ckHienThiTatCa.AutoSize = True
        Me.ckHienThiTatCa.BackColor = System.Drawing.Color.Transparent
        Me.ckHienThiTatCa.Location = New System.Drawing.Point(413, 5)
        Me.ckHienThiTatCa.Name = "ckHienThiTatCa"
        Me.ckHienThiTatCa.Size = New System.Drawing.Size(93, 17)
        Me.ckHienThiTatCa.TabIndex = 19
        Me.ckHienThiTatCa.Text = "Hiển thị tất cả"
        Me.ckHienThiTatCa.UseVisualStyleBackColor = False
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(272, 3)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = ""
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(134, 20)
        Me.luDot.TabIndex = 119
        '
        'btnLANNONIA_TkbLopHanhChinh
        '
        Me.btnLANNONIA_TkbLopHanhChinh.Name = "btnLANNONIA_TkbLopHanhChinh"
        Me.btnLANNONIA_TkbLopHanhChinh.Size = New System.Drawing.Size(257, 22)
        Me.btnLANNONIA_TkbLopHanhChinh.Tag = "LANNONIA"
        Me.btnLANNONIA_TkbLopHanhChinh.Text = "In theo lớp hành chính"
        '
        'frmXepThoiKhoaBieuTinChiVALLALIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1448, 506)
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
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.KeyPreview = True
        Me.Name = "frmXepThoiKhoaBieuTinChiVALLALIN"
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
