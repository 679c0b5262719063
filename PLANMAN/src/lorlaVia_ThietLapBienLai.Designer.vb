<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThietLapBienLai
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
        Me.dtpTuNgayNop = New System.Windows.Forms.DateTimePicker()
        Me.chkChoPhepNopOnline = New System.Windows.Forms.CheckBox()
        Me.chkThuHocPhi = New System.Windows.Forms.CheckBox()
        Me.chkThuKhoanKhac = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDenNgayNop = New System.Windows.Forms.DateTimePicker()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cho phép nộp từ ngày/ giờ / phút"
        '
        'dtpTuNgayNop
        '
        Me.dtpTuNgayNop.CustomFormat = "HH:mm:ss : dd/MM/yyyy"
        Me.dtpTuNgayNop.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTuNgayNop.Location = New System.Drawing.Point(264, 102)
        Me.dtpTuNgayNop.Name = "dtpTuNgayNop"
        Me.dtpTuNgayNop.Size = New System.Drawing.Size(172, 25)
        Me.dtpTuNgayNop.TabIndex = 1
        '
        'chkChoPhepNopOnline
        '
        Me.chkChoPhepNopOnline.AutoSize = True
        Me.chkChoPhepNopOnline.Location = New System.Drawing.Point(17, 14)
        Me.chkChoPhepNopOnline.Name = "chkChoPhepNopOnline"
        Me.chkChoPhepNopOnline.Size = New System.Drawing.Size(147, 21)
        Me.chkChoPhepNopOnline.TabIndex = 2
        Me.chkChoPhepNopOnline.Text = "Cho phép thu Online"
        Me.chkChoPhepNopOnline.UseVisualStyleBackColor = True
        '
        'chkThuHocPhi
        '
        Me.chkThuHocPhi.AutoSize = True
        Me.chkThuHocPhi.Location = New System.Drawing.Point(17, 46)
        Me.chkThuHocPhi.Name = "chkThuHocPhi"
        Me.chkThuHocPhi.Size = New System.Drawing.Size(151, 21)
        Me.chkThuHocPhi.TabIndex = 2
        Me.chkThuHocPhi.Text = "Cho phép thu học phí"
        Me.chkThuHocPhi.UseVisualStyleBackColor = True
        '
        'chkThuKhoanKhac
        '
        Me.chkThuKhoanKhac.AutoSize = True
        Me.chkThuKhoanKhac.Location = New System.Drawing.Point(17, 78)
        Me.chkThuKhoanKhac.Name = "chkThuKhoanKhac"
        Me.chkThuKhoanKhac.Size = New System.Drawing.Size(198, 21)
        Me.chkThuKhoanKhac.TabIndex = 2
        Me.chkThuKhoanKhac.Text = "Cho phép thu khoản thu khác"
        Me.chkThuKhoanKhac.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Cho phép nộp đến ngày/ giờ / phút"
        '
        'dtpDenNgayNop
        '
        Me.dtpDenNgayNop.CustomFormat = "HH:mm:ss : dd/MM/yyyy"
        Me.dtpDenNgayNop.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDenNgayNop.Location = New System.Drawing.Point(264, 133)
        Me.dtpDenNgayNop.Name = "dtpDenNgayNop"
        Me.dtpDenNgayNop.Size = New System.Drawing.Size(172, 25)
        Me.dtpDenNgayNop.TabIndex = 1
        '
        'btnLuu
        '
        Me.btnLuu.Location = New System.Drawing.Point(264, 166)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 29)
        Me.btnLuu.TabIndex = 3
        Me.btnLuu.Text = "Cập nhật"
        '
        'btnThoat
        '
        Me.btnThoat.Location = New System.Drawing.Point(361, 166)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 29)
        Me.btnThoat.TabIndex = 3
        Me.btnThoat.Text = "Đóng"
        '
        'lorlaVia_ThietLapBienLai
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 205)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.chkThuKhoanKhac)
        Me.Controls.Add(Me.chkThuHocPhi)
        Me.Controls.Add(Me.chkChoPhepNopOnline)
        Me.Controls.Add(Me.dtpDenNgayNop)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpTuNgayNop)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_ThietLapBienLai"
        Me.Text = "lorlaVia_ThietLapBienLai"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents dtpTuNgayNop As DateTimePicker
    Friend WithEvents chkChoPhepNopOnline As CheckBox
    Friend WithEvents chkThuHocPhi As CheckBox
    Friend WithEvents chkThuKhoanKhac As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents dtpDenNgayNop As DateTimePicker
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
End Class
