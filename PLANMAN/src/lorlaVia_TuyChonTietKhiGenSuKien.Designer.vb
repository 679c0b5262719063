<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_TuyChonTietKhiGenSuKien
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
        Me.rdChiaTheoBoiTiet = New System.Windows.Forms.RadioButton()
        Me.rdChiaTheoTongTiet = New System.Windows.Forms.RadioButton()
        Me.nrBoiLyThuyet = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nrBoiThucHanh = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnDuyet = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rdChiaTheoTongTietTungLoai = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rdChiaTheoBoiTietChung = New System.Windows.Forms.RadioButton()
        Me.nrBoiChung = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rdTaoLopGopTinhChat = New System.Windows.Forms.RadioButton()
        Me.rdTaoLopTheoTinhChat = New System.Windows.Forms.RadioButton()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        CType(Me.nrBoiLyThuyet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrBoiThucHanh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrBoiChung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdChiaTheoBoiTiet
        '
        Me.rdChiaTheoBoiTiet.AutoSize = True
        Me.rdChiaTheoBoiTiet.Checked = True
        Me.rdChiaTheoBoiTiet.Location = New System.Drawing.Point(12, 27)
        Me.rdChiaTheoBoiTiet.Name = "rdChiaTheoBoiTiet"
        Me.rdChiaTheoBoiTiet.Size = New System.Drawing.Size(208, 17)
        Me.rdChiaTheoBoiTiet.TabIndex = 0
        Me.rdChiaTheoBoiTiet.TabStop = True
        Me.rdChiaTheoBoiTiet.Text = "Chia theo thiết lập bội số tiết từng loại"
        Me.rdChiaTheoBoiTiet.UseVisualStyleBackColor = True
        '
        'rdChiaTheoTongTiet
        '
        Me.rdChiaTheoTongTiet.AutoSize = True
        Me.rdChiaTheoTongTiet.Location = New System.Drawing.Point(12, 161)
        Me.rdChiaTheoTongTiet.Name = "rdChiaTheoTongTiet"
        Me.rdChiaTheoTongTiet.Size = New System.Drawing.Size(161, 17)
        Me.rdChiaTheoTongTiet.TabIndex = 1
        Me.rdChiaTheoTongTiet.Text = "Chia theo tổng tiết kế hoạch"
        Me.rdChiaTheoTongTiet.UseVisualStyleBackColor = True
        '
        'nrBoiLyThuyet
        '
        Me.nrBoiLyThuyet.Location = New System.Drawing.Point(84, 49)
        Me.nrBoiLyThuyet.Name = "nrBoiLyThuyet"
        Me.nrBoiLyThuyet.Size = New System.Drawing.Size(54, 21)
        Me.nrBoiLyThuyet.TabIndex = 2
        Me.nrBoiLyThuyet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Lý thuyết"
        '
        'nrBoiThucHanh
        '
        Me.nrBoiThucHanh.Location = New System.Drawing.Point(229, 49)
        Me.nrBoiThucHanh.Name = "nrBoiThucHanh"
        Me.nrBoiThucHanh.Size = New System.Drawing.Size(54, 21)
        Me.nrBoiThucHanh.TabIndex = 2
        Me.nrBoiThucHanh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(167, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Thực hành"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 185)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(361, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Các sự kiện khi gen ra, số tiết chính bằng tổng tiết giai đoạn xếp kế hoạch"
        '
        'btnDuyet
        '
        Me.btnDuyet.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.employeeexcellence_16x16
        Me.btnDuyet.Location = New System.Drawing.Point(338, 377)
        Me.btnDuyet.Name = "btnDuyet"
        Me.btnDuyet.Size = New System.Drawing.Size(75, 23)
        Me.btnDuyet.TabIndex = 4
        Me.btnDuyet.Text = "Duyệt"
        '
        'btnThoat
        '
        Me.btnThoat.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(419, 377)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 23)
        Me.btnThoat.TabIndex = 4
        Me.btnThoat.Text = "Thoát"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(450, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "VD: Nếu có cả số tiết LT, TH, và muốn chia theo bội riêng biệt, chẳng hạn LT học 4" & _
    ", TH học 5"
        '
        'rdChiaTheoTongTietTungLoai
        '
        Me.rdChiaTheoTongTietTungLoai.AutoSize = True
        Me.rdChiaTheoTongTietTungLoai.Location = New System.Drawing.Point(12, 206)
        Me.rdChiaTheoTongTietTungLoai.Name = "rdChiaTheoTongTietTungLoai"
        Me.rdChiaTheoTongTietTungLoai.Size = New System.Drawing.Size(217, 17)
        Me.rdChiaTheoTongTietTungLoai.TabIndex = 1
        Me.rdChiaTheoTongTietTungLoai.Text = "Chia theo tổng tiết lý thuyết, thực hành"
        Me.rdChiaTheoTongTietTungLoai.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 230)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(451, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Các sự kiện khi gen ra, số tiết chính bằng tổng tiết của từng loại theo giai đoạn" & _
    " xếp kế hoạch"
        '
        'rdChiaTheoBoiTietChung
        '
        Me.rdChiaTheoBoiTietChung.AutoSize = True
        Me.rdChiaTheoBoiTietChung.Location = New System.Drawing.Point(12, 97)
        Me.rdChiaTheoBoiTietChung.Name = "rdChiaTheoBoiTietChung"
        Me.rdChiaTheoBoiTietChung.Size = New System.Drawing.Size(188, 17)
        Me.rdChiaTheoBoiTietChung.TabIndex = 0
        Me.rdChiaTheoBoiTietChung.Text = "Chia theo thiết lập bội số tiết tổng"
        Me.rdChiaTheoBoiTietChung.UseVisualStyleBackColor = True
        '
        'nrBoiChung
        '
        Me.nrBoiChung.Enabled = False
        Me.nrBoiChung.Location = New System.Drawing.Point(84, 119)
        Me.nrBoiChung.Name = "nrBoiChung"
        Me.nrBoiChung.Size = New System.Drawing.Size(54, 21)
        Me.nrBoiChung.TabIndex = 2
        Me.nrBoiChung.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Bội tiết"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(28, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(304, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "VD: LT +TH =5 tiết, bạn muốn chia cặp tiết 2-3 thì hãy nhập 3"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.Label9)
        Me.GroupControl1.Controls.Add(Me.Label8)
        Me.GroupControl1.Controls.Add(Me.rdTaoLopGopTinhChat)
        Me.GroupControl1.Controls.Add(Me.rdTaoLopTheoTinhChat)
        Me.GroupControl1.Location = New System.Drawing.Point(-1, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(497, 112)
        Me.GroupControl1.TabIndex = 5
        Me.GroupControl1.Text = "Tùy chọn cách tạo lớp"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 92)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(459, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Diễn giải: Lớp lý thuyết hay thực hành, đều có đủ sự kiện theo tiết thực hành, lý" & _
    " thuyết đã dải"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(464, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Diễn giải: Tiết thực hành đã giải ăn gen thành sự kiện cho lớp thực hành, lớp lý " & _
    "thuyết ngược lại"
        '
        'rdTaoLopGopTinhChat
        '
        Me.rdTaoLopGopTinhChat.AutoSize = True
        Me.rdTaoLopGopTinhChat.Location = New System.Drawing.Point(12, 70)
        Me.rdTaoLopGopTinhChat.Name = "rdTaoLopGopTinhChat"
        Me.rdTaoLopGopTinhChat.Size = New System.Drawing.Size(126, 17)
        Me.rdTaoLopGopTinhChat.TabIndex = 2
        Me.rdTaoLopGopTinhChat.Text = "Tạo lớp gộp tính chất"
        Me.rdTaoLopGopTinhChat.UseVisualStyleBackColor = True
        '
        'rdTaoLopTheoTinhChat
        '
        Me.rdTaoLopTheoTinhChat.AutoSize = True
        Me.rdTaoLopTheoTinhChat.Checked = True
        Me.rdTaoLopTheoTinhChat.Location = New System.Drawing.Point(12, 27)
        Me.rdTaoLopTheoTinhChat.Name = "rdTaoLopTheoTinhChat"
        Me.rdTaoLopTheoTinhChat.Size = New System.Drawing.Size(149, 17)
        Me.rdTaoLopTheoTinhChat.TabIndex = 1
        Me.rdTaoLopTheoTinhChat.TabStop = True
        Me.rdTaoLopTheoTinhChat.Text = "Tạo lớp theo tính chất tiết"
        Me.rdTaoLopTheoTinhChat.UseVisualStyleBackColor = True
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.rdChiaTheoBoiTiet)
        Me.GroupControl2.Controls.Add(Me.rdChiaTheoTongTiet)
        Me.GroupControl2.Controls.Add(Me.rdChiaTheoBoiTietChung)
        Me.GroupControl2.Controls.Add(Me.nrBoiLyThuyet)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Controls.Add(Me.nrBoiChung)
        Me.GroupControl2.Controls.Add(Me.Label7)
        Me.GroupControl2.Controls.Add(Me.rdChiaTheoTongTietTungLoai)
        Me.GroupControl2.Controls.Add(Me.Label4)
        Me.GroupControl2.Controls.Add(Me.nrBoiThucHanh)
        Me.GroupControl2.Controls.Add(Me.Label5)
        Me.GroupControl2.Controls.Add(Me.Label1)
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.Label6)
        Me.GroupControl2.Location = New System.Drawing.Point(-1, 118)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(497, 253)
        Me.GroupControl2.TabIndex = 6
        Me.GroupControl2.Text = "Tùy chọn cách tạo sự kiện"
        '
        'lorlaVia_TuyChonTietKhiGenSuKien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 407)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.btnDuyet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "lorlaVia_TuyChonTietKhiGenSuKien"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tuỳ chọn tham số"
        CType(Me.nrBoiLyThuyet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrBoiThucHanh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrBoiChung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rdChiaTheoBoiTiet As System.Windows.Forms.RadioButton
    Friend WithEvents rdChiaTheoTongTiet As System.Windows.Forms.RadioButton
    Friend WithEvents nrBoiLyThuyet As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nrBoiThucHanh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDuyet As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rdChiaTheoTongTietTungLoai As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rdChiaTheoBoiTietChung As System.Windows.Forms.RadioButton
    Friend WithEvents nrBoiChung As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rdTaoLopGopTinhChat As System.Windows.Forms.RadioButton
    Friend WithEvents rdTaoLopTheoTinhChat As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
