<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTuyChonDotThi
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
        Me.btnIn = New DevExpress.XtraEditors.SimpleButton()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_cb = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.SearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_cb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnIn
        '
        Me.btnIn.ImageOptions.Image = My.Resources.Resources.save_16x16
        Me.btnIn.Location = New System.Drawing.Point(484, 8)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(79, 22)
        Me.btnIn.TabIndex = 3
        Me.btnIn.Text = "Xác nhận"
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(248, 8)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot_thi", "Đợt thi", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Center, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta", "Mô tả", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày", 30, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Ten_dot"
        Me.luDot.Properties.NullText = "Đợt thi"
        Me.luDot.Properties.ValueMember = "ID_dot_thi"
        Me.luDot.Size = New System.Drawing.Size(112, 22)
        Me.luDot.TabIndex = 137
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(130, 8)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.NullText = "Năm học"
        Me.luNamHoc.Size = New System.Drawing.Size(112, 22)
        Me.luNamHoc.TabIndex = 142
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(12, 8)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Properties.NullText = "Học kỳ"
        Me.luHocKy.Size = New System.Drawing.Size(112, 22)
        Me.luHocKy.TabIndex = 143
        '
        'luID_cb
        '
        Me.luID_cb.EditValue = "123"
        Me.luID_cb.Location = New System.Drawing.Point(366, 8)
        Me.luID_cb.Name = "luID_cb"
        Me.luID_cb.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_cb.Properties.Appearance.Options.UseFont = True
        Me.luID_cb.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luID_cb.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_cb.Properties.DisplayMember = "Ho_ten"
        Me.luID_cb.Properties.NullText = "Giáo viên"
        Me.luID_cb.Properties.PopupView = Me.SearchLookUpEdit1View
        Me.luID_cb.Properties.ValueMember = "ID_cb"
        Me.luID_cb.Size = New System.Drawing.Size(112, 22)
        Me.luID_cb.TabIndex = 144
        '
        'SearchLookUpEdit1View
        '
        Me.SearchLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.SearchLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.SearchLookUpEdit1View.Name = "SearchLookUpEdit1View"
        Me.SearchLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.SearchLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.SearchLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Mã cán bộ"
        Me.GridColumn1.FieldName = "Ma_cb"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Họ tên"
        Me.GridColumn2.FieldName = "Ho_ten"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'frmTuyChonDotThi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 39)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.btnIn)
        Me.Controls.Add(Me.luID_cb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTuyChonDotThi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tùy chọn đợt"
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_cb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnIn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luHocKy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_cb As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents SearchLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
End Class
