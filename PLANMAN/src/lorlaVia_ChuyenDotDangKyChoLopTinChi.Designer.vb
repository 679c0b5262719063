<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ChuyenDotDangKyChoLopTinChi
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
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKyDangKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKyDangKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnThoat
        '
        Me.btnThoat.Image = My.Resources.Resources.cancel_16x16
        Me.btnThoat.Location = New System.Drawing.Point(305, 68)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(87, 25)
        Me.btnThoat.TabIndex = 0
        Me.btnThoat.Text = "Thoát"
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(271, 12)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.NullText = "Chọn"
        Me.luNamHoc.Size = New System.Drawing.Size(121, 22)
        Me.luNamHoc.TabIndex = 127
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(83, 12)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Properties.NullText = "Chọn"
        Me.luHocKy.Size = New System.Drawing.Size(68, 22)
        Me.luHocKy.TabIndex = 128
        '
        'luKyDangKy
        '
        Me.luKyDangKy.Location = New System.Drawing.Point(83, 40)
        Me.luKyDangKy.Name = "luKyDangKy"
        Me.luKyDangKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luKyDangKy.Properties.Appearance.Options.UseFont = True
        Me.luKyDangKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKyDangKy.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.luKyDangKy.Properties.DisplayMember = "Hien_thi"
        Me.luKyDangKy.Properties.NullText = "Chọn đợt"
        Me.luKyDangKy.Properties.ValueMember = "Ky_dang_ky"
        Me.luKyDangKy.Size = New System.Drawing.Size(309, 22)
        Me.luKyDangKy.TabIndex = 129
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 15)
        Me.Label8.TabIndex = 126
        Me.Label8.Text = "Kỳ tín chỉ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(202, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 15)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "Năm học"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Học kỳ"
        '
        'btnLuu
        '
        Me.btnLuu.Image = My.Resources.Resources.employeeexcellence_16x16
        Me.btnLuu.Location = New System.Drawing.Point(212, 68)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(87, 25)
        Me.btnLuu.TabIndex = 0
        Me.btnLuu.Text = "Lưu lại"
        '
        'lorlaVia_ChuyenDotDangKyChoLopTinChi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 101)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.luKyDangKy)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.btnThoat)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_ChuyenDotDangKyChoLopTinChi"
        Me.Text = "Chuyển đợt đăng ký cho lớp"
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKyDangKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents luNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luHocKy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luKyDangKy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label8 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
End Class
