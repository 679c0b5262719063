Partial Class lorlaVia_ThongKeHocLai_caiThien_MoLop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.grcDanhSachHocPhan = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachHocPhan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_ten = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnXem = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton()
        Me.cmdView = New System.Windows.Forms.ToolStripButton()
        Me.cmdLuu_Duyet = New System.Windows.Forms.ToolStripButton()
        Me.cmdKhoa = New System.Windows.Forms.ToolStripButton()
        Me.cmdTaoLopTuDong = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.btnImportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbDen_khoa = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbTu_khoa = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbID_co_so = New System.Windows.Forms.ComboBox()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.txtSo_sv = New System.Windows.Forms.TextBox()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.optCheckAll = New System.Windows.Forms.CheckBox()
        Me.lblSoMon = New System.Windows.Forms.Label()
        Me.txtSo_sv_lop_DuKien = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdSinhVien_TrenLop = New System.Windows.Forms.Button()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnKiemTraSoLuongDaMo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTaoLopTinChiChoMonChiDinh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGenThemLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaCacLopDaGen = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhoaDuLieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMoKhoaDuLieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXemBieuDoLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGenLopTinChiChon = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnNhapSoLuongLopCanMo = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.grcDanhSachHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSachHocPhan
        '
        Me.grcDanhSachHocPhan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachHocPhan.Location = New System.Drawing.Point(0, 93)
        Me.grcDanhSachHocPhan.MainView = Me.grvDanhSachHocPhan
        Me.grcDanhSachHocPhan.Name = "grcDanhSachHocPhan"
        Me.grcDanhSachHocPhan.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnXem})
        Me.grcDanhSachHocPhan.Size = New System.Drawing.Size(1336, 395)
        Me.grcDanhSachHocPhan.TabIndex = 165
        Me.grcDanhSachHocPhan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachHocPhan})
        '
        'grvDanhSachHocPhan
        '
        Me.grvDanhSachHocPhan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.colHo_ten, Me.GridColumn6, Me.colTen_lop, Me.GridColumn1, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn8, Me.GridColumn7, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13})
        Me.grvDanhSachHocPhan.GridControl = Me.grcDanhSachHocPhan
        Me.grvDanhSachHocPhan.Name = "grvDanhSachHocPhan"
        Me.grvDanhSachHocPhan.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvDanhSachHocPhan.OptionsSelection.MultiSelect = True
        Me.grvDanhSachHocPhan.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachHocPhan.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachHocPhan.OptionsView.ShowViewCaption = True
        Me.grvDanhSachHocPhan.ViewCaption = "DANH SÁCH KẾT QUẢ THỐNG KÊ CÁC HỌC PHẦN HỌC LẠI/ CẢI THIỆN ĐIỂM"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Cơ sở đào tạo"
        Me.GridColumn2.FieldName = "Ten_co_so"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 108
        '
        'colHo_ten
        '
        Me.colHo_ten.Caption = "Tên học phần"
        Me.colHo_ten.FieldName = "Ten_mon"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.OptionsColumn.AllowEdit = False
        Me.colHo_ten.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.colHo_ten.OptionsColumn.ReadOnly = True
        Me.colHo_ten.Visible = True
        Me.colHo_ten.VisibleIndex = 3
        Me.colHo_ten.Width = 215
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "STC"
        Me.GridColumn6.FieldName = "So_tin_chi"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        Me.GridColumn6.Width = 30
        '
        'colTen_lop
        '
        Me.colTen_lop.Caption = "Học lại theo ngành1"
        Me.colTen_lop.FieldName = "so_sv_n1_HocLai"
        Me.colTen_lop.Name = "colTen_lop"
        Me.colTen_lop.OptionsColumn.AllowEdit = False
        Me.colTen_lop.OptionsColumn.ReadOnly = True
        Me.colTen_lop.Visible = True
        Me.colTen_lop.VisibleIndex = 5
        Me.colTen_lop.Width = 93
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Học lại theo ngành2"
        Me.GridColumn1.FieldName = "so_sv_n2_HocLai"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 6
        Me.GridColumn1.Width = 102
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Cải thiện theo Ngành1"
        Me.GridColumn3.FieldName = "so_sv_n1_caithiendiem"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 7
        Me.GridColumn3.Width = 105
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Cải thiện theo Ngành2"
        Me.GridColumn4.FieldName = "so_sv_n2_caithiendiem"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 8
        Me.GridColumn4.Width = 112
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Tổng số sinh viên"
        Me.GridColumn5.FieldName = "Tong_so_sinhvien"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 9
        Me.GridColumn5.Width = 93
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Số lớp mở"
        Me.GridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn8.FieldName = "So_lop_mo"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 10
        Me.GridColumn8.Width = 60
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Khóa"
        Me.GridColumn7.FieldName = "Duyet"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn7.OptionsColumn.ReadOnly = True
        Me.GridColumn7.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 12
        Me.GridColumn7.Width = 39
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Xem"
        Me.GridColumn9.ColumnEdit = Me.btnXem
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Width = 36
        '
        'btnXem
        '
        Me.btnXem.AutoHeight = False
        Me.btnXem.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.ChuongTrinhDaoTao, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.btnXem.Name = "btnXem"
        Me.btnXem.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Đã mở lớp"
        Me.GridColumn10.FieldName = "Da_mo"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.ReadOnly = True
        Me.GridColumn10.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 11
        Me.GridColumn10.Width = 67
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Mở thêm 1 lớp"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Width = 81
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Mã môn"
        Me.GridColumn12.FieldName = "Ky_hieu"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 2
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Chọn"
        Me.GridColumn13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn13.FieldName = "Chon"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 0
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTongHop, Me.cmdView, Me.cmdLuu_Duyet, Me.cmdKhoa, Me.cmdTaoLopTuDong, Me.cmdExcel, Me.btnImportExcel, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1336, 25)
        Me.ToolStrip.TabIndex = 166
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdTongHop.Image = My.Resources.Resources.KiemTraKetNoi
        Me.cmdTongHop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTongHop.Name = "cmdTongHop"
        Me.cmdTongHop.Size = New System.Drawing.Size(90, 22)
        Me.cmdTongHop.Text = "Tổng hợp"
        '
        'cmdView
        '
        Me.cmdView.Image = My.Resources.Resources.View
        Me.cmdView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdView.Name = "cmdView"
        Me.cmdView.Size = New System.Drawing.Size(226, 22)
        Me.cmdView.Text = "Hiện thị danh sách đã tổng hợp"
        '
        'cmdLuu_Duyet
        '
        Me.cmdLuu_Duyet.Image = My.Resources.Resources.Save
        Me.cmdLuu_Duyet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLuu_Duyet.Name = "cmdLuu_Duyet"
        Me.cmdLuu_Duyet.Size = New System.Drawing.Size(196, 22)
        Me.cmdLuu_Duyet.Text = "Cập nhật kết quả thống kê"
        '
        'cmdKhoa
        '
        Me.cmdKhoa.Image = My.Resources.Resources.Locked
        Me.cmdKhoa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdKhoa.Name = "cmdKhoa"
        Me.cmdKhoa.Size = New System.Drawing.Size(108, 22)
        Me.cmdKhoa.Text = "Khóa dữ liệu"
        '
        'cmdTaoLopTuDong
        '
        Me.cmdTaoLopTuDong.Image = My.Resources.Resources.ThongKe
        Me.cmdTaoLopTuDong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTaoLopTuDong.Name = "cmdTaoLopTuDong"
        Me.cmdTaoLopTuDong.Size = New System.Drawing.Size(172, 22)
        Me.cmdTaoLopTuDong.Text = "Tạo lớp tín chỉ tự động"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(93, 22)
        Me.cmdExcel.Text = "Xuất Excel"
        '
        'btnImportExcel
        '
        Me.btnImportExcel.Image = My.Resources.Resources.opendoc_16x16
        Me.btnImportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImportExcel.Name = "btnImportExcel"
        Me.btnImportExcel.Size = New System.Drawing.Size(101, 22)
        Me.btnImportExcel.Text = "Import Excel"
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(65, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(311, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(161, 24)
        Me.Label7.TabIndex = 169
        Me.Label7.Text = "Lọc tổng số sinh viên>="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDen_khoa
        '
        Me.cmbDen_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_khoa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDen_khoa.Items.AddRange(New Object() {"1", "2"})
        Me.cmbDen_khoa.Location = New System.Drawing.Point(226, 64)
        Me.cmbDen_khoa.Name = "cmbDen_khoa"
        Me.cmbDen_khoa.Size = New System.Drawing.Size(80, 22)
        Me.cmbDen_khoa.TabIndex = 168
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(152, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 24)
        Me.Label5.TabIndex = 167
        Me.Label5.Text = "Đến khóa*:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTu_khoa
        '
        Me.cmbTu_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_khoa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTu_khoa.Items.AddRange(New Object() {"1", "2"})
        Me.cmbTu_khoa.Location = New System.Drawing.Point(71, 63)
        Me.cmbTu_khoa.Name = "cmbTu_khoa"
        Me.cmbTu_khoa.Size = New System.Drawing.Size(83, 22)
        Me.cmbTu_khoa.TabIndex = 172
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 24)
        Me.Label1.TabIndex = 171
        Me.Label1.Text = "Từ khóa*:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(419, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 24)
        Me.Label4.TabIndex = 174
        Me.Label4.Text = "Cơ sở:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(730, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 24)
        Me.Label2.TabIndex = 176
        Me.Label2.Text = "Tên hệ*:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_co_so
        '
        Me.cmbID_co_so.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_co_so.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_co_so.Location = New System.Drawing.Point(470, 34)
        Me.cmbID_co_so.Name = "cmbID_co_so"
        Me.cmbID_co_so.Size = New System.Drawing.Size(196, 22)
        Me.cmbID_co_so.TabIndex = 177
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he.Location = New System.Drawing.Point(799, 34)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(318, 22)
        Me.cmbID_he.TabIndex = 178
        '
        'txtSo_sv
        '
        Me.txtSo_sv.Location = New System.Drawing.Point(470, 64)
        Me.txtSo_sv.MaxLength = 3
        Me.txtSo_sv.Name = "txtSo_sv"
        Me.txtSo_sv.Size = New System.Drawing.Size(58, 22)
        Me.txtSo_sv.TabIndex = 179
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_khoa.Location = New System.Drawing.Point(799, 62)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(318, 22)
        Me.cmbID_khoa.TabIndex = 181
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(714, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 24)
        Me.Label3.TabIndex = 180
        Me.Label3.Text = "Tên khoa:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.Location = New System.Drawing.Point(0, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 24)
        Me.Label6.TabIndex = 182
        Me.Label6.Text = "Đợt học*:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optCheckAll
        '
        Me.optCheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCheckAll.AutoSize = True
        Me.optCheckAll.Location = New System.Drawing.Point(1263, 68)
        Me.optCheckAll.Name = "optCheckAll"
        Me.optCheckAll.Size = New System.Drawing.Size(73, 19)
        Me.optCheckAll.TabIndex = 184
        Me.optCheckAll.Text = "Chọn All"
        Me.optCheckAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optCheckAll.UseVisualStyleBackColor = True
        '
        'lblSoMon
        '
        Me.lblSoMon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSoMon.BackColor = System.Drawing.Color.Transparent
        Me.lblSoMon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSoMon.Location = New System.Drawing.Point(1123, 64)
        Me.lblSoMon.Name = "lblSoMon"
        Me.lblSoMon.Size = New System.Drawing.Size(120, 24)
        Me.lblSoMon.TabIndex = 185
        Me.lblSoMon.Text = "Số học phần: 0"
        Me.lblSoMon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_sv_lop_DuKien
        '
        Me.txtSo_sv_lop_DuKien.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSo_sv_lop_DuKien.Location = New System.Drawing.Point(1242, 35)
        Me.txtSo_sv_lop_DuKien.MaxLength = 3
        Me.txtSo_sv_lop_DuKien.Name = "txtSo_sv_lop_DuKien"
        Me.txtSo_sv_lop_DuKien.Size = New System.Drawing.Size(58, 22)
        Me.txtSo_sv_lop_DuKien.TabIndex = 187
        Me.txtSo_sv_lop_DuKien.Text = "30"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(1158, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 24)
        Me.Label8.TabIndex = 186
        Me.Label8.Text = "Số SV/Lớp:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdSinhVien_TrenLop
        '
        Me.cmdSinhVien_TrenLop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSinhVien_TrenLop.Location = New System.Drawing.Point(1302, 35)
        Me.cmdSinhVien_TrenLop.Name = "cmdSinhVien_TrenLop"
        Me.cmdSinhVien_TrenLop.Size = New System.Drawing.Size(30, 23)
        Me.cmdSinhVien_TrenLop.TabIndex = 188
        Me.cmdSinhVien_TrenLop.Text = "..."
        Me.cmdSinhVien_TrenLop.UseVisualStyleBackColor = True
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraSoLuongDaMo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnTaoLopTinChiChoMonChiDinh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGenThemLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaCacLopDaGen), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoaDuLieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoaDuLieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXemBieuDoLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGenLopTinChiChon, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnNhapSoLuongLopCanMo)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnKiemTraSoLuongDaMo
        '
        Me.btnKiemTraSoLuongDaMo.Caption = "Kiểm tra số lượng đã mở trong hệ thống của môn này"
        Me.btnKiemTraSoLuongDaMo.Id = 1
        Me.btnKiemTraSoLuongDaMo.ImageUri.Uri = "Zoom"
        Me.btnKiemTraSoLuongDaMo.Name = "btnKiemTraSoLuongDaMo"
        '
        'btnTaoLopTinChiChoMonChiDinh
        '
        Me.btnTaoLopTinChiChoMonChiDinh.Caption = "Gen lớp tín chỉ cho môn này"
        Me.btnTaoLopTinChiChoMonChiDinh.Id = 0
        Me.btnTaoLopTinChiChoMonChiDinh.ImageUri.Uri = "Add"
        Me.btnTaoLopTinChiChoMonChiDinh.Name = "btnTaoLopTinChiChoMonChiDinh"
        '
        'btnGenThemLopTinChi
        '
        Me.btnGenThemLopTinChi.Caption = "Gen thêm lớp tín chỉ cho môn này"
        Me.btnGenThemLopTinChi.Id = 2
        Me.btnGenThemLopTinChi.ImageUri.Uri = "Add"
        Me.btnGenThemLopTinChi.Name = "btnGenThemLopTinChi"
        '
        'btnXoaCacLopDaGen
        '
        Me.btnXoaCacLopDaGen.Caption = "Xóa lớp đã gen của môn này"
        Me.btnXoaCacLopDaGen.Id = 3
        Me.btnXoaCacLopDaGen.ImageUri.Uri = "Cancel"
        Me.btnXoaCacLopDaGen.Name = "btnXoaCacLopDaGen"
        '
        'btnKhoaDuLieu
        '
        Me.btnKhoaDuLieu.Caption = "Khóa dữ liệu lại của môn này"
        Me.btnKhoaDuLieu.Id = 4
        Me.btnKhoaDuLieu.ImageUri.Uri = "SaveAll"
        Me.btnKhoaDuLieu.Name = "btnKhoaDuLieu"
        '
        'btnMoKhoaDuLieu
        '
        Me.btnMoKhoaDuLieu.Caption = "Mở khóa dữ liệu của môn này"
        Me.btnMoKhoaDuLieu.Id = 5
        Me.btnMoKhoaDuLieu.ImageUri.Uri = "Recurrence"
        Me.btnMoKhoaDuLieu.Name = "btnMoKhoaDuLieu"
        '
        'btnXemBieuDoLich
        '
        Me.btnXemBieuDoLich.Caption = "Biểu đồ lịch trùng"
        Me.btnXemBieuDoLich.Id = 6
        Me.btnXemBieuDoLich.ImageUri.Uri = "Today"
        Me.btnXemBieuDoLich.Name = "btnXemBieuDoLich"
        '
        'btnGenLopTinChiChon
        '
        Me.btnGenLopTinChiChon.Caption = "Gen lớp tín chỉ (tích chọn các môn cần gen)"
        Me.btnGenLopTinChiChon.Id = 7
        Me.btnGenLopTinChiChon.ImageUri.Uri = "SortAsc"
        Me.btnGenLopTinChiChon.Name = "btnGenLopTinChiChon"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnTaoLopTinChiChoMonChiDinh, Me.btnKiemTraSoLuongDaMo, Me.btnGenThemLopTinChi, Me.btnXoaCacLopDaGen, Me.btnKhoaDuLieu, Me.btnMoKhoaDuLieu, Me.btnXemBieuDoLich, Me.btnGenLopTinChiChon, Me.btnNhapSoLuongLopCanMo})
        Me.BarManager1.MaxItemId = 9
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1336, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 485)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1336, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 485)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1336, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 485)
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(71, 34)
        Me.luDot.MenuManager = Me.BarManager1
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = "Chọn đợt"
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(235, 22)
        Me.luDot.TabIndex = 193
        '
        'btnNhapSoLuongLopCanMo
        '
        Me.btnNhapSoLuongLopCanMo.Caption = "Nhập số lượng lớp cần mở (tích chọn các môn cần nhập)"
        Me.btnNhapSoLuongLopCanMo.Id = 8
        Me.btnNhapSoLuongLopCanMo.ImageUri.Uri = "SortAsc"
        Me.btnNhapSoLuongLopCanMo.Name = "btnNhapSoLuongLopCanMo"
        '
        'lorlaVia_ThongKeHocLai_caiThien_MoLop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1336, 485)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.cmdSinhVien_TrenLop)
        Me.Controls.Add(Me.txtSo_sv_lop_DuKien)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblSoMon)
        Me.Controls.Add(Me.optCheckAll)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbID_khoa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.cmbID_co_so)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbTu_khoa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbDen_khoa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grcDanhSachHocPhan)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_ThongKeHocLai_caiThien_MoLop"
        Me.Text = "lorlaVia_ThongKeHocLai_caiThien_MoLop"
        CType(Me.grcDanhSachHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
