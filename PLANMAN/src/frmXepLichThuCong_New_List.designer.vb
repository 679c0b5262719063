Partial Class frmXepLichThuCong_New_List
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXepLichThuCong_New_List))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.RepositoryItemMemoEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(waitForm), True, True)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnThem = New System.Windows.Forms.ToolStripButton()
        Me.btnXoa = New System.Windows.Forms.ToolStripButton()
        Me.btnLichHocMon = New System.Windows.Forms.ToolStripButton()
        Me.btnSaoChep = New System.Windows.Forms.ToolStripButton()
        Me.btnAuto = New System.Windows.Forms.ToolStripButton()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.grcSuKien = New DevExpress.XtraGrid.GridControl()
        Me.grvSuKien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTenLop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGiaoVien = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBuoiSo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhongHoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colID_cb_sk = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_phong_sk = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn62 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCaHoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn77 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn78 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn79 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn83 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcTKB = New DevExpress.XtraGrid.GridControl()
        Me.grvTKB = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn80 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn55 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn56 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn57 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn58 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn59 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn60 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn81 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn63 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn64 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn65 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn66 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn67 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn68 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn82 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn69 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn70 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn71 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn72 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn73 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn74 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn75 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.gridBand8 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colT8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.ckGiaoVienBoMon = New System.Windows.Forms.CheckBox()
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
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmbTuanHienTai = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ttTKB = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbKhoaHoc = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbChuyenNganh = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbHe = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbKhoa = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SplitContainerControl_Main = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControlLich_PhamVi = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControlLop_LichHoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.cmbReUndo = New System.Windows.Forms.ComboBox()
        Me.cmbUndo = New System.Windows.Forms.ComboBox()
        Me.btn_Redo = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_Undo = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDown = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUp = New DevExpress.XtraEditors.SimpleButton()
        Me.chkCheckAll = New System.Windows.Forms.CheckBox()
        Me.ckPhamVi = New System.Windows.Forms.CheckBox()
        Me.btnRight = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLeft = New DevExpress.XtraEditors.SimpleButton()
        Me.chkCheckDieuKienPhamVi = New System.Windows.Forms.CheckBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.SplitContainerControlGiaoVien_PhongHoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tabLichBan1Phong = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.txtTenToaNha = New System.Windows.Forms.TextBox()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnGoiY = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSo_phong = New System.Windows.Forms.TextBox()
        Me.grcLichBanCua1Phong = New DevExpress.XtraGrid.GridControl()
        Me.grvLichBanCua1Phong = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemMemoEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.ckTheoBuoiHoc = New System.Windows.Forms.CheckBox()
        Me.ckSucChua = New System.Windows.Forms.CheckBox()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnMnNgatSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnThemSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnXoaSuKien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSaoChepSuKienLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMnLichPhanBo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraLichTrong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraTrungLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraLopChuaXepLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraGiaoVienDayKhacCoSo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKiemTraLichTrungNgayNghiLe = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKhoaLich = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMoKhoa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatLichRaExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatLichTuExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBackup = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRetore = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuayVeTruoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnReUndo = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.luLop = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEditLopGoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn84 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn85 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn86 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn87 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcLichDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLichDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl_Main.SuspendLayout()
        CType(Me.SplitContainerControlLich_PhamVi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlLich_PhamVi.SuspendLayout()
        CType(Me.SplitContainerControlLop_LichHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlLop_LichHoc.SuspendLayout()
        CType(Me.SplitContainerControlGiaoVien_PhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlGiaoVien_PhongHoc.SuspendLayout()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.tabLichBan1Phong.SuspendLayout()
        CType(Me.grcLichBanCua1Phong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLichBanCua1Phong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage2.SuspendLayout()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemMemoEdit
        '
        Me.RepositoryItemMemoEdit.Name = "RepositoryItemMemoEdit"
        '
        'SplashScreenManager
        '
        Me.SplashScreenManager.ClosingDelay = 500
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnThem, Me.btnXoa, Me.btnLichHocMon, Me.btnSaoChep, Me.btnAuto, Me.btnThoat})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1370, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnThem
        '
        Me.btnThem.Image = My.Resources.Resources.Add
        Me.btnThem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThem.Name = "btnThem"
        Me.btnThem.Size = New System.Drawing.Size(57, 22)
        Me.btnThem.Text = "Thêm"
        '
        'btnXoa
        '
        Me.btnXoa.Image = My.Resources.Resources.Delete
        Me.btnXoa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.Size = New System.Drawing.Size(47, 22)
        Me.btnXoa.Text = "Xóa"
        '
        'btnLichHocMon
        '
        Me.btnLichHocMon.Image = My.Resources.Resources.KeHoachVaTKB
        Me.btnLichHocMon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLichHocMon.Name = "btnLichHocMon"
        Me.btnLichHocMon.Size = New System.Drawing.Size(96, 22)
        Me.btnLichHocMon.Text = "Lịch phân bố"
        Me.btnLichHocMon.ToolTipText = "Lịch phân bố của môn lý thuyết"
        '
        'btnSaoChep
        '
        Me.btnSaoChep.Image = My.Resources.Resources.RaTruong
        Me.btnSaoChep.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaoChep.Name = "btnSaoChep"
        Me.btnSaoChep.Size = New System.Drawing.Size(75, 22)
        Me.btnSaoChep.Text = "Sao chép"
        '
        'btnAuto
        '
        Me.btnAuto.Image = My.Resources.Resources.KiemTraKetNoi
        Me.btnAuto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(92, 22)
        Me.btnAuto.Text = "Xếp tự động"
        Me.btnAuto.ToolTipText = "Xếp tự động"
        Me.btnAuto.Visible = False
        '
        'btnThoat
        '
        Me.btnThoat.Image = CType(resources.GetObject("btnThoat.Image"), System.Drawing.Image)
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(57, 22)
        Me.btnThoat.Text = "Thoát"
        '
        'grcSuKien
        '
        Me.grcSuKien.AllowDrop = True
        Me.grcSuKien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcSuKien.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grcSuKien.EmbeddedNavigator.Appearance.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.grcSuKien.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.grcSuKien.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grcSuKien.Location = New System.Drawing.Point(0, 0)
        Me.grcSuKien.MainView = Me.grvSuKien
        Me.grcSuKien.Name = "grcSuKien"
        Me.grcSuKien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1})
        Me.grcSuKien.Size = New System.Drawing.Size(634, 271)
        Me.grcSuKien.TabIndex = 0
        Me.grcSuKien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvSuKien})
        '
        'grvSuKien
        '
        Me.grvSuKien.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grvSuKien.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.grvSuKien.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvSuKien.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.grvSuKien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn26, Me.colTenLop, Me.colGiaoVien, Me.GridColumn10, Me.colBuoiSo, Me.colPhongHoc, Me.GridColumn11, Me.GridColumn28, Me.GridColumn31, Me.GridColumn3, Me.GridColumn12, Me.GridColumn27, Me.GridColumn39, Me.colID_cb_sk, Me.colID_phong_sk, Me.GridColumn41, Me.GridColumn62, Me.colCaHoc, Me.GridColumn77, Me.GridColumn78, Me.GridColumn79, Me.GridColumn83})
        Me.grvSuKien.GridControl = Me.grcSuKien
        Me.grvSuKien.GroupCount = 1
        Me.grvSuKien.Name = "grvSuKien"
        Me.grvSuKien.OptionsView.AllowCellMerge = True
        Me.grvSuKien.OptionsView.RowAutoHeight = True
        Me.grvSuKien.OptionsView.ShowAutoFilterRow = True
        Me.grvSuKien.OptionsView.ShowGroupPanel = False
        Me.grvSuKien.OptionsView.ShowViewCaption = True
        Me.grvSuKien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn26, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvSuKien.ViewCaption = " "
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
        Me.GridColumn26.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn26.AppearanceCell.Options.UseFont = True
        Me.GridColumn26.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn26.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridColumn26.Caption = "Tên môn"
        Me.GridColumn26.ColumnEdit = Me.RepositoryItemMemoEdit
        Me.GridColumn26.FieldName = "Ten_mon"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn26.Tag = "ID_lop_tc"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 0
        '
        'colTenLop
        '
        Me.colTenLop.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colTenLop.AppearanceCell.Options.UseFont = True
        Me.colTenLop.Caption = "Tên lớp tín chỉ"
        Me.colTenLop.FieldName = "Ten_lop_tc"
        Me.colTenLop.Name = "colTenLop"
        Me.colTenLop.OptionsColumn.AllowEdit = False
        Me.colTenLop.Tag = ""
        Me.colTenLop.Visible = True
        Me.colTenLop.VisibleIndex = 3
        Me.colTenLop.Width = 60
        '
        'colGiaoVien
        '
        Me.colGiaoVien.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colGiaoVien.AppearanceCell.Options.UseFont = True
        Me.colGiaoVien.Caption = "Giáo viên"
        Me.colGiaoVien.ColumnEdit = Me.RepositoryItemMemoEdit
        Me.colGiaoVien.FieldName = "Ho_ten"
        Me.colGiaoVien.Name = "colGiaoVien"
        Me.colGiaoVien.OptionsColumn.AllowEdit = False
        Me.colGiaoVien.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colGiaoVien.Visible = True
        Me.colGiaoVien.VisibleIndex = 8
        Me.colGiaoVien.Width = 65
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.Caption = "Số tiết"
        Me.GridColumn10.FieldName = "So_tiet"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 9
        Me.GridColumn10.Width = 65
        '
        'colBuoiSo
        '
        Me.colBuoiSo.Caption = "Buổi số"
        Me.colBuoiSo.FieldName = "Buoi_hoc"
        Me.colBuoiSo.Name = "colBuoiSo"
        Me.colBuoiSo.OptionsColumn.AllowEdit = False
        Me.colBuoiSo.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colBuoiSo.Visible = True
        Me.colBuoiSo.VisibleIndex = 6
        Me.colBuoiSo.Width = 62
        '
        'colPhongHoc
        '
        Me.colPhongHoc.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colPhongHoc.AppearanceCell.Options.UseFont = True
        Me.colPhongHoc.Caption = "Phòng học"
        Me.colPhongHoc.ColumnEdit = Me.RepositoryItemMemoEdit
        Me.colPhongHoc.FieldName = "So_phong"
        Me.colPhongHoc.Name = "colPhongHoc"
        Me.colPhongHoc.OptionsColumn.AllowEdit = False
        Me.colPhongHoc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPhongHoc.Visible = True
        Me.colPhongHoc.VisibleIndex = 11
        Me.colPhongHoc.Width = 65
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.Caption = "TT"
        Me.GridColumn11.FieldName = "Tu_tuan"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn11.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 14
        Me.GridColumn11.Width = 65
        '
        'GridColumn28
        '
        Me.GridColumn28.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn28.AppearanceCell.Options.UseFont = True
        Me.GridColumn28.Caption = "ĐT"
        Me.GridColumn28.FieldName = "Den_tuan"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn28.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 15
        Me.GridColumn28.Width = 65
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Tuần học"
        Me.GridColumn31.FieldName = "Dang_hoc"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Thứ"
        Me.GridColumn3.FieldName = "Thu"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 12
        Me.GridColumn3.Width = 65
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Tiết"
        Me.GridColumn12.FieldName = "Tiet"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn12.OptionsColumn.ReadOnly = True
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 13
        Me.GridColumn12.Width = 65
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceCell.ForeColor = System.Drawing.Color.Red
        Me.GridColumn27.AppearanceCell.Options.UseForeColor = True
        Me.GridColumn27.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn27.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn27.Caption = "Nhóm TC "
        Me.GridColumn27.FieldName = "Nhom_tu_chon"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.AllowEdit = False
        Me.GridColumn27.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn27.OptionsColumn.ReadOnly = True
        Me.GridColumn27.Tag = "ID_lop_tc"
        Me.GridColumn27.Width = 71
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "Phân bổ"
        Me.GridColumn39.ColumnEdit = Me.RepositoryItemButtonEdit1
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 16
        Me.GridColumn39.Width = 125
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colID_cb_sk
        '
        Me.colID_cb_sk.Caption = "ID_cb"
        Me.colID_cb_sk.FieldName = "ID_cb"
        Me.colID_cb_sk.Name = "colID_cb_sk"
        Me.colID_cb_sk.OptionsColumn.AllowEdit = False
        Me.colID_cb_sk.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colID_cb_sk.OptionsColumn.ReadOnly = True
        '
        'colID_phong_sk
        '
        Me.colID_phong_sk.Caption = "ID_phong"
        Me.colID_phong_sk.FieldName = "ID_phong"
        Me.colID_phong_sk.Name = "colID_phong_sk"
        Me.colID_phong_sk.OptionsColumn.AllowEdit = False
        Me.colID_phong_sk.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colID_phong_sk.OptionsColumn.ReadOnly = True
        '
        'GridColumn41
        '
        Me.GridColumn41.Caption = "Loại"
        Me.GridColumn41.FieldName = "Loai_lop"
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Tag = "Loai_lop"
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 2
        Me.GridColumn41.Width = 28
        '
        'GridColumn62
        '
        Me.GridColumn62.Caption = "Mã cb"
        Me.GridColumn62.FieldName = "Ma_cb"
        Me.GridColumn62.Name = "GridColumn62"
        Me.GridColumn62.OptionsColumn.AllowEdit = False
        Me.GridColumn62.Tag = "Ma_cb"
        Me.GridColumn62.Visible = True
        Me.GridColumn62.VisibleIndex = 7
        Me.GridColumn62.Width = 33
        '
        'colCaHoc
        '
        Me.colCaHoc.Caption = "Ca học"
        Me.colCaHoc.FieldName = "Ca_hoc"
        Me.colCaHoc.Name = "colCaHoc"
        Me.colCaHoc.OptionsColumn.AllowEdit = False
        Me.colCaHoc.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.colCaHoc.Tag = "ID_lop_tc"
        Me.colCaHoc.Visible = True
        Me.colCaHoc.VisibleIndex = 5
        Me.colCaHoc.Width = 63
        '
        'GridColumn77
        '
        Me.GridColumn77.Caption = "Đã xếp"
        Me.GridColumn77.FieldName = "So_tiet_da_xep"
        Me.GridColumn77.Name = "GridColumn77"
        Me.GridColumn77.OptionsColumn.AllowEdit = False
        Me.GridColumn77.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn77.Tag = "ID_lop_tc"
        Me.GridColumn77.Visible = True
        Me.GridColumn77.VisibleIndex = 10
        Me.GridColumn77.Width = 63
        '
        'GridColumn78
        '
        Me.GridColumn78.Caption = "Chọn"
        Me.GridColumn78.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn78.FieldName = "Chon"
        Me.GridColumn78.Name = "GridColumn78"
        Me.GridColumn78.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn78.Visible = True
        Me.GridColumn78.VisibleIndex = 0
        Me.GridColumn78.Width = 41
        '
        'GridColumn79
        '
        Me.GridColumn79.Caption = "Khóa"
        Me.GridColumn79.FieldName = "Locked"
        Me.GridColumn79.Name = "GridColumn79"
        Me.GridColumn79.OptionsColumn.AllowEdit = False
        Me.GridColumn79.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn79.OptionsColumn.ReadOnly = True
        Me.GridColumn79.Visible = True
        Me.GridColumn79.VisibleIndex = 1
        Me.GridColumn79.Width = 34
        '
        'GridColumn83
        '
        Me.GridColumn83.Caption = "Sĩ số"
        Me.GridColumn83.FieldName = "Si_so"
        Me.GridColumn83.Name = "GridColumn83"
        Me.GridColumn83.OptionsColumn.AllowEdit = False
        Me.GridColumn83.Tag = "ID_lop_tc"
        Me.GridColumn83.Visible = True
        Me.GridColumn83.VisibleIndex = 4
        Me.GridColumn83.Width = 38
        '
        'grcTKB
        '
        Me.grcTKB.AllowDrop = True
        Me.grcTKB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcTKB.Location = New System.Drawing.Point(-5, 0)
        Me.grcTKB.MainView = Me.grvTKB
        Me.grcTKB.Name = "grcTKB"
        Me.grcTKB.Size = New System.Drawing.Size(359, 271)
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
        Me.grvTKB.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn2, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn40, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn80, Me.GridColumn55, Me.GridColumn56, Me.GridColumn57, Me.GridColumn58, Me.GridColumn59, Me.GridColumn60, Me.GridColumn81, Me.GridColumn63, Me.GridColumn64, Me.GridColumn65, Me.GridColumn66, Me.GridColumn67, Me.GridColumn68, Me.GridColumn82, Me.GridColumn69, Me.GridColumn70, Me.GridColumn71, Me.GridColumn72, Me.GridColumn73, Me.GridColumn74, Me.GridColumn75})
        Me.grvTKB.GridControl = Me.grcTKB
        Me.grvTKB.Name = "grvTKB"
        Me.grvTKB.OptionsBehavior.Editable = False
        Me.grvTKB.OptionsView.ShowGroupPanel = False
        Me.grvTKB.OptionsView.ShowViewCaption = True
        Me.grvTKB.RowHeight = 25
        Me.grvTKB.ViewCaption = " "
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
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Chủ nhật"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.FieldName = "Thu_6"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "2"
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
        Me.GridColumn14.Caption = "3"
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
        Me.GridColumn15.Caption = "4"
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
        Me.GridColumn16.Caption = "5"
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
        Me.GridColumn17.Caption = "6"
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
        Me.GridColumn18.Caption = "7"
        Me.GridColumn18.FieldName = "Thu_5_show"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 6
        '
        'GridColumn40
        '
        Me.GridColumn40.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn40.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn40.Caption = "CN"
        Me.GridColumn40.FieldName = "Thu_6_show"
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 7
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
        Me.GridColumn20.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn20.FieldName = "Thu_0_checktiet"
        Me.GridColumn20.Name = "GridColumn20"
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "GridColumn21"
        Me.GridColumn21.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn21.FieldName = "Thu_1_checktiet"
        Me.GridColumn21.Name = "GridColumn21"
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "GridColumn22"
        Me.GridColumn22.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn22.FieldName = "Thu_2_checktiet"
        Me.GridColumn22.Name = "GridColumn22"
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "GridColumn23"
        Me.GridColumn23.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn23.FieldName = "Thu_3_checktiet"
        Me.GridColumn23.Name = "GridColumn23"
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "GridColumn24"
        Me.GridColumn24.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn24.FieldName = "Thu_4_checktiet"
        Me.GridColumn24.Name = "GridColumn24"
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "GridColumn25"
        Me.GridColumn25.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn25.FieldName = "Thu_5_checktiet"
        Me.GridColumn25.Name = "GridColumn25"
        '
        'GridColumn80
        '
        Me.GridColumn80.Caption = "GridColumn80"
        Me.GridColumn80.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn80.FieldName = "Thu_6_checktiet"
        Me.GridColumn80.Name = "GridColumn80"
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
        'GridColumn81
        '
        Me.GridColumn81.Caption = "GridColumn81"
        Me.GridColumn81.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn81.FieldName = "Thu_6_checkphong"
        Me.GridColumn81.Name = "GridColumn81"
        '
        'GridColumn63
        '
        Me.GridColumn63.Caption = "GridColumn63"
        Me.GridColumn63.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn63.FieldName = "Thu_0_checkngaynghi"
        Me.GridColumn63.Name = "GridColumn63"
        '
        'GridColumn64
        '
        Me.GridColumn64.Caption = "GridColumn64"
        Me.GridColumn64.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn64.FieldName = "Thu_1_checkngaynghi"
        Me.GridColumn64.Name = "GridColumn64"
        '
        'GridColumn65
        '
        Me.GridColumn65.Caption = "GridColumn65"
        Me.GridColumn65.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn65.FieldName = "Thu_2_checkngaynghi"
        Me.GridColumn65.Name = "GridColumn65"
        '
        'GridColumn66
        '
        Me.GridColumn66.Caption = "GridColumn66"
        Me.GridColumn66.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn66.FieldName = "Thu_3_checkngaynghi"
        Me.GridColumn66.Name = "GridColumn66"
        '
        'GridColumn67
        '
        Me.GridColumn67.Caption = "GridColumn67"
        Me.GridColumn67.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn67.FieldName = "Thu_4_checkngaynghi"
        Me.GridColumn67.Name = "GridColumn67"
        '
        'GridColumn68
        '
        Me.GridColumn68.Caption = "GridColumn68"
        Me.GridColumn68.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn68.FieldName = "Thu_5_checkngaynghi"
        Me.GridColumn68.Name = "GridColumn68"
        '
        'GridColumn82
        '
        Me.GridColumn82.Caption = "GridColumn82"
        Me.GridColumn82.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn82.FieldName = "Thu_6_checkngaynghi"
        Me.GridColumn82.Name = "GridColumn82"
        '
        'GridColumn69
        '
        Me.GridColumn69.Caption = "GridColumn69"
        Me.GridColumn69.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn69.FieldName = "Thu_0_checkphamvi"
        Me.GridColumn69.Name = "GridColumn69"
        '
        'GridColumn70
        '
        Me.GridColumn70.Caption = "GridColumn70"
        Me.GridColumn70.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn70.FieldName = "Thu_1_checkphamvi"
        Me.GridColumn70.Name = "GridColumn70"
        '
        'GridColumn71
        '
        Me.GridColumn71.Caption = "GridColumn71"
        Me.GridColumn71.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn71.FieldName = "Thu_2_checkphamvi"
        Me.GridColumn71.Name = "GridColumn71"
        '
        'GridColumn72
        '
        Me.GridColumn72.Caption = "GridColumn72"
        Me.GridColumn72.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn72.FieldName = "Thu_3_checkphamvi"
        Me.GridColumn72.Name = "GridColumn72"
        '
        'GridColumn73
        '
        Me.GridColumn73.Caption = "GridColumn73"
        Me.GridColumn73.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn73.FieldName = "Thu_4_checkphamvi"
        Me.GridColumn73.Name = "GridColumn73"
        '
        'GridColumn74
        '
        Me.GridColumn74.Caption = "GridColumn74"
        Me.GridColumn74.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn74.FieldName = "Thu_5_checkphamvi"
        Me.GridColumn74.Name = "GridColumn74"
        '
        'GridColumn75
        '
        Me.GridColumn75.Caption = "GridColumn75"
        Me.GridColumn75.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn75.FieldName = "Thu_6_checkphamvi"
        Me.GridColumn75.Name = "GridColumn75"
        '
        'grcLichDaoTao
        '
        Me.grcLichDaoTao.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.RelationName = "Level1"
        Me.grcLichDaoTao.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grcLichDaoTao.Location = New System.Drawing.Point(0, 0)
        Me.grcLichDaoTao.MainView = Me.grvLichDaoTao
        Me.grcLichDaoTao.Name = "grcLichDaoTao"
        Me.grcLichDaoTao.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit3})
        Me.grcLichDaoTao.Size = New System.Drawing.Size(1007, 273)
        Me.grcLichDaoTao.TabIndex = 2
        Me.grcLichDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLichDaoTao})
        '
        'grvLichDaoTao
        '
        Me.grvLichDaoTao.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.gridBand7, Me.GridBand1, Me.gridBand2, Me.gridBand3, Me.gridBand4, Me.gridBand5, Me.gridBand6, Me.gridBand8})
        Me.grvLichDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colT2, Me.colT3, Me.colT4, Me.colT5, Me.colT6, Me.colT7, Me.colT8, Me.GridColumn42, Me.GridColumn43, Me.GridColumn44, Me.GridColumn52, Me.GridColumn53, Me.GridColumn54, Me.BandedGridColumn2, Me.GridColumn61, Me.BandedGridColumn1})
        Me.grvLichDaoTao.GridControl = Me.grcLichDaoTao
        Me.grvLichDaoTao.Name = "grvLichDaoTao"
        Me.grvLichDaoTao.OptionsBehavior.Editable = False
        Me.grvLichDaoTao.OptionsView.AllowCellMerge = True
        Me.grvLichDaoTao.OptionsView.RowAutoHeight = True
        Me.grvLichDaoTao.OptionsView.ShowGroupPanel = False
        Me.grvLichDaoTao.OptionsView.ShowViewCaption = True
        Me.grvLichDaoTao.ViewCaption = "LỊCH ĐÃ XẾP TRONG CÙNG PHẠM VI"
        Me.grvLichDaoTao.ViewCaptionHeight = 25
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
        'gridBand8
        '
        Me.gridBand8.Caption = "T8"
        Me.gridBand8.Columns.Add(Me.colT8)
        Me.gridBand8.Name = "gridBand8"
        Me.gridBand8.VisibleIndex = 7
        Me.gridBand8.Width = 75
        '
        'colT8
        '
        Me.colT8.AppearanceCell.Options.UseTextOptions = True
        Me.colT8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colT8.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colT8.Caption = " "
        Me.colT8.ColumnEdit = Me.RepositoryItemMemoEdit3
        Me.colT8.FieldName = "Thu_6"
        Me.colT8.Name = "colT8"
        Me.colT8.Visible = True
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.Caption = "T8_hide"
        Me.BandedGridColumn2.FieldName = "Thu_6_hide"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "isFocused"
        Me.BandedGridColumn1.FieldName = "isFocused"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        '
        'ckGiaoVienBoMon
        '
        Me.ckGiaoVienBoMon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckGiaoVienBoMon.AutoSize = True
        Me.ckGiaoVienBoMon.Checked = True
        Me.ckGiaoVienBoMon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckGiaoVienBoMon.Location = New System.Drawing.Point(227, 5)
        Me.ckGiaoVienBoMon.Name = "ckGiaoVienBoMon"
        Me.ckGiaoVienBoMon.Size = New System.Drawing.Size(125, 17)
        Me.ckGiaoVienBoMon.TabIndex = 8
        Me.ckGiaoVienBoMon.Text = "Hiển thị theo bộ môn"
        Me.ckGiaoVienBoMon.UseVisualStyleBackColor = True
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit2})
        Me.grcGiaoVien.Size = New System.Drawing.Size(353, 218)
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
        Me.grvGiaoVien.ViewCaption = " "
        '
        'GridColumn32
        '
        Me.GridColumn32.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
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
        Me.GridColumn33.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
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
        Me.GridColumn34.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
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
        Me.GridColumn35.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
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
        Me.GridColumn36.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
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
        Me.GridColumn37.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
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
        Me.colHo_ten.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colHo_ten.AppearanceCell.Options.UseFont = True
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
        Me.colMa_gv.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.colMa_gv.AppearanceCell.Options.UseFont = True
        Me.colMa_gv.Caption = "Mã cb"
        Me.colMa_gv.FieldName = "Ma_cb"
        Me.colMa_gv.Name = "colMa_gv"
        Me.colMa_gv.Visible = True
        Me.colMa_gv.VisibleIndex = 0
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn30.AppearanceCell.Options.UseFont = True
        Me.GridColumn30.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn30.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn30.Caption = "CN"
        Me.GridColumn30.FieldName = "T.6"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 8
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit1})
        Me.grcPhongHoc.Size = New System.Drawing.Size(353, 325)
        Me.grcPhongHoc.TabIndex = 3
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Appearance.SelectedRow.BackColor = System.Drawing.Color.Transparent
        Me.grvPhongHoc.Appearance.SelectedRow.BackColor2 = System.Drawing.Color.Transparent
        Me.grvPhongHoc.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grvPhongHoc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn45, Me.GridColumn46, Me.GridColumn47, Me.GridColumn48, Me.GridColumn49, Me.GridColumn50, Me.GridColumn29, Me.GridColumn51, Me.GridColumn38})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsView.RowAutoHeight = True
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        Me.grvPhongHoc.OptionsView.ShowViewCaption = True
        Me.grvPhongHoc.ViewCaption = " "
        '
        'GridColumn45
        '
        Me.GridColumn45.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn45.AppearanceCell.Options.UseFont = True
        Me.GridColumn45.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn45.Caption = "2"
        Me.GridColumn45.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn45.FieldName = "T.0"
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.OptionsColumn.AllowEdit = False
        Me.GridColumn45.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 2
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'GridColumn46
        '
        Me.GridColumn46.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn46.AppearanceCell.Options.UseFont = True
        Me.GridColumn46.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn46.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn46.Caption = "3"
        Me.GridColumn46.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn46.FieldName = "T.1"
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.OptionsColumn.AllowEdit = False
        Me.GridColumn46.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 3
        '
        'GridColumn47
        '
        Me.GridColumn47.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn47.AppearanceCell.Options.UseFont = True
        Me.GridColumn47.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn47.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn47.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn47.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn47.Caption = "4"
        Me.GridColumn47.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn47.FieldName = "T.2"
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.OptionsColumn.AllowEdit = False
        Me.GridColumn47.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 4
        '
        'GridColumn48
        '
        Me.GridColumn48.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn48.AppearanceCell.Options.UseFont = True
        Me.GridColumn48.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn48.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn48.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn48.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn48.Caption = "5"
        Me.GridColumn48.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn48.FieldName = "T.3"
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.OptionsColumn.AllowEdit = False
        Me.GridColumn48.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 5
        '
        'GridColumn49
        '
        Me.GridColumn49.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn49.AppearanceCell.Options.UseFont = True
        Me.GridColumn49.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn49.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn49.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn49.Caption = "6"
        Me.GridColumn49.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn49.FieldName = "T.4"
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.OptionsColumn.AllowEdit = False
        Me.GridColumn49.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn49.Visible = True
        Me.GridColumn49.VisibleIndex = 6
        '
        'GridColumn50
        '
        Me.GridColumn50.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn50.AppearanceCell.Options.UseFont = True
        Me.GridColumn50.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn50.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn50.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn50.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn50.Caption = "7"
        Me.GridColumn50.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn50.FieldName = "T.5"
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.OptionsColumn.AllowEdit = False
        Me.GridColumn50.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn50.Visible = True
        Me.GridColumn50.VisibleIndex = 7
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn29.AppearanceCell.Options.UseFont = True
        Me.GridColumn29.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn29.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn29.Caption = "CN"
        Me.GridColumn29.FieldName = "T.6"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.OptionsColumn.AllowEdit = False
        Me.GridColumn29.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        '
        'GridColumn51
        '
        Me.GridColumn51.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GridColumn51.AppearanceCell.Options.UseFont = True
        Me.GridColumn51.Caption = "Phòng học"
        Me.GridColumn51.FieldName = "So_phong"
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.OptionsColumn.AllowEdit = False
        Me.GridColumn51.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 0
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "Cặp tiết"
        Me.GridColumn38.FieldName = "Cap_tiet"
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 1
        '
        'cmbTuanHienTai
        '
        Me.cmbTuanHienTai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTuanHienTai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuanHienTai.Enabled = False
        Me.cmbTuanHienTai.FormattingEnabled = True
        Me.cmbTuanHienTai.Location = New System.Drawing.Point(468, 0)
        Me.cmbTuanHienTai.Name = "cmbTuanHienTai"
        Me.cmbTuanHienTai.Size = New System.Drawing.Size(72, 23)
        Me.cmbTuanHienTai.TabIndex = 6
        Me.cmbTuanHienTai.Visible = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(465, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 15)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Tuần hiện tại:"
        Me.Label11.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(1182, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 15)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Lớp:"
        '
        'cmbKhoaHoc
        '
        Me.cmbKhoaHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoaHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbKhoaHoc.FormattingEnabled = True
        Me.cmbKhoaHoc.Location = New System.Drawing.Point(1118, 2)
        Me.cmbKhoaHoc.Name = "cmbKhoaHoc"
        Me.cmbKhoaHoc.Size = New System.Drawing.Size(64, 21)
        Me.cmbKhoaHoc.TabIndex = 99
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(1081, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 15)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Khóa:"
        '
        'cmbChuyenNganh
        '
        Me.cmbChuyenNganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChuyenNganh.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbChuyenNganh.FormattingEnabled = True
        Me.cmbChuyenNganh.Location = New System.Drawing.Point(941, 2)
        Me.cmbChuyenNganh.Name = "cmbChuyenNganh"
        Me.cmbChuyenNganh.Size = New System.Drawing.Size(140, 21)
        Me.cmbChuyenNganh.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(883, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 15)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "C.Ngành:"
        '
        'cmbHe
        '
        Me.cmbHe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHe.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbHe.FormattingEnabled = True
        Me.cmbHe.Location = New System.Drawing.Point(498, 1)
        Me.cmbHe.Name = "cmbHe"
        Me.cmbHe.Size = New System.Drawing.Size(182, 21)
        Me.cmbHe.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(452, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 15)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Tên hệ:"
        '
        'cmbKhoa
        '
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbKhoa.FormattingEnabled = True
        Me.cmbKhoa.Location = New System.Drawing.Point(715, 1)
        Me.cmbKhoa.Name = "cmbKhoa"
        Me.cmbKhoa.Size = New System.Drawing.Size(168, 21)
        Me.cmbKhoa.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(678, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 15)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Khoa:"
        '
        'SplitContainerControl_Main
        '
        Me.SplitContainerControl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl_Main.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl_Main.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainerControl_Main.Name = "SplitContainerControl_Main"
        '
        'SplitContainerControl_Main.Panel1
        '
        Me.SplitContainerControl_Main.Panel1.Controls.Add(Me.SplitContainerControlLich_PhamVi)
        Me.SplitContainerControl_Main.Panel1.Text = "Panel1"
        '
        'SplitContainerControl_Main.Panel2
        '
        Me.SplitContainerControl_Main.Panel2.Controls.Add(Me.SplitContainerControlGiaoVien_PhongHoc)
        Me.SplitContainerControl_Main.Panel2.Text = "Panel2"
        Me.SplitContainerControl_Main.Size = New System.Drawing.Size(1370, 582)
        Me.SplitContainerControl_Main.SplitterPosition = 353
        Me.SplitContainerControl_Main.TabIndex = 26
        Me.SplitContainerControl_Main.Text = "SplitContainerControl3"
        '
        'SplitContainerControlLich_PhamVi
        '
        Me.SplitContainerControlLich_PhamVi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlLich_PhamVi.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControlLich_PhamVi.Horizontal = False
        Me.SplitContainerControlLich_PhamVi.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlLich_PhamVi.Name = "SplitContainerControlLich_PhamVi"
        '
        'SplitContainerControlLich_PhamVi.Panel1
        '
        Me.SplitContainerControlLich_PhamVi.Panel1.Controls.Add(Me.SplitContainerControlLop_LichHoc)
        Me.SplitContainerControlLich_PhamVi.Panel1.Text = "Panel1"
        '
        'SplitContainerControlLich_PhamVi.Panel2
        '
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.LinkLabel1)
        Me.SplitContainerControlLich_PhamVi.Panel2.Controls.Add(Me.grcLichDaoTao)
        Me.SplitContainerControlLich_PhamVi.Panel2.Text = "Panel2"
        Me.SplitContainerControlLich_PhamVi.Size = New System.Drawing.Size(1007, 582)
        Me.SplitContainerControlLich_PhamVi.SplitterPosition = 273
        Me.SplitContainerControlLich_PhamVi.TabIndex = 0
        Me.SplitContainerControlLich_PhamVi.Text = "SplitContainerControl3"
        '
        'SplitContainerControlLop_LichHoc
        '
        Me.SplitContainerControlLop_LichHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlLop_LichHoc.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControlLop_LichHoc.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlLop_LichHoc.Name = "SplitContainerControlLop_LichHoc"
        '
        'SplitContainerControlLop_LichHoc.Panel1
        '
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.cmbReUndo)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.cmbUndo)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.btn_Redo)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.btn_Undo)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.btnDown)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.btnUp)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.chkCheckAll)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.ckPhamVi)
        Me.SplitContainerControlLop_LichHoc.Panel1.Controls.Add(Me.grcSuKien)
        Me.SplitContainerControlLop_LichHoc.Panel1.Text = "Panel1"
        '
        'SplitContainerControlLop_LichHoc.Panel2
        '
        Me.SplitContainerControlLop_LichHoc.Panel2.Controls.Add(Me.btnRight)
        Me.SplitContainerControlLop_LichHoc.Panel2.Controls.Add(Me.btnLeft)
        Me.SplitContainerControlLop_LichHoc.Panel2.Controls.Add(Me.chkCheckDieuKienPhamVi)
        Me.SplitContainerControlLop_LichHoc.Panel2.Controls.Add(Me.grcTKB)
        Me.SplitContainerControlLop_LichHoc.Panel2.Text = "Panel2"
        Me.SplitContainerControlLop_LichHoc.Size = New System.Drawing.Size(1007, 299)
        Me.SplitContainerControlLop_LichHoc.SplitterPosition = 359
        Me.SplitContainerControlLop_LichHoc.TabIndex = 0
        Me.SplitContainerControlLop_LichHoc.Text = "SplitContainerControl3"
        '
        'cmbReUndo
        '
        Me.cmbReUndo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbReUndo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReUndo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReUndo.FormattingEnabled = True
        Me.cmbReUndo.Location = New System.Drawing.Point(282, 274)
        Me.cmbReUndo.Name = "cmbReUndo"
        Me.cmbReUndo.Size = New System.Drawing.Size(92, 23)
        Me.cmbReUndo.TabIndex = 11
        Me.cmbReUndo.Visible = False
        '
        'cmbUndo
        '
        Me.cmbUndo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUndo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUndo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUndo.FormattingEnabled = True
        Me.cmbUndo.Location = New System.Drawing.Point(75, 274)
        Me.cmbUndo.Name = "cmbUndo"
        Me.cmbUndo.Size = New System.Drawing.Size(201, 23)
        Me.cmbUndo.TabIndex = 11
        Me.cmbUndo.Visible = False
        '
        'btn_Redo
        '
        Me.btn_Redo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Redo.ImageOptions.Image = My.Resources.Resources.redo_16x16
        Me.btn_Redo.Location = New System.Drawing.Point(570, 273)
        Me.btn_Redo.Name = "btn_Redo"
        Me.btn_Redo.Size = New System.Drawing.Size(64, 23)
        Me.btn_Redo.TabIndex = 10
        Me.btn_Redo.Text = "Redo"
        '
        'btn_Undo
        '
        Me.btn_Undo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Undo.ImageOptions.Image = My.Resources.Resources.undo_16x16
        Me.btn_Undo.Location = New System.Drawing.Point(500, 273)
        Me.btn_Undo.Name = "btn_Undo"
        Me.btn_Undo.Size = New System.Drawing.Size(64, 23)
        Me.btn_Undo.TabIndex = 10
        Me.btn_Undo.Text = "Undo"
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDown.ImageOptions.Image = My.Resources.Resources.movedown_16x16
        Me.btnDown.Location = New System.Drawing.Point(30, 273)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(24, 23)
        Me.btnDown.TabIndex = 10
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUp.ImageOptions.Image = My.Resources.Resources.moveup_16x16
        Me.btnUp.Location = New System.Drawing.Point(0, 273)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(24, 23)
        Me.btnUp.TabIndex = 10
        '
        'chkCheckAll
        '
        Me.chkCheckAll.AutoSize = True
        Me.chkCheckAll.Location = New System.Drawing.Point(3, 6)
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Size = New System.Drawing.Size(82, 17)
        Me.chkCheckAll.TabIndex = 9
        Me.chkCheckAll.Text = "Chọn tất cả"
        Me.chkCheckAll.UseVisualStyleBackColor = True
        '
        'ckPhamVi
        '
        Me.ckPhamVi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckPhamVi.AutoSize = True
        Me.ckPhamVi.BackColor = System.Drawing.Color.Transparent
        Me.ckPhamVi.Checked = True
        Me.ckPhamVi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPhamVi.Location = New System.Drawing.Point(463, 6)
        Me.ckPhamVi.Name = "ckPhamVi"
        Me.ckPhamVi.Size = New System.Drawing.Size(169, 17)
        Me.ckPhamVi.TabIndex = 8
        Me.ckPhamVi.Text = "Chỉ hiển thị môn đúng phạm vi"
        Me.ckPhamVi.UseVisualStyleBackColor = False
        '
        'btnRight
        '
        Me.btnRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRight.ImageOptions.Image = My.Resources.Resources.next_16x16
        Me.btnRight.Location = New System.Drawing.Point(330, 275)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(24, 23)
        Me.btnRight.TabIndex = 10
        '
        'btnLeft
        '
        Me.btnLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLeft.ImageOptions.Image = My.Resources.Resources.prev_16x16
        Me.btnLeft.Location = New System.Drawing.Point(300, 275)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(24, 23)
        Me.btnLeft.TabIndex = 10
        '
        'chkCheckDieuKienPhamVi
        '
        Me.chkCheckDieuKienPhamVi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCheckDieuKienPhamVi.AutoSize = True
        Me.chkCheckDieuKienPhamVi.BackColor = System.Drawing.Color.Transparent
        Me.chkCheckDieuKienPhamVi.Checked = True
        Me.chkCheckDieuKienPhamVi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCheckDieuKienPhamVi.Location = New System.Drawing.Point(258, 5)
        Me.chkCheckDieuKienPhamVi.Name = "chkCheckDieuKienPhamVi"
        Me.chkCheckDieuKienPhamVi.Size = New System.Drawing.Size(95, 17)
        Me.chkCheckDieuKienPhamVi.TabIndex = 8
        Me.chkCheckDieuKienPhamVi.Text = "Check phạm vi"
        Me.chkCheckDieuKienPhamVi.UseVisualStyleBackColor = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.LinkLabel1.Location = New System.Drawing.Point(18, 6)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(71, 17)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Xuất excel"
        '
        'SplitContainerControlGiaoVien_PhongHoc
        '
        Me.SplitContainerControlGiaoVien_PhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlGiaoVien_PhongHoc.Horizontal = False
        Me.SplitContainerControlGiaoVien_PhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlGiaoVien_PhongHoc.Name = "SplitContainerControlGiaoVien_PhongHoc"
        '
        'SplitContainerControlGiaoVien_PhongHoc.Panel1
        '
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel1.Controls.Add(Me.ckGiaoVienBoMon)
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel1.Controls.Add(Me.grcGiaoVien)
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel1.Text = "Panel1"
        '
        'SplitContainerControlGiaoVien_PhongHoc.Panel2
        '
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel2.Controls.Add(Me.TabPane1)
        Me.SplitContainerControlGiaoVien_PhongHoc.Panel2.Text = "Panel2"
        Me.SplitContainerControlGiaoVien_PhongHoc.Size = New System.Drawing.Size(353, 582)
        Me.SplitContainerControlGiaoVien_PhongHoc.SplitterPosition = 218
        Me.SplitContainerControlGiaoVien_PhongHoc.TabIndex = 0
        Me.SplitContainerControlGiaoVien_PhongHoc.Text = "SplitContainerControl4"
        '
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.tabLichBan1Phong)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage2)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane1.Location = New System.Drawing.Point(0, 0)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabLichBan1Phong, Me.TabNavigationPage2})
        Me.TabPane1.RegularSize = New System.Drawing.Size(353, 359)
        Me.TabPane1.SelectedPage = Me.tabLichBan1Phong
        Me.TabPane1.Size = New System.Drawing.Size(353, 354)
        Me.TabPane1.TabIndex = 4
        Me.TabPane1.Text = "TabPane1"
        '
        'tabLichBan1Phong
        '
        Me.tabLichBan1Phong.Caption = "Lịch của một phòng"
        Me.tabLichBan1Phong.Controls.Add(Me.txtTenToaNha)
        Me.tabLichBan1Phong.Controls.Add(Me.btnNext)
        Me.tabLichBan1Phong.Controls.Add(Me.btnGoiY)
        Me.tabLichBan1Phong.Controls.Add(Me.Label2)
        Me.tabLichBan1Phong.Controls.Add(Me.Label1)
        Me.tabLichBan1Phong.Controls.Add(Me.txtSo_phong)
        Me.tabLichBan1Phong.Controls.Add(Me.grcLichBanCua1Phong)
        Me.tabLichBan1Phong.Name = "tabLichBan1Phong"
        Me.tabLichBan1Phong.Size = New System.Drawing.Size(353, 325)
        '
        'txtTenToaNha
        '
        Me.txtTenToaNha.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtTenToaNha.Location = New System.Drawing.Point(215, 7)
        Me.txtTenToaNha.Name = "txtTenToaNha"
        Me.txtTenToaNha.Size = New System.Drawing.Size(41, 23)
        Me.txtTenToaNha.TabIndex = 8
        Me.txtTenToaNha.Text = "H"
        Me.txtTenToaNha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnNext.Image = My.Resources.Resources.RaTruong
        Me.btnNext.Location = New System.Drawing.Point(297, 8)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(35, 23)
        Me.btnNext.TabIndex = 7
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnGoiY
        '
        Me.btnGoiY.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGoiY.FlatAppearance.BorderSize = 0
        Me.btnGoiY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGoiY.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnGoiY.Image = My.Resources.Resources.KiemTraKetNoi
        Me.btnGoiY.Location = New System.Drawing.Point(267, 8)
        Me.btnGoiY.Name = "btnGoiY"
        Me.btnGoiY.Size = New System.Drawing.Size(35, 23)
        Me.btnGoiY.TabIndex = 7
        Me.btnGoiY.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(197, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "/"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(4, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Tên phòng / Tòa:"
        '
        'txtSo_phong
        '
        Me.txtSo_phong.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSo_phong.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSo_phong.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtSo_phong.Location = New System.Drawing.Point(102, 7)
        Me.txtSo_phong.Name = "txtSo_phong"
        Me.txtSo_phong.Size = New System.Drawing.Size(89, 23)
        Me.txtSo_phong.TabIndex = 5
        '
        'grcLichBanCua1Phong
        '
        Me.grcLichBanCua1Phong.AllowDrop = True
        Me.grcLichBanCua1Phong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcLichBanCua1Phong.Location = New System.Drawing.Point(4, 34)
        Me.grcLichBanCua1Phong.MainView = Me.grvLichBanCua1Phong
        Me.grcLichBanCua1Phong.Name = "grcLichBanCua1Phong"
        Me.grcLichBanCua1Phong.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit4})
        Me.grcLichBanCua1Phong.Size = New System.Drawing.Size(331, 285)
        Me.grcLichBanCua1Phong.TabIndex = 4
        Me.grcLichBanCua1Phong.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLichBanCua1Phong})
        '
        'grvLichBanCua1Phong
        '
        Me.grvLichBanCua1Phong.Appearance.SelectedRow.BackColor = System.Drawing.Color.Transparent
        Me.grvLichBanCua1Phong.Appearance.SelectedRow.BackColor2 = System.Drawing.Color.Transparent
        Me.grvLichBanCua1Phong.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grvLichBanCua1Phong.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvLichBanCua1Phong.GridControl = Me.grcLichBanCua1Phong
        Me.grvLichBanCua1Phong.Name = "grvLichBanCua1Phong"
        Me.grvLichBanCua1Phong.OptionsBehavior.Editable = False
        Me.grvLichBanCua1Phong.OptionsView.RowAutoHeight = True
        Me.grvLichBanCua1Phong.OptionsView.ShowAutoFilterRow = True
        Me.grvLichBanCua1Phong.OptionsView.ShowGroupPanel = False
        Me.grvLichBanCua1Phong.OptionsView.ShowViewCaption = True
        Me.grvLichBanCua1Phong.ViewCaption = "LỊCH BẬN PHÒNG HỌC"
        '
        'RepositoryItemMemoEdit4
        '
        Me.RepositoryItemMemoEdit4.Name = "RepositoryItemMemoEdit4"
        '
        'TabNavigationPage2
        '
        Me.TabNavigationPage2.Caption = "Lịch của tất cả phòng"
        Me.TabNavigationPage2.Controls.Add(Me.ckTheoBuoiHoc)
        Me.TabNavigationPage2.Controls.Add(Me.ckSucChua)
        Me.TabNavigationPage2.Controls.Add(Me.grcPhongHoc)
        Me.TabNavigationPage2.Name = "TabNavigationPage2"
        Me.TabNavigationPage2.Size = New System.Drawing.Size(353, 325)
        '
        'ckTheoBuoiHoc
        '
        Me.ckTheoBuoiHoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckTheoBuoiHoc.AutoSize = True
        Me.ckTheoBuoiHoc.Checked = True
        Me.ckTheoBuoiHoc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckTheoBuoiHoc.Location = New System.Drawing.Point(196, 3)
        Me.ckTheoBuoiHoc.Name = "ckTheoBuoiHoc"
        Me.ckTheoBuoiHoc.Size = New System.Drawing.Size(163, 17)
        Me.ckTheoBuoiHoc.TabIndex = 8
        Me.ckTheoBuoiHoc.Text = "HT theo giai đoạn được chọn"
        Me.ckTheoBuoiHoc.UseVisualStyleBackColor = True
        '
        'ckSucChua
        '
        Me.ckSucChua.AutoSize = True
        Me.ckSucChua.Checked = True
        Me.ckSucChua.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckSucChua.Location = New System.Drawing.Point(1, 4)
        Me.ckSucChua.Name = "ckSucChua"
        Me.ckSucChua.Size = New System.Drawing.Size(112, 17)
        Me.ckSucChua.TabIndex = 9
        Me.ckSucChua.Text = "Kiểm tra sức chứa"
        Me.ckSucChua.UseVisualStyleBackColor = True
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnNgatSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnThemSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnXoaSuKien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSaoChepSuKienLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMnLichPhanBo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLichTrong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraTrungLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLopChuaXepLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraGiaoVienDayKhacCoSo), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKiemTraLichTrungNgayNghiLe), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKhoaLich), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMoKhoa), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatLichRaExcel), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.btnCapNhatLichTuExcel, "Nạp lịch từ file excel lưu trữ"), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBackup), New DevExpress.XtraBars.LinkPersistInfo(Me.btnRetore), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuayVeTruoc), New DevExpress.XtraBars.LinkPersistInfo(Me.btnReUndo)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnMnNgatSuKien
        '
        Me.btnMnNgatSuKien.Caption = "Ngắt sự kiện này"
        Me.btnMnNgatSuKien.Id = 0
        Me.btnMnNgatSuKien.ImageOptions.ImageUri.Uri = "Squeeze"
        Me.btnMnNgatSuKien.Name = "btnMnNgatSuKien"
        '
        'btnMnThemSuKien
        '
        Me.btnMnThemSuKien.Caption = "Thêm sự kiện mới"
        Me.btnMnThemSuKien.Id = 1
        Me.btnMnThemSuKien.ImageOptions.ImageUri.Uri = "Add"
        Me.btnMnThemSuKien.Name = "btnMnThemSuKien"
        '
        'btnMnXoaSuKien
        '
        Me.btnMnXoaSuKien.Caption = "Xóa sự kiện này"
        Me.btnMnXoaSuKien.Id = 2
        Me.btnMnXoaSuKien.ImageOptions.ImageUri.Uri = "Delete"
        Me.btnMnXoaSuKien.Name = "btnMnXoaSuKien"
        '
        'btnSaoChepSuKienLopTinChi
        '
        Me.btnSaoChepSuKienLopTinChi.Caption = "Sao chép các sự kiện của lớp tín chỉ này"
        Me.btnSaoChepSuKienLopTinChi.Id = 14
        Me.btnSaoChepSuKienLopTinChi.ImageOptions.ImageUri.Uri = "Copy"
        Me.btnSaoChepSuKienLopTinChi.Name = "btnSaoChepSuKienLopTinChi"
        '
        'btnMnLichPhanBo
        '
        Me.btnMnLichPhanBo.Caption = "Xem lịch phân bổ"
        Me.btnMnLichPhanBo.Id = 4
        Me.btnMnLichPhanBo.ImageOptions.ImageUri.Uri = "Today"
        Me.btnMnLichPhanBo.Name = "btnMnLichPhanBo"
        '
        'btnKiemTraLichTrong
        '
        Me.btnKiemTraLichTrong.Caption = "Kiểm tra lịch trống của sự kiện này"
        Me.btnKiemTraLichTrong.Id = 5
        Me.btnKiemTraLichTrong.ImageOptions.ImageUri.Uri = "SwitchTimeScalesTo"
        Me.btnKiemTraLichTrong.Name = "btnKiemTraLichTrong"
        '
        'btnKiemTraTrungLich
        '
        Me.btnKiemTraTrungLich.Caption = "Kiểm tra trùng lịch"
        Me.btnKiemTraTrungLich.Id = 6
        Me.btnKiemTraTrungLich.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraTrungLich.Name = "btnKiemTraTrungLich"
        '
        'btnKiemTraLopChuaXepLich
        '
        Me.btnKiemTraLopChuaXepLich.Caption = "Kiểm tra lớp chưa xếp lịch"
        Me.btnKiemTraLopChuaXepLich.Id = 11
        Me.btnKiemTraLopChuaXepLich.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraLopChuaXepLich.Name = "btnKiemTraLopChuaXepLich"
        '
        'btnKiemTraGiaoVienDayKhacCoSo
        '
        Me.btnKiemTraGiaoVienDayKhacCoSo.Caption = "Kiểm tra giáo viên dạy khác cơ sở"
        Me.btnKiemTraGiaoVienDayKhacCoSo.Id = 12
        Me.btnKiemTraGiaoVienDayKhacCoSo.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraGiaoVienDayKhacCoSo.Name = "btnKiemTraGiaoVienDayKhacCoSo"
        '
        'btnKiemTraLichTrungNgayNghiLe
        '
        Me.btnKiemTraLichTrungNgayNghiLe.Caption = "Kiểm tra các sự kiện đang trùng ngày nghỉ lễ"
        Me.btnKiemTraLichTrungNgayNghiLe.Id = 13
        Me.btnKiemTraLichTrungNgayNghiLe.ImageOptions.ImageUri.Uri = "Today"
        Me.btnKiemTraLichTrungNgayNghiLe.Name = "btnKiemTraLichTrungNgayNghiLe"
        '
        'btnKhoaLich
        '
        Me.btnKhoaLich.Caption = "Khóa lịch"
        Me.btnKhoaLich.Id = 7
        Me.btnKhoaLich.ImageOptions.ImageUri.Uri = "SaveAndClose"
        Me.btnKhoaLich.Name = "btnKhoaLich"
        '
        'btnMoKhoa
        '
        Me.btnMoKhoa.Caption = "Mở khóa lịch"
        Me.btnMoKhoa.Id = 8
        Me.btnMoKhoa.ImageOptions.ImageUri.Uri = "Save"
        Me.btnMoKhoa.Name = "btnMoKhoa"
        '
        'btnXuatLichRaExcel
        '
        Me.btnXuatLichRaExcel.Caption = "Xuất lịch ra excel lưu trữ"
        Me.btnXuatLichRaExcel.Id = 9
        Me.btnXuatLichRaExcel.ImageOptions.ImageUri.Uri = "ExportToXLSX"
        Me.btnXuatLichRaExcel.Name = "btnXuatLichRaExcel"
        '
        'btnCapNhatLichTuExcel
        '
        Me.btnCapNhatLichTuExcel.Caption = "Nạp lịch file excel lưu trữ"
        Me.btnCapNhatLichTuExcel.Id = 10
        Me.btnCapNhatLichTuExcel.ImageOptions.ImageUri.Uri = "SendXLSX"
        Me.btnCapNhatLichTuExcel.Name = "btnCapNhatLichTuExcel"
        '
        'btnBackup
        '
        Me.btnBackup.Caption = "Tạo điểm backup trên hệ thống"
        Me.btnBackup.Id = 17
        Me.btnBackup.ImageOptions.ImageUri.Uri = "Save"
        Me.btnBackup.Name = "btnBackup"
        '
        'btnRetore
        '
        Me.btnRetore.Caption = "Retore lại dữ liệu"
        Me.btnRetore.Id = 18
        Me.btnRetore.ImageOptions.ImageUri.Uri = "Refresh"
        Me.btnRetore.Name = "btnRetore"
        '
        'btnQuayVeTruoc
        '
        Me.btnQuayVeTruoc.Caption = "Quay về thao tác trước đó"
        Me.btnQuayVeTruoc.Id = 15
        Me.btnQuayVeTruoc.ImageOptions.ImageUri.Uri = "DoublePrev"
        Me.btnQuayVeTruoc.Name = "btnQuayVeTruoc"
        '
        'btnReUndo
        '
        Me.btnReUndo.Caption = "Trở lại thao tác trước đó"
        Me.btnReUndo.Id = 19
        Me.btnReUndo.ImageOptions.ImageUri.Uri = "DoubleNext"
        Me.btnReUndo.Name = "btnReUndo"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnMnNgatSuKien, Me.btnMnThemSuKien, Me.btnMnXoaSuKien, Me.BarButtonItem3, Me.btnMnLichPhanBo, Me.btnKiemTraLichTrong, Me.btnKiemTraTrungLich, Me.btnKhoaLich, Me.btnMoKhoa, Me.btnXuatLichRaExcel, Me.btnCapNhatLichTuExcel, Me.btnKiemTraLopChuaXepLich, Me.btnKiemTraGiaoVienDayKhacCoSo, Me.btnKiemTraLichTrungNgayNghiLe, Me.btnSaoChepSuKienLopTinChi, Me.btnQuayVeTruoc, Me.BarButtonItem2, Me.btnBackup, Me.btnRetore, Me.btnReUndo})
        Me.BarManager1.MaxItemId = 20
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1370, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 607)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1370, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 607)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1370, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 607)
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Id = 3
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "BarButtonItem2"
        Me.BarButtonItem2.Id = 16
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'luLop
        '
        Me.luLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luLop.EditValue = ""
        Me.luLop.Location = New System.Drawing.Point(1217, 1)
        Me.luLop.MenuManager = Me.BarManager1
        Me.luLop.Name = "luLop"
        Me.luLop.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luLop.Properties.Appearance.Options.UseFont = True
        Me.luLop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luLop.Properties.PopupView = Me.GridLookUpEditLopGoc
        Me.luLop.Size = New System.Drawing.Size(241, 22)
        Me.luLop.TabIndex = 36
        '
        'GridLookUpEditLopGoc
        '
        Me.GridLookUpEditLopGoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn84, Me.GridColumn85, Me.GridColumn86, Me.GridColumn87})
        Me.GridLookUpEditLopGoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEditLopGoc.Name = "GridLookUpEditLopGoc"
        Me.GridLookUpEditLopGoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEditLopGoc.OptionsSelection.MultiSelect = True
        Me.GridLookUpEditLopGoc.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEditLopGoc.OptionsView.ShowGroupPanel = False
        '
        'GridColumn84
        '
        Me.GridColumn84.Caption = "Tên hệ"
        Me.GridColumn84.FieldName = "Ten_he"
        Me.GridColumn84.Name = "GridColumn84"
        Me.GridColumn84.Visible = True
        Me.GridColumn84.VisibleIndex = 0
        '
        'GridColumn85
        '
        Me.GridColumn85.Caption = "Chuyên ngành"
        Me.GridColumn85.FieldName = "Chuyen_nganh"
        Me.GridColumn85.Name = "GridColumn85"
        Me.GridColumn85.Visible = True
        Me.GridColumn85.VisibleIndex = 1
        '
        'GridColumn86
        '
        Me.GridColumn86.Caption = "Khóa học"
        Me.GridColumn86.FieldName = "Khoa_hoc"
        Me.GridColumn86.Name = "GridColumn86"
        Me.GridColumn86.Visible = True
        Me.GridColumn86.VisibleIndex = 2
        '
        'GridColumn87
        '
        Me.GridColumn87.Caption = "Tên lớp"
        Me.GridColumn87.FieldName = "Ten_lop"
        Me.GridColumn87.Name = "GridColumn87"
        Me.GridColumn87.Visible = True
        Me.GridColumn87.VisibleIndex = 3
        '
        'frmXepLichThuCong_New_List
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 607)
        Me.Controls.Add(Me.luLop)
        Me.Controls.Add(Me.SplitContainerControl_Main)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbKhoaHoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbChuyenNganh)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHe)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbKhoa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmbTuanHienTai)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "frmXepLichThuCong_New_List"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xếp lịch thủ công"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvTKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcLichDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLichDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl_Main.ResumeLayout(False)
        CType(Me.SplitContainerControlLich_PhamVi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlLich_PhamVi.ResumeLayout(False)
        CType(Me.SplitContainerControlLop_LichHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlLop_LichHoc.ResumeLayout(False)
        CType(Me.SplitContainerControlGiaoVien_PhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlGiaoVien_PhongHoc.ResumeLayout(False)
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.tabLichBan1Phong.ResumeLayout(False)
        Me.tabLichBan1Phong.PerformLayout()
        CType(Me.grcLichBanCua1Phong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLichBanCua1Phong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage2.ResumeLayout(False)
        Me.TabNavigationPage2.PerformLayout()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEditLopGoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
