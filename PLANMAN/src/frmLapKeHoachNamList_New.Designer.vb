<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLapKeHoachNamList_New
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

#Region "Windows Form Designer generated code"

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdXoa = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdKeHoach = New System.Windows.Forms.ToolStripButton()
        Me.cmdCoppy_KeHoach_Lop = New System.Windows.Forms.ToolStripButton()
        Me.Importexport = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView()
        Me.grcKyHieu = New DevExpress.XtraGrid.GridControl()
        Me.grvKyHieu = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnXuatExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnXuatPdf = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInKeHoachTheoLop = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInKeHoachTheoNganh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInKeHoachToanTruong = New DevExpress.XtraBars.BarButtonItem()
        Me.btnQuanLyKyHieu = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInKeHoachTheoHe = New DevExpress.XtraBars.BarButtonItem()
        Me.btnChuanHoaDichChuyenTuan = New DevExpress.XtraBars.BarButtonItem()
        Me.luID_co_so = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKhoaHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.luNienKhoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnMoKeHoach = New DevExpress.XtraEditors.SimpleButton()
        Me.btnTaoMoi = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCapNhat = New DevExpress.XtraEditors.SimpleButton()
        Me.popChucNangKhac = New DevExpress.XtraEditors.DropDownButton()
        Me.popupChucNangKhac = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.popIn = New DevExpress.XtraEditors.DropDownButton()
        Me.popupIn = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.chkCheckAll = New DevExpress.XtraEditors.CheckEdit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcKyHieu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvKyHieu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNienKhoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popupChucNangKhac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popupIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCheckAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDelete, Me.cmdXoa, Me.cmdSave, Me.cmdKeHoach, Me.cmdCoppy_KeHoach_Lop, Me.Importexport, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 541)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1295, 25)
        Me.ToolStrip.TabIndex = 68
        Me.ToolStrip.Text = "ToolStrip1"
        Me.ToolStrip.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(80, 22)
        Me.cmdDelete.Text = "Xoá tất cả"
        '
        'cmdXoa
        '
        Me.cmdXoa.Image = My.Resources.Resources.Delete
        Me.cmdXoa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdXoa.Name = "cmdXoa"
        Me.cmdXoa.Size = New System.Drawing.Size(48, 22)
        Me.cmdXoa.Text = "Xóa"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(50, 22)
        Me.cmdSave.Text = "Lưu"
        '
        'cmdKeHoach
        '
        Me.cmdKeHoach.Image = My.Resources.Resources.ChuongTrinhDaoTao
        Me.cmdKeHoach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdKeHoach.Name = "cmdKeHoach"
        Me.cmdKeHoach.Size = New System.Drawing.Size(100, 22)
        Me.cmdKeHoach.Text = "Xếp kế hoạch"
        Me.cmdKeHoach.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCoppy_KeHoach_Lop
        '
        Me.cmdCoppy_KeHoach_Lop.Image = My.Resources.Resources.NhapTruong
        Me.cmdCoppy_KeHoach_Lop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCoppy_KeHoach_Lop.Name = "cmdCoppy_KeHoach_Lop"
        Me.cmdCoppy_KeHoach_Lop.Size = New System.Drawing.Size(147, 22)
        Me.cmdCoppy_KeHoach_Lop.Text = "Sao chép kế hoạch lớp"
        Me.cmdCoppy_KeHoach_Lop.Visible = False
        '
        'Importexport
        '
        Me.Importexport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnImport, Me.btnExport})
        Me.Importexport.Image = My.Resources.Resources.Excel
        Me.Importexport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Importexport.Name = "Importexport"
        Me.Importexport.Size = New System.Drawing.Size(114, 22)
        Me.Importexport.Text = "Import/ Export"
        '
        'btnImport
        '
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(110, 22)
        Me.btnImport.Text = "Import"
        '
        'btnExport
        '
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(110, 22)
        Me.btnExport.Text = "Export"
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(58, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 55)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcKyHieu)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1296, 511)
        Me.SplitContainerControl1.SplitterPosition = 65
        Me.SplitContainerControl1.TabIndex = 106
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1296, 436)
        Me.grcDanhSach.TabIndex = 0
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        '
        'grcKyHieu
        '
        Me.grcKyHieu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcKyHieu.Location = New System.Drawing.Point(0, 0)
        Me.grcKyHieu.MainView = Me.grvKyHieu
        Me.grcKyHieu.MenuManager = Me.BarManager1
        Me.grcKyHieu.Name = "grcKyHieu"
        Me.grcKyHieu.Size = New System.Drawing.Size(1296, 65)
        Me.grcKyHieu.TabIndex = 85
        Me.grcKyHieu.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvKyHieu})
        '
        'grvKyHieu
        '
        Me.grvKyHieu.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1})
        Me.grvKyHieu.GridControl = Me.grcKyHieu
        Me.grvKyHieu.Name = "grvKyHieu"
        Me.grvKyHieu.OptionsView.ShowColumnHeaders = False
        Me.grvKyHieu.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnXuatExcel, Me.btnXuatPdf, Me.btnInKeHoachTheoLop, Me.btnInKeHoachTheoNganh, Me.btnInKeHoachToanTruong, Me.btnQuanLyKyHieu, Me.btnInKeHoachTheoHe, Me.btnChuanHoaDichChuyenTuan})
        Me.BarManager1.MaxItemId = 8
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1295, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 566)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1295, 0)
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
        Me.barDockControlRight.Location = New System.Drawing.Point(1295, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 566)
        '
        'btnXuatExcel
        '
        Me.btnXuatExcel.Caption = "Xuất excel"
        Me.btnXuatExcel.Id = 0
        Me.btnXuatExcel.ImageOptions.Image = My.Resources.Resources.exporttoxlsx_16x16
        Me.btnXuatExcel.ImageOptions.LargeImage = My.Resources.Resources.exporttoxlsx_32x32
        Me.btnXuatExcel.Name = "btnXuatExcel"
        '
        'btnXuatPdf
        '
        Me.btnXuatPdf.Caption = "Xuất pdf"
        Me.btnXuatPdf.Id = 1
        Me.btnXuatPdf.ImageOptions.Image = My.Resources.Resources.exporttopdf_16x16
        Me.btnXuatPdf.ImageOptions.LargeImage = My.Resources.Resources.exporttopdf_32x32
        Me.btnXuatPdf.Name = "btnXuatPdf"
        '
        'btnInKeHoachTheoLop
        '
        Me.btnInKeHoachTheoLop.Caption = "In kế hoạch theo lớp"
        Me.btnInKeHoachTheoLop.Id = 2
        Me.btnInKeHoachTheoLop.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnInKeHoachTheoLop.Name = "btnInKeHoachTheoLop"
        '
        'btnInKeHoachTheoNganh
        '
        Me.btnInKeHoachTheoNganh.Caption = "In kế hoạch theo ngành"
        Me.btnInKeHoachTheoNganh.Id = 3
        Me.btnInKeHoachTheoNganh.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnInKeHoachTheoNganh.Name = "btnInKeHoachTheoNganh"
        '
        'btnInKeHoachToanTruong
        '
        Me.btnInKeHoachToanTruong.Caption = "In kế hoạch toàn trường"
        Me.btnInKeHoachToanTruong.Id = 4
        Me.btnInKeHoachToanTruong.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnInKeHoachToanTruong.Name = "btnInKeHoachToanTruong"
        '
        'btnQuanLyKyHieu
        '
        Me.btnQuanLyKyHieu.Caption = "Quản lý ký hiệu"
        Me.btnQuanLyKyHieu.Id = 5
        Me.btnQuanLyKyHieu.ImageOptions.Image = My.Resources.Resources.listbullets_16x16
        Me.btnQuanLyKyHieu.Name = "btnQuanLyKyHieu"
        '
        'btnInKeHoachTheoHe
        '
        Me.btnInKeHoachTheoHe.Caption = "In kế hoạch theo hệ"
        Me.btnInKeHoachTheoHe.Id = 6
        Me.btnInKeHoachTheoHe.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnInKeHoachTheoHe.Name = "btnInKeHoachTheoHe"
        '
        'btnChuanHoaDichChuyenTuan
        '
        Me.btnChuanHoaDichChuyenTuan.Caption = "Chuẩn hóa dịch chuyển tuần kế hoạch"
        Me.btnChuanHoaDichChuyenTuan.Id = 7
        Me.btnChuanHoaDichChuyenTuan.ImageOptions.Image = My.Resources.Resources.group_16x16
        Me.btnChuanHoaDichChuyenTuan.ImageOptions.LargeImage = My.Resources.Resources.group_32x32
        Me.btnChuanHoaDichChuyenTuan.Name = "btnChuanHoaDichChuyenTuan"
        '
        'luID_co_so
        '
        Me.luID_co_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luID_co_so.Location = New System.Drawing.Point(550, 6)
        Me.luID_co_so.Name = "luID_co_so"
        Me.luID_co_so.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_co_so.Properties.Appearance.Options.UseFont = True
        Me.luID_co_so.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_co_so.Properties.NullText = ""
        Me.luID_co_so.Size = New System.Drawing.Size(144, 22)
        Me.luID_co_so.TabIndex = 107
        '
        'luID_he
        '
        Me.luID_he.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luID_he.Location = New System.Drawing.Point(700, 6)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.NullText = ""
        Me.luID_he.Size = New System.Drawing.Size(144, 22)
        Me.luID_he.TabIndex = 107
        '
        'luKhoaHoc
        '
        Me.luKhoaHoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luKhoaHoc.Location = New System.Drawing.Point(850, 6)
        Me.luKhoaHoc.Name = "luKhoaHoc"
        Me.luKhoaHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luKhoaHoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoaHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoaHoc.Properties.NullText = ""
        Me.luKhoaHoc.Size = New System.Drawing.Size(144, 22)
        Me.luKhoaHoc.TabIndex = 107
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(1000, 6)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.NullText = ""
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(144, 22)
        Me.luID_chuyen_nganh.TabIndex = 107
        '
        'luNienKhoa
        '
        Me.luNienKhoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.luNienKhoa.Location = New System.Drawing.Point(1150, 6)
        Me.luNienKhoa.Name = "luNienKhoa"
        Me.luNienKhoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luNienKhoa.Properties.Appearance.Options.UseFont = True
        Me.luNienKhoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNienKhoa.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nien_khoa", "Niên khoá")})
        Me.luNienKhoa.Properties.NullText = ""
        Me.luNienKhoa.Size = New System.Drawing.Size(144, 22)
        Me.luNienKhoa.TabIndex = 107
        '
        'btnMoKeHoach
        '
        Me.btnMoKeHoach.ImageOptions.Image = My.Resources.Resources.opendoc_16x16
        Me.btnMoKeHoach.Location = New System.Drawing.Point(0, 5)
        Me.btnMoKeHoach.Name = "btnMoKeHoach"
        Me.btnMoKeHoach.Size = New System.Drawing.Size(95, 23)
        Me.btnMoKeHoach.TabIndex = 108
        Me.btnMoKeHoach.Text = "Mở kế hoạch"
        '
        'btnTaoMoi
        '
        Me.btnTaoMoi.ImageOptions.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnTaoMoi.Location = New System.Drawing.Point(101, 5)
        Me.btnTaoMoi.Name = "btnTaoMoi"
        Me.btnTaoMoi.Size = New System.Drawing.Size(75, 23)
        Me.btnTaoMoi.TabIndex = 108
        Me.btnTaoMoi.Text = "Tạo mới"
        '
        'btnCapNhat
        '
        Me.btnCapNhat.ImageOptions.Image = My.Resources.Resources.employeeexcellence_16x16
        Me.btnCapNhat.Location = New System.Drawing.Point(182, 5)
        Me.btnCapNhat.Name = "btnCapNhat"
        Me.btnCapNhat.Size = New System.Drawing.Size(75, 23)
        Me.btnCapNhat.TabIndex = 108
        Me.btnCapNhat.Text = "Cập nhật"
        '
        'popChucNangKhac
        '
        Me.popChucNangKhac.DropDownControl = Me.popupChucNangKhac
        Me.popChucNangKhac.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.popChucNangKhac.Location = New System.Drawing.Point(344, 5)
        Me.popChucNangKhac.Name = "popChucNangKhac"
        Me.popChucNangKhac.Size = New System.Drawing.Size(125, 23)
        Me.popChucNangKhac.TabIndex = 109
        Me.popChucNangKhac.Text = "Chức năng khác"
        '
        'popupChucNangKhac
        '
        Me.popupChucNangKhac.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatPdf), New DevExpress.XtraBars.LinkPersistInfo(Me.btnQuanLyKyHieu), New DevExpress.XtraBars.LinkPersistInfo(Me.btnChuanHoaDichChuyenTuan)})
        Me.popupChucNangKhac.Manager = Me.BarManager1
        Me.popupChucNangKhac.Name = "popupChucNangKhac"
        '
        'popIn
        '
        Me.popIn.DropDownControl = Me.popupIn
        Me.popIn.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.popIn.Location = New System.Drawing.Point(263, 5)
        Me.popIn.Name = "popIn"
        Me.popIn.Size = New System.Drawing.Size(75, 23)
        Me.popIn.TabIndex = 114
        Me.popIn.Text = "In"
        '
        'popupIn
        '
        Me.popupIn.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnInKeHoachTheoLop), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInKeHoachTheoNganh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInKeHoachToanTruong), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInKeHoachTheoHe)})
        Me.popupIn.Manager = Me.BarManager1
        Me.popupIn.Name = "popupIn"
        '
        'chkCheckAll
        '
        Me.chkCheckAll.Location = New System.Drawing.Point(0, 31)
        Me.chkCheckAll.MenuManager = Me.BarManager1
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Properties.Caption = "Chọn tất cả"
        Me.chkCheckAll.Size = New System.Drawing.Size(95, 20)
        Me.chkCheckAll.TabIndex = 1
        '
        'frmLapKeHoachNamList_New
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1295, 566)
        Me.Controls.Add(Me.chkCheckAll)
        Me.Controls.Add(Me.popIn)
        Me.Controls.Add(Me.popChucNangKhac)
        Me.Controls.Add(Me.btnCapNhat)
        Me.Controls.Add(Me.btnTaoMoi)
        Me.Controls.Add(Me.btnMoKeHoach)
        Me.Controls.Add(Me.luNienKhoa)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luKhoaHoc)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.luID_co_so)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmLapKeHoachNamList_New"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "KE HOACH DAO TAO CA NAM HOC"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcKyHieu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvKyHieu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNienKhoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popupChucNangKhac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popupIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCheckAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdKeHoach As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCoppy_KeHoach_Lop As System.Windows.Forms.ToolStripButton
    Friend WithEvents Importexport As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdXoa As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    Friend WithEvents luID_co_so As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_he As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luKhoaHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_chuyen_nganh As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luNienKhoa As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnMoKeHoach As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnTaoMoi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCapNhat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents popChucNangKhac As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents popupChucNangKhac As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnXuatExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnXuatPdf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents popIn As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents popupIn As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnInKeHoachTheoLop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInKeHoachTheoNganh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInKeHoachToanTruong As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnQuanLyKyHieu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grcKyHieu As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvKyHieu As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnInKeHoachTheoHe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnChuanHoaDichChuyenTuan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkCheckAll As DevExpress.XtraEditors.CheckEdit
End Class
