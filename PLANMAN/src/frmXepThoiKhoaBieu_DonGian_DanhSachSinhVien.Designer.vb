<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien))
        Me.optAll = New System.Windows.Forms.CheckBox()
        Me.chkHienThiSinhVienQuyetDinh = New System.Windows.Forms.CheckBox()
        Me.chkHienThiSinhVienNopTien = New System.Windows.Forms.CheckBox()
        Me.chkHienThiSinhVienDuyet = New System.Windows.Forms.CheckBox()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMa_sv = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_ten = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_Dem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNgay_sinh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChuyen_nganh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_khoa = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNoi_sinh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DropDownButton2 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnImportExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.mnDuyet = New DevExpress.XtraBars.BarButtonItem()
        Me.mnHuyDuyet = New DevExpress.XtraBars.BarButtonItem()
        Me.mnHuyDangKy = New DevExpress.XtraBars.BarButtonItem()
        Me.mnChuyenLop = New DevExpress.XtraBars.BarButtonItem()
        Me.mnSaoChep = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaNhieuSinhVien = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdPrint_DanhSach = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_DSDiemDanh = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_KQTT = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_KQTT_Chon = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_Chon_BTD = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_DS_TH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_DanhSach_TL = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_DS_TH_TL = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_KQTT_Chon_TL = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_Chon_BTD_TL = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPrint_DiemDanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDanhSachLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDanhSachDiemDanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDanhSachTheoDoiThuongXuyen = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDanhSachGhiDiemKetThuc = New DevExpress.XtraBars.BarButtonItem()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnCapNhatMienHoc = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.Color.Transparent
        Me.optAll.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAll.Location = New System.Drawing.Point(2, 9)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(145, 21)
        Me.optAll.TabIndex = 328
        Me.optAll.Text = "Chọn tất cả"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'chkHienThiSinhVienQuyetDinh
        '
        Me.chkHienThiSinhVienQuyetDinh.AutoSize = True
        Me.chkHienThiSinhVienQuyetDinh.BackColor = System.Drawing.Color.Transparent
        Me.chkHienThiSinhVienQuyetDinh.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHienThiSinhVienQuyetDinh.Location = New System.Drawing.Point(170, 4)
        Me.chkHienThiSinhVienQuyetDinh.Name = "chkHienThiSinhVienQuyetDinh"
        Me.chkHienThiSinhVienQuyetDinh.Size = New System.Drawing.Size(295, 30)
        Me.chkHienThiSinhVienQuyetDinh.TabIndex = 329
        Me.chkHienThiSinhVienQuyetDinh.Text = "Hiển thị sinh viên trạng thái"
        Me.chkHienThiSinhVienQuyetDinh.UseVisualStyleBackColor = False
        '
        'chkHienThiSinhVienNopTien
        '
        Me.chkHienThiSinhVienNopTien.AutoSize = True
        Me.chkHienThiSinhVienNopTien.BackColor = System.Drawing.Color.Transparent
        Me.chkHienThiSinhVienNopTien.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHienThiSinhVienNopTien.Location = New System.Drawing.Point(463, 4)
        Me.chkHienThiSinhVienNopTien.Name = "chkHienThiSinhVienNopTien"
        Me.chkHienThiSinhVienNopTien.Size = New System.Drawing.Size(284, 30)
        Me.chkHienThiSinhVienNopTien.TabIndex = 330
        Me.chkHienThiSinhVienNopTien.Text = "Hiển thị sinh viên nộp tiền"
        Me.chkHienThiSinhVienNopTien.UseVisualStyleBackColor = False
        '
        'chkHienThiSinhVienDuyet
        '
        Me.chkHienThiSinhVienDuyet.AutoSize = True
        Me.chkHienThiSinhVienDuyet.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHienThiSinhVienDuyet.Location = New System.Drawing.Point(753, 4)
        Me.chkHienThiSinhVienDuyet.Name = "chkHienThiSinhVienDuyet"
        Me.chkHienThiSinhVienDuyet.Size = New System.Drawing.Size(259, 30)
        Me.chkHienThiSinhVienDuyet.TabIndex = 331
        Me.chkHienThiSinhVienDuyet.Text = "Hiển thị sinh viên duyệt"
        Me.chkHienThiSinhVienDuyet.UseVisualStyleBackColor = True
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(2, 31)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1484, 496)
        Me.grcDanhSach.TabIndex = 325
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon, Me.colTT, Me.colMa_sv, Me.colHo_ten, Me.colHo_Dem, Me.colTen, Me.colNgay_sinh, Me.colEmail, Me.colTen_lop, Me.colChuyen_nganh, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.colTen_khoa, Me.colNoi_sinh, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.ViewCaption = "TỔNG SỐ SINH VIÊN"
        '
        'colChon
        '
        Me.colChon.AppearanceHeader.Options.UseTextOptions = True
        Me.colChon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChon.Caption = "Chọn"
        Me.colChon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.Visible = True
        Me.colChon.VisibleIndex = 0
        Me.colChon.Width = 28
        '
        'colTT
        '
        Me.colTT.AppearanceCell.Options.UseTextOptions = True
        Me.colTT.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTT.AppearanceHeader.Options.UseTextOptions = True
        Me.colTT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTT.Caption = "STT"
        Me.colTT.FieldName = "STT_lop"
        Me.colTT.Name = "colTT"
        Me.colTT.OptionsColumn.AllowEdit = False
        Me.colTT.Visible = True
        Me.colTT.VisibleIndex = 1
        Me.colTT.Width = 26
        '
        'colMa_sv
        '
        Me.colMa_sv.AppearanceHeader.Options.UseTextOptions = True
        Me.colMa_sv.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMa_sv.Caption = "Mã SV"
        Me.colMa_sv.FieldName = "Ma_sv"
        Me.colMa_sv.Name = "colMa_sv"
        Me.colMa_sv.OptionsColumn.ReadOnly = True
        Me.colMa_sv.Visible = True
        Me.colMa_sv.VisibleIndex = 2
        Me.colMa_sv.Width = 88
        '
        'colHo_ten
        '
        Me.colHo_ten.AppearanceHeader.Options.UseTextOptions = True
        Me.colHo_ten.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHo_ten.Caption = "Họ tên"
        Me.colHo_ten.FieldName = "Ho_ten"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.OptionsColumn.ReadOnly = True
        Me.colHo_ten.Width = 120
        '
        'colHo_Dem
        '
        Me.colHo_Dem.AppearanceHeader.Options.UseTextOptions = True
        Me.colHo_Dem.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHo_Dem.Caption = "Họ đệm"
        Me.colHo_Dem.FieldName = "Ho_dem"
        Me.colHo_Dem.Name = "colHo_Dem"
        Me.colHo_Dem.OptionsColumn.AllowEdit = False
        Me.colHo_Dem.Visible = True
        Me.colHo_Dem.VisibleIndex = 3
        Me.colHo_Dem.Width = 134
        '
        'colTen
        '
        Me.colTen.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen.Caption = "Tên"
        Me.colTen.FieldName = "Ten"
        Me.colTen.Name = "colTen"
        Me.colTen.OptionsColumn.AllowEdit = False
        Me.colTen.Visible = True
        Me.colTen.VisibleIndex = 4
        '
        'colNgay_sinh
        '
        Me.colNgay_sinh.AppearanceHeader.Options.UseTextOptions = True
        Me.colNgay_sinh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNgay_sinh.Caption = "Ngày sinh"
        Me.colNgay_sinh.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colNgay_sinh.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colNgay_sinh.FieldName = "Ngay_sinh"
        Me.colNgay_sinh.Name = "colNgay_sinh"
        Me.colNgay_sinh.OptionsColumn.AllowEdit = False
        Me.colNgay_sinh.OptionsColumn.ReadOnly = True
        Me.colNgay_sinh.Visible = True
        Me.colNgay_sinh.VisibleIndex = 5
        Me.colNgay_sinh.Width = 69
        '
        'colEmail
        '
        Me.colEmail.AppearanceHeader.Options.UseTextOptions = True
        Me.colEmail.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEmail.Caption = "Email"
        Me.colEmail.FieldName = "Email"
        Me.colEmail.Name = "colEmail"
        Me.colEmail.Visible = True
        Me.colEmail.VisibleIndex = 6
        Me.colEmail.Width = 88
        '
        'colTen_lop
        '
        Me.colTen_lop.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_lop.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_lop.Caption = "Tên lớp"
        Me.colTen_lop.FieldName = "Ten_lop"
        Me.colTen_lop.Name = "colTen_lop"
        Me.colTen_lop.OptionsColumn.AllowEdit = False
        Me.colTen_lop.OptionsColumn.ReadOnly = True
        Me.colTen_lop.Visible = True
        Me.colTen_lop.VisibleIndex = 8
        Me.colTen_lop.Width = 133
        '
        'colChuyen_nganh
        '
        Me.colChuyen_nganh.AppearanceHeader.Options.UseTextOptions = True
        Me.colChuyen_nganh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChuyen_nganh.Caption = "Chuyên ngành"
        Me.colChuyen_nganh.FieldName = "Chuyen_nganh"
        Me.colChuyen_nganh.Name = "colChuyen_nganh"
        Me.colChuyen_nganh.Width = 82
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "TC lý thuyết"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn6.FieldName = "So_tin_chi_LT"
        Me.GridColumn6.ImageOptions.Alignment = System.Drawing.StringAlignment.Center
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 10
        Me.GridColumn6.Width = 88
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "TC thực hành"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn7.FieldName = "So_tin_chi_TH"
        Me.GridColumn7.ImageOptions.Alignment = System.Drawing.StringAlignment.Center
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 11
        Me.GridColumn7.Width = 88
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Số tiền"
        Me.GridColumn8.FieldName = "Hoc_phi_theo_hoc_phan"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 12
        '
        'colTen_khoa
        '
        Me.colTen_khoa.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_khoa.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_khoa.Caption = "Tên khoa"
        Me.colTen_khoa.FieldName = "Ten_khoa"
        Me.colTen_khoa.Name = "colTen_khoa"
        Me.colTen_khoa.Width = 163
        '
        'colNoi_sinh
        '
        Me.colNoi_sinh.AppearanceHeader.Options.UseTextOptions = True
        Me.colNoi_sinh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNoi_sinh.Caption = "Nơi sinh"
        Me.colNoi_sinh.FieldName = "Noi_sinh"
        Me.colNoi_sinh.Name = "colNoi_sinh"
        Me.colNoi_sinh.Width = 101
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Duyệt"
        Me.GridColumn1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn1.FieldName = "Duyet"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 9
        Me.GridColumn1.Width = 67
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Đã nộp HP"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.FieldName = "Da_nop_tien"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 13
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Miễn học"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn3.FieldName = "isMienHoc"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 14
        Me.GridColumn3.Width = 77
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Hủy đăng ký"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "Huy_dang_ky"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 15
        Me.GridColumn4.Width = 77
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Số điện thoại"
        Me.GridColumn5.FieldName = "Dienthoai_canhan"
        Me.GridColumn5.Name = "GridColumn5"
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Học lại"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "Hoc_lai"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 16
        Me.GridColumn9.Width = 95
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Học ngành hai"
        Me.GridColumn10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn10.FieldName = "Nganh2"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 17
        Me.GridColumn10.Width = 82
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Trạng thái"
        Me.GridColumn11.FieldName = "Trang_thai"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 7
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton2.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DropDownButton2.Appearance.Options.UseFont = True
        Me.DropDownButton2.DropDownControl = Me.PopupMenu1
        Me.DropDownButton2.ImageOptions.Image = My.Resources.Resources.paste_16x16
        Me.DropDownButton2.Location = New System.Drawing.Point(1180, 533)
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Size = New System.Drawing.Size(146, 30)
        Me.DropDownButton2.TabIndex = 333
        Me.DropDownButton2.Text = "Chức năng khác"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnImportExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.mnDuyet), New DevExpress.XtraBars.LinkPersistInfo(Me.mnHuyDuyet), New DevExpress.XtraBars.LinkPersistInfo(Me.mnHuyDangKy), New DevExpress.XtraBars.LinkPersistInfo(Me.mnChuyenLop), New DevExpress.XtraBars.LinkPersistInfo(Me.mnSaoChep), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaNhieuSinhVien)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnImportExcel
        '
        Me.btnImportExcel.Caption = "Import Excel"
        Me.btnImportExcel.Id = 14
        Me.btnImportExcel.ImageOptions.ImageUri.Uri = "Open"
        Me.btnImportExcel.Name = "btnImportExcel"
        '
        'btnXuatExcel
        '
        Me.btnXuatExcel.Caption = "Xuất Excel"
        Me.btnXuatExcel.Id = 15
        Me.btnXuatExcel.ImageOptions.ImageUri.Uri = "SaveDialog"
        Me.btnXuatExcel.Name = "btnXuatExcel"
        '
        'mnDuyet
        '
        Me.mnDuyet.Caption = "Duyệt sinh viên"
        Me.mnDuyet.Id = 16
        Me.mnDuyet.ImageOptions.ImageUri.Uri = "Apply"
        Me.mnDuyet.Name = "mnDuyet"
        '
        'mnHuyDuyet
        '
        Me.mnHuyDuyet.Caption = "Hủy duyệt"
        Me.mnHuyDuyet.Id = 18
        Me.mnHuyDuyet.ImageOptions.ImageUri.Uri = "Delete"
        Me.mnHuyDuyet.Name = "mnHuyDuyet"
        '
        'mnHuyDangKy
        '
        Me.mnHuyDangKy.Caption = "Hủy đăng ký"
        Me.mnHuyDangKy.Id = 17
        Me.mnHuyDangKy.ImageOptions.ImageUri.Uri = "Delete"
        Me.mnHuyDangKy.Name = "mnHuyDangKy"
        '
        'mnChuyenLop
        '
        Me.mnChuyenLop.Caption = "Chuyển lớp"
        Me.mnChuyenLop.Id = 19
        Me.mnChuyenLop.ImageOptions.ImageUri.Uri = "Refresh"
        Me.mnChuyenLop.Name = "mnChuyenLop"
        '
        'mnSaoChep
        '
        Me.mnSaoChep.Caption = "Sao chép"
        Me.mnSaoChep.Id = 23
        Me.mnSaoChep.ImageOptions.Image = My.Resources.Resources.copy_16x161
        Me.mnSaoChep.Name = "mnSaoChep"
        '
        'btnXoaNhieuSinhVien
        '
        Me.btnXoaNhieuSinhVien.Caption = "Xóa sinh viên"
        Me.btnXoaNhieuSinhVien.Id = 22
        Me.btnXoaNhieuSinhVien.ImageOptions.ImageUri.Uri = "Cancel"
        Me.btnXoaNhieuSinhVien.Name = "btnXoaNhieuSinhVien"
        '
        'BarManager1
        '
        Me.BarManager1.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("PopupMenu", New System.Guid("e259ec3f-8673-4306-bb4f-94322df1890e"))})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.ImgMain
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.cmdPrint_DanhSach, Me.cmdPrint_DSDiemDanh, Me.BarButtonItem1, Me.cmdPrint_KQTT, Me.cmdPrint_KQTT_Chon, Me.cmdPrint_Chon_BTD, Me.cmdPrint_DS_TH, Me.cmdPrint_DanhSach_TL, Me.cmdPrint_DS_TH_TL, Me.cmdPrint_KQTT_Chon_TL, Me.cmdPrint_Chon_BTD_TL, Me.cmdPrint_DiemDanh, Me.btnDanhSachLopTinChi, Me.btnDanhSachDiemDanh, Me.btnImportExcel, Me.btnXuatExcel, Me.mnDuyet, Me.mnHuyDangKy, Me.mnHuyDuyet, Me.mnChuyenLop, Me.btnDanhSachTheoDoiThuongXuyen, Me.btnDanhSachGhiDiemKetThuc, Me.btnXoaNhieuSinhVien, Me.mnSaoChep})
        Me.BarManager1.MaxItemId = 24
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1489, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 566)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1489, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 566)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1489, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 566)
        '
        'ImgMain
        '
        Me.ImgMain.ImageStream = CType(resources.GetObject("ImgMain.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgMain.Images.SetKeyName(0, "Add.png")
        Me.ImgMain.Images.SetKeyName(1, "Back.png")
        Me.ImgMain.Images.SetKeyName(2, "Bar Chart.png")
        Me.ImgMain.Images.SetKeyName(3, "Comment.png")
        Me.ImgMain.Images.SetKeyName(4, "Delete.png")
        Me.ImgMain.Images.SetKeyName(5, "Email.png")
        Me.ImgMain.Images.SetKeyName(6, "excel.ico")
        Me.ImgMain.Images.SetKeyName(7, "Exit.png")
        Me.ImgMain.Images.SetKeyName(8, "Info.png")
        Me.ImgMain.Images.SetKeyName(9, "Line Chart.png")
        Me.ImgMain.Images.SetKeyName(10, "Load.png")
        Me.ImgMain.Images.SetKeyName(11, "Loading.png")
        Me.ImgMain.Images.SetKeyName(12, "Modify.png")
        Me.ImgMain.Images.SetKeyName(13, "Next.png")
        Me.ImgMain.Images.SetKeyName(14, "Picture.png")
        Me.ImgMain.Images.SetKeyName(15, "Pie Chart.png")
        Me.ImgMain.Images.SetKeyName(16, "Print.png")
        Me.ImgMain.Images.SetKeyName(17, "Profile.png")
        Me.ImgMain.Images.SetKeyName(18, "Save.png")
        Me.ImgMain.Images.SetKeyName(19, "Search.png")
        Me.ImgMain.Images.SetKeyName(20, "Warning.png")
        Me.ImgMain.Images.SetKeyName(21, "word.ico")
        '
        'cmdPrint_DanhSach
        '
        Me.cmdPrint_DanhSach.Caption = "DANH SÁCH LỚP TÍN CHỈ"
        Me.cmdPrint_DanhSach.Id = 0
        Me.cmdPrint_DanhSach.Name = "cmdPrint_DanhSach"
        '
        'cmdPrint_DSDiemDanh
        '
        Me.cmdPrint_DSDiemDanh.Caption = "BẢNG THEO DÕI KẾT QUẢ HỌC TẬP "
        Me.cmdPrint_DSDiemDanh.CausesValidation = True
        Me.cmdPrint_DSDiemDanh.Id = 1
        Me.cmdPrint_DSDiemDanh.Name = "cmdPrint_DSDiemDanh"
        Me.cmdPrint_DSDiemDanh.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 2
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'cmdPrint_KQTT
        '
        Me.cmdPrint_KQTT.Caption = "DANH SÁCH KẾT QUẢ THỰC TẬP"
        Me.cmdPrint_KQTT.Id = 3
        Me.cmdPrint_KQTT.Name = "cmdPrint_KQTT"
        Me.cmdPrint_KQTT.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdPrint_KQTT_Chon
        '
        Me.cmdPrint_KQTT_Chon.Caption = "DANH SÁCH KẾT QUẢ THỰC TẬP (CHỌN)"
        Me.cmdPrint_KQTT_Chon.Id = 4
        Me.cmdPrint_KQTT_Chon.Name = "cmdPrint_KQTT_Chon"
        Me.cmdPrint_KQTT_Chon.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdPrint_Chon_BTD
        '
        Me.cmdPrint_Chon_BTD.Caption = "BẢNG THEO DÕI KẾT QUẢ HỌC TẬP (CHỌN)"
        Me.cmdPrint_Chon_BTD.Id = 5
        Me.cmdPrint_Chon_BTD.Name = "cmdPrint_Chon_BTD"
        Me.cmdPrint_Chon_BTD.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdPrint_DS_TH
        '
        Me.cmdPrint_DS_TH.Caption = "DANH SÁCH NHÓM THỰC HÀNH"
        Me.cmdPrint_DS_TH.Id = 6
        Me.cmdPrint_DS_TH.Name = "cmdPrint_DS_TH"
        '
        'cmdPrint_DanhSach_TL
        '
        Me.cmdPrint_DanhSach_TL.Caption = "DANH SÁCH LỚP TÍN CHỈ - KỲ THI PHỤ"
        Me.cmdPrint_DanhSach_TL.Id = 7
        Me.cmdPrint_DanhSach_TL.Name = "cmdPrint_DanhSach_TL"
        Me.cmdPrint_DanhSach_TL.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdPrint_DS_TH_TL
        '
        Me.cmdPrint_DS_TH_TL.Caption = "DANH SÁCH NHÓM THỰC HÀNH - KỲ THI PHỤ"
        Me.cmdPrint_DS_TH_TL.Id = 8
        Me.cmdPrint_DS_TH_TL.Name = "cmdPrint_DS_TH_TL"
        Me.cmdPrint_DS_TH_TL.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdPrint_KQTT_Chon_TL
        '
        Me.cmdPrint_KQTT_Chon_TL.Caption = "DANH SÁCH KẾT QUẢ THỰC TẬP - KỲ THI PHỤ (CHỌN)"
        Me.cmdPrint_KQTT_Chon_TL.Id = 9
        Me.cmdPrint_KQTT_Chon_TL.Name = "cmdPrint_KQTT_Chon_TL"
        Me.cmdPrint_KQTT_Chon_TL.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdPrint_Chon_BTD_TL
        '
        Me.cmdPrint_Chon_BTD_TL.Caption = "BẢNG THEO DÕI KẾT QUẢ HỌC TẬP - KỲ THI PHỤ (CHỌN)"
        Me.cmdPrint_Chon_BTD_TL.Id = 10
        Me.cmdPrint_Chon_BTD_TL.Name = "cmdPrint_Chon_BTD_TL"
        Me.cmdPrint_Chon_BTD_TL.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdPrint_DiemDanh
        '
        Me.cmdPrint_DiemDanh.Caption = "BẢNG THEO DÕI CHUYÊN CẦN"
        Me.cmdPrint_DiemDanh.Id = 11
        Me.cmdPrint_DiemDanh.Name = "cmdPrint_DiemDanh"
        '
        'btnDanhSachLopTinChi
        '
        Me.btnDanhSachLopTinChi.Caption = "In danh sách lớp tín chỉ"
        Me.btnDanhSachLopTinChi.Id = 12
        Me.btnDanhSachLopTinChi.ImageOptions.ImageUri.Uri = "Print"
        Me.btnDanhSachLopTinChi.Name = "btnDanhSachLopTinChi"
        '
        'btnDanhSachDiemDanh
        '
        Me.btnDanhSachDiemDanh.Caption = "In danh sách điểm danh"
        Me.btnDanhSachDiemDanh.Id = 13
        Me.btnDanhSachDiemDanh.ImageOptions.ImageUri.Uri = "Print"
        Me.btnDanhSachDiemDanh.Name = "btnDanhSachDiemDanh"
        '
        'btnDanhSachTheoDoiThuongXuyen
        '
        Me.btnDanhSachTheoDoiThuongXuyen.Caption = "In danh sách theo dõi điểm thường xuyên"
        Me.btnDanhSachTheoDoiThuongXuyen.Id = 20
        Me.btnDanhSachTheoDoiThuongXuyen.ImageOptions.ImageUri.Uri = "Print"
        Me.btnDanhSachTheoDoiThuongXuyen.Name = "btnDanhSachTheoDoiThuongXuyen"
        '
        'btnDanhSachGhiDiemKetThuc
        '
        Me.btnDanhSachGhiDiemKetThuc.Caption = "In danh sách ghi điểm kết thúc học phần"
        Me.btnDanhSachGhiDiemKetThuc.Id = 21
        Me.btnDanhSachGhiDiemKetThuc.ImageOptions.ImageUri.Uri = "Print"
        Me.btnDanhSachGhiDiemKetThuc.Name = "btnDanhSachGhiDiemKetThuc"
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DropDownButton1.Appearance.Options.UseFont = True
        Me.DropDownButton1.DropDownControl = Me.PopupMenu2
        Me.DropDownButton1.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.DropDownButton1.Location = New System.Drawing.Point(1332, 533)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(75, 30)
        Me.DropDownButton1.TabIndex = 332
        Me.DropDownButton1.Text = "In"
        '
        'PopupMenu2
        '
        Me.PopupMenu2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnDanhSachLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDanhSachDiemDanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDanhSachTheoDoiThuongXuyen), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDanhSachGhiDiemKetThuc)})
        Me.PopupMenu2.Manager = Me.BarManager1
        Me.PopupMenu2.Name = "PopupMenu2"
        '
        'btnCapNhatMienHoc
        '
        Me.btnCapNhatMienHoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCapNhatMienHoc.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCapNhatMienHoc.Appearance.Options.UseFont = True
        Me.btnCapNhatMienHoc.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnCapNhatMienHoc.Location = New System.Drawing.Point(1079, 533)
        Me.btnCapNhatMienHoc.Name = "btnCapNhatMienHoc"
        Me.btnCapNhatMienHoc.Size = New System.Drawing.Size(95, 30)
        Me.btnCapNhatMienHoc.TabIndex = 326
        Me.btnCapNhatMienHoc.Text = "Cập nhật"
        Me.btnCapNhatMienHoc.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.ImageOptions.Image = My.Resources.Resources.Remove
        Me.cmdClose.Location = New System.Drawing.Point(1413, 533)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(73, 30)
        Me.cmdClose.TabIndex = 327
        Me.cmdClose.Text = "Thoát"
        '
        'frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1489, 566)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.chkHienThiSinhVienQuyetDinh)
        Me.Controls.Add(Me.chkHienThiSinhVienNopTien)
        Me.Controls.Add(Me.chkHienThiSinhVienDuyet)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Controls.Add(Me.DropDownButton2)
        Me.Controls.Add(Me.DropDownButton1)
        Me.Controls.Add(Me.btnCapNhatMienHoc)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DANH SÁCH SINH VIÊN"
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optAll As CheckBox
    Friend WithEvents chkHienThiSinhVienQuyetDinh As CheckBox
    Friend WithEvents chkHienThiSinhVienNopTien As CheckBox
    Friend WithEvents chkHienThiSinhVienDuyet As CheckBox
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colChon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMa_sv As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHo_ten As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHo_Dem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNgay_sinh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_lop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChuyen_nganh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_khoa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNoi_sinh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DropDownButton2 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents DropDownButton1 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents btnCapNhatMienHoc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnImportExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXuatExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnDuyet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnHuyDuyet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnHuyDangKy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnChuyenLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnSaoChep As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnXoaNhieuSinhVien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents PopupMenu2 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnDanhSachLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDanhSachDiemDanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDanhSachTheoDoiThuongXuyen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDanhSachGhiDiemKetThuc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdPrint_DanhSach As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_DSDiemDanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_KQTT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_KQTT_Chon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_Chon_BTD As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_DS_TH As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_DanhSach_TL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_DS_TH_TL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_KQTT_Chon_TL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_Chon_BTD_TL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cmdPrint_DiemDanh As DevExpress.XtraBars.BarButtonItem
End Class
