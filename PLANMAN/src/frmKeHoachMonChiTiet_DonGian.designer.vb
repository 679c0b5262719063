Partial Class frmKeHoachMonChiTiet_DonGian
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeHoachMonChiTiet_DonGian))
        Me.btnMnTachLop = New DevExpress.XtraBars.BarButtonItem()
        Me.barXoaMonHocBoSung = New DevExpress.XtraBars.BarButtonItem()
        Me.barChonMon = New DevExpress.XtraBars.BarButtonItem()
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoSuKienChoLopChiDinh = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoLopTcChiDinhKhongTienDo = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoLopTcChiDinh = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoLopTcToanBo = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubTaoLopTC = New DevExpress.XtraBars.BarSubItem()
        Me.barXoaTatCaLopTcTheoLopChiDinh = New DevExpress.XtraBars.BarButtonItem()
        Me.barXoaTatCaLopTc = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubXoa = New DevExpress.XtraBars.BarSubItem()
        Me.btnMnXoaMon = New DevExpress.XtraBars.BarButtonItem()
        Me.barLuu = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaoMoi = New DevExpress.XtraBars.BarButtonItem()
        Me.barMo = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barSubBoiMau = New DevExpress.XtraBars.BarSubItem()
        Me.barSubExcel = New DevExpress.XtraBars.BarSubItem()
        Me.barXuatExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.barThoat = New DevExpress.XtraBars.BarButtonItem()
        Me.barLog = New DevExpress.XtraBars.BarButtonItem()
        Me.barBoiMauMonDaTaoLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.barBoiMauCacMonDaCoDiem = New DevExpress.XtraBars.BarButtonItem()
        Me.barBoiMauCacLopGhep = New DevExpress.XtraBars.BarButtonItem()
        Me.barXoaBoiMau = New DevExpress.XtraBars.BarButtonItem()
        Me.barImportExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.barTaiMauCapNhatLopGhep = New DevExpress.XtraBars.BarButtonItem()
        Me.barCapNhatLopGhep = New DevExpress.XtraBars.BarButtonItem()
        Me.barSaoChepKeHoach = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubIn = New DevExpress.XtraBars.BarSubItem()
        Me.barKeHoachGiangDayNamHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.barKeHoachGiangDayBoMon = New DevExpress.XtraBars.BarButtonItem()
        Me.barKeHoachGiangDayBoMonGroupCanBo = New DevExpress.XtraBars.BarButtonItem()
        Me.barSubChucNangKhac = New DevExpress.XtraBars.BarSubItem()
        Me.barThietLapCacTruongThongTinSuDung = New DevExpress.XtraBars.BarButtonItem()
        Me.barThietLapThongTinTongTiet = New DevExpress.XtraBars.BarButtonItem()
        Me.barThietLapThongTinThanhPhanMon = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnMnChonMonHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnChonMonHocTuDong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnTaoLopTinChiChoLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGhepLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaGhepLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoLyThuyet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoThucHanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoTc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoLopLT = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhapSoLopTH = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepKeHoachMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhoa = New DevExpress.XtraBars.BarCheckItem()
        Me.btnMoKhoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoLop = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem4 = New DevExpress.XtraBars.BarSubItem()
        Me.btnChuanHoaMonTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenLopTinChiSangMonKhac = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDichChuyenTuanChoDot = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuyenMonHocCacLopHanhChinh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTuDongLayPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoTietLyThuyetTheoCtdt = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoTietThucHanhTheoCtdt = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThayTheMônHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGhepThemLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaLopKhoiLopGhep = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKhoaHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn13 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn15 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colLoai = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.luKhoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnMnTachLop
        '
        Me.btnMnTachLop.Caption = "Tách lớp này"
        Me.btnMnTachLop.Id = 0
        Me.btnMnTachLop.ImageOptions.ImageUri.Uri = "Stretch"
        Me.btnMnTachLop.Name = "btnMnTachLop"
        '
        'barXoaMonHocBoSung
        '
        Me.barXoaMonHocBoSung.Caption = "Xóa môn học bổ sung"
        Me.barXoaMonHocBoSung.Id = 43
        Me.barXoaMonHocBoSung.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.Delete
        Me.barXoaMonHocBoSung.ImageOptions.LargeImage = CType(resources.GetObject("barXoaMonHocBoSung.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barXoaMonHocBoSung.Name = "barXoaMonHocBoSung"
        Me.barXoaMonHocBoSung.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barChonMon
        '
        Me.barChonMon.Caption = "Chọn môn học bổ sung"
        Me.barChonMon.Id = 42
        Me.barChonMon.ImageOptions.Image = CType(resources.GetObject("barChonMon.ImageOptions.Image"), System.Drawing.Image)
        Me.barChonMon.ImageOptions.LargeImage = CType(resources.GetObject("barChonMon.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barChonMon.Name = "barChonMon"
        Me.barChonMon.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon
        '
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.Caption = "Cập nhật giáo viên, phòng học lớp tín chỉ theo kế hoạch môn"
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.Id = 57
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.ImageOptions.Image = CType(resources.GetObject("barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.ImageOptions.Image"), System.Drawing.Image)
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.ImageOptions.LargeImage = CType(resources.GetObject("barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.Name = "barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon"
        '
        'barTaoSuKienChoLopChiDinh
        '
        Me.barTaoSuKienChoLopChiDinh.Caption = "Tạo sự kiện - chọn các lớp chỉ định"
        Me.barTaoSuKienChoLopChiDinh.Id = 56
        Me.barTaoSuKienChoLopChiDinh.ImageOptions.Image = CType(resources.GetObject("barTaoSuKienChoLopChiDinh.ImageOptions.Image"), System.Drawing.Image)
        Me.barTaoSuKienChoLopChiDinh.Name = "barTaoSuKienChoLopChiDinh"
        '
        'barTaoLopTcChiDinhKhongTienDo
        '
        Me.barTaoLopTcChiDinhKhongTienDo.Caption = "Tạo lớp tín chỉ - chọn lớp hành chính chỉ định (Không để ý tiến độ)"
        Me.barTaoLopTcChiDinhKhongTienDo.Id = 55
        Me.barTaoLopTcChiDinhKhongTienDo.ImageOptions.Image = CType(resources.GetObject("barTaoLopTcChiDinhKhongTienDo.ImageOptions.Image"), System.Drawing.Image)
        Me.barTaoLopTcChiDinhKhongTienDo.Name = "barTaoLopTcChiDinhKhongTienDo"
        '
        'barTaoLopTcChiDinh
        '
        Me.barTaoLopTcChiDinh.Caption = "Tạo lớp tín chỉ - chọn lớp hành chính chỉ định"
        Me.barTaoLopTcChiDinh.Id = 54
        Me.barTaoLopTcChiDinh.ImageOptions.Image = CType(resources.GetObject("barTaoLopTcChiDinh.ImageOptions.Image"), System.Drawing.Image)
        Me.barTaoLopTcChiDinh.Name = "barTaoLopTcChiDinh"
        '
        'barTaoLopTcToanBo
        '
        Me.barTaoLopTcToanBo.Caption = "Tạo lớp tín chỉ - toàn bộ theo kế hoạch"
        Me.barTaoLopTcToanBo.Id = 53
        Me.barTaoLopTcToanBo.ImageOptions.Image = CType(resources.GetObject("barTaoLopTcToanBo.ImageOptions.Image"), System.Drawing.Image)
        Me.barTaoLopTcToanBo.ImageOptions.LargeImage = CType(resources.GetObject("barTaoLopTcToanBo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barTaoLopTcToanBo.Name = "barTaoLopTcToanBo"
        '
        'barSubTaoLopTC
        '
        Me.barSubTaoLopTC.Caption = "Tạo lớp tín chỉ"
        Me.barSubTaoLopTC.Id = 39
        Me.barSubTaoLopTC.ImageOptions.Image = CType(resources.GetObject("barSubTaoLopTC.ImageOptions.Image"), System.Drawing.Image)
        Me.barSubTaoLopTC.ImageOptions.LargeImage = CType(resources.GetObject("barSubTaoLopTC.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barSubTaoLopTC.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoLopTcToanBo), New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoLopTcChiDinh), New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoLopTcChiDinhKhongTienDo), New DevExpress.XtraBars.LinkPersistInfo(Me.barTaoSuKienChoLopChiDinh), New DevExpress.XtraBars.LinkPersistInfo(Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon)})
        Me.barSubTaoLopTC.Name = "barSubTaoLopTC"
        Me.barSubTaoLopTC.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barXoaTatCaLopTcTheoLopChiDinh
        '
        Me.barXoaTatCaLopTcTheoLopChiDinh.Caption = "Xóa tất cả lớp tín chỉ đã tạo (chọn lớp hành chính chỉ định)"
        Me.barXoaTatCaLopTcTheoLopChiDinh.Id = 52
        Me.barXoaTatCaLopTcTheoLopChiDinh.ImageOptions.ImageUri.Uri = "Delete"
        Me.barXoaTatCaLopTcTheoLopChiDinh.Name = "barXoaTatCaLopTcTheoLopChiDinh"
        '
        'barXoaTatCaLopTc
        '
        Me.barXoaTatCaLopTc.Caption = "Xóa tất cả lớp tín chỉ đã tạo"
        Me.barXoaTatCaLopTc.Id = 51
        Me.barXoaTatCaLopTc.ImageOptions.Image = CType(resources.GetObject("barXoaTatCaLopTc.ImageOptions.Image"), System.Drawing.Image)
        Me.barXoaTatCaLopTc.ImageOptions.ImageUri.Uri = "Delete"
        Me.barXoaTatCaLopTc.ImageOptions.LargeImage = CType(resources.GetObject("barXoaTatCaLopTc.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barXoaTatCaLopTc.Name = "barXoaTatCaLopTc"
        '
        'barSubXoa
        '
        Me.barSubXoa.Caption = "Xoá"
        Me.barSubXoa.Id = 38
        Me.barSubXoa.ImageOptions.Image = CType(resources.GetObject("barSubXoa.ImageOptions.Image"), System.Drawing.Image)
        Me.barSubXoa.ImageOptions.LargeImage = CType(resources.GetObject("barSubXoa.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barSubXoa.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnXoaMon), New DevExpress.XtraBars.LinkPersistInfo(Me.barXoaTatCaLopTc), New DevExpress.XtraBars.LinkPersistInfo(Me.barXoaTatCaLopTcTheoLopChiDinh)})
        Me.barSubXoa.Name = "barSubXoa"
        Me.barSubXoa.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'btnMnXoaMon
        '
        Me.btnMnXoaMon.Caption = "Xóa môn học này"
        Me.btnMnXoaMon.Id = 2
        Me.btnMnXoaMon.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnMnXoaMon.Name = "btnMnXoaMon"
        '
        'barLuu
        '
        Me.barLuu.Caption = "Tạo các lớp HP đã nhập"
        Me.barLuu.Id = 37
        Me.barLuu.ImageOptions.Image = CType(resources.GetObject("barLuu.ImageOptions.Image"), System.Drawing.Image)
        Me.barLuu.Name = "barLuu"
        Me.barLuu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barTaoMoi
        '
        Me.barTaoMoi.Caption = "Tạo mới kế hoạch tuần"
        Me.barTaoMoi.Id = 36
        Me.barTaoMoi.ImageOptions.Image = CType(resources.GetObject("barTaoMoi.ImageOptions.Image"), System.Drawing.Image)
        Me.barTaoMoi.Name = "barTaoMoi"
        Me.barTaoMoi.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barMo
        '
        Me.barMo.Caption = "Mở"
        Me.barMo.Id = 35
        Me.barMo.ImageOptions.Image = CType(resources.GetObject("barMo.ImageOptions.Image"), System.Drawing.Image)
        Me.barMo.Name = "barMo"
        Me.barMo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Hovered.BorderColor = System.Drawing.Color.Transparent
        Me.Bar1.BarAppearance.Hovered.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.Bar1.BarAppearance.Hovered.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.Bar1.BarAppearance.Hovered.Options.UseBorderColor = True
        Me.Bar1.BarAppearance.Hovered.Options.UseFont = True
        Me.Bar1.BarAppearance.Hovered.Options.UseForeColor = True
        Me.Bar1.BarAppearance.Normal.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarAppearance.Pressed.BorderColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.Bar1.BarAppearance.Pressed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Pressed.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.Bar1.BarAppearance.Pressed.Options.UseBorderColor = True
        Me.Bar1.BarAppearance.Pressed.Options.UseFont = True
        Me.Bar1.BarName = "barChucNang"
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barLuu), New DevExpress.XtraBars.LinkPersistInfo(Me.barChonMon), New DevExpress.XtraBars.LinkPersistInfo(Me.barXoaMonHocBoSung), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubBoiMau), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.barThoat)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Chức năng"
        '
        'barSubBoiMau
        '
        Me.barSubBoiMau.Caption = "Bôi màu"
        Me.barSubBoiMau.Id = 44
        Me.barSubBoiMau.ImageOptions.Image = CType(resources.GetObject("barSubBoiMau.ImageOptions.Image"), System.Drawing.Image)
        Me.barSubBoiMau.ImageOptions.LargeImage = CType(resources.GetObject("barSubBoiMau.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barSubBoiMau.Name = "barSubBoiMau"
        Me.barSubBoiMau.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.barSubBoiMau.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barSubExcel
        '
        Me.barSubExcel.Caption = "Excel"
        Me.barSubExcel.Id = 45
        Me.barSubExcel.ImageOptions.Image = CType(resources.GetObject("barSubExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.barSubExcel.ImageOptions.LargeImage = CType(resources.GetObject("barSubExcel.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barSubExcel.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barXuatExcel)})
        Me.barSubExcel.Name = "barSubExcel"
        Me.barSubExcel.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barXuatExcel
        '
        Me.barXuatExcel.Caption = "Xuất Excel"
        Me.barXuatExcel.Id = 62
        Me.barXuatExcel.ImageOptions.Image = CType(resources.GetObject("barXuatExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.barXuatExcel.ImageOptions.LargeImage = CType(resources.GetObject("barXuatExcel.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barXuatExcel.Name = "barXuatExcel"
        '
        'barThoat
        '
        Me.barThoat.Caption = "Thoát"
        Me.barThoat.Id = 48
        Me.barThoat.ImageOptions.Image = CType(resources.GetObject("barThoat.ImageOptions.Image"), System.Drawing.Image)
        Me.barThoat.ImageOptions.LargeImage = CType(resources.GetObject("barThoat.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barThoat.Name = "barThoat"
        Me.barThoat.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barLog
        '
        Me.barLog.Caption = "Log"
        Me.barLog.Id = 47
        Me.barLog.ImageOptions.Image = CType(resources.GetObject("barLog.ImageOptions.Image"), System.Drawing.Image)
        Me.barLog.ImageOptions.LargeImage = CType(resources.GetObject("barLog.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barLog.Name = "barLog"
        Me.barLog.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barBoiMauMonDaTaoLopTinChi
        '
        Me.barBoiMauMonDaTaoLopTinChi.Caption = "Bôi màu các môn đã tạo lớp tín chỉ"
        Me.barBoiMauMonDaTaoLopTinChi.Id = 58
        Me.barBoiMauMonDaTaoLopTinChi.ImageOptions.Image = CType(resources.GetObject("barBoiMauMonDaTaoLopTinChi.ImageOptions.Image"), System.Drawing.Image)
        Me.barBoiMauMonDaTaoLopTinChi.ImageOptions.LargeImage = CType(resources.GetObject("barBoiMauMonDaTaoLopTinChi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barBoiMauMonDaTaoLopTinChi.Name = "barBoiMauMonDaTaoLopTinChi"
        '
        'barBoiMauCacMonDaCoDiem
        '
        Me.barBoiMauCacMonDaCoDiem.Caption = "Bôi màu các môn đã có điểm"
        Me.barBoiMauCacMonDaCoDiem.Id = 59
        Me.barBoiMauCacMonDaCoDiem.ImageOptions.Image = CType(resources.GetObject("barBoiMauCacMonDaCoDiem.ImageOptions.Image"), System.Drawing.Image)
        Me.barBoiMauCacMonDaCoDiem.Name = "barBoiMauCacMonDaCoDiem"
        '
        'barBoiMauCacLopGhep
        '
        Me.barBoiMauCacLopGhep.Caption = "Bôi màu các lớp ghép"
        Me.barBoiMauCacLopGhep.Id = 60
        Me.barBoiMauCacLopGhep.ImageOptions.Image = CType(resources.GetObject("barBoiMauCacLopGhep.ImageOptions.Image"), System.Drawing.Image)
        Me.barBoiMauCacLopGhep.Name = "barBoiMauCacLopGhep"
        '
        'barXoaBoiMau
        '
        Me.barXoaBoiMau.Caption = "Xoá các màu đã bôi"
        Me.barXoaBoiMau.Id = 61
        Me.barXoaBoiMau.ImageOptions.Image = CType(resources.GetObject("barXoaBoiMau.ImageOptions.Image"), System.Drawing.Image)
        Me.barXoaBoiMau.ImageOptions.LargeImage = CType(resources.GetObject("barXoaBoiMau.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barXoaBoiMau.Name = "barXoaBoiMau"
        '
        'barImportExcel
        '
        Me.barImportExcel.Caption = "Nhập Excel"
        Me.barImportExcel.Id = 63
        Me.barImportExcel.ImageOptions.Image = CType(resources.GetObject("barImportExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.barImportExcel.ImageOptions.LargeImage = CType(resources.GetObject("barImportExcel.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barImportExcel.Name = "barImportExcel"
        '
        'barTaiMauCapNhatLopGhep
        '
        Me.barTaiMauCapNhatLopGhep.Caption = "Tải mẫu cập nhật lớp ghép"
        Me.barTaiMauCapNhatLopGhep.Id = 65
        Me.barTaiMauCapNhatLopGhep.ImageOptions.Image = CType(resources.GetObject("barTaiMauCapNhatLopGhep.ImageOptions.Image"), System.Drawing.Image)
        Me.barTaiMauCapNhatLopGhep.Name = "barTaiMauCapNhatLopGhep"
        '
        'barCapNhatLopGhep
        '
        Me.barCapNhatLopGhep.Caption = "Cập nhật lớp ghép"
        Me.barCapNhatLopGhep.Id = 64
        Me.barCapNhatLopGhep.ImageOptions.Image = CType(resources.GetObject("barCapNhatLopGhep.ImageOptions.Image"), System.Drawing.Image)
        Me.barCapNhatLopGhep.Name = "barCapNhatLopGhep"
        '
        'barSaoChepKeHoach
        '
        Me.barSaoChepKeHoach.Caption = "Sao chép kế hoạch"
        Me.barSaoChepKeHoach.Id = 46
        Me.barSaoChepKeHoach.ImageOptions.Image = CType(resources.GetObject("barSaoChepKeHoach.ImageOptions.Image"), System.Drawing.Image)
        Me.barSaoChepKeHoach.ImageOptions.LargeImage = CType(resources.GetObject("barSaoChepKeHoach.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barSaoChepKeHoach.Name = "barSaoChepKeHoach"
        Me.barSaoChepKeHoach.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barSubIn
        '
        Me.barSubIn.Caption = "In"
        Me.barSubIn.Id = 49
        Me.barSubIn.ImageOptions.Image = CType(resources.GetObject("barSubIn.ImageOptions.Image"), System.Drawing.Image)
        Me.barSubIn.ImageOptions.LargeImage = CType(resources.GetObject("barSubIn.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barSubIn.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barKeHoachGiangDayNamHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.barKeHoachGiangDayBoMon), New DevExpress.XtraBars.LinkPersistInfo(Me.barKeHoachGiangDayBoMonGroupCanBo)})
        Me.barSubIn.Name = "barSubIn"
        Me.barSubIn.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barKeHoachGiangDayNamHoc
        '
        Me.barKeHoachGiangDayNamHoc.Caption = "Kế hoạch giảng dạy năm học"
        Me.barKeHoachGiangDayNamHoc.Id = 66
        Me.barKeHoachGiangDayNamHoc.ImageOptions.Image = CType(resources.GetObject("barKeHoachGiangDayNamHoc.ImageOptions.Image"), System.Drawing.Image)
        Me.barKeHoachGiangDayNamHoc.Name = "barKeHoachGiangDayNamHoc"
        '
        'barKeHoachGiangDayBoMon
        '
        Me.barKeHoachGiangDayBoMon.Caption = "Kế hoạch giảng dạy theo bộ môn"
        Me.barKeHoachGiangDayBoMon.Id = 67
        Me.barKeHoachGiangDayBoMon.ImageOptions.Image = CType(resources.GetObject("barKeHoachGiangDayBoMon.ImageOptions.Image"), System.Drawing.Image)
        Me.barKeHoachGiangDayBoMon.Name = "barKeHoachGiangDayBoMon"
        '
        'barKeHoachGiangDayBoMonGroupCanBo
        '
        Me.barKeHoachGiangDayBoMonGroupCanBo.Caption = "Kế hoạch giảng dạy theo bộ môn (group cán bộ)"
        Me.barKeHoachGiangDayBoMonGroupCanBo.Id = 68
        Me.barKeHoachGiangDayBoMonGroupCanBo.ImageOptions.Image = CType(resources.GetObject("barKeHoachGiangDayBoMonGroupCanBo.ImageOptions.Image"), System.Drawing.Image)
        Me.barKeHoachGiangDayBoMonGroupCanBo.Name = "barKeHoachGiangDayBoMonGroupCanBo"
        '
        'barSubChucNangKhac
        '
        Me.barSubChucNangKhac.Caption = "Chức năng khác"
        Me.barSubChucNangKhac.Id = 50
        Me.barSubChucNangKhac.ImageOptions.Image = CType(resources.GetObject("barSubChucNangKhac.ImageOptions.Image"), System.Drawing.Image)
        Me.barSubChucNangKhac.ImageOptions.LargeImage = CType(resources.GetObject("barSubChucNangKhac.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barSubChucNangKhac.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barThietLapCacTruongThongTinSuDung), New DevExpress.XtraBars.LinkPersistInfo(Me.barThietLapThongTinTongTiet), New DevExpress.XtraBars.LinkPersistInfo(Me.barThietLapThongTinThanhPhanMon)})
        Me.barSubChucNangKhac.Name = "barSubChucNangKhac"
        Me.barSubChucNangKhac.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'barThietLapCacTruongThongTinSuDung
        '
        Me.barThietLapCacTruongThongTinSuDung.Caption = "Thiết lập các trường thông tin sử dụng"
        Me.barThietLapCacTruongThongTinSuDung.Id = 69
        Me.barThietLapCacTruongThongTinSuDung.ImageOptions.Image = CType(resources.GetObject("barThietLapCacTruongThongTinSuDung.ImageOptions.Image"), System.Drawing.Image)
        Me.barThietLapCacTruongThongTinSuDung.Name = "barThietLapCacTruongThongTinSuDung"
        '
        'barThietLapThongTinTongTiet
        '
        Me.barThietLapThongTinTongTiet.Caption = "Thiết lập thông tin - tổng tiết"
        Me.barThietLapThongTinTongTiet.Id = 70
        Me.barThietLapThongTinTongTiet.ImageOptions.Image = CType(resources.GetObject("barThietLapThongTinTongTiet.ImageOptions.Image"), System.Drawing.Image)
        Me.barThietLapThongTinTongTiet.Name = "barThietLapThongTinTongTiet"
        '
        'barThietLapThongTinThanhPhanMon
        '
        Me.barThietLapThongTinThanhPhanMon.Caption = "Thiết lập thông tin - thành phần môn"
        Me.barThietLapThongTinThanhPhanMon.Id = 71
        Me.barThietLapThongTinThanhPhanMon.ImageOptions.Image = CType(resources.GetObject("barThietLapThongTinThanhPhanMon.ImageOptions.Image"), System.Drawing.Image)
        Me.barThietLapThongTinThanhPhanMon.Name = "barThietLapThongTinThanhPhanMon"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnMnTachLop, Me.btnMnXoaMon, Me.btnMnChonMonHoc, Me.btnMnChonMonHocTuDong, Me.btnMnTaoLopTinChiChoLop, Me.btnGhepLop, Me.btnXoaGhepLop, Me.btnCapNhapSoLyThuyet, Me.btnCapNhapSoThucHanh, Me.btnCapNhatSoTc, Me.btnCapNhapSoLopLT, Me.btnCapNhapSoLopTH, Me.btnSaoChepKeHoachMon, Me.btnKhoa, Me.btnMoKhoa, Me.btnGroupTheoMon, Me.btnGroupTheoLop, Me.BarSubItem2, Me.btnThayTheMônHoc, Me.BarSubItem4, Me.btnChuanHoaMonTinChi, Me.btnChuyenLopTinChiSangMonKhac, Me.btnDichChuyenTuanChoDot, Me.btnChuyenMonHocCacLopHanhChinh, Me.btnTuDongLayPhong, Me.btnCapNhatSoTietThucHanhTheoCtdt, Me.btnCapNhatSoTietLyThuyetTheoCtdt, Me.barMo, Me.barTaoMoi, Me.barLuu, Me.barSubXoa, Me.barSubTaoLopTC, Me.barChonMon, Me.barXoaMonHocBoSung, Me.barSubBoiMau, Me.barSubExcel, Me.barSaoChepKeHoach, Me.barLog, Me.barThoat, Me.barSubIn, Me.barSubChucNangKhac, Me.barXoaTatCaLopTc, Me.barXoaTatCaLopTcTheoLopChiDinh, Me.barTaoLopTcToanBo, Me.barTaoLopTcChiDinh, Me.barTaoLopTcChiDinhKhongTienDo, Me.barTaoSuKienChoLopChiDinh, Me.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon, Me.barBoiMauMonDaTaoLopTinChi, Me.barBoiMauCacMonDaCoDiem, Me.barBoiMauCacLopGhep, Me.barXoaBoiMau, Me.barXuatExcel, Me.barImportExcel, Me.barCapNhatLopGhep, Me.barTaiMauCapNhatLopGhep, Me.barKeHoachGiangDayNamHoc, Me.barKeHoachGiangDayBoMon, Me.barKeHoachGiangDayBoMonGroupCanBo, Me.barThietLapCacTruongThongTinSuDung, Me.barThietLapThongTinTongTiet, Me.barThietLapThongTinThanhPhanMon, Me.btnGhepThemLop, Me.btnXoaLopKhoiLopGhep})
        Me.BarManager1.MaxItemId = 74
        Me.BarManager1.StatusBar = Me.Bar1
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1522, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 604)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1522, 36)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 604)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1522, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 604)
        '
        'btnMnChonMonHoc
        '
        Me.btnMnChonMonHoc.Caption = "Chọn môn học cho lớp hành chính này"
        Me.btnMnChonMonHoc.Id = 3
        Me.btnMnChonMonHoc.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnMnChonMonHoc.Name = "btnMnChonMonHoc"
        '
        'btnMnChonMonHocTuDong
        '
        Me.btnMnChonMonHocTuDong.Caption = "Chọn môn học tự động"
        Me.btnMnChonMonHocTuDong.Id = 4
        Me.btnMnChonMonHocTuDong.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnMnChonMonHocTuDong.Name = "btnMnChonMonHocTuDong"
        '
        'btnMnTaoLopTinChiChoLop
        '
        Me.btnMnTaoLopTinChiChoLop.Caption = "Tạo lớp tín chỉ cho môn học này"
        Me.btnMnTaoLopTinChiChoLop.Id = 5
        Me.btnMnTaoLopTinChiChoLop.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnMnTaoLopTinChiChoLop.Name = "btnMnTaoLopTinChiChoLop"
        '
        'btnGhepLop
        '
        Me.btnGhepLop.Caption = "Ghép lớp này"
        Me.btnGhepLop.Id = 6
        Me.btnGhepLop.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnGhepLop.Name = "btnGhepLop"
        '
        'btnXoaGhepLop
        '
        Me.btnXoaGhepLop.Caption = "Xóa toàn bộ lớp ghép này"
        Me.btnXoaGhepLop.Id = 7
        Me.btnXoaGhepLop.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnXoaGhepLop.Name = "btnXoaGhepLop"
        '
        'btnCapNhapSoLyThuyet
        '
        Me.btnCapNhapSoLyThuyet.Caption = "Cập nhật số lý thuyết"
        Me.btnCapNhapSoLyThuyet.Id = 8
        Me.btnCapNhapSoLyThuyet.ImageOptions.ImageUri.Uri = "Customization"
        Me.btnCapNhapSoLyThuyet.Name = "btnCapNhapSoLyThuyet"
        '
        'btnCapNhapSoThucHanh
        '
        Me.btnCapNhapSoThucHanh.Caption = "Cập nhật số thực hành"
        Me.btnCapNhapSoThucHanh.Id = 9
        Me.btnCapNhapSoThucHanh.ImageOptions.ImageUri.Uri = "Customization"
        Me.btnCapNhapSoThucHanh.Name = "btnCapNhapSoThucHanh"
        '
        'btnCapNhatSoTc
        '
        Me.btnCapNhatSoTc.Caption = "Cập nhật số tín chỉ auto theo ctdt"
        Me.btnCapNhatSoTc.Id = 10
        Me.btnCapNhatSoTc.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnCapNhatSoTc.Name = "btnCapNhatSoTc"
        '
        'btnCapNhapSoLopLT
        '
        Me.btnCapNhapSoLopLT.Caption = "Cập nhật số lớp lý thuyết"
        Me.btnCapNhapSoLopLT.Id = 11
        Me.btnCapNhapSoLopLT.ImageOptions.ImageUri.Uri = "Customization"
        Me.btnCapNhapSoLopLT.Name = "btnCapNhapSoLopLT"
        '
        'btnCapNhapSoLopTH
        '
        Me.btnCapNhapSoLopTH.Caption = "Cập nhật số lớp thực hành"
        Me.btnCapNhapSoLopTH.Id = 12
        Me.btnCapNhapSoLopTH.ImageOptions.ImageUri.Uri = "Customization"
        Me.btnCapNhapSoLopTH.Name = "btnCapNhapSoLopTH"
        '
        'btnSaoChepKeHoachMon
        '
        Me.btnSaoChepKeHoachMon.Caption = "Sao chép tiến độ cho môn học"
        Me.btnSaoChepKeHoachMon.Id = 13
        Me.btnSaoChepKeHoachMon.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnSaoChepKeHoachMon.Name = "btnSaoChepKeHoachMon"
        '
        'btnKhoa
        '
        Me.btnKhoa.Caption = "Khóa lại"
        Me.btnKhoa.Id = 14
        Me.btnKhoa.ImageOptions.ImageUri.Uri = "SaveAndClose"
        Me.btnKhoa.Name = "btnKhoa"
        '
        'btnMoKhoa
        '
        Me.btnMoKhoa.Caption = "Mở khóa"
        Me.btnMoKhoa.Id = 15
        Me.btnMoKhoa.ImageOptions.ImageUri.Uri = "Reset"
        Me.btnMoKhoa.Name = "btnMoKhoa"
        '
        'btnGroupTheoMon
        '
        Me.btnGroupTheoMon.Caption = "Group lưới theo môn"
        Me.btnGroupTheoMon.Id = 16
        Me.btnGroupTheoMon.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnGroupTheoMon.Name = "btnGroupTheoMon"
        '
        'btnGroupTheoLop
        '
        Me.btnGroupTheoLop.Caption = "Group lưới theo lớp"
        Me.btnGroupTheoLop.Id = 17
        Me.btnGroupTheoLop.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnGroupTheoLop.Name = "btnGroupTheoLop"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "<Trang 2>"
        Me.BarSubItem2.Id = 18
        Me.BarSubItem2.ImageOptions.ImageUri.Uri = "IndentIncrease"
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuanHoaMonTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenLopTinChiSangMonKhac), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDichChuyenTuanChoDot), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuyenMonHocCacLopHanhChinh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTuDongLayPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTietLyThuyetTheoCtdt), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTietThucHanhTheoCtdt)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarSubItem4
        '
        Me.BarSubItem4.Caption = "<Trang 3>"
        Me.BarSubItem4.Id = 27
        Me.BarSubItem4.ImageOptions.ImageUri.Uri = "IndentIncrease"
        Me.BarSubItem4.Name = "BarSubItem4"
        '
        'btnChuanHoaMonTinChi
        '
        Me.btnChuanHoaMonTinChi.Caption = "Chuẩn hóa môn tín chỉ"
        Me.btnChuanHoaMonTinChi.Id = 28
        Me.btnChuanHoaMonTinChi.ImageOptions.ImageUri.Uri = "Paste"
        Me.btnChuanHoaMonTinChi.Name = "btnChuanHoaMonTinChi"
        '
        'btnChuyenLopTinChiSangMonKhac
        '
        Me.btnChuyenLopTinChiSangMonKhac.Caption = "Chuyển các lớp tín chỉ của môn sang môn học khác"
        Me.btnChuyenLopTinChiSangMonKhac.Id = 29
        Me.btnChuyenLopTinChiSangMonKhac.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnChuyenLopTinChiSangMonKhac.Name = "btnChuyenLopTinChiSangMonKhac"
        '
        'btnDichChuyenTuanChoDot
        '
        Me.btnDichChuyenTuanChoDot.Caption = "Dịch chuyển tuần cho lớp hành chính"
        Me.btnDichChuyenTuanChoDot.Id = 30
        Me.btnDichChuyenTuanChoDot.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnDichChuyenTuanChoDot.Name = "btnDichChuyenTuanChoDot"
        '
        'btnChuyenMonHocCacLopHanhChinh
        '
        Me.btnChuyenMonHocCacLopHanhChinh.Caption = "Chuyển chương trình đào tạo, các lớp tín chỉ của môn sang mã môn khác (tích chọn" &
    " các lớp hành chính)"
        Me.btnChuyenMonHocCacLopHanhChinh.Id = 31
        Me.btnChuyenMonHocCacLopHanhChinh.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnChuyenMonHocCacLopHanhChinh.Name = "btnChuyenMonHocCacLopHanhChinh"
        '
        'btnTuDongLayPhong
        '
        Me.btnTuDongLayPhong.Caption = "Lấy phòng học tự động từ phòng học đã gán cho lớp hành chính"
        Me.btnTuDongLayPhong.Id = 32
        Me.btnTuDongLayPhong.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnTuDongLayPhong.Name = "btnTuDongLayPhong"
        '
        'btnCapNhatSoTietLyThuyetTheoCtdt
        '
        Me.btnCapNhatSoTietLyThuyetTheoCtdt.Caption = "Cập nhật số lý thuyết auto theo ctdt"
        Me.btnCapNhatSoTietLyThuyetTheoCtdt.Id = 34
        Me.btnCapNhatSoTietLyThuyetTheoCtdt.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnCapNhatSoTietLyThuyetTheoCtdt.Name = "btnCapNhatSoTietLyThuyetTheoCtdt"
        '
        'btnCapNhatSoTietThucHanhTheoCtdt
        '
        Me.btnCapNhatSoTietThucHanhTheoCtdt.Caption = "Cập nhật số thực hành auto theo ctdt"
        Me.btnCapNhatSoTietThucHanhTheoCtdt.Id = 33
        Me.btnCapNhatSoTietThucHanhTheoCtdt.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnCapNhatSoTietThucHanhTheoCtdt.Name = "btnCapNhatSoTietThucHanhTheoCtdt"
        '
        'btnThayTheMônHoc
        '
        Me.btnThayTheMônHoc.Caption = "Thay thế môn học"
        Me.btnThayTheMônHoc.Id = 19
        Me.btnThayTheMônHoc.ImageOptions.ImageUri.Uri = "Replace"
        Me.btnThayTheMônHoc.Name = "btnThayTheMônHoc"
        '
        'btnGhepThemLop
        '
        Me.btnGhepThemLop.Caption = "Ghép thêm lớp"
        Me.btnGhepThemLop.Id = 72
        Me.btnGhepThemLop.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnGhepThemLop.Name = "btnGhepThemLop"
        '
        'btnXoaLopKhoiLopGhep
        '
        Me.btnXoaLopKhoiLopGhep.Caption = "Xoá lớp hành chính này ra khỏi lớp ghép"
        Me.btnXoaLopKhoiLopGhep.Id = 73
        Me.btnXoaLopKhoiLopGhep.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnXoaLopKhoiLopGhep.Name = "btnXoaLopKhoiLopGhep"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.Text = "Custom 3"
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(0, 3)
        Me.luDot.MenuManager = Me.BarManager1
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = "Đợt"
        Me.luDot.Properties.PopupFormMinSize = New System.Drawing.Size(700, 350)
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(299, 28)
        Me.luDot.TabIndex = 143
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(1018, 3)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.NullText = ""
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(144, 28)
        Me.luID_chuyen_nganh.TabIndex = 139
        '
        'luKhoaHoc
        '
        Me.luKhoaHoc.Location = New System.Drawing.Point(871, 3)
        Me.luKhoaHoc.Name = "luKhoaHoc"
        Me.luKhoaHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luKhoaHoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoaHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoaHoc.Properties.NullText = ""
        Me.luKhoaHoc.Size = New System.Drawing.Size(144, 28)
        Me.luKhoaHoc.TabIndex = 140
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(544, 3)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.NullText = ""
        Me.luID_he.Size = New System.Drawing.Size(144, 28)
        Me.luID_he.TabIndex = 141
        '
        'luID_co_so
        '
        Me.luID_co_so.Location = New System.Drawing.Point(335, 3)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.NullText = ""
        Me.luID_co_so.Size = New System.Drawing.Size(204, 28)
        Me.luID_co_so.TabIndex = 142
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnTachLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGhepLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGhepThemLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaGhepLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaLopKhoiLopGhep), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnXoaMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnChonMonHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnChonMonHocTuDong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnTaoLopTinChiChoLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoLyThuyet), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoThucHanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoLopLT), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhapSoLopTH), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepKeHoachMon)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'grcDanhSach
        '
        Me.grcDanhSach.AllowDrop = True
        Me.grcDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 35)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1522, 567)
        Me.grcDanhSach.TabIndex = 149
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Appearance.BandPanel.Options.UseTextOptions = True
        Me.grvDanhSach.Appearance.BandPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.CornflowerBlue
        Me.grvDanhSach.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.PowderBlue
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvDanhSach.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1, Me.gridBand2, Me.gridBand3})
        Me.grvDanhSach.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn15, Me.BandedGridColumn13, Me.BandedGridColumn14, Me.BandedGridColumn11, Me.BandedGridColumn12, Me.colLoai})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 1
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colLoai, DevExpress.Data.ColumnSortOrder.Descending)})
        Me.grvDanhSach.ViewCaption = "Đại học chính quy - Khoa Sư phạm kỹ thuật - Đợt 1 Kỳ 1 Năm học 2020-2021"
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "TT"
        Me.BandedGridColumn1.FieldName = "STT"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn1.Visible = True
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.Caption = "Mã HP"
        Me.BandedGridColumn2.FieldName = "Ky_hieu"
        Me.BandedGridColumn2.MinWidth = 25
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn2.Visible = True
        Me.BandedGridColumn2.Width = 94
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "Tên học phần"
        Me.BandedGridColumn3.FieldName = "Ten_mon"
        Me.BandedGridColumn3.MinWidth = 25
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn3.Visible = True
        Me.BandedGridColumn3.Width = 94
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.Caption = "Viết tắt"
        Me.BandedGridColumn4.FieldName = "Ten_viet_tat"
        Me.BandedGridColumn4.MinWidth = 25
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn4.Visible = True
        Me.BandedGridColumn4.Width = 94
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.Caption = "Số TC"
        Me.BandedGridColumn5.FieldName = "So_hoc_trinh"
        Me.BandedGridColumn5.MinWidth = 25
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn5.Visible = True
        Me.BandedGridColumn5.Width = 94
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.Caption = "Lý thuyết"
        Me.BandedGridColumn6.FieldName = "Ly_thuyet"
        Me.BandedGridColumn6.MinWidth = 25
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn6.Visible = True
        Me.BandedGridColumn6.Width = 94
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.Caption = "Thực hành"
        Me.BandedGridColumn7.FieldName = "Thuc_hanh"
        Me.BandedGridColumn7.MinWidth = 25
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn7.Visible = True
        Me.BandedGridColumn7.Width = 94
        '
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.Caption = "Thảo luận"
        Me.BandedGridColumn8.FieldName = "Thao_luan"
        Me.BandedGridColumn8.MinWidth = 25
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn8.Visible = True
        Me.BandedGridColumn8.Width = 94
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.Caption = "Số lớp SH"
        Me.BandedGridColumn9.FieldName = "So_lop"
        Me.BandedGridColumn9.MinWidth = 25
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn9.Visible = True
        Me.BandedGridColumn9.Width = 94
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.Caption = "Số SV"
        Me.BandedGridColumn10.FieldName = "So_sv"
        Me.BandedGridColumn10.MinWidth = 25
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        Me.BandedGridColumn10.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn10.Visible = True
        Me.BandedGridColumn10.Width = 94
        '
        'BandedGridColumn14
        '
        Me.BandedGridColumn14.Caption = "Số lớp đã mở"
        Me.BandedGridColumn14.FieldName = "So_lop_da_mo"
        Me.BandedGridColumn14.MinWidth = 25
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn14.Visible = True
        Me.BandedGridColumn14.Width = 94
        '
        'BandedGridColumn13
        '
        Me.BandedGridColumn13.Caption = "Số sv đã đăng ký"
        Me.BandedGridColumn13.FieldName = "So_sv_dang_ky"
        Me.BandedGridColumn13.MinWidth = 25
        Me.BandedGridColumn13.Name = "BandedGridColumn13"
        Me.BandedGridColumn13.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn13.Visible = True
        Me.BandedGridColumn13.Width = 94
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.Caption = "Số lớp HP (LT)"
        Me.BandedGridColumn11.FieldName = "So_lop_mo"
        Me.BandedGridColumn11.MinWidth = 25
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        Me.BandedGridColumn11.Visible = True
        Me.BandedGridColumn11.Width = 94
        '
        'BandedGridColumn12
        '
        Me.BandedGridColumn12.Caption = "Số SV/lớp HP (LT)"
        Me.BandedGridColumn12.FieldName = "So_sv_max"
        Me.BandedGridColumn12.MinWidth = 25
        Me.BandedGridColumn12.Name = "BandedGridColumn12"
        Me.BandedGridColumn12.Visible = True
        Me.BandedGridColumn12.Width = 94
        '
        'BandedGridColumn15
        '
        Me.BandedGridColumn15.Caption = "Số SV Chưa học môn"
        Me.BandedGridColumn15.FieldName = "So_sv_chua_hoc"
        Me.BandedGridColumn15.MinWidth = 30
        Me.BandedGridColumn15.Name = "BandedGridColumn15"
        Me.BandedGridColumn15.Visible = True
        Me.BandedGridColumn15.Width = 112
        '
        'colLoai
        '
        Me.colLoai.Caption = " "
        Me.colLoai.FieldName = "Loai"
        Me.colLoai.MinWidth = 25
        Me.colLoai.Name = "colLoai"
        Me.colLoai.Visible = True
        Me.colLoai.Width = 94
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(304, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 23)
        Me.Label1.TabIndex = 154
        Me.Label1.Text = "(*)"
        '
        'luKhoa
        '
        Me.luKhoa.Location = New System.Drawing.Point(723, 3)
        Me.luKhoa.Name = "luKhoa"
        Me.luKhoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luKhoa.Properties.Appearance.Options.UseFont = True
        Me.luKhoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoa.Properties.NullText = ""
        Me.luKhoa.Size = New System.Drawing.Size(144, 28)
        Me.luKhoa.TabIndex = 155
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(694, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 23)
        Me.Label3.TabIndex = 161
        Me.Label3.Text = "(*)"
        '
        'GridBand1
        '
        Me.GridBand1.Caption = "Thông tin học phần"
        Me.GridBand1.Columns.Add(Me.BandedGridColumn1)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn2)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn3)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn4)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn5)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn6)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn7)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn8)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn9)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn10)
        Me.GridBand1.Columns.Add(Me.BandedGridColumn15)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 0
        Me.GridBand1.Width = 1033
        '
        'gridBand2
        '
        Me.gridBand2.Caption = "Số liệu đã tạo"
        Me.gridBand2.Columns.Add(Me.BandedGridColumn14)
        Me.gridBand2.Columns.Add(Me.BandedGridColumn13)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.VisibleIndex = 1
        Me.gridBand2.Width = 188
        '
        'gridBand3
        '
        Me.gridBand3.Caption = "Thiết lập thông tin mở lớp"
        Me.gridBand3.Columns.Add(Me.BandedGridColumn11)
        Me.gridBand3.Columns.Add(Me.BandedGridColumn12)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.VisibleIndex = 2
        Me.gridBand3.Width = 188
        '
        'frmKeHoachMonChiTiet_DonGian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1522, 640)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.luKhoa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luKhoaHoc)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.luID_co_so)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmKeHoachMonChiTiet_DonGian"
        Me.Text = "frmKeHoachMonChiTiet_DonGian"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
