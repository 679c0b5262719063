<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ToChucThiDongTui_ChonLoai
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
        txtTien_to = New TextBox()
        Label7 = New Label()
        txtTui_so_tu = New TextBox()
        Label4 = New Label()
        txtSophach_tu = New TextBox()
        lblSophach_tu = New Label()
        txtSo_sv_cat = New TextBox()
        txtSo_sinhvien_Max = New TextBox()
        lblSoSV = New Label()
        lblCatSv = New Label()
        Label1 = New Label()
        Label2 = New Label()
        cmdClose = New DevExpress.XtraEditors.SimpleButton()
        cmdSave = New DevExpress.XtraEditors.SimpleButton()
        otpDongTuiTheoPhong = New RadioButton()
        otpDongTuiTheoSoLuong = New RadioButton()
        chkNhatNgauNhien = New CheckBox()
        SuspendLayout()
        ' txtTien_to
        txtTien_to.Font = New Font("Times New Roman", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtTien_to.Location = New Point(344, 43)
        txtTien_to.Margin = New Padding(3, 4, 3, 4)
        txtTien_to.MaxLength = 8
        txtTien_to.Name = "txtTien_to"
        txtTien_to.Size = New Size(72, 31)
        txtTien_to.TabIndex = 249
        txtTien_to.TextAlign = HorizontalAlignment.Center
        ' Label7
        Label7.BackColor = Color.Transparent
        Label7.Font = New Font("Times New Roman", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label7.Location = New Point(204, 43)
        Label7.Name = "Label7"
        Label7.Size = New Size(134, 28)
        Label7.TabIndex = 248
        Label7.Text = "Tiền tố phách:"
        Label7.TextAlign = ContentAlignment.MiddleRight
        ' txtTui_so_tu
        txtTui_so_tu.Font = New Font("Times New Roman", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtTui_so_tu.Location = New Point(152, 44)
        txtTui_so_tu.Margin = New Padding(3, 4, 3, 4)
        txtTui_so_tu.MaxLength = 8
        txtTui_so_tu.Name = "txtTui_so_tu"
        txtTui_so_tu.Size = New Size(71, 31)
        txtTui_so_tu.TabIndex = 247
        txtTui_so_tu.Text = "1"
        txtTui_so_tu.TextAlign = HorizontalAlignment.Center
        ' Label4
        Label4.BackColor = Color.Transparent
        Label4.Font = New Font("Times New Roman", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label4.Location = New Point(21, 43)
        Label4.Name = "Label4"
        Label4.Size = New Size(88, 28)
        Label4.TabIndex = 246
        Label4.Text = "Túi số từ:"
        Label4.TextAlign = ContentAlignment.MiddleRight
        ' txtSophach_tu
        txtSophach_tu.Font = New Font("Times New Roman", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtSophach_tu.Location = New Point(532, 44)
        txtSophach_tu.Margin = New Padding(3, 4, 3, 4)
        txtSophach_tu.MaxLength = 8
        txtSophach_tu.Name = "txtSophach_tu"
        txtSophach_tu.Size = New Size(69, 31)
        txtSophach_tu.TabIndex = 245
        txtSophach_tu.Text = "1"
        txtSophach_tu.TextAlign = HorizontalAlignment.Center
        ' lblSophach_tu
        lblSophach_tu.BackColor = Color.Transparent
        lblSophach_tu.Font = New Font("Times New Roman", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSophach_tu.Location = New Point(400, 44)
        lblSophach_tu.Name = "lblSophach_tu"
        lblSophach_tu.Size = New Size(126, 28)
        lblSophach_tu.TabIndex = 244
        lblSophach_tu.Text = "Số phách từ:"
        lblSophach_tu.TextAlign = ContentAlignment.MiddleRight
        ' txtSo_sv_cat
        txtSo_sv_cat.Location = New Point(152, 87)
        txtSo_sv_cat.Margin = New Padding(3, 4, 3, 4)
        txtSo_sv_cat.MaxLength = 8
        txtSo_sv_cat.Name = "txtSo_sv_cat"
        txtSo_sv_cat.Size = New Size(71, 31)
        txtSo_sv_cat.TabIndex = 253
        txtSo_sv_cat.Text = "2"
        txtSo_sv_cat.TextAlign = HorizontalAlignment.Center
        ' txtSo_sinhvien_Max
        txtSo_sinhvien_Max.Location = New Point(344, 86)
        txtSo_sinhvien_Max.Margin = New Padding(3, 4, 3, 4)
        txtSo_sinhvien_Max.MaxLength = 8
        txtSo_sinhvien_Max.Name = "txtSo_sinhvien_Max"
        txtSo_sinhvien_Max.Size = New Size(71, 31)
        txtSo_sinhvien_Max.TabIndex = 251
        txtSo_sinhvien_Max.Text = "70"
        txtSo_sinhvien_Max.TextAlign = HorizontalAlignment.Center
        ' lblSoSV
        lblSoSV.BackColor = Color.Transparent
        lblSoSV.Location = New Point(220, 86)
        lblSoSV.Name = "lblSoSV"
        lblSoSV.Size = New Size(118, 28)
        lblSoSV.TabIndex = 250
        lblSoSV.Text = "Số SV/ 1 túi:"
        lblSoSV.TextAlign = ContentAlignment.MiddleRight
        ' lblCatSv
        lblCatSv.BackColor = Color.Transparent
        lblCatSv.Location = New Point(14, 86)
        lblCatSv.Name = "lblCatSv"
        lblCatSv.Size = New Size(135, 28)
        lblCatSv.TabIndex = 252
        lblCatSv.Text = "Cắt số SV/Phòng:"
        lblCatSv.TextAlign = ContentAlignment.MiddleRight
        ' Label1
        Label1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Label1.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Label1.Location = New Point(12, 28)
        Label1.Name = "Label1"
        Label1.Size = New Size(646, 11)
        Label1.TabIndex = 254
        ' Label2
        Label2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Label2.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Label2.Location = New Point(11, 75)
        Label2.Name = "Label2"
        Label2.Size = New Size(646, 11)
        Label2.TabIndex = 255
        ' cmdClose
        cmdClose.ImageOptions.Image = My.Resources.Resources.close_16x16
        cmdClose.Location = New Point(575, 137)
        cmdClose.Name = "cmdClose"
        cmdClose.Size = New Size(94, 29)
        cmdClose.TabIndex = 256
        cmdClose.Text = "Thoát"
        ' cmdSave
        cmdSave.ImageOptions.Image = My.Resources.Resources.save_16x161
        cmdSave.Location = New Point(475, 137)
        cmdSave.Name = "cmdSave"
        cmdSave.Size = New Size(94, 29)
        cmdSave.TabIndex = 257
        cmdSave.Text = "Lưu"
        ' otpDongTuiTheoPhong
        otpDongTuiTheoPhong.AutoSize = True
        otpDongTuiTheoPhong.Checked = True
        otpDongTuiTheoPhong.Font = New Font("Times New Roman", 10.2F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        otpDongTuiTheoPhong.Location = New Point(12, 2)
        otpDongTuiTheoPhong.Name = "otpDongTuiTheoPhong"
        otpDongTuiTheoPhong.Size = New Size(215, 28)
        otpDongTuiTheoPhong.TabIndex = 258
        otpDongTuiTheoPhong.TabStop = True
        otpDongTuiTheoPhong.Text = "Đóng túi theo phòng"
        otpDongTuiTheoPhong.UseVisualStyleBackColor = True
        ' otpDongTuiTheoSoLuong
        otpDongTuiTheoSoLuong.AutoSize = True
        otpDongTuiTheoSoLuong.Font = New Font("Times New Roman", 10.2F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        otpDongTuiTheoSoLuong.Location = New Point(234, 2)
        otpDongTuiTheoSoLuong.Name = "otpDongTuiTheoSoLuong"
        otpDongTuiTheoSoLuong.Size = New Size(236, 28)
        otpDongTuiTheoSoLuong.TabIndex = 259
        otpDongTuiTheoSoLuong.Text = "Đóng túi theo số lượng"
        otpDongTuiTheoSoLuong.UseVisualStyleBackColor = True
        ' chkNhatNgauNhien
        chkNhatNgauNhien.AutoSize = True
        chkNhatNgauNhien.Checked = True
        chkNhatNgauNhien.CheckState = CheckState.Checked
        chkNhatNgauNhien.Location = New Point(18, 137)
        chkNhatNgauNhien.Name = "chkNhatNgauNhien"
        chkNhatNgauNhien.Size = New Size(194, 27)
        chkNhatNgauNhien.TabIndex = 260
        chkNhatNgauNhien.Text = "Nhặt sv ngẫu nhiên"
        chkNhatNgauNhien.UseVisualStyleBackColor = True
        ' lorlaVia_ToChucThiDongTui_ChonLoai
        AutoScaleDimensions = New SizeF(11F, 22F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(670, 169)
        Controls.Add(chkNhatNgauNhien)
        Controls.Add(otpDongTuiTheoSoLuong)
        Controls.Add(otpDongTuiTheoPhong)
        Controls.Add(cmdSave)
        Controls.Add(cmdClose)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(txtSo_sv_cat)
        Controls.Add(lblCatSv)
        Controls.Add(txtSo_sinhvien_Max)
        Controls.Add(txtTui_so_tu)
        Controls.Add(lblSoSV)
        Controls.Add(Label7)
        Controls.Add(Label4)
        Controls.Add(txtSophach_tu)
        Controls.Add(txtTien_to)
        Controls.Add(lblSophach_tu)
        Font = New Font("Times New Roman", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Margin = New Padding(3, 4, 3, 4)
        Name = "lorlaVia_ToChucThiDongTui_ChonLoai"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Lựa chọn đóng túi"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents txtTien_to As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtTui_so_tu As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtSophach_tu As TextBox
    Friend WithEvents lblSophach_tu As Label
    Friend WithEvents txtSo_sv_cat As TextBox
    Friend WithEvents txtSo_sinhvien_Max As TextBox
    Friend WithEvents lblSoSV As Label
    Friend WithEvents lblCatSv As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents otpDongTuiTheoPhong As RadioButton
    Friend WithEvents otpDongTuiTheoSoLuong As RadioButton
    Friend WithEvents chkNhatNgauNhien As CheckBox
End Class
