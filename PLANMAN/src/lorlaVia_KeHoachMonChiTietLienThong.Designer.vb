<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_KeHoachMonChiTietLienThong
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
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnFull = New System.Windows.Forms.ToolStripButton()
        Me.btnSmall = New System.Windows.Forms.ToolStripButton()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.tb_GiaoVien_LopTC = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tbGiaoVien = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.chkGiaoVien = New System.Windows.Forms.CheckBox()
        Me.grcGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvGiaoVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_cb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaCanBo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHoTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_bm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbLopTinChi = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.lbMaMon = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnTaoLopTinChi = New System.Windows.Forms.ToolStripButton()
        Me.btnXoaLopTinChi = New System.Windows.Forms.ToolStripButton()
        Me.grcLopTinChi = New DevExpress.XtraGrid.GridControl()
        Me.grvLopTinChi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_mon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_lop_tc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSoNhom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbDaMo = New System.Windows.Forms.Label()
        Me.lbSoLop = New System.Windows.Forms.Label()
        Me.lbTongSV = New System.Windows.Forms.Label()
        Me.lbHocLai = New System.Windows.Forms.Label()
        Me.lbSoLopKeHoach = New System.Windows.Forms.Label()
        Me.lbHocMoi = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbPhongHoc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcPhongHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvPhongHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.luLop = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEditLopEdit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpTuNgay = New System.Windows.Forms.DateTimePicker()
        Me.dtpDenNgay = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnTai = New DevExpress.XtraEditors.SimpleButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnChonMon = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnCapNhatSoTietLyThuyet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoTietThucHanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoLopLyThuyet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoLopThucHanh = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCapNhatSoTinChiTheoCTDT = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tb_GiaoVien_LopTC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tb_GiaoVien_LopTC.SuspendLayout()
        Me.tbGiaoVien.SuspendLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbLopTinChi.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.grcLopTinChi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLopTinChi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.tbPhongHoc.SuspendLayout()
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEditLopEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 37)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.tb_GiaoVien_LopTC)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1016, 321)
        Me.SplitContainerControl1.SplitterPosition = 298
        Me.SplitContainerControl1.TabIndex = 105
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnFull, Me.btnSmall})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 296)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(713, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnFull
        '
        Me.btnFull.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFull.Image = My.Resources.Resources.RaTruong
        Me.btnFull.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFull.Name = "btnFull"
        Me.btnFull.Size = New System.Drawing.Size(23, 22)
        Me.btnFull.Text = "ToolStripButton2"
        '
        'btnSmall
        '
        Me.btnSmall.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSmall.Image = My.Resources.Resources.NhapTruong
        Me.btnSmall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSmall.Name = "btnSmall"
        Me.btnSmall.Size = New System.Drawing.Size(23, 22)
        Me.btnSmall.Text = "ToolStripButton1"
        '
        'grcDanhSach
        '
        Me.grcDanhSach.AllowDrop = True
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(713, 321)
        Me.grcDanhSach.TabIndex = 103
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.CornflowerBlue
        Me.grvDanhSach.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.PowderBlue
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsBehavior.Editable = False
        Me.grvDanhSach.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        '
        'tb_GiaoVien_LopTC
        '
        Me.tb_GiaoVien_LopTC.Controls.Add(Me.tbGiaoVien)
        Me.tb_GiaoVien_LopTC.Controls.Add(Me.tbLopTinChi)
        Me.tb_GiaoVien_LopTC.Controls.Add(Me.tbPhongHoc)
        Me.tb_GiaoVien_LopTC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tb_GiaoVien_LopTC.Location = New System.Drawing.Point(0, 0)
        Me.tb_GiaoVien_LopTC.Name = "tb_GiaoVien_LopTC"
        Me.tb_GiaoVien_LopTC.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tbGiaoVien, Me.tbPhongHoc, Me.tbLopTinChi})
        Me.tb_GiaoVien_LopTC.RegularSize = New System.Drawing.Size(298, 321)
        Me.tb_GiaoVien_LopTC.SelectedPage = Me.tbGiaoVien
        Me.tb_GiaoVien_LopTC.Size = New System.Drawing.Size(298, 321)
        Me.tb_GiaoVien_LopTC.TabIndex = 0
        Me.tb_GiaoVien_LopTC.Text = "Phân giáo viên"
        '
        'tbGiaoVien
        '
        Me.tbGiaoVien.Caption = "Phân giáo viên"
        Me.tbGiaoVien.Controls.Add(Me.chkGiaoVien)
        Me.tbGiaoVien.Controls.Add(Me.grcGiaoVien)
        Me.tbGiaoVien.Name = "tbGiaoVien"
        Me.tbGiaoVien.Size = New System.Drawing.Size(280, 276)
        '
        'chkGiaoVien
        '
        Me.chkGiaoVien.AutoSize = True
        Me.chkGiaoVien.BackColor = System.Drawing.Color.Transparent
        Me.chkGiaoVien.Checked = True
        Me.chkGiaoVien.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGiaoVien.Location = New System.Drawing.Point(3, 7)
        Me.chkGiaoVien.Name = "chkGiaoVien"
        Me.chkGiaoVien.Size = New System.Drawing.Size(193, 17)
        Me.chkGiaoVien.TabIndex = 12
        Me.chkGiaoVien.Text = "Chỉ hiển thị giáo viên thuộc bộ môn"
        Me.chkGiaoVien.UseVisualStyleBackColor = False
        '
        'grcGiaoVien
        '
        Me.grcGiaoVien.AllowDrop = True
        Me.grcGiaoVien.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcGiaoVien.Location = New System.Drawing.Point(3, 27)
        Me.grcGiaoVien.MainView = Me.grvGiaoVien
        Me.grcGiaoVien.Name = "grcGiaoVien"
        Me.grcGiaoVien.Size = New System.Drawing.Size(274, 249)
        Me.grcGiaoVien.TabIndex = 10
        Me.grcGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvGiaoVien})
        '
        'grvGiaoVien
        '
        Me.grvGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_cb, Me.colMaCanBo, Me.colHoTen, Me.colID_bm, Me.GridColumn11})
        Me.grvGiaoVien.GridControl = Me.grcGiaoVien
        Me.grvGiaoVien.GroupCount = 1
        Me.grvGiaoVien.Name = "grvGiaoVien"
        Me.grvGiaoVien.OptionsBehavior.Editable = False
        Me.grvGiaoVien.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.grvGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvGiaoVien.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn11, DevExpress.Data.ColumnSortOrder.Ascending)})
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
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Bộ môn"
        Me.GridColumn11.FieldName = "Bo_mon"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        '
        'tbLopTinChi
        '
        Me.tbLopTinChi.Caption = "Mở lớp tín chỉ"
        Me.tbLopTinChi.Controls.Add(Me.lbMaMon)
        Me.tbLopTinChi.Controls.Add(Me.Label8)
        Me.tbLopTinChi.Controls.Add(Me.ToolStrip2)
        Me.tbLopTinChi.Controls.Add(Me.grcLopTinChi)
        Me.tbLopTinChi.Controls.Add(Me.GroupBox1)
        Me.tbLopTinChi.Name = "tbLopTinChi"
        Me.tbLopTinChi.Size = New System.Drawing.Size(280, 276)
        '
        'lbMaMon
        '
        Me.lbMaMon.AutoSize = True
        Me.lbMaMon.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbMaMon.ForeColor = System.Drawing.Color.Blue
        Me.lbMaMon.Location = New System.Drawing.Point(227, 103)
        Me.lbMaMon.Name = "lbMaMon"
        Me.lbMaMon.Size = New System.Drawing.Size(20, 17)
        Me.lbMaMon.TabIndex = 1
        Me.lbMaMon.Text = "..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.DarkRed
        Me.Label8.Location = New System.Drawing.Point(64, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(157, 17)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Các lớp tín chỉ của môn:"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTaoLopTinChi, Me.btnXoaLopTinChi})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 100)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(280, 25)
        Me.ToolStrip2.TabIndex = 12
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnTaoLopTinChi
        '
        Me.btnTaoLopTinChi.Image = My.Resources.Resources.Add
        Me.btnTaoLopTinChi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTaoLopTinChi.Name = "btnTaoLopTinChi"
        Me.btnTaoLopTinChi.Size = New System.Drawing.Size(23, 22)
        Me.btnTaoLopTinChi.ToolTipText = "Thêm mới lớp tín chỉ cho môn này"
        '
        'btnXoaLopTinChi
        '
        Me.btnXoaLopTinChi.Image = My.Resources.Resources.Delete
        Me.btnXoaLopTinChi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXoaLopTinChi.Name = "btnXoaLopTinChi"
        Me.btnXoaLopTinChi.Size = New System.Drawing.Size(23, 22)
        Me.btnXoaLopTinChi.ToolTipText = "Xóa lớp tín chỉ này"
        '
        'grcLopTinChi
        '
        Me.grcLopTinChi.AllowDrop = True
        Me.grcLopTinChi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcLopTinChi.Location = New System.Drawing.Point(0, 123)
        Me.grcLopTinChi.MainView = Me.grvLopTinChi
        Me.grcLopTinChi.Name = "grcLopTinChi"
        Me.grcLopTinChi.Size = New System.Drawing.Size(280, 144)
        Me.grcLopTinChi.TabIndex = 11
        Me.grcLopTinChi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLopTinChi})
        '
        'grvLopTinChi
        '
        Me.grvLopTinChi.Appearance.FocusedCell.BackColor = System.Drawing.Color.Bisque
        Me.grvLopTinChi.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.Orange
        Me.grvLopTinChi.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvLopTinChi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_mon, Me.colID_lop_tc, Me.GridColumn3, Me.GridColumn1, Me.colSoNhom})
        Me.grvLopTinChi.GridControl = Me.grcLopTinChi
        Me.grvLopTinChi.Name = "grvLopTinChi"
        Me.grvLopTinChi.OptionsBehavior.Editable = False
        Me.grvLopTinChi.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.grvLopTinChi.OptionsView.AllowCellMerge = True
        Me.grvLopTinChi.OptionsView.ShowAutoFilterRow = True
        Me.grvLopTinChi.OptionsView.ShowGroupPanel = False
        '
        'colID_mon
        '
        Me.colID_mon.Caption = "ID_mon"
        Me.colID_mon.FieldName = "ID_mon"
        Me.colID_mon.Name = "colID_mon"
        '
        'colID_lop_tc
        '
        Me.colID_lop_tc.Caption = "ID_lop_tc"
        Me.colID_lop_tc.FieldName = "ID_lop_tc"
        Me.colID_lop_tc.Name = "colID_lop_tc"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên lớp tín chỉ"
        Me.GridColumn3.FieldName = "Ten_lop_tc"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Phạm vi"
        Me.GridColumn1.FieldName = "Ten_lop"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        '
        'colSoNhom
        '
        Me.colSoNhom.Caption = "Số nhóm TH"
        Me.colSoNhom.FieldName = "So_nhom_th"
        Me.colSoNhom.Name = "colSoNhom"
        Me.colSoNhom.Visible = True
        Me.colSoNhom.VisibleIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbDaMo)
        Me.GroupBox1.Controls.Add(Me.lbSoLop)
        Me.GroupBox1.Controls.Add(Me.lbTongSV)
        Me.GroupBox1.Controls.Add(Me.lbHocLai)
        Me.GroupBox1.Controls.Add(Me.lbSoLopKeHoach)
        Me.GroupBox1.Controls.Add(Me.lbHocMoi)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nội dung từ dự báo"
        '
        'lbDaMo
        '
        Me.lbDaMo.AutoSize = True
        Me.lbDaMo.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbDaMo.ForeColor = System.Drawing.Color.Blue
        Me.lbDaMo.Location = New System.Drawing.Point(254, 63)
        Me.lbDaMo.Name = "lbDaMo"
        Me.lbDaMo.Size = New System.Drawing.Size(20, 17)
        Me.lbDaMo.TabIndex = 1
        Me.lbDaMo.Text = "..."
        '
        'lbSoLop
        '
        Me.lbSoLop.AutoSize = True
        Me.lbSoLop.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbSoLop.ForeColor = System.Drawing.Color.Blue
        Me.lbSoLop.Location = New System.Drawing.Point(254, 43)
        Me.lbSoLop.Name = "lbSoLop"
        Me.lbSoLop.Size = New System.Drawing.Size(20, 17)
        Me.lbSoLop.TabIndex = 1
        Me.lbSoLop.Text = "..."
        '
        'lbTongSV
        '
        Me.lbTongSV.AutoSize = True
        Me.lbTongSV.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbTongSV.ForeColor = System.Drawing.Color.Blue
        Me.lbTongSV.Location = New System.Drawing.Point(114, 63)
        Me.lbTongSV.Name = "lbTongSV"
        Me.lbTongSV.Size = New System.Drawing.Size(20, 17)
        Me.lbTongSV.TabIndex = 1
        Me.lbTongSV.Text = "..."
        '
        'lbHocLai
        '
        Me.lbHocLai.AutoSize = True
        Me.lbHocLai.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbHocLai.ForeColor = System.Drawing.Color.Blue
        Me.lbHocLai.Location = New System.Drawing.Point(114, 43)
        Me.lbHocLai.Name = "lbHocLai"
        Me.lbHocLai.Size = New System.Drawing.Size(20, 17)
        Me.lbHocLai.TabIndex = 1
        Me.lbHocLai.Text = "..."
        '
        'lbSoLopKeHoach
        '
        Me.lbSoLopKeHoach.AutoSize = True
        Me.lbSoLopKeHoach.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbSoLopKeHoach.ForeColor = System.Drawing.Color.Blue
        Me.lbSoLopKeHoach.Location = New System.Drawing.Point(254, 23)
        Me.lbSoLopKeHoach.Name = "lbSoLopKeHoach"
        Me.lbSoLopKeHoach.Size = New System.Drawing.Size(20, 17)
        Me.lbSoLopKeHoach.TabIndex = 1
        Me.lbSoLopKeHoach.Text = "..."
        '
        'lbHocMoi
        '
        Me.lbHocMoi.AutoSize = True
        Me.lbHocMoi.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lbHocMoi.ForeColor = System.Drawing.Color.Blue
        Me.lbHocMoi.Location = New System.Drawing.Point(114, 23)
        Me.lbHocMoi.Name = "lbHocMoi"
        Me.lbHocMoi.Size = New System.Drawing.Size(20, 17)
        Me.lbHocMoi.TabIndex = 1
        Me.lbHocMoi.Text = "..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(146, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Đã mở:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(147, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Số lớp dự kiến:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(6, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Tổng sinh viên:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(7, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Số sv học lại:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(147, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 17)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Số lớp theo KH:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Số sv học mới: "
        '
        'tbPhongHoc
        '
        Me.tbPhongHoc.Caption = "Phân phòng"
        Me.tbPhongHoc.Controls.Add(Me.grcPhongHoc)
        Me.tbPhongHoc.Name = "tbPhongHoc"
        Me.tbPhongHoc.Size = New System.Drawing.Size(280, 276)
        '
        'grcPhongHoc
        '
        Me.grcPhongHoc.AllowDrop = True
        Me.grcPhongHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcPhongHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcPhongHoc.MainView = Me.grvPhongHoc
        Me.grcPhongHoc.Name = "grcPhongHoc"
        Me.grcPhongHoc.Size = New System.Drawing.Size(280, 276)
        Me.grcPhongHoc.TabIndex = 11
        Me.grcPhongHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhongHoc})
        '
        'grvPhongHoc
        '
        Me.grvPhongHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn4})
        Me.grvPhongHoc.GridControl = Me.grcPhongHoc
        Me.grvPhongHoc.Name = "grvPhongHoc"
        Me.grvPhongHoc.OptionsBehavior.Editable = False
        Me.grvPhongHoc.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.grvPhongHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvPhongHoc.OptionsView.ShowGroupPanel = False
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Số phòng"
        Me.GridColumn2.FieldName = "So_phong"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Sức chứa"
        Me.GridColumn4.FieldName = "Suc_chua"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        '
        'luLop
        '
        Me.luLop.EditValue = ""
        Me.luLop.Location = New System.Drawing.Point(44, 6)
        Me.luLop.Name = "luLop"
        Me.luLop.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luLop.Properties.Appearance.Options.UseFont = True
        Me.luLop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luLop.Properties.NullText = ""
        Me.luLop.Properties.View = Me.GridLookUpEditLopEdit
        Me.luLop.Size = New System.Drawing.Size(285, 24)
        Me.luLop.TabIndex = 113
        '
        'GridLookUpEditLopEdit
        '
        Me.GridLookUpEditLopEdit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn32})
        Me.GridLookUpEditLopEdit.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEditLopEdit.Name = "GridLookUpEditLopEdit"
        Me.GridLookUpEditLopEdit.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.GridLookUpEditLopEdit.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEditLopEdit.OptionsSelection.MultiSelect = True
        Me.GridLookUpEditLopEdit.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEditLopEdit.OptionsView.ShowGroupPanel = False
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Tên hệ"
        Me.GridColumn24.FieldName = "Ten_he"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 0
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Chuyên ngành"
        Me.GridColumn25.FieldName = "Chuyen_nganh"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 3
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Khóa học"
        Me.GridColumn26.FieldName = "Khoa_hoc"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 2
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Tên lớp"
        Me.GridColumn27.FieldName = "Ten_lop"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 4
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Niên khóa"
        Me.GridColumn28.FieldName = "Nien_khoa"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 5
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "Tên khoa"
        Me.GridColumn32.FieldName = "Ten_khoa"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 17)
        Me.Label4.TabIndex = 112
        Me.Label4.Text = "Lớp"
        '
        'dtpTuNgay
        '
        Me.dtpTuNgay.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTuNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTuNgay.Location = New System.Drawing.Point(335, 5)
        Me.dtpTuNgay.Name = "dtpTuNgay"
        Me.dtpTuNgay.ShowCheckBox = True
        Me.dtpTuNgay.Size = New System.Drawing.Size(123, 25)
        Me.dtpTuNgay.TabIndex = 114
        '
        'dtpDenNgay
        '
        Me.dtpDenNgay.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDenNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDenNgay.Location = New System.Drawing.Point(474, 5)
        Me.dtpDenNgay.Name = "dtpDenNgay"
        Me.dtpDenNgay.ShowCheckBox = True
        Me.dtpDenNgay.Size = New System.Drawing.Size(123, 25)
        Me.dtpDenNgay.TabIndex = 114
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(460, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 17)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = "-"
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.Image = My.Resources.Resources.record_16x16
        Me.btnThoat.Location = New System.Drawing.Point(958, 5)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(59, 25)
        Me.btnThoat.TabIndex = 115
        Me.btnThoat.Text = "Thoát"
        '
        'btnTai
        '
        Me.btnTai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTai.Image = My.Resources.Resources.refresh_16x16
        Me.btnTai.Location = New System.Drawing.Point(893, 5)
        Me.btnTai.Name = "btnTai"
        Me.btnTai.Size = New System.Drawing.Size(59, 25)
        Me.btnTai.TabIndex = 115
        Me.btnTai.Text = "Tải"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnChonMon), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTietLyThuyet), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTietThucHanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoLopLyThuyet), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoLopThucHanh), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCapNhatSoTinChiTheoCTDT)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnChonMon
        '
        Me.btnChonMon.Caption = "Chọn môn"
        Me.btnChonMon.Id = 0
        Me.btnChonMon.ImageUri.Uri = "Add"
        Me.btnChonMon.Name = "btnChonMon"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnChonMon, Me.btnCapNhatSoTietLyThuyet, Me.btnCapNhatSoTietThucHanh, Me.btnCapNhatSoLopLyThuyet, Me.btnCapNhatSoLopThucHanh, Me.btnCapNhatSoTinChiTheoCTDT})
        Me.BarManager1.MaxItemId = 6
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1019, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 358)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1019, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 358)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1019, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 358)
        '
        'btnCapNhatSoTietLyThuyet
        '
        Me.btnCapNhatSoTietLyThuyet.Caption = "Cập nhật số tiết lý thuyết"
        Me.btnCapNhatSoTietLyThuyet.Id = 1
        Me.btnCapNhatSoTietLyThuyet.Name = "btnCapNhatSoTietLyThuyet"
        '
        'btnCapNhatSoTietThucHanh
        '
        Me.btnCapNhatSoTietThucHanh.Caption = "Cập nhật số tiết thực hành"
        Me.btnCapNhatSoTietThucHanh.Id = 2
        Me.btnCapNhatSoTietThucHanh.Name = "btnCapNhatSoTietThucHanh"
        '
        'btnCapNhatSoLopLyThuyet
        '
        Me.btnCapNhatSoLopLyThuyet.Caption = "Cập nhật số lớp lý thuyết"
        Me.btnCapNhatSoLopLyThuyet.Id = 3
        Me.btnCapNhatSoLopLyThuyet.Name = "btnCapNhatSoLopLyThuyet"
        '
        'btnCapNhatSoLopThucHanh
        '
        Me.btnCapNhatSoLopThucHanh.Caption = "Cập nhật số lớp thực hành"
        Me.btnCapNhatSoLopThucHanh.Id = 4
        Me.btnCapNhatSoLopThucHanh.Name = "btnCapNhatSoLopThucHanh"
        '
        'btnCapNhatSoTinChiTheoCTDT
        '
        Me.btnCapNhatSoTinChiTheoCTDT.Caption = "Cập nhật số tín chỉ theo chương trình đào tạo"
        Me.btnCapNhatSoTinChiTheoCTDT.Id = 5
        Me.btnCapNhatSoTinChiTheoCTDT.Name = "btnCapNhatSoTinChiTheoCTDT"
        '
        'lorlaVia_KeHoachMonChiTietLienThong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1019, 358)
        Me.Controls.Add(Me.btnTai)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.dtpDenNgay)
        Me.Controls.Add(Me.dtpTuNgay)
        Me.Controls.Add(Me.luLop)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "lorlaVia_KeHoachMonChiTietLienThong"
        Me.Text = "lorlaVia_KeHoachMonChiTietLienThong"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tb_GiaoVien_LopTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tb_GiaoVien_LopTC.ResumeLayout(False)
        Me.tbGiaoVien.ResumeLayout(False)
        Me.tbGiaoVien.PerformLayout()
        CType(Me.grcGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbLopTinChi.ResumeLayout(False)
        Me.tbLopTinChi.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.grcLopTinChi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLopTinChi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbPhongHoc.ResumeLayout(False)
        CType(Me.grcPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luLop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEditLopEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnFull As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSmall As System.Windows.Forms.ToolStripButton
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents tb_GiaoVien_LopTC As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tbGiaoVien As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents chkGiaoVien As System.Windows.Forms.CheckBox
    Friend WithEvents grcGiaoVien As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvGiaoVien As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID_cb As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMaCanBo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_bm As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tbLopTinChi As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents lbMaMon As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnTaoLopTinChi As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnXoaLopTinChi As System.Windows.Forms.ToolStripButton
    Friend WithEvents grcLopTinChi As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvLopTinChi As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID_mon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_lop_tc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSoNhom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbDaMo As System.Windows.Forms.Label
    Friend WithEvents lbSoLop As System.Windows.Forms.Label
    Friend WithEvents lbTongSV As System.Windows.Forms.Label
    Friend WithEvents lbHocLai As System.Windows.Forms.Label
    Friend WithEvents lbSoLopKeHoach As System.Windows.Forms.Label
    Friend WithEvents lbHocMoi As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbPhongHoc As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents grcPhongHoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvPhongHoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents luLop As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEditLopEdit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpTuNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDenNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnTai As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnChonMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnCapNhatSoTietLyThuyet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatSoTietThucHanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatSoLopLyThuyet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatSoLopThucHanh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCapNhatSoTinChiTheoCTDT As DevExpress.XtraBars.BarButtonItem
End Class
