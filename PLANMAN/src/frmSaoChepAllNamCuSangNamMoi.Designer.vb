<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaoChepAllNamCuSangNamMoi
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbDotTo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbDotFrom = New System.Windows.Forms.ComboBox()
        Me.ckAll = New System.Windows.Forms.CheckBox()
        Me.cmbNam_hoc_to = New System.Windows.Forms.ComboBox()
        Me.cmbHoc_ky_to = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc_from = New System.Windows.Forms.ComboBox()
        Me.cmbHoc_ky_from = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnKhopDanhSach = New System.Windows.Forms.ToolStripButton()
        Me.btnImport = New System.Windows.Forms.ToolStripButton()
        Me.btnImportKeHoachMon = New System.Windows.Forms.ToolStripButton()
        Me.btnImportLopTinChi = New System.Windows.Forms.ToolStripButton()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.TimesNewRoman = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colChon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmbDotTo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbDotFrom)
        Me.GroupBox1.Controls.Add(Me.ckAll)
        Me.GroupBox1.Controls.Add(Me.cmbNam_hoc_to)
        Me.GroupBox1.Controls.Add(Me.cmbHoc_ky_to)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbNam_hoc_from)
        Me.GroupBox1.Controls.Add(Me.cmbHoc_ky_from)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ToolStrip1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1098, 137)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(620, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 16)
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "đợt thứ"
        '
        'cmbDotTo
        '
        Me.cmbDotTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDotTo.Location = New System.Drawing.Point(675, 90)
        Me.cmbDotTo.Name = "cmbDotTo"
        Me.cmbDotTo.Size = New System.Drawing.Size(311, 23)
        Me.cmbDotTo.TabIndex = 106
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(620, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 16)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "đợt thứ"
        '
        'cmbDotFrom
        '
        Me.cmbDotFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDotFrom.Location = New System.Drawing.Point(675, 61)
        Me.cmbDotFrom.Name = "cmbDotFrom"
        Me.cmbDotFrom.Size = New System.Drawing.Size(311, 23)
        Me.cmbDotFrom.TabIndex = 103
        '
        'ckAll
        '
        Me.ckAll.AutoSize = True
        Me.ckAll.Location = New System.Drawing.Point(3, 63)
        Me.ckAll.Name = "ckAll"
        Me.ckAll.Size = New System.Drawing.Size(92, 20)
        Me.ckAll.TabIndex = 102
        Me.ckAll.Text = "Chọn tất cả"
        Me.ckAll.UseVisualStyleBackColor = True
        '
        'cmbNam_hoc_to
        '
        Me.cmbNam_hoc_to.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc_to.Location = New System.Drawing.Point(480, 90)
        Me.cmbNam_hoc_to.Name = "cmbNam_hoc_to"
        Me.cmbNam_hoc_to.Size = New System.Drawing.Size(107, 23)
        Me.cmbNam_hoc_to.TabIndex = 101
        '
        'cmbHoc_ky_to
        '
        Me.cmbHoc_ky_to.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky_to.Location = New System.Drawing.Point(325, 90)
        Me.cmbHoc_ky_to.Name = "cmbHoc_ky_to"
        Me.cmbHoc_ky_to.Size = New System.Drawing.Size(61, 23)
        Me.cmbHoc_ky_to.TabIndex = 100
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(392, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 16)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "của năm học:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(237, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 16)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Sang học kỳ:"
        '
        'cmbNam_hoc_from
        '
        Me.cmbNam_hoc_from.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc_from.Location = New System.Drawing.Point(479, 61)
        Me.cmbNam_hoc_from.Name = "cmbNam_hoc_from"
        Me.cmbNam_hoc_from.Size = New System.Drawing.Size(107, 23)
        Me.cmbNam_hoc_from.TabIndex = 97
        '
        'cmbHoc_ky_from
        '
        Me.cmbHoc_ky_from.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky_from.Location = New System.Drawing.Point(325, 61)
        Me.cmbHoc_ky_from.Name = "cmbHoc_ky_from"
        Me.cmbHoc_ky_from.Size = New System.Drawing.Size(61, 23)
        Me.cmbHoc_ky_from.TabIndex = 96
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(392, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "của năm học:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(197, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Sao chép từ học kỳ:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnKhopDanhSach, Me.btnImport, Me.btnImportKeHoachMon, Me.btnImportLopTinChi})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 19)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1092, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnKhopDanhSach
        '
        Me.btnKhopDanhSach.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.btnKhopDanhSach.Image = My.Resources.Resources.ChuyenLop
        Me.btnKhopDanhSach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnKhopDanhSach.Name = "btnKhopDanhSach"
        Me.btnKhopDanhSach.Size = New System.Drawing.Size(100, 22)
        Me.btnKhopDanhSach.Text = "Khớp dữ liệu"
        '
        'btnImport
        '
        Me.btnImport.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.btnImport.Image = My.Resources.Resources.Add
        Me.btnImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(170, 22)
        Me.btnImport.Text = "Bắt đầu sao chép toàn bộ"
        '
        'btnImportKeHoachMon
        '
        Me.btnImportKeHoachMon.Image = My.Resources.Resources.HosoSV
        Me.btnImportKeHoachMon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImportKeHoachMon.Name = "btnImportKeHoachMon"
        Me.btnImportKeHoachMon.Size = New System.Drawing.Size(174, 22)
        Me.btnImportKeHoachMon.Text = "Chỉ sao chép kế hoạch môn"
        '
        'btnImportLopTinChi
        '
        Me.btnImportLopTinChi.Image = My.Resources.Resources.Import
        Me.btnImportLopTinChi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImportLopTinChi.Name = "btnImportLopTinChi"
        Me.btnImportLopTinChi.Size = New System.Drawing.Size(223, 22)
        Me.btnImportLopTinChi.Text = "Chỉ sao chép lớp TC + Thời khoá biểu"
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 137)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1098, 390)
        Me.grcDanhSach.TabIndex = 1
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.TimesNewRoman, Me.gridBand2, Me.gridBand3, Me.gridBand4})
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colChon, Me.BandedGridColumn2, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8, Me.BandedGridColumn1, Me.BandedGridColumn9})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvDanhSach.OptionsView.AllowCellMerge = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        '
        'TimesNewRoman
        '
        Me.TimesNewRoman.AppearanceHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TimesNewRoman.AppearanceHeader.Options.UseFont = True
        Me.TimesNewRoman.Caption = "Chọn"
        Me.TimesNewRoman.Columns.Add(Me.colChon)
        Me.TimesNewRoman.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.TimesNewRoman.Name = "TimesNewRoman"
        Me.TimesNewRoman.VisibleIndex = 0
        Me.TimesNewRoman.Width = 75
        '
        'colChon
        '
        Me.colChon.Caption = "Chọn"
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colChon.Visible = True
        '
        'gridBand2
        '
        Me.gridBand2.AppearanceHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gridBand2.AppearanceHeader.Options.UseFont = True
        Me.gridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand2.Caption = "Sao chép từ"
        Me.gridBand2.Columns.Add(Me.BandedGridColumn2)
        Me.gridBand2.Columns.Add(Me.BandedGridColumn3)
        Me.gridBand2.Columns.Add(Me.BandedGridColumn1)
        Me.gridBand2.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.VisibleIndex = 1
        Me.gridBand2.Width = 225
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.Caption = "Tên lớp"
        Me.BandedGridColumn2.FieldName = "Ten_lop_from"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.BandedGridColumn2.Visible = True
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "Tên môn"
        Me.BandedGridColumn3.FieldName = "Ten_mon_from"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn3.Visible = True
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "Số học trình"
        Me.BandedGridColumn1.DisplayFormat.FormatString = "{0:N2}"
        Me.BandedGridColumn1.FieldName = "So_tin_chi_from"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn1.Visible = True
        '
        'gridBand3
        '
        Me.gridBand3.AppearanceHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gridBand3.AppearanceHeader.Options.UseFont = True
        Me.gridBand3.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand3.Caption = "Sao chép tới"
        Me.gridBand3.Columns.Add(Me.BandedGridColumn4)
        Me.gridBand3.Columns.Add(Me.BandedGridColumn5)
        Me.gridBand3.Columns.Add(Me.BandedGridColumn9)
        Me.gridBand3.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.VisibleIndex = 2
        Me.gridBand3.Width = 225
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.Caption = "Tên lớp"
        Me.BandedGridColumn4.FieldName = "Ten_lop_to"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.BandedGridColumn4.Visible = True
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.Caption = "Tên môn"
        Me.BandedGridColumn5.FieldName = "Ten_mon_to"
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn5.Visible = True
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.Caption = "Số học trình"
        Me.BandedGridColumn9.DisplayFormat.FormatString = "{0:N2}"
        Me.BandedGridColumn9.FieldName = "So_tin_chi_to"
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn9.Visible = True
        '
        'gridBand4
        '
        Me.gridBand4.AppearanceHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gridBand4.AppearanceHeader.Options.UseFont = True
        Me.gridBand4.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand4.Caption = "Kết quả"
        Me.gridBand4.Columns.Add(Me.BandedGridColumn6)
        Me.gridBand4.Columns.Add(Me.BandedGridColumn7)
        Me.gridBand4.Columns.Add(Me.BandedGridColumn8)
        Me.gridBand4.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.gridBand4.Name = "gridBand4"
        Me.gridBand4.VisibleIndex = 3
        Me.gridBand4.Width = 225
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.Caption = "Kế hoạch môn"
        Me.BandedGridColumn6.FieldName = "isKeHoachMonOK"
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn6.Visible = True
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.Caption = "Lớp tín chỉ"
        Me.BandedGridColumn7.FieldName = "isLopTinChiOK"
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn7.Visible = True
        '
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.Caption = "Thời khoá biểu"
        Me.BandedGridColumn8.FieldName = "isTKBOK"
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.BandedGridColumn8.Visible = True
        '
        'frmSaoChepAllNamCuSangNamMoi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1098, 527)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmSaoChepAllNamCuSangNamMoi"
        Me.Text = "Sao chép"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents colChon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn8 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc_from As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHoc_ky_from As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNam_hoc_to As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHoc_ky_to As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnKhopDanhSach As System.Windows.Forms.ToolStripButton
    Friend WithEvents ckAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbDotFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbDotTo As System.Windows.Forms.ComboBox
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn9 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents TimesNewRoman As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand4 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents btnImportKeHoachMon As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnImportLopTinChi As System.Windows.Forms.ToolStripButton

End Class
