<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThoiKhoaBieuMain_GiaoVien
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThoiKhoaBieuMain_GiaoVien))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdOpen = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdSchedulingAuto = New System.Windows.Forms.ToolStripButton()
        Me.cmdSchedulingManual = New System.Windows.Forms.ToolStripButton()
        Me.cmdStatistic = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuThongKeGiaoVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThongKeLop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdChucNangKhac = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuSave_as = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete_as = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSchedulingAuto_as = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNgayNghi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintMain = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_PLAN__Truong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_LichThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_LichThi_BM = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbTuan = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbID_bo_mon = New System.Windows.Forms.ComboBox()
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabLop.SuspendLayout
        CType(Me.fgLop,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabGiaoVien.SuspendLayout
        CType(Me.fgGiaoVien,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPhong.SuspendLayout
        CType(Me.fgPhong,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabSuKien.SuspendLayout
        CType(Me.fgSuKien,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picLock,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOpen, Me.cmdSave, Me.cmdDelete, Me.cmdSchedulingAuto, Me.cmdSchedulingManual, Me.cmdStatistic, Me.cmdChucNangKhac, Me.cmdPrintMain, Me.cmdExportExcel, Me.cmdClose, Me.txtWid, Me.txtHei})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(869, 25)
        Me.ToolStrip1.TabIndex = 24
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdOpen
        '
        Me.cmdOpen.Font = New System.Drawing.Font("Arial", 10!)
        Me.cmdOpen.Image = My.Resources.Resources.Folder
        Me.cmdOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(48, 22)
        Me.cmdOpen.Text = "Mở"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = false
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
        Me.cmdDelete.Visible = false
        '
        'cmdSchedulingAuto
        '
        Me.cmdSchedulingAuto.Image = My.Resources.Resources.Import
        Me.cmdSchedulingAuto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSchedulingAuto.Name = "cmdSchedulingAuto"
        Me.cmdSchedulingAuto.Size = New System.Drawing.Size(105, 22)
        Me.cmdSchedulingAuto.Text = "Xếp tự động"
        Me.cmdSchedulingAuto.Visible = false
        '
        'cmdSchedulingManual
        '
        Me.cmdSchedulingManual.Image = My.Resources.Resources.Edit
        Me.cmdSchedulingManual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSchedulingManual.Name = "cmdSchedulingManual"
        Me.cmdSchedulingManual.Size = New System.Drawing.Size(111, 22)
        Me.cmdSchedulingManual.Text = "Xếp thủ công"
        Me.cmdSchedulingManual.Visible = false
        '
        'cmdStatistic
        '
        Me.cmdStatistic.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuThongKeGiaoVien, Me.mnuThongKeLop})
        Me.cmdStatistic.Image = My.Resources.Resources.ThongKe
        Me.cmdStatistic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdStatistic.Name = "cmdStatistic"
        Me.cmdStatistic.Size = New System.Drawing.Size(97, 22)
        Me.cmdStatistic.Text = "Thống kê"
        Me.cmdStatistic.Visible = false
        '
        'mnuThongKeGiaoVien
        '
        Me.mnuThongKeGiaoVien.Name = "mnuThongKeGiaoVien"
        Me.mnuThongKeGiaoVien.Size = New System.Drawing.Size(264, 22)
        Me.mnuThongKeGiaoVien.Text = "Số sự kiện của từng giáo viên"
        '
        'mnuThongKeLop
        '
        Me.mnuThongKeLop.Name = "mnuThongKeLop"
        Me.mnuThongKeLop.Size = New System.Drawing.Size(264, 22)
        Me.mnuThongKeLop.Text = "Số sự kiện của từng lớp"
        '
        'cmdChucNangKhac
        '
        Me.cmdChucNangKhac.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave_as, Me.mnuDelete_as, Me.mnuSchedulingAuto_as, Me.mnuNgayNghi})
        Me.cmdChucNangKhac.Image = My.Resources.Resources.NhapTruong
        Me.cmdChucNangKhac.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChucNangKhac.Name = "cmdChucNangKhac"
        Me.cmdChucNangKhac.Size = New System.Drawing.Size(141, 22)
        Me.cmdChucNangKhac.Text = "Chức năng khác"
        Me.cmdChucNangKhac.Visible = false
        '
        'mnuSave_as
        '
        Me.mnuSave_as.Image = My.Resources.Resources.Save
        Me.mnuSave_as.Name = "mnuSave_as"
        Me.mnuSave_as.Size = New System.Drawing.Size(342, 22)
        Me.mnuSave_as.Text = "Lưu TKB thành nhiều tuần"
        '
        'mnuDelete_as
        '
        Me.mnuDelete_as.Image = My.Resources.Resources.Delete
        Me.mnuDelete_as.Name = "mnuDelete_as"
        Me.mnuDelete_as.Size = New System.Drawing.Size(342, 22)
        Me.mnuDelete_as.Text = "Xoá TKB nhiểu tuần"
        '
        'mnuSchedulingAuto_as
        '
        Me.mnuSchedulingAuto_as.Image = My.Resources.Resources.Import
        Me.mnuSchedulingAuto_as.Name = "mnuSchedulingAuto_as"
        Me.mnuSchedulingAuto_as.Size = New System.Drawing.Size(342, 22)
        Me.mnuSchedulingAuto_as.Text = "Xếp tự động TKB nhiều tuần"
        '
        'mnuNgayNghi
        '
        Me.mnuNgayNghi.Image = My.Resources.Resources.ChuongTrinhDaoTao
        Me.mnuNgayNghi.Name = "mnuNgayNghi"
        Me.mnuNgayNghi.Size = New System.Drawing.Size(342, 22)
        Me.mnuNgayNghi.Text = "Thêm ngày nghỉ lớp, giáo viên, phòng học"
        '
        'cmdPrintMain
        '
        Me.cmdPrintMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_PLAN__Truong, Me.cmdPrint_LichThi, Me.cmdPrint_LichThi_BM})
        Me.cmdPrintMain.Image = My.Resources.Resources.Print
        Me.cmdPrintMain.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrintMain.Name = "cmdPrintMain"
        Me.cmdPrintMain.Size = New System.Drawing.Size(89, 22)
        Me.cmdPrintMain.Text = "Báo cáo"
        '
        'cmdPrint_PLAN__Truong
        '
        Me.cmdPrint_PLAN__Truong.Image = My.Resources.Resources.Print
        Me.cmdPrint_PLAN__Truong.Name = "cmdPrint_PLAN__Truong"
        Me.cmdPrint_PLAN__Truong.Size = New System.Drawing.Size(205, 22)
        Me.cmdPrint_PLAN__Truong.Text = "In thời khóa biểu"
        '
        'cmdPrint_LichThi
        '
        Me.cmdPrint_LichThi.Image = My.Resources.Resources.Print
        Me.cmdPrint_LichThi.Name = "cmdPrint_LichThi"
        Me.cmdPrint_LichThi.Size = New System.Drawing.Size(205, 22)
        Me.cmdPrint_LichThi.Text = "Lịch thi theo kỳ"
        '
        'cmdPrint_LichThi_BM
        '
        Me.cmdPrint_LichThi_BM.Image = My.Resources.Resources.Print
        Me.cmdPrint_LichThi_BM.Name = "cmdPrint_LichThi_BM"
        Me.cmdPrint_LichThi_BM.Size = New System.Drawing.Size(205, 22)
        Me.cmdPrint_LichThi_BM.Text = "Lịch thi theo Bộ môn"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.Excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(110, 22)
        Me.cmdExportExcel.Text = "Xuất ra Excel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'txtWid
        '
        Me.txtWid.Name = "txtWid"
        Me.txtWid.Size = New System.Drawing.Size(25, 25)
        Me.txtWid.Text = "50"
        Me.txtWid.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWid.Visible = false
        '
        'txtHei
        '
        Me.txtHei.Name = "txtHei"
        Me.txtHei.Size = New System.Drawing.Size(25, 25)
        Me.txtHei.Text = "50"
        Me.txtHei.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHei.Visible = false
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabLop)
        Me.TabControl1.Controls.Add(Me.TabGiaoVien)
        Me.TabControl1.Controls.Add(Me.TabPhong)
        Me.TabControl1.Controls.Add(Me.TabSuKien)
        Me.TabControl1.ImageList = Me.ImageList
        Me.TabControl1.ItemSize = New System.Drawing.Size(160, 20)
        Me.TabControl1.Location = New System.Drawing.Point(-4, 113)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(877, 459)
        Me.TabControl1.TabIndex = 25
        '
        'TabLop
        '
        Me.TabLop.Controls.Add(Me.fgLop)
        Me.TabLop.ImageKey = "Lop.png"
        Me.TabLop.Location = New System.Drawing.Point(4, 24)
        Me.TabLop.Margin = New System.Windows.Forms.Padding(0)
        Me.TabLop.Name = "TabLop"
        Me.TabLop.Size = New System.Drawing.Size(869, 431)
        Me.TabLop.TabIndex = 2
        Me.TabLop.Text = "Thời khoá biểu lớp"
        Me.TabLop.UseVisualStyleBackColor = true
        '
        'fgLop
        '
        Me.fgLop.AllowEditing = false
        Me.fgLop.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgLop.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgLop.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgLop.BackColor = System.Drawing.Color.White
        Me.fgLop.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 95, "")
        Me.fgLop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgLop.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgLop.Location = New System.Drawing.Point(0, 0)
        Me.fgLop.Margin = New System.Windows.Forms.Padding(0)
        Me.fgLop.Name = "fgLop"
        Me.fgLop.Rows.Count = 20
        Me.fgLop.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgLop.Size = New System.Drawing.Size(869, 431)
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
        Me.TabGiaoVien.Size = New System.Drawing.Size(869, 431)
        Me.TabGiaoVien.TabIndex = 3
        Me.TabGiaoVien.Text = "Thời khoá biểu giáo viên"
        Me.TabGiaoVien.UseVisualStyleBackColor = true
        '
        'fgGiaoVien
        '
        Me.fgGiaoVien.AllowEditing = false
        Me.fgGiaoVien.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgGiaoVien.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgGiaoVien.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgGiaoVien.BackColor = System.Drawing.Color.White
        Me.fgGiaoVien.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 95, "")
        Me.fgGiaoVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgGiaoVien.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.fgGiaoVien.Margin = New System.Windows.Forms.Padding(0)
        Me.fgGiaoVien.Name = "fgGiaoVien"
        Me.fgGiaoVien.Rows.Count = 20
        Me.fgGiaoVien.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgGiaoVien.Size = New System.Drawing.Size(869, 431)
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
        Me.TabPhong.Size = New System.Drawing.Size(869, 431)
        Me.TabPhong.TabIndex = 4
        Me.TabPhong.Text = "Thời khoá biểu phòng học"
        Me.TabPhong.UseVisualStyleBackColor = true
        '
        'fgPhong
        '
        Me.fgPhong.AllowEditing = false
        Me.fgPhong.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgPhong.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgPhong.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPhong.BackColor = System.Drawing.Color.White
        Me.fgPhong.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 95, "")
        Me.fgPhong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPhong.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgPhong.Location = New System.Drawing.Point(0, 0)
        Me.fgPhong.Margin = New System.Windows.Forms.Padding(0)
        Me.fgPhong.Name = "fgPhong"
        Me.fgPhong.Rows.Count = 20
        Me.fgPhong.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgPhong.Size = New System.Drawing.Size(869, 431)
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
        Me.TabSuKien.Size = New System.Drawing.Size(869, 431)
        Me.TabSuKien.TabIndex = 1
        Me.TabSuKien.Text = "Sự kiện chưa xếp lịch"
        Me.TabSuKien.UseVisualStyleBackColor = true
        '
        'fgSuKien
        '
        Me.fgSuKien.AllowEditing = false
        Me.fgSuKien.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.fgSuKien.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgSuKien.BackColor = System.Drawing.Color.White
        Me.fgSuKien.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 95, "")
        Me.fgSuKien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgSuKien.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgSuKien.Location = New System.Drawing.Point(0, 0)
        Me.fgSuKien.Margin = New System.Windows.Forms.Padding(0)
        Me.fgSuKien.Name = "fgSuKien"
        Me.fgSuKien.Rows.Count = 20
        Me.fgSuKien.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgSuKien.Size = New System.Drawing.Size(869, 431)
        Me.fgSuKien.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgSuKien.Styles"))
        Me.fgSuKien.TabIndex = 1
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "SuKien.png")
        Me.ImageList.Images.SetKeyName(1, "Lop.png")
        Me.ImageList.Images.SetKeyName(2, "GiaoVien.png")
        Me.ImageList.Images.SetKeyName(3, "Home.png")
        '
        'cmbTuan
        '
        Me.cmbTuan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmbTuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuan.FormattingEnabled = true
        Me.cmbTuan.Location = New System.Drawing.Point(424, 26)
        Me.cmbTuan.Name = "cmbTuan"
        Me.cmbTuan.Size = New System.Drawing.Size(433, 24)
        Me.cmbTuan.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(298, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Mở TKB tuần thứ:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10!)
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(2, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 23)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Tổng số sự kiện chưa xếp lịch:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo
        '
        Me.lblNo.Location = New System.Drawing.Point(211, 26)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(81, 23)
        Me.lblNo.TabIndex = 61
        Me.lblNo.Text = "0/0"
        Me.lblNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(358, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Bộ môn:"
        '
        'cmbID_bo_mon
        '
        Me.cmbID_bo_mon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmbID_bo_mon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_bo_mon.Enabled = false
        Me.cmbID_bo_mon.FormattingEnabled = true
        Me.cmbID_bo_mon.Location = New System.Drawing.Point(424, 90)
        Me.cmbID_bo_mon.Name = "cmbID_bo_mon"
        Me.cmbID_bo_mon.Size = New System.Drawing.Size(433, 24)
        Me.cmbID_bo_mon.TabIndex = 62
        '
        'picLock
        '
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"),System.Drawing.Image)
        Me.picLock.Location = New System.Drawing.Point(447, 319)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(10, 9)
        Me.picLock.TabIndex = 26
        Me.picLock.TabStop = false
        Me.picLock.Visible = false
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(487, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 115
        Me.Label7.Text = "Khóa học:"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.FormattingEnabled = true
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(556, 67)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(192, 24)
        Me.cmbKhoa_hoc.TabIndex = 114
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(13, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 16)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Hệ:"
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.FormattingEnabled = true
        Me.cmbID_he.Location = New System.Drawing.Point(56, 67)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(314, 24)
        Me.cmbID_he.TabIndex = 112
        '
        'frmThoiKhoaBieuMain_GiaoVien
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(869, 568)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbKhoa_hoc)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbID_bo_mon)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbTuan)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10!)
        Me.KeyPreview = true
        Me.Name = "frmThoiKhoaBieuMain_GiaoVien"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ThoiKhoaBieuMain_GiaoVien"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.TabLop.ResumeLayout(false)
        CType(Me.fgLop,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabGiaoVien.ResumeLayout(false)
        CType(Me.fgGiaoVien,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPhong.ResumeLayout(false)
        CType(Me.fgPhong,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabSuKien.ResumeLayout(false)
        CType(Me.fgSuKien,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picLock,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSchedulingManual As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabSuKien As System.Windows.Forms.TabPage
    Friend WithEvents TabLop As System.Windows.Forms.TabPage
    Friend WithEvents TabGiaoVien As System.Windows.Forms.TabPage
    Friend WithEvents TabPhong As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents fgSuKien As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgLop As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgGiaoVien As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgPhong As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmdStatistic As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuThongKeGiaoVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuThongKeLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtWid As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtHei As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents cmbTuan As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNo As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSchedulingAuto As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdChucNangKhac As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuSave_as As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete_as As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSchedulingAuto_as As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNgayNghi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbID_bo_mon As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPrintMain As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_PLAN__Truong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_LichThi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_LichThi_BM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As Windows.Forms.ComboBox
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents cmbID_he As Windows.Forms.ComboBox
End Class
