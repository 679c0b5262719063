<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_CanBoCoiThi2_DuKien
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
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.grcDanhSach_CB_ChuaChon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach_CB_ChuaChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_ten = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdTaoNhomThi = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.grcDanhSachCB_DuocChon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachCB_DuocChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmbThem = New System.Windows.Forms.Button()
        Me.cmdXoa = New System.Windows.Forms.Button()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.grcDanhSach_CB_ChuaChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach_CB_ChuaChon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grcDanhSachCB_DuocChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachCB_DuocChon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSach_CB_ChuaChon
        '
        Me.grcDanhSach_CB_ChuaChon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode1.RelationName = "Level1"
        Me.grcDanhSach_CB_ChuaChon.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grcDanhSach_CB_ChuaChon.Location = New System.Drawing.Point(-1, 26)
        Me.grcDanhSach_CB_ChuaChon.MainView = Me.grvDanhSach_CB_ChuaChon
        Me.grcDanhSach_CB_ChuaChon.Name = "grcDanhSach_CB_ChuaChon"
        Me.grcDanhSach_CB_ChuaChon.Size = New System.Drawing.Size(843, 265)
        Me.grcDanhSach_CB_ChuaChon.TabIndex = 166
        Me.grcDanhSach_CB_ChuaChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach_CB_ChuaChon})
        '
        'grvDanhSach_CB_ChuaChon
        '
        Me.grvDanhSach_CB_ChuaChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn4, Me.colHo_ten, Me.colTen, Me.colTen_lop})
        Me.grvDanhSach_CB_ChuaChon.GridControl = Me.grcDanhSach_CB_ChuaChon
        Me.grvDanhSach_CB_ChuaChon.Name = "grvDanhSach_CB_ChuaChon"
        Me.grvDanhSach_CB_ChuaChon.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvDanhSach_CB_ChuaChon.OptionsSelection.MultiSelect = True
        Me.grvDanhSach_CB_ChuaChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach_CB_ChuaChon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach_CB_ChuaChon.OptionsView.ShowViewCaption = True
        Me.grvDanhSach_CB_ChuaChon.ViewCaption = "DANH SÁCH CÁN BỘ CHƯA ĐƯỢC CHỌN VÀO DỰ KIẾN GÁN CÁN BỘ COI THI 2"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Mã cán bộ"
        Me.GridColumn4.FieldName = "Ma_CB"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        Me.GridColumn4.Width = 91
        '
        'colHo_ten
        '
        Me.colHo_ten.Caption = "Họ tên"
        Me.colHo_ten.FieldName = "Ho_ten"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.OptionsColumn.AllowEdit = False
        Me.colHo_ten.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.colHo_ten.OptionsColumn.ReadOnly = True
        Me.colHo_ten.Visible = True
        Me.colHo_ten.VisibleIndex = 2
        Me.colHo_ten.Width = 262
        '
        'colTen
        '
        Me.colTen.Caption = "Ngày sinh"
        Me.colTen.FieldName = "Ngay_sinh"
        Me.colTen.Name = "colTen"
        Me.colTen.OptionsColumn.AllowEdit = False
        Me.colTen.Visible = True
        Me.colTen.VisibleIndex = 3
        Me.colTen.Width = 85
        '
        'colTen_lop
        '
        Me.colTen_lop.Caption = "Đơn vị công tác"
        Me.colTen_lop.FieldName = "Ten_dv"
        Me.colTen_lop.Name = "colTen_lop"
        Me.colTen_lop.OptionsColumn.AllowEdit = False
        Me.colTen_lop.OptionsColumn.ReadOnly = True
        Me.colTen_lop.Visible = True
        Me.colTen_lop.VisibleIndex = 4
        Me.colTen_lop.Width = 346
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTaoNhomThi, Me.cmdExcel, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(841, 25)
        Me.ToolStrip.TabIndex = 168
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdTaoNhomThi
        '
        Me.cmdTaoNhomThi.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdTaoNhomThi.Image = My.Resources.Resources.KiemTraKetNoi
        Me.cmdTaoNhomThi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTaoNhomThi.Name = "cmdTaoNhomThi"
        Me.cmdTaoNhomThi.Size = New System.Drawing.Size(141, 22)
        Me.cmdTaoNhomThi.Text = "Hiển thị dữ liệu thi"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(93, 22)
        Me.cmdExcel.Text = "Xuất Excel"
        Me.cmdExcel.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(65, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'grcDanhSachCB_DuocChon
        '
        Me.grcDanhSachCB_DuocChon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachCB_DuocChon.Location = New System.Drawing.Point(-2, 326)
        Me.grcDanhSachCB_DuocChon.MainView = Me.grvDanhSachCB_DuocChon
        Me.grcDanhSachCB_DuocChon.Name = "grcDanhSachCB_DuocChon"
        Me.grcDanhSachCB_DuocChon.Size = New System.Drawing.Size(843, 254)
        Me.grcDanhSachCB_DuocChon.TabIndex = 169
        Me.grcDanhSachCB_DuocChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachCB_DuocChon})
        '
        'grvDanhSachCB_DuocChon
        '
        Me.grvDanhSachCB_DuocChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn5})
        Me.grvDanhSachCB_DuocChon.GridControl = Me.grcDanhSachCB_DuocChon
        Me.grvDanhSachCB_DuocChon.Name = "grvDanhSachCB_DuocChon"
        Me.grvDanhSachCB_DuocChon.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvDanhSachCB_DuocChon.OptionsSelection.MultiSelect = True
        Me.grvDanhSachCB_DuocChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachCB_DuocChon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachCB_DuocChon.OptionsView.ShowViewCaption = True
        Me.grvDanhSachCB_DuocChon.ViewCaption = "DANH SÁCH CÁN BỘ ĐƯỢC CHỌN VÀO DỰ KIẾN GÁN CÁN BỘ COI THI 2"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Mã cán bộ"
        Me.GridColumn1.FieldName = "Ma_CB"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 90
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Họ tên"
        Me.GridColumn2.FieldName = "Ho_ten"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 260
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Ngày sinh"
        Me.GridColumn3.FieldName = "Ngay_sinh"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        Me.GridColumn3.Width = 85
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Đơn vị công tác"
        Me.GridColumn5.FieldName = "Ten_dv"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 344
        '
        'cmbThem
        '
        Me.cmbThem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbThem.Image = My.Resources.Resources.Add
        Me.cmbThem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmbThem.Location = New System.Drawing.Point(637, 297)
        Me.cmbThem.Name = "cmbThem"
        Me.cmbThem.Size = New System.Drawing.Size(75, 23)
        Me.cmbThem.TabIndex = 170
        Me.cmbThem.Text = "&Thêm"
        Me.cmbThem.UseVisualStyleBackColor = True
        '
        'cmdXoa
        '
        Me.cmdXoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXoa.Image = My.Resources.Resources.Delete
        Me.cmdXoa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdXoa.Location = New System.Drawing.Point(717, 297)
        Me.cmdXoa.Name = "cmdXoa"
        Me.cmdXoa.Size = New System.Drawing.Size(75, 23)
        Me.cmdXoa.TabIndex = 171
        Me.cmdXoa.Text = "&Xóa"
        Me.cmdXoa.UseVisualStyleBackColor = True
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Chọn"
        Me.GridColumn6.FieldName = "Chon"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        Me.GridColumn6.Width = 41
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Chọn"
        Me.GridColumn7.FieldName = "Chon"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
        Me.GridColumn7.Width = 46
        '
        'lorlaVia_CanBoCoiThi2_DuKien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 578)
        Me.Controls.Add(Me.cmdXoa)
        Me.Controls.Add(Me.cmbThem)
        Me.Controls.Add(Me.grcDanhSachCB_DuocChon)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grcDanhSach_CB_ChuaChon)
        Me.Name = "lorlaVia_CanBoCoiThi2_DuKien"
        Me.Text = "lorlaVia_CanBoCoiThi2_DuKien"
        CType(Me.grcDanhSach_CB_ChuaChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach_CB_ChuaChon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grcDanhSachCB_DuocChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachCB_DuocChon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grcDanhSach_CB_ChuaChon As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach_CB_ChuaChon As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colHo_ten As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_lop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdTaoNhomThi As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents grcDanhSachCB_DuocChon As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachCB_DuocChon As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmbThem As System.Windows.Forms.Button
    Friend WithEvents cmdXoa As System.Windows.Forms.Button
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
End Class
