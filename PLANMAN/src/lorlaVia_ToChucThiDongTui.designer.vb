Partial Class lorlaVia_ToChucThiDongTui
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnThemPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSuaPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDanhSoBaoDanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachDanPhongThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInMauDanhSachMauTracNhiemTuLuan = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnThemToChucThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSuaToChucThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaToChucThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnImportExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaSinhVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachLuanVanVanDap = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetGhiChuThi = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.btnBELTAREXDanhSachDuThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInBienBanBanGiaoDuThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachDuThiKetThucHocPhan = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachKetQuaThiLan1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInDanhSachKetQuaThiLan2 = New DevExpress.XtraBars.BarButtonItem()
        Me.tgLocDanhSachCoGhiChuThi = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgInLocBoSinhVienGhiChuThi = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.print_BangDoiChieuSBD_Phach = New DevExpress.XtraBars.BarButtonItem()
        Me.print_BangChamThiTheoSoPhach = New DevExpress.XtraBars.BarButtonItem()
        Me.print_DanhSachSinhVienTheoSoPhach = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSapXepTheo = New DevExpress.XtraBars.BarEditItem()
        Me.cmbSapXepTheo = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.print_BienBanDonTui = New DevExpress.XtraBars.BarButtonItem()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkChonTatCaSinhVien = New DevExpress.XtraEditors.CheckEdit()
        Me.grcDanhSachChiTiet = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachChiTiet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.splitDanhSachChiTiet = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitDanhSach = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkHienThiDungKhoa = New DevExpress.XtraEditors.CheckEdit()
        Me.btnRight = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLeft = New DevExpress.XtraEditors.SimpleButton()
        Me.chkChonTatCaMon = New DevExpress.XtraEditors.CheckEdit()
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
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.popupTuyChon = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkChonTatCaPhong = New DevExpress.XtraEditors.CheckEdit()
        Me.grcDanhSachPhong = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachPhong = New DevExpress.XtraGrid.Views.Grid.GridView()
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
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdUnlock = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdLock = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdXoaDongTui = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbTui_thi = New System.Windows.Forms.ComboBox()
        Me.DropDownButton2 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupPrint = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.cmdDong_tui = New DevExpress.XtraEditors.SimpleButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSapXepTheo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChonTatCaSinhVien.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitDanhSachChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitDanhSachChiTiet.SuspendLayout()
        CType(Me.SplitDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitDanhSach.SuspendLayout()
        CType(Me.chkHienThiDungKhoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChonTatCaMon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popupTuyChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChonTatCaPhong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(118, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Năm học"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 26)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Học kỳ"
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
        '
        'btnInMauDanhSachMauTracNhiemTuLuan
        '
        Me.btnInMauDanhSachMauTracNhiemTuLuan.Caption = "In danh sách dự thi mẫu vấn đáp, tự luận, trắc nhiệm (tích chọn các phòng cần in)"
        Me.btnInMauDanhSachMauTracNhiemTuLuan.Id = 14
        Me.btnInMauDanhSachMauTracNhiemTuLuan.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInMauDanhSachMauTracNhiemTuLuan.Name = "btnInMauDanhSachMauTracNhiemTuLuan"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnThemToChucThi, Me.btnSuaToChucThi, Me.btnXoaToChucThi, Me.btnThemPhong, Me.btnSuaPhong, Me.btnXoaPhong, Me.btnImportExcel, Me.btnXoaSinhVien, Me.btnDanhSoBaoDanh, Me.btnInDanhSachDanPhongThi, Me.btnInDanhSachLuanVanVanDap, Me.BarButtonItem1, Me.BarButtonItem2, Me.btnInMauDanhSachMauTracNhiemTuLuan, Me.btnQuet, Me.btnQuetGhiChuThi, Me.BarSubItem1, Me.btnInBienBanBanGiaoDuThi, Me.btnBELTAREXDanhSachDuThi, Me.btnInDanhSachDuThiKetThucHocPhan, Me.btnInDanhSachKetQuaThiLan1, Me.btnInDanhSachKetQuaThiLan2, Me.tgLocDanhSachCoGhiChuThi, Me.tgInLocBoSinhVienGhiChuThi, Me.print_BangDoiChieuSBD_Phach, Me.print_BangChamThiTheoSoPhach, Me.print_DanhSachSinhVienTheoSoPhach, Me.btnSapXepTheo, Me.print_BienBanDonTui})
        Me.BarManager1.MaxItemId = 32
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
        'btnInDanhSachLuanVanVanDap
        '
        Me.btnInDanhSachLuanVanVanDap.Caption = "In danh sách dự thi"
        Me.btnInDanhSachLuanVanVanDap.Id = 11
        Me.btnInDanhSachLuanVanVanDap.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInDanhSachLuanVanVanDap.Name = "btnInDanhSachLuanVanVanDap"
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
        'btnQuet
        '
        Me.btnQuet.Caption = "Quét tổ chức thi mất ds phòng"
        Me.btnQuet.Id = 15
        Me.btnQuet.Name = "btnQuet"
        Me.btnQuet.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnQuetGhiChuThi
        '
        Me.btnQuetGhiChuThi.Caption = "Quét ghi chú thi (tích chọn các môn cần thao tác)"
        Me.btnQuetGhiChuThi.Id = 16
        Me.btnQuetGhiChuThi.ImageOptions.ImageUri.Uri = "Zoom"
        Me.btnQuetGhiChuThi.Name = "btnQuetGhiChuThi"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "In (tích chọn các môn cần thao tác)"
        Me.BarSubItem1.Id = 18
        Me.BarSubItem1.ImageOptions.ImageUri.Uri = "Print"
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachLuanVanVanDap), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBELTAREXDanhSachDuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInBienBanBanGiaoDuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachDuThiKetThucHocPhan), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachKetQuaThiLan1), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInDanhSachKetQuaThiLan2)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'btnBELTAREXDanhSachDuThi
        '
        Me.btnBELTAREXDanhSachDuThi.Caption = "In danh sách dự thi (mã đề)"
        Me.btnBELTAREXDanhSachDuThi.Id = 20
        Me.btnBELTAREXDanhSachDuThi.ImageOptions.ImageUri.Uri = "Print"
        Me.btnBELTAREXDanhSachDuThi.Name = "btnBELTAREXDanhSachDuThi"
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
        Me.btnInDanhSachKetQuaThiLan2.Caption = "In danh sách kết quả thi lần 2"
        Me.btnInDanhSachKetQuaThiLan2.Id = 23
        Me.btnInDanhSachKetQuaThiLan2.ImageOptions.ImageUri.Uri = "Print"
        Me.btnInDanhSachKetQuaThiLan2.Name = "btnInDanhSachKetQuaThiLan2"
        Me.btnInDanhSachKetQuaThiLan2.Tag = "PRITELIX"
        '
        'tgLocDanhSachCoGhiChuThi
        '
        Me.tgLocDanhSachCoGhiChuThi.BindableChecked = True
        Me.tgLocDanhSachCoGhiChuThi.Caption = "Khi hiển thị, lọc bỏ sinh viên không đủ điều kiện dự thi"
        Me.tgLocDanhSachCoGhiChuThi.Checked = True
        Me.tgLocDanhSachCoGhiChuThi.Id = 24
        Me.tgLocDanhSachCoGhiChuThi.Name = "tgLocDanhSachCoGhiChuThi"
        '
        'tgInLocBoSinhVienGhiChuThi
        '
        Me.tgInLocBoSinhVienGhiChuThi.Caption = "Khi in, lọc bỏ sinh viên không đủ điều kiện dự thi"
        Me.tgInLocBoSinhVienGhiChuThi.Id = 26
        Me.tgInLocBoSinhVienGhiChuThi.Name = "tgInLocBoSinhVienGhiChuThi"
        '
        'print_BangDoiChieuSBD_Phach
        '
        Me.print_BangDoiChieuSBD_Phach.Caption = "BẢNG ĐỐI CHIẾU SỐ PHÁCH"
        Me.print_BangDoiChieuSBD_Phach.Id = 27
        Me.print_BangDoiChieuSBD_Phach.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.print_BangDoiChieuSBD_Phach.ImageOptions.ImageUri.Uri = "Print"
        Me.print_BangDoiChieuSBD_Phach.Name = "print_BangDoiChieuSBD_Phach"
        '
        'print_BangChamThiTheoSoPhach
        '
        Me.print_BangChamThiTheoSoPhach.Caption = "PHIÊU CHẤM THI THEO SỐ PHÁCH"
        Me.print_BangChamThiTheoSoPhach.Id = 28
        Me.print_BangChamThiTheoSoPhach.ImageOptions.ImageUri.Uri = "Print"
        Me.print_BangChamThiTheoSoPhach.Name = "print_BangChamThiTheoSoPhach"
        '
        'print_DanhSachSinhVienTheoSoPhach
        '
        Me.print_DanhSachSinhVienTheoSoPhach.Caption = "DANH SÁCH SINH VIÊN THEO SỐ PHÁCH"
        Me.print_DanhSachSinhVienTheoSoPhach.Id = 29
        Me.print_DanhSachSinhVienTheoSoPhach.ImageOptions.ImageUri.Uri = "Print"
        Me.print_DanhSachSinhVienTheoSoPhach.Name = "print_DanhSachSinhVienTheoSoPhach"
        '
        'btnSapXepTheo
        '
        Me.btnSapXepTheo.AutoFillWidthInMenu = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnSapXepTheo.Caption = "Sắp xếp theo"
        Me.btnSapXepTheo.Edit = Me.cmbSapXepTheo
        Me.btnSapXepTheo.EditWidth = 100
        Me.btnSapXepTheo.Id = 30
        Me.btnSapXepTheo.Name = "btnSapXepTheo"
        '
        'cmbSapXepTheo
        '
        Me.cmbSapXepTheo.AutoHeight = False
        Me.cmbSapXepTheo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSapXepTheo.Items.AddRange(New Object() {"SBD", "Mã sinh viên", "Lớp - Họ tên", "Họ và tên"})
        Me.cmbSapXepTheo.Name = "cmbSapXepTheo"
        '
        'print_BienBanDonTui
        '
        Me.print_BienBanDonTui.Caption = "BIÊN BẢN DỒN TÚI"
        Me.print_BienBanDonTui.Id = 31
        Me.print_BienBanDonTui.ImageOptions.ImageUri.Uri = "Print"
        Me.print_BienBanDonTui.Name = "print_BienBanDonTui"
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "ID_ds_thi"
        Me.GridColumn23.FieldName = "ID_ds_thi"
        Me.GridColumn23.Name = "GridColumn23"
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "Ghi chú"
        Me.GridColumn22.FieldName = "Ghi_chu_thi"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowEdit = False
        Me.GridColumn22.OptionsColumn.ReadOnly = True
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 10
        Me.GridColumn22.Width = 105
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
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.OptionsColumn.ReadOnly = True
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 7
        Me.GridColumn21.Width = 95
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
        Me.GridColumn20.VisibleIndex = 5
        Me.GridColumn20.Width = 95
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
        Me.GridColumn19.VisibleIndex = 4
        Me.GridColumn19.Width = 95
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
        Me.GridColumn18.VisibleIndex = 3
        Me.GridColumn18.Width = 95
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
        Me.GridColumn17.VisibleIndex = 2
        Me.GridColumn17.Width = 95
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
        'chkChonTatCaSinhVien
        '
        Me.chkChonTatCaSinhVien.EditValue = True
        Me.chkChonTatCaSinhVien.Location = New System.Drawing.Point(13, 3)
        Me.chkChonTatCaSinhVien.MenuManager = Me.BarManager1
        Me.chkChonTatCaSinhVien.Name = "chkChonTatCaSinhVien"
        Me.chkChonTatCaSinhVien.Properties.Caption = "Chọn tất cả"
        Me.chkChonTatCaSinhVien.Size = New System.Drawing.Size(85, 35)
        Me.chkChonTatCaSinhVien.TabIndex = 5
        '
        'grcDanhSachChiTiet
        '
        Me.grcDanhSachChiTiet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachChiTiet.Location = New System.Drawing.Point(12, 48)
        Me.grcDanhSachChiTiet.MainView = Me.grvDanhSachChiTiet
        Me.grcDanhSachChiTiet.Name = "grcDanhSachChiTiet"
        Me.grcDanhSachChiTiet.Size = New System.Drawing.Size(1144, 265)
        Me.grcDanhSachChiTiet.TabIndex = 4
        Me.grcDanhSachChiTiet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachChiTiet})
        '
        'grvDanhSachChiTiet
        '
        Me.grvDanhSachChiTiet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn16, Me.GridColumn33, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn6, Me.GridColumn21, Me.GridColumn30, Me.GridColumn31, Me.GridColumn22, Me.GridColumn23})
        Me.grvDanhSachChiTiet.GridControl = Me.grcDanhSachChiTiet
        Me.grvDanhSachChiTiet.Name = "grvDanhSachChiTiet"
        Me.grvDanhSachChiTiet.OptionsSelection.MultiSelect = True
        Me.grvDanhSachChiTiet.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachChiTiet.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachChiTiet.OptionsView.ShowViewCaption = True
        Me.grvDanhSachChiTiet.ViewCaption = "Danh sách sinh viên: 0"
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "Khóa"
        Me.GridColumn33.FieldName = "Locked_tui"
        Me.GridColumn33.MinWidth = 30
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.OptionsColumn.ReadOnly = True
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 1
        Me.GridColumn33.Width = 81
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Tên phòng"
        Me.GridColumn6.FieldName = "Ten_phong"
        Me.GridColumn6.MinWidth = 30
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 6
        Me.GridColumn6.Width = 151
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "Số phách"
        Me.GridColumn30.FieldName = "So_phach"
        Me.GridColumn30.MinWidth = 25
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 8
        Me.GridColumn30.Width = 126
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Túi số"
        Me.GridColumn31.FieldName = "Tui_so"
        Me.GridColumn31.MinWidth = 25
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 9
        Me.GridColumn31.Width = 126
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
        Me.splitDanhSachChiTiet.Panel1.Controls.Add(Me.SplitDanhSach)
        Me.splitDanhSachChiTiet.Panel1.Text = "Panel1"
        '
        'splitDanhSachChiTiet.Panel2
        '
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.cmdUnlock)
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.cmdLock)
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.cmdXoaDongTui)
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.cmbTui_thi)
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.DropDownButton2)
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.cmdDong_tui)
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.Label5)
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.chkChonTatCaSinhVien)
        Me.splitDanhSachChiTiet.Panel2.Controls.Add(Me.grcDanhSachChiTiet)
        Me.splitDanhSachChiTiet.Panel2.Text = "Panel2"
        Me.splitDanhSachChiTiet.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.splitDanhSachChiTiet.Size = New System.Drawing.Size(1159, 545)
        Me.splitDanhSachChiTiet.SplitterPosition = 222
        Me.splitDanhSachChiTiet.TabIndex = 4
        Me.splitDanhSachChiTiet.Text = "SplitContainerControl1"
        '
        'SplitDanhSach
        '
        Me.SplitDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.SplitDanhSach.Name = "SplitDanhSach"
        '
        'SplitDanhSach.Panel1
        '
        Me.SplitDanhSach.Panel1.Controls.Add(Me.chkHienThiDungKhoa)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.btnRight)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.btnLeft)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.chkChonTatCaMon)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.luNamHoc)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.DropDownButton1)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.Label2)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.Label1)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.luDot)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.luHocKy)
        Me.SplitDanhSach.Panel1.Controls.Add(Me.Label3)
        Me.SplitDanhSach.Panel1.Text = "Panel1"
        '
        'SplitDanhSach.Panel2
        '
        Me.SplitDanhSach.Panel2.Controls.Add(Me.chkChonTatCaPhong)
        Me.SplitDanhSach.Panel2.Controls.Add(Me.grcDanhSachPhong)
        Me.SplitDanhSach.Panel2.Text = "Panel2"
        Me.SplitDanhSach.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.SplitDanhSach.Size = New System.Drawing.Size(1159, 222)
        Me.SplitDanhSach.SplitterPosition = 687
        Me.SplitDanhSach.TabIndex = 124
        '
        'chkHienThiDungKhoa
        '
        Me.chkHienThiDungKhoa.Location = New System.Drawing.Point(138, 35)
        Me.chkHienThiDungKhoa.Name = "chkHienThiDungKhoa"
        Me.chkHienThiDungKhoa.Properties.Caption = "Hiển thị đúng Khoa tổ chức thi"
        Me.chkHienThiDungKhoa.Size = New System.Drawing.Size(255, 35)
        Me.chkHienThiDungKhoa.TabIndex = 128
        '
        'btnRight
        '
        Me.btnRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRight.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnRight.ImageOptions.Image = My.Resources.Resources.double_right_16px
        Me.btnRight.Location = New System.Drawing.Point(661, 9)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(20, 20)
        Me.btnRight.TabIndex = 126
        '
        'btnLeft
        '
        Me.btnLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLeft.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.btnLeft.ImageOptions.Image = My.Resources.Resources.double_left_16px
        Me.btnLeft.Location = New System.Drawing.Point(635, 9)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(20, 20)
        Me.btnLeft.TabIndex = 127
        '
        'chkChonTatCaMon
        '
        Me.chkChonTatCaMon.Location = New System.Drawing.Point(12, 35)
        Me.chkChonTatCaMon.Name = "chkChonTatCaMon"
        Me.chkChonTatCaMon.Properties.Caption = "Chọn tất cả"
        Me.chkChonTatCaMon.Size = New System.Drawing.Size(120, 35)
        Me.chkChonTatCaMon.TabIndex = 125
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(13, 63)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(668, 156)
        Me.grcDanhSach.TabIndex = 124
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn28, Me.colThanhPhanThi})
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
        Me.GridColumn2.VisibleIndex = 7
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
        Me.GridColumn3.VisibleIndex = 8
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
        Me.GridColumn24.VisibleIndex = 6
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
        Me.GridColumn26.VisibleIndex = 5
        '
        'GridColumn28
        '
        Me.GridColumn28.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.Caption = "Ghi chú"
        Me.GridColumn28.FieldName = "Ghi_chu"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 9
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
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(200, 6)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày")})
        Me.luNamHoc.Properties.DisplayMember = "Nam_hoc"
        Me.luNamHoc.Properties.NullText = ""
        Me.luNamHoc.Properties.ValueMember = "Nam_hoc"
        Me.luNamHoc.Size = New System.Drawing.Size(89, 40)
        Me.luNamHoc.TabIndex = 74
        '
        'DropDownButton1
        '
        Me.DropDownButton1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.DropDownButton1.DropDownControl = Me.popupTuyChon
        Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.properties_16x161
        Me.DropDownButton1.Location = New System.Drawing.Point(529, 6)
        Me.DropDownButton1.MenuManager = Me.BarManager1
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(37, 26)
        Me.DropDownButton1.TabIndex = 123
        '
        'popupTuyChon
        '
        Me.popupTuyChon.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tgLocDanhSachCoGhiChuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSapXepTheo)})
        Me.popupTuyChon.Manager = Me.BarManager1
        Me.popupTuyChon.Name = "popupTuyChon"
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(351, 6)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot_thi", "Đợt thi", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Center, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta", "Mô tả", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Ten_dot"
        Me.luDot.Properties.NullText = "Chọn đợt"
        Me.luDot.Properties.PopupFormMinSize = New System.Drawing.Size(700, 350)
        Me.luDot.Properties.ValueMember = "ID_dot_thi"
        Me.luDot.Size = New System.Drawing.Size(172, 40)
        Me.luDot.TabIndex = 121
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(75, 6)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Properties.NullText = ""
        Me.luHocKy.Size = New System.Drawing.Size(37, 40)
        Me.luHocKy.TabIndex = 75
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(295, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 26)
        Me.Label3.TabIndex = 120
        Me.Label3.Text = "Đợt"
        '
        'chkChonTatCaPhong
        '
        Me.chkChonTatCaPhong.Location = New System.Drawing.Point(15, 35)
        Me.chkChonTatCaPhong.Name = "chkChonTatCaPhong"
        Me.chkChonTatCaPhong.Properties.Caption = "Chọn tất cả"
        Me.chkChonTatCaPhong.Size = New System.Drawing.Size(118, 35)
        Me.chkChonTatCaPhong.TabIndex = 7
        '
        'grcDanhSachPhong
        '
        Me.grcDanhSachPhong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachPhong.Location = New System.Drawing.Point(4, 63)
        Me.grcDanhSachPhong.MainView = Me.grvDanhSachPhong
        Me.grcDanhSachPhong.Name = "grcDanhSachPhong"
        Me.grcDanhSachPhong.Size = New System.Drawing.Size(453, 156)
        Me.grcDanhSachPhong.TabIndex = 6
        Me.grcDanhSachPhong.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachPhong})
        '
        'grvDanhSachPhong
        '
        Me.grvDanhSachPhong.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn27, Me.GridColumn29, Me.GridColumn32})
        Me.grvDanhSachPhong.GridControl = Me.grcDanhSachPhong
        Me.grvDanhSachPhong.Name = "grvDanhSachPhong"
        Me.grvDanhSachPhong.OptionsSelection.MultiSelect = True
        Me.grvDanhSachPhong.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachPhong.OptionsView.ShowGroupPanel = False
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Chọn"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn7.FieldName = "Chon"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
        Me.GridColumn7.Width = 44
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Tên phòng"
        Me.GridColumn8.FieldName = "Ten_phong"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.OptionsColumn.ReadOnly = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 71
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Số phòng"
        Me.GridColumn9.FieldName = "So_phong"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.OptionsColumn.ReadOnly = True
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 2
        Me.GridColumn9.Width = 71
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Số sinh viên dự kiến"
        Me.GridColumn10.FieldName = "So_sv"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.ReadOnly = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        Me.GridColumn10.Width = 71
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Số sinh viên đã chia"
        Me.GridColumn11.FieldName = "So_sv_da_chia"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.OptionsColumn.ReadOnly = True
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 4
        Me.GridColumn11.Width = 71
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Ngày thi"
        Me.GridColumn12.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn12.FieldName = "Ngay_thi"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.OptionsColumn.ReadOnly = True
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 5
        Me.GridColumn12.Width = 71
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Tiết"
        Me.GridColumn13.FieldName = "Tu_tiet"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.OptionsColumn.ReadOnly = True
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 6
        Me.GridColumn13.Width = 71
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Số tiết"
        Me.GridColumn14.FieldName = "So_tiet"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 7
        Me.GridColumn14.Width = 71
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Cán bộ coi thi 1"
        Me.GridColumn15.FieldName = "Ho_ten1"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.ReadOnly = True
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 8
        Me.GridColumn15.Width = 71
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.Caption = "Cán bộ coi thi 2"
        Me.GridColumn27.FieldName = "Ho_ten2"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.AllowEdit = False
        Me.GridColumn27.OptionsColumn.ReadOnly = True
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 9
        Me.GridColumn27.Width = 84
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "Giờ thi"
        Me.GridColumn29.FieldName = "Gio_thi"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 10
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.Caption = "Ghi chú"
        Me.GridColumn32.FieldName = "Ghi_chu"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 11
        '
        'cmdUnlock
        '
        Me.cmdUnlock.ImageOptions.Image = My.Resources.Resources.unlock
        Me.cmdUnlock.Location = New System.Drawing.Point(606, 2)
        Me.cmdUnlock.Name = "cmdUnlock"
        Me.cmdUnlock.Size = New System.Drawing.Size(101, 27)
        Me.cmdUnlock.TabIndex = 247
        Me.cmdUnlock.Text = "Mở túi thi"
        '
        'cmdLock
        '
        Me.cmdLock.ImageOptions.Image = My.Resources.Resources.lock
        Me.cmdLock.Location = New System.Drawing.Point(499, 2)
        Me.cmdLock.Name = "cmdLock"
        Me.cmdLock.Size = New System.Drawing.Size(101, 27)
        Me.cmdLock.TabIndex = 246
        Me.cmdLock.Text = "Khóa túi thi"
        '
        'cmdXoaDongTui
        '
        Me.cmdXoaDongTui.ImageOptions.Image = My.Resources.Resources.Delete
        Me.cmdXoaDongTui.Location = New System.Drawing.Point(399, 3)
        Me.cmdXoaDongTui.Name = "cmdXoaDongTui"
        Me.cmdXoaDongTui.Size = New System.Drawing.Size(94, 27)
        Me.cmdXoaDongTui.TabIndex = 245
        Me.cmdXoaDongTui.Text = "Xoá túi thi"
        '
        'cmbTui_thi
        '
        Me.cmbTui_thi.FormattingEnabled = True
        Me.cmbTui_thi.Location = New System.Drawing.Point(202, 3)
        Me.cmbTui_thi.Name = "cmbTui_thi"
        Me.cmbTui_thi.Size = New System.Drawing.Size(91, 31)
        Me.cmbTui_thi.TabIndex = 244
        '
        'DropDownButton2
        '
        Me.DropDownButton2.DropDownControl = Me.PopupPrint
        Me.DropDownButton2.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.DropDownButton2.Location = New System.Drawing.Point(713, 2)
        Me.DropDownButton2.MenuManager = Me.BarManager1
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Size = New System.Drawing.Size(111, 26)
        Me.DropDownButton2.TabIndex = 243
        Me.DropDownButton2.Text = "In danh sách"
        '
        'PopupPrint
        '
        Me.PopupPrint.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.print_BangDoiChieuSBD_Phach), New DevExpress.XtraBars.LinkPersistInfo(Me.print_BangChamThiTheoSoPhach), New DevExpress.XtraBars.LinkPersistInfo(Me.print_DanhSachSinhVienTheoSoPhach), New DevExpress.XtraBars.LinkPersistInfo(Me.print_BienBanDonTui)})
        Me.PopupPrint.Manager = Me.BarManager1
        Me.PopupPrint.Name = "PopupPrint"
        '
        'cmdDong_tui
        '
        Me.cmdDong_tui.ImageOptions.Image = My.Resources.Resources.save_16x16
        Me.cmdDong_tui.Location = New System.Drawing.Point(299, 3)
        Me.cmdDong_tui.Name = "cmdDong_tui"
        Me.cmdDong_tui.Size = New System.Drawing.Size(94, 27)
        Me.cmdDong_tui.TabIndex = 242
        Me.cmdDong_tui.Text = "Đóng túi thi"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(116, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 24)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Túi thí số:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.Caption = "Chọn tất cả"
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        '
        'lorlaVia_ToChucThiDongTui
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(13.0!, 26.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1159, 545)
        Me.Controls.Add(Me.splitDanhSachChiTiet)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "lorlaVia_ToChucThiDongTui"
        Me.Text = "lorlaVia_ToChucThiDongTui"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSapXepTheo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChonTatCaSinhVien.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.splitDanhSachChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitDanhSachChiTiet.ResumeLayout(False)
        CType(Me.SplitDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitDanhSach.ResumeLayout(False)
        CType(Me.chkHienThiDungKhoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChonTatCaMon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popupTuyChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChonTatCaPhong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
