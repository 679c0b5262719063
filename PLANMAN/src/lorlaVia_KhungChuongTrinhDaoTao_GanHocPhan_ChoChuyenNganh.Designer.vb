<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grcCTDTChiTiet = New DevExpress.XtraGrid.GridControl()
        Me.grvCTDTChiTiet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKy_hieu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_mon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKy_thu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_hoc_trinh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Tin_chi_ly_thuyet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Tin_chi_thuc_hanh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHe_so = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLy_thuyet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThuc_hanh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBai_tap = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBai_tap_lon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_hoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTong_so_tiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_chon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNhom_tu_chon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKhong_tinh_TBCHT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMa_khoa_phu_trach = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lueKhoiKienThuc = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.SpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.SpinEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.rpiCheckChuyenNgang = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit()
        Me.cmbID_chuyen_nganh_hep = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdCapNhat = New DevExpress.XtraEditors.SimpleButton()
        Me.ctmXepTKB = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.thietLapRangBuoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThietLap_TuChon = New System.Windows.Forms.ToolStripMenuItem()
        Me.print_Ky = New System.Windows.Forms.ToolStripMenuItem()
        Me.print_Nam = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.grcCTDTChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvCTDTChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueKhoiKienThuc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rpiCheckChuyenNgang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmXepTKB.SuspendLayout()
        Me.SuspendLayout()
        '
        'grcCTDTChiTiet
        '
        Me.grcCTDTChiTiet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcCTDTChiTiet.ContextMenuStrip = Me.ctmXepTKB
        Me.grcCTDTChiTiet.Location = New System.Drawing.Point(0, 30)
        Me.grcCTDTChiTiet.MainView = Me.grvCTDTChiTiet
        Me.grcCTDTChiTiet.Name = "grcCTDTChiTiet"
        Me.grcCTDTChiTiet.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.lueKhoiKienThuc, Me.SpinEdit1, Me.SpinEdit2, Me.rpiCheckChuyenNgang})
        Me.grcCTDTChiTiet.Size = New System.Drawing.Size(1238, 536)
        Me.grcCTDTChiTiet.TabIndex = 285
        Me.grcCTDTChiTiet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvCTDTChiTiet})
        '
        'grvCTDTChiTiet
        '
        Me.grvCTDTChiTiet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.colKy_hieu, Me.colTen_mon, Me.colKy_thu, Me.colSo_hoc_trinh, Me.Tin_chi_ly_thuyet, Me.Tin_chi_thuc_hanh, Me.colHe_so, Me.colLy_thuyet, Me.colThuc_hanh, Me.colBai_tap, Me.colBai_tap_lon, Me.colTu_hoc, Me.colTong_so_tiet, Me.colTu_chon, Me.colNhom_tu_chon, Me.colKhong_tinh_TBCHT, Me.colMa_khoa_phu_trach, Me.GridColumn3})
        Me.grvCTDTChiTiet.GridControl = Me.grcCTDTChiTiet
        Me.grvCTDTChiTiet.GroupPanelText = "Hãy chọn và kéo cột bạn muốn nhóm vào đây"
        Me.grvCTDTChiTiet.Name = "grvCTDTChiTiet"
        Me.grvCTDTChiTiet.OptionsMenu.EnableColumnMenu = False
        Me.grvCTDTChiTiet.OptionsMenu.EnableFooterMenu = False
        Me.grvCTDTChiTiet.OptionsMenu.EnableGroupPanelMenu = False
        Me.grvCTDTChiTiet.OptionsView.ShowAutoFilterRow = True
        Me.grvCTDTChiTiet.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Thuộc chuyên ngành"
        Me.GridColumn1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn1.FieldName = "Mon_chuyen_nganh"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 114
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Môn ngành"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.FieldName = "Mon_nganh"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 87
        '
        'colKy_hieu
        '
        Me.colKy_hieu.Caption = "Mã học phần"
        Me.colKy_hieu.FieldName = "Ky_hieu"
        Me.colKy_hieu.Name = "colKy_hieu"
        Me.colKy_hieu.OptionsColumn.AllowEdit = False
        Me.colKy_hieu.Visible = True
        Me.colKy_hieu.VisibleIndex = 3
        Me.colKy_hieu.Width = 70
        '
        'colTen_mon
        '
        Me.colTen_mon.Caption = "Tên học phần"
        Me.colTen_mon.FieldName = "Ten_mon"
        Me.colTen_mon.Name = "colTen_mon"
        Me.colTen_mon.OptionsColumn.AllowEdit = False
        Me.colTen_mon.Visible = True
        Me.colTen_mon.VisibleIndex = 4
        Me.colTen_mon.Width = 154
        '
        'colKy_thu
        '
        Me.colKy_thu.Caption = "Kỳ"
        Me.colKy_thu.FieldName = "Ky_thu"
        Me.colKy_thu.Name = "colKy_thu"
        Me.colKy_thu.Visible = True
        Me.colKy_thu.VisibleIndex = 5
        Me.colKy_thu.Width = 28
        '
        'colSo_hoc_trinh
        '
        Me.colSo_hoc_trinh.Caption = "HTr/TC"
        Me.colSo_hoc_trinh.FieldName = "So_hoc_trinh"
        Me.colSo_hoc_trinh.Name = "colSo_hoc_trinh"
        Me.colSo_hoc_trinh.Visible = True
        Me.colSo_hoc_trinh.VisibleIndex = 6
        Me.colSo_hoc_trinh.Width = 51
        '
        'Tin_chi_ly_thuyet
        '
        Me.Tin_chi_ly_thuyet.Caption = "TC LT"
        Me.Tin_chi_ly_thuyet.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Tin_chi_ly_thuyet.FieldName = "Tin_chi_ly_thuyet"
        Me.Tin_chi_ly_thuyet.Name = "Tin_chi_ly_thuyet"
        Me.Tin_chi_ly_thuyet.Visible = True
        Me.Tin_chi_ly_thuyet.VisibleIndex = 7
        Me.Tin_chi_ly_thuyet.Width = 44
        '
        'Tin_chi_thuc_hanh
        '
        Me.Tin_chi_thuc_hanh.Caption = "TC TH"
        Me.Tin_chi_thuc_hanh.FieldName = "Tin_chi_thuc_hanh"
        Me.Tin_chi_thuc_hanh.Name = "Tin_chi_thuc_hanh"
        Me.Tin_chi_thuc_hanh.Visible = True
        Me.Tin_chi_thuc_hanh.VisibleIndex = 8
        Me.Tin_chi_thuc_hanh.Width = 44
        '
        'colHe_so
        '
        Me.colHe_so.Caption = "TCHP"
        Me.colHe_so.FieldName = "He_so"
        Me.colHe_so.Name = "colHe_so"
        Me.colHe_so.Width = 44
        '
        'colLy_thuyet
        '
        Me.colLy_thuyet.Caption = "Lý thuyết"
        Me.colLy_thuyet.FieldName = "Ly_thuyet"
        Me.colLy_thuyet.Name = "colLy_thuyet"
        Me.colLy_thuyet.Visible = True
        Me.colLy_thuyet.VisibleIndex = 9
        Me.colLy_thuyet.Width = 60
        '
        'colThuc_hanh
        '
        Me.colThuc_hanh.Caption = "Thực hành"
        Me.colThuc_hanh.FieldName = "Thuc_hanh"
        Me.colThuc_hanh.Name = "colThuc_hanh"
        Me.colThuc_hanh.Visible = True
        Me.colThuc_hanh.VisibleIndex = 10
        Me.colThuc_hanh.Width = 76
        '
        'colBai_tap
        '
        Me.colBai_tap.Caption = "Bài tập"
        Me.colBai_tap.FieldName = "Bai_tap"
        Me.colBai_tap.Name = "colBai_tap"
        Me.colBai_tap.Visible = True
        Me.colBai_tap.VisibleIndex = 11
        Me.colBai_tap.Width = 49
        '
        'colBai_tap_lon
        '
        Me.colBai_tap_lon.Caption = "Bài tập lớn"
        Me.colBai_tap_lon.FieldName = "Bai_tap_lon"
        Me.colBai_tap_lon.Name = "colBai_tap_lon"
        Me.colBai_tap_lon.Visible = True
        Me.colBai_tap_lon.VisibleIndex = 12
        Me.colBai_tap_lon.Width = 62
        '
        'colTu_hoc
        '
        Me.colTu_hoc.Caption = "Tự học"
        Me.colTu_hoc.FieldName = "Tu_hoc"
        Me.colTu_hoc.Name = "colTu_hoc"
        Me.colTu_hoc.Visible = True
        Me.colTu_hoc.VisibleIndex = 13
        Me.colTu_hoc.Width = 47
        '
        'colTong_so_tiet
        '
        Me.colTong_so_tiet.Caption = "Tổng tiết"
        Me.colTong_so_tiet.FieldName = "Tong_so_tiet"
        Me.colTong_so_tiet.Name = "colTong_so_tiet"
        Me.colTong_so_tiet.Visible = True
        Me.colTong_so_tiet.VisibleIndex = 14
        Me.colTong_so_tiet.Width = 57
        '
        'colTu_chon
        '
        Me.colTu_chon.Caption = "Tự chọn"
        Me.colTu_chon.FieldName = "Tu_chon"
        Me.colTu_chon.Name = "colTu_chon"
        Me.colTu_chon.Visible = True
        Me.colTu_chon.VisibleIndex = 15
        Me.colTu_chon.Width = 51
        '
        'colNhom_tu_chon
        '
        Me.colNhom_tu_chon.Caption = "Nhóm tự chọn"
        Me.colNhom_tu_chon.FieldName = "Nhom_tu_chon"
        Me.colNhom_tu_chon.Name = "colNhom_tu_chon"
        Me.colNhom_tu_chon.Visible = True
        Me.colNhom_tu_chon.VisibleIndex = 16
        Me.colNhom_tu_chon.Width = 76
        '
        'colKhong_tinh_TBCHT
        '
        Me.colKhong_tinh_TBCHT.Caption = "Không tính TBCHT"
        Me.colKhong_tinh_TBCHT.FieldName = "Khong_tinh_TBCHT"
        Me.colKhong_tinh_TBCHT.Name = "colKhong_tinh_TBCHT"
        Me.colKhong_tinh_TBCHT.Visible = True
        Me.colKhong_tinh_TBCHT.VisibleIndex = 17
        Me.colKhong_tinh_TBCHT.Width = 147
        '
        'colMa_khoa_phu_trach
        '
        Me.colMa_khoa_phu_trach.Caption = "Khoa phụ trách"
        Me.colMa_khoa_phu_trach.FieldName = "Ma_khoa_phu_trach"
        Me.colMa_khoa_phu_trach.Name = "colMa_khoa_phu_trach"
        Me.colMa_khoa_phu_trach.OptionsColumn.AllowEdit = False
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Toàn trường"
        Me.GridColumn3.FieldName = "Mon_toan_truong"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'lueKhoiKienThuc
        '
        Me.lueKhoiKienThuc.AutoHeight = False
        Me.lueKhoiKienThuc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueKhoiKienThuc.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_kien_thuc", 100, "Kiến thức")})
        Me.lueKhoiKienThuc.DisplayMember = "Ten_kien_thuc"
        Me.lueKhoiKienThuc.DropDownRows = 5
        Me.lueKhoiKienThuc.Name = "lueKhoiKienThuc"
        Me.lueKhoiKienThuc.ValueMember = "ID_kien_thuc"
        '
        'SpinEdit1
        '
        Me.SpinEdit1.AutoHeight = False
        Me.SpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpinEdit1.Name = "SpinEdit1"
        '
        'SpinEdit2
        '
        Me.SpinEdit2.AutoHeight = False
        Me.SpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpinEdit2.Name = "SpinEdit2"
        '
        'rpiCheckChuyenNgang
        '
        Me.rpiCheckChuyenNgang.AutoHeight = False
        Me.rpiCheckChuyenNgang.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rpiCheckChuyenNgang.Name = "rpiCheckChuyenNgang"
        Me.rpiCheckChuyenNgang.PopupFormMinSize = New System.Drawing.Size(500, 600)
        '
        'cmbID_chuyen_nganh_hep
        '
        Me.cmbID_chuyen_nganh_hep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_chuyen_nganh_hep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh_hep.Location = New System.Drawing.Point(388, 3)
        Me.cmbID_chuyen_nganh_hep.Name = "cmbID_chuyen_nganh_hep"
        Me.cmbID_chuyen_nganh_hep.Size = New System.Drawing.Size(399, 23)
        Me.cmbID_chuyen_nganh_hep.TabIndex = 286
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(160, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(222, 16)
        Me.Label5.TabIndex = 287
        Me.Label5.Text = "Gán học phần cho chuyên ngành:"
        '
        'cmdCapNhat
        '
        Me.cmdCapNhat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCapNhat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCapNhat.Appearance.Options.UseFont = True
        Me.cmdCapNhat.Image = My.Resources.Resources.Save
        Me.cmdCapNhat.ImageIndex = 1
        Me.cmdCapNhat.Location = New System.Drawing.Point(793, 3)
        Me.cmdCapNhat.Name = "cmdCapNhat"
        Me.cmdCapNhat.Size = New System.Drawing.Size(287, 23)
        Me.cmdCapNhat.TabIndex = 288
        Me.cmdCapNhat.Text = "Cập nhật thông tin học phần theo chuyê ngành"
        '
        'ctmXepTKB
        '
        Me.ctmXepTKB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.thietLapRangBuoc, Me.ThietLap_TuChon, Me.print_Ky, Me.print_Nam})
        Me.ctmXepTKB.Name = "ctmXepTKB"
        Me.ctmXepTKB.Size = New System.Drawing.Size(494, 92)
        '
        'thietLapRangBuoc
        '
        Me.thietLapRangBuoc.AutoToolTip = True
        Me.thietLapRangBuoc.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.thietLapRangBuoc.Image = My.Resources.Resources.ChuongTrinhDaoTao
        Me.thietLapRangBuoc.Name = "thietLapRangBuoc"
        Me.thietLapRangBuoc.Size = New System.Drawing.Size(493, 22)
        Me.thietLapRangBuoc.Text = "Thiết lập ràng buộc (Học trước, Tiên quyết, Song hành, Thay thế )"
        '
        'ThietLap_TuChon
        '
        Me.ThietLap_TuChon.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ThietLap_TuChon.Image = My.Resources.Resources.DanhMuc
        Me.ThietLap_TuChon.Name = "ThietLap_TuChon"
        Me.ThietLap_TuChon.Size = New System.Drawing.Size(493, 22)
        Me.ThietLap_TuChon.Text = "Thiết lập nhóm tự chọn"
        '
        'print_Ky
        '
        Me.print_Ky.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.print_Ky.Image = My.Resources.Resources.Print
        Me.print_Ky.Name = "print_Ky"
        Me.print_Ky.Size = New System.Drawing.Size(493, 22)
        Me.print_Ky.Text = "In báo cáo theo kỳ thứ"
        '
        'print_Nam
        '
        Me.print_Nam.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.print_Nam.Image = My.Resources.Resources.Print
        Me.print_Nam.Name = "print_Nam"
        Me.print_Nam.Size = New System.Drawing.Size(493, 22)
        Me.print_Nam.Text = "In báo cáo theo Năm học"
        '
        'lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1238, 566)
        Me.Controls.Add(Me.cmdCapNhat)
        Me.Controls.Add(Me.cmbID_chuyen_nganh_hep)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grcCTDTChiTiet)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GÁN HỌC PHẦN THEO CHUYÊN NGÀNH"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grcCTDTChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvCTDTChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueKhoiKienThuc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rpiCheckChuyenNgang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmXepTKB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grcCTDTChiTiet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvCTDTChiTiet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lueKhoiKienThuc As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colKy_hieu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_mon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKy_thu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_hoc_trinh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Tin_chi_ly_thuyet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Tin_chi_thuc_hanh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHe_so As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLy_thuyet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThuc_hanh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBai_tap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBai_tap_lon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_hoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTong_so_tiet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_chon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNhom_tu_chon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKhong_tinh_TBCHT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMa_khoa_phu_trach As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents SpinEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents rpiCheckChuyenNgang As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Friend WithEvents cmbID_chuyen_nganh_hep As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdCapNhat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ctmXepTKB As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents thietLapRangBuoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThietLap_TuChon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents print_Ky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents print_Nam As System.Windows.Forms.ToolStripMenuItem
End Class
