<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonHoc
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.txtTen_mon = New System.Windows.Forms.TextBox()
        Me.txtKy_hieu = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTen_tieng_anh = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbID_bm = New System.Windows.Forms.ComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtViet_tat = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSo_tin_chi = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ckMonChung = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbTinh_chat_mon = New System.Windows.Forms.ComboBox()
        Me.cmbID_hinh_thuc_thi = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbID_hinh_thuc_thi_khac = New System.Windows.Forms.ComboBox()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLy_thuyet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThuc_hanh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBai_tap = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBai_tap_lon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThuc_tap = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThao_luan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThi_nghiem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_hoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKiem_tra = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHuong_dan_hoc_tap = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTich_hop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nrSo_phut_thi = New System.Windows.Forms.NumericUpDown()
        Me.chkisActive = New System.Windows.Forms.CheckBox()
        Me.txtGhi_chu = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkTinhChatHocPhiRieng = New System.Windows.Forms.CheckBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrSo_phut_thi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(714, 25)
        Me.ToolStrip.TabIndex = 30
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(48, 22)
        Me.cmdSave.Text = "Lưu"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(60, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'txtTen_mon
        '
        Me.txtTen_mon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTen_mon.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtTen_mon.Location = New System.Drawing.Point(115, 48)
        Me.txtTen_mon.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTen_mon.Name = "txtTen_mon"
        Me.txtTen_mon.Size = New System.Drawing.Size(575, 21)
        Me.txtTen_mon.TabIndex = 65
        '
        'txtKy_hieu
        '
        Me.txtKy_hieu.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtKy_hieu.Location = New System.Drawing.Point(115, 23)
        Me.txtKy_hieu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtKy_hieu.Name = "txtKy_hieu"
        Me.txtKy_hieu.Size = New System.Drawing.Size(131, 21)
        Me.txtKy_hieu.TabIndex = 64
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 20)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "Tên học phần:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 20)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Ký hiệu:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTen_tieng_anh
        '
        Me.txtTen_tieng_anh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTen_tieng_anh.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtTen_tieng_anh.Location = New System.Drawing.Point(115, 73)
        Me.txtTen_tieng_anh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTen_tieng_anh.Name = "txtTen_tieng_anh"
        Me.txtTen_tieng_anh.Size = New System.Drawing.Size(575, 21)
        Me.txtTen_tieng_anh.TabIndex = 67
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 20)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Tên tiếng anh:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(249, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 20)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "(*)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(690, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 20)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "(*)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 20)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "Bộ môn:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_bm
        '
        Me.cmbID_bm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_bm.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbID_bm.FormattingEnabled = True
        Me.cmbID_bm.Location = New System.Drawing.Point(115, 98)
        Me.cmbID_bm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbID_bm.Name = "cmbID_bm"
        Me.cmbID_bm.Size = New System.Drawing.Size(575, 21)
        Me.cmbID_bm.TabIndex = 81
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txtViet_tat
        '
        Me.txtViet_tat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViet_tat.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtViet_tat.Location = New System.Drawing.Point(348, 23)
        Me.txtViet_tat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtViet_tat.MaxLength = 100
        Me.txtViet_tat.Name = "txtViet_tat"
        Me.txtViet_tat.Size = New System.Drawing.Size(342, 21)
        Me.txtViet_tat.TabIndex = 89
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(268, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 20)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "Viết tắt:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_tin_chi
        '
        Me.txtSo_tin_chi.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtSo_tin_chi.Location = New System.Drawing.Point(115, 124)
        Me.txtSo_tin_chi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSo_tin_chi.MaxLength = 3
        Me.txtSo_tin_chi.Name = "txtSo_tin_chi"
        Me.txtSo_tin_chi.Size = New System.Drawing.Size(43, 21)
        Me.txtSo_tin_chi.TabIndex = 92
        Me.txtSo_tin_chi.Text = "0"
        Me.txtSo_tin_chi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 20)
        Me.Label13.TabIndex = 91
        Me.Label13.Text = "Số tín chỉ:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckMonChung
        '
        Me.ckMonChung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckMonChung.AutoSize = True
        Me.ckMonChung.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ckMonChung.Location = New System.Drawing.Point(447, 126)
        Me.ckMonChung.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ckMonChung.Name = "ckMonChung"
        Me.ckMonChung.Size = New System.Drawing.Size(92, 17)
        Me.ckMonChung.TabIndex = 107
        Me.ckMonChung.Text = "Là môn chung"
        Me.ckMonChung.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(3, 148)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(108, 20)
        Me.Label21.TabIndex = 80
        Me.Label21.Text = "Tính chất môn:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTinh_chat_mon
        '
        Me.cmbTinh_chat_mon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTinh_chat_mon.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbTinh_chat_mon.FormattingEnabled = True
        Me.cmbTinh_chat_mon.Location = New System.Drawing.Point(115, 148)
        Me.cmbTinh_chat_mon.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbTinh_chat_mon.Name = "cmbTinh_chat_mon"
        Me.cmbTinh_chat_mon.Size = New System.Drawing.Size(575, 21)
        Me.cmbTinh_chat_mon.TabIndex = 81
        '
        'cmbID_hinh_thuc_thi
        '
        Me.cmbID_hinh_thuc_thi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_hinh_thuc_thi.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbID_hinh_thuc_thi.FormattingEnabled = True
        Me.cmbID_hinh_thuc_thi.Location = New System.Drawing.Point(115, 173)
        Me.cmbID_hinh_thuc_thi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbID_hinh_thuc_thi.Name = "cmbID_hinh_thuc_thi"
        Me.cmbID_hinh_thuc_thi.Size = New System.Drawing.Size(575, 21)
        Me.cmbID_hinh_thuc_thi.TabIndex = 109
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(3, 173)
        Me.Label22.Margin = New System.Windows.Forms.Padding(0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(108, 20)
        Me.Label22.TabIndex = 108
        Me.Label22.Text = "Hình thức thi:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(3, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 20)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "Hình thức thi khác:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_hinh_thuc_thi_khac
        '
        Me.cmbID_hinh_thuc_thi_khac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_hinh_thuc_thi_khac.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbID_hinh_thuc_thi_khac.FormattingEnabled = True
        Me.cmbID_hinh_thuc_thi_khac.Location = New System.Drawing.Point(115, 198)
        Me.cmbID_hinh_thuc_thi_khac.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbID_hinh_thuc_thi_khac.Name = "cmbID_hinh_thuc_thi_khac"
        Me.cmbID_hinh_thuc_thi_khac.Size = New System.Drawing.Size(575, 21)
        Me.cmbID_hinh_thuc_thi_khac.TabIndex = 109
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grcDanhSach.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grcDanhSach.Location = New System.Drawing.Point(115, 248)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(575, 101)
        Me.grcDanhSach.TabIndex = 178
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.colLy_thuyet, Me.colThuc_hanh, Me.colBai_tap, Me.colBai_tap_lon, Me.colThuc_tap, Me.colThao_luan, Me.colThi_nghiem, Me.colTu_hoc, Me.colKiem_tra, Me.colHuong_dan_hoc_tap, Me.colTich_hop})
        Me.grvDanhSach.DetailHeight = 284
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.ViewCaption = "THIẾT LẬP THÔNG SỐ TIẾT CHO MÔN HỌC"
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "ID_mon"
        Me.GridColumn3.FieldName = "ID_mon"
        Me.GridColumn3.MinWidth = 17
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Width = 64
        '
        'colLy_thuyet
        '
        Me.colLy_thuyet.AppearanceCell.Options.UseTextOptions = True
        Me.colLy_thuyet.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLy_thuyet.AppearanceHeader.Options.UseTextOptions = True
        Me.colLy_thuyet.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLy_thuyet.Caption = "Lý thuyết"
        Me.colLy_thuyet.FieldName = "Ly_thuyet"
        Me.colLy_thuyet.MinWidth = 17
        Me.colLy_thuyet.Name = "colLy_thuyet"
        Me.colLy_thuyet.Tag = "FieldName"
        Me.colLy_thuyet.Visible = True
        Me.colLy_thuyet.VisibleIndex = 0
        Me.colLy_thuyet.Width = 64
        '
        'colThuc_hanh
        '
        Me.colThuc_hanh.AppearanceCell.Options.UseTextOptions = True
        Me.colThuc_hanh.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThuc_hanh.AppearanceHeader.Options.UseTextOptions = True
        Me.colThuc_hanh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThuc_hanh.Caption = "Thực hành"
        Me.colThuc_hanh.FieldName = "Thuc_hanh"
        Me.colThuc_hanh.MinWidth = 17
        Me.colThuc_hanh.Name = "colThuc_hanh"
        Me.colThuc_hanh.Tag = "FieldName"
        Me.colThuc_hanh.Visible = True
        Me.colThuc_hanh.VisibleIndex = 1
        Me.colThuc_hanh.Width = 64
        '
        'colBai_tap
        '
        Me.colBai_tap.AppearanceCell.Options.UseTextOptions = True
        Me.colBai_tap.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBai_tap.AppearanceHeader.Options.UseTextOptions = True
        Me.colBai_tap.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBai_tap.Caption = "Bài tập"
        Me.colBai_tap.FieldName = "Bai_tap"
        Me.colBai_tap.MinWidth = 17
        Me.colBai_tap.Name = "colBai_tap"
        Me.colBai_tap.Tag = "FieldName"
        Me.colBai_tap.Visible = True
        Me.colBai_tap.VisibleIndex = 2
        Me.colBai_tap.Width = 64
        '
        'colBai_tap_lon
        '
        Me.colBai_tap_lon.AppearanceCell.Options.UseTextOptions = True
        Me.colBai_tap_lon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBai_tap_lon.AppearanceHeader.Options.UseTextOptions = True
        Me.colBai_tap_lon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBai_tap_lon.Caption = "Bài tập lớn"
        Me.colBai_tap_lon.FieldName = "Bai_tap_lon"
        Me.colBai_tap_lon.MinWidth = 17
        Me.colBai_tap_lon.Name = "colBai_tap_lon"
        Me.colBai_tap_lon.Tag = "FieldName"
        Me.colBai_tap_lon.Visible = True
        Me.colBai_tap_lon.VisibleIndex = 3
        Me.colBai_tap_lon.Width = 64
        '
        'colThuc_tap
        '
        Me.colThuc_tap.AppearanceCell.Options.UseTextOptions = True
        Me.colThuc_tap.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThuc_tap.AppearanceHeader.Options.UseTextOptions = True
        Me.colThuc_tap.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThuc_tap.Caption = "Thực tập"
        Me.colThuc_tap.FieldName = "Thuc_tap"
        Me.colThuc_tap.MinWidth = 17
        Me.colThuc_tap.Name = "colThuc_tap"
        Me.colThuc_tap.Tag = "FieldName"
        Me.colThuc_tap.Visible = True
        Me.colThuc_tap.VisibleIndex = 4
        Me.colThuc_tap.Width = 64
        '
        'colThao_luan
        '
        Me.colThao_luan.AppearanceCell.Options.UseTextOptions = True
        Me.colThao_luan.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThao_luan.AppearanceHeader.Options.UseTextOptions = True
        Me.colThao_luan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThao_luan.Caption = "Thảo luận"
        Me.colThao_luan.FieldName = "Thao_luan"
        Me.colThao_luan.MinWidth = 17
        Me.colThao_luan.Name = "colThao_luan"
        Me.colThao_luan.Tag = "FieldName"
        Me.colThao_luan.Visible = True
        Me.colThao_luan.VisibleIndex = 5
        Me.colThao_luan.Width = 64
        '
        'colThi_nghiem
        '
        Me.colThi_nghiem.AppearanceCell.Options.UseTextOptions = True
        Me.colThi_nghiem.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThi_nghiem.AppearanceHeader.Options.UseTextOptions = True
        Me.colThi_nghiem.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThi_nghiem.Caption = "Thí nghiệm"
        Me.colThi_nghiem.FieldName = "Thi_nghiem"
        Me.colThi_nghiem.MinWidth = 17
        Me.colThi_nghiem.Name = "colThi_nghiem"
        Me.colThi_nghiem.Tag = "FieldName"
        Me.colThi_nghiem.Visible = True
        Me.colThi_nghiem.VisibleIndex = 6
        Me.colThi_nghiem.Width = 64
        '
        'colTu_hoc
        '
        Me.colTu_hoc.AppearanceCell.Options.UseTextOptions = True
        Me.colTu_hoc.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTu_hoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colTu_hoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTu_hoc.Caption = "Tự học"
        Me.colTu_hoc.FieldName = "Tu_hoc"
        Me.colTu_hoc.MinWidth = 17
        Me.colTu_hoc.Name = "colTu_hoc"
        Me.colTu_hoc.Tag = "FieldName"
        Me.colTu_hoc.Visible = True
        Me.colTu_hoc.VisibleIndex = 7
        Me.colTu_hoc.Width = 64
        '
        'colKiem_tra
        '
        Me.colKiem_tra.AppearanceCell.Options.UseTextOptions = True
        Me.colKiem_tra.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKiem_tra.AppearanceHeader.Options.UseTextOptions = True
        Me.colKiem_tra.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKiem_tra.Caption = "Kiểm tra"
        Me.colKiem_tra.FieldName = "Kiem_tra"
        Me.colKiem_tra.MinWidth = 17
        Me.colKiem_tra.Name = "colKiem_tra"
        Me.colKiem_tra.Tag = "FieldName"
        Me.colKiem_tra.Visible = True
        Me.colKiem_tra.VisibleIndex = 8
        Me.colKiem_tra.Width = 64
        '
        'colHuong_dan_hoc_tap
        '
        Me.colHuong_dan_hoc_tap.AppearanceCell.Options.UseTextOptions = True
        Me.colHuong_dan_hoc_tap.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHuong_dan_hoc_tap.AppearanceHeader.Options.UseTextOptions = True
        Me.colHuong_dan_hoc_tap.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHuong_dan_hoc_tap.Caption = "Hướng dẫn học tập"
        Me.colHuong_dan_hoc_tap.FieldName = "Huong_dan_hoc_tap"
        Me.colHuong_dan_hoc_tap.MinWidth = 25
        Me.colHuong_dan_hoc_tap.Name = "colHuong_dan_hoc_tap"
        Me.colHuong_dan_hoc_tap.Visible = True
        Me.colHuong_dan_hoc_tap.VisibleIndex = 10
        Me.colHuong_dan_hoc_tap.Width = 94
        '
        'colTich_hop
        '
        Me.colTich_hop.AppearanceCell.Options.UseTextOptions = True
        Me.colTich_hop.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTich_hop.AppearanceHeader.Options.UseTextOptions = True
        Me.colTich_hop.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTich_hop.Caption = "Tích hợp"
        Me.colTich_hop.FieldName = "Tich_hop"
        Me.colTich_hop.MinWidth = 17
        Me.colTich_hop.Name = "colTich_hop"
        Me.colTich_hop.Tag = "FieldName"
        Me.colTich_hop.Visible = True
        Me.colTich_hop.VisibleIndex = 9
        Me.colTich_hop.Width = 64
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(164, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 20)
        Me.Label7.TabIndex = 179
        Me.Label7.Text = "Thời gian thi (phút)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nrSo_phut_thi
        '
        Me.nrSo_phut_thi.Location = New System.Drawing.Point(278, 124)
        Me.nrSo_phut_thi.Name = "nrSo_phut_thi"
        Me.nrSo_phut_thi.Size = New System.Drawing.Size(44, 21)
        Me.nrSo_phut_thi.TabIndex = 180
        Me.nrSo_phut_thi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkisActive
        '
        Me.chkisActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkisActive.AutoSize = True
        Me.chkisActive.Checked = True
        Me.chkisActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkisActive.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkisActive.Location = New System.Drawing.Point(348, 126)
        Me.chkisActive.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkisActive.Name = "chkisActive"
        Me.chkisActive.Size = New System.Drawing.Size(93, 17)
        Me.chkisActive.TabIndex = 181
        Me.chkisActive.Text = "Kích hoạt môn"
        Me.chkisActive.UseVisualStyleBackColor = True
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGhi_chu.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtGhi_chu.Location = New System.Drawing.Point(115, 223)
        Me.txtGhi_chu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtGhi_chu.Name = "txtGhi_chu"
        Me.txtGhi_chu.Size = New System.Drawing.Size(575, 21)
        Me.txtGhi_chu.TabIndex = 183
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 223)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 20)
        Me.Label8.TabIndex = 182
        Me.Label8.Text = "Ghi chú:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTinhChatHocPhiRieng
        '
        Me.chkTinhChatHocPhiRieng.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTinhChatHocPhiRieng.AutoSize = True
        Me.chkTinhChatHocPhiRieng.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkTinhChatHocPhiRieng.Location = New System.Drawing.Point(549, 125)
        Me.chkTinhChatHocPhiRieng.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkTinhChatHocPhiRieng.Name = "chkTinhChatHocPhiRieng"
        Me.chkTinhChatHocPhiRieng.Size = New System.Drawing.Size(88, 17)
        Me.chkTinhChatHocPhiRieng.TabIndex = 184
        Me.chkTinhChatHocPhiRieng.Text = "Học phí riêng"
        Me.chkTinhChatHocPhiRieng.UseVisualStyleBackColor = True
        '
        'frmMonHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 355)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkTinhChatHocPhiRieng)
        Me.Controls.Add(Me.txtGhi_chu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkisActive)
        Me.Controls.Add(Me.nrSo_phut_thi)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Controls.Add(Me.cmbID_hinh_thuc_thi_khac)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbID_hinh_thuc_thi)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ckMonChung)
        Me.Controls.Add(Me.txtSo_tin_chi)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtViet_tat)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbTinh_chat_mon)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.cmbID_bm)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTen_tieng_anh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTen_mon)
        Me.Controls.Add(Me.txtKy_hieu)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmMonHoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Môn học"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrSo_phut_thi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTen_mon As System.Windows.Forms.TextBox
    Friend WithEvents txtKy_hieu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTen_tieng_anh As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbID_bm As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtViet_tat As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tin_chi As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ckMonChung As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTinh_chat_mon As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbID_hinh_thuc_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbID_hinh_thuc_thi_khac As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLy_thuyet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThuc_hanh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBai_tap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBai_tap_lon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThuc_tap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThao_luan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThi_nghiem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTu_hoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKiem_tra As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTich_hop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHuong_dan_hoc_tap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents nrSo_phut_thi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkisActive As System.Windows.Forms.CheckBox
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkTinhChatHocPhiRieng As System.Windows.Forms.CheckBox
End Class
