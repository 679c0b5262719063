Partial Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkCheckTrungLichThi = New System.Windows.Forms.CheckBox()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepXepLichTheoTungPhong = New System.Windows.Forms.CheckBox()
        Me.chkCheckTrung = New System.Windows.Forms.CheckBox()
        Me.chkKhongBoiMau = New System.Windows.Forms.CheckBox()
        Me.ColorDaGanMon = New System.Windows.Forms.Panel()
        Me.ColorTrungGiaoVienCoiThi2 = New System.Windows.Forms.Panel()
        Me.ColorTrungGiaoVienCoiThi1 = New System.Windows.Forms.Panel()
        Me.ColorTrungPhong = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachPhong = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachPhong = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTenMon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTenPhong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNgayThi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luNgayThi = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luTiet = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSoPhong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThanhPhanThi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ID_phong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ID_cb_coi_thi1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ID_cb_coi_thi2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ID_cb_giam_sat_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ID_cb_thu_ky_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ID_cb_ho_tro = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Gio_bat_dau_code = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Gio_ket_thuc_code = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Group = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ID_thanh_phan_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbThongTinPhanPhong = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tbGiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.chkLocGiaoVienDuKien = New System.Windows.Forms.CheckBox()
        Me.chkHienThiGvBoMon = New System.Windows.Forms.CheckBox()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_cb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaCanBo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_bm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTanSuat = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbPhongHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.chkLocPhongTrongLich = New System.Windows.Forms.CheckBox()
        Me.chkLocPhongTheoHinhThucThi = New System.Windows.Forms.CheckBox()
        Me.grcPhongHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabNavigationPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.chkXepGiaoVienDuKienPhamViNgay = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepXepLich = New System.Windows.Forms.CheckBox()
        Me.chkUuTienCungHocPhanThiCungCoSo = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepXepCN = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepTimGv2KhacTinhChat = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepTimGv1KhacTinhChat = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepTimPhongKhacTinhChat = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepXepPhong = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepXepGiaoVien2 = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepXepGiaoVien1 = New System.Windows.Forms.CheckBox()
        Me.chkChoPhepXepT7 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ThamSoGianCach4Tc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ThamSoGianCach2Tc = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ThamSoGianCach3Tc = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ThamSoTietDuocXep4Tc = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ThamSoTietDuocXep2Tc = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ThamSoTietDuocXep3Tc = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ThamSoTietDuocXep1Tc = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ThamSoGianCach1Tc = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnXepTuDong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetPhamVi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatRangBuocMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInLichThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThongKeCacPhongCoSiSoNhoHonSucChua = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTuDongLayCanBoCoiThi1TheoLichHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachLichThiMauGiaoVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBoGroup = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoNgayThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupTheoPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMoRong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThuNho = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetDanhSachThiSinhTrungLichHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachLichThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachLichThiGiaoVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachLichPhanCongGiaoVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDanhSachPhanCongCanBoCoiThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInLichThiTheoLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBienBanXacNhanCoiThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInLichThiTheoTuan = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInBangPhanCongCanBoCoiThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetLaiSoTietThiTheoSoPhutThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCaiDatTruongSuDung = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTongHopSoLuongCanBoCoiThiTheoGio = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTongHopSoLuongDuThiTheoKhoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBienBanGiamSatLamDePhongMay = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBienBanCoiThiPhongMay = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLichThiPhongMay = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInLichThiTheoLopTinChi_PELRINO = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachLichChuanDauRa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTongHopGioCoiThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTongHopLichThiKetThuc = New DevExpress.XtraBars.BarButtonItem()
        Me.tgHienThiTuanXuatPhanBoPhong = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgHienThiTuanXuatPhanBoSinhVien = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.btnTongHopSoLuongCoiThiCBCT = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBRARATOR_InLichKiemTraKetThucDuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnVELVORIA_TongHopGioCoiThiChiTiet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnVELVORIA_DanhSachCanBoCoiThiDuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ttXepLich = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupChucNang = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.DropDownButton2 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupIn = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnTaiDuLieu = New DevExpress.XtraEditors.SimpleButton()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DropDownButton3 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopInTongHop = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.luID_khoa = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnVELVORIA_InDanhSachThiLai = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNgayThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbThongTinPhanPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbThongTinPhanPhong.SuspendLayout()
        Me.tbGiaoVien.SuspendLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPhongHoc.SuspendLayout()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage1.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupChucNang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopInTongHop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 38)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkCheckTrungLichThi)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkAll)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkChoPhepXepLichTheoTungPhong)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkCheckTrung)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkKhongBoiMau)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ColorDaGanMon)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ColorTrungGiaoVienCoiThi2)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ColorTrungGiaoVienCoiThi1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ColorTrungPhong)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1527, 685)
        Me.SplitContainerControl1.SplitterPosition = 318
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'chkCheckTrungLichThi
        '
        Me.chkCheckTrungLichThi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCheckTrungLichThi.AutoSize = True
        Me.chkCheckTrungLichThi.Location = New System.Drawing.Point(404, 297)
        Me.chkCheckTrungLichThi.Name = "chkCheckTrungLichThi"
        Me.chkCheckTrungLichThi.Size = New System.Drawing.Size(151, 17)
        Me.chkCheckTrungLichThi.TabIndex = 107
        Me.chkCheckTrungLichThi.Text = "Bỏ qua check trùng lịch thi"
        Me.chkCheckTrungLichThi.UseVisualStyleBackColor = True
        '
        'chkAll
        '
        Me.chkAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(0, 297)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(82, 17)
        Me.chkAll.TabIndex = 106
        Me.chkAll.Text = "Chọn tất cả"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'chkChoPhepXepLichTheoTungPhong
        '
        Me.chkChoPhepXepLichTheoTungPhong.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkChoPhepXepLichTheoTungPhong.AutoSize = True
        Me.chkChoPhepXepLichTheoTungPhong.Location = New System.Drawing.Point(566, 297)
        Me.chkChoPhepXepLichTheoTungPhong.Name = "chkChoPhepXepLichTheoTungPhong"
        Me.chkChoPhepXepLichTheoTungPhong.Size = New System.Drawing.Size(195, 17)
        Me.chkChoPhepXepLichTheoTungPhong.TabIndex = 11
        Me.chkChoPhepXepLichTheoTungPhong.Text = "Cho phép xếp lịch theo từng phòng"
        Me.chkChoPhepXepLichTheoTungPhong.UseVisualStyleBackColor = True
        '
        'chkCheckTrung
        '
        Me.chkCheckTrung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCheckTrung.AutoSize = True
        Me.chkCheckTrung.Location = New System.Drawing.Point(243, 297)
        Me.chkCheckTrung.Name = "chkCheckTrung"
        Me.chkCheckTrung.Size = New System.Drawing.Size(156, 17)
        Me.chkCheckTrung.TabIndex = 11
        Me.chkCheckTrung.Text = "Bỏ qua check trùng lịch học"
        Me.chkCheckTrung.UseVisualStyleBackColor = True
        '
        'chkKhongBoiMau
        '
        Me.chkKhongBoiMau.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkKhongBoiMau.AutoSize = True
        Me.chkKhongBoiMau.Checked = True
        Me.chkKhongBoiMau.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKhongBoiMau.Location = New System.Drawing.Point(87, 297)
        Me.chkKhongBoiMau.Name = "chkKhongBoiMau"
        Me.chkKhongBoiMau.Size = New System.Drawing.Size(151, 17)
        Me.chkKhongBoiMau.TabIndex = 11
        Me.chkKhongBoiMau.Text = "Không bôi màu gợi ý trùng"
        Me.chkKhongBoiMau.UseVisualStyleBackColor = True
        '
        'ColorDaGanMon
        '
        Me.ColorDaGanMon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorDaGanMon.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ColorDaGanMon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorDaGanMon.Location = New System.Drawing.Point(1384, 293)
        Me.ColorDaGanMon.Name = "ColorDaGanMon"
        Me.ColorDaGanMon.Size = New System.Drawing.Size(56, 21)
        Me.ColorDaGanMon.TabIndex = 105
        '
        'ColorTrungGiaoVienCoiThi2
        '
        Me.ColorTrungGiaoVienCoiThi2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorTrungGiaoVienCoiThi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ColorTrungGiaoVienCoiThi2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTrungGiaoVienCoiThi2.Location = New System.Drawing.Point(1187, 293)
        Me.ColorTrungGiaoVienCoiThi2.Name = "ColorTrungGiaoVienCoiThi2"
        Me.ColorTrungGiaoVienCoiThi2.Size = New System.Drawing.Size(56, 21)
        Me.ColorTrungGiaoVienCoiThi2.TabIndex = 105
        '
        'ColorTrungGiaoVienCoiThi1
        '
        Me.ColorTrungGiaoVienCoiThi1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorTrungGiaoVienCoiThi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ColorTrungGiaoVienCoiThi1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTrungGiaoVienCoiThi1.Location = New System.Drawing.Point(987, 293)
        Me.ColorTrungGiaoVienCoiThi1.Name = "ColorTrungGiaoVienCoiThi1"
        Me.ColorTrungGiaoVienCoiThi1.Size = New System.Drawing.Size(56, 21)
        Me.ColorTrungGiaoVienCoiThi1.TabIndex = 105
        '
        'ColorTrungPhong
        '
        Me.ColorTrungPhong.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorTrungPhong.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ColorTrungPhong.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorTrungPhong.Location = New System.Drawing.Point(839, 293)
        Me.ColorTrungPhong.Name = "ColorTrungPhong"
        Me.ColorTrungPhong.Size = New System.Drawing.Size(56, 21)
        Me.ColorTrungPhong.TabIndex = 105
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(1445, 299)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Đã gán môn thi"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1248, 299)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Trùng cán bộ coi thi hai"
        '
        'grcDanhSach
        '
        Me.grcDanhSach.AllowDrop = True
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1527, 287)
        Me.grcDanhSach.TabIndex = 104
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.CornflowerBlue
        Me.grvDanhSach.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.PowderBlue
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.Editable = False
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1048, 299)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Trùng cán bộ coi thi một"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(901, 299)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Trùng phòng"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.grcDanhSachPhong)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.tbThongTinPhanPhong)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1527, 357)
        Me.SplitContainerControl2.SplitterPosition = 350
        Me.SplitContainerControl2.TabIndex = 0
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'grcDanhSachPhong
        '
        Me.grcDanhSachPhong.AllowDrop = True
        Me.grcDanhSachPhong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachPhong.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachPhong.MainView = Me.grvDanhSachPhong
        Me.grcDanhSachPhong.Name = "grcDanhSachPhong"
        Me.grcDanhSachPhong.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.luNgayThi, Me.luTiet})
        Me.grcDanhSachPhong.Size = New System.Drawing.Size(1167, 357)
        Me.grcDanhSachPhong.TabIndex = 104
        Me.grcDanhSachPhong.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachPhong})
        '
        'grvDanhSachPhong
        '
        Me.grvDanhSachPhong.Appearance.FocusedCell.BackColor = System.Drawing.Color.CornflowerBlue
        Me.grvDanhSachPhong.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.PowderBlue
        Me.grvDanhSachPhong.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSachPhong.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.colTenMon, Me.colTenPhong, Me.GridColumn7, Me.GridColumn5, Me.GridColumn6, Me.colNgayThi, Me.GridColumn8, Me.GridColumn9, Me.colSoPhong, Me.GridColumn12, Me.GridColumn13, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn3, Me.colThanhPhanThi, Me.ID_phong, Me.ID_cb_coi_thi1, Me.ID_cb_coi_thi2, Me.ID_cb_giam_sat_thi, Me.ID_cb_thu_ky_thi, Me.ID_cb_ho_tro, Me.Gio_bat_dau_code, Me.Gio_ket_thuc_code, Me.TT, Me.Group, Me.ID_thanh_phan_thi, Me.GridColumn10, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26})
        Me.grvDanhSachPhong.GridControl = Me.grcDanhSachPhong
        Me.grvDanhSachPhong.GroupCount = 1
        Me.grvDanhSachPhong.Name = "grvDanhSachPhong"
        Me.grvDanhSachPhong.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachPhong.OptionsSelection.MultiSelect = True
        Me.grvDanhSachPhong.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachPhong.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachPhong.OptionsView.ShowViewCaption = True
        Me.grvDanhSachPhong.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colTenMon, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvDanhSachPhong.ViewCaption = "DANH SÁCH PHÒNG THI"
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Ký hiệu môn"
        Me.GridColumn1.FieldName = "Ky_hieu"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 21
        '
        'colTenMon
        '
        Me.colTenMon.AppearanceCell.Options.UseTextOptions = True
        Me.colTenMon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTenMon.AppearanceHeader.Options.UseTextOptions = True
        Me.colTenMon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTenMon.Caption = "TT"
        Me.colTenMon.FieldName = "Ten_mon"
        Me.colTenMon.Name = "colTenMon"
        Me.colTenMon.OptionsColumn.AllowEdit = False
        Me.colTenMon.Visible = True
        Me.colTenMon.VisibleIndex = 1
        '
        'colTenPhong
        '
        Me.colTenPhong.AppearanceCell.Options.UseTextOptions = True
        Me.colTenPhong.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTenPhong.AppearanceHeader.Options.UseTextOptions = True
        Me.colTenPhong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTenPhong.Caption = "Tên phòng"
        Me.colTenPhong.FieldName = "Ten_phong"
        Me.colTenPhong.Name = "colTenPhong"
        Me.colTenPhong.OptionsColumn.AllowEdit = False
        Me.colTenPhong.Visible = True
        Me.colTenPhong.VisibleIndex = 5
        Me.colTenPhong.Width = 26
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Tên lớp hành chính"
        Me.GridColumn7.FieldName = "Ten_lops"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        Me.GridColumn7.Width = 43
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Tên lớp tín chỉ"
        Me.GridColumn5.FieldName = "Ten_lop_hps"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 7
        Me.GridColumn5.Width = 43
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Sĩ số"
        Me.GridColumn6.FieldName = "Si_so"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 10
        Me.GridColumn6.Width = 27
        '
        'colNgayThi
        '
        Me.colNgayThi.AppearanceCell.Options.UseTextOptions = True
        Me.colNgayThi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colNgayThi.AppearanceHeader.Options.UseTextOptions = True
        Me.colNgayThi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNgayThi.Caption = "Ngày thi"
        Me.colNgayThi.ColumnEdit = Me.luNgayThi
        Me.colNgayThi.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colNgayThi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colNgayThi.FieldName = "Ngay_thi"
        Me.colNgayThi.Name = "colNgayThi"
        Me.colNgayThi.Visible = True
        Me.colNgayThi.VisibleIndex = 11
        Me.colNgayThi.Width = 32
        '
        'luNgayThi
        '
        Me.luNgayThi.AutoHeight = False
        Me.luNgayThi.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNgayThi.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ngay_thi", "Ngày thi", 50, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luNgayThi.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.luNgayThi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.luNgayThi.DisplayMember = "Ngay_thi"
        Me.luNgayThi.EditFormat.FormatString = "dd/MM/yyyy"
        Me.luNgayThi.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.luNgayThi.Name = "luNgayThi"
        Me.luNgayThi.NullText = ""
        Me.luNgayThi.ValueMember = "Ngay_thi"
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Tiết"
        Me.GridColumn8.ColumnEdit = Me.luTiet
        Me.GridColumn8.FieldName = "Tu_tiet"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 13
        Me.GridColumn8.Width = 32
        '
        'luTiet
        '
        Me.luTiet.AutoHeight = False
        Me.luTiet.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTiet.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tiet", "Tiết"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Gio_bat_dau", "Giờ bắt đầu", 50, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Gio_ket_thuc", "Giờ kết thúc", 50, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luTiet.DisplayMember = "Tiet"
        Me.luTiet.Name = "luTiet"
        Me.luTiet.NullText = ""
        Me.luTiet.ValueMember = "Tiet"
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Số tiết"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "So_tiet"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 15
        Me.GridColumn9.Width = 31
        '
        'colSoPhong
        '
        Me.colSoPhong.AppearanceCell.Options.UseTextOptions = True
        Me.colSoPhong.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSoPhong.AppearanceHeader.Options.UseTextOptions = True
        Me.colSoPhong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSoPhong.Caption = "Số phòng"
        Me.colSoPhong.FieldName = "So_phong"
        Me.colSoPhong.Name = "colSoPhong"
        Me.colSoPhong.OptionsColumn.AllowEdit = False
        Me.colSoPhong.Visible = True
        Me.colSoPhong.VisibleIndex = 17
        Me.colSoPhong.Width = 47
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Cán bộ coi thi 1"
        Me.GridColumn12.FieldName = "Giao_vien1"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 18
        Me.GridColumn12.Width = 58
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Cán bộ coi thi 2"
        Me.GridColumn13.FieldName = "Giao_vien2"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 19
        Me.GridColumn13.Width = 56
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Hình thức thi"
        Me.GridColumn15.FieldName = "Ten_hinh_thuc"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 9
        Me.GridColumn15.Width = 27
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Chọn"
        Me.GridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn16.FieldName = "Chon"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.FixedWidth = True
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 0
        Me.GridColumn16.Width = 38
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Số tín chỉ"
        Me.GridColumn17.FieldName = "So_tin_chi"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 4
        Me.GridColumn17.Width = 20
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Tên môn"
        Me.GridColumn18.FieldName = "_Ten_mon"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 2
        Me.GridColumn18.Width = 22
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Sĩ số đã chia"
        Me.GridColumn3.FieldName = "Si_so_da_chia"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 12
        Me.GridColumn3.Width = 24
        '
        'colThanhPhanThi
        '
        Me.colThanhPhanThi.AppearanceHeader.Options.UseTextOptions = True
        Me.colThanhPhanThi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThanhPhanThi.Caption = "Thành phần thi"
        Me.colThanhPhanThi.FieldName = "Ten_thanh_phan"
        Me.colThanhPhanThi.Name = "colThanhPhanThi"
        Me.colThanhPhanThi.Visible = True
        Me.colThanhPhanThi.VisibleIndex = 3
        Me.colThanhPhanThi.Width = 43
        '
        'ID_phong
        '
        Me.ID_phong.AppearanceCell.Options.UseTextOptions = True
        Me.ID_phong.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.ID_phong.AppearanceHeader.Options.UseTextOptions = True
        Me.ID_phong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ID_phong.Caption = "ID_phong"
        Me.ID_phong.FieldName = "ID_phong"
        Me.ID_phong.Name = "ID_phong"
        '
        'ID_cb_coi_thi1
        '
        Me.ID_cb_coi_thi1.AppearanceCell.Options.UseTextOptions = True
        Me.ID_cb_coi_thi1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.ID_cb_coi_thi1.AppearanceHeader.Options.UseTextOptions = True
        Me.ID_cb_coi_thi1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ID_cb_coi_thi1.Caption = "ID_cb_coi_thi1"
        Me.ID_cb_coi_thi1.FieldName = "ID_cb_coi_thi1"
        Me.ID_cb_coi_thi1.Name = "ID_cb_coi_thi1"
        '
        'ID_cb_coi_thi2
        '
        Me.ID_cb_coi_thi2.AppearanceCell.Options.UseTextOptions = True
        Me.ID_cb_coi_thi2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.ID_cb_coi_thi2.AppearanceHeader.Options.UseTextOptions = True
        Me.ID_cb_coi_thi2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ID_cb_coi_thi2.Caption = "ID_cb_coi_thi2"
        Me.ID_cb_coi_thi2.FieldName = "ID_cb_coi_thi2"
        Me.ID_cb_coi_thi2.Name = "ID_cb_coi_thi2"
        '
        'ID_cb_giam_sat_thi
        '
        Me.ID_cb_giam_sat_thi.Caption = "ID_cb_giam_sat_thi"
        Me.ID_cb_giam_sat_thi.FieldName = "ID_cb_giam_sat_thi"
        Me.ID_cb_giam_sat_thi.Name = "ID_cb_giam_sat_thi"
        '
        'ID_cb_thu_ky_thi
        '
        Me.ID_cb_thu_ky_thi.Caption = "ID_cb_thu_ky_thi"
        Me.ID_cb_thu_ky_thi.FieldName = "ID_cb_thu_ky_thi"
        Me.ID_cb_thu_ky_thi.Name = "ID_cb_thu_ky_thi"
        '
        'ID_cb_ho_tro
        '
        Me.ID_cb_ho_tro.Caption = "ID_cb_ho_tro"
        Me.ID_cb_ho_tro.FieldName = "ID_cb_ho_tro"
        Me.ID_cb_ho_tro.Name = "ID_cb_ho_tro"
        '
        'Gio_bat_dau_code
        '
        Me.Gio_bat_dau_code.AppearanceCell.Options.UseTextOptions = True
        Me.Gio_bat_dau_code.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.Gio_bat_dau_code.AppearanceHeader.Options.UseTextOptions = True
        Me.Gio_bat_dau_code.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Gio_bat_dau_code.Caption = "Gio_bat_dau_code"
        Me.Gio_bat_dau_code.FieldName = "Gio_bat_dau_code"
        Me.Gio_bat_dau_code.Name = "Gio_bat_dau_code"
        '
        'Gio_ket_thuc_code
        '
        Me.Gio_ket_thuc_code.AppearanceCell.Options.UseTextOptions = True
        Me.Gio_ket_thuc_code.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.Gio_ket_thuc_code.AppearanceHeader.Options.UseTextOptions = True
        Me.Gio_ket_thuc_code.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Gio_ket_thuc_code.Caption = "Gio_ket_thuc_code"
        Me.Gio_ket_thuc_code.FieldName = "Gio_ket_thuc_code"
        Me.Gio_ket_thuc_code.Name = "Gio_ket_thuc_code"
        '
        'TT
        '
        Me.TT.AppearanceCell.Options.UseTextOptions = True
        Me.TT.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.TT.AppearanceHeader.Options.UseTextOptions = True
        Me.TT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TT.Caption = "TT"
        Me.TT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TT.FieldName = "TT"
        Me.TT.Name = "TT"
        Me.TT.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.TT.Width = 41
        '
        'Group
        '
        Me.Group.Caption = "Group"
        Me.Group.FieldName = "Group"
        Me.Group.Name = "Group"
        '
        'ID_thanh_phan_thi
        '
        Me.ID_thanh_phan_thi.Caption = "ID_thanh_phan_thi"
        Me.ID_thanh_phan_thi.FieldName = "ID_thanh_phan_thi"
        Me.ID_thanh_phan_thi.Name = "ID_thanh_phan_thi"
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Ghi chú"
        Me.GridColumn10.FieldName = "Ghi_chu"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 24
        Me.GridColumn10.Width = 128
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "Giờ bắt đầu"
        Me.GridColumn20.FieldName = "Gio_bat_dau"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 14
        Me.GridColumn20.Width = 29
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Cán bộ hỗ trợ"
        Me.GridColumn21.FieldName = "Giao_vien_ho_tro"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 20
        Me.GridColumn21.Width = 61
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "Khóa học"
        Me.GridColumn22.FieldName = "Khoa_hocs"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 8
        Me.GridColumn22.Width = 34
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "Ký hiệu ca thi"
        Me.GridColumn23.FieldName = "Ky_hieu_ca_thi"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 16
        Me.GridColumn23.Width = 43
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Thư ký thi"
        Me.GridColumn24.FieldName = "Giao_vien_thu_ky_thi"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.AllowEdit = False
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 21
        Me.GridColumn24.Width = 76
        '
        'GridColumn25
        '
        Me.GridColumn25.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn25.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn25.Caption = "Chỉnh sửa"
        Me.GridColumn25.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn25.FieldName = "isEdit"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.OptionsColumn.FixedWidth = True
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 23
        Me.GridColumn25.Width = 60
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.Caption = "Giám sát thi"
        Me.GridColumn26.FieldName = "Giao_vien_giam_sat_thi"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowEdit = False
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 22
        '
        'tbThongTinPhanPhong
        '
        Me.tbThongTinPhanPhong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbThongTinPhanPhong.Controls.Add(Me.tbGiaoVien)
        Me.tbThongTinPhanPhong.Controls.Add(Me.tbPhongHoc)
        Me.tbThongTinPhanPhong.Controls.Add(Me.TabNavigationPage1)
        Me.tbThongTinPhanPhong.Location = New System.Drawing.Point(0, 0)
        Me.tbThongTinPhanPhong.Name = "tbThongTinPhanPhong"
        Me.tbThongTinPhanPhong.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tbGiaoVien, Me.tbPhongHoc, Me.TabNavigationPage1})
        Me.tbThongTinPhanPhong.RegularSize = New System.Drawing.Size(350, 357)
        Me.tbThongTinPhanPhong.SelectedPage = Me.tbGiaoVien
        Me.tbThongTinPhanPhong.Size = New System.Drawing.Size(350, 357)
        Me.tbThongTinPhanPhong.TabIndex = 1
        Me.tbThongTinPhanPhong.Text = "Phân giáo viên"
        '
        'tbGiaoVien
        '
        Me.tbGiaoVien.Caption = "Phân giáo viên"
        Me.tbGiaoVien.Controls.Add(Me.chkLocGiaoVienDuKien)
        Me.tbGiaoVien.Controls.Add(Me.chkHienThiGvBoMon)
        Me.tbGiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tbGiaoVien.Name = "tbGiaoVien"
        Me.tbGiaoVien.Size = New System.Drawing.Size(350, 328)
        '
        'chkLocGiaoVienDuKien
        '
        Me.chkLocGiaoVienDuKien.AutoSize = True
        Me.chkLocGiaoVienDuKien.Location = New System.Drawing.Point(166, 7)
        Me.chkLocGiaoVienDuKien.Name = "chkLocGiaoVienDuKien"
        Me.chkLocGiaoVienDuKien.Size = New System.Drawing.Size(147, 17)
        Me.chkLocGiaoVienDuKien.TabIndex = 12
        Me.chkLocGiaoVienDuKien.Text = "Lọc giáo viên gán dự kiến"
        Me.chkLocGiaoVienDuKien.UseVisualStyleBackColor = True
        '
        'chkHienThiGvBoMon
        '
        Me.chkHienThiGvBoMon.AutoSize = True
        Me.chkHienThiGvBoMon.Location = New System.Drawing.Point(4, 7)
        Me.chkHienThiGvBoMon.Name = "chkHienThiGvBoMon"
        Me.chkHienThiGvBoMon.Size = New System.Drawing.Size(156, 17)
        Me.chkHienThiGvBoMon.TabIndex = 11
        Me.chkHienThiGvBoMon.Text = "Lọc giáo viên thuộc bộ môn"
        Me.chkHienThiGvBoMon.UseVisualStyleBackColor = True
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(3, 27)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(347, 298)
        Me.grcGiaoVien.TabIndex = 10
        Me.grcGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiaoVien})
        '
        'grvGiaoVien
        '
        Me.grvGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_cb, Me.colMaCanBo, Me.colHoTen, Me.colID_bm, Me.GridColumn11, Me.colTanSuat})
        Me.grvGiaoVien.GridControl = Me.grcGiaoVien
        Me.grvGiaoVien.GroupCount = 1
        Me.grvGiaoVien.Name = "grvGiaoVien"
        Me.grvGiaoVien.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvGiaoVien.OptionsBehavior.Editable = False
        Me.grvGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvGiaoVien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn11, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colID_cb
        '
        Me.colID_cb.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_cb.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_cb.Caption = "GridColumn7"
        Me.colID_cb.FieldName = "ID_cb"
        Me.colID_cb.Name = "colID_cb"
        Me.colID_cb.Width = 10
        '
        'colMaCanBo
        '
        Me.colMaCanBo.AppearanceCell.Options.UseTextOptions = True
        Me.colMaCanBo.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colMaCanBo.AppearanceHeader.Options.UseTextOptions = True
        Me.colMaCanBo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMaCanBo.Caption = "Mã cán bộ"
        Me.colMaCanBo.FieldName = "Ma_cb"
        Me.colMaCanBo.Name = "colMaCanBo"
        Me.colMaCanBo.Visible = True
        Me.colMaCanBo.VisibleIndex = 0
        Me.colMaCanBo.Width = 332
        '
        'colHoTen
        '
        Me.colHoTen.AppearanceCell.Options.UseTextOptions = True
        Me.colHoTen.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colHoTen.AppearanceHeader.Options.UseTextOptions = True
        Me.colHoTen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHoTen.Caption = "Họ tên"
        Me.colHoTen.FieldName = "Ho_ten"
        Me.colHoTen.Name = "colHoTen"
        Me.colHoTen.Visible = True
        Me.colHoTen.VisibleIndex = 1
        Me.colHoTen.Width = 324
        '
        'colID_bm
        '
        Me.colID_bm.AppearanceHeader.Options.UseTextOptions = True
        Me.colID_bm.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID_bm.Caption = "GridColumn10"
        Me.colID_bm.FieldName = "ID_bm"
        Me.colID_bm.Name = "colID_bm"
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Bộ môn"
        Me.GridColumn11.FieldName = "Bo_mon"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        '
        'colTanSuat
        '
        Me.colTanSuat.AppearanceCell.Options.UseTextOptions = True
        Me.colTanSuat.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTanSuat.AppearanceHeader.Options.UseTextOptions = True
        Me.colTanSuat.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTanSuat.Caption = "Tần suất"
        Me.colTanSuat.FieldName = "Tan_suat_ca"
        Me.colTanSuat.MaxWidth = 170
        Me.colTanSuat.Name = "colTanSuat"
        Me.colTanSuat.Visible = True
        Me.colTanSuat.VisibleIndex = 2
        Me.colTanSuat.Width = 170
        '
        'tbPhongHoc
        '
        Me.tbPhongHoc.Caption = "Phân phòng"
        Me.tbPhongHoc.Controls.Add(Me.chkLocPhongTrongLich)
        Me.tbPhongHoc.Controls.Add(Me.chkLocPhongTheoHinhThucThi)
        Me.tbPhongHoc.Controls.Add(Me.grcPhongHoc)
        Me.tbPhongHoc.Name = "tbPhongHoc"
        Me.tbPhongHoc.Size = New System.Drawing.Size(350, 328)
        '
        'chkLocPhongTrongLich
        '
        Me.chkLocPhongTrongLich.AutoSize = True
        Me.chkLocPhongTrongLich.Location = New System.Drawing.Point(141, 7)
        Me.chkLocPhongTrongLich.Name = "chkLocPhongTrongLich"
        Me.chkLocPhongTrongLich.Size = New System.Drawing.Size(122, 17)
        Me.chkLocPhongTrongLich.TabIndex = 13
        Me.chkLocPhongTrongLich.Text = "Lọc phòng trống lịch"
        Me.chkLocPhongTrongLich.UseVisualStyleBackColor = True
        '
        'chkLocPhongTheoHinhThucThi
        '
        Me.chkLocPhongTheoHinhThucThi.AutoSize = True
        Me.chkLocPhongTheoHinhThucThi.Location = New System.Drawing.Point(4, 7)
        Me.chkLocPhongTheoHinhThucThi.Name = "chkLocPhongTheoHinhThucThi"
        Me.chkLocPhongTheoHinhThucThi.Size = New System.Drawing.Size(130, 17)
        Me.chkLocPhongTheoHinhThucThi.TabIndex = 12
        Me.chkLocPhongTheoHinhThucThi.Text = "Lọc theo hình thức thi"
        Me.chkLocPhongTheoHinhThucThi.UseVisualStyleBackColor = True
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcPhongHoc.Location = New System.Drawing.Point(3, 27)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(347, 298)
        Me.grcPhongHoc.TabIndex = 11
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn4, Me.GridColumn14, Me.GridColumn19})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.GroupCount = 1
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupedColumns = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn19, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Số phòng"
        Me.GridColumn2.FieldName = "So_phong"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Sức chứa"
        Me.GridColumn4.FieldName = "Suc_chua"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Hình thức thi"
        Me.GridColumn14.FieldName = "Ten_hinh_thuc"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 3
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Cơ sở"
        Me.GridColumn19.FieldName = "Ten_co_so"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 0
        '
        'TabNavigationPage1
        '
        Me.TabNavigationPage1.Caption = "Thiết lập tham số xếp"
        Me.TabNavigationPage1.Controls.Add(Me.XtraScrollableControl1)
        Me.TabNavigationPage1.Name = "TabNavigationPage1"
        Me.TabNavigationPage1.Size = New System.Drawing.Size(350, 328)
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.chkXepGiaoVienDuKienPhamViNgay)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepXepLich)
        Me.XtraScrollableControl1.Controls.Add(Me.chkUuTienCungHocPhanThiCungCoSo)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepXepCN)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepTimGv2KhacTinhChat)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepTimGv1KhacTinhChat)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepTimPhongKhacTinhChat)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepXepPhong)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepXepGiaoVien2)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepXepGiaoVien1)
        Me.XtraScrollableControl1.Controls.Add(Me.chkChoPhepXepT7)
        Me.XtraScrollableControl1.Controls.Add(Me.Label8)
        Me.XtraScrollableControl1.Controls.Add(Me.ThamSoGianCach4Tc)
        Me.XtraScrollableControl1.Controls.Add(Me.Label9)
        Me.XtraScrollableControl1.Controls.Add(Me.ThamSoGianCach2Tc)
        Me.XtraScrollableControl1.Controls.Add(Me.Label10)
        Me.XtraScrollableControl1.Controls.Add(Me.ThamSoGianCach3Tc)
        Me.XtraScrollableControl1.Controls.Add(Me.Label18)
        Me.XtraScrollableControl1.Controls.Add(Me.ThamSoTietDuocXep4Tc)
        Me.XtraScrollableControl1.Controls.Add(Me.Label14)
        Me.XtraScrollableControl1.Controls.Add(Me.ThamSoTietDuocXep2Tc)
        Me.XtraScrollableControl1.Controls.Add(Me.Label20)
        Me.XtraScrollableControl1.Controls.Add(Me.ThamSoTietDuocXep3Tc)
        Me.XtraScrollableControl1.Controls.Add(Me.Label19)
        Me.XtraScrollableControl1.Controls.Add(Me.ThamSoTietDuocXep1Tc)
        Me.XtraScrollableControl1.Controls.Add(Me.Label16)
        Me.XtraScrollableControl1.Controls.Add(Me.ThamSoGianCach1Tc)
        Me.XtraScrollableControl1.Controls.Add(Me.Label21)
        Me.XtraScrollableControl1.Controls.Add(Me.Label13)
        Me.XtraScrollableControl1.Controls.Add(Me.Label15)
        Me.XtraScrollableControl1.Controls.Add(Me.Label12)
        Me.XtraScrollableControl1.Controls.Add(Me.Label17)
        Me.XtraScrollableControl1.Controls.Add(Me.Label11)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(350, 328)
        Me.XtraScrollableControl1.TabIndex = 3
        '
        'chkXepGiaoVienDuKienPhamViNgay
        '
        Me.chkXepGiaoVienDuKienPhamViNgay.AutoSize = True
        Me.chkXepGiaoVienDuKienPhamViNgay.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkXepGiaoVienDuKienPhamViNgay.Location = New System.Drawing.Point(9, 302)
        Me.chkXepGiaoVienDuKienPhamViNgay.Name = "chkXepGiaoVienDuKienPhamViNgay"
        Me.chkXepGiaoVienDuKienPhamViNgay.Size = New System.Drawing.Size(273, 17)
        Me.chkXepGiaoVienDuKienPhamViNgay.TabIndex = 7
        Me.chkXepGiaoVienDuKienPhamViNgay.Text = "Cho phép xếp giáo viên dự kiến trong phạm vi ngày"
        Me.chkXepGiaoVienDuKienPhamViNgay.UseVisualStyleBackColor = True
        '
        'chkChoPhepTimGiaoVienKhacNgoaiDuKien
        '
        Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien.AutoSize = True
        Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien.Location = New System.Drawing.Point(9, 279)
        Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien.Name = "chkChoPhepTimGiaoVienKhacNgoaiDuKien"
        Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien.Size = New System.Drawing.Size(305, 17)
        Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien.TabIndex = 6
        Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien.Text = "Cho phép tìm giáo viên khác nếu hết giáo viên gán dự kiến"
        Me.chkChoPhepTimGiaoVienKhacNgoaiDuKien.UseVisualStyleBackColor = True
        '
        'chkChoPhepXepLich
        '
        Me.chkChoPhepXepLich.AutoSize = True
        Me.chkChoPhepXepLich.Checked = True
        Me.chkChoPhepXepLich.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChoPhepXepLich.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepXepLich.Location = New System.Drawing.Point(9, 145)
        Me.chkChoPhepXepLich.Name = "chkChoPhepXepLich"
        Me.chkChoPhepXepLich.Size = New System.Drawing.Size(111, 17)
        Me.chkChoPhepXepLich.TabIndex = 5
        Me.chkChoPhepXepLich.Text = "Cho phép xếp lịch"
        Me.chkChoPhepXepLich.UseVisualStyleBackColor = True
        '
        'chkUuTienCungHocPhanThiCungCoSo
        '
        Me.chkUuTienCungHocPhanThiCungCoSo.AutoSize = True
        Me.chkUuTienCungHocPhanThiCungCoSo.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkUuTienCungHocPhanThiCungCoSo.Location = New System.Drawing.Point(9, 212)
        Me.chkUuTienCungHocPhanThiCungCoSo.Name = "chkUuTienCungHocPhanThiCungCoSo"
        Me.chkUuTienCungHocPhanThiCungCoSo.Size = New System.Drawing.Size(226, 17)
        Me.chkUuTienCungHocPhanThiCungCoSo.TabIndex = 4
        Me.chkUuTienCungHocPhanThiCungCoSo.Text = "Cùng học phần, ưu tiên phòng cùng cơ sở"
        Me.chkUuTienCungHocPhanThiCungCoSo.UseVisualStyleBackColor = True
        '
        'chkChoPhepXepCN
        '
        Me.chkChoPhepXepCN.AutoSize = True
        Me.chkChoPhepXepCN.Checked = True
        Me.chkChoPhepXepCN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChoPhepXepCN.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepXepCN.Location = New System.Drawing.Point(191, 166)
        Me.chkChoPhepXepCN.Name = "chkChoPhepXepCN"
        Me.chkChoPhepXepCN.Size = New System.Drawing.Size(110, 17)
        Me.chkChoPhepXepCN.TabIndex = 3
        Me.chkChoPhepXepCN.Text = "Cho phép xếp CN"
        Me.chkChoPhepXepCN.UseVisualStyleBackColor = True
        '
        'chkChoPhepTimGv2KhacTinhChat
        '
        Me.chkChoPhepTimGv2KhacTinhChat.AutoSize = True
        Me.chkChoPhepTimGv2KhacTinhChat.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepTimGv2KhacTinhChat.Location = New System.Drawing.Point(191, 256)
        Me.chkChoPhepTimGv2KhacTinhChat.Name = "chkChoPhepTimGv2KhacTinhChat"
        Me.chkChoPhepTimGv2KhacTinhChat.Size = New System.Drawing.Size(124, 17)
        Me.chkChoPhepTimGv2KhacTinhChat.TabIndex = 3
        Me.chkChoPhepTimGv2KhacTinhChat.Text = "Tìm gv 2 khác b.môn"
        Me.chkChoPhepTimGv2KhacTinhChat.UseVisualStyleBackColor = True
        '
        'chkChoPhepTimGv1KhacTinhChat
        '
        Me.chkChoPhepTimGv1KhacTinhChat.AutoSize = True
        Me.chkChoPhepTimGv1KhacTinhChat.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepTimGv1KhacTinhChat.Location = New System.Drawing.Point(191, 235)
        Me.chkChoPhepTimGv1KhacTinhChat.Name = "chkChoPhepTimGv1KhacTinhChat"
        Me.chkChoPhepTimGv1KhacTinhChat.Size = New System.Drawing.Size(124, 17)
        Me.chkChoPhepTimGv1KhacTinhChat.TabIndex = 3
        Me.chkChoPhepTimGv1KhacTinhChat.Text = "Tìm gv 1 khác b.môn"
        Me.chkChoPhepTimGv1KhacTinhChat.UseVisualStyleBackColor = True
        '
        'chkChoPhepTimPhongKhacTinhChat
        '
        Me.chkChoPhepTimPhongKhacTinhChat.AutoSize = True
        Me.chkChoPhepTimPhongKhacTinhChat.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepTimPhongKhacTinhChat.Location = New System.Drawing.Point(191, 189)
        Me.chkChoPhepTimPhongKhacTinhChat.Name = "chkChoPhepTimPhongKhacTinhChat"
        Me.chkChoPhepTimPhongKhacTinhChat.Size = New System.Drawing.Size(132, 17)
        Me.chkChoPhepTimPhongKhacTinhChat.TabIndex = 3
        Me.chkChoPhepTimPhongKhacTinhChat.Text = "Tìm phòng khác t.chất"
        Me.chkChoPhepTimPhongKhacTinhChat.UseVisualStyleBackColor = True
        '
        'chkChoPhepXepPhong
        '
        Me.chkChoPhepXepPhong.AutoSize = True
        Me.chkChoPhepXepPhong.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepXepPhong.Location = New System.Drawing.Point(9, 189)
        Me.chkChoPhepXepPhong.Name = "chkChoPhepXepPhong"
        Me.chkChoPhepXepPhong.Size = New System.Drawing.Size(126, 17)
        Me.chkChoPhepXepPhong.TabIndex = 3
        Me.chkChoPhepXepPhong.Text = "Cho phép xếp phòng"
        Me.chkChoPhepXepPhong.UseVisualStyleBackColor = True
        '
        'chkChoPhepXepGiaoVien2
        '
        Me.chkChoPhepXepGiaoVien2.AutoSize = True
        Me.chkChoPhepXepGiaoVien2.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepXepGiaoVien2.Location = New System.Drawing.Point(9, 256)
        Me.chkChoPhepXepGiaoVien2.Name = "chkChoPhepXepGiaoVien2"
        Me.chkChoPhepXepGiaoVien2.Size = New System.Drawing.Size(166, 17)
        Me.chkChoPhepXepGiaoVien2.TabIndex = 3
        Me.chkChoPhepXepGiaoVien2.Text = "Cho phép xếp g.viên coi thi 2"
        Me.chkChoPhepXepGiaoVien2.UseVisualStyleBackColor = True
        '
        'chkChoPhepXepGiaoVien1
        '
        Me.chkChoPhepXepGiaoVien1.AutoSize = True
        Me.chkChoPhepXepGiaoVien1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepXepGiaoVien1.Location = New System.Drawing.Point(9, 235)
        Me.chkChoPhepXepGiaoVien1.Name = "chkChoPhepXepGiaoVien1"
        Me.chkChoPhepXepGiaoVien1.Size = New System.Drawing.Size(166, 17)
        Me.chkChoPhepXepGiaoVien1.TabIndex = 3
        Me.chkChoPhepXepGiaoVien1.Text = "Cho phép xếp g.viên coi thi 1"
        Me.chkChoPhepXepGiaoVien1.UseVisualStyleBackColor = True
        '
        'chkChoPhepXepT7
        '
        Me.chkChoPhepXepT7.AutoSize = True
        Me.chkChoPhepXepT7.Checked = True
        Me.chkChoPhepXepT7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChoPhepXepT7.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.chkChoPhepXepT7.Location = New System.Drawing.Point(9, 168)
        Me.chkChoPhepXepT7.Name = "chkChoPhepXepT7"
        Me.chkChoPhepXepT7.Size = New System.Drawing.Size(112, 17)
        Me.chkChoPhepXepT7.TabIndex = 3
        Me.chkChoPhepXepT7.Text = "Cho phép xếp T.7"
        Me.chkChoPhepXepT7.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label8.Location = New System.Drawing.Point(9, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "* Số ngày dãn cách"
        '
        'ThamSoGianCach4Tc
        '
        Me.ThamSoGianCach4Tc.Location = New System.Drawing.Point(239, 46)
        Me.ThamSoGianCach4Tc.Name = "ThamSoGianCach4Tc"
        Me.ThamSoGianCach4Tc.Size = New System.Drawing.Size(28, 21)
        Me.ThamSoGianCach4Tc.TabIndex = 2
        Me.ThamSoGianCach4Tc.Text = "3"
        Me.ThamSoGianCach4Tc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label9.Location = New System.Drawing.Point(9, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "* Cặp tiết được xếp"
        '
        'ThamSoGianCach2Tc
        '
        Me.ThamSoGianCach2Tc.Location = New System.Drawing.Point(72, 45)
        Me.ThamSoGianCach2Tc.Name = "ThamSoGianCach2Tc"
        Me.ThamSoGianCach2Tc.Size = New System.Drawing.Size(28, 21)
        Me.ThamSoGianCach2Tc.TabIndex = 2
        Me.ThamSoGianCach2Tc.Text = "1.5"
        Me.ThamSoGianCach2Tc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "1 tín chỉ"
        '
        'ThamSoGianCach3Tc
        '
        Me.ThamSoGianCach3Tc.Location = New System.Drawing.Point(239, 25)
        Me.ThamSoGianCach3Tc.Name = "ThamSoGianCach3Tc"
        Me.ThamSoGianCach3Tc.Size = New System.Drawing.Size(28, 21)
        Me.ThamSoGianCach3Tc.TabIndex = 2
        Me.ThamSoGianCach3Tc.Text = "2.5"
        Me.ThamSoGianCach3Tc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(18, 97)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "1 tín chỉ"
        '
        'ThamSoTietDuocXep4Tc
        '
        Me.ThamSoTietDuocXep4Tc.Location = New System.Drawing.Point(238, 112)
        Me.ThamSoTietDuocXep4Tc.Name = "ThamSoTietDuocXep4Tc"
        Me.ThamSoTietDuocXep4Tc.Size = New System.Drawing.Size(63, 21)
        Me.ThamSoTietDuocXep4Tc.TabIndex = 2
        Me.ThamSoTietDuocXep4Tc.Text = "1-5"
        Me.ThamSoTietDuocXep4Tc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(103, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "ngày"
        '
        'ThamSoTietDuocXep2Tc
        '
        Me.ThamSoTietDuocXep2Tc.Location = New System.Drawing.Point(72, 112)
        Me.ThamSoTietDuocXep2Tc.Name = "ThamSoTietDuocXep2Tc"
        Me.ThamSoTietDuocXep2Tc.Size = New System.Drawing.Size(63, 21)
        Me.ThamSoTietDuocXep2Tc.TabIndex = 2
        Me.ThamSoTietDuocXep2Tc.Text = "1-3-5-7"
        Me.ThamSoTietDuocXep2Tc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(184, 97)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "3 tín chỉ"
        '
        'ThamSoTietDuocXep3Tc
        '
        Me.ThamSoTietDuocXep3Tc.Location = New System.Drawing.Point(238, 91)
        Me.ThamSoTietDuocXep3Tc.Name = "ThamSoTietDuocXep3Tc"
        Me.ThamSoTietDuocXep3Tc.Size = New System.Drawing.Size(63, 21)
        Me.ThamSoTietDuocXep3Tc.TabIndex = 2
        Me.ThamSoTietDuocXep3Tc.Text = "1-5"
        Me.ThamSoTietDuocXep3Tc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 117)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "2 tín chỉ"
        '
        'ThamSoTietDuocXep1Tc
        '
        Me.ThamSoTietDuocXep1Tc.Location = New System.Drawing.Point(72, 91)
        Me.ThamSoTietDuocXep1Tc.Name = "ThamSoTietDuocXep1Tc"
        Me.ThamSoTietDuocXep1Tc.Size = New System.Drawing.Size(63, 21)
        Me.ThamSoTietDuocXep1Tc.TabIndex = 2
        Me.ThamSoTietDuocXep1Tc.Text = "1-3-5-7"
        Me.ThamSoTietDuocXep1Tc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(270, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "ngày"
        '
        'ThamSoGianCach1Tc
        '
        Me.ThamSoGianCach1Tc.Location = New System.Drawing.Point(72, 24)
        Me.ThamSoGianCach1Tc.Name = "ThamSoGianCach1Tc"
        Me.ThamSoGianCach1Tc.Size = New System.Drawing.Size(28, 21)
        Me.ThamSoGianCach1Tc.TabIndex = 2
        Me.ThamSoGianCach1Tc.Text = "0.6"
        Me.ThamSoGianCach1Tc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(184, 117)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "4 tín chỉ"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(184, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "4 tín chỉ"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(103, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "ngày"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(184, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "3 tín chỉ"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(270, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "ngày"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "2 tín chỉ"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnXepTuDong, Me.btnQuetPhamVi, Me.btnXuatRangBuocMon, Me.btnXuatExcel, Me.btnInLichThi, Me.btnThongKeCacPhongCoSiSoNhoHonSucChua, Me.btnTuDongLayCanBoCoiThi1TheoLichHoc, Me.btnInDanhSachLichThiMauGiaoVien, Me.btnBoGroup, Me.btnGroupTheoMon, Me.btnGroupTheoNgayThi, Me.btnGroupTheoPhong, Me.btnMoRong, Me.btnThuNho, Me.btnQuetDanhSachThiSinhTrungLichHoc, Me.btnInDanhSachLichThi, Me.btnInDanhSachLichThiGiaoVien, Me.btnInDanhSachLichPhanCongGiaoVien, Me.btnDanhSachPhanCongCanBoCoiThi, Me.btnInLichThiTheoLopTinChi, Me.btnBienBanXacNhanCoiThi, Me.btnInLichThiTheoTuan, Me.btnInBangPhanCongCanBoCoiThi, Me.btnQuetLaiSoTietThiTheoSoPhutThi, Me.btnCaiDatTruongSuDung, Me.btnTongHopSoLuongCanBoCoiThiTheoGio, Me.btnTongHopSoLuongDuThiTheoKhoa, Me.btnBienBanGiamSatLamDePhongMay, Me.btnBienBanCoiThiPhongMay, Me.btnLichThiPhongMay, Me.btnInLichThiTheoLopTinChi_PELRINO, Me.btnInDanhSachLichChuanDauRa, Me.btnTongHopGioCoiThi, Me.btnTongHopLichThiKetThuc, Me.tgHienThiTuanXuatPhanBoPhong, Me.tgHienThiTuanXuatPhanBoSinhVien, Me.btnTongHopSoLuongCoiThiCBCT, Me.btnBRARATOR_InLichKiemTraKetThucDuKien, Me.btnVELVORIA_TongHopGioCoiThiChiTiet, Me.btnVELVORIA_DanhSachCanBoCoiThiDuKien, Me.btnVELVORIA_InDanhSachThiLai})
        Me.BarManager1.MaxItemId = 42
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1532, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 724)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1532, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 724)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1532, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 724)
        '
        'btnXepTuDong
        '
        Me.btnXepTuDong.Caption = "Xếp lịch tự động"
        Me.btnXepTuDong.Id = 0
        Me.btnXepTuDong.ImageOptions.ImageUri.Uri = "Today"
        Me.btnXepTuDong.Name = "btnXepTuDong"
        '
        'btnQuetPhamVi
        '
        Me.btnQuetPhamVi.Caption = "Chuẩn hóa, quét phạm vi, phân tích ràng buộc khi thiếu thông tin hoặc trước khi x" & _
    "ếp tự động"
        Me.btnQuetPhamVi.Id = 1
        Me.btnQuetPhamVi.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnQuetPhamVi.Name = "btnQuetPhamVi"
        '
        'btnXuatRangBuocMon
        '
        Me.btnXuatRangBuocMon.Caption = "Trích xuất ràng buộc môn"
        Me.btnXuatRangBuocMon.Id = 2
        Me.btnXuatRangBuocMon.ImageOptions.ImageUri.Uri = "Columns"
        Me.btnXuatRangBuocMon.Name = "btnXuatRangBuocMon"
        '
        'btnXuatExcel
        '
        Me.btnXuatExcel.Caption = "Xuất excel"
        Me.btnXuatExcel.Id = 3
        Me.btnXuatExcel.ImageOptions.ImageUri.Uri = "ExportToXLS"
        Me.btnXuatExcel.Name = "btnXuatExcel"
        '
        'btnInLichThi
        '
        Me.btnInLichThi.Caption = "In danh sách lịch thi"
        Me.btnInLichThi.Id = 4
        Me.btnInLichThi.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInLichThi.Name = "btnInLichThi"
        '
        'btnThongKeCacPhongCoSiSoNhoHonSucChua
        '
        Me.btnThongKeCacPhongCoSiSoNhoHonSucChua.Caption = "Thống kê các phòng thi có sĩ số nhỏ hơn sức chứa"
        Me.btnThongKeCacPhongCoSiSoNhoHonSucChua.Id = 5
        Me.btnThongKeCacPhongCoSiSoNhoHonSucChua.ImageOptions.ImageUri.Uri = "Zoom"
        Me.btnThongKeCacPhongCoSiSoNhoHonSucChua.Name = "btnThongKeCacPhongCoSiSoNhoHonSucChua"
        '
        'btnTuDongLayCanBoCoiThi1TheoLichHoc
        '
        Me.btnTuDongLayCanBoCoiThi1TheoLichHoc.Caption = "Tự động lấy giáo viên coi thi 1 theo cán bộ giảng dạy (tích chọn các phòng)"
        Me.btnTuDongLayCanBoCoiThi1TheoLichHoc.Id = 6
        Me.btnTuDongLayCanBoCoiThi1TheoLichHoc.ImageOptions.ImageUri.Uri = "ListBullets"
        Me.btnTuDongLayCanBoCoiThi1TheoLichHoc.Name = "btnTuDongLayCanBoCoiThi1TheoLichHoc"
        '
        'btnInDanhSachLichThiMauGiaoVien
        '
        Me.btnInDanhSachLichThiMauGiaoVien.Caption = "In danh sách lịch thi (giáo viên)"
        Me.btnInDanhSachLichThiMauGiaoVien.Id = 7
        Me.btnInDanhSachLichThiMauGiaoVien.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInDanhSachLichThiMauGiaoVien.Name = "btnInDanhSachLichThiMauGiaoVien"
        '
        'btnBoGroup
        '
        Me.btnBoGroup.Caption = "Bỏ Group"
        Me.btnBoGroup.Id = 8
        Me.btnBoGroup.ImageOptions.ImageUri.Uri = "IndentDecrease"
        Me.btnBoGroup.Name = "btnBoGroup"
        '
        'btnGroupTheoMon
        '
        Me.btnGroupTheoMon.Caption = "Group danh sách theo môn"
        Me.btnGroupTheoMon.Id = 9
        Me.btnGroupTheoMon.ImageOptions.ImageUri.Uri = "IndentIncrease"
        Me.btnGroupTheoMon.Name = "btnGroupTheoMon"
        '
        'btnGroupTheoNgayThi
        '
        Me.btnGroupTheoNgayThi.Caption = "Group danh sách theo ngày thi"
        Me.btnGroupTheoNgayThi.Id = 10
        Me.btnGroupTheoNgayThi.ImageOptions.ImageUri.Uri = "IndentIncrease"
        Me.btnGroupTheoNgayThi.Name = "btnGroupTheoNgayThi"
        '
        'btnGroupTheoPhong
        '
        Me.btnGroupTheoPhong.Caption = "Group danh sách theo phòng thi"
        Me.btnGroupTheoPhong.Id = 11
        Me.btnGroupTheoPhong.ImageOptions.ImageUri.Uri = "IndentIncrease"
        Me.btnGroupTheoPhong.Name = "btnGroupTheoPhong"
        '
        'btnMoRong
        '
        Me.btnMoRong.Caption = "Mở rộng"
        Me.btnMoRong.Id = 12
        Me.btnMoRong.ImageOptions.ImageUri.Uri = "FontSizeIncrease"
        Me.btnMoRong.Name = "btnMoRong"
        '
        'btnThuNho
        '
        Me.btnThuNho.Caption = "Thu nhỏ"
        Me.btnThuNho.Id = 13
        Me.btnThuNho.ImageOptions.ImageUri.Uri = "FontSizeDecrease"
        Me.btnThuNho.Name = "btnThuNho"
        '
        'btnQuetDanhSachThiSinhTrungLichHoc
        '
        Me.btnQuetDanhSachThiSinhTrungLichHoc.Caption = "Quét danh sách chi tiết, tìm sinh viên trùng lịch thi và lịch học của mình (tích c" & _
    "họn các phòng)"
        Me.btnQuetDanhSachThiSinhTrungLichHoc.Id = 14
        Me.btnQuetDanhSachThiSinhTrungLichHoc.ImageOptions.ImageUri.Uri = "Zoom"
        Me.btnQuetDanhSachThiSinhTrungLichHoc.Name = "btnQuetDanhSachThiSinhTrungLichHoc"
        '
        'btnInDanhSachLichThi
        '
        Me.btnInDanhSachLichThi.Caption = "In danh sách lịch thi"
        Me.btnInDanhSachLichThi.Id = 15
        Me.btnInDanhSachLichThi.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInDanhSachLichThi.Name = "btnInDanhSachLichThi"
        '
        'btnInDanhSachLichThiGiaoVien
        '
        Me.btnInDanhSachLichThiGiaoVien.Caption = "In danh sách lịch thi (giáo viên)"
        Me.btnInDanhSachLichThiGiaoVien.Id = 16
        Me.btnInDanhSachLichThiGiaoVien.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInDanhSachLichThiGiaoVien.Name = "btnInDanhSachLichThiGiaoVien"
        '
        'btnInDanhSachLichPhanCongGiaoVien
        '
        Me.btnInDanhSachLichPhanCongGiaoVien.Caption = "In danh sách lịch thi và phân công giáo viên dự kiến"
        Me.btnInDanhSachLichPhanCongGiaoVien.Id = 17
        Me.btnInDanhSachLichPhanCongGiaoVien.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInDanhSachLichPhanCongGiaoVien.Name = "btnInDanhSachLichPhanCongGiaoVien"
        '
        'btnDanhSachPhanCongCanBoCoiThi
        '
        Me.btnDanhSachPhanCongCanBoCoiThi.Caption = "In danh sách phân công cán bộ coi thi (theo ngày)"
        Me.btnDanhSachPhanCongCanBoCoiThi.Id = 18
        Me.btnDanhSachPhanCongCanBoCoiThi.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.print_16x161
        Me.btnDanhSachPhanCongCanBoCoiThi.ImageOptions.ImageUri.Uri = "Print"
        Me.btnDanhSachPhanCongCanBoCoiThi.ImageOptions.LargeImage = Global.PLANMAN.My.Resources.Resources.print_32x32
        Me.btnDanhSachPhanCongCanBoCoiThi.Name = "btnDanhSachPhanCongCanBoCoiThi"
        '
        'btnInLichThiTheoLopTinChi
        '
        Me.btnInLichThiTheoLopTinChi.Caption = "In danh sách lịch thi (theo lớp học phần)"
        Me.btnInLichThiTheoLopTinChi.Id = 19
        Me.btnInLichThiTheoLopTinChi.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInLichThiTheoLopTinChi.Name = "btnInLichThiTheoLopTinChi"
        Me.btnInLichThiTheoLopTinChi.Tag = "BELTAREX"
        '
        'btnBienBanXacNhanCoiThi
        '
        Me.btnBienBanXacNhanCoiThi.Caption = "In biên bản xác nhận cán bộ coi thi"
        Me.btnBienBanXacNhanCoiThi.Id = 20
        Me.btnBienBanXacNhanCoiThi.ImageOptions.ImageUri.Uri = "Print"
        Me.btnBienBanXacNhanCoiThi.Name = "btnBienBanXacNhanCoiThi"
        Me.btnBienBanXacNhanCoiThi.Tag = "PRITELIX"
        '
        'btnInLichThiTheoTuan
        '
        Me.btnInLichThiTheoTuan.Caption = "In danh sách lịch thi (theo tuần)"
        Me.btnInLichThiTheoTuan.Id = 21
        Me.btnInLichThiTheoTuan.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInLichThiTheoTuan.Name = "btnInLichThiTheoTuan"
        '
        'btnInBangPhanCongCanBoCoiThi
        '
        Me.btnInBangPhanCongCanBoCoiThi.Caption = "In bảng phân công cán bộ coi thi (giảng đường)"
        Me.btnInBangPhanCongCanBoCoiThi.Id = 22
        Me.btnInBangPhanCongCanBoCoiThi.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInBangPhanCongCanBoCoiThi.Name = "btnInBangPhanCongCanBoCoiThi"
        Me.btnInBangPhanCongCanBoCoiThi.Tag = "VELVORIA"
        '
        'btnQuetLaiSoTietThiTheoSoPhutThi
        '
        Me.btnQuetLaiSoTietThiTheoSoPhutThi.Caption = "Quét lại số tiết thi theo thời gian thi đã gán (tích chọn các phòng)"
        Me.btnQuetLaiSoTietThiTheoSoPhutThi.Id = 23
        Me.btnQuetLaiSoTietThiTheoSoPhutThi.ImageOptions.ImageUri.Uri = "Zoom"
        Me.btnQuetLaiSoTietThiTheoSoPhutThi.Name = "btnQuetLaiSoTietThiTheoSoPhutThi"
        '
        'btnCaiDatTruongSuDung
        '
        Me.btnCaiDatTruongSuDung.Caption = "Cài đặt trường thông tin sử dụng"
        Me.btnCaiDatTruongSuDung.Id = 24
        Me.btnCaiDatTruongSuDung.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.design_16x16
        Me.btnCaiDatTruongSuDung.Name = "btnCaiDatTruongSuDung"
        '
        'btnTongHopSoLuongCanBoCoiThiTheoGio
        '
        Me.btnTongHopSoLuongCanBoCoiThiTheoGio.Caption = "Tông hợp số lượng cán bộ coi thi theo giờ thi"
        Me.btnTongHopSoLuongCanBoCoiThiTheoGio.Id = 25
        Me.btnTongHopSoLuongCanBoCoiThiTheoGio.ImageOptions.ImageUri.Uri = "Print"
        Me.btnTongHopSoLuongCanBoCoiThiTheoGio.Name = "btnTongHopSoLuongCanBoCoiThiTheoGio"
        '
        'btnTongHopSoLuongDuThiTheoKhoa
        '
        Me.btnTongHopSoLuongDuThiTheoKhoa.Caption = "Tổng hợp số lượng dự thi theo khoa học phần"
        Me.btnTongHopSoLuongDuThiTheoKhoa.Id = 26
        Me.btnTongHopSoLuongDuThiTheoKhoa.ImageOptions.ImageUri.Uri = "Print"
        Me.btnTongHopSoLuongDuThiTheoKhoa.Name = "btnTongHopSoLuongDuThiTheoKhoa"
        '
        'btnBienBanGiamSatLamDePhongMay
        '
        Me.btnBienBanGiamSatLamDePhongMay.Caption = "In biên bản giám sát làm đề (phòng máy)"
        Me.btnBienBanGiamSatLamDePhongMay.Id = 27
        Me.btnBienBanGiamSatLamDePhongMay.ImageOptions.ImageUri.Uri = "Print"
        Me.btnBienBanGiamSatLamDePhongMay.Name = "btnBienBanGiamSatLamDePhongMay"
        Me.btnBienBanGiamSatLamDePhongMay.Tag = "VELVORIA"
        '
        'btnBienBanCoiThiPhongMay
        '
        Me.btnBienBanCoiThiPhongMay.Caption = "In biên bản cán bộ coi thi (phòng máy)"
        Me.btnBienBanCoiThiPhongMay.Id = 28
        Me.btnBienBanCoiThiPhongMay.ImageOptions.ImageUri.Uri = "Print"
        Me.btnBienBanCoiThiPhongMay.Name = "btnBienBanCoiThiPhongMay"
        Me.btnBienBanCoiThiPhongMay.Tag = "VELVORIA"
        '
        'btnLichThiPhongMay
        '
        Me.btnLichThiPhongMay.Caption = "In danh sách lịch thi (phòng máy)"
        Me.btnLichThiPhongMay.Id = 30
        Me.btnLichThiPhongMay.ImageOptions.ImageUri.Uri = "Print"
        Me.btnLichThiPhongMay.Name = "btnLichThiPhongMay"
        Me.btnLichThiPhongMay.Tag = "VELVORIA"
        '
        'btnInLichThiTheoLopTinChi_PELRINO
        '
        Me.btnInLichThiTheoLopTinChi_PELRINO.Caption = "In danh sách lịch thi (theo lớp học phần)"
        Me.btnInLichThiTheoLopTinChi_PELRINO.Id = 31
        Me.btnInLichThiTheoLopTinChi_PELRINO.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInLichThiTheoLopTinChi_PELRINO.Name = "btnInLichThiTheoLopTinChi_PELRINO"
        Me.btnInLichThiTheoLopTinChi_PELRINO.Tag = "PELRINO"
        '
        'btnInDanhSachLichChuanDauRa
        '
        Me.btnInDanhSachLichChuanDauRa.Caption = "In danh sách lịch thi (chuẩn đầu ra)"
        Me.btnInDanhSachLichChuanDauRa.Id = 32
        Me.btnInDanhSachLichChuanDauRa.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInDanhSachLichChuanDauRa.Name = "btnInDanhSachLichChuanDauRa"
        Me.btnInDanhSachLichChuanDauRa.Tag = "PELRINO"
        '
        'btnTongHopGioCoiThi
        '
        Me.btnTongHopGioCoiThi.Caption = "Tổng hợp giờ coi thi theo năm học"
        Me.btnTongHopGioCoiThi.Id = 33
        Me.btnTongHopGioCoiThi.ImageOptions.ImageUri.Uri = "Print"
        Me.btnTongHopGioCoiThi.Name = "btnTongHopGioCoiThi"
        Me.btnTongHopGioCoiThi.Tag = "VELVORIA"
        '
        'btnTongHopLichThiKetThuc
        '
        Me.btnTongHopLichThiKetThuc.Caption = "Tổng hợp lịch thi kết thúc học kỳ"
        Me.btnTongHopLichThiKetThuc.Id = 34
        Me.btnTongHopLichThiKetThuc.ImageOptions.ImageUri.Uri = "Print"
        Me.btnTongHopLichThiKetThuc.Name = "btnTongHopLichThiKetThuc"
        Me.btnTongHopLichThiKetThuc.Tag = "PRITELIX"
        '
        'tgHienThiTuanXuatPhanBoPhong
        '
        Me.tgHienThiTuanXuatPhanBoPhong.Caption = "Hiển thị tần xuất phòng trên lưới phân bổ"
        Me.tgHienThiTuanXuatPhanBoPhong.Id = 35
        Me.tgHienThiTuanXuatPhanBoPhong.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.highlightcellsrules_16x16
        Me.tgHienThiTuanXuatPhanBoPhong.Name = "tgHienThiTuanXuatPhanBoPhong"
        '
        'tgHienThiTuanXuatPhanBoSinhVien
        '
        Me.tgHienThiTuanXuatPhanBoSinhVien.Caption = "Hiển thị tần xuất số lượng sinh viên trên lưới phân bổ"
        Me.tgHienThiTuanXuatPhanBoSinhVien.Id = 36
        Me.tgHienThiTuanXuatPhanBoSinhVien.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.highlightcellsrules_16x16
        Me.tgHienThiTuanXuatPhanBoSinhVien.Name = "tgHienThiTuanXuatPhanBoSinhVien"
        '
        'btnTongHopSoLuongCoiThiCBCT
        '
        Me.btnTongHopSoLuongCoiThiCBCT.Caption = "Tổng hợp số lượt phòng thi, cán bộ coi thi"
        Me.btnTongHopSoLuongCoiThiCBCT.Id = 37
        Me.btnTongHopSoLuongCoiThiCBCT.ImageOptions.ImageUri.Uri = "Print"
        Me.btnTongHopSoLuongCoiThiCBCT.Name = "btnTongHopSoLuongCoiThiCBCT"
        '
        'btnBRARATOR_InLichKiemTraKetThucDuKien
        '
        Me.btnBRARATOR_InLichKiemTraKetThucDuKien.Caption = "In lịch kiểm tra kết thúc dự kiến"
        Me.btnBRARATOR_InLichKiemTraKetThucDuKien.Id = 38
        Me.btnBRARATOR_InLichKiemTraKetThucDuKien.ImageOptions.ImageUri.Uri = "Print"
        Me.btnBRARATOR_InLichKiemTraKetThucDuKien.Name = "btnBRARATOR_InLichKiemTraKetThucDuKien"
        Me.btnBRARATOR_InLichKiemTraKetThucDuKien.Tag = "ALTAREN"
        '
        'btnVELVORIA_TongHopGioCoiThiChiTiet
        '
        Me.btnVELVORIA_TongHopGioCoiThiChiTiet.Caption = "Tổng hợp giờ coi thi chi tiết theo năm học"
        Me.btnVELVORIA_TongHopGioCoiThiChiTiet.Id = 39
        Me.btnVELVORIA_TongHopGioCoiThiChiTiet.ImageOptions.ImageUri.Uri = "Print"
        Me.btnVELVORIA_TongHopGioCoiThiChiTiet.Name = "btnVELVORIA_TongHopGioCoiThiChiTiet"
        Me.btnVELVORIA_TongHopGioCoiThiChiTiet.Tag = "VELVORIA"
        '
        'btnVELVORIA_DanhSachCanBoCoiThiDuKien
        '
        Me.btnVELVORIA_DanhSachCanBoCoiThiDuKien.Caption = "In danh sách phân công cán bộ coi thi"
        Me.btnVELVORIA_DanhSachCanBoCoiThiDuKien.Id = 40
        Me.btnVELVORIA_DanhSachCanBoCoiThiDuKien.ImageOptions.ImageUri.Uri = "Print"
        Me.btnVELVORIA_DanhSachCanBoCoiThiDuKien.Name = "btnVELVORIA_DanhSachCanBoCoiThiDuKien"
        Me.btnVELVORIA_DanhSachCanBoCoiThiDuKien.Tag = "VELVORIA"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(257, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 15)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Đợt:"
        '
        'GridView2
        '
        Me.GridView2.Name = "GridView2"
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.Location = New System.Drawing.Point(55, 3)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Size = New System.Drawing.Size(325, 25)
        Me.miniToolStrip.TabIndex = 12
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.DropDownControl = Me.PopupChucNang
        Me.DropDownButton1.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.edittask_16x16
        Me.DropDownButton1.Location = New System.Drawing.Point(1215, 10)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(122, 23)
        Me.DropDownButton1.TabIndex = 22
        Me.DropDownButton1.Text = "Chức năng"
        '
        'PopupChucNang
        '
        Me.PopupChucNang.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetPhamVi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXepTuDong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatRangBuocMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThongKeCacPhongCoSiSoNhoHonSucChua), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetDanhSachThiSinhTrungLichHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetLaiSoTietThiTheoSoPhutThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTuDongLayCanBoCoiThi1TheoLichHoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoRong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThuNho), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBoGroup), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoNgayThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupTheoPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCaiDatTruongSuDung), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiTuanXuatPhanBoPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.tgHienThiTuanXuatPhanBoSinhVien)})
        Me.PopupChucNang.Manager = Me.BarManager1
        Me.PopupChucNang.Name = "PopupChucNang"
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton2.DropDownControl = Me.PopupIn
        Me.DropDownButton2.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.print_16x16
        Me.DropDownButton2.Location = New System.Drawing.Point(1343, 10)
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Size = New System.Drawing.Size(73, 23)
        Me.DropDownButton2.TabIndex = 22
        Me.DropDownButton2.Text = "In"
        '
        'PopupIn
        '
        Me.PopupIn.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachLichThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachLichThiGiaoVien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachLichPhanCongGiaoVien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDanhSachPhanCongCanBoCoiThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInLichThiTheoLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInLichThiTheoLopTinChi_PELRINO), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInLichThiTheoTuan), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInBangPhanCongCanBoCoiThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBienBanXacNhanCoiThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBienBanGiamSatLamDePhongMay), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBienBanCoiThiPhongMay), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLichThiPhongMay), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachLichChuanDauRa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBRARATOR_InLichKiemTraKetThucDuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnVELVORIA_DanhSachCanBoCoiThiDuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnVELVORIA_InDanhSachThiLai)})
        Me.PopupIn.Manager = Me.BarManager1
        Me.PopupIn.Name = "PopupIn"
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(288, 8)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot_thi", "Đợt thi", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Center, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta", "Mô tả", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Ten_dot"
        Me.luDot.Properties.NullText = "Chọn đợt"
        Me.luDot.Properties.ValueMember = "ID_dot_thi"
        Me.luDot.Size = New System.Drawing.Size(89, 22)
        Me.luDot.TabIndex = 121
        '
        'btnTaiDuLieu
        '
        Me.btnTaiDuLieu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTaiDuLieu.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.reset_16x16
        Me.btnTaiDuLieu.Location = New System.Drawing.Point(1123, 10)
        Me.btnTaiDuLieu.Name = "btnTaiDuLieu"
        Me.btnTaiDuLieu.Size = New System.Drawing.Size(86, 23)
        Me.btnTaiDuLieu.TabIndex = 127
        Me.btnTaiDuLieu.Text = "Tải dữ liệu"
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(157, 8)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày")})
        Me.luNamHoc.Properties.DisplayMember = "Nam_hoc"
        Me.luNamHoc.Properties.NullText = ""
        Me.luNamHoc.Properties.ValueMember = "Nam_hoc"
        Me.luNamHoc.Size = New System.Drawing.Size(89, 22)
        Me.luNamHoc.TabIndex = 134
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(49, 8)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Properties.NullText = ""
        Me.luHocKy.Size = New System.Drawing.Size(40, 22)
        Me.luHocKy.TabIndex = 135
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(99, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 15)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "Năm học:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 133
        Me.Label1.Text = "Học kỳ:"
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton3.DropDownControl = Me.PopInTongHop
        Me.DropDownButton3.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.print_16x16
        Me.DropDownButton3.Location = New System.Drawing.Point(1422, 10)
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Size = New System.Drawing.Size(107, 23)
        Me.DropDownButton3.TabIndex = 140
        Me.DropDownButton3.Text = "Tổng hợp"
        '
        'PopInTongHop
        '
        Me.PopInTongHop.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnTongHopSoLuongCanBoCoiThiTheoGio), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTongHopSoLuongDuThiTheoKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTongHopGioCoiThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnVELVORIA_TongHopGioCoiThiChiTiet), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTongHopLichThiKetThuc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTongHopSoLuongCoiThiCBCT)})
        Me.PopInTongHop.Manager = Me.BarManager1
        Me.PopInTongHop.Name = "PopInTongHop"
        '
        'luID_khoa
        '
        Me.luID_khoa.EditValue = "Chọn khoa"
        Me.luID_khoa.Location = New System.Drawing.Point(429, 8)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa.Properties.NullText = "Chọn khoa"
        Me.luID_khoa.Properties.PopupView = Me.GridLookUpEdit1View
        Me.luID_khoa.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa.Size = New System.Drawing.Size(89, 22)
        Me.luID_khoa.TabIndex = 145
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn40, Me.GridColumn41})
        Me.GridLookUpEdit1View.DetailHeight = 303
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'GridColumn40
        '
        Me.GridColumn40.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn40.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.Caption = "Mã khoa"
        Me.GridColumn40.FieldName = "Ma_khoa"
        Me.GridColumn40.MinWidth = 17
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 0
        Me.GridColumn40.Width = 181
        '
        'GridColumn41
        '
        Me.GridColumn41.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn41.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn41.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn41.Caption = "Tên khoa"
        Me.GridColumn41.FieldName = "Ten_khoa"
        Me.GridColumn41.MinWidth = 17
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 1
        Me.GridColumn41.Width = 609
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(389, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 15)
        Me.Label22.TabIndex = 146
        Me.Label22.Text = "Khoa:"
        '
        'btnVELVORIA_InDanhSachThiLai
        '
        Me.btnVELVORIA_InDanhSachThiLai.Caption = "In danh sách thi lại"
        Me.btnVELVORIA_InDanhSachThiLai.Id = 41
        Me.btnVELVORIA_InDanhSachThiLai.ImageOptions.ImageUri.Uri = "Print"
        Me.btnVELVORIA_InDanhSachThiLai.Name = "btnVELVORIA_InDanhSachThiLai"
        Me.btnVELVORIA_InDanhSachThiLai.Tag = "VELVORIA"
        '
        'lorlaVia_XepLichThiTheoDot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1532, 724)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.luID_khoa)
        Me.Controls.Add(Me.DropDownButton3)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnTaiDuLieu)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.DropDownButton2)
        Me.Controls.Add(Me.DropDownButton1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_XepLichThiTheoDot"
        Me.Text = "lorlaVia_XepLichThiThoDot"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNgayThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbThongTinPhanPhong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbThongTinPhanPhong.ResumeLayout(False)
        Me.tbGiaoVien.ResumeLayout(False)
        Me.tbGiaoVien.PerformLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPhongHoc.ResumeLayout(False)
        Me.tbPhongHoc.PerformLayout()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage1.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.XtraScrollableControl1.PerformLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupChucNang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopInTongHop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
