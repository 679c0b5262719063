<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_KeHoachThi_LapKeHoachChiTiet_HPTinChi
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
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.lblHocKyNam = New System.Windows.Forms.Label()
        Me.grcDanhSachLop = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachHocPhan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Chon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_ten = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChuyen_nganh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdkeHoachThi_View = New System.Windows.Forms.Button()
        Me.cndSave = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbID_mon = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbID_hoc_phan = New System.Windows.Forms.ComboBox()
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox()
        Me.cmbDot_thi = New System.Windows.Forms.ComboBox()
        Me.dtpNgay_thi = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbCap_tiet = New System.Windows.Forms.ComboBox()
        Me.cmbHinh_thuc_thi = New System.Windows.Forms.ComboBox()
        Me.optHocPhan_ChuaLapKeHoach = New System.Windows.Forms.CheckBox()
        Me.txtSo_sv = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSo_lop_tc = New System.Windows.Forms.TextBox()
        Me.lblSo_sv_chon = New System.Windows.Forms.Label()
        Me.cmbPhanGiamThi = New System.Windows.Forms.Button()
        Me.cmbPhanPhongThi = New System.Windows.Forms.Button()
        Me.optAll = New System.Windows.Forms.CheckBox()
        Me.grcGiamThi = New DevExpress.XtraGrid.GridControl()
        Me.grvGiamThi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcPhongThi = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongThi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTen_phong1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_phong_main = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_sv = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGio_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_thi1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_phong_thi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_phong = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcGiamThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiamThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcPhongThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHocKyNam
        '
        Me.lblHocKyNam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHocKyNam.BackColor = System.Drawing.Color.Transparent
        Me.lblHocKyNam.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHocKyNam.ForeColor = System.Drawing.Color.Black
        Me.lblHocKyNam.Location = New System.Drawing.Point(61, 2)
        Me.lblHocKyNam.Name = "lblHocKyNam"
        Me.lblHocKyNam.Size = New System.Drawing.Size(380, 23)
        Me.lblHocKyNam.TabIndex = 142
        Me.lblHocKyNam.Text = "Học kỳ:"
        Me.lblHocKyNam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grcDanhSachLop
        '
        Me.grcDanhSachLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachLop.Location = New System.Drawing.Point(0, 111)
        Me.grcDanhSachLop.MainView = Me.grvDanhSachHocPhan
        Me.grcDanhSachLop.Name = "grcDanhSachLop"
        Me.grcDanhSachLop.Size = New System.Drawing.Size(599, 418)
        Me.grcDanhSachLop.TabIndex = 164
        Me.grcDanhSachLop.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachHocPhan})
        '
        'grvDanhSachHocPhan
        '
        Me.grvDanhSachHocPhan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Chon, Me.colHo_ten, Me.colTen, Me.GridColumn6, Me.colChuyen_nganh, Me.GridColumn2, Me.colTen_lop})
        Me.grvDanhSachHocPhan.GridControl = Me.grcDanhSachLop
        Me.grvDanhSachHocPhan.Name = "grvDanhSachHocPhan"
        Me.grvDanhSachHocPhan.OptionsSelection.MultiSelect = True
        Me.grvDanhSachHocPhan.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachHocPhan.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachHocPhan.OptionsView.ShowViewCaption = True
        Me.grvDanhSachHocPhan.ViewCaption = "DANH SÁCH KẾ HOẠCH THI CỦA CÁC HỌC PHẦN TÍN CHỈ"
        '
        'Chon
        '
        Me.Chon.Caption = "Chọn"
        Me.Chon.FieldName = "Chon"
        Me.Chon.Name = "Chon"
        Me.Chon.UnboundType = DevExpress.Data.UnboundColumnType.Boolean
        Me.Chon.Visible = True
        Me.Chon.VisibleIndex = 0
        Me.Chon.Width = 35
        '
        'colHo_ten
        '
        Me.colHo_ten.Caption = "Lớp tín chỉ"
        Me.colHo_ten.FieldName = "Ten_lop_TC"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.OptionsColumn.ReadOnly = True
        Me.colHo_ten.Visible = True
        Me.colHo_ten.VisibleIndex = 1
        Me.colHo_ten.Width = 63
        '
        'colTen
        '
        Me.colTen.Caption = "Số SV"
        Me.colTen.FieldName = "So_sv"
        Me.colTen.Name = "colTen"
        Me.colTen.Visible = True
        Me.colTen.VisibleIndex = 2
        Me.colTen.Width = 46
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Ngày thi"
        Me.GridColumn6.FieldName = "Ngay_thi"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 3
        Me.GridColumn6.Width = 85
        '
        'colChuyen_nganh
        '
        Me.colChuyen_nganh.Caption = "Đợt thi"
        Me.colChuyen_nganh.FieldName = "Dot_thi"
        Me.colChuyen_nganh.Name = "colChuyen_nganh"
        Me.colChuyen_nganh.Visible = True
        Me.colChuyen_nganh.VisibleIndex = 4
        Me.colChuyen_nganh.Width = 44
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Nhóm tiết"
        Me.GridColumn2.FieldName = "Nhom_tiet"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 5
        Me.GridColumn2.Width = 57
        '
        'colTen_lop
        '
        Me.colTen_lop.Caption = "Phòng thi"
        Me.colTen_lop.FieldName = "Ten_phong"
        Me.colTen_lop.Name = "colTen_lop"
        Me.colTen_lop.OptionsColumn.ReadOnly = True
        Me.colTen_lop.Visible = True
        Me.colTen_lop.VisibleIndex = 6
        Me.colTen_lop.Width = 81
        '
        'cmdkeHoachThi_View
        '
        Me.cmdkeHoachThi_View.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdkeHoachThi_View.BackColor = System.Drawing.Color.Transparent
        Me.cmdkeHoachThi_View.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdkeHoachThi_View.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdkeHoachThi_View.ForeColor = System.Drawing.Color.Brown
        Me.cmdkeHoachThi_View.Image = Global.PLANMAN.My.Resources.Resources.View
        Me.cmdkeHoachThi_View.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdkeHoachThi_View.Location = New System.Drawing.Point(443, 535)
        Me.cmdkeHoachThi_View.Name = "cmdkeHoachThi_View"
        Me.cmdkeHoachThi_View.Size = New System.Drawing.Size(121, 25)
        Me.cmdkeHoachThi_View.TabIndex = 192
        Me.cmdkeHoachThi_View.TabStop = False
        Me.cmdkeHoachThi_View.Text = "&Tạo phòng thi"
        Me.cmdkeHoachThi_View.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdkeHoachThi_View.UseVisualStyleBackColor = False
        '
        'cndSave
        '
        Me.cndSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cndSave.BackColor = System.Drawing.Color.Transparent
        Me.cndSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cndSave.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cndSave.ForeColor = System.Drawing.Color.Brown
        Me.cndSave.Image = Global.PLANMAN.My.Resources.Resources.Search
        Me.cndSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cndSave.Location = New System.Drawing.Point(685, 80)
        Me.cndSave.Name = "cndSave"
        Me.cndSave.Size = New System.Drawing.Size(169, 25)
        Me.cndSave.TabIndex = 191
        Me.cndSave.TabStop = False
        Me.cndSave.Text = "&Cập nhật kế hoạch thi"
        Me.cndSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cndSave.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(40, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 15)
        Me.Label16.TabIndex = 197
        Me.Label16.Text = "Học phần:"
        '
        'cmbID_mon
        '
        Me.cmbID_mon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_mon.FormattingEnabled = True
        Me.cmbID_mon.Location = New System.Drawing.Point(102, 23)
        Me.cmbID_mon.Name = "cmbID_mon"
        Me.cmbID_mon.Size = New System.Drawing.Size(335, 23)
        Me.cmbID_mon.TabIndex = 196
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(2, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 15)
        Me.Label1.TabIndex = 199
        Me.Label1.Text = "Học phần tín chỉ:"
        '
        'cmbID_hoc_phan
        '
        Me.cmbID_hoc_phan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_hoc_phan.FormattingEnabled = True
        Me.cmbID_hoc_phan.Location = New System.Drawing.Point(102, 49)
        Me.cmbID_hoc_phan.Name = "cmbID_hoc_phan"
        Me.cmbID_hoc_phan.Size = New System.Drawing.Size(335, 23)
        Me.cmbID_hoc_phan.TabIndex = 198
        '
        'cmbLan_thi
        '
        Me.cmbLan_thi.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbLan_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_thi.Items.AddRange(New Object() {"1", "2"})
        Me.cmbLan_thi.Location = New System.Drawing.Point(641, 50)
        Me.cmbLan_thi.Name = "cmbLan_thi"
        Me.cmbLan_thi.Size = New System.Drawing.Size(51, 23)
        Me.cmbLan_thi.TabIndex = 208
        '
        'cmbDot_thi
        '
        Me.cmbDot_thi.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbDot_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot_thi.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cmbDot_thi.Location = New System.Drawing.Point(530, 50)
        Me.cmbDot_thi.Name = "cmbDot_thi"
        Me.cmbDot_thi.Size = New System.Drawing.Size(49, 23)
        Me.cmbDot_thi.TabIndex = 207
        '
        'dtpNgay_thi
        '
        Me.dtpNgay_thi.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_thi.Location = New System.Drawing.Point(734, 24)
        Me.dtpNgay_thi.Name = "dtpNgay_thi"
        Me.dtpNgay_thi.ShowCheckBox = True
        Me.dtpNgay_thi.Size = New System.Drawing.Size(113, 22)
        Me.dtpNgay_thi.TabIndex = 210
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(585, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 22)
        Me.Label14.TabIndex = 200
        Me.Label14.Text = "Lần thi:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(482, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 24)
        Me.Label13.TabIndex = 202
        Me.Label13.Text = "Đợt thi:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(439, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 28)
        Me.Label11.TabIndex = 201
        Me.Label11.Text = "Hình thức thi:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(700, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 20)
        Me.Label10.TabIndex = 203
        Me.Label10.Text = "Cặp tiết:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(669, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 22)
        Me.Label9.TabIndex = 205
        Me.Label9.Text = "Ngày thi:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCap_tiet
        '
        Me.cmbCap_tiet.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbCap_tiet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCap_tiet.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cmbCap_tiet.Location = New System.Drawing.Point(767, 50)
        Me.cmbCap_tiet.Name = "cmbCap_tiet"
        Me.cmbCap_tiet.Size = New System.Drawing.Size(47, 23)
        Me.cmbCap_tiet.TabIndex = 206
        '
        'cmbHinh_thuc_thi
        '
        Me.cmbHinh_thuc_thi.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbHinh_thuc_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHinh_thuc_thi.Items.AddRange(New Object() {"Viết", "Vấn đáp"})
        Me.cmbHinh_thuc_thi.Location = New System.Drawing.Point(530, 24)
        Me.cmbHinh_thuc_thi.Name = "cmbHinh_thuc_thi"
        Me.cmbHinh_thuc_thi.Size = New System.Drawing.Size(137, 23)
        Me.cmbHinh_thuc_thi.TabIndex = 209
        '
        'optHocPhan_ChuaLapKeHoach
        '
        Me.optHocPhan_ChuaLapKeHoach.AutoSize = True
        Me.optHocPhan_ChuaLapKeHoach.Checked = True
        Me.optHocPhan_ChuaLapKeHoach.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optHocPhan_ChuaLapKeHoach.Location = New System.Drawing.Point(449, 4)
        Me.optHocPhan_ChuaLapKeHoach.Name = "optHocPhan_ChuaLapKeHoach"
        Me.optHocPhan_ChuaLapKeHoach.Size = New System.Drawing.Size(243, 19)
        Me.optHocPhan_ChuaLapKeHoach.TabIndex = 212
        Me.optHocPhan_ChuaLapKeHoach.Text = "Chỉ hiển thị các HP chưa lập kế hoạch thi"
        Me.optHocPhan_ChuaLapKeHoach.UseVisualStyleBackColor = True
        '
        'txtSo_sv
        '
        Me.txtSo_sv.Location = New System.Drawing.Point(296, 85)
        Me.txtSo_sv.Name = "txtSo_sv"
        Me.txtSo_sv.Size = New System.Drawing.Size(47, 22)
        Me.txtSo_sv.TabIndex = 216
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(361, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 23)
        Me.Label3.TabIndex = 215
        Me.Label3.Text = "Số phòng thi cần tạo:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_lop_tc
        '
        Me.txtSo_lop_tc.Location = New System.Drawing.Point(496, 85)
        Me.txtSo_lop_tc.Name = "txtSo_lop_tc"
        Me.txtSo_lop_tc.Size = New System.Drawing.Size(51, 22)
        Me.txtSo_lop_tc.TabIndex = 214
        '
        'lblSo_sv_chon
        '
        Me.lblSo_sv_chon.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv_chon.ForeColor = System.Drawing.Color.Black
        Me.lblSo_sv_chon.Location = New System.Drawing.Point(129, 83)
        Me.lblSo_sv_chon.Name = "lblSo_sv_chon"
        Me.lblSo_sv_chon.Size = New System.Drawing.Size(165, 27)
        Me.lblSo_sv_chon.TabIndex = 218
        Me.lblSo_sv_chon.Text = "Số sinh viên chọn theo lớp:"
        Me.lblSo_sv_chon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPhanGiamThi
        '
        Me.cmbPhanGiamThi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPhanGiamThi.BackColor = System.Drawing.Color.Transparent
        Me.cmbPhanGiamThi.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbPhanGiamThi.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPhanGiamThi.ForeColor = System.Drawing.Color.Brown
        Me.cmbPhanGiamThi.Image = Global.PLANMAN.My.Resources.Resources.ChuyenLop
        Me.cmbPhanGiamThi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbPhanGiamThi.Location = New System.Drawing.Point(710, 536)
        Me.cmbPhanGiamThi.Name = "cmbPhanGiamThi"
        Me.cmbPhanGiamThi.Size = New System.Drawing.Size(124, 25)
        Me.cmbPhanGiamThi.TabIndex = 220
        Me.cmbPhanGiamThi.TabStop = False
        Me.cmbPhanGiamThi.Text = "Phân &giám thị"
        Me.cmbPhanGiamThi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmbPhanGiamThi.UseVisualStyleBackColor = False
        '
        'cmbPhanPhongThi
        '
        Me.cmbPhanPhongThi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPhanPhongThi.BackColor = System.Drawing.Color.Transparent
        Me.cmbPhanPhongThi.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbPhanPhongThi.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPhanPhongThi.ForeColor = System.Drawing.Color.Brown
        Me.cmbPhanPhongThi.Image = Global.PLANMAN.My.Resources.Resources.ThongKe
        Me.cmbPhanPhongThi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbPhanPhongThi.Location = New System.Drawing.Point(569, 535)
        Me.cmbPhanPhongThi.Name = "cmbPhanPhongThi"
        Me.cmbPhanPhongThi.Size = New System.Drawing.Size(137, 25)
        Me.cmbPhanPhongThi.TabIndex = 219
        Me.cmbPhanPhongThi.TabStop = False
        Me.cmbPhanPhongThi.Text = "&Phân phòng thi"
        Me.cmbPhanPhongThi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmbPhanPhongThi.UseVisualStyleBackColor = False
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.Location = New System.Drawing.Point(27, 93)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(85, 19)
        Me.optAll.TabIndex = 221
        Me.optAll.Text = "CheckBox1"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'grcGiamThi
        '
        Me.grcGiamThi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcGiamThi.Location = New System.Drawing.Point(605, 420)
        Me.grcGiamThi.MainView = Me.grvGiamThi
        Me.grcGiamThi.Name = "grcGiamThi"
        Me.grcGiamThi.Size = New System.Drawing.Size(251, 111)
        Me.grcGiamThi.TabIndex = 223
        Me.grcGiamThi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiamThi})
        '
        'grvGiamThi
        '
        Me.grvGiamThi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn7})
        Me.grvGiamThi.GridControl = Me.grcGiamThi
        Me.grvGiamThi.Name = "grvGiamThi"
        Me.grvGiamThi.OptionsBehavior.Editable = False
        Me.grvGiamThi.OptionsSelection.MultiSelect = True
        Me.grvGiamThi.OptionsView.ShowGroupPanel = False
        Me.grvGiamThi.OptionsView.ShowViewCaption = True
        Me.grvGiamThi.ViewCaption = "DANH SÁCH GIÁM THỊ CỦA PHÒNG THI"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "ID_phong_thi"
        Me.GridColumn1.FieldName = "ID_phong_thi"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "ID_cb"
        Me.GridColumn3.FieldName = "ID_cb"
        Me.GridColumn3.Name = "GridColumn3"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Mã GV"
        Me.GridColumn4.FieldName = "Ma_cb"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Họ tên"
        Me.GridColumn5.FieldName = "Ho_ten"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "GT số"
        Me.GridColumn7.FieldName = "Giam_thi_so"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 2
        '
        'grcPhongThi
        '
        Me.grcPhongThi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode1.RelationName = "Level1"
        Me.grcPhongThi.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grcPhongThi.Location = New System.Drawing.Point(605, 111)
        Me.grcPhongThi.MainView = Me.grvPhongThi
        Me.grcPhongThi.Name = "grcPhongThi"
        Me.grcPhongThi.Size = New System.Drawing.Size(251, 308)
        Me.grcPhongThi.TabIndex = 222
        Me.grcPhongThi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongThi})
        '
        'grvPhongThi
        '
        Me.grvPhongThi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTen_phong1, Me.colTen_phong_main, Me.colSo_sv, Me.GridColumn13, Me.GridColumn14, Me.colGio_thi, Me.colID_thi1, Me.colID_phong_thi, Me.colID_phong})
        Me.grvPhongThi.GridControl = Me.grcPhongThi
        Me.grvPhongThi.Name = "grvPhongThi"
        Me.grvPhongThi.OptionsBehavior.Editable = False
        Me.grvPhongThi.OptionsSelection.MultiSelect = True
        Me.grvPhongThi.OptionsView.ShowGroupPanel = False
        Me.grvPhongThi.OptionsView.ShowViewCaption = True
        Me.grvPhongThi.ViewCaption = "DANH SÁCH PHÒNG THI CỦA MÔN THI"
        '
        'colTen_phong1
        '
        Me.colTen_phong1.Caption = "Phòng thi"
        Me.colTen_phong1.FieldName = "Ten_phong"
        Me.colTen_phong1.Name = "colTen_phong1"
        Me.colTen_phong1.OptionsColumn.ReadOnly = True
        Me.colTen_phong1.Visible = True
        Me.colTen_phong1.VisibleIndex = 0
        Me.colTen_phong1.Width = 100
        '
        'colTen_phong_main
        '
        Me.colTen_phong_main.Caption = "Địa điểm"
        Me.colTen_phong_main.FieldName = "Ten_phong_main"
        Me.colTen_phong_main.Name = "colTen_phong_main"
        Me.colTen_phong_main.Visible = True
        Me.colTen_phong_main.VisibleIndex = 1
        '
        'colSo_sv
        '
        Me.colSo_sv.Caption = "Số SV"
        Me.colSo_sv.FieldName = "So_sv"
        Me.colSo_sv.Name = "colSo_sv"
        Me.colSo_sv.OptionsColumn.ReadOnly = True
        Me.colSo_sv.Visible = True
        Me.colSo_sv.VisibleIndex = 2
        Me.colSo_sv.Width = 70
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Ca thi"
        Me.GridColumn13.FieldName = "Ca_thi"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.ReadOnly = True
        Me.GridColumn13.Width = 76
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Nhóm tiết"
        Me.GridColumn14.FieldName = "Nhom_tiet"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.Width = 76
        '
        'colGio_thi
        '
        Me.colGio_thi.Caption = "Giờ thi"
        Me.colGio_thi.FieldName = "Gio_thi"
        Me.colGio_thi.Name = "colGio_thi"
        Me.colGio_thi.OptionsColumn.ReadOnly = True
        Me.colGio_thi.Width = 125
        '
        'colID_thi1
        '
        Me.colID_thi1.Caption = "ID_thi"
        Me.colID_thi1.FieldName = "ID_thi"
        Me.colID_thi1.Name = "colID_thi1"
        '
        'colID_phong_thi
        '
        Me.colID_phong_thi.Caption = "ID_phong_thi"
        Me.colID_phong_thi.FieldName = "ID_phong_thi"
        Me.colID_phong_thi.Name = "colID_phong_thi"
        '
        'colID_phong
        '
        Me.colID_phong.Caption = "ID_phong"
        Me.colID_phong.FieldName = "ID_phong"
        Me.colID_phong.Name = "colID_phong"
        '
        'lorlaVia_KeHoachThi_LapKeHoachChiTiet_HPTinChi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(859, 561)
        Me.Controls.Add(Me.grcGiamThi)
        Me.Controls.Add(Me.grcPhongThi)
        Me.Controls.Add(Me.cmbPhanGiamThi)
        Me.Controls.Add(Me.cmbPhanPhongThi)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.txtSo_lop_tc)
        Me.Controls.Add(Me.cmbLan_thi)
        Me.Controls.Add(Me.cmbDot_thi)
        Me.Controls.Add(Me.dtpNgay_thi)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbCap_tiet)
        Me.Controls.Add(Me.cmbHinh_thuc_thi)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbID_hoc_phan)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cmbID_mon)
        Me.Controls.Add(Me.cmdkeHoachThi_View)
        Me.Controls.Add(Me.cndSave)
        Me.Controls.Add(Me.grcDanhSachLop)
        Me.Controls.Add(Me.lblHocKyNam)
        Me.Controls.Add(Me.optHocPhan_ChuaLapKeHoach)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.lblSo_sv_chon)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_KeHoachThi_LapKeHoachChiTiet_HPTinChi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "lorlaVia_KeHoachThi_HocPhanTinCHi"
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcGiamThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiamThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcPhongThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHocKyNam As System.Windows.Forms.Label
    Friend WithEvents grcDanhSachLop As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachHocPhan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colHo_ten As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_lop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChuyen_nganh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdkeHoachThi_View As System.Windows.Forms.Button
    Friend WithEvents cndSave As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbID_mon As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbID_hoc_phan As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLan_thi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDot_thi As System.Windows.Forms.ComboBox
    Friend WithEvents dtpNgay_thi As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbCap_tiet As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHinh_thuc_thi As System.Windows.Forms.ComboBox
    Friend WithEvents optHocPhan_ChuaLapKeHoach As System.Windows.Forms.CheckBox
    Friend WithEvents txtSo_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSo_lop_tc As System.Windows.Forms.TextBox
    Friend WithEvents Chon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lblSo_sv_chon As System.Windows.Forms.Label
    Friend WithEvents cmbPhanGiamThi As System.Windows.Forms.Button
    Friend WithEvents cmbPhanPhongThi As System.Windows.Forms.Button
    Friend WithEvents optAll As System.Windows.Forms.CheckBox
    Friend WithEvents grcGiamThi As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvGiamThi As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcPhongThi As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvPhongThi As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTen_phong1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_phong_main As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_sv As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGio_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_thi1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_phong_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_phong As DevExpress.XtraGrid.Columns.GridColumn
End Class
