<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class lorlaVia_DotDangKyVALLALIN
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbDot = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbTu_tuan = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbDen_tuan = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker()
        Me.chkChon_dang_ky = New System.Windows.Forms.CheckBox()
        Me.chkKy_phu = New System.Windows.Forms.CheckBox()
        Me.chkHoc_tu_nguyen = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMo_ta_chi_tiet = New System.Windows.Forms.TextBox()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbTuNam = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbDenNam = New System.Windows.Forms.ComboBox()
        Me.chkKhoaXepTKB = New System.Windows.Forms.CheckBox()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(39, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Học kỳ"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.FormattingEnabled = True
        Me.cmbHoc_ky.Location = New System.Drawing.Point(93, 16)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(98, 25)
        Me.cmbHoc_ky.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(218, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Năm học"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.FormattingEnabled = True
        Me.cmbNam_hoc.Location = New System.Drawing.Point(282, 16)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(113, 25)
        Me.cmbNam_hoc.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(421, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Đợt"
        '
        'cmbDot
        '
        Me.cmbDot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot.FormattingEnabled = True
        Me.cmbDot.Location = New System.Drawing.Point(455, 17)
        Me.cmbDot.Name = "cmbDot"
        Me.cmbDot.Size = New System.Drawing.Size(85, 25)
        Me.cmbDot.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(36, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Từ tuần"
        '
        'cmbTu_tuan
        '
        Me.cmbTu_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_tuan.FormattingEnabled = True
        Me.cmbTu_tuan.Location = New System.Drawing.Point(93, 78)
        Me.cmbTu_tuan.Name = "cmbTu_tuan"
        Me.cmbTu_tuan.Size = New System.Drawing.Size(98, 25)
        Me.cmbTu_tuan.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(218, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Đến tuần"
        '
        'cmbDen_tuan
        '
        Me.cmbDen_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_tuan.FormattingEnabled = True
        Me.cmbDen_tuan.Location = New System.Drawing.Point(282, 78)
        Me.cmbDen_tuan.Name = "cmbDen_tuan"
        Me.cmbDen_tuan.Size = New System.Drawing.Size(113, 25)
        Me.cmbDen_tuan.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(33, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Từ ngày"
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay.Location = New System.Drawing.Point(93, 109)
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.Size = New System.Drawing.Size(98, 25)
        Me.dtpTu_ngay.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(215, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Đến ngày"
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay.Location = New System.Drawing.Point(282, 109)
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.Size = New System.Drawing.Size(113, 25)
        Me.dtpDen_ngay.TabIndex = 2
        '
        'chkChon_dang_ky
        '
        Me.chkChon_dang_ky.AutoSize = True
        Me.chkChon_dang_ky.Location = New System.Drawing.Point(93, 225)
        Me.chkChon_dang_ky.Name = "chkChon_dang_ky"
        Me.chkChon_dang_ky.Size = New System.Drawing.Size(193, 21)
        Me.chkChon_dang_ky.TabIndex = 3
        Me.chkChon_dang_ky.Text = "Cho phép đăng ký trên cổng"
        Me.chkChon_dang_ky.UseVisualStyleBackColor = True
        '
        'chkKy_phu
        '
        Me.chkKy_phu.AutoSize = True
        Me.chkKy_phu.Location = New System.Drawing.Point(93, 171)
        Me.chkKy_phu.Name = "chkKy_phu"
        Me.chkKy_phu.Size = New System.Drawing.Size(70, 21)
        Me.chkKy_phu.TabIndex = 3
        Me.chkKy_phu.Text = "Kỳ phụ"
        Me.chkKy_phu.UseVisualStyleBackColor = True
        '
        'chkHoc_tu_nguyen
        '
        Me.chkHoc_tu_nguyen.AutoSize = True
        Me.chkHoc_tu_nguyen.Location = New System.Drawing.Point(93, 198)
        Me.chkHoc_tu_nguyen.Name = "chkHoc_tu_nguyen"
        Me.chkHoc_tu_nguyen.Size = New System.Drawing.Size(114, 21)
        Me.chkHoc_tu_nguyen.TabIndex = 3
        Me.chkHoc_tu_nguyen.Text = "Học tự nguyện"
        Me.chkHoc_tu_nguyen.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Mô tả chi tiết"
        '
        'txtMo_ta_chi_tiet
        '
        Me.txtMo_ta_chi_tiet.Location = New System.Drawing.Point(93, 140)
        Me.txtMo_ta_chi_tiet.Name = "txtMo_ta_chi_tiet"
        Me.txtMo_ta_chi_tiet.Size = New System.Drawing.Size(447, 25)
        Me.txtMo_ta_chi_tiet.TabIndex = 4
        '
        'btnThoat
        '
        Me.btnThoat.Image = Global.PLANMAN.My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(465, 241)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 32)
        Me.btnThoat.TabIndex = 5
        Me.btnThoat.Text = "Thoát"
        '
        'btnLuu
        '
        Me.btnLuu.Image = Global.PLANMAN.My.Resources.Resources.ChuyenLop
        Me.btnLuu.Location = New System.Drawing.Point(384, 241)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 32)
        Me.btnLuu.TabIndex = 5
        Me.btnLuu.Text = "Lưu"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(36, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Từ năm"
        '
        'cmbTuNam
        '
        Me.cmbTuNam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuNam.FormattingEnabled = True
        Me.cmbTuNam.Location = New System.Drawing.Point(93, 47)
        Me.cmbTuNam.Name = "cmbTuNam"
        Me.cmbTuNam.Size = New System.Drawing.Size(98, 25)
        Me.cmbTuNam.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(218, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 17)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Đến năm"
        '
        'cmbDenNam
        '
        Me.cmbDenNam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDenNam.FormattingEnabled = True
        Me.cmbDenNam.Location = New System.Drawing.Point(282, 47)
        Me.cmbDenNam.Name = "cmbDenNam"
        Me.cmbDenNam.Size = New System.Drawing.Size(113, 25)
        Me.cmbDenNam.TabIndex = 1
        '
        'chkKhoaXepTKB
        '
        Me.chkKhoaXepTKB.AutoSize = True
        Me.chkKhoaXepTKB.Location = New System.Drawing.Point(93, 252)
        Me.chkKhoaXepTKB.Name = "chkKhoaXepTKB"
        Me.chkKhoaXepTKB.Size = New System.Drawing.Size(283, 21)
        Me.chkKhoaXepTKB.TabIndex = 3
        Me.chkKhoaXepTKB.Text = "Cho phép hiển thị tổng hợp học lại/ cải thiện"
        Me.chkKhoaXepTKB.UseVisualStyleBackColor = True
        '
        'lorlaVia_DotDangKyVALLALIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(555, 284)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.txtMo_ta_chi_tiet)
        Me.Controls.Add(Me.chkHoc_tu_nguyen)
        Me.Controls.Add(Me.chkKy_phu)
        Me.Controls.Add(Me.chkKhoaXepTKB)
        Me.Controls.Add(Me.chkChon_dang_ky)
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.cmbDen_tuan)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbTu_tuan)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDot)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbTuNam)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbDenNam)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_DotDangKyVALLALIN"
        Me.Text = "lorlaVia_DotDangKy"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbHoc_ky As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbNam_hoc As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbDot As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbTu_tuan As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbDen_tuan As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents dtpTu_ngay As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents dtpDen_ngay As DateTimePicker
    Friend WithEvents chkChon_dang_ky As CheckBox
    Friend WithEvents chkKy_phu As CheckBox
    Friend WithEvents chkHoc_tu_nguyen As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtMo_ta_chi_tiet As TextBox
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cmbTuNam As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cmbDenNam As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents chkKhoaXepTKB As CheckBox
End Class
