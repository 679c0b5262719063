<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_KhungChuongTrinhDaoTao_HocPhanRangBuocItem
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
		Me.luID_mon = New DevExpress.XtraEditors.SearchLookUpEdit()
		Me.SearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.luLoai_rang_buoc = New DevExpress.XtraEditors.GridLookUpEdit()
		Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
		Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
		Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
		Me.luID_mon_rb = New DevExpress.XtraEditors.SearchLookUpEdit()
		Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
		Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
		Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
		CType(Me.luID_mon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.luLoai_rang_buoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.luID_mon_rb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'luID_mon
		'
		Me.luID_mon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.luID_mon.Location = New System.Drawing.Point(99, 6)
		Me.luID_mon.Name = "luID_mon"
		Me.luID_mon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.luID_mon.Properties.DisplayMember = "Ten_mon"
		Me.luID_mon.Properties.NullText = "Chọn môn"
		Me.luID_mon.Properties.PopupView = Me.SearchLookUpEdit1View
		Me.luID_mon.Properties.ValueMember = "ID_mon"
		Me.luID_mon.Size = New System.Drawing.Size(355, 20)
		Me.luID_mon.TabIndex = 0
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
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(15, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(49, 13)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Môn học"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(15, 60)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(49, 13)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Môn học"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(15, 34)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(78, 13)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Loại ràng buộc"
		'
		'luLoai_rang_buoc
		'
		Me.luLoai_rang_buoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.luLoai_rang_buoc.Location = New System.Drawing.Point(99, 32)
		Me.luLoai_rang_buoc.Name = "luLoai_rang_buoc"
		Me.luLoai_rang_buoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.luLoai_rang_buoc.Properties.DisplayMember = "Ten_rang_buoc"
		Me.luLoai_rang_buoc.Properties.NullText = "Chọn ràng buộc"
		Me.luLoai_rang_buoc.Properties.PopupView = Me.GridView1
		Me.luLoai_rang_buoc.Properties.ValueMember = "Loai_rang_buoc"
		Me.luLoai_rang_buoc.Size = New System.Drawing.Size(355, 20)
		Me.luLoai_rang_buoc.TabIndex = 4
		'
		'GridView1
		'
		Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5})
		Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
		Me.GridView1.Name = "GridView1"
		Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
		Me.GridView1.OptionsView.ShowGroupPanel = False
		'
		'btnThoat
		'
		Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnThoat.Location = New System.Drawing.Point(379, 83)
		Me.btnThoat.Name = "btnThoat"
		Me.btnThoat.Size = New System.Drawing.Size(75, 23)
		Me.btnThoat.TabIndex = 5
		Me.btnThoat.Text = "Thoát"
		'
		'btnLuu
		'
		Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnLuu.Location = New System.Drawing.Point(298, 83)
		Me.btnLuu.Name = "btnLuu"
		Me.btnLuu.Size = New System.Drawing.Size(75, 23)
		Me.btnLuu.TabIndex = 6
		Me.btnLuu.Text = "Lưu"
		'
		'luID_mon_rb
		'
		Me.luID_mon_rb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.luID_mon_rb.Location = New System.Drawing.Point(99, 57)
		Me.luID_mon_rb.Name = "luID_mon_rb"
		Me.luID_mon_rb.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.luID_mon_rb.Properties.DisplayMember = "Ten_mon"
		Me.luID_mon_rb.Properties.NullText = "Chọn môn"
		Me.luID_mon_rb.Properties.PopupView = Me.GridView2
		Me.luID_mon_rb.Properties.ValueMember = "ID_mon"
		Me.luID_mon_rb.Size = New System.Drawing.Size(355, 20)
		Me.luID_mon_rb.TabIndex = 0
		'
		'GridView2
		'
		Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn4})
		Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
		Me.GridView2.Name = "GridView2"
		Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
		Me.GridView2.OptionsView.ShowAutoFilterRow = True
		Me.GridView2.OptionsView.ShowGroupPanel = False
		'
		'ErrorProvider1
		'
		Me.ErrorProvider1.ContainerControl = Me
		'
		'GridColumn5
		'
		Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn5.Caption = "Tên ràng buộc"
		Me.GridColumn5.FieldName = "Ten_rang_buoc"
		Me.GridColumn5.Name = "GridColumn5"
		Me.GridColumn5.Visible = True
		Me.GridColumn5.VisibleIndex = 0
		'
		'GridColumn3
		'
		Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn3.Caption = "Ký hiệu"
		Me.GridColumn3.FieldName = "Ky_hieu"
		Me.GridColumn3.Name = "GridColumn3"
		Me.GridColumn3.Visible = True
		Me.GridColumn3.VisibleIndex = 0
		Me.GridColumn3.Width = 165
		'
		'GridColumn4
		'
		Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn4.Caption = "Tên môn"
		Me.GridColumn4.FieldName = "Ten_mon"
		Me.GridColumn4.Name = "GridColumn4"
		Me.GridColumn4.Visible = True
		Me.GridColumn4.VisibleIndex = 1
		Me.GridColumn4.Width = 756
		'
		'GridColumn1
		'
		Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn1.Caption = "Ký hiệu"
		Me.GridColumn1.FieldName = "Ky_hieu"
		Me.GridColumn1.Name = "GridColumn1"
		Me.GridColumn1.Visible = True
		Me.GridColumn1.VisibleIndex = 0
		Me.GridColumn1.Width = 165
		'
		'GridColumn2
		'
		Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
		Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
		Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
		Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.GridColumn2.Caption = "Tên môn"
		Me.GridColumn2.FieldName = "Ten_mon"
		Me.GridColumn2.Name = "GridColumn2"
		Me.GridColumn2.Visible = True
		Me.GridColumn2.VisibleIndex = 1
		Me.GridColumn2.Width = 756
		'
		'lorlaVia_KhungChuongTrinhDaoTao_HocPhanRangBuocItem
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(472, 114)
		Me.Controls.Add(Me.btnLuu)
		Me.Controls.Add(Me.btnThoat)
		Me.Controls.Add(Me.luLoai_rang_buoc)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.luID_mon_rb)
		Me.Controls.Add(Me.luID_mon)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "lorlaVia_KhungChuongTrinhDaoTao_HocPhanRangBuocItem"
		Me.Text = "Chọn môn học"
		CType(Me.luID_mon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.luLoai_rang_buoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.luID_mon_rb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents luID_mon As DevExpress.XtraEditors.SearchLookUpEdit
	Friend WithEvents SearchLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents luLoai_rang_buoc As DevExpress.XtraEditors.GridLookUpEdit
	Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
	Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents luID_mon_rb As DevExpress.XtraEditors.SearchLookUpEdit
	Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
	Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
