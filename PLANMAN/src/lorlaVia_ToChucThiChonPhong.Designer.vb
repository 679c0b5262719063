<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ToChucThiChonPhong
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbID_mon = New System.Windows.Forms.ComboBox()
        Me.Ma = New System.Windows.Forms.GroupBox()
        Me.txtGio_thi = New System.Windows.Forms.TextBox()
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox()
        Me.cmbDot_thi = New System.Windows.Forms.ComboBox()
        Me.dtpNgay_thi = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbCap_tiet = New System.Windows.Forms.ComboBox()
        Me.cmbHinh_thuc_thi = New System.Windows.Forms.ComboBox()
        Me.grcPhong_thi = New DevExpress.XtraGrid.GridControl()
        Me.grvPhong_thi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_phong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colToa_nha = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTang = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.msCap_nhat_phong_thi = New System.Windows.Forms.ToolStripMenuItem()
        Me.msCap_nhat_gv = New System.Windows.Forms.ToolStripMenuItem()
        Me.msXoa_lich_thi = New System.Windows.Forms.ToolStripMenuItem()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colHoc_ky = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNam_hoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMon_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDot_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLan_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNhom_tiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNgay_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhong_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnXoa_TCT = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbSo_sv = New System.Windows.Forms.Label()
        Me.btnIn_bao_cao = New DevExpress.XtraEditors.SimpleButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker()
        Me.TrvLop_ChuanHoa1 = New PLANMAN.TreeViewChuyenNganh()
        Me.Ma.SuspendLayout()
        CType(Me.grcPhong_thi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhong_thi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(27, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 24)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "Học kỳ:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Location = New System.Drawing.Point(124, 18)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(61, 26)
        Me.cmbHoc_ky.TabIndex = 141
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(333, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 24)
        Me.Label7.TabIndex = 140
        Me.Label7.Text = "Năm học:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Location = New System.Drawing.Point(427, 19)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(110, 26)
        Me.cmbNam_hoc.TabIndex = 141
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(22, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 24)
        Me.Label8.TabIndex = 140
        Me.Label8.Text = "Môn học:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_mon
        '
        Me.cmbID_mon.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbID_mon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_mon.Location = New System.Drawing.Point(124, 55)
        Me.cmbID_mon.Name = "cmbID_mon"
        Me.cmbID_mon.Size = New System.Drawing.Size(413, 26)
        Me.cmbID_mon.TabIndex = 141
        '
        'Ma
        '
        Me.Ma.Controls.Add(Me.txtGio_thi)
        Me.Ma.Controls.Add(Me.cmbLan_thi)
        Me.Ma.Controls.Add(Me.cmbDot_thi)
        Me.Ma.Controls.Add(Me.dtpNgay_thi)
        Me.Ma.Controls.Add(Me.Label14)
        Me.Ma.Controls.Add(Me.cmbID_mon)
        Me.Ma.Controls.Add(Me.Label12)
        Me.Ma.Controls.Add(Me.Label8)
        Me.Ma.Controls.Add(Me.Label13)
        Me.Ma.Controls.Add(Me.cmbNam_hoc)
        Me.Ma.Controls.Add(Me.Label11)
        Me.Ma.Controls.Add(Me.Label7)
        Me.Ma.Controls.Add(Me.Label10)
        Me.Ma.Controls.Add(Me.cmbHoc_ky)
        Me.Ma.Controls.Add(Me.Label9)
        Me.Ma.Controls.Add(Me.Label6)
        Me.Ma.Controls.Add(Me.cmbCap_tiet)
        Me.Ma.Controls.Add(Me.cmbHinh_thuc_thi)
        Me.Ma.ForeColor = System.Drawing.Color.Blue
        Me.Ma.Location = New System.Drawing.Point(270, 4)
        Me.Ma.Name = "Ma"
        Me.Ma.Size = New System.Drawing.Size(545, 170)
        Me.Ma.TabIndex = 142
        Me.Ma.TabStop = False
        Me.Ma.Text = "Thông tin lịch thi"
        '
        'txtGio_thi
        '
        Me.txtGio_thi.Location = New System.Drawing.Point(324, 131)
        Me.txtGio_thi.Name = "txtGio_thi"
        Me.txtGio_thi.Size = New System.Drawing.Size(63, 24)
        Me.txtGio_thi.TabIndex = 142
        '
        'cmbLan_thi
        '
        Me.cmbLan_thi.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbLan_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_thi.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cmbLan_thi.Location = New System.Drawing.Point(488, 93)
        Me.cmbLan_thi.Name = "cmbLan_thi"
        Me.cmbLan_thi.Size = New System.Drawing.Size(49, 26)
        Me.cmbLan_thi.TabIndex = 141
        '
        'cmbDot_thi
        '
        Me.cmbDot_thi.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbDot_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot_thi.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cmbDot_thi.Location = New System.Drawing.Point(323, 93)
        Me.cmbDot_thi.Name = "cmbDot_thi"
        Me.cmbDot_thi.Size = New System.Drawing.Size(63, 26)
        Me.cmbDot_thi.TabIndex = 141
        '
        'dtpNgay_thi
        '
        Me.dtpNgay_thi.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_thi.Location = New System.Drawing.Point(125, 129)
        Me.dtpNgay_thi.Name = "dtpNgay_thi"
        Me.dtpNgay_thi.ShowCheckBox = True
        Me.dtpNgay_thi.Size = New System.Drawing.Size(118, 24)
        Me.dtpNgay_thi.TabIndex = 141
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(419, 94)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 24)
        Me.Label14.TabIndex = 140
        Me.Label14.Text = "Lần thi:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(257, 132)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 24)
        Me.Label12.TabIndex = 140
        Me.Label12.Text = "Giờ thi:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(258, 92)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 24)
        Me.Label13.TabIndex = 140
        Me.Label13.Text = "Đợt thi:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(16, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 24)
        Me.Label11.TabIndex = 140
        Me.Label11.Text = "Hình thức thi:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(418, 133)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 24)
        Me.Label10.TabIndex = 140
        Me.Label10.Text = "Cặp tiết:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(38, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 24)
        Me.Label9.TabIndex = 140
        Me.Label9.Text = "Ngày thi:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCap_tiet
        '
        Me.cmbCap_tiet.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbCap_tiet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCap_tiet.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cmbCap_tiet.Location = New System.Drawing.Point(489, 132)
        Me.cmbCap_tiet.Name = "cmbCap_tiet"
        Me.cmbCap_tiet.Size = New System.Drawing.Size(49, 26)
        Me.cmbCap_tiet.TabIndex = 141
        '
        'cmbHinh_thuc_thi
        '
        Me.cmbHinh_thuc_thi.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbHinh_thuc_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHinh_thuc_thi.Items.AddRange(New Object() {"Viết", "Vấn đáp"})
        Me.cmbHinh_thuc_thi.Location = New System.Drawing.Point(124, 91)
        Me.cmbHinh_thuc_thi.Name = "cmbHinh_thuc_thi"
        Me.cmbHinh_thuc_thi.Size = New System.Drawing.Size(118, 26)
        Me.cmbHinh_thuc_thi.TabIndex = 141
        '
        'grcPhong_thi
        '
        Me.grcPhong_thi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcPhong_thi.Location = New System.Drawing.Point(821, 24)
        Me.grcPhong_thi.MainView = Me.grvPhong_thi
        Me.grcPhong_thi.Name = "grcPhong_thi"
        Me.grcPhong_thi.Size = New System.Drawing.Size(428, 150)
        Me.grcPhong_thi.TabIndex = 155
        Me.grcPhong_thi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhong_thi})
        '
        'grvPhong_thi
        '
        Me.grvPhong_thi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon, Me.colID_phong, Me.colToa_nha, Me.colTang, Me.colPhong})
        Me.grvPhong_thi.GridControl = Me.grcPhong_thi
        Me.grvPhong_thi.Name = "grvPhong_thi"
        Me.grvPhong_thi.OptionsView.AllowCellMerge = True
        Me.grvPhong_thi.OptionsView.ShowAutoFilterRow = True
        Me.grvPhong_thi.OptionsView.ShowGroupedColumns = True
        Me.grvPhong_thi.OptionsView.ShowGroupPanel = False
        Me.grvPhong_thi.OptionsView.ShowViewCaption = True
        '
        'colChon
        '
        Me.colChon.AppearanceHeader.Options.UseTextOptions = True
        Me.colChon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChon.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colChon.Caption = "Chọn"
        Me.colChon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colChon.Visible = True
        Me.colChon.VisibleIndex = 0
        '
        'colID_phong
        '
        Me.colID_phong.Caption = "ID phòng"
        Me.colID_phong.Name = "colID_phong"
        '
        'colToa_nha
        '
        Me.colToa_nha.AppearanceCell.Options.UseTextOptions = True
        Me.colToa_nha.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colToa_nha.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colToa_nha.AppearanceHeader.BackColor = System.Drawing.Color.White
        Me.colToa_nha.AppearanceHeader.Options.UseBackColor = True
        Me.colToa_nha.AppearanceHeader.Options.UseTextOptions = True
        Me.colToa_nha.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colToa_nha.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colToa_nha.Caption = "Tòa nhà"
        Me.colToa_nha.FieldName = "Ten_nha"
        Me.colToa_nha.Name = "colToa_nha"
        Me.colToa_nha.Visible = True
        Me.colToa_nha.VisibleIndex = 1
        '
        'colTang
        '
        Me.colTang.AppearanceCell.Options.UseTextOptions = True
        Me.colTang.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTang.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colTang.AppearanceHeader.BackColor2 = System.Drawing.Color.White
        Me.colTang.AppearanceHeader.Options.UseTextOptions = True
        Me.colTang.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTang.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colTang.Caption = "Tầng"
        Me.colTang.FieldName = "Ten_tang"
        Me.colTang.Name = "colTang"
        Me.colTang.Visible = True
        Me.colTang.VisibleIndex = 2
        '
        'colPhong
        '
        Me.colPhong.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhong.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colPhong.Caption = "Tên phòng"
        Me.colPhong.FieldName = "Ten_phong"
        Me.colPhong.Name = "colPhong"
        Me.colPhong.OptionsColumn.AllowEdit = False
        Me.colPhong.Visible = True
        Me.colPhong.VisibleIndex = 3
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grcDanhSach.Location = New System.Drawing.Point(270, 180)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(979, 285)
        Me.grcDanhSach.TabIndex = 155
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msCap_nhat_phong_thi, Me.msCap_nhat_gv, Me.msXoa_lich_thi})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(210, 70)
        '
        'msCap_nhat_phong_thi
        '
        Me.msCap_nhat_phong_thi.Image = My.Resources.Resources.Save
        Me.msCap_nhat_phong_thi.Name = "msCap_nhat_phong_thi"
        Me.msCap_nhat_phong_thi.Size = New System.Drawing.Size(209, 22)
        Me.msCap_nhat_phong_thi.Text = "Cập nhật phòng thi"
        '
        'msCap_nhat_gv
        '
        Me.msCap_nhat_gv.Image = My.Resources.Resources.Save
        Me.msCap_nhat_gv.Name = "msCap_nhat_gv"
        Me.msCap_nhat_gv.Size = New System.Drawing.Size(209, 22)
        Me.msCap_nhat_gv.Text = "Cập nhật giáo viên coi thi"
        '
        'msXoa_lich_thi
        '
        Me.msXoa_lich_thi.Image = My.Resources.Resources.Delete
        Me.msXoa_lich_thi.Name = "msXoa_lich_thi"
        Me.msXoa_lich_thi.Size = New System.Drawing.Size(209, 22)
        Me.msXoa_lich_thi.Text = "Xóa lịch thi"
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.Empty.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.EvenRow.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.EvenRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.grvDanhSach.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.FilterPanel.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FilterPanel.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.grvDanhSach.Appearance.FixedLine.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.grvDanhSach.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FocusedRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.FooterPanel.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.FooterPanel.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.GroupButton.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.GroupButton.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.GroupButton.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.GroupFooter.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.GroupFooter.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupPanel.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.GroupPanel.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.grvDanhSach.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.GroupRow.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.GroupRow.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.GroupRow.Options.UseFont = True
        Me.grvDanhSach.Appearance.GroupRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.grvDanhSach.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.grvDanhSach.Appearance.HorzLine.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.OddRow.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.OddRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grvDanhSach.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.grvDanhSach.Appearance.Preview.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.Preview.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.Row.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.Row.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.RowSeparator.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.grvDanhSach.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.SelectedRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.grvDanhSach.Appearance.VertLine.Options.UseBackColor = True
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colHoc_ky, Me.colNam_hoc, Me.colMon_thi, Me.colDot_thi, Me.colLan_thi, Me.colNhom_tiet, Me.colNgay_thi, Me.colPhong_thi, Me.colTen_lop, Me.GridColumn1, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 3
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsView.EnableAppearanceEvenRow = True
        Me.grvDanhSach.OptionsView.EnableAppearanceOddRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colHoc_ky, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colNam_hoc, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colTen_lop, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colHoc_ky
        '
        Me.colHoc_ky.Caption = "Học kỳ"
        Me.colHoc_ky.FieldName = "Hoc_ky"
        Me.colHoc_ky.Name = "colHoc_ky"
        Me.colHoc_ky.OptionsColumn.AllowEdit = False
        Me.colHoc_ky.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        '
        'colNam_hoc
        '
        Me.colNam_hoc.Caption = "Năm học"
        Me.colNam_hoc.FieldName = "Nam_hoc"
        Me.colNam_hoc.Name = "colNam_hoc"
        Me.colNam_hoc.OptionsColumn.AllowEdit = False
        Me.colNam_hoc.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        '
        'colMon_thi
        '
        Me.colMon_thi.Caption = "Môn thi"
        Me.colMon_thi.FieldName = "Ten_mon"
        Me.colMon_thi.Name = "colMon_thi"
        Me.colMon_thi.OptionsColumn.AllowEdit = False
        Me.colMon_thi.Visible = True
        Me.colMon_thi.VisibleIndex = 4
        Me.colMon_thi.Width = 77
        '
        'colDot_thi
        '
        Me.colDot_thi.Caption = "Đợt thi"
        Me.colDot_thi.FieldName = "Dot_thi"
        Me.colDot_thi.Name = "colDot_thi"
        Me.colDot_thi.OptionsColumn.AllowEdit = False
        Me.colDot_thi.Visible = True
        Me.colDot_thi.VisibleIndex = 0
        Me.colDot_thi.Width = 77
        '
        'colLan_thi
        '
        Me.colLan_thi.Caption = "Lần thi"
        Me.colLan_thi.FieldName = "Lan_thi"
        Me.colLan_thi.Name = "colLan_thi"
        Me.colLan_thi.OptionsColumn.AllowEdit = False
        Me.colLan_thi.Visible = True
        Me.colLan_thi.VisibleIndex = 1
        '
        'colNhom_tiet
        '
        Me.colNhom_tiet.Caption = "Cặp tiết"
        Me.colNhom_tiet.FieldName = "Cap_tiet"
        Me.colNhom_tiet.Name = "colNhom_tiet"
        Me.colNhom_tiet.OptionsColumn.AllowEdit = False
        Me.colNhom_tiet.Visible = True
        Me.colNhom_tiet.VisibleIndex = 2
        '
        'colNgay_thi
        '
        Me.colNgay_thi.Caption = "Ngày thi"
        Me.colNgay_thi.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colNgay_thi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colNgay_thi.FieldName = "Ngay_thi"
        Me.colNgay_thi.Name = "colNgay_thi"
        Me.colNgay_thi.OptionsColumn.AllowEdit = False
        Me.colNgay_thi.Visible = True
        Me.colNgay_thi.VisibleIndex = 3
        '
        'colPhong_thi
        '
        Me.colPhong_thi.Caption = "Phòng thi"
        Me.colPhong_thi.FieldName = "Ten_phong"
        Me.colPhong_thi.Name = "colPhong_thi"
        Me.colPhong_thi.OptionsColumn.AllowEdit = False
        Me.colPhong_thi.Visible = True
        Me.colPhong_thi.VisibleIndex = 5
        '
        'colTen_lop
        '
        Me.colTen_lop.Caption = "Lớp"
        Me.colTen_lop.FieldName = "Ten_lop"
        Me.colTen_lop.Name = "colTen_lop"
        Me.colTen_lop.OptionsColumn.AllowEdit = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.FieldName = "ID_thi"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "GridColumn7"
        Me.GridColumn7.FieldName = "ID_thi_ct"
        Me.GridColumn7.Name = "GridColumn7"
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "GridColumn8"
        Me.GridColumn8.FieldName = "ID_phong"
        Me.GridColumn8.Name = "GridColumn8"
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "ID_giao_vien"
        Me.GridColumn9.Name = "GridColumn9"
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Giáo viên"
        Me.GridColumn10.FieldName = "Ten_gv"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 6
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Appearance.Options.UseFont = True
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.ImageIndex = 22
        Me.btnSave.Location = New System.Drawing.Point(862, 469)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 30)
        Me.btnSave.TabIndex = 182
        Me.btnSave.Text = "Lưu lịch thi"
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThoat.Appearance.Options.UseFont = True
        Me.btnThoat.Image = My.Resources.Resources.Delete
        Me.btnThoat.ImageIndex = 22
        Me.btnThoat.Location = New System.Drawing.Point(1173, 469)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(76, 30)
        Me.btnThoat.TabIndex = 183
        Me.btnThoat.Text = "Thoát"
        '
        'btnXoa_TCT
        '
        Me.btnXoa_TCT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXoa_TCT.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXoa_TCT.Appearance.Options.UseFont = True
        Me.btnXoa_TCT.Image = My.Resources.Resources.Delete
        Me.btnXoa_TCT.ImageIndex = 22
        Me.btnXoa_TCT.Location = New System.Drawing.Point(965, 469)
        Me.btnXoa_TCT.Name = "btnXoa_TCT"
        Me.btnXoa_TCT.Size = New System.Drawing.Size(98, 30)
        Me.btnXoa_TCT.TabIndex = 184
        Me.btnXoa_TCT.Text = "Xóa lịch thi"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(821, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 17)
        Me.Label1.TabIndex = 185
        Me.Label1.Text = "Số SV:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbSo_sv
        '
        Me.lbSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lbSo_sv.ForeColor = System.Drawing.Color.Red
        Me.lbSo_sv.Location = New System.Drawing.Point(889, 4)
        Me.lbSo_sv.Name = "lbSo_sv"
        Me.lbSo_sv.Size = New System.Drawing.Size(75, 17)
        Me.lbSo_sv.TabIndex = 185
        Me.lbSo_sv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnIn_bao_cao
        '
        Me.btnIn_bao_cao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIn_bao_cao.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIn_bao_cao.Appearance.Options.UseFont = True
        Me.btnIn_bao_cao.Image = My.Resources.Resources.Print
        Me.btnIn_bao_cao.ImageIndex = 22
        Me.btnIn_bao_cao.Location = New System.Drawing.Point(1069, 469)
        Me.btnIn_bao_cao.Name = "btnIn_bao_cao"
        Me.btnIn_bao_cao.Size = New System.Drawing.Size(98, 30)
        Me.btnIn_bao_cao.TabIndex = 187
        Me.btnIn_bao_cao.Text = "In lịch thi"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(369, 475)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 24)
        Me.Label2.TabIndex = 140
        Me.Label2.Text = "Từ ngày:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTu_ngay.Checked = False
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay.Location = New System.Drawing.Point(456, 475)
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        Me.dtpTu_ngay.Size = New System.Drawing.Size(118, 24)
        Me.dtpTu_ngay.TabIndex = 141
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(593, 475)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 24)
        Me.Label3.TabIndex = 140
        Me.Label3.Text = "Đến ngày:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDen_ngay.Checked = False
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay.Location = New System.Drawing.Point(680, 475)
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        Me.dtpDen_ngay.Size = New System.Drawing.Size(118, 24)
        Me.dtpDen_ngay.TabIndex = 141
        '
        'TrvLop_ChuanHoa1
        '
        Me.TrvLop_ChuanHoa1.BackColor = System.Drawing.Color.Transparent
        Me.TrvLop_ChuanHoa1.dtLop = Nothing
        Me.TrvLop_ChuanHoa1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrvLop_ChuanHoa1.Location = New System.Drawing.Point(-1, 4)
        Me.TrvLop_ChuanHoa1.Margin = New System.Windows.Forms.Padding(4)
        Me.TrvLop_ChuanHoa1.Name = "TrvLop_ChuanHoa1"
        Me.TrvLop_ChuanHoa1.Size = New System.Drawing.Size(264, 495)
        Me.TrvLop_ChuanHoa1.TabIndex = 143
        '
        'lorlaVia_ToChucThiChonPhong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1251, 501)
        Me.Controls.Add(Me.TrvLop_ChuanHoa1)
        Me.Controls.Add(Me.btnIn_bao_cao)
        Me.Controls.Add(Me.lbSo_sv)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Controls.Add(Me.btnXoa_TCT)
        Me.Controls.Add(Me.grcPhong_thi)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Ma)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_ToChucThiChonPhong"
        Me.Text = "lorlaVia_ToChucThiChonPhong"
        Me.Ma.ResumeLayout(False)
        Me.Ma.PerformLayout()
        CType(Me.grcPhong_thi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhong_thi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label6 As Label
    Friend WithEvents cmbHoc_ky As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents cmbNam_hoc As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmbID_mon As ComboBox
    Friend WithEvents Ma As GroupBox
    Friend WithEvents dtpNgay_thi As DateTimePicker
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents cmbCap_tiet As ComboBox
    Friend WithEvents txtGio_thi As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents cmbHinh_thuc_thi As ComboBox
    Friend WithEvents cmbLan_thi As ComboBox
    Friend WithEvents cmbDot_thi As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents grcPhong_thi As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvPhong_thi As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID_phong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colToa_nha As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTang As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colHoc_ky As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNam_hoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMon_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents msCap_nhat_phong_thi As ToolStripMenuItem
    Friend WithEvents msCap_nhat_gv As ToolStripMenuItem
    Friend WithEvents msXoa_lich_thi As ToolStripMenuItem
    Friend WithEvents colDot_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLan_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNhom_tiet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNgay_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhong_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnXoa_TCT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colTen_lop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents lbSo_sv As Label
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnIn_bao_cao As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label2 As Label
    Friend WithEvents dtpTu_ngay As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents dtpDen_ngay As DateTimePicker
    Friend WithEvents TrvLop_ChuanHoa1 As TreeViewChuyenNganh
End Class
