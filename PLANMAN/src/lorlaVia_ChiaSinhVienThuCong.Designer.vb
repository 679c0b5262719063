<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ChiaSinhVienThuCong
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ChiaSinhVienThuCong))
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnXoa = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.btnXoaPhong = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThemPhong = New DevExpress.XtraEditors.SimpleButton()
        Me.chkChonTatCaDaDuyet = New DevExpress.XtraEditors.CheckEdit()
        Me.btnXoaSv = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbID_phong = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.chkChonTatCaChuaDuyet = New DevExpress.XtraEditors.CheckEdit()
        Me.btnThemSv = New DevExpress.XtraEditors.SimpleButton()
        Me.grcDanhSachTapSinhVien = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachTapSinhVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnCapNhatThongTin = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nrSoLuongChonTatTapSinhVien = New System.Windows.Forms.NumericUpDown()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.chkChonTatCaDaDuyet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbID_phong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChonTatCaChuaDuyet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachTapSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachTapSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrSoLuongChonTatTapSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 28)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnXoa})
        Me.grcDanhSach.Size = New System.Drawing.Size(516, 542)
        Me.grcDanhSach.TabIndex = 5
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn13, Me.GridColumn16, Me.GridColumn18, Me.GridColumn19, Me.GridColumn21})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Si_so", Nothing, "")})
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Số báo danh"
        Me.GridColumn1.FieldName = "SBD"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        Me.GridColumn1.Width = 110
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Mã sinh viên"
        Me.GridColumn2.FieldName = "Ma_sv"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 3
        Me.GridColumn2.Width = 110
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Họ tên"
        Me.GridColumn3.FieldName = "Ho_ten"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 4
        Me.GridColumn3.Width = 135
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Ngày sinh"
        Me.GridColumn4.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn4.FieldName = "Ngay_sinh"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 5
        Me.GridColumn4.Width = 101
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Lớp hành chính"
        Me.GridColumn5.FieldName = "Ten_lop"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 6
        Me.GridColumn5.Width = 101
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Giới tính"
        Me.GridColumn6.FieldName = "Gioi_tinh"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Width = 92
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Ghi chú"
        Me.GridColumn13.FieldName = "Ghi_chu"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 9
        Me.GridColumn13.Width = 117
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Chọn"
        Me.GridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn16.FieldName = "Chon"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 0
        Me.GridColumn16.Width = 65
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Tên lớp học phần"
        Me.GridColumn18.FieldName = "Ten_lop_hp"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 7
        Me.GridColumn18.Width = 95
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "Tên phòng"
        Me.GridColumn19.FieldName = "Ten_phong"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 1
        Me.GridColumn19.Width = 80
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn21.Caption = "Nguồn dữ liệu"
        Me.GridColumn21.FieldName = "Ten_loai_doi_tuong"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 8
        Me.GridColumn21.Width = 74
        '
        'btnXoa
        '
        Me.btnXoa.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.cancel_16x16
        Me.btnXoa.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnXoaPhong)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnThemPhong)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkChonTatCaDaDuyet)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnXoaSv)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.cmbID_phong)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.nrSoLuongChonTatTapSinhVien)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.chkChonTatCaChuaDuyet)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.btnThemSv)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcDanhSachTapSinhVien)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1111, 570)
        Me.SplitContainerControl1.SplitterPosition = 554
        Me.SplitContainerControl1.TabIndex = 6
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'btnXoaPhong
        '
        Me.btnXoaPhong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXoaPhong.ImageOptions.Image = My.Resources.Resources.deletegroupheader_16x16
        Me.btnXoaPhong.Location = New System.Drawing.Point(228, 4)
        Me.btnXoaPhong.Name = "btnXoaPhong"
        Me.btnXoaPhong.Size = New System.Drawing.Size(92, 20)
        Me.btnXoaPhong.TabIndex = 11
        Me.btnXoaPhong.Text = "Xóa phòng"
        '
        'btnThemPhong
        '
        Me.btnThemPhong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThemPhong.ImageOptions.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnThemPhong.Location = New System.Drawing.Point(326, 4)
        Me.btnThemPhong.Name = "btnThemPhong"
        Me.btnThemPhong.Size = New System.Drawing.Size(92, 20)
        Me.btnThemPhong.TabIndex = 10
        Me.btnThemPhong.Text = "Thêm phòng"
        '
        'chkChonTatCaDaDuyet
        '
        Me.chkChonTatCaDaDuyet.Location = New System.Drawing.Point(0, 4)
        Me.chkChonTatCaDaDuyet.Name = "chkChonTatCaDaDuyet"
        Me.chkChonTatCaDaDuyet.Properties.Caption = "Chọn tất cả"
        Me.chkChonTatCaDaDuyet.Size = New System.Drawing.Size(87, 20)
        Me.chkChonTatCaDaDuyet.TabIndex = 8
        '
        'btnXoaSv
        '
        Me.btnXoaSv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXoaSv.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXoaSv.Appearance.Options.UseFont = True
        Me.btnXoaSv.ImageOptions.Image = CType(resources.GetObject("btnXoaSv.ImageOptions.Image"), System.Drawing.Image)
        Me.btnXoaSv.Location = New System.Drawing.Point(524, 266)
        Me.btnXoaSv.Name = "btnXoaSv"
        Me.btnXoaSv.Size = New System.Drawing.Size(25, 24)
        Me.btnXoaSv.TabIndex = 7
        '
        'cmbID_phong
        '
        Me.cmbID_phong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_phong.EditValue = ", "
        Me.cmbID_phong.Location = New System.Drawing.Point(424, 4)
        Me.cmbID_phong.Name = "cmbID_phong"
        Me.cmbID_phong.Properties.AllowMultiSelect = True
        Me.cmbID_phong.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbID_phong.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Tên phòng", System.Windows.Forms.CheckState.Checked)})
        Me.cmbID_phong.Properties.NullText = "Chọn phòng"
        Me.cmbID_phong.Size = New System.Drawing.Size(92, 20)
        Me.cmbID_phong.TabIndex = 9
        '
        'chkChonTatCaChuaDuyet
        '
        Me.chkChonTatCaChuaDuyet.Location = New System.Drawing.Point(89, 3)
        Me.chkChonTatCaChuaDuyet.Name = "chkChonTatCaChuaDuyet"
        Me.chkChonTatCaChuaDuyet.Properties.Caption = "Chọn tất cả"
        Me.chkChonTatCaChuaDuyet.Size = New System.Drawing.Size(204, 20)
        Me.chkChonTatCaChuaDuyet.TabIndex = 8
        '
        'btnThemSv
        '
        Me.btnThemSv.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThemSv.Appearance.Options.UseFont = True
        Me.btnThemSv.ImageOptions.Image = CType(resources.GetObject("btnThemSv.ImageOptions.Image"), System.Drawing.Image)
        Me.btnThemSv.Location = New System.Drawing.Point(4, 266)
        Me.btnThemSv.Name = "btnThemSv"
        Me.btnThemSv.Size = New System.Drawing.Size(25, 24)
        Me.btnThemSv.TabIndex = 7
        '
        'grcDanhSachTapSinhVien
        '
        Me.grcDanhSachTapSinhVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachTapSinhVien.Location = New System.Drawing.Point(36, 24)
        Me.grcDanhSachTapSinhVien.MainView = Me.grvDanhSachTapSinhVien
        Me.grcDanhSachTapSinhVien.Name = "grcDanhSachTapSinhVien"
        Me.grcDanhSachTapSinhVien.Size = New System.Drawing.Size(511, 546)
        Me.grcDanhSachTapSinhVien.TabIndex = 6
        Me.grcDanhSachTapSinhVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachTapSinhVien})
        '
        'grvDanhSachTapSinhVien
        '
        Me.grvDanhSachTapSinhVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn14, Me.GridColumn15, Me.GridColumn17, Me.GridColumn20})
        Me.grvDanhSachTapSinhVien.GridControl = Me.grcDanhSachTapSinhVien
        Me.grvDanhSachTapSinhVien.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Si_so", Nothing, "")})
        Me.grvDanhSachTapSinhVien.Name = "grvDanhSachTapSinhVien"
        Me.grvDanhSachTapSinhVien.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grvDanhSachTapSinhVien.OptionsSelection.MultiSelect = True
        Me.grvDanhSachTapSinhVien.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachTapSinhVien.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachTapSinhVien.OptionsView.ShowViewCaption = True
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Số báo danh"
        Me.GridColumn7.FieldName = "So_bao_danh"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Width = 93
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Mã sinh viên"
        Me.GridColumn8.FieldName = "Ma_sv"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 93
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Họ tên"
        Me.GridColumn9.FieldName = "Ho_ten"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 2
        Me.GridColumn9.Width = 93
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Ngày sinh"
        Me.GridColumn10.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn10.FieldName = "Ngay_sinh"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        Me.GridColumn10.Width = 93
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Lớp hành chính"
        Me.GridColumn11.FieldName = "Ten_lop"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 4
        Me.GridColumn11.Width = 93
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Giới tính"
        Me.GridColumn12.FieldName = "Gioi_tinh"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Width = 93
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Ghi chú"
        Me.GridColumn14.FieldName = "Ghi_chu"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 7
        Me.GridColumn14.Width = 101
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Chọn"
        Me.GridColumn15.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn15.FieldName = "Chon"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 0
        Me.GridColumn15.Width = 37
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Tên lớp học phần"
        Me.GridColumn17.FieldName = "Ten_lop_hp"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 5
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "Nguồn dữ liệu"
        Me.GridColumn20.FieldName = "Ten_loai_doi_tuong"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 6
        '
        'btnCapNhatThongTin
        '
        Me.btnCapNhatThongTin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCapNhatThongTin.ImageOptions.Image = My.Resources.Resources.save_16x16
        Me.btnCapNhatThongTin.Location = New System.Drawing.Point(0, 575)
        Me.btnCapNhatThongTin.Name = "btnCapNhatThongTin"
        Me.btnCapNhatThongTin.Size = New System.Drawing.Size(120, 23)
        Me.btnCapNhatThongTin.TabIndex = 7
        Me.btnCapNhatThongTin.Text = "Cập nhật thông tin"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label1.Location = New System.Drawing.Point(126, 582)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(576, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "* Trường hợp cần sửa trực tiếp SBD, hoặc đánh ghi chú cho sinh viên, hãy sửa trực " &
    "tiếp trên lưới và ấn nút Cập nhật này"
        '
        'nrSoLuongChonTatTapSinhVien
        '
        Me.nrSoLuongChonTatTapSinhVien.Location = New System.Drawing.Point(36, 3)
        Me.nrSoLuongChonTatTapSinhVien.Name = "nrSoLuongChonTatTapSinhVien"
        Me.nrSoLuongChonTatTapSinhVien.Size = New System.Drawing.Size(47, 21)
        Me.nrSoLuongChonTatTapSinhVien.TabIndex = 9
        Me.nrSoLuongChonTatTapSinhVien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lorlaVia_ChiaSinhVienThuCong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1111, 602)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCapNhatThongTin)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "lorlaVia_ChiaSinhVienThuCong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chia sinh viên thủ công"
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.chkChonTatCaDaDuyet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbID_phong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChonTatCaChuaDuyet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachTapSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachTapSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrSoLuongChonTatTapSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnXoa As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcDanhSachTapSinhVien As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachTapSinhVien As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnXoaSv As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnThemSv As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkChonTatCaDaDuyet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkChonTatCaChuaDuyet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnCapNhatThongTin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As Label
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmbID_phong As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnThemPhong As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnXoaPhong As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents nrSoLuongChonTatTapSinhVien As NumericUpDown
End Class
