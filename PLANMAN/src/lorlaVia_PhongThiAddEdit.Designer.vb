<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_PhongThiAddEdit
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTen_phong = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSi_so = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpNgay_thi = New System.Windows.Forms.DateTimePicker()
        Me.nmTu_tiet = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nmSo_tiet = New System.Windows.Forms.NumericUpDown()
        Me.luPhong = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.luGiaoVien1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.luGiaoVien2 = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.txtGio_thi = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtGhiChu = New System.Windows.Forms.TextBox()
        CType(Me.nmTu_tiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmSo_tiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luPhong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luGiaoVien1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luGiaoVien2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tên phòng"
        '
        'txtTen_phong
        '
        Me.txtTen_phong.Location = New System.Drawing.Point(119, 12)
        Me.txtTen_phong.Name = "txtTen_phong"
        Me.txtTen_phong.Size = New System.Drawing.Size(108, 22)
        Me.txtTen_phong.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Sĩ số dự kiến"
        '
        'txtSi_so
        '
        Me.txtSi_so.Location = New System.Drawing.Point(119, 40)
        Me.txtSi_so.Name = "txtSi_so"
        Me.txtSi_so.Size = New System.Drawing.Size(108, 22)
        Me.txtSi_so.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Ngày thi"
        '
        'dtpNgay_thi
        '
        Me.dtpNgay_thi.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_thi.Location = New System.Drawing.Point(119, 68)
        Me.dtpNgay_thi.Name = "dtpNgay_thi"
        Me.dtpNgay_thi.Size = New System.Drawing.Size(108, 22)
        Me.dtpNgay_thi.TabIndex = 2
        '
        'nmTu_tiet
        '
        Me.nmTu_tiet.Location = New System.Drawing.Point(275, 69)
        Me.nmTu_tiet.Name = "nmTu_tiet"
        Me.nmTu_tiet.Size = New System.Drawing.Size(54, 22)
        Me.nmTu_tiet.TabIndex = 3
        Me.nmTu_tiet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(241, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Tiết"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(337, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Số tiết"
        '
        'nmSo_tiet
        '
        Me.nmSo_tiet.Location = New System.Drawing.Point(384, 69)
        Me.nmSo_tiet.Name = "nmSo_tiet"
        Me.nmSo_tiet.Size = New System.Drawing.Size(54, 22)
        Me.nmSo_tiet.TabIndex = 3
        Me.nmSo_tiet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nmSo_tiet.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'luPhong
        '
        Me.luPhong.Location = New System.Drawing.Point(119, 97)
        Me.luPhong.Name = "luPhong"
        Me.luPhong.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luPhong.Properties.Appearance.Options.UseFont = True
        Me.luPhong.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luPhong.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_co_so", "Cơ sở"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("So_phong", "Số phòng"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Suc_chua", "Sức chứa"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_hinh_thuc", "Tên hình thức")})
        Me.luPhong.Properties.DisplayMember = "So_phong"
        Me.luPhong.Properties.ValueMember = "ID_phong"
        Me.luPhong.Size = New System.Drawing.Size(319, 22)
        Me.luPhong.TabIndex = 119
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Phòng thi"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Giáo viên coi thi 1"
        '
        'luGiaoVien1
        '
        Me.luGiaoVien1.Location = New System.Drawing.Point(119, 125)
        Me.luGiaoVien1.Name = "luGiaoVien1"
        Me.luGiaoVien1.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luGiaoVien1.Properties.Appearance.Options.UseFont = True
        Me.luGiaoVien1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luGiaoVien1.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_cb", "Mã cán bộ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ho_ten", "Họ và tên")})
        Me.luGiaoVien1.Properties.DisplayMember = "Ho_ten"
        Me.luGiaoVien1.Properties.ValueMember = "ID_cb"
        Me.luGiaoVien1.Size = New System.Drawing.Size(319, 22)
        Me.luGiaoVien1.TabIndex = 119
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 15)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Giáo viên coi thi 2"
        '
        'luGiaoVien2
        '
        Me.luGiaoVien2.Location = New System.Drawing.Point(119, 153)
        Me.luGiaoVien2.Name = "luGiaoVien2"
        Me.luGiaoVien2.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luGiaoVien2.Properties.Appearance.Options.UseFont = True
        Me.luGiaoVien2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luGiaoVien2.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_cb", "Mã cán bộ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ho_ten", "Họ và tên")})
        Me.luGiaoVien2.Properties.DisplayMember = "Ho_ten"
        Me.luGiaoVien2.Properties.ValueMember = "ID_cb"
        Me.luGiaoVien2.Size = New System.Drawing.Size(319, 22)
        Me.luGiaoVien2.TabIndex = 119
        '
        'btnLuu
        '
        Me.btnLuu.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnLuu.Location = New System.Drawing.Point(282, 209)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 28)
        Me.btnLuu.TabIndex = 120
        Me.btnLuu.Text = "Lưu"
        '
        'btnThoat
        '
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Cancel
        Me.btnThoat.Location = New System.Drawing.Point(363, 209)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 28)
        Me.btnThoat.TabIndex = 121
        Me.btnThoat.Text = "Thoát"
        '
        'txtGio_thi
        '
        Me.txtGio_thi.AutoSize = True
        Me.txtGio_thi.Location = New System.Drawing.Point(273, 47)
        Me.txtGio_thi.Name = "txtGio_thi"
        Me.txtGio_thi.Size = New System.Drawing.Size(27, 15)
        Me.txtGio_thi.TabIndex = 0
        Me.txtGio_thi.Text = "-----"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 15)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Ghi chú"
        '
        'txtGhiChu
        '
        Me.txtGhiChu.Location = New System.Drawing.Point(119, 181)
        Me.txtGhiChu.Name = "txtGhiChu"
        Me.txtGhiChu.Size = New System.Drawing.Size(319, 22)
        Me.txtGhiChu.TabIndex = 1
        '
        'lorlaVia_PhongThiAddEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 243)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.luGiaoVien2)
        Me.Controls.Add(Me.luGiaoVien1)
        Me.Controls.Add(Me.luPhong)
        Me.Controls.Add(Me.nmSo_tiet)
        Me.Controls.Add(Me.nmTu_tiet)
        Me.Controls.Add(Me.dtpNgay_thi)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtGio_thi)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSi_so)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtGhiChu)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTen_phong)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_PhongThiAddEdit"
        Me.Text = "lorlaVia_PhongThiAddEdit"
        CType(Me.nmTu_tiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmSo_tiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luPhong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luGiaoVien1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luGiaoVien2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtTen_phong As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtSi_so As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents dtpNgay_thi As DateTimePicker
    Friend WithEvents nmTu_tiet As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents nmSo_tiet As NumericUpDown
    Friend WithEvents luPhong As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents luGiaoVien1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label8 As Label
    Friend WithEvents luGiaoVien2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtGio_thi As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtGhiChu As TextBox
End Class
