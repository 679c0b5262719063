<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DanhSachDotDangKyDuKien_Item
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
        Me.nrDot = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMo_ta_chi_tiet = New System.Windows.Forms.TextBox()
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkChon_dang_ky = New System.Windows.Forms.CheckBox()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrDot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(452, 11)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.NullText = ""
        Me.luDot.Size = New System.Drawing.Size(83, 24)
        Me.luDot.TabIndex = 9
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(259, 11)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.NullText = ""
        Me.luNamHoc.Size = New System.Drawing.Size(102, 24)
        Me.luNamHoc.TabIndex = 10
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(95, 12)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Properties.NullText = ""
        Me.luHocKy.Size = New System.Drawing.Size(58, 24)
        Me.luHocKy.TabIndex = 11
        '
        'lbNam_hoc
        '
        Me.lbNam_hoc.AutoSize = True
        Me.lbNam_hoc.Location = New System.Drawing.Point(189, 15)
        Me.lbNam_hoc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbNam_hoc.Name = "lbNam_hoc"
        Me.lbNam_hoc.Size = New System.Drawing.Size(65, 17)
        Me.lbNam_hoc.TabIndex = 6
        Me.lbNam_hoc.Text = "Năm học:"
        '
        'lbDot
        '
        Me.lbDot.AutoSize = True
        Me.lbDot.Location = New System.Drawing.Point(383, 14)
        Me.lbDot.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbDot.Name = "lbDot"
        Me.lbDot.Size = New System.Drawing.Size(69, 17)
        Me.lbDot.TabIndex = 7
        Me.lbDot.Text = "Đợt chính:"
        '
        'lbHoc_ki
        '
        Me.lbHoc_ki.AutoSize = True
        Me.lbHoc_ki.Location = New System.Drawing.Point(13, 15)
        Me.lbHoc_ki.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbHoc_ki.Name = "lbHoc_ki"
        Me.lbHoc_ki.Size = New System.Drawing.Size(50, 17)
        Me.lbHoc_ki.TabIndex = 8
        Me.lbHoc_ki.Text = "Học kì:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 45)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Đợt dự kiến"
        '
        'nrDot
        '
        Me.nrDot.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nrDot.Location = New System.Drawing.Point(95, 42)
        Me.nrDot.Name = "nrDot"
        Me.nrDot.Size = New System.Drawing.Size(58, 25)
        Me.nrDot.TabIndex = 12
        Me.nrDot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 78)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Mô tả:"
        '
        'txtMo_ta_chi_tiet
        '
        Me.txtMo_ta_chi_tiet.Location = New System.Drawing.Point(95, 73)
        Me.txtMo_ta_chi_tiet.Name = "txtMo_ta_chi_tiet"
        Me.txtMo_ta_chi_tiet.Size = New System.Drawing.Size(440, 25)
        Me.txtMo_ta_chi_tiet.TabIndex = 13
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_ngay.Location = New System.Drawing.Point(95, 104)
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        Me.dtpTu_ngay.Size = New System.Drawing.Size(156, 25)
        Me.dtpTu_ngay.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 108)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 17)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Từ ngày:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(307, 108)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Đến ngày:"
        '
        'chkChon_dang_ky
        '
        Me.chkChon_dang_ky.AutoSize = True
        Me.chkChon_dang_ky.Location = New System.Drawing.Point(192, 43)
        Me.chkChon_dang_ky.Name = "chkChon_dang_ky"
        Me.chkChon_dang_ky.Size = New System.Drawing.Size(134, 21)
        Me.chkChon_dang_ky.TabIndex = 15
        Me.chkChon_dang_ky.Text = "Cho phép đăng ký"
        Me.chkChon_dang_ky.UseVisualStyleBackColor = True
        '
        'btnLuu
        '
        Me.btnLuu.ImageOptions.Image = My.Resources.Resources.employeeexcellence_16x16
        Me.btnLuu.Location = New System.Drawing.Point(95, 137)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 29)
        Me.btnLuu.TabIndex = 16
        Me.btnLuu.Text = "Lưu"
        '
        'btnThoat
        '
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(176, 137)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 29)
        Me.btnThoat.TabIndex = 16
        Me.btnThoat.Text = "Thoát"
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_ngay.Location = New System.Drawing.Point(379, 104)
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        Me.dtpDen_ngay.Size = New System.Drawing.Size(156, 25)
        Me.dtpDen_ngay.TabIndex = 14
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lorlaVia_DanhSachDotDangKyDuKien_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 177)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.chkChon_dang_ky)
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.txtMo_ta_chi_tiet)
        Me.Controls.Add(Me.nrDot)
        Me.Controls.Add(Me.luDot)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.lbNam_hoc)
        Me.Controls.Add(Me.lbDot)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbHoc_ki)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_DanhSachDotDangKyDuKien_Item"
        Me.Text = "Đợt đăng ký dự kiến"
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrDot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents nrDot As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMo_ta_chi_tiet As System.Windows.Forms.TextBox
    Friend WithEvents dtpTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkChon_dang_ky As System.Windows.Forms.CheckBox
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dtpDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
