<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DangKyLopHocPhanTinChi_LopHanhChinh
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
        Me.trvLop = New PLANMAN.TreeViewLopHanhChinhWithCheckbox()
        Me.EssToolBarTC1 = New PLANMAN.ESSToolBarTC()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcMonHoc = New DevExpress.XtraGrid.GridControl()
        Me.grvMonHoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colKy_hieu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKy_thu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkChonAllLop = New System.Windows.Forms.CheckBox()
        Me.grcHocPhan = New DevExpress.XtraGrid.GridControl()
        Me.grvHocPhan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkChonSV = New System.Windows.Forms.CheckBox()
        Me.grcDanhSachSinhVien = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachSinhVien = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnDangKy = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grcMonHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvMonHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.grcHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'trvLop
        '
        Me.trvLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.trvLop.BackColor = System.Drawing.Color.Transparent
        Me.trvLop.dtLop = Nothing
        Me.trvLop.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.trvLop.Location = New System.Drawing.Point(0, 39)
        Me.trvLop.Name = "trvLop"
        Me.trvLop.Size = New System.Drawing.Size(249, 527)
        Me.trvLop.TabIndex = 155
        Me.trvLop.Ten_lop = ""
        '
        'EssToolBarTC1
        '
        Me.EssToolBarTC1.BackColor = System.Drawing.Color.Transparent
        Me.EssToolBarTC1.Dock = System.Windows.Forms.DockStyle.Top
        Me.EssToolBarTC1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EssToolBarTC1.Location = New System.Drawing.Point(0, 0)
        Me.EssToolBarTC1.Name = "EssToolBarTC1"
        Me.EssToolBarTC1.Size = New System.Drawing.Size(1385, 33)
        Me.EssToolBarTC1.TabIndex = 178
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Location = New System.Drawing.Point(255, 39)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcMonHoc)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1118, 527)
        Me.SplitContainerControl1.SplitterPosition = 286
        Me.SplitContainerControl1.TabIndex = 179
        '
        'grcMonHoc
        '
        Me.grcMonHoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcMonHoc.Location = New System.Drawing.Point(0, 0)
        Me.grcMonHoc.MainView = Me.grvMonHoc
        Me.grcMonHoc.Name = "grcMonHoc"
        Me.grcMonHoc.Size = New System.Drawing.Size(286, 527)
        Me.grcMonHoc.TabIndex = 0
        Me.grcMonHoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvMonHoc})
        '
        'grvMonHoc
        '
        Me.grvMonHoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colKy_hieu, Me.GridColumn1, Me.GridColumn2, Me.colKy_thu})
        Me.grvMonHoc.GridControl = Me.grcMonHoc
        Me.grvMonHoc.GroupCount = 1
        Me.grvMonHoc.Name = "grvMonHoc"
        Me.grvMonHoc.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvMonHoc.OptionsSelection.MultiSelect = True
        Me.grvMonHoc.OptionsView.ShowAutoFilterRow = True
        Me.grvMonHoc.OptionsView.ShowGroupPanel = False
        Me.grvMonHoc.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colKy_thu, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colKy_hieu
        '
        Me.colKy_hieu.Caption = "Ký_hiệu"
        Me.colKy_hieu.FieldName = "Ky_hieu"
        Me.colKy_hieu.MinWidth = 25
        Me.colKy_hieu.Name = "colKy_hieu"
        Me.colKy_hieu.Visible = True
        Me.colKy_hieu.VisibleIndex = 0
        Me.colKy_hieu.Width = 59
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Tên môn"
        Me.GridColumn1.FieldName = "Ten_mon"
        Me.GridColumn1.MinWidth = 25
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 120
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Số học trình"
        Me.GridColumn2.FieldName = "So_hoc_trinh"
        Me.GridColumn2.MinWidth = 25
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 43
        '
        'colKy_thu
        '
        Me.colKy_thu.Caption = "HK"
        Me.colKy_thu.FieldName = "Ky_thu"
        Me.colKy_thu.MinWidth = 25
        Me.colKy_thu.Name = "colKy_thu"
        Me.colKy_thu.Visible = True
        Me.colKy_thu.VisibleIndex = 3
        Me.colKy_thu.Width = 94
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
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.chkChonAllLop)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.grcHocPhan)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.chkChonSV)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.grcDanhSachSinhVien)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.ShowSplitGlyph = DevExpress.Utils.DefaultBoolean.[True]
        Me.SplitContainerControl2.Size = New System.Drawing.Size(817, 527)
        Me.SplitContainerControl2.SplitterPosition = 162
        Me.SplitContainerControl2.TabIndex = 0
        '
        'chkChonAllLop
        '
        Me.chkChonAllLop.AutoSize = True
        Me.chkChonAllLop.BackColor = System.Drawing.Color.Transparent
        Me.chkChonAllLop.Location = New System.Drawing.Point(3, 5)
        Me.chkChonAllLop.Name = "chkChonAllLop"
        Me.chkChonAllLop.Size = New System.Drawing.Size(115, 23)
        Me.chkChonAllLop.TabIndex = 152
        Me.chkChonAllLop.Text = "Chọn tất cả"
        Me.chkChonAllLop.UseVisualStyleBackColor = False
        '
        'grcHocPhan
        '
        Me.grcHocPhan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcHocPhan.Location = New System.Drawing.Point(0, 0)
        Me.grcHocPhan.MainView = Me.grvHocPhan
        Me.grcHocPhan.Name = "grcHocPhan"
        Me.grcHocPhan.Size = New System.Drawing.Size(817, 162)
        Me.grcHocPhan.TabIndex = 1
        Me.grcHocPhan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvHocPhan})
        '
        'grvHocPhan
        '
        Me.grvHocPhan.Appearance.ViewCaption.FontSizeDelta = 1
        Me.grvHocPhan.Appearance.ViewCaption.Options.UseFont = True
        Me.grvHocPhan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon, Me.GridColumn3, Me.GridColumn4, Me.GridColumn11, Me.GridColumn5, Me.GridColumn6, Me.GridColumn13, Me.GridColumn14})
        Me.grvHocPhan.GridControl = Me.grcHocPhan
        Me.grvHocPhan.Name = "grvHocPhan"
        Me.grvHocPhan.OptionsSelection.MultiSelect = True
        Me.grvHocPhan.OptionsView.ShowAutoFilterRow = True
        Me.grvHocPhan.OptionsView.ShowGroupPanel = False
        Me.grvHocPhan.OptionsView.ShowViewCaption = True
        Me.grvHocPhan.ViewCaption = "Học phần:"
        '
        'colChon
        '
        Me.colChon.Caption = "Chọn"
        Me.colChon.FieldName = "Chon"
        Me.colChon.MinWidth = 25
        Me.colChon.Name = "colChon"
        Me.colChon.Visible = True
        Me.colChon.VisibleIndex = 0
        Me.colChon.Width = 94
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Nhóm"
        Me.GridColumn3.FieldName = "STT_lop"
        Me.GridColumn3.MinWidth = 25
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 64
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Số lượng"
        Me.GridColumn4.FieldName = "So_luong_dang_ky"
        Me.GridColumn4.MinWidth = 25
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        Me.GridColumn4.Width = 99
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Tên lớp tc"
        Me.GridColumn11.FieldName = "Ten_lop_tc"
        Me.GridColumn11.MinWidth = 25
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 5
        Me.GridColumn11.Width = 94
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Giảng viên"
        Me.GridColumn5.FieldName = "Ho_ten"
        Me.GridColumn5.MinWidth = 25
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        Me.GridColumn5.Width = 150
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Lịch học"
        Me.GridColumn6.FieldName = "Thoi_gian"
        Me.GridColumn6.MinWidth = 25
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        Me.GridColumn6.Width = 477
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Con_trong"
        Me.GridColumn13.FieldName = "Con_trong"
        Me.GridColumn13.MinWidth = 30
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Width = 112
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Ghi chú"
        Me.GridColumn14.FieldName = "Ghi_chu_lop"
        Me.GridColumn14.MinWidth = 30
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 6
        Me.GridColumn14.Width = 112
        '
        'chkChonSV
        '
        Me.chkChonSV.AutoSize = True
        Me.chkChonSV.BackColor = System.Drawing.Color.Transparent
        Me.chkChonSV.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkChonSV.Location = New System.Drawing.Point(3, 4)
        Me.chkChonSV.Name = "chkChonSV"
        Me.chkChonSV.Size = New System.Drawing.Size(121, 25)
        Me.chkChonSV.TabIndex = 152
        Me.chkChonSV.Text = "Chọn tất cả"
        Me.chkChonSV.UseVisualStyleBackColor = False
        '
        'grcDanhSachSinhVien
        '
        Me.grcDanhSachSinhVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachSinhVien.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachSinhVien.MainView = Me.grvDanhSachSinhVien
        Me.grcDanhSachSinhVien.Name = "grcDanhSachSinhVien"
        Me.grcDanhSachSinhVien.Size = New System.Drawing.Size(817, 350)
        Me.grcDanhSachSinhVien.TabIndex = 2
        Me.grcDanhSachSinhVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachSinhVien})
        '
        'grvDanhSachSinhVien
        '
        Me.grvDanhSachSinhVien.Appearance.ViewCaption.FontSizeDelta = 1
        Me.grvDanhSachSinhVien.Appearance.ViewCaption.Options.UseFont = True
        Me.grvDanhSachSinhVien.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn12})
        Me.grvDanhSachSinhVien.GridControl = Me.grcDanhSachSinhVien
        Me.grvDanhSachSinhVien.Name = "grvDanhSachSinhVien"
        Me.grvDanhSachSinhVien.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachSinhVien.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachSinhVien.OptionsView.ShowViewCaption = True
        Me.grvDanhSachSinhVien.ViewCaption = "Danh sách sinh viên"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Chọn"
        Me.GridColumn7.FieldName = "Chon"
        Me.GridColumn7.MinWidth = 25
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
        Me.GridColumn7.Width = 61
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Mã SV"
        Me.GridColumn8.FieldName = "Ma_sv"
        Me.GridColumn8.MinWidth = 25
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.ReadOnly = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 185
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Họ tên"
        Me.GridColumn9.FieldName = "Ho_ten"
        Me.GridColumn9.MinWidth = 25
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.ReadOnly = True
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 2
        Me.GridColumn9.Width = 268
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Ngày sinh"
        Me.GridColumn10.FieldName = "Ngay_sinh"
        Me.GridColumn10.MinWidth = 25
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.ReadOnly = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        Me.GridColumn10.Width = 276
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Đã đăng ký"
        Me.GridColumn12.FieldName = "Da_dang_ky"
        Me.GridColumn12.MinWidth = 25
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.ReadOnly = True
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 4
        Me.GridColumn12.Width = 94
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnDangKy)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnDangKy
        '
        Me.btnDangKy.Caption = "Đăng ký lớp HP cho SV"
        Me.btnDangKy.Id = 0
        Me.btnDangKy.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.Add
        Me.btnDangKy.Name = "btnDangKy"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnDangKy})
        Me.BarManager1.MaxItemId = 1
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
        'lorlaVia_DangKyLopHocPhanTinChi_LopHanhChinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1385, 566)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.EssToolBarTC1)
        Me.Controls.Add(Me.trvLop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "lorlaVia_DangKyLopHocPhanTinChi_LopHanhChinh"
        Me.Text = "lorlaVia_DangKyLopHocPhanTinChi_LopHanhChinh"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grcMonHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvMonHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.grcHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents trvLop As PLANMAN.TreeViewLopHanhChinhWithCheckbox
    Friend WithEvents EssToolBarTC1 As PLANMAN.ESSToolBarTC
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcMonHoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvMonHoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colKy_hieu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKy_thu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcHocPhan As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvHocPhan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcDanhSachSinhVien As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachSinhVien As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnDangKy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkChonAllLop As System.Windows.Forms.CheckBox
    Friend WithEvents chkChonSV As System.Windows.Forms.CheckBox
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
End Class
