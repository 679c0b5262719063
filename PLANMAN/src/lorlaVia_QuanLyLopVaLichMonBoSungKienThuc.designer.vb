<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_QuanLyLopVaLichMonBoSungKienThuc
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
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.splitLopSuKien = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachLop = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachLop = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnXoaLop = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.splitSuKienGiaoVienPhong = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachSuKien = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachSuKien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luCaHoc = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnCapNhatSuKien = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnThemSuKien = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnXoaSuKien = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.tb_GiaoVien_LopTC = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tbGiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.chkHienThiGvBoMon = New System.Windows.Forms.CheckBox()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_cb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaCanBo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_bm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbPhongHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.chkLocPhongTheoHinhThucThi = New System.Windows.Forms.CheckBox()
        Me.grcPhongHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbNamHoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnTai = New DevExpress.XtraEditors.SimpleButton()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.splitLopSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitLopSuKien.SuspendLayout()
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoaLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitSuKienGiaoVienPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitSuKienGiaoVienPhong.SuspendLayout()
        CType(Me.grcDanhSachSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luCaHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCapNhatSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThemSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoaSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tb_GiaoVien_LopTC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tb_GiaoVien_LopTC.SuspendLayout()
        Me.tbGiaoVien.SuspendLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPhongHoc.SuspendLayout()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'splitLopSuKien
        '
        Me.splitLopSuKien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.splitLopSuKien.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.splitLopSuKien.Location = New System.Drawing.Point(3, 39)
        Me.splitLopSuKien.Margin = New System.Windows.Forms.Padding(4)
        Me.splitLopSuKien.Name = "splitLopSuKien"
        '
        'splitLopSuKien.Panel1
        '
        Me.splitLopSuKien.Panel1.Controls.Add(Me.grcDanhSachLop)
        Me.splitLopSuKien.Panel1.Text = "Panel1"
        '
        'splitLopSuKien.Panel2
        '
        Me.splitLopSuKien.Panel2.Controls.Add(Me.splitSuKienGiaoVienPhong)
        Me.splitLopSuKien.Panel2.Text = "Panel2"
        Me.splitLopSuKien.Size = New System.Drawing.Size(1047, 534)
        Me.splitLopSuKien.SplitterPosition = 543
        Me.splitLopSuKien.TabIndex = 0
        Me.splitLopSuKien.Text = "SplitContainerControl1"
        '
        'grcDanhSachLop
        '
        Me.grcDanhSachLop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachLop.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachLop.MainView = Me.grvDanhSachLop
        Me.grcDanhSachLop.Name = "grcDanhSachLop"
        Me.grcDanhSachLop.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnXoaLop})
        Me.grcDanhSachLop.Size = New System.Drawing.Size(499, 534)
        Me.grcDanhSachLop.TabIndex = 0
        Me.grcDanhSachLop.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachLop})
        '
        'grvDanhSachLop
        '
        Me.grvDanhSachLop.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn7})
        Me.grvDanhSachLop.GridControl = Me.grcDanhSachLop
        Me.grvDanhSachLop.Name = "grvDanhSachLop"
        Me.grvDanhSachLop.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.[Default]
        Me.grvDanhSachLop.OptionsSelection.MultiSelect = True
        Me.grvDanhSachLop.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachLop.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachLop.OptionsView.ShowViewCaption = True
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Chọn"
        Me.GridColumn1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn1.FieldName = "Chon"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 50
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Ký hiệu"
        Me.GridColumn2.FieldName = "Ky_hieu"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 111
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên môn"
        Me.GridColumn3.FieldName = "Ten_mon"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 215
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Số tín chỉ"
        Me.GridColumn4.FieldName = "So_tin_chi"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 68
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Tên lớp học phần"
        Me.GridColumn5.FieldName = "Ten_lop_hp"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 197
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Xóa lớp"
        Me.GridColumn7.ColumnEdit = Me.btnXoaLop
        Me.GridColumn7.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 5
        Me.GridColumn7.Width = 53
        '
        'btnXoaLop
        '
        Me.btnXoaLop.AutoHeight = False
        Me.btnXoaLop.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Remove, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.btnXoaLop.Name = "btnXoaLop"
        Me.btnXoaLop.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'splitSuKienGiaoVienPhong
        '
        Me.splitSuKienGiaoVienPhong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitSuKienGiaoVienPhong.Horizontal = False
        Me.splitSuKienGiaoVienPhong.Location = New System.Drawing.Point(0, 0)
        Me.splitSuKienGiaoVienPhong.Margin = New System.Windows.Forms.Padding(4)
        Me.splitSuKienGiaoVienPhong.Name = "splitSuKienGiaoVienPhong"
        '
        'splitSuKienGiaoVienPhong.Panel1
        '
        Me.splitSuKienGiaoVienPhong.Panel1.Controls.Add(Me.grcDanhSachSuKien)
        '
        'splitSuKienGiaoVienPhong.Panel2
        '
        Me.splitSuKienGiaoVienPhong.Panel2.Controls.Add(Me.tb_GiaoVien_LopTC)
        Me.splitSuKienGiaoVienPhong.Panel2.Text = "Panel2"
        Me.splitSuKienGiaoVienPhong.Size = New System.Drawing.Size(543, 534)
        Me.splitSuKienGiaoVienPhong.SplitterPosition = 318
        Me.splitSuKienGiaoVienPhong.TabIndex = 1
        Me.splitSuKienGiaoVienPhong.Text = "SplitContainerControl2"
        '
        'grcDanhSachSuKien
        '
        Me.grcDanhSachSuKien.AllowDrop = True
        Me.grcDanhSachSuKien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachSuKien.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachSuKien.MainView = Me.grvDanhSachSuKien
        Me.grcDanhSachSuKien.Name = "grcDanhSachSuKien"
        Me.grcDanhSachSuKien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnCapNhatSuKien, Me.btnThemSuKien, Me.btnXoaSuKien, Me.luCaHoc})
        Me.grcDanhSachSuKien.Size = New System.Drawing.Size(543, 318)
        Me.grcDanhSachSuKien.TabIndex = 1
        Me.grcDanhSachSuKien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachSuKien})
        '
        'grvDanhSachSuKien
        '
        Me.grvDanhSachSuKien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn24, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn22, Me.GridColumn23})
        Me.grvDanhSachSuKien.GridControl = Me.grcDanhSachSuKien
        Me.grvDanhSachSuKien.Name = "grvDanhSachSuKien"
        Me.grvDanhSachSuKien.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.[Default]
        Me.grvDanhSachSuKien.OptionsSelection.MultiSelect = True
        Me.grvDanhSachSuKien.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachSuKien.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachSuKien.OptionsView.ShowViewCaption = True
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Chọn"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn6.FieldName = "Chon"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        Me.GridColumn6.Width = 50
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Mã cán bộ"
        Me.GridColumn8.FieldName = "Ma_cb"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Họ tên giáo viên"
        Me.GridColumn9.FieldName = "Ho_ten"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 2
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Phòng học"
        Me.GridColumn10.FieldName = "So_phong"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Từ ngày"
        Me.GridColumn11.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn11.FieldName = "Tu_ngay"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 4
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Đến ngày"
        Me.GridColumn12.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn12.FieldName = "Den_ngay"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 5
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Ca học"
        Me.GridColumn24.ColumnEdit = Me.luCaHoc
        Me.GridColumn24.FieldName = "Ca_hoc"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 6
        '
        'luCaHoc
        '
        Me.luCaHoc.AutoHeight = False
        Me.luCaHoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luCaHoc.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_ca", "Tên ca")})
        Me.luCaHoc.DisplayMember = "Ten_ca"
        Me.luCaHoc.Name = "luCaHoc"
        Me.luCaHoc.ValueMember = "Ca_hoc"
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "ID"
        Me.GridColumn13.FieldName = "ID"
        Me.GridColumn13.Name = "GridColumn13"
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "ID_lop_tc"
        Me.GridColumn14.FieldName = "ID_lop_tc"
        Me.GridColumn14.Name = "GridColumn14"
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Tu_tuan"
        Me.GridColumn15.FieldName = "Tu_tuan"
        Me.GridColumn15.Name = "GridColumn15"
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Den_tuan"
        Me.GridColumn16.FieldName = "Den_tuan"
        Me.GridColumn16.Name = "GridColumn16"
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Cập nhật"
        Me.GridColumn17.ColumnEdit = Me.btnCapNhatSuKien
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 7
        '
        'btnCapNhatSuKien
        '
        Me.btnCapNhatSuKien.AutoHeight = False
        Me.btnCapNhatSuKien.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.apply_16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.btnCapNhatSuKien.Name = "btnCapNhatSuKien"
        Me.btnCapNhatSuKien.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Thêm"
        Me.GridColumn22.ColumnEdit = Me.btnThemSuKien
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 8
        '
        'btnThemSuKien
        '
        Me.btnThemSuKien.AutoHeight = False
        Me.btnThemSuKien.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.add_16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.btnThemSuKien.Name = "btnThemSuKien"
        Me.btnThemSuKien.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Xóa"
        Me.GridColumn23.ColumnEdit = Me.btnXoaSuKien
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 9
        '
        'btnXoaSuKien
        '
        Me.btnXoaSuKien.AutoHeight = False
        Me.btnXoaSuKien.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.cancel_16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.btnXoaSuKien.Name = "btnXoaSuKien"
        Me.btnXoaSuKien.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'tb_GiaoVien_LopTC
        '
        Me.tb_GiaoVien_LopTC.Controls.Add(Me.tbGiaoVien)
        Me.tb_GiaoVien_LopTC.Controls.Add(Me.tbPhongHoc)
        Me.tb_GiaoVien_LopTC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_GiaoVien_LopTC.Location = New System.Drawing.Point(0, 0)
        Me.tb_GiaoVien_LopTC.Name = "tb_GiaoVien_LopTC"
        Me.tb_GiaoVien_LopTC.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tbGiaoVien, Me.tbPhongHoc})
        Me.tb_GiaoVien_LopTC.RegularSize = New System.Drawing.Size(543, 211)
        Me.tb_GiaoVien_LopTC.SelectedPage = Me.tbGiaoVien
        Me.tb_GiaoVien_LopTC.Size = New System.Drawing.Size(543, 211)
        Me.tb_GiaoVien_LopTC.TabIndex = 129
        Me.tb_GiaoVien_LopTC.Text = "Phân giáo viên"
        '
        'tbGiaoVien
        '
        Me.tbGiaoVien.Caption = "Phân giáo viên"
        Me.tbGiaoVien.Controls.Add(Me.chkHienThiGvBoMon)
        Me.tbGiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tbGiaoVien.Name = "tbGiaoVien"
        Me.tbGiaoVien.Size = New System.Drawing.Size(525, 166)
        '
        'chkHienThiGvBoMon
        '
        Me.chkHienThiGvBoMon.AutoSize = True
        Me.chkHienThiGvBoMon.Location = New System.Drawing.Point(4, 7)
        Me.chkHienThiGvBoMon.Name = "chkHienThiGvBoMon"
        Me.chkHienThiGvBoMon.Size = New System.Drawing.Size(156, 17)
        Me.chkHienThiGvBoMon.TabIndex = 11
        Me.chkHienThiGvBoMon.Text = "Lọc giáo viên thuộc bộ môn"
        Me.chkHienThiGvBoMon.UseVisualStyleBackColor = True
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(3, 27)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(522, 136)
        Me.grcGiaoVien.TabIndex = 10
        Me.grcGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiaoVien, Me.GridView3})
        '
        'grvGiaoVien
        '
        Me.grvGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_cb, Me.colMaCanBo, Me.colHoTen, Me.colID_bm, Me.GridColumn18})
        Me.grvGiaoVien.GridControl = Me.grcGiaoVien
        Me.grvGiaoVien.GroupCount = 1
        Me.grvGiaoVien.Name = "grvGiaoVien"
        Me.grvGiaoVien.OptionsBehavior.Editable = False
        Me.grvGiaoVien.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.[Default]
        Me.grvGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvGiaoVien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn18, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colID_cb
        '
        Me.colID_cb.Caption = "GridColumn7"
        Me.colID_cb.FieldName = "ID_cb"
        Me.colID_cb.Name = "colID_cb"
        '
        'colMaCanBo
        '
        Me.colMaCanBo.Caption = "Mã cán bộ"
        Me.colMaCanBo.FieldName = "Ma_cb"
        Me.colMaCanBo.Name = "colMaCanBo"
        Me.colMaCanBo.Visible = True
        Me.colMaCanBo.VisibleIndex = 0
        '
        'colHoTen
        '
        Me.colHoTen.Caption = "Họ tên"
        Me.colHoTen.FieldName = "Ho_ten"
        Me.colHoTen.Name = "colHoTen"
        Me.colHoTen.Visible = True
        Me.colHoTen.VisibleIndex = 1
        '
        'colID_bm
        '
        Me.colID_bm.Caption = "GridColumn10"
        Me.colID_bm.FieldName = "ID_bm"
        Me.colID_bm.Name = "colID_bm"
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Bộ môn"
        Me.GridColumn18.FieldName = "Bo_mon"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 2
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.grcGiaoVien
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.[Default]
        '
        'tbPhongHoc
        '
        Me.tbPhongHoc.Caption = "Phân phòng"
        Me.tbPhongHoc.Controls.Add(Me.chkLocPhongTheoHinhThucThi)
        Me.tbPhongHoc.Controls.Add(Me.grcPhongHoc)
        Me.tbPhongHoc.Name = "tbPhongHoc"
        Me.tbPhongHoc.Size = New System.Drawing.Size(525, 217)
        '
        'chkLocPhongTheoHinhThucThi
        '
        Me.chkLocPhongTheoHinhThucThi.AutoSize = True
        Me.chkLocPhongTheoHinhThucThi.Location = New System.Drawing.Point(4, 7)
        Me.chkLocPhongTheoHinhThucThi.Name = "chkLocPhongTheoHinhThucThi"
        Me.chkLocPhongTheoHinhThucThi.Size = New System.Drawing.Size(130, 17)
        Me.chkLocPhongTheoHinhThucThi.TabIndex = 12
        Me.chkLocPhongTheoHinhThucThi.Text = "Lọc theo hình thức thi"
        Me.chkLocPhongTheoHinhThucThi.UseVisualStyleBackColor = True
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcPhongHoc.Location = New System.Drawing.Point(3, 27)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(522, 187)
        Me.grcPhongHoc.TabIndex = 11
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc, Me.GridView1})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn19, Me.GridColumn20, Me.GridColumn21})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.[Default]
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Số phòng"
        Me.GridColumn19.FieldName = "So_phong"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 0
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Sức chứa"
        Me.GridColumn20.FieldName = "Suc_chua"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 1
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Hình thức thi"
        Me.GridColumn21.FieldName = "Ten_hinh_thuc"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 2
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grcPhongHoc
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.[Default]
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(221, 8)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 20, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(337, 24)
        Me.luDot.TabIndex = 122
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(181, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 17)
        Me.Label4.TabIndex = 121
        Me.Label4.Text = "Đợt:"
        '
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(72, 8)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(98, 25)
        Me.cmbNamHoc.TabIndex = 120
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "Năm học:"
        '
        'btnTai
        '
        Me.btnTai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTai.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTai.Appearance.Options.UseFont = True
        Me.btnTai.Image = My.Resources.Resources.refresh_16x16
        Me.btnTai.Location = New System.Drawing.Point(850, 5)
        Me.btnTai.Name = "btnTai"
        Me.btnTai.Size = New System.Drawing.Size(88, 27)
        Me.btnTai.TabIndex = 123
        Me.btnTai.Text = "Tải dữ liệu"
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.DropDownButton1.Appearance.Options.UseFont = True
        Me.DropDownButton1.DropDownControl = Me.PopupMenu1
        Me.DropDownButton1.Image = My.Resources.Resources.paste_16x16
        Me.DropDownButton1.Location = New System.Drawing.Point(944, 5)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(106, 27)
        Me.DropDownButton1.TabIndex = 124
        Me.DropDownButton1.Text = "Chức năng"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.MaxItemId = 0
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1050, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 573)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1050, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 573)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1050, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 573)
        '
        'lorlaVia_QuanLyLopVaLichMonBoSungKienThuc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1050, 573)
        Me.Controls.Add(Me.DropDownButton1)
        Me.Controls.Add(Me.btnTai)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbNamHoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.splitLopSuKien)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_QuanLyLopVaLichMonBoSungKienThuc"
        Me.Text = "lorlaVia_QuanLyLopVaLichMonBoSungKienThuc"
        CType(Me.splitLopSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitLopSuKien.ResumeLayout(False)
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoaLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.splitSuKienGiaoVienPhong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitSuKienGiaoVienPhong.ResumeLayout(False)
        CType(Me.grcDanhSachSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luCaHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCapNhatSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThemSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoaSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tb_GiaoVien_LopTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tb_GiaoVien_LopTC.ResumeLayout(False)
        Me.tbGiaoVien.ResumeLayout(False)
        Me.tbGiaoVien.PerformLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPhongHoc.ResumeLayout(False)
        Me.tbPhongHoc.PerformLayout()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents splitLopSuKien As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents splitSuKienGiaoVienPhong As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents cmbNamHoc As Windows.Forms.ComboBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents grcDanhSachLop As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachLop As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnTai As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnXoaLop As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents DropDownButton1 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents tb_GiaoVien_LopTC As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tbGiaoVien As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents chkHienThiGvBoMon As Windows.Forms.CheckBox
    Friend WithEvents grcGiaoVien As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvGiaoVien As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID_cb As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMaCanBo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_bm As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbPhongHoc As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents chkLocPhongTheoHinhThucThi As Windows.Forms.CheckBox
    Friend WithEvents grcPhongHoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvPhongHoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcDanhSachSuKien As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachSuKien As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luCaHoc As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnCapNhatSuKien As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnThemSuKien As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnXoaSuKien As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
End Class
