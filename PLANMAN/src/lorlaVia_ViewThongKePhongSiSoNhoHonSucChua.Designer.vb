<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class lorlaVia_ViewThongKePhongSiSoNhoHonSucChua
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.grcDanhSachPhong = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachPhong = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSachPhong
        '
        Me.grcDanhSachPhong.AllowDrop = True
        Me.grcDanhSachPhong.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachPhong.Location = New System.Drawing.Point(2, 42)
        Me.grcDanhSachPhong.MainView = Me.grvDanhSachPhong
        Me.grcDanhSachPhong.Name = "grcDanhSachPhong"
        Me.grcDanhSachPhong.Size = New System.Drawing.Size(1134, 404)
        Me.grcDanhSachPhong.TabIndex = 105
        Me.grcDanhSachPhong.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachPhong})
        '
        'grvDanhSachPhong
        '
        Me.grvDanhSachPhong.Appearance.FocusedCell.BackColor = System.Drawing.Color.CornflowerBlue
        Me.grvDanhSachPhong.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.PowderBlue
        Me.grvDanhSachPhong.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSachPhong.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn3, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn12, Me.GridColumn13, Me.GridColumn15, Me.GridColumn16, Me.GridColumn2, Me.GridColumn4})
        Me.grvDanhSachPhong.GridControl = Me.grcDanhSachPhong
        Me.grvDanhSachPhong.GroupCount = 1
        Me.grvDanhSachPhong.Name = "grvDanhSachPhong"
        Me.grvDanhSachPhong.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachPhong.OptionsBehavior.Editable = False
        Me.grvDanhSachPhong.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvDanhSachPhong.OptionsSelection.MultiSelect = True
        Me.grvDanhSachPhong.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvDanhSachPhong.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachPhong.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachPhong.OptionsView.ShowViewCaption = True
        Me.grvDanhSachPhong.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn3, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvDanhSachPhong.ViewCaption = "DANH SÁCH PHÒNG THI"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Ký hiệu môn"
        Me.GridColumn1.FieldName = "Ky_hieu"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 95
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên môn"
        Me.GridColumn3.FieldName = "Ten_mon"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Tên phòng"
        Me.GridColumn5.FieldName = "Ten_phong"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 95
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Sĩ số"
        Me.GridColumn6.FieldName = "Si_so"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 10
        Me.GridColumn6.Width = 95
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Ngày thi"
        Me.GridColumn7.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.FieldName = "Ngay_thi"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 4
        Me.GridColumn7.Width = 95
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Tiết"
        Me.GridColumn8.FieldName = "Tu_tiet"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 5
        Me.GridColumn8.Width = 95
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Số tiết"
        Me.GridColumn9.FieldName = "So_tiet"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 6
        Me.GridColumn9.Width = 95
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Số phòng"
        Me.GridColumn10.FieldName = "So_phong"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 9
        Me.GridColumn10.Width = 95
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Cán bộ coi thi 1"
        Me.GridColumn12.FieldName = "Giao_vien1"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 7
        Me.GridColumn12.Width = 95
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Cán bộ coi thi 2"
        Me.GridColumn13.FieldName = "Giao_vien2"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 8
        Me.GridColumn13.Width = 106
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Hình thức thi"
        Me.GridColumn15.FieldName = "Ten_hinh_thuc"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 3
        Me.GridColumn15.Width = 95
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Chọn"
        Me.GridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn16.FieldName = "Chon"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 0
        Me.GridColumn16.Width = 41
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.Image = My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(1053, 9)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(82, 26)
        Me.btnThoat.TabIndex = 106
        Me.btnThoat.Text = "Thoát"
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.Image = My.Resources.Resources.insert_16x16
        Me.btnExcel.Location = New System.Drawing.Point(965, 9)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(82, 26)
        Me.btnExcel.TabIndex = 106
        Me.btnExcel.Text = "Xuất excel"
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.Image = My.Resources.Resources.apply_16x16
        Me.btnLuu.Location = New System.Drawing.Point(877, 9)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(82, 26)
        Me.btnLuu.TabIndex = 106
        Me.btnLuu.Text = "Lưu lại"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Sức chứa"
        Me.GridColumn2.FieldName = "Suc_chua"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 11
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Còn trống"
        Me.GridColumn4.FieldName = "Con_trong"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 12
        '
        'lorlaVia_ViewThongKePhongSiSoNhoHonSucChua
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1138, 449)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.grcDanhSachPhong)
        Me.Name = "lorlaVia_ViewThongKePhongSiSoNhoHonSucChua"
        Me.Text = "lorlaVia_ViewLichXep"
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grcDanhSachPhong As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachPhong As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
End Class
