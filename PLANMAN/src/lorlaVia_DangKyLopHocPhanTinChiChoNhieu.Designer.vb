<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DangKyLopHocPhanTinChiChoNhieu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_DangKyLopHocPhanTinChiChoNhieu))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSo_mon = New System.Windows.Forms.Label()
        Me.lblSo_hoc_trinh = New System.Windows.Forms.Label()
        Me.cbChon = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbNgoai_ngu = New System.Windows.Forms.ComboBox()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.EssToolBarTC1 = New ESSToolBarTC()
        Me.TreeViewLop1 = New PLANMAN.TreeViewLopHanhChinhWithCheckbox()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMa_sv = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_ten = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_he_khac = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_nganh_khac = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcHocPhan = New DevExpress.XtraGrid.GridControl()
        Me.grvHocPhan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKy_hieu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_mon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop_tc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_hoc_trinh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThoi_gian = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_phong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_ten2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoc_lai = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCon_trong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcHocPhanDangKy = New DevExpress.XtraGrid.GridControl()
        Me.grvHocPhanDangKy = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKy_hieu1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_mon1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop_tc1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_hoc_trinh1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoc_lai1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThoi_gian1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_phong1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGiao_vien1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCon_trong1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHuy_dang_ky = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.btnDangKyTuDong = New DevExpress.XtraEditors.SimpleButton()
        Me.SplitContainerControlCacDanhSach = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkKiemTraCongNoTaiChinh = New System.Windows.Forms.CheckBox()
        Me.chkHienThiDungPhamVi = New System.Windows.Forms.CheckBox()
        Me.chkChonAllLop = New System.Windows.Forms.CheckBox()
        Me.cmdIn = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnKetQuaDangKyMonHocLopHanhChinh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKetQuaDuyetDangKyMonHoc = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.chkChonAllLopDaDangKy = New System.Windows.Forms.CheckBox()
        Me.SplitContainerCayThuMucCacDanhSach = New DevExpress.XtraEditors.SplitContainerControl()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcHocPhanDangKy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvHocPhanDangKy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlCacDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlCacDanhSach.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerCayThuMucCacDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerCayThuMucCacDanhSach.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(88, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 24)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Số học phần:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(210, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 24)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Số tín chỉ:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSo_mon
        '
        Me.lblSo_mon.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_mon.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSo_mon.Location = New System.Drawing.Point(183, 5)
        Me.lblSo_mon.Name = "lblSo_mon"
        Me.lblSo_mon.Size = New System.Drawing.Size(27, 24)
        Me.lblSo_mon.TabIndex = 60
        Me.lblSo_mon.Text = "0"
        Me.lblSo_mon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSo_hoc_trinh
        '
        Me.lblSo_hoc_trinh.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_hoc_trinh.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSo_hoc_trinh.Location = New System.Drawing.Point(282, 5)
        Me.lblSo_hoc_trinh.Name = "lblSo_hoc_trinh"
        Me.lblSo_hoc_trinh.Size = New System.Drawing.Size(40, 24)
        Me.lblSo_hoc_trinh.TabIndex = 61
        Me.lblSo_hoc_trinh.Text = "0"
        Me.lblSo_hoc_trinh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbChon
        '
        Me.cbChon.AutoSize = True
        Me.cbChon.BackColor = System.Drawing.Color.Transparent
        Me.cbChon.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cbChon.Location = New System.Drawing.Point(5, 4)
        Me.cbChon.Name = "cbChon"
        Me.cbChon.Size = New System.Drawing.Size(82, 17)
        Me.cbChon.TabIndex = 151
        Me.cbChon.Text = "Chọn tất cả"
        Me.cbChon.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label9.Location = New System.Drawing.Point(909, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "Ngoại ngữ:"
        '
        'cmbNgoai_ngu
        '
        Me.cmbNgoai_ngu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNgoai_ngu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNgoai_ngu.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbNgoai_ngu.ItemHeight = 13
        Me.cmbNgoai_ngu.Location = New System.Drawing.Point(975, 2)
        Me.cmbNgoai_ngu.Name = "cmbNgoai_ngu"
        Me.cmbNgoai_ngu.Size = New System.Drawing.Size(151, 21)
        Me.cmbNgoai_ngu.TabIndex = 145
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.ImageOptions.ImageIndex = 7
        Me.cmdClose.ImageOptions.ImageList = Me.ImgMain
        Me.cmdClose.Location = New System.Drawing.Point(1047, 1)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(76, 25)
        Me.cmdClose.TabIndex = 175
        Me.cmdClose.Text = "Thoát"
        '
        'ImgMain
        '
        Me.ImgMain.ImageStream = CType(resources.GetObject("ImgMain.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgMain.Images.SetKeyName(0, "Add.png")
        Me.ImgMain.Images.SetKeyName(1, "Back.png")
        Me.ImgMain.Images.SetKeyName(2, "Bar Chart.png")
        Me.ImgMain.Images.SetKeyName(3, "Comment.png")
        Me.ImgMain.Images.SetKeyName(4, "Delete.png")
        Me.ImgMain.Images.SetKeyName(5, "Email.png")
        Me.ImgMain.Images.SetKeyName(6, "excel.ico")
        Me.ImgMain.Images.SetKeyName(7, "Exit.png")
        Me.ImgMain.Images.SetKeyName(8, "Info.png")
        Me.ImgMain.Images.SetKeyName(9, "Line Chart.png")
        Me.ImgMain.Images.SetKeyName(10, "Load.png")
        Me.ImgMain.Images.SetKeyName(11, "Loading.png")
        Me.ImgMain.Images.SetKeyName(12, "Modify.png")
        Me.ImgMain.Images.SetKeyName(13, "Next.png")
        Me.ImgMain.Images.SetKeyName(14, "Picture.png")
        Me.ImgMain.Images.SetKeyName(15, "Pie Chart.png")
        Me.ImgMain.Images.SetKeyName(16, "Print.png")
        Me.ImgMain.Images.SetKeyName(17, "Profile.png")
        Me.ImgMain.Images.SetKeyName(18, "Save.png")
        Me.ImgMain.Images.SetKeyName(19, "Search.png")
        Me.ImgMain.Images.SetKeyName(20, "Warning.png")
        Me.ImgMain.Images.SetKeyName(21, "word.ico")
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.ImageOptions.ImageIndex = 4
        Me.btnDelete.ImageOptions.ImageList = Me.ImgMain
        Me.btnDelete.Location = New System.Drawing.Point(951, 2)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(92, 25)
        Me.btnDelete.TabIndex = 173
        Me.btnDelete.Text = "Xóa đăng ký"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.ImageOptions.ImageIndex = 0
        Me.btnAdd.ImageOptions.ImageList = Me.ImgMain
        Me.btnAdd.Location = New System.Drawing.Point(853, 2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(92, 25)
        Me.btnAdd.TabIndex = 174
        Me.btnAdd.Text = "Đăng ký"
        '
        'EssToolBarTC1
        '
        Me.EssToolBarTC1.BackColor = System.Drawing.Color.Transparent
        Me.EssToolBarTC1.Dock = System.Windows.Forms.DockStyle.Top
        Me.EssToolBarTC1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EssToolBarTC1.Location = New System.Drawing.Point(0, 0)
        Me.EssToolBarTC1.Name = "EssToolBarTC1"
        Me.EssToolBarTC1.Size = New System.Drawing.Size(1385, 33)
        Me.EssToolBarTC1.TabIndex = 177
        '
        'TreeViewLop1
        '
        Me.TreeViewLop1.BackColor = System.Drawing.Color.Transparent
        Me.TreeViewLop1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewLop1.dtLop = Nothing
        Me.TreeViewLop1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TreeViewLop1.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewLop1.Name = "TreeViewLop1"
        Me.TreeViewLop1.Size = New System.Drawing.Size(249, 533)
        Me.TreeViewLop1.TabIndex = 154
        Me.TreeViewLop1.Ten_lop = ""
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 26)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1126, 139)
        Me.grcDanhSach.TabIndex = 180
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Appearance.HeaderPanel.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.grvDanhSach.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvDanhSach.Appearance.Row.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.grvDanhSach.Appearance.Row.Options.UseFont = True
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon, Me.colMa_sv, Me.colHo_ten, Me.colTen_he_khac, Me.colTen_nganh_khac})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        '
        'colChon
        '
        Me.colChon.AppearanceHeader.Options.UseTextOptions = True
        Me.colChon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChon.Caption = "Chọn"
        Me.colChon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.OptionsColumn.FixedWidth = True
        Me.colChon.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.colChon.Visible = True
        Me.colChon.VisibleIndex = 0
        Me.colChon.Width = 50
        '
        'colMa_sv
        '
        Me.colMa_sv.AppearanceHeader.Options.UseTextOptions = True
        Me.colMa_sv.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMa_sv.Caption = "Mã SV"
        Me.colMa_sv.FieldName = "Ma_sv"
        Me.colMa_sv.Name = "colMa_sv"
        Me.colMa_sv.OptionsColumn.ReadOnly = True
        Me.colMa_sv.Visible = True
        Me.colMa_sv.VisibleIndex = 1
        Me.colMa_sv.Width = 354
        '
        'colHo_ten
        '
        Me.colHo_ten.AppearanceHeader.Options.UseTextOptions = True
        Me.colHo_ten.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHo_ten.Caption = "Họ tên"
        Me.colHo_ten.FieldName = "Ho_ten"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.OptionsColumn.ReadOnly = True
        Me.colHo_ten.Visible = True
        Me.colHo_ten.VisibleIndex = 2
        Me.colHo_ten.Width = 360
        '
        'colTen_he_khac
        '
        Me.colTen_he_khac.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_he_khac.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_he_khac.Caption = "Hệ đào tạo"
        Me.colTen_he_khac.FieldName = "Ten_he_khac"
        Me.colTen_he_khac.Name = "colTen_he_khac"
        Me.colTen_he_khac.Visible = True
        Me.colTen_he_khac.VisibleIndex = 3
        Me.colTen_he_khac.Width = 161
        '
        'colTen_nganh_khac
        '
        Me.colTen_nganh_khac.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_nganh_khac.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_nganh_khac.Caption = "Loại ngành đào tạo"
        Me.colTen_nganh_khac.FieldName = "Ten_nganh_khac"
        Me.colTen_nganh_khac.Name = "colTen_nganh_khac"
        Me.colTen_nganh_khac.Visible = True
        Me.colTen_nganh_khac.VisibleIndex = 4
        Me.colTen_nganh_khac.Width = 176
        '
        'grcHocPhan
        '
        Me.grcHocPhan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcHocPhan.Location = New System.Drawing.Point(0, 28)
        Me.grcHocPhan.MainView = Me.grvHocPhan
        Me.grcHocPhan.Name = "grcHocPhan"
        Me.grcHocPhan.Size = New System.Drawing.Size(1126, 110)
        Me.grcHocPhan.TabIndex = 181
        Me.grcHocPhan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvHocPhan})
        '
        'grvHocPhan
        '
        Me.grvHocPhan.Appearance.HeaderPanel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvHocPhan.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvHocPhan.Appearance.Row.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvHocPhan.Appearance.Row.Options.UseFont = True
        Me.grvHocPhan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon2, Me.colKy_hieu, Me.colTen_mon, Me.colTen_lop_tc, Me.colSo_hoc_trinh, Me.colThoi_gian, Me.colTen_phong, Me.colHo_ten2, Me.colHoc_lai, Me.colCon_trong})
        Me.grvHocPhan.GridControl = Me.grcHocPhan
        Me.grvHocPhan.Name = "grvHocPhan"
        Me.grvHocPhan.OptionsSelection.MultiSelect = True
        Me.grvHocPhan.OptionsView.ShowAutoFilterRow = True
        Me.grvHocPhan.OptionsView.ShowGroupPanel = False
        '
        'colChon2
        '
        Me.colChon2.Caption = "Chọn"
        Me.colChon2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChon2.FieldName = "Chon"
        Me.colChon2.Name = "colChon2"
        Me.colChon2.OptionsColumn.FixedWidth = True
        Me.colChon2.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.colChon2.Visible = True
        Me.colChon2.VisibleIndex = 0
        Me.colChon2.Width = 50
        '
        'colKy_hieu
        '
        Me.colKy_hieu.Caption = "Mã học phần"
        Me.colKy_hieu.FieldName = "Ky_hieu"
        Me.colKy_hieu.Name = "colKy_hieu"
        Me.colKy_hieu.OptionsColumn.ReadOnly = True
        Me.colKy_hieu.Visible = True
        Me.colKy_hieu.VisibleIndex = 1
        Me.colKy_hieu.Width = 80
        '
        'colTen_mon
        '
        Me.colTen_mon.Caption = "Tên học phần"
        Me.colTen_mon.FieldName = "Ten_mon"
        Me.colTen_mon.Name = "colTen_mon"
        Me.colTen_mon.OptionsColumn.ReadOnly = True
        Me.colTen_mon.Visible = True
        Me.colTen_mon.VisibleIndex = 2
        Me.colTen_mon.Width = 198
        '
        'colTen_lop_tc
        '
        Me.colTen_lop_tc.Caption = "Tên lớp tín chỉ"
        Me.colTen_lop_tc.FieldName = "Ten_lop_tc"
        Me.colTen_lop_tc.Name = "colTen_lop_tc"
        Me.colTen_lop_tc.OptionsColumn.ReadOnly = True
        Me.colTen_lop_tc.Visible = True
        Me.colTen_lop_tc.VisibleIndex = 3
        Me.colTen_lop_tc.Width = 64
        '
        'colSo_hoc_trinh
        '
        Me.colSo_hoc_trinh.Caption = "Số tín chỉ"
        Me.colSo_hoc_trinh.FieldName = "So_tin_chi"
        Me.colSo_hoc_trinh.Name = "colSo_hoc_trinh"
        Me.colSo_hoc_trinh.OptionsColumn.ReadOnly = True
        Me.colSo_hoc_trinh.Visible = True
        Me.colSo_hoc_trinh.VisibleIndex = 4
        Me.colSo_hoc_trinh.Width = 36
        '
        'colThoi_gian
        '
        Me.colThoi_gian.Caption = "Thời gian"
        Me.colThoi_gian.FieldName = "Thoi_gian"
        Me.colThoi_gian.Name = "colThoi_gian"
        Me.colThoi_gian.OptionsColumn.ReadOnly = True
        Me.colThoi_gian.Visible = True
        Me.colThoi_gian.VisibleIndex = 6
        Me.colThoi_gian.Width = 138
        '
        'colTen_phong
        '
        Me.colTen_phong.Caption = "Tên phòng"
        Me.colTen_phong.FieldName = "Ten_phong"
        Me.colTen_phong.Name = "colTen_phong"
        Me.colTen_phong.OptionsColumn.ReadOnly = True
        Me.colTen_phong.Visible = True
        Me.colTen_phong.VisibleIndex = 7
        Me.colTen_phong.Width = 46
        '
        'colHo_ten2
        '
        Me.colHo_ten2.Caption = "Giáo viên"
        Me.colHo_ten2.FieldName = "Ho_ten"
        Me.colHo_ten2.Name = "colHo_ten2"
        Me.colHo_ten2.OptionsColumn.ReadOnly = True
        Me.colHo_ten2.Visible = True
        Me.colHo_ten2.VisibleIndex = 8
        Me.colHo_ten2.Width = 70
        '
        'colHoc_lai
        '
        Me.colHoc_lai.Caption = "Học lại"
        Me.colHoc_lai.FieldName = "Hoc_lai"
        Me.colHoc_lai.Name = "colHoc_lai"
        Me.colHoc_lai.OptionsColumn.ReadOnly = True
        Me.colHoc_lai.Visible = True
        Me.colHoc_lai.VisibleIndex = 5
        Me.colHoc_lai.Width = 50
        '
        'colCon_trong
        '
        Me.colCon_trong.Caption = "Trống"
        Me.colCon_trong.FieldName = "Con_trong"
        Me.colCon_trong.Name = "colCon_trong"
        Me.colCon_trong.OptionsColumn.ReadOnly = True
        Me.colCon_trong.Visible = True
        Me.colCon_trong.VisibleIndex = 9
        Me.colCon_trong.Width = 50
        '
        'grcHocPhanDangKy
        '
        Me.grcHocPhanDangKy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcHocPhanDangKy.Location = New System.Drawing.Point(0, 34)
        Me.grcHocPhanDangKy.MainView = Me.grvHocPhanDangKy
        Me.grcHocPhanDangKy.Name = "grcHocPhanDangKy"
        Me.grcHocPhanDangKy.Size = New System.Drawing.Size(1126, 180)
        Me.grcHocPhanDangKy.TabIndex = 182
        Me.grcHocPhanDangKy.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvHocPhanDangKy})
        '
        'grvHocPhanDangKy
        '
        Me.grvHocPhanDangKy.Appearance.HeaderPanel.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.grvHocPhanDangKy.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvHocPhanDangKy.Appearance.Row.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.grvHocPhanDangKy.Appearance.Row.Options.UseFont = True
        Me.grvHocPhanDangKy.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon1, Me.colKy_hieu1, Me.colTen_mon1, Me.colTen_lop_tc1, Me.colSo_hoc_trinh1, Me.colHoc_lai1, Me.colThoi_gian1, Me.colTen_phong1, Me.colGiao_vien1, Me.colCon_trong1, Me.colHuy_dang_ky})
        Me.grvHocPhanDangKy.GridControl = Me.grcHocPhanDangKy
        Me.grvHocPhanDangKy.Name = "grvHocPhanDangKy"
        Me.grvHocPhanDangKy.OptionsSelection.MultiSelect = True
        Me.grvHocPhanDangKy.OptionsView.ShowAutoFilterRow = True
        Me.grvHocPhanDangKy.OptionsView.ShowGroupPanel = False
        '
        'colChon1
        '
        Me.colChon1.Caption = "Chọn"
        Me.colChon1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChon1.FieldName = "Chon"
        Me.colChon1.Name = "colChon1"
        Me.colChon1.OptionsColumn.FixedWidth = True
        Me.colChon1.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.colChon1.Visible = True
        Me.colChon1.VisibleIndex = 0
        Me.colChon1.Width = 50
        '
        'colKy_hieu1
        '
        Me.colKy_hieu1.Caption = "Mã học phần"
        Me.colKy_hieu1.FieldName = "Ky_hieu"
        Me.colKy_hieu1.Name = "colKy_hieu1"
        Me.colKy_hieu1.OptionsColumn.ReadOnly = True
        Me.colKy_hieu1.Visible = True
        Me.colKy_hieu1.VisibleIndex = 1
        Me.colKy_hieu1.Width = 87
        '
        'colTen_mon1
        '
        Me.colTen_mon1.Caption = "Tên học phần"
        Me.colTen_mon1.FieldName = "Ten_mon"
        Me.colTen_mon1.Name = "colTen_mon1"
        Me.colTen_mon1.OptionsColumn.ReadOnly = True
        Me.colTen_mon1.Visible = True
        Me.colTen_mon1.VisibleIndex = 2
        Me.colTen_mon1.Width = 245
        '
        'colTen_lop_tc1
        '
        Me.colTen_lop_tc1.Caption = "Tên lớp tín chỉ"
        Me.colTen_lop_tc1.FieldName = "Ten_lop_tc"
        Me.colTen_lop_tc1.Name = "colTen_lop_tc1"
        Me.colTen_lop_tc1.OptionsColumn.ReadOnly = True
        Me.colTen_lop_tc1.Visible = True
        Me.colTen_lop_tc1.VisibleIndex = 3
        Me.colTen_lop_tc1.Width = 111
        '
        'colSo_hoc_trinh1
        '
        Me.colSo_hoc_trinh1.Caption = "Số tín chỉ"
        Me.colSo_hoc_trinh1.FieldName = "So_tin_chi"
        Me.colSo_hoc_trinh1.Name = "colSo_hoc_trinh1"
        Me.colSo_hoc_trinh1.OptionsColumn.ReadOnly = True
        Me.colSo_hoc_trinh1.Visible = True
        Me.colSo_hoc_trinh1.VisibleIndex = 5
        Me.colSo_hoc_trinh1.Width = 45
        '
        'colHoc_lai1
        '
        Me.colHoc_lai1.Caption = "Học lại"
        Me.colHoc_lai1.FieldName = "Hoc_lai"
        Me.colHoc_lai1.Name = "colHoc_lai1"
        Me.colHoc_lai1.OptionsColumn.ReadOnly = True
        Me.colHoc_lai1.Visible = True
        Me.colHoc_lai1.VisibleIndex = 6
        Me.colHoc_lai1.Width = 45
        '
        'colThoi_gian1
        '
        Me.colThoi_gian1.Caption = "Thời gian"
        Me.colThoi_gian1.FieldName = "Thoi_gian"
        Me.colThoi_gian1.Name = "colThoi_gian1"
        Me.colThoi_gian1.OptionsColumn.ReadOnly = True
        Me.colThoi_gian1.Visible = True
        Me.colThoi_gian1.VisibleIndex = 7
        Me.colThoi_gian1.Width = 156
        '
        'colTen_phong1
        '
        Me.colTen_phong1.Caption = "Tên phòng"
        Me.colTen_phong1.FieldName = "Ten_phong"
        Me.colTen_phong1.Name = "colTen_phong1"
        Me.colTen_phong1.OptionsColumn.ReadOnly = True
        Me.colTen_phong1.Visible = True
        Me.colTen_phong1.VisibleIndex = 8
        Me.colTen_phong1.Width = 92
        '
        'colGiao_vien1
        '
        Me.colGiao_vien1.Caption = "Giáo viên"
        Me.colGiao_vien1.FieldName = "Ho_ten"
        Me.colGiao_vien1.Name = "colGiao_vien1"
        Me.colGiao_vien1.OptionsColumn.ReadOnly = True
        Me.colGiao_vien1.Visible = True
        Me.colGiao_vien1.VisibleIndex = 9
        Me.colGiao_vien1.Width = 83
        '
        'colCon_trong1
        '
        Me.colCon_trong1.Caption = "Trống"
        Me.colCon_trong1.FieldName = "Con_trong"
        Me.colCon_trong1.Name = "colCon_trong1"
        Me.colCon_trong1.OptionsColumn.ReadOnly = True
        Me.colCon_trong1.Visible = True
        Me.colCon_trong1.VisibleIndex = 10
        Me.colCon_trong1.Width = 79
        '
        'colHuy_dang_ky
        '
        Me.colHuy_dang_ky.Caption = "Hủy đăng ký"
        Me.colHuy_dang_ky.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colHuy_dang_ky.FieldName = "Huy_dang_ky"
        Me.colHuy_dang_ky.Name = "colHuy_dang_ky"
        Me.colHuy_dang_ky.Visible = True
        Me.colHuy_dang_ky.VisibleIndex = 4
        Me.colHuy_dang_ky.Width = 108
        '
        'lblSo_sv
        '
        Me.lblSo_sv.AutoSize = True
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lblSo_sv.Location = New System.Drawing.Point(99, 5)
        Me.lblSo_sv.Name = "lblSo_sv"
        Me.lblSo_sv.Size = New System.Drawing.Size(38, 13)
        Me.lblSo_sv.TabIndex = 183
        Me.lblSo_sv.Text = "Số SV:"
        '
        'btnDangKyTuDong
        '
        Me.btnDangKyTuDong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDangKyTuDong.ImageOptions.ImageIndex = 17
        Me.btnDangKyTuDong.ImageOptions.ImageList = Me.ImgMain
        Me.btnDangKyTuDong.Location = New System.Drawing.Point(727, 2)
        Me.btnDangKyTuDong.Name = "btnDangKyTuDong"
        Me.btnDangKyTuDong.Size = New System.Drawing.Size(120, 25)
        Me.btnDangKyTuDong.TabIndex = 174
        Me.btnDangKyTuDong.Text = "Đăng ký tự động"
        '
        'SplitContainerControlCacDanhSach
        '
        Me.SplitContainerControlCacDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlCacDanhSach.Horizontal = False
        Me.SplitContainerControlCacDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlCacDanhSach.Name = "SplitContainerControlCacDanhSach"
        '
        'SplitContainerControlCacDanhSach.Panel1
        '
        Me.SplitContainerControlCacDanhSach.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControlCacDanhSach.Panel1.Controls.Add(Me.lblSo_sv)
        Me.SplitContainerControlCacDanhSach.Panel1.Controls.Add(Me.cmbNgoai_ngu)
        Me.SplitContainerControlCacDanhSach.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainerControlCacDanhSach.Panel1.Controls.Add(Me.cbChon)
        Me.SplitContainerControlCacDanhSach.Panel1.Text = "Panel1"
        '
        'SplitContainerControlCacDanhSach.Panel2
        '
        Me.SplitContainerControlCacDanhSach.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControlCacDanhSach.Panel2.Text = "Panel2"
        Me.SplitContainerControlCacDanhSach.Size = New System.Drawing.Size(1126, 533)
        Me.SplitContainerControlCacDanhSach.SplitterPosition = 165
        Me.SplitContainerControlCacDanhSach.TabIndex = 184
        Me.SplitContainerControlCacDanhSach.Text = "SplitContainerControl1"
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
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.chkKiemTraCongNoTaiChinh)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.grcHocPhan)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.chkHienThiDungPhamVi)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.chkChonAllLop)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.cmdIn)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.btnDangKyTuDong)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.chkChonAllLopDaDangKy)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.grcHocPhanDangKy)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.lblSo_mon)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.btnDelete)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.lblSo_hoc_trinh)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.btnAdd)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.cmdClose)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1126, 358)
        Me.SplitContainerControl2.SplitterPosition = 139
        Me.SplitContainerControl2.TabIndex = 185
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'chkKiemTraCongNoTaiChinh
        '
        Me.chkKiemTraCongNoTaiChinh.AutoSize = True
        Me.chkKiemTraCongNoTaiChinh.BackColor = System.Drawing.Color.Transparent
        Me.chkKiemTraCongNoTaiChinh.Location = New System.Drawing.Point(285, 7)
        Me.chkKiemTraCongNoTaiChinh.Name = "chkKiemTraCongNoTaiChinh"
        Me.chkKiemTraCongNoTaiChinh.Size = New System.Drawing.Size(149, 17)
        Me.chkKiemTraCongNoTaiChinh.TabIndex = 184
        Me.chkKiemTraCongNoTaiChinh.Text = "Kiểm tra công nợ tài chính"
        Me.chkKiemTraCongNoTaiChinh.UseVisualStyleBackColor = False
        '
        'chkHienThiDungPhamVi
        '
        Me.chkHienThiDungPhamVi.AutoSize = True
        Me.chkHienThiDungPhamVi.BackColor = System.Drawing.Color.Transparent
        Me.chkHienThiDungPhamVi.Checked = True
        Me.chkHienThiDungPhamVi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHienThiDungPhamVi.Location = New System.Drawing.Point(102, 7)
        Me.chkHienThiDungPhamVi.Name = "chkHienThiDungPhamVi"
        Me.chkHienThiDungPhamVi.Size = New System.Drawing.Size(165, 17)
        Me.chkHienThiDungPhamVi.TabIndex = 151
        Me.chkHienThiDungPhamVi.Text = "Hiển thị các lớp đúng phạm vi"
        Me.chkHienThiDungPhamVi.UseVisualStyleBackColor = False
        '
        'chkChonAllLop
        '
        Me.chkChonAllLop.AutoSize = True
        Me.chkChonAllLop.BackColor = System.Drawing.Color.Transparent
        Me.chkChonAllLop.Location = New System.Drawing.Point(5, 7)
        Me.chkChonAllLop.Name = "chkChonAllLop"
        Me.chkChonAllLop.Size = New System.Drawing.Size(82, 17)
        Me.chkChonAllLop.TabIndex = 151
        Me.chkChonAllLop.Text = "Chọn tất cả"
        Me.chkChonAllLop.UseVisualStyleBackColor = False
        '
        'cmdIn
        '
        Me.cmdIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIn.DropDownControl = Me.PopupMenu1
        Me.cmdIn.ImageOptions.ImageIndex = 16
        Me.cmdIn.ImageOptions.ImageList = Me.ImgMain
        Me.cmdIn.Location = New System.Drawing.Point(629, 2)
        Me.cmdIn.Name = "cmdIn"
        Me.cmdIn.Size = New System.Drawing.Size(92, 25)
        Me.cmdIn.TabIndex = 183
        Me.cmdIn.Text = "In"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnKetQuaDangKyMonHocLopHanhChinh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKetQuaDuyetDangKyMonHoc)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnKetQuaDangKyMonHocLopHanhChinh
        '
        Me.btnKetQuaDangKyMonHocLopHanhChinh.Caption = "Kết quả đăng ký môn học lớp hành chính"
        Me.btnKetQuaDangKyMonHocLopHanhChinh.Id = 0
        Me.btnKetQuaDangKyMonHocLopHanhChinh.Name = "btnKetQuaDangKyMonHocLopHanhChinh"
        '
        'btnKetQuaDuyetDangKyMonHoc
        '
        Me.btnKetQuaDuyetDangKyMonHoc.Caption = "Kết quả đã duyệt đăng ký môn học lớp hành chính"
        Me.btnKetQuaDuyetDangKyMonHoc.Id = 1
        Me.btnKetQuaDuyetDangKyMonHoc.Name = "btnKetQuaDuyetDangKyMonHoc"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnKetQuaDangKyMonHocLopHanhChinh, Me.btnKetQuaDuyetDangKyMonHoc})
        Me.BarManager1.MaxItemId = 2
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1385, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 566)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1385, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 566)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1385, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 566)
        '
        'chkChonAllLopDaDangKy
        '
        Me.chkChonAllLopDaDangKy.AutoSize = True
        Me.chkChonAllLopDaDangKy.BackColor = System.Drawing.Color.Transparent
        Me.chkChonAllLopDaDangKy.Location = New System.Drawing.Point(5, 10)
        Me.chkChonAllLopDaDangKy.Name = "chkChonAllLopDaDangKy"
        Me.chkChonAllLopDaDangKy.Size = New System.Drawing.Size(82, 17)
        Me.chkChonAllLopDaDangKy.TabIndex = 151
        Me.chkChonAllLopDaDangKy.Text = "Chọn tất cả"
        Me.chkChonAllLopDaDangKy.UseVisualStyleBackColor = False
        '
        'SplitContainerCayThuMucCacDanhSach
        '
        Me.SplitContainerCayThuMucCacDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerCayThuMucCacDanhSach.Location = New System.Drawing.Point(0, 33)
        Me.SplitContainerCayThuMucCacDanhSach.Name = "SplitContainerCayThuMucCacDanhSach"
        '
        'SplitContainerCayThuMucCacDanhSach.Panel1
        '
        Me.SplitContainerCayThuMucCacDanhSach.Panel1.Controls.Add(Me.TreeViewLop1)
        Me.SplitContainerCayThuMucCacDanhSach.Panel1.Text = "Panel1"
        '
        'SplitContainerCayThuMucCacDanhSach.Panel2
        '
        Me.SplitContainerCayThuMucCacDanhSach.Panel2.Controls.Add(Me.SplitContainerControlCacDanhSach)
        Me.SplitContainerCayThuMucCacDanhSach.Panel2.Text = "Panel2"
        Me.SplitContainerCayThuMucCacDanhSach.Size = New System.Drawing.Size(1385, 533)
        Me.SplitContainerCayThuMucCacDanhSach.SplitterPosition = 249
        Me.SplitContainerCayThuMucCacDanhSach.TabIndex = 189
        '
        'lorlaVia_DangKyLopHocPhanTinChiChoNhieu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1385, 566)
        Me.Controls.Add(Me.SplitContainerCayThuMucCacDanhSach)
        Me.Controls.Add(Me.EssToolBarTC1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.KeyPreview = True
        Me.Name = "lorlaVia_DangKyLopHocPhanTinChiChoNhieu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DANG KY LOP TIN CHI CHO LOP"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcHocPhanDangKy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvHocPhanDangKy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControlCacDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlCacDanhSach.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerCayThuMucCacDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerCayThuMucCacDanhSach.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSo_mon As System.Windows.Forms.Label
    Friend WithEvents lblSo_hoc_trinh As System.Windows.Forms.Label
    Friend WithEvents cbChon As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbNgoai_ngu As System.Windows.Forms.ComboBox
    Friend WithEvents TreeViewLop1 As PLANMAN.TreeViewLopHanhChinhWithCheckbox
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EssToolBarTC1 As ESSToolBarTC
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colChon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMa_sv As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHo_ten As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcHocPhan As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvHocPhan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colChon2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKy_hieu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_mon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_lop_tc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_hoc_trinh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThoi_gian As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_phong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHo_ten2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoc_lai As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCon_trong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcHocPhanDangKy As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvHocPhanDangKy As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colChon1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoc_lai1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKy_hieu1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_mon1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_hoc_trinh1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_lop_tc1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThoi_gian1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGiao_vien1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_phong1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCon_trong1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents btnDangKyTuDong As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SplitContainerControlCacDanhSach As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents cmdIn As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnKetQuaDangKyMonHocLopHanhChinh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnKetQuaDuyetDangKyMonHoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkHienThiDungPhamVi As System.Windows.Forms.CheckBox
    Friend WithEvents chkChonAllLop As System.Windows.Forms.CheckBox
    Friend WithEvents chkChonAllLopDaDangKy As System.Windows.Forms.CheckBox
    Friend WithEvents colHuy_dang_ky As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SplitContainerCayThuMucCacDanhSach As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents colTen_he_khac As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_nganh_khac As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkKiemTraCongNoTaiChinh As System.Windows.Forms.CheckBox
End Class
