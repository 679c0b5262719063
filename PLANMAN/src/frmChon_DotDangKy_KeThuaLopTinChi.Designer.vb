<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChon_DotDangKy_KeThuaLopTinChi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChon_DotDangKy_KeThuaLopTinChi))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmbNamHoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbHocKy = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.luID_mon = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ID_mon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Ky_hieu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.optKiemTraRangBuoc = New System.Windows.Forms.RadioButton()
        Me.optKiemTraRangBuongTungSV = New System.Windows.Forms.RadioButton()
        Me.optBoKiemTraRangBuoc = New System.Windows.Forms.RadioButton()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_mon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(662, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 19)
        Me.Label1.TabIndex = 171
        Me.Label1.Text = "(*)"
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(156, 53)
        Me.luDot.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = "Đợt"
        Me.luDot.Properties.PopupFormMinSize = New System.Drawing.Size(787, 416)
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(487, 26)
        Me.luDot.TabIndex = 170
        '
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(349, 9)
        Me.cmbNamHoc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(120, 27)
        Me.cmbNamHoc.TabIndex = 174
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(252, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 19)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "Năm học:"
        '
        'cmbHocKy
        '
        Me.cmbHocKy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHocKy.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbHocKy.FormattingEnabled = True
        Me.cmbHocKy.Location = New System.Drawing.Point(156, 13)
        Me.cmbHocKy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbHocKy.Name = "cmbHocKy"
        Me.cmbHocKy.Size = New System.Drawing.Size(80, 27)
        Me.cmbHocKy.TabIndex = 175
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(53, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 19)
        Me.Label3.TabIndex = 173
        Me.Label3.Text = "Học kỳ:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(38, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 19)
        Me.Label4.TabIndex = 176
        Me.Label4.Text = "Môn học:"
        '
        'btnThoat
        '
        Me.btnThoat.ImageOptions.Image = CType(resources.GetObject("btnThoat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnThoat.Location = New System.Drawing.Point(641, 177)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(94, 29)
        Me.btnThoat.TabIndex = 178
        Me.btnThoat.Text = "Thoát"
        '
        'btnLuu
        '
        Me.btnLuu.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnLuu.Location = New System.Drawing.Point(541, 177)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(94, 29)
        Me.btnLuu.TabIndex = 179
        Me.btnLuu.Text = "Lưu"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(45, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 19)
        Me.Label5.TabIndex = 181
        Me.Label5.Text = "Đợt học:"
        '
        'luID_mon
        '
        Me.luID_mon.Location = New System.Drawing.Point(156, 90)
        Me.luID_mon.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.luID_mon.Name = "luID_mon"
        Me.luID_mon.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luID_mon.Properties.Appearance.Options.UseFont = True
        Me.luID_mon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_mon.Properties.DisplayMember = "Ten_mon"
        Me.luID_mon.Properties.NullText = "Môn học"
        Me.luID_mon.Properties.PopupFormMinSize = New System.Drawing.Size(787, 416)
        Me.luID_mon.Properties.PopupView = Me.GridLookUpEdit1View
        Me.luID_mon.Properties.ValueMember = "ID_mon"
        Me.luID_mon.Size = New System.Drawing.Size(487, 26)
        Me.luID_mon.TabIndex = 182
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ID_mon, Me.Ky_hieu, Me.GridColumn3, Me.GridColumn4})
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'ID_mon
        '
        Me.ID_mon.Caption = "ID_mon"
        Me.ID_mon.FieldName = "ID_mon"
        Me.ID_mon.Name = "ID_mon"
        '
        'Ky_hieu
        '
        Me.Ky_hieu.Caption = "Ký hiệu"
        Me.Ky_hieu.FieldName = "Ky_hieu"
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.Visible = True
        Me.Ky_hieu.VisibleIndex = 0
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên môn"
        Me.GridColumn3.FieldName = "Ten_mon"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Só học trình"
        Me.GridColumn4.FieldName = "So_hoc_trinh"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        '
        'optKiemTraRangBuoc
        '
        Me.optKiemTraRangBuoc.AutoSize = True
        Me.optKiemTraRangBuoc.Checked = True
        Me.optKiemTraRangBuoc.Location = New System.Drawing.Point(156, 131)
        Me.optKiemTraRangBuoc.Name = "optKiemTraRangBuoc"
        Me.optKiemTraRangBuoc.Size = New System.Drawing.Size(258, 23)
        Me.optKiemTraRangBuoc.TabIndex = 183
        Me.optKiemTraRangBuoc.TabStop = True
        Me.optKiemTraRangBuoc.Text = "Kiểm tra rằng buộc môn tất cả SV"
        Me.optKiemTraRangBuoc.UseVisualStyleBackColor = True
        '
        'optKiemTraRangBuongTungSV
        '
        Me.optKiemTraRangBuongTungSV.AutoSize = True
        Me.optKiemTraRangBuongTungSV.Location = New System.Drawing.Point(156, 160)
        Me.optKiemTraRangBuongTungSV.Name = "optKiemTraRangBuongTungSV"
        Me.optKiemTraRangBuongTungSV.Size = New System.Drawing.Size(242, 23)
        Me.optKiemTraRangBuongTungSV.TabIndex = 184
        Me.optKiemTraRangBuongTungSV.TabStop = True
        Me.optKiemTraRangBuongTungSV.Text = "Chỉ kiểm tra rằng buộc từng SV"
        Me.optKiemTraRangBuongTungSV.UseVisualStyleBackColor = True
        '
        'optBoKiemTraRangBuoc
        '
        Me.optBoKiemTraRangBuoc.AutoSize = True
        Me.optBoKiemTraRangBuoc.Location = New System.Drawing.Point(156, 189)
        Me.optBoKiemTraRangBuoc.Name = "optBoKiemTraRangBuoc"
        Me.optBoKiemTraRangBuoc.Size = New System.Drawing.Size(180, 23)
        Me.optBoKiemTraRangBuoc.TabIndex = 185
        Me.optBoKiemTraRangBuoc.TabStop = True
        Me.optBoKiemTraRangBuoc.Text = "Bỏ kiểm tra rằng buộc"
        Me.optBoKiemTraRangBuoc.UseVisualStyleBackColor = True
        '
        'frmChon_DotDangKy_KeThuaLopTinChi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 218)
        Me.Controls.Add(Me.optBoKiemTraRangBuoc)
        Me.Controls.Add(Me.optKiemTraRangBuongTungSV)
        Me.Controls.Add(Me.optKiemTraRangBuoc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbNamHoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHocKy)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.luID_mon)
        Me.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmChon_DotDangKy_KeThuaLopTinChi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CHỌN MÔN HỌC CHUYỂN ĐẾN"
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_mon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbNamHoc As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbHocKy As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label5 As Label
    Friend WithEvents luID_mon As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ID_mon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Ky_hieu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents optKiemTraRangBuoc As RadioButton
    Friend WithEvents optKiemTraRangBuongTungSV As RadioButton
    Friend WithEvents optBoKiemTraRangBuoc As RadioButton
End Class
