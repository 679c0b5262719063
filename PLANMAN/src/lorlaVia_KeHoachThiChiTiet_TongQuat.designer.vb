<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_KeHoachThiChiTiet_TongQuat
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
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdThoat = New System.Windows.Forms.Button
        Me.cmdExcel = New System.Windows.Forms.Button
        Me.cmdkeHoachThi_View = New System.Windows.Forms.Button
        Me.cndLietKe = New System.Windows.Forms.Button
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colHoc_ky = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDot_thi = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLan_thi = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNhom_tiet = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNgay_thi = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPhong_thi = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Location = New System.Drawing.Point(332, 12)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(128, 24)
        Me.cmbNam_hoc.TabIndex = 141
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(222, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 30)
        Me.Label7.TabIndex = 140
        Me.Label7.Text = "Năm học:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Location = New System.Drawing.Point(132, 12)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(70, 24)
        Me.cmbHoc_ky.TabIndex = 141
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(23, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 30)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "Học kỳ:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdThoat
        '
        Me.cmdThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdThoat.BackColor = System.Drawing.Color.Transparent
        Me.cmdThoat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdThoat.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThoat.ForeColor = System.Drawing.Color.Brown
        Me.cmdThoat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdThoat.Location = New System.Drawing.Point(376, 486)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(84, 27)
        Me.cmdThoat.TabIndex = 199
        Me.cmdThoat.TabStop = False
        Me.cmdThoat.Text = "&Thoát"
        Me.cmdThoat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdThoat.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.BackColor = System.Drawing.Color.Transparent
        Me.cmdExcel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdExcel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcel.ForeColor = System.Drawing.Color.Brown
        Me.cmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(260, 486)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(110, 27)
        Me.cmdExcel.TabIndex = 198
        Me.cmdExcel.TabStop = False
        Me.cmdExcel.Text = "Xuất &Excel"
        Me.cmdExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'cmdkeHoachThi_View
        '
        Me.cmdkeHoachThi_View.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdkeHoachThi_View.BackColor = System.Drawing.Color.Transparent
        Me.cmdkeHoachThi_View.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdkeHoachThi_View.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdkeHoachThi_View.ForeColor = System.Drawing.Color.Brown
        Me.cmdkeHoachThi_View.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdkeHoachThi_View.Location = New System.Drawing.Point(92, 486)
        Me.cmdkeHoachThi_View.Name = "cmdkeHoachThi_View"
        Me.cmdkeHoachThi_View.Size = New System.Drawing.Size(162, 27)
        Me.cmdkeHoachThi_View.TabIndex = 197
        Me.cmdkeHoachThi_View.TabStop = False
        Me.cmdkeHoachThi_View.Text = "&Kế hoạch thi chi tiết"
        Me.cmdkeHoachThi_View.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdkeHoachThi_View.UseVisualStyleBackColor = False
        '
        'cndLietKe
        '
        Me.cndLietKe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cndLietKe.BackColor = System.Drawing.Color.Transparent
        Me.cndLietKe.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cndLietKe.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cndLietKe.ForeColor = System.Drawing.Color.Brown
        Me.cndLietKe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cndLietKe.Location = New System.Drawing.Point(2, 486)
        Me.cndLietKe.Name = "cndLietKe"
        Me.cndLietKe.Size = New System.Drawing.Size(87, 27)
        Me.cndLietKe.TabIndex = 196
        Me.cndLietKe.TabStop = False
        Me.cndLietKe.Text = "&Liệt kê"
        Me.cndLietKe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cndLietKe.UseVisualStyleBackColor = False
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(2, 47)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1157, 433)
        Me.grcDanhSach.TabIndex = 200
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.Empty.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.EvenRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.grvDanhSach.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.FilterPanel.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FilterPanel.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.grvDanhSach.Appearance.FixedLine.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FocusedCell.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.FocusedRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.FooterPanel.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.FooterPanel.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.GroupButton.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.GroupButton.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.GroupButton.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.GroupFooter.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.GroupFooter.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.GroupPanel.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.GroupPanel.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.grvDanhSach.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.GroupRow.Options.UseFont = True
        Me.grvDanhSach.Appearance.GroupRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grvDanhSach.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grvDanhSach.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.grvDanhSach.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grvDanhSach.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.grvDanhSach.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.OddRow.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grvDanhSach.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.grvDanhSach.Appearance.Preview.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.Preview.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.grvDanhSach.Appearance.Row.Options.UseForeColor = True
        Me.grvDanhSach.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.grvDanhSach.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.grvDanhSach.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grvDanhSach.Appearance.SelectedRow.Options.UseForeColor = True
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colHoc_ky, Me.GridColumn2, Me.GridColumn1, Me.colDot_thi, Me.colLan_thi, Me.colNhom_tiet, Me.colNgay_thi, Me.colPhong_thi, Me.GridColumn10})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 1
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsView.AllowCellMerge = True
        Me.grvDanhSach.OptionsView.EnableAppearanceEvenRow = True
        Me.grvDanhSach.OptionsView.EnableAppearanceOddRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colHoc_ky, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colHoc_ky
        '
        Me.colHoc_ky.Caption = "Học phần"
        Me.colHoc_ky.FieldName = "Ten_mon"
        Me.colHoc_ky.Name = "colHoc_ky"
        Me.colHoc_ky.OptionsColumn.AllowEdit = False
        Me.colHoc_ky.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.List
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Ký hiệu lớp TC"
        Me.GridColumn2.FieldName = "Ky_hieu_lop_tc"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        Me.GridColumn2.Width = 156
        '
        'colDot_thi
        '
        Me.colDot_thi.AppearanceCell.Options.UseTextOptions = True
        Me.colDot_thi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDot_thi.Caption = "Đợt thi"
        Me.colDot_thi.FieldName = "Dot_thi"
        Me.colDot_thi.Name = "colDot_thi"
        Me.colDot_thi.OptionsColumn.AllowEdit = False
        Me.colDot_thi.Visible = True
        Me.colDot_thi.VisibleIndex = 2
        Me.colDot_thi.Width = 127
        '
        'colLan_thi
        '
        Me.colLan_thi.AppearanceCell.Options.UseTextOptions = True
        Me.colLan_thi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLan_thi.Caption = "Lần thi"
        Me.colLan_thi.FieldName = "Lan_thi"
        Me.colLan_thi.Name = "colLan_thi"
        Me.colLan_thi.OptionsColumn.AllowEdit = False
        Me.colLan_thi.Visible = True
        Me.colLan_thi.VisibleIndex = 3
        Me.colLan_thi.Width = 74
        '
        'colNhom_tiet
        '
        Me.colNhom_tiet.AppearanceCell.Options.UseTextOptions = True
        Me.colNhom_tiet.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhom_tiet.Caption = "Cặp tiết"
        Me.colNhom_tiet.FieldName = "Nhom_tiet"
        Me.colNhom_tiet.Name = "colNhom_tiet"
        Me.colNhom_tiet.OptionsColumn.AllowEdit = False
        Me.colNhom_tiet.Visible = True
        Me.colNhom_tiet.VisibleIndex = 4
        Me.colNhom_tiet.Width = 61
        '
        'colNgay_thi
        '
        Me.colNgay_thi.AppearanceCell.Options.UseTextOptions = True
        Me.colNgay_thi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNgay_thi.Caption = "Ngày thi"
        Me.colNgay_thi.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.colNgay_thi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colNgay_thi.FieldName = "Ngay_thi"
        Me.colNgay_thi.Name = "colNgay_thi"
        Me.colNgay_thi.OptionsColumn.AllowEdit = False
        Me.colNgay_thi.Visible = True
        Me.colNgay_thi.VisibleIndex = 5
        Me.colNgay_thi.Width = 122
        '
        'colPhong_thi
        '
        Me.colPhong_thi.Caption = "Phòng thi"
        Me.colPhong_thi.FieldName = "Phong_thi"
        Me.colPhong_thi.Name = "colPhong_thi"
        Me.colPhong_thi.OptionsColumn.AllowEdit = False
        Me.colPhong_thi.Visible = True
        Me.colPhong_thi.VisibleIndex = 6
        Me.colPhong_thi.Width = 318
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Giáo viên"
        Me.GridColumn10.FieldName = "Ten_gv"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 7
        Me.GridColumn10.Width = 278
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Lớp thứ"
        Me.GridColumn1.FieldName = "STT_Lop"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        '
        'lorlaVia_KeHoachThiChiTiet_TongQuat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1156, 514)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdThoat)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdkeHoachThi_View)
        Me.Controls.Add(Me.cndLietKe)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_KeHoachThiChiTiet_TongQuat"
        Me.Text = "lorlaVia_KeHoachThi"
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdThoat As System.Windows.Forms.Button
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents cmdkeHoachThi_View As System.Windows.Forms.Button
    Friend WithEvents cndLietKe As System.Windows.Forms.Button
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colHoc_ky As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDot_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLan_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNhom_tiet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNgay_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhong_thi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn

End Class
