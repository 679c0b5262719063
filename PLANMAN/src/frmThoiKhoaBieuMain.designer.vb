Partial Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThoiKhoaBieuMain))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdOpen = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdXep_TuDong = New System.Windows.Forms.ToolStripButton()
        Me.cmdSchedulingManual = New System.Windows.Forms.ToolStripButton()
        Me.cmdXepGiaoVien = New System.Windows.Forms.ToolStripButton()
        Me.btnCheck = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuThongKeGiaoVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThongKeLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdChucNangKhac = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdCopy_LopGhep = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave_as = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete_as = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSchedulingAuto_as = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNgayNghi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSoLuong_GiangVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdTaoSuKien = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCreate_TKB_TInChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ĐăngKýTínChỉTựĐộngToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdTaoSuKienTuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintMain = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_PLAN__Truong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_LichThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_LichThi_BM = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_TungBoMon = New System.Windows.Forms.ToolStripMenuItem()
        Me.InTheoMẫuTKBMớiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_Ca3Ca = New System.Windows.Forms.ToolStripMenuItem()
        Me.Print_TKB_CaKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.InTheoMẫuTKBTheoThứToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.print_TKB_Lop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdLock = New System.Windows.Forms.ToolStripButton()
        Me.cmdUnlock = New System.Windows.Forms.ToolStripButton()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.txtWid = New System.Windows.Forms.ToolStripTextBox()
        Me.txtHei = New System.Windows.Forms.ToolStripTextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabLop = New System.Windows.Forms.TabPage()
        Me.fgLop = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabGiaoVien = New System.Windows.Forms.TabPage()
        Me.fgGiaoVien = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabPhong = New System.Windows.Forms.TabPage()
        Me.fgPhong = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabSuKien = New System.Windows.Forms.TabPage()
        Me.fgSuKien = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabSuaTiet = New System.Windows.Forms.TabPage()
        Me.all = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.grcCapTiet_TKB = New DevExpress.XtraGrid.GridControl()
        Me.grvCTDTChiTiet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTen_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_mon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCa_hoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCap_tiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_tiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTu_tiet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Locked = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lueKhoiKienThuc = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.SpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.SpinEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbTuan = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbID_bo_mon = New System.Windows.Forms.ComboBox()
        Me.lblTieuDe = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_Khoa = New System.Windows.Forms.ComboBox()
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabLop.SuspendLayout()
        CType(Me.fgLop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGiaoVien.SuspendLayout()
        CType(Me.fgGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPhong.SuspendLayout()
        CType(Me.fgPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSuKien.SuspendLayout()
        CType(Me.fgSuKien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSuaTiet.SuspendLayout()
        CType(Me.all.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcCapTiet_TKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvCTDTChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueKhoiKienThuc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOpen, Me.cmdSave, Me.cmdDelete, Me.cmdXep_TuDong, Me.cmdSchedulingManual, Me.cmdXepGiaoVien, Me.btnCheck, Me.cmdChucNangKhac, Me.cmdPrintMain, Me.cmdLock, Me.cmdUnlock, Me.cmdExportExcel, Me.cmdClose, Me.txtWid, Me.txtHei})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 541)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(869, 27)
        Me.ToolStrip1.TabIndex = 24
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdOpen
        '
        Me.cmdOpen.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpen.Image = My.Resources.Resources.Folder
        Me.cmdOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(86, 24)
        Me.cmdOpen.Text = "Mở tkb"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(63, 24)
        Me.cmdSave.Text = "Lưu"
        '
        'cmdDelete
        '
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(62, 24)
        Me.cmdDelete.Text = "Xoá"
        '
        'cmdXep_TuDong
        '
        Me.cmdXep_TuDong.Enabled = False
        Me.cmdXep_TuDong.Image = My.Resources.Resources.Import
        Me.cmdXep_TuDong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdXep_TuDong.Name = "cmdXep_TuDong"
        Me.cmdXep_TuDong.Size = New System.Drawing.Size(127, 24)
        Me.cmdXep_TuDong.Text = "TKB tự động"
        '
        'cmdSchedulingManual
        '
        Me.cmdSchedulingManual.Enabled = False
        Me.cmdSchedulingManual.Image = My.Resources.Resources.Edit
        Me.cmdSchedulingManual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSchedulingManual.Name = "cmdSchedulingManual"
        Me.cmdSchedulingManual.Size = New System.Drawing.Size(156, 24)
        Me.cmdSchedulingManual.Text = "Kéo thả thủ công"
        '
        'cmdXepGiaoVien
        '
        Me.cmdXepGiaoVien.Image = My.Resources.Resources.HosoSV
        Me.cmdXepGiaoVien.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdXepGiaoVien.Name = "cmdXepGiaoVien"
        Me.cmdXepGiaoVien.Size = New System.Drawing.Size(133, 24)
        Me.cmdXepGiaoVien.Text = "Xếp giáo viên"
        '
        'btnCheck
        '
        Me.btnCheck.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuThongKeGiaoVien, Me.mnuThongKeLop})
        Me.btnCheck.Enabled = False
        Me.btnCheck.Image = My.Resources.Resources.ThongKe
        Me.btnCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(185, 24)
        Me.btnCheck.Text = "Sức căng lớp và GV"
        '
        'mnuThongKeGiaoVien
        '
        Me.mnuThongKeGiaoVien.Name = "mnuThongKeGiaoVien"
        Me.mnuThongKeGiaoVien.Size = New System.Drawing.Size(297, 26)
        Me.mnuThongKeGiaoVien.Text = "Số sự kiện của từng giáo viên"
        '
        'mnuThongKeLop
        '
        Me.mnuThongKeLop.Name = "mnuThongKeLop"
        Me.mnuThongKeLop.Size = New System.Drawing.Size(297, 26)
        Me.mnuThongKeLop.Text = "Số sự kiện của từng lớp"
        '
        'cmdChucNangKhac
        '
        Me.cmdChucNangKhac.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCopy_LopGhep, Me.mnuSave_as, Me.mnuDelete_as, Me.mnuSchedulingAuto_as, Me.mnuNgayNghi, Me.cmdSoLuong_GiangVien, Me.cmdTaoSuKien, Me.cmdCreate_TKB_TInChi, Me.ĐăngKýTínChỉTựĐộngToolStripMenuItem, Me.cmdTaoSuKienTuan})
        Me.cmdChucNangKhac.Enabled = False
        Me.cmdChucNangKhac.Image = My.Resources.Resources.NhapTruong
        Me.cmdChucNangKhac.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChucNangKhac.Name = "cmdChucNangKhac"
        Me.cmdChucNangKhac.Size = New System.Drawing.Size(159, 24)
        Me.cmdChucNangKhac.Text = "Chức năng khác"
        '
        'cmdCopy_LopGhep
        '
        Me.cmdCopy_LopGhep.Image = My.Resources.Resources.Import
        Me.cmdCopy_LopGhep.Name = "cmdCopy_LopGhep"
        Me.cmdCopy_LopGhep.Size = New System.Drawing.Size(386, 26)
        Me.cmdCopy_LopGhep.Text = "Sao lưu TKB nhiều tuần"
        '
        'mnuSave_as
        '
        Me.mnuSave_as.Image = My.Resources.Resources.Save
        Me.mnuSave_as.Name = "mnuSave_as"
        Me.mnuSave_as.Size = New System.Drawing.Size(386, 26)
        Me.mnuSave_as.Text = "Lưu TKB thành nhiều tuần"
        Me.mnuSave_as.Visible = False
        '
        'mnuDelete_as
        '
        Me.mnuDelete_as.Image = My.Resources.Resources.Delete
        Me.mnuDelete_as.Name = "mnuDelete_as"
        Me.mnuDelete_as.Size = New System.Drawing.Size(386, 26)
        Me.mnuDelete_as.Text = "Xoá TKB nhiểu tuần"
        Me.mnuDelete_as.Visible = False
        '
        'mnuSchedulingAuto_as
        '
        Me.mnuSchedulingAuto_as.Image = My.Resources.Resources.Import
        Me.mnuSchedulingAuto_as.Name = "mnuSchedulingAuto_as"
        Me.mnuSchedulingAuto_as.Size = New System.Drawing.Size(386, 26)
        Me.mnuSchedulingAuto_as.Text = "Xếp tự động TKB nhiều tuần"
        Me.mnuSchedulingAuto_as.Visible = False
        '
        'mnuNgayNghi
        '
        Me.mnuNgayNghi.Image = My.Resources.Resources.ChuongTrinhDaoTao
        Me.mnuNgayNghi.Name = "mnuNgayNghi"
        Me.mnuNgayNghi.Size = New System.Drawing.Size(386, 26)
        Me.mnuNgayNghi.Text = "Thêm ngày nghỉ lớp, giáo viên, phòng học"
        '
        'cmdSoLuong_GiangVien
        '
        Me.cmdSoLuong_GiangVien.Image = My.Resources.Resources.ThongKe
        Me.cmdSoLuong_GiangVien.Name = "cmdSoLuong_GiangVien"
        Me.cmdSoLuong_GiangVien.Size = New System.Drawing.Size(386, 26)
        Me.cmdSoLuong_GiangVien.Text = "Nhập số lượng giáo viên giảng dạy"
        '
        'cmdTaoSuKien
        '
        Me.cmdTaoSuKien.Image = My.Resources.Resources.Add
        Me.cmdTaoSuKien.Name = "cmdTaoSuKien"
        Me.cmdTaoSuKien.Size = New System.Drawing.Size(386, 26)
        Me.cmdTaoSuKien.Text = "Tạo thêm sự kiện cả kỳ"
        '
        'cmdCreate_TKB_TInChi
        '
        Me.cmdCreate_TKB_TInChi.Image = My.Resources.Resources.HeThong
        Me.cmdCreate_TKB_TInChi.Name = "cmdCreate_TKB_TInChi"
        Me.cmdCreate_TKB_TInChi.Size = New System.Drawing.Size(386, 26)
        Me.cmdCreate_TKB_TInChi.Text = "Tạo lớp tín chỉ tự động"
        '
        'ĐăngKýTínChỉTựĐộngToolStripMenuItem
        '
        Me.ĐăngKýTínChỉTựĐộngToolStripMenuItem.Image = My.Resources.Resources.Home
        Me.ĐăngKýTínChỉTựĐộngToolStripMenuItem.Name = "ĐăngKýTínChỉTựĐộngToolStripMenuItem"
        Me.ĐăngKýTínChỉTựĐộngToolStripMenuItem.Size = New System.Drawing.Size(386, 26)
        Me.ĐăngKýTínChỉTựĐộngToolStripMenuItem.Text = "Đăng ký tín chỉ tự động"
        '
        'cmdTaoSuKienTuan
        '
        Me.cmdTaoSuKienTuan.Image = My.Resources.Resources.Add
        Me.cmdTaoSuKienTuan.Name = "cmdTaoSuKienTuan"
        Me.cmdTaoSuKienTuan.Size = New System.Drawing.Size(386, 26)
        Me.cmdTaoSuKienTuan.Text = "Tạo thêm sự kiện theo từng tuần đã chọn"
        '
        'cmdPrintMain
        '
        Me.cmdPrintMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_PLAN__Truong, Me.cmdPrint_LichThi, Me.cmdPrint_LichThi_BM, Me.cmdPrint_TungBoMon, Me.InTheoMẫuTKBMớiToolStripMenuItem, Me.cmdPrint_Ca3Ca, Me.Print_TKB_CaKy, Me.InTheoMẫuTKBTheoThứToolStripMenuItem, Me.print_TKB_Lop})
        Me.cmdPrintMain.Image = My.Resources.Resources.Print
        Me.cmdPrintMain.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrintMain.Name = "cmdPrintMain"
        Me.cmdPrintMain.Size = New System.Drawing.Size(101, 24)
        Me.cmdPrintMain.Text = "Báo cáo"
        '
        'cmdPrint_PLAN__Truong
        '
        Me.cmdPrint_PLAN__Truong.Image = My.Resources.Resources.Print
        Me.cmdPrint_PLAN__Truong.Name = "cmdPrint_PLAN__Truong"
        Me.cmdPrint_PLAN__Truong.Size = New System.Drawing.Size(275, 26)
        Me.cmdPrint_PLAN__Truong.Text = "In thời khóa biểu"
        Me.cmdPrint_PLAN__Truong.Visible = False
        '
        'cmdPrint_LichThi
        '
        Me.cmdPrint_LichThi.Image = My.Resources.Resources.Print
        Me.cmdPrint_LichThi.Name = "cmdPrint_LichThi"
        Me.cmdPrint_LichThi.Size = New System.Drawing.Size(275, 26)
        Me.cmdPrint_LichThi.Text = "Lịch thi theo kỳ"
        Me.cmdPrint_LichThi.Visible = False
        '
        'cmdPrint_LichThi_BM
        '
        Me.cmdPrint_LichThi_BM.Image = My.Resources.Resources.Print
        Me.cmdPrint_LichThi_BM.Name = "cmdPrint_LichThi_BM"
        Me.cmdPrint_LichThi_BM.Size = New System.Drawing.Size(275, 26)
        Me.cmdPrint_LichThi_BM.Text = "Lịch thi theo Bộ môn"
        Me.cmdPrint_LichThi_BM.Visible = False
        '
        'cmdPrint_TungBoMon
        '
        Me.cmdPrint_TungBoMon.Name = "cmdPrint_TungBoMon"
        Me.cmdPrint_TungBoMon.Size = New System.Drawing.Size(275, 26)
        Me.cmdPrint_TungBoMon.Text = "Lịch thi theo từng bộ môn"
        Me.cmdPrint_TungBoMon.Visible = False
        '
        'InTheoMẫuTKBMớiToolStripMenuItem
        '
        Me.InTheoMẫuTKBMớiToolStripMenuItem.Name = "InTheoMẫuTKBMớiToolStripMenuItem"
        Me.InTheoMẫuTKBMớiToolStripMenuItem.Size = New System.Drawing.Size(275, 26)
        Me.InTheoMẫuTKBMớiToolStripMenuItem.Text = "In theo mẫu TKB 2 ca"
        '
        'cmdPrint_Ca3Ca
        '
        Me.cmdPrint_Ca3Ca.Name = "cmdPrint_Ca3Ca"
        Me.cmdPrint_Ca3Ca.Size = New System.Drawing.Size(275, 26)
        Me.cmdPrint_Ca3Ca.Text = "In TKB cả 3 ca học"
        Me.cmdPrint_Ca3Ca.Visible = False
        '
        'Print_TKB_CaKy
        '
        Me.Print_TKB_CaKy.Name = "Print_TKB_CaKy"
        Me.Print_TKB_CaKy.Size = New System.Drawing.Size(275, 26)
        Me.Print_TKB_CaKy.Text = "In tkb lớp - cả kỳ"
        '
        'InTheoMẫuTKBTheoThứToolStripMenuItem
        '
        Me.InTheoMẫuTKBTheoThứToolStripMenuItem.Name = "InTheoMẫuTKBTheoThứToolStripMenuItem"
        Me.InTheoMẫuTKBTheoThứToolStripMenuItem.Size = New System.Drawing.Size(275, 26)
        Me.InTheoMẫuTKBTheoThứToolStripMenuItem.Text = "In theo mẫu TKB theo thứ"
        Me.InTheoMẫuTKBTheoThứToolStripMenuItem.Visible = False
        '
        'print_TKB_Lop
        '
        Me.print_TKB_Lop.Name = "print_TKB_Lop"
        Me.print_TKB_Lop.Size = New System.Drawing.Size(275, 26)
        Me.print_TKB_Lop.Text = "In tkb lớp chọn"
        Me.print_TKB_Lop.Visible = False
        '
        'cmdLock
        '
        Me.cmdLock.Image = My.Resources.Resources.Locked
        Me.cmdLock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLock.Name = "cmdLock"
        Me.cmdLock.Size = New System.Drawing.Size(109, 24)
        Me.cmdLock.Text = "Khóa TKB"
        '
        'cmdUnlock
        '
        Me.cmdUnlock.Image = My.Resources.Resources.DangNhap
        Me.cmdUnlock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUnlock.Name = "cmdUnlock"
        Me.cmdUnlock.Size = New System.Drawing.Size(135, 24)
        Me.cmdUnlock.Text = "Mở khóa TKB"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.Excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(133, 24)
        Me.cmdExportExcel.Text = "Xuất ra Excel"
        Me.cmdExportExcel.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 24)
        Me.cmdClose.Text = "Thoát"
        '
        'txtWid
        '
        Me.txtWid.Name = "txtWid"
        Me.txtWid.Size = New System.Drawing.Size(25, 27)
        Me.txtWid.Text = "50"
        Me.txtWid.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWid.Visible = False
        '
        'txtHei
        '
        Me.txtHei.Name = "txtHei"
        Me.txtHei.Size = New System.Drawing.Size(25, 27)
        Me.txtHei.Text = "50"
        Me.txtHei.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHei.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabLop)
        Me.TabControl1.Controls.Add(Me.TabGiaoVien)
        Me.TabControl1.Controls.Add(Me.TabPhong)
        Me.TabControl1.Controls.Add(Me.TabSuKien)
        Me.TabControl1.Controls.Add(Me.TabSuaTiet)
        Me.TabControl1.ImageList = Me.ImageList
        Me.TabControl1.ItemSize = New System.Drawing.Size(160, 20)
        Me.TabControl1.Location = New System.Drawing.Point(-4, 103)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(877, 440)
        Me.TabControl1.TabIndex = 25
        '
        'TabLop
        '
        Me.TabLop.Controls.Add(Me.fgLop)
        Me.TabLop.ImageKey = "Lop.png"
        Me.TabLop.Location = New System.Drawing.Point(4, 24)
        Me.TabLop.Margin = New System.Windows.Forms.Padding(0)
        Me.TabLop.Name = "TabLop"
        Me.TabLop.Size = New System.Drawing.Size(869, 412)
        Me.TabLop.TabIndex = 2
        Me.TabLop.Text = "Xếp TKB theo chiều lớp"
        Me.TabLop.UseVisualStyleBackColor = True
        '
        'fgLop
        '
        Me.fgLop.AllowEditing = False
        Me.fgLop.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgLop.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgLop.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgLop.BackColor = System.Drawing.Color.White
        Me.fgLop.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 125, "")
        Me.fgLop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgLop.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgLop.Location = New System.Drawing.Point(0, 0)
        Me.fgLop.Margin = New System.Windows.Forms.Padding(0)
        Me.fgLop.Name = "fgLop"
        Me.fgLop.Rows.Count = 20
        Me.fgLop.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgLop.Size = New System.Drawing.Size(869, 412)
        Me.fgLop.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgLop.Styles"))
        Me.fgLop.TabIndex = 2
        '
        'TabGiaoVien
        '
        Me.TabGiaoVien.Controls.Add(Me.fgGiaoVien)
        Me.TabGiaoVien.ImageKey = "GiaoVien.png"
        Me.TabGiaoVien.Location = New System.Drawing.Point(4, 24)
        Me.TabGiaoVien.Margin = New System.Windows.Forms.Padding(0)
        Me.TabGiaoVien.Name = "TabGiaoVien"
        Me.TabGiaoVien.Size = New System.Drawing.Size(869, 412)
        Me.TabGiaoVien.TabIndex = 3
        Me.TabGiaoVien.Text = "Xếp TKB theo chiều giáo viên"
        Me.TabGiaoVien.UseVisualStyleBackColor = True
        '
        'fgGiaoVien
        '
        Me.fgGiaoVien.AllowEditing = False
        Me.fgGiaoVien.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgGiaoVien.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgGiaoVien.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgGiaoVien.BackColor = System.Drawing.Color.White
        Me.fgGiaoVien.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 125, "")
        Me.fgGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgGiaoVien.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.fgGiaoVien.Margin = New System.Windows.Forms.Padding(0)
        Me.fgGiaoVien.Name = "fgGiaoVien"
        Me.fgGiaoVien.Rows.Count = 20
        Me.fgGiaoVien.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgGiaoVien.Size = New System.Drawing.Size(869, 412)
        Me.fgGiaoVien.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgGiaoVien.Styles"))
        Me.fgGiaoVien.TabIndex = 2
        '
        'TabPhong
        '
        Me.TabPhong.Controls.Add(Me.fgPhong)
        Me.TabPhong.ImageKey = "Home.png"
        Me.TabPhong.Location = New System.Drawing.Point(4, 24)
        Me.TabPhong.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPhong.Name = "TabPhong"
        Me.TabPhong.Size = New System.Drawing.Size(869, 412)
        Me.TabPhong.TabIndex = 4
        Me.TabPhong.Text = "Xếp TKB theo phòng học"
        Me.TabPhong.UseVisualStyleBackColor = True
        '
        'fgPhong
        '
        Me.fgPhong.AllowEditing = False
        Me.fgPhong.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgPhong.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgPhong.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPhong.BackColor = System.Drawing.Color.White
        Me.fgPhong.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 125, "")
        Me.fgPhong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPhong.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgPhong.Location = New System.Drawing.Point(0, 0)
        Me.fgPhong.Margin = New System.Windows.Forms.Padding(0)
        Me.fgPhong.Name = "fgPhong"
        Me.fgPhong.Rows.Count = 20
        Me.fgPhong.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgPhong.Size = New System.Drawing.Size(869, 412)
        Me.fgPhong.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgPhong.Styles"))
        Me.fgPhong.TabIndex = 2
        '
        'TabSuKien
        '
        Me.TabSuKien.Controls.Add(Me.fgSuKien)
        Me.TabSuKien.ImageKey = "SuKien.png"
        Me.TabSuKien.Location = New System.Drawing.Point(4, 24)
        Me.TabSuKien.Margin = New System.Windows.Forms.Padding(0)
        Me.TabSuKien.Name = "TabSuKien"
        Me.TabSuKien.Size = New System.Drawing.Size(869, 412)
        Me.TabSuKien.TabIndex = 1
        Me.TabSuKien.Text = "Cặp tiết chưa xếp TKB"
        Me.TabSuKien.UseVisualStyleBackColor = True
        '
        'fgSuKien
        '
        Me.fgSuKien.AllowEditing = False
        Me.fgSuKien.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgSuKien.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgSuKien.BackColor = System.Drawing.Color.White
        Me.fgSuKien.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 125, "")
        Me.fgSuKien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgSuKien.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgSuKien.Location = New System.Drawing.Point(0, 0)
        Me.fgSuKien.Margin = New System.Windows.Forms.Padding(0)
        Me.fgSuKien.Name = "fgSuKien"
        Me.fgSuKien.Rows.Count = 20
        Me.fgSuKien.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgSuKien.Size = New System.Drawing.Size(869, 412)
        Me.fgSuKien.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgSuKien.Styles"))
        Me.fgSuKien.TabIndex = 1
        '
        'TabSuaTiet
        '
        Me.TabSuaTiet.Controls.Add(Me.all)
        Me.TabSuaTiet.Controls.Add(Me.cmdLuu)
        Me.TabSuaTiet.Controls.Add(Me.grcCapTiet_TKB)
        Me.TabSuaTiet.Location = New System.Drawing.Point(4, 24)
        Me.TabSuaTiet.Name = "TabSuaTiet"
        Me.TabSuaTiet.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSuaTiet.Size = New System.Drawing.Size(869, 412)
        Me.TabSuaTiet.TabIndex = 5
        Me.TabSuaTiet.Text = "Tiết bắt đầu"
        Me.TabSuaTiet.UseVisualStyleBackColor = True
        '
        'all
        '
        Me.all.Location = New System.Drawing.Point(826, 6)
        Me.all.Name = "all"
        Me.all.Properties.Caption = "All"
        Me.all.Size = New System.Drawing.Size(75, 24)
        Me.all.TabIndex = 170
        '
        'cmdLuu
        '
        Me.cmdLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLuu.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLuu.Appearance.Options.UseFont = True
        Me.cmdLuu.ImageOptions.ImageIndex = 18
        Me.cmdLuu.Location = New System.Drawing.Point(666, 381)
        Me.cmdLuu.Name = "cmdLuu"
        Me.cmdLuu.Size = New System.Drawing.Size(200, 25)
        Me.cmdLuu.TabIndex = 169
        Me.cmdLuu.Text = "Cập nhật tiết bắt đầu của cặp"
        '
        'grcCapTiet_TKB
        '
        Me.grcCapTiet_TKB.Location = New System.Drawing.Point(3, 28)
        Me.grcCapTiet_TKB.MainView = Me.grvCTDTChiTiet
        Me.grcCapTiet_TKB.Name = "grcCapTiet_TKB"
        Me.grcCapTiet_TKB.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.lueKhoiKienThuc, Me.SpinEdit1, Me.SpinEdit2})
        Me.grcCapTiet_TKB.Size = New System.Drawing.Size(863, 352)
        Me.grcCapTiet_TKB.TabIndex = 3
        Me.grcCapTiet_TKB.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvCTDTChiTiet})
        '
        'grvCTDTChiTiet
        '
        Me.grvCTDTChiTiet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTen_lop, Me.colTen_mon, Me.colThu, Me.colCa_hoc, Me.colCap_tiet, Me.colSo_tiet, Me.colTu_tiet, Me.Locked})
        Me.grvCTDTChiTiet.GridControl = Me.grcCapTiet_TKB
        Me.grvCTDTChiTiet.GroupPanelText = "Hãy chọn và kéo cột bạn muốn nhóm vào đây"
        Me.grvCTDTChiTiet.Name = "grvCTDTChiTiet"
        Me.grvCTDTChiTiet.OptionsMenu.EnableColumnMenu = False
        Me.grvCTDTChiTiet.OptionsMenu.EnableFooterMenu = False
        Me.grvCTDTChiTiet.OptionsMenu.EnableGroupPanelMenu = False
        Me.grvCTDTChiTiet.OptionsView.ShowAutoFilterRow = True
        Me.grvCTDTChiTiet.OptionsView.ShowGroupPanel = False
        '
        'colTen_lop
        '
        Me.colTen_lop.Caption = "Tên lớp"
        Me.colTen_lop.FieldName = "Ten_lop"
        Me.colTen_lop.ImageOptions.Alignment = System.Drawing.StringAlignment.Center
        Me.colTen_lop.Name = "colTen_lop"
        Me.colTen_lop.OptionsColumn.AllowEdit = False
        Me.colTen_lop.Visible = True
        Me.colTen_lop.VisibleIndex = 0
        Me.colTen_lop.Width = 107
        '
        'colTen_mon
        '
        Me.colTen_mon.Caption = "Tên học phần"
        Me.colTen_mon.FieldName = "Ten_mon"
        Me.colTen_mon.Name = "colTen_mon"
        Me.colTen_mon.OptionsColumn.AllowEdit = False
        Me.colTen_mon.Visible = True
        Me.colTen_mon.VisibleIndex = 1
        Me.colTen_mon.Width = 409
        '
        'colThu
        '
        Me.colThu.Caption = "Thứ"
        Me.colThu.FieldName = "Thu"
        Me.colThu.Name = "colThu"
        Me.colThu.OptionsColumn.AllowEdit = False
        Me.colThu.Visible = True
        Me.colThu.VisibleIndex = 2
        Me.colThu.Width = 43
        '
        'colCa_hoc
        '
        Me.colCa_hoc.Caption = "Ca học"
        Me.colCa_hoc.FieldName = "Ca_hoc"
        Me.colCa_hoc.Name = "colCa_hoc"
        Me.colCa_hoc.OptionsColumn.AllowEdit = False
        Me.colCa_hoc.Visible = True
        Me.colCa_hoc.VisibleIndex = 3
        Me.colCa_hoc.Width = 57
        '
        'colCap_tiet
        '
        Me.colCap_tiet.Caption = "Cặp tiết"
        Me.colCap_tiet.FieldName = "Cap_tiet"
        Me.colCap_tiet.Name = "colCap_tiet"
        Me.colCap_tiet.OptionsColumn.AllowEdit = False
        Me.colCap_tiet.Visible = True
        Me.colCap_tiet.VisibleIndex = 4
        Me.colCap_tiet.Width = 62
        '
        'colSo_tiet
        '
        Me.colSo_tiet.Caption = "Số tiết"
        Me.colSo_tiet.FieldName = "So_tiet"
        Me.colSo_tiet.Name = "colSo_tiet"
        Me.colSo_tiet.OptionsColumn.AllowEdit = False
        Me.colSo_tiet.Visible = True
        Me.colSo_tiet.VisibleIndex = 5
        Me.colSo_tiet.Width = 60
        '
        'colTu_tiet
        '
        Me.colTu_tiet.Caption = "Từ tiết"
        Me.colTu_tiet.FieldName = "Tu_tiet"
        Me.colTu_tiet.Name = "colTu_tiet"
        Me.colTu_tiet.Visible = True
        Me.colTu_tiet.VisibleIndex = 6
        Me.colTu_tiet.Width = 56
        '
        'Locked
        '
        Me.Locked.Caption = "Khóa"
        Me.Locked.FieldName = "Locked"
        Me.Locked.Name = "Locked"
        Me.Locked.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.Locked.Visible = True
        Me.Locked.VisibleIndex = 7
        Me.Locked.Width = 48
        '
        'lueKhoiKienThuc
        '
        Me.lueKhoiKienThuc.AutoHeight = False
        Me.lueKhoiKienThuc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.lueKhoiKienThuc.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_kien_thuc", "Kiến thức", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.lueKhoiKienThuc.DisplayMember = "Ten_kien_thuc"
        Me.lueKhoiKienThuc.DropDownRows = 5
        Me.lueKhoiKienThuc.Name = "lueKhoiKienThuc"
        Me.lueKhoiKienThuc.ValueMember = "ID_kien_thuc"
        '
        'SpinEdit1
        '
        Me.SpinEdit1.AutoHeight = False
        Me.SpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpinEdit1.Name = "SpinEdit1"
        '
        'SpinEdit2
        '
        Me.SpinEdit2.AutoHeight = False
        Me.SpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpinEdit2.Name = "SpinEdit2"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "SuKien.png")
        Me.ImageList.Images.SetKeyName(1, "Lop.png")
        Me.ImageList.Images.SetKeyName(2, "GiaoVien.png")
        Me.ImageList.Images.SetKeyName(3, "Home.png")
        '
        'cmbTuan
        '
        Me.cmbTuan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuan.FormattingEnabled = True
        Me.cmbTuan.Location = New System.Drawing.Point(424, 26)
        Me.cmbTuan.Name = "cmbTuan"
        Me.cmbTuan.Size = New System.Drawing.Size(433, 29)
        Me.cmbTuan.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(322, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 21)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "TKB tuần thứ:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(2, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 23)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Số cặp tiết chưa xếp lịch:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo
        '
        Me.lblNo.Location = New System.Drawing.Point(211, 26)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(81, 29)
        Me.lblNo.TabIndex = 61
        Me.lblNo.Text = "0/0"
        Me.lblNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(384, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(265, 21)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Hiển thị TKB theo Khoa/ Bộ môn:"
        '
        'cmbID_bo_mon
        '
        Me.cmbID_bo_mon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_bo_mon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_bo_mon.FormattingEnabled = True
        Me.cmbID_bo_mon.Location = New System.Drawing.Point(597, 75)
        Me.cmbID_bo_mon.Name = "cmbID_bo_mon"
        Me.cmbID_bo_mon.Size = New System.Drawing.Size(260, 29)
        Me.cmbID_bo_mon.TabIndex = 62
        '
        'lblTieuDe
        '
        Me.lblTieuDe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTieuDe.BackColor = System.Drawing.Color.Transparent
        Me.lblTieuDe.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTieuDe.Location = New System.Drawing.Point(190, -1)
        Me.lblTieuDe.Name = "lblTieuDe"
        Me.lblTieuDe.Size = New System.Drawing.Size(557, 24)
        Me.lblTieuDe.TabIndex = 103
        Me.lblTieuDe.Text = "XẾP THỜI KHÓA BIỂU THEO HỌC KỲ"
        Me.lblTieuDe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(3, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 21)
        Me.Label5.TabIndex = 107
        Me.Label5.Text = "Khoa:"
        Me.Label5.Visible = False
        '
        'cmbID_Khoa
        '
        Me.cmbID_Khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_Khoa.FormattingEnabled = True
        Me.cmbID_Khoa.Location = New System.Drawing.Point(46, 75)
        Me.cmbID_Khoa.Name = "cmbID_Khoa"
        Me.cmbID_Khoa.Size = New System.Drawing.Size(314, 29)
        Me.cmbID_Khoa.TabIndex = 106
        Me.cmbID_Khoa.Visible = False
        '
        'picLock
        '
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"), System.Drawing.Image)
        Me.picLock.Location = New System.Drawing.Point(447, 319)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(10, 9)
        Me.picLock.TabIndex = 26
        Me.picLock.TabStop = False
        Me.picLock.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(3, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 21)
        Me.Label6.TabIndex = 109
        Me.Label6.Text = "Hệ:"
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.FormattingEnabled = True
        Me.cmbID_he.Location = New System.Drawing.Point(46, 49)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(314, 29)
        Me.cmbID_he.TabIndex = 108
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(506, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 21)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "Khóa học:"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.FormattingEnabled = True
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(597, 50)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(260, 29)
        Me.cmbKhoa_hoc.TabIndex = 110
        '
        'frmThoiKhoaBieuMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(869, 568)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbKhoa_hoc)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbID_Khoa)
        Me.Controls.Add(Me.lblTieuDe)
        Me.Controls.Add(Me.cmbID_bo_mon)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbTuan)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmThoiKhoaBieuMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XEP THOI KHOA BIEU"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabLop.ResumeLayout(False)
        CType(Me.fgLop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGiaoVien.ResumeLayout(False)
        CType(Me.fgGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPhong.ResumeLayout(False)
        CType(Me.fgPhong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSuKien.ResumeLayout(False)
        CType(Me.fgSuKien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSuaTiet.ResumeLayout(False)
        CType(Me.all.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcCapTiet_TKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvCTDTChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueKhoiKienThuc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
