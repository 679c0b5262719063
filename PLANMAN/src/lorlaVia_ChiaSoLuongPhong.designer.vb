Partial Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.band = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnChiaPhongTheoSoPhong = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnChiaPhongTheoSoLuong = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn21 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colThanhPhanThi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnDuyetSinhVienCaiThien = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn13 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnXoa = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.grvDanhSachPhong = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcDanhSachPhong = New DevExpress.XtraGrid.GridControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkLocSiSoDuKienToiDa = New DevExpress.XtraEditors.CheckEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnKhoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMoKhoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGenToChuThi = New DevExpress.XtraBars.BarButtonItem()
        Me.mneChiaPhongTheoSoLuong = New DevExpress.XtraBars.BarButtonItem()
        Me.mneChiaPhongTheoSoPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaPhongThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXemDanhSachThiSinh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChiTheoSoLuongTichNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChiaTheoSoPhongTichNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhoaNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMoKhoaNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGenNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChiaThuCong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChiaTuDong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDanhSoBaoDanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThayDoiSiSoDuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThuHoiLaiToChucThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChiaPhongTheoTichPhong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnThuHoiToChucThiNhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuetGhiChuThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChiaTuDong_ThiLaiCaiThien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDanhSoBaoDanhCacMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChiaTuDongLoaiBoGhiChuThi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatThongTinGiaoVienChoMonDaGen = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXoaMon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChiaTheoSoLuongLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.nrSiSoDuKienToiDaTrongPhongThi = New System.Windows.Forms.NumericUpDown()
        Me.chkLocSinhVienKhongDuDieuKienDuThi = New DevExpress.XtraEditors.CheckEdit()
        Me.chkChonAllLop = New DevExpress.XtraEditors.CheckEdit()
        Me.chkChonTatCaPhong = New DevExpress.XtraEditors.CheckEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnReLoad = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnChiaPhongTheoSoPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnChiaPhongTheoSoLuong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDuyetSinhVienCaiThien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.chkLocSiSoDuKienToiDa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrSiSoDuKienToiDaTrongPhongThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkLocSinhVienKhongDuDieuKienDuThi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChonAllLop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChonTatCaPhong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.FormattingEnabled = True
        Me.cmbNam_hoc.Location = New System.Drawing.Point(179, 5)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(118, 23)
        Me.cmbNam_hoc.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(316, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 15)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Đợt"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.FormattingEnabled = True
        Me.cmbHoc_ky.Location = New System.Drawing.Point(51, 5)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(47, 23)
        Me.cmbHoc_ky.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(122, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Năm học"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Học kỳ"
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 23)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnChiaPhongTheoSoPhong, Me.btnChiaPhongTheoSoLuong, Me.btnDuyetSinhVienCaiThien})
        Me.grcDanhSach.Size = New System.Drawing.Size(1228, 285)
        Me.grcDanhSach.TabIndex = 16
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.band, Me.gridBand2, Me.gridBand1, Me.gridBand3})
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.GridColumn7, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.colThanhPhanThi, Me.GridColumn25, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.ViewCaption = "DANH SÁCH MÔN"
        '
        'band
        '
        Me.band.AppearanceHeader.Options.UseTextOptions = True
        Me.band.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.band.Caption = "Môn thi"
        Me.band.Columns.Add(Me.GridColumn7)
        Me.band.Columns.Add(Me.GridColumn22)
        Me.band.Columns.Add(Me.BandedGridColumn1)
        Me.band.Columns.Add(Me.GridColumn2)
        Me.band.Columns.Add(Me.GridColumn1)
        Me.band.Columns.Add(Me.GridColumn6)
        Me.band.Columns.Add(Me.GridColumn12)
        Me.band.Columns.Add(Me.GridColumn21)
        Me.band.Columns.Add(Me.GridColumn23)
        Me.band.Columns.Add(Me.colThanhPhanThi)
        Me.band.Columns.Add(Me.GridColumn25)
        Me.band.Name = "band"
        Me.band.VisibleIndex = 0
        Me.band.Width = 432
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Chọn"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn7.FieldName = "Chon"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.Width = 24
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn22.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn22.Caption = "TT"
        Me.GridColumn22.FieldName = "TT"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.Width = 23
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.BandedGridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.BandedGridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn1.Caption = "Tên khoa"
        Me.BandedGridColumn1.FieldName = "Ten_khoa"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.Visible = True
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Mã học phần"
        Me.GridColumn2.FieldName = "Ky_hieu"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.Width = 37
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Tên môn"
        Me.GridColumn1.FieldName = "Ten_mon"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.ReadOnly = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.Width = 127
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Chia phòng theo số phòng"
        Me.GridColumn6.ColumnEdit = Me.btnChiaPhongTheoSoPhong
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Width = 150
        '
        'btnChiaPhongTheoSoPhong
        '
        Me.btnChiaPhongTheoSoPhong.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.edittask_16x16
        Me.btnChiaPhongTheoSoPhong.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnChiaPhongTheoSoPhong.Name = "btnChiaPhongTheoSoPhong"
        Me.btnChiaPhongTheoSoPhong.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Chia phòng theo số lượng"
        Me.GridColumn12.ColumnEdit = Me.btnChiaPhongTheoSoLuong
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Width = 150
        '
        'btnChiaPhongTheoSoLuong
        '
        Me.btnChiaPhongTheoSoLuong.AutoHeight = False
        EditorButtonImageOptions2.Image = My.Resources.Resources.edittask_16x16
        Me.btnChiaPhongTheoSoLuong.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnChiaPhongTheoSoLuong.Name = "btnChiaPhongTheoSoLuong"
        Me.btnChiaPhongTheoSoLuong.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Mã đề"
        Me.GridColumn21.FieldName = "Group"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.Width = 38
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn23.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn23.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn23.Caption = "Hình thức thi"
        Me.GridColumn23.FieldName = "Ten_hinh_thuc"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.Width = 54
        '
        'colThanhPhanThi
        '
        Me.colThanhPhanThi.AppearanceHeader.Options.UseTextOptions = True
        Me.colThanhPhanThi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThanhPhanThi.Caption = "Thành phần thi"
        Me.colThanhPhanThi.FieldName = "Ten_thanh_phan"
        Me.colThanhPhanThi.Name = "colThanhPhanThi"
        Me.colThanhPhanThi.Visible = True
        Me.colThanhPhanThi.Width = 54
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Duyệt đăng kí cải thiện"
        Me.GridColumn25.ColumnEdit = Me.btnDuyetSinhVienCaiThien
        Me.GridColumn25.MinWidth = 30
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Width = 112
        '
        'btnDuyetSinhVienCaiThien
        '
        Me.btnDuyetSinhVienCaiThien.AutoHeight = False
        EditorButtonImageOptions3.Image = My.Resources.Resources.listbullets_16x16
        Me.btnDuyetSinhVienCaiThien.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnDuyetSinhVienCaiThien.Name = "btnDuyetSinhVienCaiThien"
        Me.btnDuyetSinhVienCaiThien.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'gridBand2
        '
        Me.gridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand2.Caption = "Tính chất"
        Me.gridBand2.Columns.Add(Me.GridColumn4)
        Me.gridBand2.Columns.Add(Me.GridColumn3)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.VisibleIndex = 1
        Me.gridBand2.Width = 132
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Số lượng phòng"
        Me.GridColumn4.FieldName = "So_luong_phong"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.Width = 51
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Số lượng sv/ phòng"
        Me.GridColumn3.FieldName = "Si_so_max"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.Width = 81
        '
        'gridBand1
        '
        Me.gridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand1.Caption = "Sinh viên"
        Me.gridBand1.Columns.Add(Me.BandedGridColumn2)
        Me.gridBand1.Columns.Add(Me.BandedGridColumn3)
        Me.gridBand1.Columns.Add(Me.GridColumn27)
        Me.gridBand1.Columns.Add(Me.GridColumn5)
        Me.gridBand1.Columns.Add(Me.GridColumn28)
        Me.gridBand1.Columns.Add(Me.GridColumn30)
        Me.gridBand1.Columns.Add(Me.GridColumn29)
        Me.gridBand1.Name = "gridBand1"
        Me.gridBand1.VisibleIndex = 2
        Me.gridBand1.Width = 411
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn2.Caption = "Lớp học phần"
        Me.BandedGridColumn2.FieldName = "Ten_lop_hps"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.Visible = True
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn3.Caption = "Khóa học"
        Me.BandedGridColumn3.FieldName = "Khoa_hocs"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.Visible = True
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.Caption = "Số lượng lớp"
        Me.GridColumn27.FieldName = "Tong_so_lop_hp"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.Width = 47
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Tổng số"
        Me.GridColumn5.FieldName = "Tong_so"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.Visible = True
        Me.GridColumn5.Width = 55
        '
        'GridColumn28
        '
        Me.GridColumn28.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn28.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn28.Caption = "Số lượng chưa chia phòng"
        Me.GridColumn28.FieldName = "So_luong_sv_chua_chia_phong"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.Width = 53
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "Số lượng đã chia phòng"
        Me.GridColumn30.FieldName = "So_luong_sv_da_chia_phong"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.Width = 53
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "Số lượng sinh viên chưa lập SBD"
        Me.GridColumn29.FieldName = "So_luong_sv_chua_lap_sbd"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.Width = 53
        '
        'gridBand3
        '
        Me.gridBand3.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand3.Caption = "Trạng thái"
        Me.gridBand3.Columns.Add(Me.GridColumn13)
        Me.gridBand3.Columns.Add(Me.GridColumn14)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.VisibleIndex = 3
        Me.gridBand3.Width = 97
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Khóa"
        Me.GridColumn13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn13.FieldName = "isLock"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.OptionsColumn.ReadOnly = True
        Me.GridColumn13.Visible = True
        Me.GridColumn13.Width = 35
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Đã gen sang tổ chức thi"
        Me.GridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn14.FieldName = "isGen"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.Visible = True
        Me.GridColumn14.Width = 62
        '
        'btnXoa
        '
        Me.btnXoa.AutoHeight = False
        EditorButtonImageOptions4.Image = My.Resources.Resources.Remove
        Me.btnXoa.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'grvDanhSachPhong
        '
        Me.grvDanhSachPhong.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn16, Me.GridColumn15, Me.GridColumn11, Me.GridColumn17, Me.GridColumn26, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn24})
        Me.grvDanhSachPhong.GridControl = Me.grcDanhSachPhong
        Me.grvDanhSachPhong.Name = "grvDanhSachPhong"
        Me.grvDanhSachPhong.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grvDanhSachPhong.OptionsSelection.MultiSelect = True
        Me.grvDanhSachPhong.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachPhong.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachPhong.OptionsView.ShowViewCaption = True
        Me.grvDanhSachPhong.ViewCaption = "DANH SÁCH PHÒNG"
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Chọn"
        Me.GridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn8.FieldName = "Chon"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 41
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Tên phòng"
        Me.GridColumn9.FieldName = "Ten_phong"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.OptionsColumn.ReadOnly = True
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 84
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Sĩ số dự kiến"
        Me.GridColumn10.FieldName = "Si_so"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.ReadOnly = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 2
        Me.GridColumn10.Width = 72
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Số phòng"
        Me.GridColumn16.FieldName = "So_phong"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.OptionsColumn.ReadOnly = True
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 4
        Me.GridColumn16.Width = 62
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Đã gen"
        Me.GridColumn15.FieldName = "isGen"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.ReadOnly = True
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 9
        Me.GridColumn15.Width = 55
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Xóa"
        Me.GridColumn11.ColumnEdit = Me.btnXoa
        Me.GridColumn11.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.ReadOnly = True
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Ngày thi"
        Me.GridColumn17.FieldName = "Ngay_thi"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.OptionsColumn.ReadOnly = True
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 5
        Me.GridColumn17.Width = 77
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.Caption = "Giờ thi"
        Me.GridColumn26.FieldName = "Thoi_gian"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowEdit = False
        Me.GridColumn26.OptionsColumn.ReadOnly = True
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 6
        Me.GridColumn26.Width = 77
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Giáo viên coi thi 1"
        Me.GridColumn18.FieldName = "Giao_vien1"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.OptionsColumn.ReadOnly = True
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 7
        Me.GridColumn18.Width = 109
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Giáo viên coi thi 2"
        Me.GridColumn19.FieldName = "Giao_vien2"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.OptionsColumn.ReadOnly = True
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 8
        Me.GridColumn19.Width = 122
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "Sĩ số đã chia"
        Me.GridColumn20.FieldName = "So_luong"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowEdit = False
        Me.GridColumn20.OptionsColumn.ReadOnly = True
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 3
        Me.GridColumn20.Width = 74
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Ghi chú"
        Me.GridColumn24.FieldName = "Ghi_chu"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 10
        '
        'grcDanhSachPhong
        '
        Me.grcDanhSachPhong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachPhong.Location = New System.Drawing.Point(0, 30)
        Me.grcDanhSachPhong.MainView = Me.grvDanhSachPhong
        Me.grcDanhSachPhong.Name = "grcDanhSachPhong"
        Me.grcDanhSachPhong.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnXoa})
        Me.grcDanhSachPhong.Size = New System.Drawing.Size(1228, 225)
        Me.grcDanhSachPhong.TabIndex = 16
        Me.grcDanhSachPhong.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachPhong})
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 34)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkLocSiSoDuKienToiDa)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.nrSiSoDuKienToiDaTrongPhongThi)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkLocSinhVienKhongDuDieuKienDuThi)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkChonAllLop)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.chkChonTatCaPhong)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcDanhSachPhong)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1228, 568)
        Me.SplitContainerControl1.SplitterPosition = 308
        Me.SplitContainerControl1.TabIndex = 17
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'chkLocSiSoDuKienToiDa
        '
        Me.chkLocSiSoDuKienToiDa.Location = New System.Drawing.Point(311, 3)
        Me.chkLocSiSoDuKienToiDa.MenuManager = Me.BarManager1
        Me.chkLocSiSoDuKienToiDa.Name = "chkLocSiSoDuKienToiDa"
        Me.chkLocSiSoDuKienToiDa.Properties.Caption = "Lọc môn có sĩ số dự kiến của phòng ≤"
        Me.chkLocSiSoDuKienToiDa.Size = New System.Drawing.Size(204, 20)
        Me.chkLocSiSoDuKienToiDa.TabIndex = 20
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnKhoa, Me.btnMoKhoa, Me.btnGenToChuThi, Me.mneChiaPhongTheoSoLuong, Me.mneChiaPhongTheoSoPhong, Me.btnXoaPhongThi, Me.btnXemDanhSachThiSinh, Me.btnChiTheoSoLuongTichNhieu, Me.btnChiaTheoSoPhongTichNhieu, Me.btnKhoaNhieu, Me.btnMoKhoaNhieu, Me.btnGenNhieu, Me.btnChiaThuCong, Me.btnChiaTuDong, Me.btnDanhSoBaoDanh, Me.btnThayDoiSiSoDuKien, Me.btnXoaNhieu, Me.btnThuHoiLaiToChucThi, Me.btnChiaPhongTheoTichPhong, Me.btnThuHoiToChucThiNhieu, Me.btnQuetGhiChuThi, Me.btnChiaTuDong_ThiLaiCaiThien, Me.btnDanhSoBaoDanhCacMon, Me.btnChiaTuDongLoaiBoGhiChuThi, Me.btnCapNhatThongTinGiaoVienChoMonDaGen, Me.btnXoaMon, Me.btnChiaTheoSoLuongLopTinChi})
        Me.BarManager1.MaxItemId = 28
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1235, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 608)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1235, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 608)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1235, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 608)
        '
        'btnKhoa
        '
        Me.btnKhoa.Caption = "Khóa"
        Me.btnKhoa.Id = 0
        Me.btnKhoa.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnKhoa.Name = "btnKhoa"
        '
        'btnMoKhoa
        '
        Me.btnMoKhoa.Caption = "Mở khóa"
        Me.btnMoKhoa.Id = 1
        Me.btnMoKhoa.ImageOptions.ImageUri.Uri = "Recurrence"
        Me.btnMoKhoa.Name = "btnMoKhoa"
        '
        'btnGenToChuThi
        '
        Me.btnGenToChuThi.Caption = "Gen sang tổ chức thi"
        Me.btnGenToChuThi.Id = 2
        Me.btnGenToChuThi.ImageOptions.ImageUri.Uri = "Apply"
        Me.btnGenToChuThi.Name = "btnGenToChuThi"
        '
        'mneChiaPhongTheoSoLuong
        '
        Me.mneChiaPhongTheoSoLuong.Caption = "Chia phòng theo số lượng"
        Me.mneChiaPhongTheoSoLuong.Id = 4
        Me.mneChiaPhongTheoSoLuong.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.mneChiaPhongTheoSoLuong.Name = "mneChiaPhongTheoSoLuong"
        '
        'mneChiaPhongTheoSoPhong
        '
        Me.mneChiaPhongTheoSoPhong.Caption = "Chia phòng theo số phòng"
        Me.mneChiaPhongTheoSoPhong.Id = 5
        Me.mneChiaPhongTheoSoPhong.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.mneChiaPhongTheoSoPhong.Name = "mneChiaPhongTheoSoPhong"
        '
        'btnXoaPhongThi
        '
        Me.btnXoaPhongThi.Caption = "Xóa phòng thi này"
        Me.btnXoaPhongThi.Id = 6
        Me.btnXoaPhongThi.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnXoaPhongThi.Name = "btnXoaPhongThi"
        '
        'btnXemDanhSachThiSinh
        '
        Me.btnXemDanhSachThiSinh.Caption = "Xem danh sách thí sinh của phòng này đã gen sang tổ chức thi"
        Me.btnXemDanhSachThiSinh.Id = 7
        Me.btnXemDanhSachThiSinh.ImageOptions.ImageUri.Uri = "ListNumbers"
        Me.btnXemDanhSachThiSinh.Name = "btnXemDanhSachThiSinh"
        '
        'btnChiTheoSoLuongTichNhieu
        '
        Me.btnChiTheoSoLuongTichNhieu.Caption = "Chia phòng theo số lượng (tích chọn các môn cần thao tác)"
        Me.btnChiTheoSoLuongTichNhieu.Id = 8
        Me.btnChiTheoSoLuongTichNhieu.ImageOptions.ImageUri.Uri = "SplitAppointment"
        Me.btnChiTheoSoLuongTichNhieu.Name = "btnChiTheoSoLuongTichNhieu"
        '
        'btnChiaTheoSoPhongTichNhieu
        '
        Me.btnChiaTheoSoPhongTichNhieu.Caption = "Chia phòng theo số phòng (tích chọn các môn cần thao tác)"
        Me.btnChiaTheoSoPhongTichNhieu.Id = 9
        Me.btnChiaTheoSoPhongTichNhieu.ImageOptions.ImageUri.Uri = "SplitAppointment"
        Me.btnChiaTheoSoPhongTichNhieu.Name = "btnChiaTheoSoPhongTichNhieu"
        '
        'btnKhoaNhieu
        '
        Me.btnKhoaNhieu.Caption = "Khóa (tích chọn các môn cần thao tác)"
        Me.btnKhoaNhieu.Id = 10
        Me.btnKhoaNhieu.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnKhoaNhieu.Name = "btnKhoaNhieu"
        '
        'btnMoKhoaNhieu
        '
        Me.btnMoKhoaNhieu.Caption = "Mở khóa (tích chọn các môn cần thao tác)"
        Me.btnMoKhoaNhieu.Id = 11
        Me.btnMoKhoaNhieu.ImageOptions.ImageUri.Uri = "Recurrence"
        Me.btnMoKhoaNhieu.Name = "btnMoKhoaNhieu"
        '
        'btnGenNhieu
        '
        Me.btnGenNhieu.Caption = "Gen tổ chức thi (tích chọn các môn cần thao tác)"
        Me.btnGenNhieu.Id = 12
        Me.btnGenNhieu.ImageOptions.ImageUri.Uri = "Apply"
        Me.btnGenNhieu.Name = "btnGenNhieu"
        '
        'btnChiaThuCong
        '
        Me.btnChiaThuCong.Caption = "Xem danh sách phòng và chia sinh viên thủ công"
        Me.btnChiaThuCong.Id = 13
        Me.btnChiaThuCong.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnChiaThuCong.Name = "btnChiaThuCong"
        '
        'btnChiaTuDong
        '
        Me.btnChiaTuDong.Caption = "Chia sinh viên tự động cho tất cả các phòng"
        Me.btnChiaTuDong.Id = 14
        Me.btnChiaTuDong.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnChiaTuDong.Name = "btnChiaTuDong"
        '
        'btnDanhSoBaoDanh
        '
        Me.btnDanhSoBaoDanh.Caption = "Đánh số báo danh (tích chọn các phòng cần đánh)"
        Me.btnDanhSoBaoDanh.Id = 15
        Me.btnDanhSoBaoDanh.ImageOptions.ImageUri.Uri = "SpellCheckAsYouType"
        Me.btnDanhSoBaoDanh.Name = "btnDanhSoBaoDanh"
        '
        'btnThayDoiSiSoDuKien
        '
        Me.btnThayDoiSiSoDuKien.Caption = "Thay đổi sĩ số dự kiến của phòng này"
        Me.btnThayDoiSiSoDuKien.Id = 16
        Me.btnThayDoiSiSoDuKien.ImageOptions.ImageUri.Uri = "Edit"
        Me.btnThayDoiSiSoDuKien.Name = "btnThayDoiSiSoDuKien"
        '
        'btnXoaNhieu
        '
        Me.btnXoaNhieu.Caption = "Xóa nhiều phòng (tích chọn các phòng cần xóa)"
        Me.btnXoaNhieu.Id = 17
        Me.btnXoaNhieu.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnXoaNhieu.Name = "btnXoaNhieu"
        '
        'btnThuHoiLaiToChucThi
        '
        Me.btnThuHoiLaiToChucThi.Caption = "Thu hồi lại tổ chức thi đã gen"
        Me.btnThuHoiLaiToChucThi.Id = 18
        Me.btnThuHoiLaiToChucThi.ImageOptions.ImageUri.Uri = "NavigationBar"
        Me.btnThuHoiLaiToChucThi.Name = "btnThuHoiLaiToChucThi"
        '
        'btnChiaPhongTheoTichPhong
        '
        Me.btnChiaPhongTheoTichPhong.Caption = "Chia phòng theo tích chọn phòng"
        Me.btnChiaPhongTheoTichPhong.Id = 19
        Me.btnChiaPhongTheoTichPhong.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnChiaPhongTheoTichPhong.Name = "btnChiaPhongTheoTichPhong"
        '
        'btnThuHoiToChucThiNhieu
        '
        Me.btnThuHoiToChucThiNhieu.Caption = "Thu hồi lại tổ chức thi đã gen (tích chọn các môn cần thao tác)"
        Me.btnThuHoiToChucThiNhieu.Id = 20
        Me.btnThuHoiToChucThiNhieu.ImageOptions.ImageUri.Uri = "NavigationBar"
        Me.btnThuHoiToChucThiNhieu.Name = "btnThuHoiToChucThiNhieu"
        '
        'btnQuetGhiChuThi
        '
        Me.btnQuetGhiChuThi.Caption = "Quét ghi chú thi (tích chọn các môn cần thao tác)"
        Me.btnQuetGhiChuThi.Id = 21
        Me.btnQuetGhiChuThi.ImageOptions.ImageUri.Uri = "Zoom"
        Me.btnQuetGhiChuThi.Name = "btnQuetGhiChuThi"
        '
        'btnChiaTuDong_ThiLaiCaiThien
        '
        Me.btnChiaTuDong_ThiLaiCaiThien.Caption = "Chia sinh viên tự động thi lại, cải thiện cho tất cả các phòng"
        Me.btnChiaTuDong_ThiLaiCaiThien.Id = 22
        Me.btnChiaTuDong_ThiLaiCaiThien.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnChiaTuDong_ThiLaiCaiThien.Name = "btnChiaTuDong_ThiLaiCaiThien"
        '
        'btnDanhSoBaoDanhCacMon
        '
        Me.btnDanhSoBaoDanhCacMon.Caption = "Đánh số báo danh (tích chọn các môn cần thao tác)"
        Me.btnDanhSoBaoDanhCacMon.Id = 23
        Me.btnDanhSoBaoDanhCacMon.ImageOptions.ImageUri.Uri = "SpellCheckAsYouType"
        Me.btnDanhSoBaoDanhCacMon.Name = "btnDanhSoBaoDanhCacMon"
        '
        'btnChiaTuDongLoaiBoGhiChuThi
        '
        Me.btnChiaTuDongLoaiBoGhiChuThi.Caption = "Chia sinh viên tự động cho tất cả các phòng (loại sinh viên không đủ đk thi)"
        Me.btnChiaTuDongLoaiBoGhiChuThi.Id = 24
        Me.btnChiaTuDongLoaiBoGhiChuThi.ImageOptions.ImageUri.Uri = "SortAsc"
        Me.btnChiaTuDongLoaiBoGhiChuThi.Name = "btnChiaTuDongLoaiBoGhiChuThi"
        '
        'btnCapNhatThongTinGiaoVienChoMonDaGen
        '
        Me.btnCapNhatThongTinGiaoVienChoMonDaGen.Caption = "Cập nhật thông tin cho phòng thi với môn đã gen lịch (tích chọn các môn cần thao ta" & _
    "c)"
        Me.btnCapNhatThongTinGiaoVienChoMonDaGen.Id = 25
        Me.btnCapNhatThongTinGiaoVienChoMonDaGen.ImageOptions.ImageUri.Uri = "richedit/updatefield"
        Me.btnCapNhatThongTinGiaoVienChoMonDaGen.Name = "btnCapNhatThongTinGiaoVienChoMonDaGen"
        '
        'btnXoaMon
        '
        Me.btnXoaMon.Caption = "Xóa môn thi khởi tạo lại (tích chọn các môn cần thao tác)"
        Me.btnXoaMon.Id = 26
        Me.btnXoaMon.ImageOptions.Image = My.Resources.Resources.Remove
        Me.btnXoaMon.Name = "btnXoaMon"
        '
        'btnChiaTheoSoLuongLopTinChi
        '
        Me.btnChiaTheoSoLuongLopTinChi.Caption = "Chia phòng theo số lớp tín chỉ của môn (tích chọn các môn cần thao tác)"
        Me.btnChiaTheoSoLuongLopTinChi.Id = 27
        Me.btnChiaTheoSoLuongLopTinChi.ImageOptions.ImageUri.Uri = "SplitAppointment"
        Me.btnChiaTheoSoLuongLopTinChi.Name = "btnChiaTheoSoLuongLopTinChi"
        '
        'nrSiSoDuKienToiDaTrongPhongThi
        '
        Me.nrSiSoDuKienToiDaTrongPhongThi.Location = New System.Drawing.Point(516, 1)
        Me.nrSiSoDuKienToiDaTrongPhongThi.Name = "nrSiSoDuKienToiDaTrongPhongThi"
        Me.nrSiSoDuKienToiDaTrongPhongThi.Size = New System.Drawing.Size(42, 21)
        Me.nrSiSoDuKienToiDaTrongPhongThi.TabIndex = 19
        Me.nrSiSoDuKienToiDaTrongPhongThi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLocSinhVienKhongDuDieuKienDuThi
        '
        Me.chkLocSinhVienKhongDuDieuKienDuThi.Location = New System.Drawing.Point(93, 3)
        Me.chkLocSinhVienKhongDuDieuKienDuThi.MenuManager = Me.BarManager1
        Me.chkLocSinhVienKhongDuDieuKienDuThi.Name = "chkLocSinhVienKhongDuDieuKienDuThi"
        Me.chkLocSinhVienKhongDuDieuKienDuThi.Properties.Caption = "Lọc sinh viên không đủ điều kiện dự thi"
        Me.chkLocSinhVienKhongDuDieuKienDuThi.Size = New System.Drawing.Size(212, 20)
        Me.chkLocSinhVienKhongDuDieuKienDuThi.TabIndex = 18
        '
        'chkChonAllLop
        '
        Me.chkChonAllLop.Location = New System.Drawing.Point(0, 3)
        Me.chkChonAllLop.MenuManager = Me.BarManager1
        Me.chkChonAllLop.Name = "chkChonAllLop"
        Me.chkChonAllLop.Properties.Caption = "Chọn tất cả"
        Me.chkChonAllLop.Size = New System.Drawing.Size(87, 20)
        Me.chkChonAllLop.TabIndex = 17
        '
        'chkChonTatCaPhong
        '
        Me.chkChonTatCaPhong.Location = New System.Drawing.Point(0, 6)
        Me.chkChonTatCaPhong.MenuManager = Me.BarManager1
        Me.chkChonTatCaPhong.Name = "chkChonTatCaPhong"
        Me.chkChonTatCaPhong.Properties.Caption = "Chọn tất cả"
        Me.chkChonTatCaPhong.Size = New System.Drawing.Size(87, 20)
        Me.chkChonTatCaPhong.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(97, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(823, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "* Lưu ý: Nếu môn thi đã gen sang tổ chức thi, mà cần thay thông tin: giờ thi, ngày " & _
    "thi, phòng, danh sách,... thì cần phải thực hiện quy trình: thu hồi > chỉnh sửa " & _
    "> gen lại"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGenToChuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThuHoiLaiToChucThi), New DevExpress.XtraBars.LinkPersistInfo(Me.mneChiaPhongTheoSoLuong), New DevExpress.XtraBars.LinkPersistInfo(Me.mneChiaPhongTheoSoPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChiaPhongTheoTichPhong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoaNhieu, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoaNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGenNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThuHoiToChucThiNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChiTheoSoLuongTichNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChiaTheoSoPhongTichNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChiaTheoSoLuongLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuetGhiChuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDanhSoBaoDanhCacMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatThongTinGiaoVienChoMonDaGen), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaMon)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'PopupMenu2
        '
        Me.PopupMenu2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaPhongThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXoaNhieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChiaThuCong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChiaTuDong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChiaTuDongLoaiBoGhiChuThi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChiaTuDong_ThiLaiCaiThien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDanhSoBaoDanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXemDanhSachThiSinh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnThayDoiSiSoDuKien)})
        Me.PopupMenu2.Manager = Me.BarManager1
        Me.PopupMenu2.Name = "PopupMenu2"
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(346, 6)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot_thi", "Đợt thi", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Center, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta", "Mô tả", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Ten_dot"
        Me.luDot.Properties.NullText = "Chọn đợt"
        Me.luDot.Properties.ValueMember = "ID_dot_thi"
        Me.luDot.Size = New System.Drawing.Size(229, 22)
        Me.luDot.TabIndex = 119
        '
        'btnReLoad
        '
        Me.btnReLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReLoad.ImageOptions.Image = My.Resources.Resources.refresh_16x16
        Me.btnReLoad.Location = New System.Drawing.Point(1146, 5)
        Me.btnReLoad.Name = "btnReLoad"
        Me.btnReLoad.Size = New System.Drawing.Size(85, 23)
        Me.btnReLoad.TabIndex = 124
        Me.btnReLoad.Text = "Tải dữ liệu"
        '
        'lorlaVia_ChiaSoLuongPhong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1235, 608)
        Me.Controls.Add(Me.btnReLoad)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_ChiaSoLuongPhong"
        Me.Text = "lorlaVia_ChiaSoLuongPhong"
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnChiaPhongTheoSoPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnChiaPhongTheoSoLuong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDuyetSinhVienCaiThien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.chkLocSiSoDuKienToiDa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrSiSoDuKienToiDaTrongPhongThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkLocSinhVienKhongDuDieuKienDuThi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChonAllLop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChonTatCaPhong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
