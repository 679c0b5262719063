<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DuyetDayBu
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
        Me.grcDanhSach_DangKy_ChuaDuyet = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach_DangKy_ChuaDuyet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_khoa = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKhoa_hoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSoTinChi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_ky_hoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmbNamHoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbHocKy = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.grcDanhSach_DangKy_DaDuyet = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach_DangKy_DaDuyet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.optKhongDuyet = New System.Windows.Forms.RadioButton()
        Me.optDuyet = New System.Windows.Forms.RadioButton()
        Me.txtLy_do_khong_duyet = New System.Windows.Forms.TextBox()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdXoa_Duyet = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.grcDanhSach_DangKy_ChuaDuyet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach_DangKy_ChuaDuyet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach_DangKy_DaDuyet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach_DangKy_DaDuyet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSach_DangKy_ChuaDuyet
        '
        Me.grcDanhSach_DangKy_ChuaDuyet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach_DangKy_ChuaDuyet.Location = New System.Drawing.Point(-4, 33)
        Me.grcDanhSach_DangKy_ChuaDuyet.MainView = Me.grvDanhSach_DangKy_ChuaDuyet
        Me.grcDanhSach_DangKy_ChuaDuyet.Name = "grcDanhSach_DangKy_ChuaDuyet"
        Me.grcDanhSach_DangKy_ChuaDuyet.Size = New System.Drawing.Size(929, 196)
        Me.grcDanhSach_DangKy_ChuaDuyet.TabIndex = 1
        Me.grcDanhSach_DangKy_ChuaDuyet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach_DangKy_ChuaDuyet})
        '
        'grvDanhSach_DangKy_ChuaDuyet
        '
        Me.grvDanhSach_DangKy_ChuaDuyet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.colTen_khoa, Me.colKhoa_hoc, Me.colSoTinChi, Me.colSo_ky_hoc, Me.colSo, Me.GridColumn1})
        Me.grvDanhSach_DangKy_ChuaDuyet.GridControl = Me.grcDanhSach_DangKy_ChuaDuyet
        Me.grvDanhSach_DangKy_ChuaDuyet.Name = "grvDanhSach_DangKy_ChuaDuyet"
        Me.grvDanhSach_DangKy_ChuaDuyet.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Default
        Me.grvDanhSach_DangKy_ChuaDuyet.OptionsSelection.MultiSelect = True
        Me.grvDanhSach_DangKy_ChuaDuyet.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach_DangKy_ChuaDuyet.OptionsView.ShowGroupPanel = False
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Tên môn"
        Me.GridColumn2.FieldName = "Ten_mon"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        Me.GridColumn2.Width = 218
        '
        'colTen_khoa
        '
        Me.colTen_khoa.Caption = "Lớp tín chỉ"
        Me.colTen_khoa.FieldName = "Ten_lop_hp"
        Me.colTen_khoa.Name = "colTen_khoa"
        Me.colTen_khoa.Visible = True
        Me.colTen_khoa.VisibleIndex = 1
        Me.colTen_khoa.Width = 116
        '
        'colKhoa_hoc
        '
        Me.colKhoa_hoc.Caption = "Giảng viên"
        Me.colKhoa_hoc.FieldName = "Ho_ten"
        Me.colKhoa_hoc.Name = "colKhoa_hoc"
        Me.colKhoa_hoc.Visible = True
        Me.colKhoa_hoc.VisibleIndex = 2
        Me.colKhoa_hoc.Width = 137
        '
        'colSoTinChi
        '
        Me.colSoTinChi.Caption = "Ngày đăng ký dạy bù"
        Me.colSoTinChi.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colSoTinChi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colSoTinChi.FieldName = "Ngay"
        Me.colSoTinChi.Name = "colSoTinChi"
        Me.colSoTinChi.UnboundType = DevExpress.Data.UnboundColumnType.Decimal
        Me.colSoTinChi.Visible = True
        Me.colSoTinChi.VisibleIndex = 3
        Me.colSoTinChi.Width = 131
        '
        'colSo_ky_hoc
        '
        Me.colSo_ky_hoc.Caption = "Từ tiết"
        Me.colSo_ky_hoc.FieldName = "Tiet"
        Me.colSo_ky_hoc.Name = "colSo_ky_hoc"
        Me.colSo_ky_hoc.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        Me.colSo_ky_hoc.Visible = True
        Me.colSo_ky_hoc.VisibleIndex = 4
        Me.colSo_ky_hoc.Width = 43
        '
        'colSo
        '
        Me.colSo.Caption = "Số tiết"
        Me.colSo.FieldName = "So_tiet"
        Me.colSo.Name = "colSo"
        Me.colSo.Visible = True
        Me.colSo.VisibleIndex = 5
        Me.colSo.Width = 41
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Lý do"
        Me.GridColumn1.FieldName = "Ly_do"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 6
        Me.GridColumn1.Width = 194
        '
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(173, 6)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(87, 21)
        Me.cmbNamHoc.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(108, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Năm học:"
        '
        'cmbHocKy
        '
        Me.cmbHocKy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHocKy.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbHocKy.FormattingEnabled = True
        Me.cmbHocKy.Location = New System.Drawing.Point(59, 6)
        Me.cmbHocKy.Name = "cmbHocKy"
        Me.cmbHocKy.Size = New System.Drawing.Size(43, 21)
        Me.cmbHocKy.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Học kỳ:"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Image = Global.PLANMAN.My.Resources.Resources.Search
        Me.SimpleButton1.ImageIndex = 10
        Me.SimpleButton1.Location = New System.Drawing.Point(266, 1)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(134, 32)
        Me.SimpleButton1.TabIndex = 270
        Me.SimpleButton1.Text = "Hiển thị danh sách"
        '
        'grcDanhSach_DangKy_DaDuyet
        '
        Me.grcDanhSach_DangKy_DaDuyet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach_DangKy_DaDuyet.Location = New System.Drawing.Point(-4, 266)
        Me.grcDanhSach_DangKy_DaDuyet.MainView = Me.grvDanhSach_DangKy_DaDuyet
        Me.grcDanhSach_DangKy_DaDuyet.Name = "grcDanhSach_DangKy_DaDuyet"
        Me.grcDanhSach_DangKy_DaDuyet.Size = New System.Drawing.Size(929, 212)
        Me.grcDanhSach_DangKy_DaDuyet.TabIndex = 271
        Me.grcDanhSach_DangKy_DaDuyet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach_DangKy_DaDuyet})
        '
        'grvDanhSach_DangKy_DaDuyet
        '
        Me.grvDanhSach_DangKy_DaDuyet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12})
        Me.grvDanhSach_DangKy_DaDuyet.GridControl = Me.grcDanhSach_DangKy_DaDuyet
        Me.grvDanhSach_DangKy_DaDuyet.Name = "grvDanhSach_DangKy_DaDuyet"
        Me.grvDanhSach_DangKy_DaDuyet.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Default
        Me.grvDanhSach_DangKy_DaDuyet.OptionsSelection.MultiSelect = True
        Me.grvDanhSach_DangKy_DaDuyet.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach_DangKy_DaDuyet.OptionsView.ShowGroupPanel = False
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên môn"
        Me.GridColumn3.FieldName = "Ten_mon"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        Me.GridColumn3.Width = 149
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Lớp tín chỉ"
        Me.GridColumn4.FieldName = "Ten_lop_hp"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        Me.GridColumn4.Width = 104
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Giảng viên"
        Me.GridColumn5.FieldName = "Ho_ten"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 123
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Ngày dạy bù"
        Me.GridColumn7.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.GridColumn7.FieldName = "Ngay"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.UnboundType = DevExpress.Data.UnboundColumnType.Decimal
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 3
        Me.GridColumn7.Width = 95
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Từ tiết"
        Me.GridColumn8.FieldName = "Tiet"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 4
        Me.GridColumn8.Width = 46
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Số tiết"
        Me.GridColumn9.FieldName = "So_tiet"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 5
        Me.GridColumn9.Width = 41
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Lý do dạy bù"
        Me.GridColumn10.FieldName = "Ly_do"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 6
        Me.GridColumn10.Width = 132
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Trạng thái Duyệt"
        Me.GridColumn11.FieldName = "Trang_thai"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 7
        Me.GridColumn11.Width = 93
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Lý do không duyệt"
        Me.GridColumn12.FieldName = "Ly_do_khong_duyet"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 8
        Me.GridColumn12.Width = 101
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(296, 241)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 16)
        Me.Label5.TabIndex = 286
        Me.Label5.Text = "Lý do KHÔNG DUYỆT:"
        '
        'optKhongDuyet
        '
        Me.optKhongDuyet.AutoSize = True
        Me.optKhongDuyet.Location = New System.Drawing.Point(149, 238)
        Me.optKhongDuyet.Name = "optKhongDuyet"
        Me.optKhongDuyet.Size = New System.Drawing.Size(96, 19)
        Me.optKhongDuyet.TabIndex = 287
        Me.optKhongDuyet.Text = "Không duyệt"
        Me.optKhongDuyet.UseVisualStyleBackColor = True
        '
        'optDuyet
        '
        Me.optDuyet.AutoSize = True
        Me.optDuyet.Checked = True
        Me.optDuyet.Location = New System.Drawing.Point(82, 238)
        Me.optDuyet.Name = "optDuyet"
        Me.optDuyet.Size = New System.Drawing.Size(58, 19)
        Me.optDuyet.TabIndex = 287
        Me.optDuyet.TabStop = True
        Me.optDuyet.Text = "Duyệt"
        Me.optDuyet.UseVisualStyleBackColor = True
        '
        'txtLy_do_khong_duyet
        '
        Me.txtLy_do_khong_duyet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLy_do_khong_duyet.Location = New System.Drawing.Point(436, 238)
        Me.txtLy_do_khong_duyet.Name = "txtLy_do_khong_duyet"
        Me.txtLy_do_khong_duyet.Size = New System.Drawing.Size(244, 22)
        Me.txtLy_do_khong_duyet.TabIndex = 288
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Image = Global.PLANMAN.My.Resources.Resources.Save
        Me.SimpleButton2.ImageIndex = 10
        Me.SimpleButton2.Location = New System.Drawing.Point(686, 233)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(98, 32)
        Me.SimpleButton2.TabIndex = 289
        Me.SimpleButton2.Text = "Cập nhật"
        '
        'cmdXoa_Duyet
        '
        Me.cmdXoa_Duyet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXoa_Duyet.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXoa_Duyet.Appearance.Options.UseFont = True
        Me.cmdXoa_Duyet.Image = Global.PLANMAN.My.Resources.Resources.Delete
        Me.cmdXoa_Duyet.ImageIndex = 10
        Me.cmdXoa_Duyet.Location = New System.Drawing.Point(813, 233)
        Me.cmdXoa_Duyet.Name = "cmdXoa_Duyet"
        Me.cmdXoa_Duyet.Size = New System.Drawing.Size(98, 32)
        Me.cmdXoa_Duyet.TabIndex = 290
        Me.cmdXoa_Duyet.Text = "Xóa Duyệt"
        '
        'lorlaVia_DuyetDayBu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(923, 479)
        Me.Controls.Add(Me.cmdXoa_Duyet)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.txtLy_do_khong_duyet)
        Me.Controls.Add(Me.optDuyet)
        Me.Controls.Add(Me.optKhongDuyet)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grcDanhSach_DangKy_DaDuyet)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.cmbNamHoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHocKy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grcDanhSach_DangKy_ChuaDuyet)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_DuyetDayBu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "lorlaVia_DuyetDayBu"
        CType(Me.grcDanhSach_DangKy_ChuaDuyet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach_DangKy_ChuaDuyet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach_DangKy_DaDuyet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach_DangKy_DaDuyet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grcDanhSach_DangKy_ChuaDuyet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach_DangKy_ChuaDuyet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTen_khoa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKhoa_hoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSoTinChi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_ky_hoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmbNamHoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbHocKy As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grcDanhSach_DangKy_DaDuyet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach_DangKy_DaDuyet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label5 As Label
    Friend WithEvents optKhongDuyet As RadioButton
    Friend WithEvents optDuyet As RadioButton
    Friend WithEvents txtLy_do_khong_duyet As TextBox
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdXoa_Duyet As DevExpress.XtraEditors.SimpleButton
End Class
