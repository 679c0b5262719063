<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_TongHopDanhSachDangKyDuKien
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
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.lbNam_hoc = New System.Windows.Forms.Label()
        Me.lbDot = New System.Windows.Forms.Label()
        Me.lbHoc_ki = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.luDotDuKien = New DevExpress.XtraEditors.LookUpEdit()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colMa_sv = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop_hp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKy_hieu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnTongHop = New DevExpress.XtraEditors.SimpleButton()
        Me.DropDownButton1 = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnXuatExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupSinhVien = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupLopTinChi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGroupMon = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDotDuKien.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(412, 8)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.NullText = ""
        Me.luDot.Size = New System.Drawing.Size(43, 24)
        Me.luDot.TabIndex = 15
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(204, 8)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.NullText = ""
        Me.luNamHoc.Size = New System.Drawing.Size(102, 24)
        Me.luNamHoc.TabIndex = 16
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(62, 8)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Properties.NullText = ""
        Me.luHocKy.Size = New System.Drawing.Size(58, 24)
        Me.luHocKy.TabIndex = 17
        '
        'lbNam_hoc
        '
        Me.lbNam_hoc.AutoSize = True
        Me.lbNam_hoc.Location = New System.Drawing.Point(136, 12)
        Me.lbNam_hoc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbNam_hoc.Name = "lbNam_hoc"
        Me.lbNam_hoc.Size = New System.Drawing.Size(65, 17)
        Me.lbNam_hoc.TabIndex = 12
        Me.lbNam_hoc.Text = "Năm học:"
        '
        'lbDot
        '
        Me.lbDot.AutoSize = True
        Me.lbDot.Location = New System.Drawing.Point(325, 12)
        Me.lbDot.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbDot.Name = "lbDot"
        Me.lbDot.Size = New System.Drawing.Size(85, 17)
        Me.lbDot.TabIndex = 13
        Me.lbDot.Text = "Đợt đăng ký:"
        '
        'lbHoc_ki
        '
        Me.lbHoc_ki.AutoSize = True
        Me.lbHoc_ki.Location = New System.Drawing.Point(9, 12)
        Me.lbHoc_ki.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbHoc_ki.Name = "lbHoc_ki"
        Me.lbHoc_ki.Size = New System.Drawing.Size(50, 17)
        Me.lbHoc_ki.TabIndex = 14
        Me.lbHoc_ki.Text = "Học kì:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(474, 12)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Đợt dự kiến:"
        '
        'luDotDuKien
        '
        Me.luDotDuKien.Location = New System.Drawing.Point(558, 8)
        Me.luDotDuKien.Name = "luDotDuKien"
        Me.luDotDuKien.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luDotDuKien.Properties.Appearance.Options.UseFont = True
        Me.luDotDuKien.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDotDuKien.Properties.NullText = ""
        Me.luDotDuKien.Size = New System.Drawing.Size(43, 24)
        Me.luDotDuKien.TabIndex = 15
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(12, 38)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1074, 472)
        Me.grcDanhSach.TabIndex = 18
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colMa_sv, Me.GridColumn2, Me.GridColumn3, Me.colTen_lop_hp, Me.colKy_hieu, Me.GridColumn6, Me.GridColumn7})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 1
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupedColumns = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colMa_sv, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colMa_sv
        '
        Me.colMa_sv.AppearanceCell.Options.UseTextOptions = True
        Me.colMa_sv.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colMa_sv.AppearanceHeader.Options.UseTextOptions = True
        Me.colMa_sv.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMa_sv.Caption = "Mã sinh viên"
        Me.colMa_sv.FieldName = "Ma_sv"
        Me.colMa_sv.Name = "colMa_sv"
        Me.colMa_sv.Visible = True
        Me.colMa_sv.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Họ và tên"
        Me.GridColumn2.FieldName = "Ho_ten"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Ngày sinh"
        Me.GridColumn3.FieldName = "Ngay_sinh"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'colTen_lop_hp
        '
        Me.colTen_lop_hp.AppearanceCell.Options.UseTextOptions = True
        Me.colTen_lop_hp.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTen_lop_hp.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen_lop_hp.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen_lop_hp.Caption = "Tên lớp tín chỉ"
        Me.colTen_lop_hp.FieldName = "Ten_lop_hp"
        Me.colTen_lop_hp.Name = "colTen_lop_hp"
        Me.colTen_lop_hp.Visible = True
        Me.colTen_lop_hp.VisibleIndex = 3
        '
        'colKy_hieu
        '
        Me.colKy_hieu.AppearanceCell.Options.UseTextOptions = True
        Me.colKy_hieu.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colKy_hieu.AppearanceHeader.Options.UseTextOptions = True
        Me.colKy_hieu.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKy_hieu.Caption = "Ký hiệu"
        Me.colKy_hieu.FieldName = "Ky_hieu"
        Me.colKy_hieu.Name = "colKy_hieu"
        Me.colKy_hieu.Visible = True
        Me.colKy_hieu.VisibleIndex = 4
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Tên môn"
        Me.GridColumn6.FieldName = "Ten_mon"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Số tín chỉ"
        Me.GridColumn7.FieldName = "So_tin_chi"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        '
        'btnTongHop
        '
        Me.btnTongHop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTongHop.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.productcomparisons_16x16
        Me.btnTongHop.Location = New System.Drawing.Point(880, 7)
        Me.btnTongHop.Name = "btnTongHop"
        Me.btnTongHop.Size = New System.Drawing.Size(75, 26)
        Me.btnTongHop.TabIndex = 19
        Me.btnTongHop.Text = "Tổng hợp"
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DropDownButton1.DropDownControl = Me.PopupMenu1
        Me.DropDownButton1.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.listbullets_16x16
        Me.DropDownButton1.Location = New System.Drawing.Point(961, 6)
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Size = New System.Drawing.Size(125, 26)
        Me.DropDownButton1.TabIndex = 20
        Me.DropDownButton1.Text = "Chức năng khác"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnXuatExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupSinhVien), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupLopTinChi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGroupMon)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnXuatExcel
        '
        Me.btnXuatExcel.Caption = "Xuất excel"
        Me.btnXuatExcel.Id = 0
        Me.btnXuatExcel.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.opendoc_16x16
        Me.btnXuatExcel.Name = "btnXuatExcel"
        '
        'btnGroupSinhVien
        '
        Me.btnGroupSinhVien.Caption = "Hiển thị group theo sinh viên"
        Me.btnGroupSinhVien.Id = 1
        Me.btnGroupSinhVien.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.emptytablerowseparator_16x16
        Me.btnGroupSinhVien.Name = "btnGroupSinhVien"
        '
        'btnGroupLopTinChi
        '
        Me.btnGroupLopTinChi.Caption = "Hiển thị group theo lớp tín chỉ"
        Me.btnGroupLopTinChi.Id = 2
        Me.btnGroupLopTinChi.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.emptytablerowseparator_16x16
        Me.btnGroupLopTinChi.Name = "btnGroupLopTinChi"
        '
        'btnGroupMon
        '
        Me.btnGroupMon.Caption = "Hiển thị group theo môn"
        Me.btnGroupMon.Id = 3
        Me.btnGroupMon.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.emptytablerowseparator_16x16
        Me.btnGroupMon.Name = "btnGroupMon"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnXuatExcel, Me.btnGroupSinhVien, Me.btnGroupLopTinChi, Me.btnGroupMon})
        Me.BarManager1.MaxItemId = 4
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1098, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 522)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1098, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 522)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1098, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 522)
        '
        'lorlaVia_TongHopDanhSachDangKyDuKien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1098, 522)
        Me.Controls.Add(Me.DropDownButton1)
        Me.Controls.Add(Me.btnTongHop)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Controls.Add(Me.luDotDuKien)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbNam_hoc)
        Me.Controls.Add(Me.lbDot)
        Me.Controls.Add(Me.lbHoc_ki)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_TongHopDanhSachDangKyDuKien"
        Me.Text = "lorlaVia_TongHopDanhSachDangKyDuKien"
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDotDuKien.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luHocKy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lbNam_hoc As System.Windows.Forms.Label
    Friend WithEvents lbDot As System.Windows.Forms.Label
    Friend WithEvents lbHoc_ki As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents luDotDuKien As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colMa_sv As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_lop_hp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKy_hieu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnTongHop As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DropDownButton1 As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnXuatExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupSinhVien As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupLopTinChi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGroupMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
End Class
