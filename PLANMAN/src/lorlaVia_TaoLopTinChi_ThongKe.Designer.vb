<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_TaoLopTinChi_ThongKe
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
        Me.grcDanhSachLop = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachLop = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_ten = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChuyen_nganh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcDanhsachLop_DaChon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachLop_DaChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSo_tiet_tuan = New System.Windows.Forms.TextBox()
        Me.grdDanhSach_Tuan = New System.Windows.Forms.DataGridView()
        Me.Tu_tuan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_tuan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tiet_tuan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_lop_hanh_chinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_lop_tc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbDen_tuan = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbTu_tuan = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSo_lop_tc = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.cndCapNhat = New System.Windows.Forms.Button()
        Me.cmdXoa = New System.Windows.Forms.Button()
        Me.cmdKeHoach_ChiTiet = New System.Windows.Forms.Button()
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhsachLop_DaChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachLop_DaChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDanhSach_Tuan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSachLop
        '
        Me.grcDanhSachLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachLop.Location = New System.Drawing.Point(0, 137)
        Me.grcDanhSachLop.MainView = Me.grvDanhSachLop
        Me.grcDanhSachLop.Name = "grcDanhSachLop"
        Me.grcDanhSachLop.Size = New System.Drawing.Size(930, 257)
        Me.grcDanhSachLop.TabIndex = 163
        Me.grcDanhSachLop.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachLop})
        '
        'grvDanhSachLop
        '
        Me.grvDanhSachLop.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon, Me.colHo_ten, Me.colTen, Me.GridColumn6, Me.GridColumn2, Me.colTen_lop, Me.colChuyen_nganh, Me.GridColumn1, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.grvDanhSachLop.GridControl = Me.grcDanhSachLop
        Me.grvDanhSachLop.Name = "grvDanhSachLop"
        Me.grvDanhSachLop.OptionsSelection.MultiSelect = True
        Me.grvDanhSachLop.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachLop.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachLop.OptionsView.ShowViewCaption = True
        Me.grvDanhSachLop.ViewCaption = "DANH SÁCH CÁC LỚP CÓ SINH VIÊN HỌC THEO HỌC PHẦN THỐNG KÊ"
        '
        'colChon
        '
        Me.colChon.Caption = "Chọn"
        Me.colChon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.Visible = True
        Me.colChon.VisibleIndex = 0
        Me.colChon.Width = 28
        '
        'colHo_ten
        '
        Me.colHo_ten.Caption = "Khóa học"
        Me.colHo_ten.FieldName = "Khoa_hoc"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.OptionsColumn.ReadOnly = True
        Me.colHo_ten.Visible = True
        Me.colHo_ten.VisibleIndex = 1
        Me.colHo_ten.Width = 52
        '
        'colTen
        '
        Me.colTen.Caption = "Chuyên ngành"
        Me.colTen.FieldName = "Chuyen_nganh"
        Me.colTen.Name = "colTen"
        Me.colTen.Visible = True
        Me.colTen.VisibleIndex = 2
        Me.colTen.Width = 146
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Lớp sinh hoạt"
        Me.GridColumn6.FieldName = "Ten_lop"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 3
        Me.GridColumn6.Width = 89
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Số SV N1"
        Me.GridColumn2.FieldName = "So_sv_nganh1"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 4
        Me.GridColumn2.Width = 38
        '
        'colTen_lop
        '
        Me.colTen_lop.Caption = "Học lại N1"
        Me.colTen_lop.FieldName = "So_sv_hoc_lai_nganh1"
        Me.colTen_lop.Name = "colTen_lop"
        Me.colTen_lop.OptionsColumn.ReadOnly = True
        Me.colTen_lop.Visible = True
        Me.colTen_lop.VisibleIndex = 5
        Me.colTen_lop.Width = 43
        '
        'colChuyen_nganh
        '
        Me.colChuyen_nganh.Caption = "Đủ điều kiện N1"
        Me.colChuyen_nganh.FieldName = "So_sv_du_dieu_kien_hoc_nganh1"
        Me.colChuyen_nganh.Name = "colChuyen_nganh"
        Me.colChuyen_nganh.Visible = True
        Me.colChuyen_nganh.VisibleIndex = 6
        Me.colChuyen_nganh.Width = 65
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Số SV N2"
        Me.GridColumn1.FieldName = "So_sv_nganh2"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 7
        Me.GridColumn1.Width = 39
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Học lại N2"
        Me.GridColumn3.FieldName = "So_sv_hoc_lai_nganh2"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 8
        Me.GridColumn3.Width = 41
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Đủ điều kiện N2"
        Me.GridColumn4.FieldName = "So_sv_du_dieu_kien_hoc_nganh2"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 9
        Me.GridColumn4.Width = 61
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Tổng số"
        Me.GridColumn5.FieldName = "Tong_so"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 10
        Me.GridColumn5.Width = 40
        '
        'grcDanhsachLop_DaChon
        '
        Me.grcDanhsachLop_DaChon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhsachLop_DaChon.Location = New System.Drawing.Point(0, 400)
        Me.grcDanhsachLop_DaChon.MainView = Me.grvDanhSachLop_DaChon
        Me.grcDanhsachLop_DaChon.Name = "grcDanhsachLop_DaChon"
        Me.grcDanhsachLop_DaChon.Size = New System.Drawing.Size(986, 242)
        Me.grcDanhsachLop_DaChon.TabIndex = 172
        Me.grcDanhsachLop_DaChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachLop_DaChon})
        '
        'grvDanhSachLop_DaChon
        '
        Me.grvDanhSachLop_DaChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18})
        Me.grvDanhSachLop_DaChon.GridControl = Me.grcDanhsachLop_DaChon
        Me.grvDanhSachLop_DaChon.Name = "grvDanhSachLop_DaChon"
        Me.grvDanhSachLop_DaChon.OptionsSelection.MultiSelect = True
        Me.grvDanhSachLop_DaChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachLop_DaChon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachLop_DaChon.OptionsView.ShowViewCaption = True
        Me.grvDanhSachLop_DaChon.ViewCaption = "DANH SÁCH CÁC LỚP CÓ SINH VIÊN HỌC THEO HỌC PHẦN THỐNG KÊ"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Chọn"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn7.FieldName = "Chon"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
        Me.GridColumn7.Width = 28
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Khóa học"
        Me.GridColumn8.FieldName = "Khoa_hoc"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.ReadOnly = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 52
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Chuyên ngành"
        Me.GridColumn10.FieldName = "Chuyen_nganh"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 2
        Me.GridColumn10.Width = 146
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Lớp sinh hoạt"
        Me.GridColumn11.FieldName = "Ten_lop"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 3
        Me.GridColumn11.Width = 89
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Số SV N1"
        Me.GridColumn12.FieldName = "So_sv_nganh1"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 4
        Me.GridColumn12.Width = 38
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Học lại N1"
        Me.GridColumn13.FieldName = "So_sv_hoc_lai_nganh1"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.ReadOnly = True
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 5
        Me.GridColumn13.Width = 43
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Đủ điều kiện N1"
        Me.GridColumn14.FieldName = "So_sv_du_dieu_kien_hoc_nganh1"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 6
        Me.GridColumn14.Width = 65
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Số SV N2"
        Me.GridColumn15.FieldName = "So_sv_nganh2"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 7
        Me.GridColumn15.Width = 39
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Học lại N2"
        Me.GridColumn16.FieldName = "So_sv_hoc_lai_nganh2"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 8
        Me.GridColumn16.Width = 41
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Đủ điều kiện N2"
        Me.GridColumn17.FieldName = "So_sv_du_dieu_kien_hoc_nganh2"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 9
        Me.GridColumn17.Width = 61
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Tổng số"
        Me.GridColumn18.FieldName = "Tong_so"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 10
        Me.GridColumn18.Width = 40
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(7, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 23)
        Me.Label1.TabIndex = 185
        Me.Label1.Text = "Số tiết/ Tuần:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_tiet_tuan
        '
        Me.txtSo_tiet_tuan.Location = New System.Drawing.Point(97, 62)
        Me.txtSo_tiet_tuan.Name = "txtSo_tiet_tuan"
        Me.txtSo_tiet_tuan.Size = New System.Drawing.Size(47, 22)
        Me.txtSo_tiet_tuan.TabIndex = 184
        '
        'grdDanhSach_Tuan
        '
        Me.grdDanhSach_Tuan.AllowUserToAddRows = False
        Me.grdDanhSach_Tuan.AllowUserToDeleteRows = False
        Me.grdDanhSach_Tuan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDanhSach_Tuan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSach_Tuan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tu_tuan, Me.Den_tuan, Me.So_tiet_tuan, Me.So_lop_hanh_chinh, Me.So_lop_tc, Me.So_sv})
        Me.grdDanhSach_Tuan.Location = New System.Drawing.Point(318, 2)
        Me.grdDanhSach_Tuan.Name = "grdDanhSach_Tuan"
        Me.grdDanhSach_Tuan.RowHeadersWidth = 25
        Me.grdDanhSach_Tuan.Size = New System.Drawing.Size(653, 130)
        Me.grdDanhSach_Tuan.TabIndex = 183
        '
        'Tu_tuan
        '
        Me.Tu_tuan.DataPropertyName = "Tu_tuan"
        Me.Tu_tuan.HeaderText = "Từ tuần"
        Me.Tu_tuan.Name = "Tu_tuan"
        Me.Tu_tuan.Width = 200
        '
        'Den_tuan
        '
        Me.Den_tuan.DataPropertyName = "Den_tuan"
        Me.Den_tuan.HeaderText = "Đến tuần"
        Me.Den_tuan.Name = "Den_tuan"
        Me.Den_tuan.Width = 200
        '
        'So_tiet_tuan
        '
        Me.So_tiet_tuan.DataPropertyName = "So_tiet_tuan"
        Me.So_tiet_tuan.HeaderText = "Số tiết/Tuần"
        Me.So_tiet_tuan.Name = "So_tiet_tuan"
        '
        'So_lop_hanh_chinh
        '
        Me.So_lop_hanh_chinh.DataPropertyName = "So_lop_hanh_chinh"
        Me.So_lop_hanh_chinh.HeaderText = "Số lớp hành chính"
        Me.So_lop_hanh_chinh.Name = "So_lop_hanh_chinh"
        Me.So_lop_hanh_chinh.Width = 80
        '
        'So_lop_tc
        '
        Me.So_lop_tc.DataPropertyName = "So_lop_tc"
        Me.So_lop_tc.HeaderText = "Số lớp tín chỉ"
        Me.So_lop_tc.Name = "So_lop_tc"
        Me.So_lop_tc.Width = 80
        '
        'So_sv
        '
        Me.So_sv.DataPropertyName = "So_sv"
        Me.So_sv.HeaderText = "Số sv"
        Me.So_sv.MinimumWidth = 2
        Me.So_sv.Name = "So_sv"
        Me.So_sv.ReadOnly = True
        Me.So_sv.Width = 50
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(2, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 15)
        Me.Label16.TabIndex = 182
        Me.Label16.Text = "Đến tuần:"
        '
        'cmbDen_tuan
        '
        Me.cmbDen_tuan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDen_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_tuan.FormattingEnabled = True
        Me.cmbDen_tuan.Location = New System.Drawing.Point(62, 35)
        Me.cmbDen_tuan.Name = "cmbDen_tuan"
        Me.cmbDen_tuan.Size = New System.Drawing.Size(240, 23)
        Me.cmbDen_tuan.TabIndex = 181
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(4, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 15)
        Me.Label14.TabIndex = 180
        Me.Label14.Text = "Từ tuần:"
        '
        'cmbTu_tuan
        '
        Me.cmbTu_tuan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTu_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_tuan.FormattingEnabled = True
        Me.cmbTu_tuan.Location = New System.Drawing.Point(62, 5)
        Me.cmbTu_tuan.Name = "cmbTu_tuan"
        Me.cmbTu_tuan.Size = New System.Drawing.Size(240, 23)
        Me.cmbTu_tuan.TabIndex = 179
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(159, 60)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 23)
        Me.Label13.TabIndex = 178
        Me.Label13.Text = "Số lớp tín chỉ:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_lop_tc
        '
        Me.txtSo_lop_tc.Location = New System.Drawing.Point(251, 61)
        Me.txtSo_lop_tc.Name = "txtSo_lop_tc"
        Me.txtSo_lop_tc.Size = New System.Drawing.Size(51, 22)
        Me.txtSo_lop_tc.TabIndex = 177
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(933, 174)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(50, 81)
        Me.btnAdd.TabIndex = 186
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "<< &Bổ sung"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Brown
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(933, 261)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(50, 80)
        Me.btnDelete.TabIndex = 187
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "&Loại khỏi danh sách"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'cndCapNhat
        '
        Me.cndCapNhat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cndCapNhat.BackColor = System.Drawing.Color.Transparent
        Me.cndCapNhat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cndCapNhat.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cndCapNhat.ForeColor = System.Drawing.Color.Brown
        Me.cndCapNhat.Image = Global.PLANMAN.My.Resources.Resources.Add
        Me.cndCapNhat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cndCapNhat.Location = New System.Drawing.Point(2, 105)
        Me.cndCapNhat.Name = "cndCapNhat"
        Me.cndCapNhat.Size = New System.Drawing.Size(87, 25)
        Me.cndCapNhat.TabIndex = 188
        Me.cndCapNhat.TabStop = False
        Me.cndCapNhat.Text = "&Cập nhật"
        Me.cndCapNhat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cndCapNhat.UseVisualStyleBackColor = False
        '
        'cmdXoa
        '
        Me.cmdXoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXoa.BackColor = System.Drawing.Color.Transparent
        Me.cmdXoa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdXoa.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXoa.ForeColor = System.Drawing.Color.Brown
        Me.cmdXoa.Image = Global.PLANMAN.My.Resources.Resources.Delete
        Me.cmdXoa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdXoa.Location = New System.Drawing.Point(92, 105)
        Me.cmdXoa.Name = "cmdXoa"
        Me.cmdXoa.Size = New System.Drawing.Size(67, 25)
        Me.cmdXoa.TabIndex = 189
        Me.cmdXoa.TabStop = False
        Me.cmdXoa.Text = "&Xóa"
        Me.cmdXoa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdXoa.UseVisualStyleBackColor = False
        '
        'cmdKeHoach_ChiTiet
        '
        Me.cmdKeHoach_ChiTiet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeHoach_ChiTiet.BackColor = System.Drawing.Color.Transparent
        Me.cmdKeHoach_ChiTiet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdKeHoach_ChiTiet.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeHoach_ChiTiet.ForeColor = System.Drawing.Color.Brown
        Me.cmdKeHoach_ChiTiet.Image = Global.PLANMAN.My.Resources.Resources.CauHinh
        Me.cmdKeHoach_ChiTiet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdKeHoach_ChiTiet.Location = New System.Drawing.Point(162, 106)
        Me.cmdKeHoach_ChiTiet.Name = "cmdKeHoach_ChiTiet"
        Me.cmdKeHoach_ChiTiet.Size = New System.Drawing.Size(162, 25)
        Me.cmdKeHoach_ChiTiet.TabIndex = 190
        Me.cmdKeHoach_ChiTiet.TabStop = False
        Me.cmdKeHoach_ChiTiet.Text = "&Tạo kế hoạch chi tiết"
        Me.cmdKeHoach_ChiTiet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdKeHoach_ChiTiet.UseVisualStyleBackColor = False
        '
        'lorlaVia_TaoLopTinChi_ThongKe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(983, 643)
        Me.Controls.Add(Me.cmdKeHoach_ChiTiet)
        Me.Controls.Add(Me.cmdXoa)
        Me.Controls.Add(Me.cndCapNhat)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSo_tiet_tuan)
        Me.Controls.Add(Me.grdDanhSach_Tuan)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmbDen_tuan)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmbTu_tuan)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtSo_lop_tc)
        Me.Controls.Add(Me.grcDanhsachLop_DaChon)
        Me.Controls.Add(Me.grcDanhSachLop)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_TaoLopTinChi_ThongKe"
        Me.Text = "lorlaVia_TaoLopTinChi_ThongKe"
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhsachLop_DaChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachLop_DaChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDanhSach_Tuan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grcDanhSachLop As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachLop As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colChon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHo_ten As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_lop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChuyen_nganh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcDanhsachLop_DaChon As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachLop_DaChon As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tiet_tuan As System.Windows.Forms.TextBox
    Friend WithEvents grdDanhSach_Tuan As System.Windows.Forms.DataGridView
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbDen_tuan As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbTu_tuan As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSo_lop_tc As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Tu_tuan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_tuan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tiet_tuan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_lop_hanh_chinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_lop_tc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cndCapNhat As System.Windows.Forms.Button
    Friend WithEvents cmdXoa As System.Windows.Forms.Button
    Friend WithEvents cmdKeHoach_ChiTiet As System.Windows.Forms.Button
End Class
