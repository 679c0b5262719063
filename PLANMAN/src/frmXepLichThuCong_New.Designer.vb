Partial Class frmXepLichThuCong_New
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXepLichThuCong_New))
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(waitForm), True, True)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnChonLop = New System.Windows.Forms.ToolStripButton()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.grcSuKien = New DevExpress.XtraGrid.GridControl()
        Me.crdSuKien = New DevExpress.XtraGrid.Views.Card.CardView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtvuotsotiet = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txttrungphonghoc = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txttrunggiaovien = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SplitContainerControl6 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControl7 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainerControl8 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcTKB = New DevExpress.XtraGrid.GridControl()
        Me.grvTKB = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn55 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn56 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn57 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn58 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn59 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn60 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_ten = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMa_gv = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcLichDaoTao = New DevExpress.XtraGrid.GridControl()
        Me.grvLichDaoTao = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.gridBand7 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn61 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.RepositoryItemMemoEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn52 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn53 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn54 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand5 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand6 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.grcPhongHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmbTuanHienTai = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ttTKB = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.crdSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.SplitContainerControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl6.SuspendLayout()
        CType(Me.SplitContainerControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl7.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.SplitContainerControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl8.SuspendLayout()
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.grcLichDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLichDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplashScreenManager
        '
        Me.SplashScreenManager.ClosingDelay = 500
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnChonLop, Me.btnThoat})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1185, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnChonLop
        '
        Me.btnChonLop.Image = My.Resources.Resources.Search
        Me.btnChonLop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChonLop.Name = "btnChonLop"
        Me.btnChonLop.Size = New System.Drawing.Size(104, 22)
        Me.btnChonLop.Text = "Chọn lớp khác"
        '
        'btnThoat
        '
        Me.btnThoat.Image = CType(resources.GetObject("btnThoat.Image"), System.Drawing.Image)
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(58, 22)
        Me.btnThoat.Text = "Thoát"
        '
        'grcSuKien
        '
        Me.grcSuKien.AllowDrop = True
        Me.grcSuKien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcSuKien.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grcSuKien.EmbeddedNavigator.Appearance.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.grcSuKien.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.grcSuKien.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grcSuKien.Location = New System.Drawing.Point(0, 0)
        Me.grcSuKien.MainView = Me.crdSuKien
        Me.grcSuKien.Name = "grcSuKien"
        Me.grcSuKien.Size = New System.Drawing.Size(220, 557)
        Me.grcSuKien.TabIndex = 0
        Me.grcSuKien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.crdSuKien})
        '
        'crdSuKien
        '
        Me.crdSuKien.Appearance.Card.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.crdSuKien.Appearance.Card.Options.UseFont = True
        Me.crdSuKien.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.crdSuKien.CardCaptionFormat = """[#{0}] Từ tuần {8} - {9} ({10})"""
        Me.crdSuKien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn26, Me.GridColumn2, Me.GridColumn27, Me.GridColumn10, Me.GridColumn3, Me.GridColumn12, Me.GridColumn11, Me.GridColumn28, Me.GridColumn31})
        Me.crdSuKien.FocusedCardTopFieldIndex = 0
        Me.crdSuKien.GridControl = Me.grcSuKien
        Me.crdSuKien.MaximumCardRows = 3
        Me.crdSuKien.Name = "crdSuKien"
        Me.crdSuKien.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.FieldName = "ID"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Tên môn"
        Me.GridColumn26.FieldName = "Ten_mon"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Tên lớp tín chỉ"
        Me.GridColumn2.FieldName = "Ten_lop_tc"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Giáo viên"
        Me.GridColumn27.FieldName = "Ho_ten"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.AllowEdit = False
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 2
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Số tiết học"
        Me.GridColumn10.FieldName = "So_tiet"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 5
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Buổi học"
        Me.GridColumn3.FieldName = "Buoi_hoc"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 4
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Phòng học"
        Me.GridColumn12.FieldName = "So_phong"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 3
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Từ tuần"
        Me.GridColumn11.FieldName = "Tu_tuan"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 6
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Đến tuần"
        Me.GridColumn28.FieldName = "Den_tuan"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 7
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Tuần học"
        Me.GridColumn31.FieldName = "Dang_hoc"
        Me.GridColumn31.Name = "GridColumn31"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtvuotsotiet)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txttrungphonghoc)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txttrunggiaovien)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(0, 0)
        Me.Panel1.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(212, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Kéo phòng học sang buổi học để đổi phòng"
        '
        'txtvuotsotiet
        '
        Me.txtvuotsotiet.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtvuotsotiet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtvuotsotiet.Location = New System.Drawing.Point(3, 146)
        Me.txtvuotsotiet.Name = "txtvuotsotiet"
        Me.txtvuotsotiet.Size = New System.Drawing.Size(44, 21)
        Me.txtvuotsotiet.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(218, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Kéo giáo viên sang buổi học để đổi giáo viên"
        '
        'txttrungphonghoc
        '
        Me.txttrungphonghoc.BackColor = System.Drawing.Color.DarkKhaki
        Me.txttrungphonghoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txttrungphonghoc.Location = New System.Drawing.Point(3, 123)
        Me.txttrungphonghoc.Name = "txttrungphonghoc"
        Me.txttrungphonghoc.Size = New System.Drawing.Size(44, 21)
        Me.txttrungphonghoc.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(181, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Kéo 1 buổi học sang TKB để xếp TKB"
        '
        'txttrunggiaovien
        '
        Me.txttrunggiaovien.BackColor = System.Drawing.Color.LightCoral
        Me.txttrunggiaovien.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txttrunggiaovien.ForeColor = System.Drawing.Color.Red
        Me.txttrunggiaovien.Location = New System.Drawing.Point(3, 100)
        Me.txttrunggiaovien.Name = "txttrunggiaovien"
        Me.txttrunggiaovien.Size = New System.Drawing.Size(44, 21)
        Me.txttrunggiaovien.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(46, 149)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(91, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = ": Vượt quá số tiết"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Hướng dẫn:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(47, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = ": Trùng lịch phòng học"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ghi chú:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(47, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(106, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = ": Trùng lịch giáo viên"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.SplitContainerControl6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1185, 582)
        Me.Panel3.TabIndex = 5
        '
        'SplitContainerControl6
        '
        Me.SplitContainerControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl6.Name = "SplitContainerControl6"
        '
        'SplitContainerControl6.Panel1
        '
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.SplitContainerControl7)
        Me.SplitContainerControl6.Panel1.Text = "Panel1"
        '
        'SplitContainerControl6.Panel2
        '
        Me.SplitContainerControl6.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl6.Panel2.Text = "Panel2"
        Me.SplitContainerControl6.Size = New System.Drawing.Size(1185, 582)
        Me.SplitContainerControl6.SplitterPosition = 812
        Me.SplitContainerControl6.TabIndex = 4
        Me.SplitContainerControl6.Text = "SplitContainerControl6"
        '
        'SplitContainerControl7
        '
        Me.SplitContainerControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl7.Name = "SplitContainerControl7"
        '
        'SplitContainerControl7.Panel1
        '
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.SplitContainerControl1)
        Me.SplitContainerControl7.Panel1.Text = "Panel1"
        '
        'SplitContainerControl7.Panel2
        '
        Me.SplitContainerControl7.Panel2.Controls.Add(Me.SplitContainerControl8)
        Me.SplitContainerControl7.Panel2.Text = "Panel2"
        Me.SplitContainerControl7.Size = New System.Drawing.Size(812, 582)
        Me.SplitContainerControl7.SplitterPosition = 220
        Me.SplitContainerControl7.TabIndex = 0
        Me.SplitContainerControl7.Text = "SplitContainerControl7"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Panel5)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        Me.SplitContainerControl1.Size = New System.Drawing.Size(220, 582)
        Me.SplitContainerControl1.SplitterPosition = 511
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.ToolStrip2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(220, 582)
        Me.Panel5.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.grcSuKien)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(220, 557)
        Me.Panel2.TabIndex = 2
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(220, 25)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.Add
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(58, 22)
        Me.ToolStripButton3.Text = "Thêm"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.Delete
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(47, 22)
        Me.ToolStripButton4.Text = "Xóa"
        '
        'SplitContainerControl8
        '
        Me.SplitContainerControl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl8.Horizontal = False
        Me.SplitContainerControl8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl8.Name = "SplitContainerControl8"
        '
        'SplitContainerControl8.Panel1
        '
        Me.SplitContainerControl8.Panel1.Controls.Add(Me.grcTKB)
        Me.SplitContainerControl8.Panel1.Text = "Panel1"
        '
        'SplitContainerControl8.Panel2
        '
        Me.SplitContainerControl8.Panel2.Controls.Add(Me.grcGiaoVien)
        Me.SplitContainerControl8.Panel2.Text = "Panel2"
        Me.SplitContainerControl8.Size = New System.Drawing.Size(587, 582)
        Me.SplitContainerControl8.SplitterPosition = 473
        Me.SplitContainerControl8.TabIndex = 0
        Me.SplitContainerControl8.Text = "SplitContainerControl8"
        '
        'grcTKB
        '
        Me.grcTKB.AllowDrop = True
        Me.grcTKB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcTKB.Location = New System.Drawing.Point(0, 0)
        Me.grcTKB.MainView = Me.grvTKB
        Me.grcTKB.Name = "grcTKB"
        Me.grcTKB.Size = New System.Drawing.Size(587, 473)
        Me.grcTKB.TabIndex = 1
        Me.grcTKB.Tag = "False"
        Me.grcTKB.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvTKB})
        '
        'grvTKB
        '
        Me.grvTKB.Appearance.FocusedRow.BackColor = System.Drawing.Color.White
        Me.grvTKB.Appearance.FocusedRow.BackColor2 = System.Drawing.Color.White
        Me.grvTKB.Appearance.FocusedRow.BorderColor = System.Drawing.Color.Transparent
        Me.grvTKB.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grvTKB.Appearance.FocusedRow.Options.UseBorderColor = True
        Me.grvTKB.Appearance.Row.BorderColor = System.Drawing.Color.Transparent
        Me.grvTKB.Appearance.Row.Options.UseBorderColor = True
        Me.grvTKB.Appearance.SelectedRow.BackColor = System.Drawing.Color.White
        Me.grvTKB.Appearance.SelectedRow.BackColor2 = System.Drawing.Color.White
        Me.grvTKB.Appearance.SelectedRow.BorderColor = System.Drawing.Color.Transparent
        Me.grvTKB.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grvTKB.Appearance.SelectedRow.Options.UseBorderColor = True
        Me.grvTKB.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvTKB.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn55, Me.GridColumn56, Me.GridColumn57, Me.GridColumn58, Me.GridColumn59, Me.GridColumn60})
        Me.grvTKB.GridControl = Me.grcTKB
        Me.grvTKB.Name = "grvTKB"
        Me.grvTKB.OptionsBehavior.Editable = False
        Me.grvTKB.OptionsView.ShowGroupPanel = False
        Me.grvTKB.OptionsView.ShowViewCaption = True
        Me.grvTKB.ViewCaption = "XẾP THỜI KHÓA BIỂU"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Thứ hai"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "Thu_0"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Thứ ba"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn5.FieldName = "Thu_1"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Thứ 4"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn6.FieldName = "Thu_2"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Thứ 5"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn7.FieldName = "Thu_3"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Thứ 6"
        Me.GridColumn8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn8.FieldName = "Thu_4"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Thứ 7"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "Thu_5"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Thứ 2"
        Me.GridColumn13.FieldName = "Thu_0_show"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 1
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Thứ ba"
        Me.GridColumn14.FieldName = "Thu_1_show"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 2
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Thứ tư"
        Me.GridColumn15.FieldName = "Thu_2_show"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 3
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Thứ năm"
        Me.GridColumn16.FieldName = "Thu_3_show"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 4
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Thứ sáu"
        Me.GridColumn17.FieldName = "Thu_4_show"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 5
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Thứ bảy"
        Me.GridColumn18.FieldName = "Thu_5_show"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 6
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Tiết"
        Me.GridColumn19.FieldName = "Tiet"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 0
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "GridColumn20"
        Me.GridColumn20.FieldName = "Thu_0_checktiet"
        Me.GridColumn20.Name = "GridColumn20"
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "GridColumn21"
        Me.GridColumn21.FieldName = "Thu_1_checktiet"
        Me.GridColumn21.Name = "GridColumn21"
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "GridColumn22"
        Me.GridColumn22.FieldName = "Thu_2_checktiet"
        Me.GridColumn22.Name = "GridColumn22"
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "GridColumn23"
        Me.GridColumn23.FieldName = "Thu_3_checktiet"
        Me.GridColumn23.Name = "GridColumn23"
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "GridColumn24"
        Me.GridColumn24.FieldName = "Thu_4_checktiet"
        Me.GridColumn24.Name = "GridColumn24"
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "GridColumn25"
        Me.GridColumn25.FieldName = "Thu_5_checktiet"
        Me.GridColumn25.Name = "GridColumn25"
        '
        'GridColumn55
        '
        Me.GridColumn55.Caption = "GridColumn55"
        Me.GridColumn55.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn55.FieldName = "Thu_0_checkphong"
        Me.GridColumn55.Name = "GridColumn55"
        Me.GridColumn55.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn56
        '
        Me.GridColumn56.Caption = "GridColumn56"
        Me.GridColumn56.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn56.FieldName = "Thu_1_checkphong"
        Me.GridColumn56.Name = "GridColumn56"
        Me.GridColumn56.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn57
        '
        Me.GridColumn57.Caption = "GridColumn57"
        Me.GridColumn57.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn57.FieldName = "Thu_2_checkphong"
        Me.GridColumn57.Name = "GridColumn57"
        Me.GridColumn57.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn58
        '
        Me.GridColumn58.Caption = "GridColumn58"
        Me.GridColumn58.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn58.FieldName = "Thu_3_checkphong"
        Me.GridColumn58.Name = "GridColumn58"
        Me.GridColumn58.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn59
        '
        Me.GridColumn59.Caption = "GridColumn59"
        Me.GridColumn59.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn59.FieldName = "Thu_4_checkphong"
        Me.GridColumn59.Name = "GridColumn59"
        Me.GridColumn59.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'GridColumn60
        '
        Me.GridColumn60.Caption = "GridColumn60"
        Me.GridColumn60.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn60.FieldName = "Thu_5_checkphong"
        Me.GridColumn60.Name = "GridColumn60"
        Me.GridColumn60.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit2})
        Me.grcGiaoVien.Size = New System.Drawing.Size(587, 104)
        Me.grcGiaoVien.TabIndex = 2
        Me.grcGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiaoVien})
        '
        'grvGiaoVien
        '
        Me.grvGiaoVien.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.colHo_ten, Me.colMa_gv, Me.GridColumn30})
        Me.grvGiaoVien.GridControl = Me.grcGiaoVien
        Me.grvGiaoVien.Name = "grvGiaoVien"
        Me.grvGiaoVien.OptionsBehavior.Editable = False
        Me.grvGiaoVien.OptionsView.RowAutoHeight = True
        Me.grvGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvGiaoVien.OptionsView.ShowViewCaption = True
        Me.grvGiaoVien.ViewCaption = "LỊCH BẬN GIÁO VIÊN"
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.GridColumn32.AppearanceCell.Options.UseFont = True
        Me.GridColumn32.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn32.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn32.Caption = "2"
        Me.GridColumn32.ColumnEdit = Me.RepositoryItemMemoEdit2
        Me.GridColumn32.FieldName = "T.0"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.OptionsColumn.AllowEdit = False
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 2
        '
        'RepositoryItemMemoEdit2
        '
        Me.RepositoryItemMemoEdit2.Name = "RepositoryItemMemoEdit2"
        '
        'GridColumn33
        '
        Me.GridColumn33.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.GridColumn33.AppearanceCell.Options.UseFont = True
        Me.GridColumn33.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn33.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn33.Caption = "3"
        Me.GridColumn33.ColumnEdit = Me.RepositoryItemMemoEdit2
        Me.GridColumn33.FieldName = "T.1"
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.OptionsColumn.AllowEdit = False
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 3
        '
        'GridColumn34
        '
        Me.GridColumn34.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.GridColumn34.AppearanceCell.Options.UseFont = True
        Me.GridColumn34.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn34.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn34.Caption = "4"
        Me.GridColumn34.ColumnEdit = Me.RepositoryItemMemoEdit2
        Me.GridColumn34.FieldName = "T.2"
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.OptionsColumn.AllowEdit = False
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 4
        '
        'GridColumn35
        '
        Me.GridColumn35.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.GridColumn35.AppearanceCell.Options.UseFont = True
        Me.GridColumn35.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn35.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn35.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn35.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn35.Caption = "5"
        Me.GridColumn35.ColumnEdit = Me.RepositoryItemMemoEdit2
        Me.GridColumn35.FieldName = "T.3"
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.OptionsColumn.AllowEdit = False
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 5
        '
        'GridColumn36
        '
        Me.GridColumn36.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.GridColumn36.AppearanceCell.Options.UseFont = True
        Me.GridColumn36.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn36.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn36.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn36.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn36.Caption = "6"
        Me.GridColumn36.ColumnEdit = Me.RepositoryItemMemoEdit2
        Me.GridColumn36.FieldName = "T.4"
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.OptionsColumn.AllowEdit = False
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 6
        '
        'GridColumn37
        '
        Me.GridColumn37.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.GridColumn37.AppearanceCell.Options.UseFont = True
        Me.GridColumn37.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn37.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn37.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn37.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn37.Caption = "7"
        Me.GridColumn37.ColumnEdit = Me.RepositoryItemMemoEdit2
        Me.GridColumn37.FieldName = "T.5"
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.OptionsColumn.AllowEdit = False
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 7
        '
        'colHo_ten
        '
        Me.colHo_ten.AppearanceCell.Options.UseTextOptions = True
        Me.colHo_ten.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colHo_ten.Caption = "Giáo viên"
        Me.colHo_ten.FieldName = "Ho_ten"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.OptionsColumn.AllowEdit = False
        Me.colHo_ten.Visible = True
        Me.colHo_ten.VisibleIndex = 1
        '
        'colMa_gv
        '
        Me.colMa_gv.Caption = "Mã gv"
        Me.colMa_gv.FieldName = "Ma_cb"
        Me.colMa_gv.Name = "colMa_gv"
        Me.colMa_gv.Visible = True
        Me.colMa_gv.VisibleIndex = 0
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.GridColumn30.AppearanceCell.Options.UseFont = True
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "CN"
        Me.GridColumn30.FieldName = "T.6"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 8
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.grcLichDaoTao)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.grcPhongHoc)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(368, 582)
        Me.SplitContainerControl2.SplitterPosition = 454
        Me.SplitContainerControl2.TabIndex = 4
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'grcLichDaoTao
        '
        Me.grcLichDaoTao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcLichDaoTao.Location = New System.Drawing.Point(0, 0)
        Me.grcLichDaoTao.MainView = Me.grvLichDaoTao
        Me.grcLichDaoTao.Name = "grcLichDaoTao"
        Me.grcLichDaoTao.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit3})
        Me.grcLichDaoTao.Size = New System.Drawing.Size(368, 454)
        Me.grcLichDaoTao.TabIndex = 2
        Me.grcLichDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLichDaoTao})
        '
        'grvLichDaoTao
        '
        Me.grvLichDaoTao.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.gridBand7, Me.GridBand1, Me.gridBand2, Me.gridBand3, Me.gridBand4, Me.gridBand5, Me.gridBand6})
        Me.grvLichDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colT2, Me.colT3, Me.colT4, Me.colT5, Me.colT6, Me.colT7, Me.GridColumn42, Me.GridColumn43, Me.GridColumn44, Me.GridColumn52, Me.GridColumn53, Me.GridColumn54, Me.GridColumn61})
        Me.grvLichDaoTao.GridControl = Me.grcLichDaoTao
        Me.grvLichDaoTao.Name = "grvLichDaoTao"
        Me.grvLichDaoTao.OptionsBehavior.Editable = False
        Me.grvLichDaoTao.OptionsView.AllowCellMerge = True
        Me.grvLichDaoTao.OptionsView.RowAutoHeight = True
        Me.grvLichDaoTao.OptionsView.ShowGroupPanel = False
        Me.grvLichDaoTao.OptionsView.ShowViewCaption = True
        Me.grvLichDaoTao.ViewCaption = "LỊCH ĐÃ XẾP TRONG CÙNG PHẠM VI"
        Me.grvLichDaoTao.ViewCaptionHeight = 40
        '
        'gridBand7
        '
        Me.gridBand7.Caption = "Tên môn"
        Me.gridBand7.Columns.Add(Me.GridColumn61)
        Me.gridBand7.Name = "gridBand7"
        Me.gridBand7.VisibleIndex = 0
        Me.gridBand7.Width = 75
        '
        'GridColumn61
        '
        Me.GridColumn61.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn61.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn61.Caption = " "
        Me.GridColumn61.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.GridColumn61.FieldName = "Ten_mon"
        Me.GridColumn61.Name = "GridColumn61"
        Me.GridColumn61.Visible = True
        '
        'RepositoryItemMemoEdit3
        '
        Me.RepositoryItemMemoEdit3.Name = "RepositoryItemMemoEdit3"
        '
        'GridBand1
        '
        Me.GridBand1.Caption = "T2"
        Me.GridBand1.Columns.Add(Me.colT2)
        Me.GridBand1.Columns.Add(Me.GridColumn42)
        Me.GridBand1.Columns.Add(Me.GridColumn43)
        Me.GridBand1.Columns.Add(Me.GridColumn44)
        Me.GridBand1.Columns.Add(Me.GridColumn52)
        Me.GridBand1.Columns.Add(Me.GridColumn53)
        Me.GridBand1.Columns.Add(Me.GridColumn54)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 1
        Me.GridBand1.Width = 75
        '
        'colT2
        '
        Me.colT2.AppearanceCell.Options.UseTextOptions = True
        Me.colT2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT2.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT2.Caption = " "
        Me.colT2.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT2.FieldName = "Thu_0"
        Me.colT2.Name = "colT2"
        Me.colT2.Visible = True
        '
        'GridColumn42
        '
        Me.GridColumn42.Caption = "T2_hide"
        Me.GridColumn42.FieldName = "Thu_0_hide"
        Me.GridColumn42.Name = "GridColumn42"
        '
        'GridColumn43
        '
        Me.GridColumn43.Caption = "T3_hide"
        Me.GridColumn43.FieldName = "Thu_1_hide"
        Me.GridColumn43.Name = "GridColumn43"
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "T4_hide"
        Me.GridColumn44.FieldName = "Thu_2_hide"
        Me.GridColumn44.Name = "GridColumn44"
        '
        'GridColumn52
        '
        Me.GridColumn52.Caption = "T5_hide"
        Me.GridColumn52.FieldName = "Thu_3_hide"
        Me.GridColumn52.Name = "GridColumn52"
        '
        'GridColumn53
        '
        Me.GridColumn53.Caption = "T6_hide"
        Me.GridColumn53.FieldName = "Thu_4_hide"
        Me.GridColumn53.Name = "GridColumn53"
        '
        'GridColumn54
        '
        Me.GridColumn54.Caption = "T7_hide"
        Me.GridColumn54.FieldName = "Thu_5_hide"
        Me.GridColumn54.Name = "GridColumn54"
        '
        'gridBand2
        '
        Me.gridBand2.Caption = "T3"
        Me.gridBand2.Columns.Add(Me.colT3)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.VisibleIndex = 2
        Me.gridBand2.Width = 75
        '
        'colT3
        '
        Me.colT3.AppearanceCell.Options.UseTextOptions = True
        Me.colT3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT3.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT3.Caption = " "
        Me.colT3.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT3.FieldName = "Thu_1"
        Me.colT3.Name = "colT3"
        Me.colT3.Visible = True
        '
        'gridBand3
        '
        Me.gridBand3.Caption = "T4"
        Me.gridBand3.Columns.Add(Me.colT4)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.VisibleIndex = 3
        Me.gridBand3.Width = 75
        '
        'colT4
        '
        Me.colT4.AppearanceCell.Options.UseTextOptions = True
        Me.colT4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT4.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT4.Caption = " "
        Me.colT4.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT4.FieldName = "Thu_2"
        Me.colT4.Name = "colT4"
        Me.colT4.Visible = True
        '
        'gridBand4
        '
        Me.gridBand4.Caption = "T5"
        Me.gridBand4.Columns.Add(Me.colT5)
        Me.gridBand4.Name = "gridBand4"
        Me.gridBand4.VisibleIndex = 4
        Me.gridBand4.Width = 75
        '
        'colT5
        '
        Me.colT5.AppearanceCell.Options.UseTextOptions = True
        Me.colT5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT5.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT5.Caption = " "
        Me.colT5.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT5.FieldName = "Thu_3"
        Me.colT5.Name = "colT5"
        Me.colT5.Visible = True
        '
        'gridBand5
        '
        Me.gridBand5.Caption = "T6"
        Me.gridBand5.Columns.Add(Me.colT6)
        Me.gridBand5.Name = "gridBand5"
        Me.gridBand5.VisibleIndex = 5
        Me.gridBand5.Width = 75
        '
        'colT6
        '
        Me.colT6.AppearanceCell.Options.UseTextOptions = True
        Me.colT6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT6.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT6.Caption = " "
        Me.colT6.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT6.FieldName = "Thu_4"
        Me.colT6.Name = "colT6"
        Me.colT6.Visible = True
        '
        'gridBand6
        '
        Me.gridBand6.Caption = "T7"
        Me.gridBand6.Columns.Add(Me.colT7)
        Me.gridBand6.Name = "gridBand6"
        Me.gridBand6.VisibleIndex = 6
        Me.gridBand6.Width = 75
        '
        'colT7
        '
        Me.colT7.AppearanceCell.Options.UseTextOptions = True
        Me.colT7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT7.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT7.Caption = " "
        Me.colT7.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT7.FieldName = "Thu_5"
        Me.colT7.Name = "colT7"
        Me.colT7.Visible = True
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit1})
        Me.grcPhongHoc.Size = New System.Drawing.Size(368, 123)
        Me.grcPhongHoc.TabIndex = 3
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn45, Me.GridColumn46, Me.GridColumn47, Me.GridColumn48, Me.GridColumn49, Me.GridColumn50, Me.GridColumn29, Me.GridColumn51})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.RowAutoHeight = True
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.OptionsView.ShowViewCaption = True
        Me.grvPhongHoc.ViewCaption = "LỊCH BẬN PHÒNG HỌC"
        '
        'GridColumn45
        '
        Me.GridColumn45.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45.Caption = "2"
        Me.GridColumn45.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn45.FieldName = "T.0"
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.OptionsColumn.AllowEdit = False
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 1
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'GridColumn46
        '
        Me.GridColumn46.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn46.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn46.Caption = "3"
        Me.GridColumn46.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn46.FieldName = "T.1"
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.OptionsColumn.AllowEdit = False
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 2
        '
        'GridColumn47
        '
        Me.GridColumn47.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn47.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn47.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn47.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn47.Caption = "4"
        Me.GridColumn47.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn47.FieldName = "T.2"
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.OptionsColumn.AllowEdit = False
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 3
        '
        'GridColumn48
        '
        Me.GridColumn48.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn48.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn48.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn48.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn48.Caption = "5"
        Me.GridColumn48.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn48.FieldName = "T.3"
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.OptionsColumn.AllowEdit = False
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 4
        '
        'GridColumn49
        '
        Me.GridColumn49.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn49.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn49.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49.Caption = "6"
        Me.GridColumn49.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn49.FieldName = "T.4"
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.OptionsColumn.AllowEdit = False
        Me.GridColumn49.Visible = True
        Me.GridColumn49.VisibleIndex = 5
        '
        'GridColumn50
        '
        Me.GridColumn50.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn50.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn50.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn50.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn50.Caption = "7"
        Me.GridColumn50.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn50.FieldName = "T.5"
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.OptionsColumn.AllowEdit = False
        Me.GridColumn50.Visible = True
        Me.GridColumn50.VisibleIndex = 6
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "CN"
        Me.GridColumn29.FieldName = "T.6"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.OptionsColumn.AllowEdit = False
        Me.GridColumn29.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 7
        '
        'GridColumn51
        '
        Me.GridColumn51.Caption = "Phòng học"
        Me.GridColumn51.FieldName = "So_phong"
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.OptionsColumn.AllowEdit = False
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 0
        '
        'cmbTuanHienTai
        '
        Me.cmbTuanHienTai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTuanHienTai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuanHienTai.FormattingEnabled = True
        Me.cmbTuanHienTai.Location = New System.Drawing.Point(865, 0)
        Me.cmbTuanHienTai.Name = "cmbTuanHienTai"
        Me.cmbTuanHienTai.Size = New System.Drawing.Size(320, 23)
        Me.cmbTuanHienTai.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(786, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 15)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Tuần hiện tại:"
        '
        'frmXepLichThuCong_New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1185, 607)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbTuanHienTai)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "frmXepLichThuCong_New"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xếp lịch thủ công"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.crdSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.SplitContainerControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl6.ResumeLayout(False)
        CType(Me.SplitContainerControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl7.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.SplitContainerControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl8.ResumeLayout(False)
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.grcLichDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLichDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
