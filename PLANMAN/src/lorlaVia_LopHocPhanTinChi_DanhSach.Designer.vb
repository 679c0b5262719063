Partial Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_LopHocPhanTinChi_DanhSach))
        Me.SpinEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.lueCaHocTH = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.luePhongHocTH = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.lueGiaoVienTH = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.SpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.lueCaID = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.luePhongHoc = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.lueGiaoVien = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ComboBox()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optKhoa = New System.Windows.Forms.RadioButton()
        Me.optTruong = New System.Windows.Forms.RadioButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grcHocPhanTC = New DevExpress.XtraGrid.GridControl()
        Me.cmsThem_HocPhan_TC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Them_HocPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Del_HocPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.grvHocPhanTC = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLocked1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKy_hieu_lop_tc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_mon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colImgLock = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grbPhamVi = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbID_nganh = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PopupMenu3 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.cmdThongKe_PH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdThongKe_LTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAdd_Multi_OBSATEC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAdd_One_OBSATEC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAsign_LTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAsign_LHC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdCopy = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdImport = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdEdit_OBSATEC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSHPTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdThongKe_GV = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAdd_LTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSLTC = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSPHLT = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSGVLT = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAdd_LTH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSLTH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSPHTH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdXoa_ESSGVTH = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAdd_LTC_Ca = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdAsign_OBSATEC = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenu5 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.PopupMenu4 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.cmdSave_OBSATEC = New DevExpress.XtraEditors.SimpleButton()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcLopTinChiLT_List = New DevExpress.XtraGrid.GridControl()
        Me.cmsLyThuyet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdAdd_LopLyThuyet = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add_CapTiet_LT = New System.Windows.Forms.ToolStripMenuItem()
        Me.Del_CapTiet_LT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDel_LopLyThuyet = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPhamVi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPhanBoLopTinChi_TheoLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCapPhong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCapNhat_LopTinCHi = New System.Windows.Forms.ToolStripMenuItem()
        Me.grvLopTinChiLT_List = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTT_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_sv_min = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_sv_max = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCaID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_tiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDen_tiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.So_tiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_tuan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDen_tuan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_ngay = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDen_ngay = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_phong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_cb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_tiet_tuan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTong_tiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLocked = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmsMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Add_KeHoachKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Open_KeHoachKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Save_ChoTrong_KeHoachKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Refresh_KeHoachKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.InThờiKhóaBiểuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChuẩnHóaTKBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XemTheoPhòngHọcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XemTheoGiảngViênToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XemTheoLớpHọcPhầnTínChỉToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdTKB_Import_Excel = New System.Windows.Forms.ToolStripMenuItem()
        Me.grcLopTinChiTH_List = New DevExpress.XtraGrid.GridControl()
        Me.cmsThucHanh = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Add_Lop_TH = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add_CapTiet_TH = New System.Windows.Forms.ToolStripMenuItem()
        Me.Del_CapTiet_TH = New System.Windows.Forms.ToolStripMenuItem()
        Me.Del_Lop_TH = New System.Windows.Forms.ToolStripMenuItem()
        Me.grvLopTinChiTH_List = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_sv_min1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_sv_max1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCaID1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThu1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_tiet1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDen_tiet1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.So_Tiet1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_tuan1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDen_tuan1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_ngay1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDen_ngay1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_phong1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_cb1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_tiet_tuan1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLocked2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTong_tiet1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colBai_tap_lon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lblThongTinDotTinChi = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbID_khoa_mon = New System.Windows.Forms.ComboBox()
        CType(Me.SpinEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCaHocTH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luePhongHocTH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueGiaoVienTH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCaID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luePhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcHocPhanTC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsThem_HocPhan_TC.SuspendLayout()
        CType(Me.grvHocPhanTC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbPhamVi.SuspendLayout()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcLopTinChiLT_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsLyThuyet.SuspendLayout()
        CType(Me.grvLopTinChiLT_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsMain.SuspendLayout()
        CType(Me.grcLopTinChiTH_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsThucHanh.SuspendLayout()
        CType(Me.grvLopTinChiTH_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SpinEdit2
        '
        Me.SpinEdit2.AutoHeight = False
        Me.SpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpinEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SpinEdit2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SpinEdit2.IsFloatValue = False
        Me.SpinEdit2.Mask.EditMask = "N00"
        Me.SpinEdit2.Name = "SpinEdit2"
        '
        'lueCaHocTH
        '
        Me.lueCaHocTH.AutoHeight = False
        Me.lueCaHocTH.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCaHocTH.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_ca", "Ca học")})
        Me.lueCaHocTH.DisplayMember = "Ten_ca"
        Me.lueCaHocTH.Name = "lueCaHocTH"
        Me.lueCaHocTH.ValueMember = "Ca"
        '
        'luePhongHocTH
        '
        Me.luePhongHocTH.Appearance.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHocTH.Appearance.Options.UseFont = True
        Me.luePhongHocTH.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHocTH.AppearanceDisabled.Options.UseFont = True
        Me.luePhongHocTH.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHocTH.AppearanceDropDown.Options.UseFont = True
        Me.luePhongHocTH.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHocTH.AppearanceDropDownHeader.Options.UseFont = True
        Me.luePhongHocTH.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHocTH.AppearanceFocused.Options.UseFont = True
        Me.luePhongHocTH.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHocTH.AppearanceReadOnly.Options.UseFont = True
        Me.luePhongHocTH.AutoHeight = False
        Me.luePhongHocTH.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luePhongHocTH.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_phong", "Phòng học")})
        Me.luePhongHocTH.DisplayMember = "Ten_phong"
        Me.luePhongHocTH.Name = "luePhongHocTH"
        Me.luePhongHocTH.ValueMember = "ID_phong"
        '
        'lueGiaoVienTH
        '
        Me.lueGiaoVienTH.Appearance.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVienTH.Appearance.Options.UseFont = True
        Me.lueGiaoVienTH.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVienTH.AppearanceDisabled.Options.UseFont = True
        Me.lueGiaoVienTH.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVienTH.AppearanceDropDown.Options.UseFont = True
        Me.lueGiaoVienTH.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVienTH.AppearanceDropDownHeader.Options.UseFont = True
        Me.lueGiaoVienTH.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVienTH.AppearanceFocused.Options.UseFont = True
        Me.lueGiaoVienTH.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVienTH.AppearanceReadOnly.Options.UseFont = True
        Me.lueGiaoVienTH.AutoHeight = False
        Me.lueGiaoVienTH.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueGiaoVienTH.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ho_ten", "Họ tên")})
        Me.lueGiaoVienTH.DisplayMember = "Ho_ten"
        Me.lueGiaoVienTH.Name = "lueGiaoVienTH"
        Me.lueGiaoVienTH.ValueMember = "ID_cb"
        '
        'SpinEdit1
        '
        Me.SpinEdit1.AutoHeight = False
        Me.SpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpinEdit1.IsFloatValue = False
        Me.SpinEdit1.Mask.EditMask = "N00"
        Me.SpinEdit1.Name = "SpinEdit1"
        '
        'lueCaID
        '
        Me.lueCaID.AutoHeight = False
        Me.lueCaID.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCaID.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_ca", "Ca học")})
        Me.lueCaID.DisplayMember = "Ten_ca"
        Me.lueCaID.Name = "lueCaID"
        Me.lueCaID.ValueMember = "Ca"
        '
        'luePhongHoc
        '
        Me.luePhongHoc.Appearance.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHoc.Appearance.Options.UseFont = True
        Me.luePhongHoc.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHoc.AppearanceDisabled.Options.UseFont = True
        Me.luePhongHoc.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHoc.AppearanceDropDown.Options.UseFont = True
        Me.luePhongHoc.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHoc.AppearanceDropDownHeader.Options.UseFont = True
        Me.luePhongHoc.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHoc.AppearanceFocused.Options.UseFont = True
        Me.luePhongHoc.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.luePhongHoc.AppearanceReadOnly.Options.UseFont = True
        Me.luePhongHoc.AutoHeight = False
        Me.luePhongHoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luePhongHoc.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_phong", "Phòng học")})
        Me.luePhongHoc.DisplayMember = "Ten_phong"
        Me.luePhongHoc.Name = "luePhongHoc"
        Me.luePhongHoc.ValueMember = "ID_phong"
        '
        'lueGiaoVien
        '
        Me.lueGiaoVien.Appearance.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVien.Appearance.Options.UseFont = True
        Me.lueGiaoVien.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVien.AppearanceDisabled.Options.UseFont = True
        Me.lueGiaoVien.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVien.AppearanceDropDown.Options.UseFont = True
        Me.lueGiaoVien.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVien.AppearanceDropDownHeader.Options.UseFont = True
        Me.lueGiaoVien.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVien.AppearanceFocused.Options.UseFont = True
        Me.lueGiaoVien.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.lueGiaoVien.AppearanceReadOnly.Options.UseFont = True
        Me.lueGiaoVien.AutoHeight = False
        Me.lueGiaoVien.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueGiaoVien.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ho_ten", "Họ tên")})
        Me.lueGiaoVien.DisplayMember = "Ho_ten"
        Me.lueGiaoVien.Name = "lueGiaoVien"
        Me.lueGiaoVien.ValueMember = "ID_cb"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(429, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 26)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Khoá:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(771, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 27)
        Me.Label11.TabIndex = 87
        Me.Label11.Text = "C.ngành:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_chuyen_nganh.ItemHeight = 15
        Me.cmbID_chuyen_nganh.Location = New System.Drawing.Point(831, 12)
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(210, 23)
        Me.cmbID_chuyen_nganh.TabIndex = 86
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbKhoa_hoc.ItemHeight = 15
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(470, 12)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(63, 23)
        Me.cmbKhoa_hoc.TabIndex = 88
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(533, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 26)
        Me.Label15.TabIndex = 71
        Me.Label15.Text = "Khoa:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_khoa.ItemHeight = 15
        Me.cmbID_khoa.Location = New System.Drawing.Point(582, 12)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(186, 23)
        Me.cmbID_khoa.TabIndex = 62
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbID_he.Location = New System.Drawing.Point(276, 12)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(153, 23)
        Me.cmbID_he.TabIndex = 55
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(241, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 26)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Hệ:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optKhoa
        '
        Me.optKhoa.AutoSize = True
        Me.optKhoa.BackColor = System.Drawing.Color.Transparent
        Me.optKhoa.Location = New System.Drawing.Point(104, 14)
        Me.optKhoa.Name = "optKhoa"
        Me.optKhoa.Size = New System.Drawing.Size(137, 19)
        Me.optKhoa.TabIndex = 201
        Me.optKhoa.Text = "Khoa, chuyên ngành"
        Me.optKhoa.UseVisualStyleBackColor = False
        '
        'optTruong
        '
        Me.optTruong.AutoSize = True
        Me.optTruong.BackColor = System.Drawing.Color.Transparent
        Me.optTruong.Checked = True
        Me.optTruong.Location = New System.Drawing.Point(13, 14)
        Me.optTruong.Name = "optTruong"
        Me.optTruong.Size = New System.Drawing.Size(91, 19)
        Me.optTruong.TabIndex = 200
        Me.optTruong.TabStop = True
        Me.optTruong.Text = "Toàn trường"
        Me.optTruong.UseVisualStyleBackColor = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ky_hieu_lop_tc"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.HeaderText = "Tên lớp tín chỉ"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ten_mon"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn2.HeaderText = "Tên học phần"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 300
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 400
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "So_hoc_trinh"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn3.HeaderText = "Số tín chỉ"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 55
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "So_lop_tc"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = "Số lớp"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 120
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "He_so"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn5.HeaderText = "Hệ số"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 30
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Ly_thuyet"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn6.HeaderText = "Số lý thuyết"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 50
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Thuc_hanh"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn7.HeaderText = "Số thực hành"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 70
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Bai_tap"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn8.HeaderText = "Bài tập"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 80
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 120
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Bai_tao_luan"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn9.HeaderText = "Thảo luận"
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 80
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 120
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Bai_tap_lon"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Số tiết TL"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 120
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 150
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Locked"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Locked"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 120
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 150
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "Locked"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Locked"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'grcHocPhanTC
        '
        Me.grcHocPhanTC.ContextMenuStrip = Me.cmsThem_HocPhan_TC
        Me.grcHocPhanTC.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcHocPhanTC.Location = New System.Drawing.Point(-5, 67)
        Me.grcHocPhanTC.MainView = Me.grvHocPhanTC
        Me.grcHocPhanTC.Name = "grcHocPhanTC"
        Me.grcHocPhanTC.Size = New System.Drawing.Size(402, 597)
        Me.grcHocPhanTC.TabIndex = 0
        Me.grcHocPhanTC.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvHocPhanTC})
        '
        'cmsThem_HocPhan_TC
        '
        Me.cmsThem_HocPhan_TC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Them_HocPhan, Me.Del_HocPhan})
        Me.cmsThem_HocPhan_TC.Name = "ContextMenuStrip1"
        Me.cmsThem_HocPhan_TC.ShowCheckMargin = True
        Me.cmsThem_HocPhan_TC.Size = New System.Drawing.Size(217, 48)
        '
        'Them_HocPhan
        '
        Me.Them_HocPhan.Image = Global.PLANMAN.My.Resources.Resources.Add
        Me.Them_HocPhan.Name = "Them_HocPhan"
        Me.Them_HocPhan.Size = New System.Drawing.Size(216, 22)
        Me.Them_HocPhan.Text = "Thêm học phần tín chỉ"
        '
        'Del_HocPhan
        '
        Me.Del_HocPhan.Image = Global.PLANMAN.My.Resources.Resources.Delete
        Me.Del_HocPhan.Name = "Del_HocPhan"
        Me.Del_HocPhan.Size = New System.Drawing.Size(216, 22)
        Me.Del_HocPhan.Text = "Xóa học phần tín chỉ"
        '
        'grvHocPhanTC
        '
        Me.grvHocPhanTC.Appearance.HeaderPanel.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvHocPhanTC.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvHocPhanTC.Appearance.Row.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvHocPhanTC.Appearance.Row.Options.UseFont = True
        Me.grvHocPhanTC.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon1, Me.colLocked1, Me.colKy_hieu_lop_tc, Me.colTen_mon, Me.colImgLock})
        Me.grvHocPhanTC.GridControl = Me.grcHocPhanTC
        Me.grvHocPhanTC.Name = "grvHocPhanTC"
        Me.grvHocPhanTC.OptionsSelection.MultiSelect = True
        Me.grvHocPhanTC.OptionsView.ShowAutoFilterRow = True
        Me.grvHocPhanTC.OptionsView.ShowGroupPanel = False
        Me.grvHocPhanTC.OptionsView.ShowViewCaption = True
        Me.grvHocPhanTC.ViewCaption = "DANH SÁCH HỌC PHẦN TÍN CHỈ"
        '
        'colChon1
        '
        Me.colChon1.Caption = "Chọn"
        Me.colChon1.FieldName = "Chon"
        Me.colChon1.Name = "colChon1"
        Me.colChon1.Width = 20
        '
        'colLocked1
        '
        Me.colLocked1.Caption = "Khóa/Mở"
        Me.colLocked1.FieldName = "Locked"
        Me.colLocked1.Name = "colLocked1"
        Me.colLocked1.Width = 52
        '
        'colKy_hieu_lop_tc
        '
        Me.colKy_hieu_lop_tc.Caption = "Tên lớp TC"
        Me.colKy_hieu_lop_tc.FieldName = "Ky_hieu_lop_tc"
        Me.colKy_hieu_lop_tc.Name = "colKy_hieu_lop_tc"
        Me.colKy_hieu_lop_tc.Visible = True
        Me.colKy_hieu_lop_tc.VisibleIndex = 0
        Me.colKy_hieu_lop_tc.Width = 94
        '
        'colTen_mon
        '
        Me.colTen_mon.Caption = "Tên học phần"
        Me.colTen_mon.FieldName = "Ten_mon"
        Me.colTen_mon.Name = "colTen_mon"
        Me.colTen_mon.OptionsColumn.AllowEdit = False
        Me.colTen_mon.OptionsColumn.ReadOnly = True
        Me.colTen_mon.OptionsFilter.ShowEmptyDateFilter = True
        Me.colTen_mon.Visible = True
        Me.colTen_mon.VisibleIndex = 1
        Me.colTen_mon.Width = 248
        '
        'colImgLock
        '
        Me.colImgLock.Caption = "Khóa/mở"
        Me.colImgLock.FieldName = "imgLock"
        Me.colImgLock.Name = "colImgLock"
        '
        'grbPhamVi
        '
        Me.grbPhamVi.BackColor = System.Drawing.Color.Transparent
        Me.grbPhamVi.Controls.Add(Me.cmbID_he)
        Me.grbPhamVi.Controls.Add(Me.Label1)
        Me.grbPhamVi.Controls.Add(Me.cmbKhoa_hoc)
        Me.grbPhamVi.Controls.Add(Me.Label15)
        Me.grbPhamVi.Controls.Add(Me.cmbID_khoa)
        Me.grbPhamVi.Controls.Add(Me.Label3)
        Me.grbPhamVi.Controls.Add(Me.optKhoa)
        Me.grbPhamVi.Controls.Add(Me.optTruong)
        Me.grbPhamVi.Controls.Add(Me.cmbID_chuyen_nganh)
        Me.grbPhamVi.Controls.Add(Me.Label11)
        Me.grbPhamVi.Controls.Add(Me.cmbID_nganh)
        Me.grbPhamVi.Controls.Add(Me.Label2)
        Me.grbPhamVi.Location = New System.Drawing.Point(11, -5)
        Me.grbPhamVi.Name = "grbPhamVi"
        Me.grbPhamVi.Size = New System.Drawing.Size(1116, 43)
        Me.grbPhamVi.TabIndex = 212
        Me.grbPhamVi.TabStop = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(1010, 42)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(190, 23)
        Me.Button1.TabIndex = 242
        Me.Button1.Text = "Cập nhật thông tin lớp tín chỉ"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbID_nganh
        '
        Me.cmbID_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nganh.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_nganh.ItemHeight = 15
        Me.cmbID_nganh.Location = New System.Drawing.Point(829, 12)
        Me.cmbID_nganh.Name = "cmbID_nganh"
        Me.cmbID_nganh.Size = New System.Drawing.Size(48, 23)
        Me.cmbID_nganh.TabIndex = 88
        Me.cmbID_nganh.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(774, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 27)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Ngành:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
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
        Me.ImgMain.Images.SetKeyName(22, "jpg_jpeg.ico")
        Me.ImgMain.Images.SetKeyName(23, "MyDocuments.ico")
        Me.ImgMain.Images.SetKeyName(24, "MyImages.ico")
        Me.ImgMain.Images.SetKeyName(25, "MyMusic.ico")
        Me.ImgMain.Images.SetKeyName(26, "MyVideos.ico")
        '
        'PopupMenu3
        '
        Me.PopupMenu3.Manager = Me.BarManager1
        Me.PopupMenu3.Name = "PopupMenu3"
        '
        'BarManager1
        '
        Me.BarManager1.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("PopupMenu", New System.Guid("e259ec3f-8673-4306-bb4f-94322df1890e"))})
        Me.BarManager1.DockControls.Add(Me.BarDockControl1)
        Me.BarManager1.DockControls.Add(Me.BarDockControl2)
        Me.BarManager1.DockControls.Add(Me.BarDockControl3)
        Me.BarManager1.DockControls.Add(Me.BarDockControl4)
        Me.BarManager1.DockWindowTabFont = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.ImgMain
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.cmdThongKe_PH, Me.cmdThongKe_LTC, Me.cmdAdd_Multi_OBSATEC, Me.cmdAdd_One_OBSATEC, Me.cmdAsign_LTC, Me.cmdAsign_LHC, Me.cmdCopy, Me.cmdImport, Me.cmdEdit_OBSATEC, Me.cmdXoa_ESSHPTC, Me.cmdThongKe_GV, Me.cmdAdd_LTC, Me.cmdXoa_ESSLTC, Me.cmdXoa_ESSPHLT, Me.cmdXoa_ESSGVLT, Me.cmdAdd_LTH, Me.cmdXoa_ESSLTH, Me.cmdXoa_ESSPHTH, Me.cmdXoa_ESSGVTH, Me.cmdAdd_LTC_Ca, Me.cmdAsign_OBSATEC, Me.BarButtonItem1})
        Me.BarManager1.MaxItemId = 22
        '
        'BarDockControl1
        '
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Size = New System.Drawing.Size(1212, 0)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 665)
        Me.BarDockControl2.Size = New System.Drawing.Size(1212, 0)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 665)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(1212, 0)
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 665)
        '
        'cmdThongKe_PH
        '
        Me.cmdThongKe_PH.Caption = "Thông tin phòng học"
        Me.cmdThongKe_PH.Id = 0
        Me.cmdThongKe_PH.ImageIndex = 15
        Me.cmdThongKe_PH.Name = "cmdThongKe_PH"
        '
        'cmdThongKe_LTC
        '
        Me.cmdThongKe_LTC.Caption = "Thông tin lớp tín chỉ"
        Me.cmdThongKe_LTC.Id = 1
        Me.cmdThongKe_LTC.ImageIndex = 15
        Me.cmdThongKe_LTC.Name = "cmdThongKe_LTC"
        '
        'cmdAdd_Multi_OBSATEC
        '
        Me.cmdAdd_Multi_OBSATEC.Caption = "Tạo nhiều học phần tín chỉ"
        Me.cmdAdd_Multi_OBSATEC.Id = 2
        Me.cmdAdd_Multi_OBSATEC.ImageIndex = 0
        Me.cmdAdd_Multi_OBSATEC.Name = "cmdAdd_Multi_OBSATEC"
        Me.cmdAdd_Multi_OBSATEC.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'cmdAdd_One_OBSATEC
        '
        Me.cmdAdd_One_OBSATEC.Caption = "Tạo học phần tín chỉ"
        Me.cmdAdd_One_OBSATEC.Id = 3
        Me.cmdAdd_One_OBSATEC.ImageIndex = 0
        Me.cmdAdd_One_OBSATEC.Name = "cmdAdd_One_OBSATEC"
        '
        'cmdAsign_LTC
        '
        Me.cmdAsign_LTC.Caption = "Phân bổ lớp tín chỉ"
        Me.cmdAsign_LTC.Id = 4
        Me.cmdAsign_LTC.ImageIndex = 13
        Me.cmdAsign_LTC.Name = "cmdAsign_LTC"
        '
        'cmdAsign_LHC
        '
        Me.cmdAsign_LHC.Caption = "Gán lớp tín chỉ cho lớp hành chính"
        Me.cmdAsign_LHC.Id = 5
        Me.cmdAsign_LHC.ImageIndex = 13
        Me.cmdAsign_LHC.Name = "cmdAsign_LHC"
        '
        'cmdCopy
        '
        Me.cmdCopy.Caption = "Sao chép"
        Me.cmdCopy.Id = 6
        Me.cmdCopy.ImageIndex = 18
        Me.cmdCopy.Name = "cmdCopy"
        '
        'cmdImport
        '
        Me.cmdImport.Caption = "Nhập khẩu"
        Me.cmdImport.Id = 7
        Me.cmdImport.ImageIndex = 11
        Me.cmdImport.Name = "cmdImport"
        '
        'cmdEdit_OBSATEC
        '
        Me.cmdEdit_OBSATEC.Caption = "Cập nhật phạm vi"
        Me.cmdEdit_OBSATEC.Id = 8
        Me.cmdEdit_OBSATEC.ImageIndex = 12
        Me.cmdEdit_OBSATEC.Name = "cmdEdit_OBSATEC"
        '
        'cmdXoa_ESSHPTC
        '
        Me.cmdXoa_ESSHPTC.Caption = "Xóa học phần tín chỉ"
        Me.cmdXoa_ESSHPTC.Id = 9
        Me.cmdXoa_ESSHPTC.ImageIndex = 4
        Me.cmdXoa_ESSHPTC.Name = "cmdXoa_ESSHPTC"
        '
        'cmdThongKe_GV
        '
        Me.cmdThongKe_GV.Caption = "Thông tin giáo viên"
        Me.cmdThongKe_GV.Id = 10
        Me.cmdThongKe_GV.ImageIndex = 15
        Me.cmdThongKe_GV.Name = "cmdThongKe_GV"
        '
        'cmdAdd_LTC
        '
        Me.cmdAdd_LTC.Caption = "Thêm lớp tín chỉ"
        Me.cmdAdd_LTC.Id = 11
        Me.cmdAdd_LTC.ImageIndex = 0
        Me.cmdAdd_LTC.Name = "cmdAdd_LTC"
        '
        'cmdXoa_ESSLTC
        '
        Me.cmdXoa_ESSLTC.Caption = "Xóa lớp tín chỉ"
        Me.cmdXoa_ESSLTC.Id = 12
        Me.cmdXoa_ESSLTC.ImageIndex = 4
        Me.cmdXoa_ESSLTC.Name = "cmdXoa_ESSLTC"
        '
        'cmdXoa_ESSPHLT
        '
        Me.cmdXoa_ESSPHLT.Caption = "Xóa phòng học"
        Me.cmdXoa_ESSPHLT.Id = 13
        Me.cmdXoa_ESSPHLT.ImageIndex = 4
        Me.cmdXoa_ESSPHLT.Name = "cmdXoa_ESSPHLT"
        '
        'cmdXoa_ESSGVLT
        '
        Me.cmdXoa_ESSGVLT.Caption = "Xóa giảng viên"
        Me.cmdXoa_ESSGVLT.Id = 14
        Me.cmdXoa_ESSGVLT.ImageIndex = 4
        Me.cmdXoa_ESSGVLT.Name = "cmdXoa_ESSGVLT"
        '
        'cmdAdd_LTH
        '
        Me.cmdAdd_LTH.Caption = "Thêm lớp tín chỉ"
        Me.cmdAdd_LTH.Id = 15
        Me.cmdAdd_LTH.ImageIndex = 0
        Me.cmdAdd_LTH.Name = "cmdAdd_LTH"
        '
        'cmdXoa_ESSLTH
        '
        Me.cmdXoa_ESSLTH.Caption = "Xóa lớp tín chỉ"
        Me.cmdXoa_ESSLTH.Id = 16
        Me.cmdXoa_ESSLTH.ImageIndex = 4
        Me.cmdXoa_ESSLTH.Name = "cmdXoa_ESSLTH"
        '
        'cmdXoa_ESSPHTH
        '
        Me.cmdXoa_ESSPHTH.Caption = "Xóa phòng học"
        Me.cmdXoa_ESSPHTH.Id = 17
        Me.cmdXoa_ESSPHTH.ImageIndex = 4
        Me.cmdXoa_ESSPHTH.Name = "cmdXoa_ESSPHTH"
        '
        'cmdXoa_ESSGVTH
        '
        Me.cmdXoa_ESSGVTH.Caption = "Xóa giảng viên"
        Me.cmdXoa_ESSGVTH.Id = 18
        Me.cmdXoa_ESSGVTH.ImageIndex = 4
        Me.cmdXoa_ESSGVTH.Name = "cmdXoa_ESSGVTH"
        '
        'cmdAdd_LTC_Ca
        '
        Me.cmdAdd_LTC_Ca.Caption = "Thêm cặp tiết cho lớp tín chỉ"
        Me.cmdAdd_LTC_Ca.Id = 19
        Me.cmdAdd_LTC_Ca.ImageIndex = 0
        Me.cmdAdd_LTC_Ca.Name = "cmdAdd_LTC_Ca"
        '
        'cmdAsign_OBSATEC
        '
        Me.cmdAsign_OBSATEC.Caption = "Phân bổ học phần tín chỉ"
        Me.cmdAsign_OBSATEC.Id = 20
        Me.cmdAsign_OBSATEC.ImageIndex = 13
        Me.cmdAsign_OBSATEC.Name = "cmdAsign_OBSATEC"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Xóa cặp tiết"
        Me.BarButtonItem1.Id = 21
        Me.BarButtonItem1.ImageIndex = 4
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'PopupMenu5
        '
        Me.PopupMenu5.Manager = Me.BarManager1
        Me.PopupMenu5.Name = "PopupMenu5"
        '
        'PopupMenu2
        '
        Me.PopupMenu2.Manager = Me.BarManager1
        Me.PopupMenu2.Name = "PopupMenu2"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'PopupMenu4
        '
        Me.PopupMenu4.Manager = Me.BarManager1
        Me.PopupMenu4.Name = "PopupMenu4"
        '
        'cmdSave_OBSATEC
        '
        Me.cmdSave_OBSATEC.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave_OBSATEC.Appearance.Options.UseFont = True
        Me.cmdSave_OBSATEC.ImageIndex = 18
        Me.cmdSave_OBSATEC.ImageList = Me.ImgMain
        Me.cmdSave_OBSATEC.Location = New System.Drawing.Point(1086, 12)
        Me.cmdSave_OBSATEC.Name = "cmdSave_OBSATEC"
        Me.cmdSave_OBSATEC.Size = New System.Drawing.Size(96, 25)
        Me.cmdSave_OBSATEC.TabIndex = 237
        Me.cmdSave_OBSATEC.Text = "Cập nhật"
        Me.cmdSave_OBSATEC.Visible = False
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grcLopTinChiLT_List
        Me.GridView1.Name = "GridView1"
        '
        'grcLopTinChiLT_List
        '
        Me.grcLopTinChiLT_List.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcLopTinChiLT_List.ContextMenuStrip = Me.cmsLyThuyet
        Me.grcLopTinChiLT_List.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcLopTinChiLT_List.Location = New System.Drawing.Point(395, 67)
        Me.grcLopTinChiLT_List.MainView = Me.grvLopTinChiLT_List
        Me.grcLopTinChiLT_List.Name = "grcLopTinChiLT_List"
        Me.grcLopTinChiLT_List.Size = New System.Drawing.Size(816, 320)
        Me.grcLopTinChiLT_List.TabIndex = 0
        Me.grcLopTinChiLT_List.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLopTinChiLT_List, Me.GridView1})
        '
        'cmsLyThuyet
        '
        Me.cmsLyThuyet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd_LopLyThuyet, Me.Add_CapTiet_LT, Me.Del_CapTiet_LT, Me.cmdDel_LopLyThuyet, Me.cmdPhamVi, Me.cmdPhanBoLopTinChi_TheoLop, Me.cmdCapPhong, Me.cmdCapNhat_LopTinCHi})
        Me.cmsLyThuyet.Name = "cmsLyThuyet"
        Me.cmsLyThuyet.ShowCheckMargin = True
        Me.cmsLyThuyet.Size = New System.Drawing.Size(310, 180)
        '
        'cmdAdd_LopLyThuyet
        '
        Me.cmdAdd_LopLyThuyet.Image = Global.PLANMAN.My.Resources.Resources.Add
        Me.cmdAdd_LopLyThuyet.Name = "cmdAdd_LopLyThuyet"
        Me.cmdAdd_LopLyThuyet.Size = New System.Drawing.Size(309, 22)
        Me.cmdAdd_LopLyThuyet.Text = "Bổ sung lớp lý thuyết"
        '
        'Add_CapTiet_LT
        '
        Me.Add_CapTiet_LT.Image = Global.PLANMAN.My.Resources.Resources.CauHinh
        Me.Add_CapTiet_LT.Name = "Add_CapTiet_LT"
        Me.Add_CapTiet_LT.Size = New System.Drawing.Size(309, 22)
        Me.Add_CapTiet_LT.Text = "Thêm cặp tiết lý thuyết"
        '
        'Del_CapTiet_LT
        '
        Me.Del_CapTiet_LT.Image = Global.PLANMAN.My.Resources.Resources.Close
        Me.Del_CapTiet_LT.Name = "Del_CapTiet_LT"
        Me.Del_CapTiet_LT.Size = New System.Drawing.Size(309, 22)
        Me.Del_CapTiet_LT.Text = "Xóa cặp tiết lý thuyết"
        '
        'cmdDel_LopLyThuyet
        '
        Me.cmdDel_LopLyThuyet.Image = Global.PLANMAN.My.Resources.Resources.Delete
        Me.cmdDel_LopLyThuyet.Name = "cmdDel_LopLyThuyet"
        Me.cmdDel_LopLyThuyet.Size = New System.Drawing.Size(309, 22)
        Me.cmdDel_LopLyThuyet.Text = "Xóa lớp lý thuyết"
        '
        'cmdPhamVi
        '
        Me.cmdPhamVi.Image = Global.PLANMAN.My.Resources.Resources.Save
        Me.cmdPhamVi.Name = "cmdPhamVi"
        Me.cmdPhamVi.Size = New System.Drawing.Size(309, 22)
        Me.cmdPhamVi.Text = "Xác định phạm vi của lớp"
        '
        'cmdPhanBoLopTinChi_TheoLop
        '
        Me.cmdPhanBoLopTinChi_TheoLop.Image = Global.PLANMAN.My.Resources.Resources.RaTruong
        Me.cmdPhanBoLopTinChi_TheoLop.Name = "cmdPhanBoLopTinChi_TheoLop"
        Me.cmdPhanBoLopTinChi_TheoLop.Size = New System.Drawing.Size(309, 22)
        Me.cmdPhanBoLopTinChi_TheoLop.Text = "Phân bổ lớp tín chỉ theo lớp hành chính"
        '
        'cmdCapPhong
        '
        Me.cmdCapPhong.Image = Global.PLANMAN.My.Resources.Resources.Home
        Me.cmdCapPhong.Name = "cmdCapPhong"
        Me.cmdCapPhong.Size = New System.Drawing.Size(309, 22)
        Me.cmdCapPhong.Text = "Cấp phòng"
        '
        'cmdCapNhat_LopTinCHi
        '
        Me.cmdCapNhat_LopTinCHi.Image = Global.PLANMAN.My.Resources.Resources.Save
        Me.cmdCapNhat_LopTinCHi.Name = "cmdCapNhat_LopTinCHi"
        Me.cmdCapNhat_LopTinCHi.Size = New System.Drawing.Size(309, 22)
        Me.cmdCapNhat_LopTinCHi.Text = "Cập nhật danh sách thông tin lớp tín chỉ"
        '
        'grvLopTinChiLT_List
        '
        Me.grvLopTinChiLT_List.Appearance.HeaderPanel.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvLopTinChiLT_List.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvLopTinChiLT_List.Appearance.Row.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvLopTinChiLT_List.Appearance.Row.Options.UseFont = True
        Me.grvLopTinChiLT_List.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon, Me.colSTT_lop, Me.colSo_sv_min, Me.colSo_sv_max, Me.colCaID, Me.colThu, Me.colTu_tiet, Me.colDen_tiet, Me.So_tiet, Me.colTu_tuan, Me.colDen_tuan, Me.colTu_ngay, Me.colDen_ngay, Me.colID_phong, Me.colID_cb, Me.colSo_tiet_tuan, Me.colTong_tiet, Me.colLocked})
        Me.grvLopTinChiLT_List.GridControl = Me.grcLopTinChiLT_List
        Me.grvLopTinChiLT_List.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.None, "", Me.colSTT_lop, "")})
        Me.grvLopTinChiLT_List.Name = "grvLopTinChiLT_List"
        Me.grvLopTinChiLT_List.OptionsSelection.MultiSelect = True
        Me.grvLopTinChiLT_List.OptionsView.ShowGroupPanel = False
        Me.grvLopTinChiLT_List.OptionsView.ShowViewCaption = True
        Me.grvLopTinChiLT_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ LÝ THUYẾT"
        '
        'colChon
        '
        Me.colChon.Caption = "Chọn"
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.Width = 55
        '
        'colSTT_lop
        '
        Me.colSTT_lop.Caption = "TT"
        Me.colSTT_lop.FieldName = "STT_lop"
        Me.colSTT_lop.Name = "colSTT_lop"
        Me.colSTT_lop.Visible = True
        Me.colSTT_lop.VisibleIndex = 0
        Me.colSTT_lop.Width = 31
        '
        'colSo_sv_min
        '
        Me.colSo_sv_min.Caption = "Min"
        Me.colSo_sv_min.ColumnEdit = Me.SpinEdit1
        Me.colSo_sv_min.FieldName = "So_sv_min"
        Me.colSo_sv_min.Name = "colSo_sv_min"
        Me.colSo_sv_min.Visible = True
        Me.colSo_sv_min.VisibleIndex = 1
        Me.colSo_sv_min.Width = 34
        '
        'colSo_sv_max
        '
        Me.colSo_sv_max.Caption = "Max"
        Me.colSo_sv_max.ColumnEdit = Me.SpinEdit1
        Me.colSo_sv_max.FieldName = "So_sv_max"
        Me.colSo_sv_max.Name = "colSo_sv_max"
        Me.colSo_sv_max.Visible = True
        Me.colSo_sv_max.VisibleIndex = 2
        Me.colSo_sv_max.Width = 29
        '
        'colCaID
        '
        Me.colCaID.Caption = "Ca"
        Me.colCaID.ColumnEdit = Me.lueCaID
        Me.colCaID.FieldName = "CaID"
        Me.colCaID.Name = "colCaID"
        Me.colCaID.Visible = True
        Me.colCaID.VisibleIndex = 3
        Me.colCaID.Width = 41
        '
        'colThu
        '
        Me.colThu.Caption = "Thứ"
        Me.colThu.FieldName = "Thu"
        Me.colThu.Name = "colThu"
        Me.colThu.Visible = True
        Me.colThu.VisibleIndex = 4
        Me.colThu.Width = 37
        '
        'colTu_tiet
        '
        Me.colTu_tiet.Caption = "Từ tiết"
        Me.colTu_tiet.FieldName = "Tu_tiet"
        Me.colTu_tiet.Name = "colTu_tiet"
        Me.colTu_tiet.Visible = True
        Me.colTu_tiet.VisibleIndex = 5
        Me.colTu_tiet.Width = 38
        '
        'colDen_tiet
        '
        Me.colDen_tiet.Caption = "Đến tiết"
        Me.colDen_tiet.FieldName = "Den_tiet"
        Me.colDen_tiet.Name = "colDen_tiet"
        Me.colDen_tiet.Visible = True
        Me.colDen_tiet.VisibleIndex = 6
        Me.colDen_tiet.Width = 50
        '
        'So_tiet
        '
        Me.So_tiet.Caption = "Số tiết"
        Me.So_tiet.FieldName = "So_tiet"
        Me.So_tiet.Name = "So_tiet"
        Me.So_tiet.Width = 100
        '
        'colTu_tuan
        '
        Me.colTu_tuan.AppearanceHeader.Options.UseTextOptions = True
        Me.colTu_tuan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTu_tuan.Caption = "Tuần đầu"
        Me.colTu_tuan.FieldName = "Tu_tuan"
        Me.colTu_tuan.Name = "colTu_tuan"
        Me.colTu_tuan.Visible = True
        Me.colTu_tuan.VisibleIndex = 7
        Me.colTu_tuan.Width = 50
        '
        'colDen_tuan
        '
        Me.colDen_tuan.Caption = "Tuần cuối"
        Me.colDen_tuan.FieldName = "Den_tuan"
        Me.colDen_tuan.Name = "colDen_tuan"
        Me.colDen_tuan.Visible = True
        Me.colDen_tuan.VisibleIndex = 8
        Me.colDen_tuan.Width = 50
        '
        'colTu_ngay
        '
        Me.colTu_ngay.Caption = "Từ ngày"
        Me.colTu_ngay.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colTu_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colTu_ngay.FieldName = "Tu_ngay"
        Me.colTu_ngay.Name = "colTu_ngay"
        Me.colTu_ngay.Visible = True
        Me.colTu_ngay.VisibleIndex = 9
        Me.colTu_ngay.Width = 65
        '
        'colDen_ngay
        '
        Me.colDen_ngay.Caption = "Đến ngày"
        Me.colDen_ngay.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colDen_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDen_ngay.FieldName = "Den_ngay"
        Me.colDen_ngay.Name = "colDen_ngay"
        Me.colDen_ngay.Visible = True
        Me.colDen_ngay.VisibleIndex = 10
        Me.colDen_ngay.Width = 74
        '
        'colID_phong
        '
        Me.colID_phong.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.colID_phong.AppearanceCell.Options.UseFont = True
        Me.colID_phong.Caption = "P.Học"
        Me.colID_phong.ColumnEdit = Me.luePhongHoc
        Me.colID_phong.FieldName = "ID_phong"
        Me.colID_phong.Name = "colID_phong"
        Me.colID_phong.Visible = True
        Me.colID_phong.VisibleIndex = 11
        Me.colID_phong.Width = 48
        '
        'colID_cb
        '
        Me.colID_cb.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.colID_cb.AppearanceCell.Options.UseFont = True
        Me.colID_cb.Caption = "Giảng viên"
        Me.colID_cb.ColumnEdit = Me.lueGiaoVien
        Me.colID_cb.FieldName = "ID_cb"
        Me.colID_cb.Name = "colID_cb"
        Me.colID_cb.Visible = True
        Me.colID_cb.VisibleIndex = 12
        Me.colID_cb.Width = 137
        '
        'colSo_tiet_tuan
        '
        Me.colSo_tiet_tuan.Caption = "Số tiết/Tuần"
        Me.colSo_tiet_tuan.FieldName = "So_tiet_tuan"
        Me.colSo_tiet_tuan.Name = "colSo_tiet_tuan"
        Me.colSo_tiet_tuan.Width = 85
        '
        'colTong_tiet
        '
        Me.colTong_tiet.Caption = "Tổng tiết"
        Me.colTong_tiet.FieldName = "Tong_tiet"
        Me.colTong_tiet.Name = "colTong_tiet"
        '
        'colLocked
        '
        Me.colLocked.Caption = "Lock"
        Me.colLocked.FieldName = "Locked"
        Me.colLocked.Name = "colLocked"
        Me.colLocked.Width = 100
        '
        'cmsMain
        '
        Me.cmsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Add_KeHoachKy, Me.Open_KeHoachKy, Me.Save_ChoTrong_KeHoachKy, Me.Refresh_KeHoachKy, Me.InThờiKhóaBiểuToolStripMenuItem, Me.ChuẩnHóaTKBToolStripMenuItem, Me.XemTheoPhòngHọcToolStripMenuItem, Me.XemTheoGiảngViênToolStripMenuItem, Me.XemTheoLớpHọcPhầnTínChỉToolStripMenuItem, Me.cmdTKB_Import_Excel})
        Me.cmsMain.Name = "cmsMain"
        Me.cmsMain.Size = New System.Drawing.Size(278, 224)
        '
        'Add_KeHoachKy
        '
        Me.Add_KeHoachKy.Image = Global.PLANMAN.My.Resources.Resources.Add
        Me.Add_KeHoachKy.Name = "Add_KeHoachKy"
        Me.Add_KeHoachKy.Size = New System.Drawing.Size(277, 22)
        Me.Add_KeHoachKy.Text = "Tạo kế hoạch kỳ"
        '
        'Open_KeHoachKy
        '
        Me.Open_KeHoachKy.Image = Global.PLANMAN.My.Resources.Resources.Locked
        Me.Open_KeHoachKy.Name = "Open_KeHoachKy"
        Me.Open_KeHoachKy.Size = New System.Drawing.Size(277, 22)
        Me.Open_KeHoachKy.Text = "Mở kế hoạch kỳ"
        '
        'Save_ChoTrong_KeHoachKy
        '
        Me.Save_ChoTrong_KeHoachKy.Image = Global.PLANMAN.My.Resources.Resources.Save
        Me.Save_ChoTrong_KeHoachKy.Name = "Save_ChoTrong_KeHoachKy"
        Me.Save_ChoTrong_KeHoachKy.Size = New System.Drawing.Size(277, 22)
        Me.Save_ChoTrong_KeHoachKy.Text = "Cập nhật chỗ trống khi đăng ký tín chỉ"
        '
        'Refresh_KeHoachKy
        '
        Me.Refresh_KeHoachKy.Image = Global.PLANMAN.My.Resources.Resources.ChuyenLop
        Me.Refresh_KeHoachKy.Name = "Refresh_KeHoachKy"
        Me.Refresh_KeHoachKy.Size = New System.Drawing.Size(277, 22)
        Me.Refresh_KeHoachKy.Text = "Refresh"
        '
        'InThờiKhóaBiểuToolStripMenuItem
        '
        Me.InThờiKhóaBiểuToolStripMenuItem.Name = "InThờiKhóaBiểuToolStripMenuItem"
        Me.InThờiKhóaBiểuToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.InThờiKhóaBiểuToolStripMenuItem.Text = "In thời khóa biểu"
        '
        'ChuẩnHóaTKBToolStripMenuItem
        '
        Me.ChuẩnHóaTKBToolStripMenuItem.Name = "ChuẩnHóaTKBToolStripMenuItem"
        Me.ChuẩnHóaTKBToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ChuẩnHóaTKBToolStripMenuItem.Text = "Chuẩn hóa TKB"
        '
        'XemTheoPhòngHọcToolStripMenuItem
        '
        Me.XemTheoPhòngHọcToolStripMenuItem.Name = "XemTheoPhòngHọcToolStripMenuItem"
        Me.XemTheoPhòngHọcToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.XemTheoPhòngHọcToolStripMenuItem.Text = "Xem theo Phòng học"
        '
        'XemTheoGiảngViênToolStripMenuItem
        '
        Me.XemTheoGiảngViênToolStripMenuItem.Name = "XemTheoGiảngViênToolStripMenuItem"
        Me.XemTheoGiảngViênToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.XemTheoGiảngViênToolStripMenuItem.Text = "Xem theo Giảng viên"
        '
        'XemTheoLớpHọcPhầnTínChỉToolStripMenuItem
        '
        Me.XemTheoLớpHọcPhầnTínChỉToolStripMenuItem.Name = "XemTheoLớpHọcPhầnTínChỉToolStripMenuItem"
        Me.XemTheoLớpHọcPhầnTínChỉToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.XemTheoLớpHọcPhầnTínChỉToolStripMenuItem.Text = "Xem theo Lớp học phần tín chỉ"
        '
        'cmdTKB_Import_Excel
        '
        Me.cmdTKB_Import_Excel.Name = "cmdTKB_Import_Excel"
        Me.cmdTKB_Import_Excel.Size = New System.Drawing.Size(277, 22)
        Me.cmdTKB_Import_Excel.Text = "Import TKB từ Excel"
        '
        'grcLopTinChiTH_List
        '
        Me.grcLopTinChiTH_List.AccessibleDescription = ""
        Me.grcLopTinChiTH_List.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcLopTinChiTH_List.ContextMenuStrip = Me.cmsThucHanh
        Me.grcLopTinChiTH_List.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcLopTinChiTH_List.Location = New System.Drawing.Point(395, 393)
        Me.grcLopTinChiTH_List.MainView = Me.grvLopTinChiTH_List
        Me.grcLopTinChiTH_List.Name = "grcLopTinChiTH_List"
        Me.grcLopTinChiTH_List.Size = New System.Drawing.Size(816, 260)
        Me.grcLopTinChiTH_List.TabIndex = 1
        Me.grcLopTinChiTH_List.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLopTinChiTH_List, Me.GridView2})
        '
        'cmsThucHanh
        '
        Me.cmsThucHanh.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Add_Lop_TH, Me.Add_CapTiet_TH, Me.Del_CapTiet_TH, Me.Del_Lop_TH})
        Me.cmsThucHanh.Name = "cmsThucHanh"
        Me.cmsThucHanh.ShowCheckMargin = True
        Me.cmsThucHanh.Size = New System.Drawing.Size(227, 92)
        '
        'Add_Lop_TH
        '
        Me.Add_Lop_TH.Image = Global.PLANMAN.My.Resources.Resources.Add
        Me.Add_Lop_TH.Name = "Add_Lop_TH"
        Me.Add_Lop_TH.Size = New System.Drawing.Size(226, 22)
        Me.Add_Lop_TH.Text = "Thêm lớp thực hành"
        '
        'Add_CapTiet_TH
        '
        Me.Add_CapTiet_TH.Image = Global.PLANMAN.My.Resources.Resources.Edit
        Me.Add_CapTiet_TH.Name = "Add_CapTiet_TH"
        Me.Add_CapTiet_TH.Size = New System.Drawing.Size(226, 22)
        Me.Add_CapTiet_TH.Text = "Thêm cặp tiết thực hành"
        '
        'Del_CapTiet_TH
        '
        Me.Del_CapTiet_TH.Image = Global.PLANMAN.My.Resources.Resources.Close
        Me.Del_CapTiet_TH.Name = "Del_CapTiet_TH"
        Me.Del_CapTiet_TH.Size = New System.Drawing.Size(226, 22)
        Me.Del_CapTiet_TH.Text = "Xóa cặp tiết thực hành"
        '
        'Del_Lop_TH
        '
        Me.Del_Lop_TH.Image = Global.PLANMAN.My.Resources.Resources.Delete
        Me.Del_Lop_TH.Name = "Del_Lop_TH"
        Me.Del_Lop_TH.Size = New System.Drawing.Size(226, 22)
        Me.Del_Lop_TH.Text = "Xóa lớp thực hành"
        '
        'grvLopTinChiTH_List
        '
        Me.grvLopTinChiTH_List.Appearance.HeaderPanel.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvLopTinChiTH_List.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvLopTinChiTH_List.Appearance.Row.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvLopTinChiTH_List.Appearance.Row.Options.UseFont = True
        Me.grvLopTinChiTH_List.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon2, Me.colSTT, Me.colSo_sv_min1, Me.colSo_sv_max1, Me.colCaID1, Me.colThu1, Me.colTu_tiet1, Me.colDen_tiet1, Me.So_Tiet1, Me.colTu_tuan1, Me.colDen_tuan1, Me.colTu_ngay1, Me.colDen_ngay1, Me.colID_phong1, Me.colID_cb1, Me.colSo_tiet_tuan1, Me.colLocked2, Me.colTong_tiet1})
        Me.grvLopTinChiTH_List.GridControl = Me.grcLopTinChiTH_List
        Me.grvLopTinChiTH_List.Name = "grvLopTinChiTH_List"
        Me.grvLopTinChiTH_List.OptionsView.ShowGroupPanel = False
        Me.grvLopTinChiTH_List.OptionsView.ShowViewCaption = True
        Me.grvLopTinChiTH_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ THỰC HÀNH/THẢO LUẬN/BÀI TẬP"
        '
        'colChon2
        '
        Me.colChon2.Caption = "Chọn"
        Me.colChon2.FieldName = "Chon"
        Me.colChon2.Name = "colChon2"
        Me.colChon2.Width = 52
        '
        'colSTT
        '
        Me.colSTT.Caption = "TT"
        Me.colSTT.FieldName = "STT_lop"
        Me.colSTT.Name = "colSTT"
        Me.colSTT.Visible = True
        Me.colSTT.VisibleIndex = 0
        Me.colSTT.Width = 43
        '
        'colSo_sv_min1
        '
        Me.colSo_sv_min1.Caption = "Tối thiểu"
        Me.colSo_sv_min1.ColumnEdit = Me.SpinEdit2
        Me.colSo_sv_min1.FieldName = "So_sv_min"
        Me.colSo_sv_min1.Name = "colSo_sv_min1"
        Me.colSo_sv_min1.Visible = True
        Me.colSo_sv_min1.VisibleIndex = 1
        Me.colSo_sv_min1.Width = 60
        '
        'colSo_sv_max1
        '
        Me.colSo_sv_max1.Caption = "Tối đa"
        Me.colSo_sv_max1.ColumnEdit = Me.SpinEdit2
        Me.colSo_sv_max1.FieldName = "So_sv_max"
        Me.colSo_sv_max1.Name = "colSo_sv_max1"
        Me.colSo_sv_max1.Visible = True
        Me.colSo_sv_max1.VisibleIndex = 2
        Me.colSo_sv_max1.Width = 59
        '
        'colCaID1
        '
        Me.colCaID1.Caption = "Ca học"
        Me.colCaID1.ColumnEdit = Me.lueCaHocTH
        Me.colCaID1.FieldName = "CaID"
        Me.colCaID1.Name = "colCaID1"
        Me.colCaID1.Visible = True
        Me.colCaID1.VisibleIndex = 3
        Me.colCaID1.Width = 65
        '
        'colThu1
        '
        Me.colThu1.Caption = "Thứ"
        Me.colThu1.FieldName = "Thu"
        Me.colThu1.Name = "colThu1"
        Me.colThu1.Visible = True
        Me.colThu1.VisibleIndex = 4
        Me.colThu1.Width = 52
        '
        'colTu_tiet1
        '
        Me.colTu_tiet1.Caption = "Từ tiết"
        Me.colTu_tiet1.FieldName = "Tu_tiet"
        Me.colTu_tiet1.Name = "colTu_tiet1"
        Me.colTu_tiet1.Visible = True
        Me.colTu_tiet1.VisibleIndex = 5
        Me.colTu_tiet1.Width = 54
        '
        'colDen_tiet1
        '
        Me.colDen_tiet1.Caption = "Đến tiết"
        Me.colDen_tiet1.FieldName = "Den_tiet"
        Me.colDen_tiet1.Name = "colDen_tiet1"
        Me.colDen_tiet1.Visible = True
        Me.colDen_tiet1.VisibleIndex = 6
        Me.colDen_tiet1.Width = 70
        '
        'So_Tiet1
        '
        Me.So_Tiet1.Caption = "Số tiết/Ca"
        Me.So_Tiet1.FieldName = "So_tiet"
        Me.So_Tiet1.Name = "So_Tiet1"
        Me.So_Tiet1.Width = 100
        '
        'colTu_tuan1
        '
        Me.colTu_tuan1.Caption = "Tuần đầu"
        Me.colTu_tuan1.FieldName = "Tu_tuan"
        Me.colTu_tuan1.Name = "colTu_tuan1"
        Me.colTu_tuan1.Visible = True
        Me.colTu_tuan1.VisibleIndex = 7
        '
        'colDen_tuan1
        '
        Me.colDen_tuan1.Caption = "Tuần cuối"
        Me.colDen_tuan1.FieldName = "Den_tuan"
        Me.colDen_tuan1.Name = "colDen_tuan1"
        Me.colDen_tuan1.Visible = True
        Me.colDen_tuan1.VisibleIndex = 8
        '
        'colTu_ngay1
        '
        Me.colTu_ngay1.Caption = "Từ ngày"
        Me.colTu_ngay1.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colTu_ngay1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colTu_ngay1.FieldName = "Tu_ngay"
        Me.colTu_ngay1.Name = "colTu_ngay1"
        Me.colTu_ngay1.Visible = True
        Me.colTu_ngay1.VisibleIndex = 9
        Me.colTu_ngay1.Width = 92
        '
        'colDen_ngay1
        '
        Me.colDen_ngay1.Caption = "Đến ngày"
        Me.colDen_ngay1.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colDen_ngay1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDen_ngay1.FieldName = "Den_ngay"
        Me.colDen_ngay1.Name = "colDen_ngay1"
        Me.colDen_ngay1.Visible = True
        Me.colDen_ngay1.VisibleIndex = 10
        Me.colDen_ngay1.Width = 104
        '
        'colID_phong1
        '
        Me.colID_phong1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.colID_phong1.AppearanceCell.Options.UseFont = True
        Me.colID_phong1.Caption = "Phòng học"
        Me.colID_phong1.ColumnEdit = Me.luePhongHocTH
        Me.colID_phong1.FieldName = "ID_phong"
        Me.colID_phong1.Name = "colID_phong1"
        Me.colID_phong1.Visible = True
        Me.colID_phong1.VisibleIndex = 11
        Me.colID_phong1.Width = 112
        '
        'colID_cb1
        '
        Me.colID_cb1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.colID_cb1.AppearanceCell.Options.UseFont = True
        Me.colID_cb1.Caption = "Giảng viên"
        Me.colID_cb1.ColumnEdit = Me.lueGiaoVienTH
        Me.colID_cb1.FieldName = "ID_cb"
        Me.colID_cb1.Name = "colID_cb1"
        Me.colID_cb1.Visible = True
        Me.colID_cb1.VisibleIndex = 12
        Me.colID_cb1.Width = 168
        '
        'colSo_tiet_tuan1
        '
        Me.colSo_tiet_tuan1.Caption = "Số tiết/Tuần"
        Me.colSo_tiet_tuan1.FieldName = "So_tiet_tuan"
        Me.colSo_tiet_tuan1.Name = "colSo_tiet_tuan1"
        Me.colSo_tiet_tuan1.Width = 81
        '
        'colLocked2
        '
        Me.colLocked2.Caption = "Lock"
        Me.colLocked2.FieldName = "Locked"
        Me.colLocked2.Name = "colLocked2"
        Me.colLocked2.Width = 101
        '
        'colTong_tiet1
        '
        Me.colTong_tiet1.Caption = "Tổng tiết"
        Me.colTong_tiet1.FieldName = "Tong_tiet"
        Me.colTong_tiet1.Name = "colTong_tiet1"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grcLopTinChiTH_List
        Me.GridView2.Name = "GridView2"
        '
        'colBai_tap_lon
        '
        Me.colBai_tap_lon.Caption = "Thảo luận"
        Me.colBai_tap_lon.FieldName = "Bai_tap_lon"
        Me.colBai_tap_lon.Name = "colBai_tap_lon"
        Me.colBai_tap_lon.Width = 62
        '
        'lblThongTinDotTinChi
        '
        Me.lblThongTinDotTinChi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblThongTinDotTinChi.AutoSize = True
        Me.lblThongTinDotTinChi.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThongTinDotTinChi.Location = New System.Drawing.Point(616, 44)
        Me.lblThongTinDotTinChi.Name = "lblThongTinDotTinChi"
        Me.lblThongTinDotTinChi.Size = New System.Drawing.Size(175, 15)
        Me.lblThongTinDotTinChi.TabIndex = 243
        Me.lblThongTinDotTinChi.Text = "HỌC KỲ ... NĂM HỌC ... ĐỢT "
        Me.lblThongTinDotTinChi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(2, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 26)
        Me.Label4.TabIndex = 249
        Me.Label4.Text = "Khoa quản lý môn:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_khoa_mon
        '
        Me.cmbID_khoa_mon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa_mon.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbID_khoa_mon.ItemHeight = 15
        Me.cmbID_khoa_mon.Location = New System.Drawing.Point(115, 41)
        Me.cmbID_khoa_mon.Name = "cmbID_khoa_mon"
        Me.cmbID_khoa_mon.Size = New System.Drawing.Size(415, 23)
        Me.cmbID_khoa_mon.TabIndex = 248
        '
        'lorlaVia_LopHocPhanTinChi_DanhSach
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1212, 665)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbID_khoa_mon)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblThongTinDotTinChi)
        Me.Controls.Add(Me.grcHocPhanTC)
        Me.Controls.Add(Me.grbPhamVi)
        Me.Controls.Add(Me.cmdSave_OBSATEC)
        Me.Controls.Add(Me.grcLopTinChiTH_List)
        Me.Controls.Add(Me.grcLopTinChiLT_List)
        Me.Controls.Add(Me.BarDockControl3)
        Me.Controls.Add(Me.BarDockControl4)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "lorlaVia_LopHocPhanTinChi_DanhSach"
        Me.Text = "LAP KE HOACH LOP TIN CHI"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.SpinEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCaHocTH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luePhongHocTH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueGiaoVienTH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCaID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luePhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcHocPhanTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsThem_HocPhan_TC.ResumeLayout(False)
        CType(Me.grvHocPhanTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbPhamVi.ResumeLayout(False)
        Me.grbPhamVi.PerformLayout()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcLopTinChiLT_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsLyThuyet.ResumeLayout(False)
        CType(Me.grvLopTinChiLT_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMain.ResumeLayout(False)
        CType(Me.grcLopTinChiTH_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsThucHanh.ResumeLayout(False)
        CType(Me.grvLopTinChiTH_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
