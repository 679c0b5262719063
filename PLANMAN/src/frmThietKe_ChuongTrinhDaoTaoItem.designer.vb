<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThietKe_ChuongTrinhDaoTaoItem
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtGhi_chu = New System.Windows.Forms.TextBox()
        Me.txtMuc_dich = New System.Windows.Forms.TextBox()
        Me.nrSo_hoc_trinh = New System.Windows.Forms.NumericUpDown()
        Me.nrSo_hoc_ky = New System.Windows.Forms.NumericUpDown()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCatNhat = New DevExpress.XtraEditors.SimpleButton()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.nrSo_hoc_trinh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrSo_hoc_ky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 13)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Chuyên ngành:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 44)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Số học trình:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(459, 44)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Số kỳ học:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 75)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Mục đích"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 106)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Ghi chú:"
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.Location = New System.Drawing.Point(114, 101)
        Me.txtGhi_chu.Name = "txtGhi_chu"
        Me.txtGhi_chu.Size = New System.Drawing.Size(470, 25)
        Me.txtGhi_chu.TabIndex = 2
        '
        'txtMuc_dich
        '
        Me.txtMuc_dich.Location = New System.Drawing.Point(114, 70)
        Me.txtMuc_dich.Name = "txtMuc_dich"
        Me.txtMuc_dich.Size = New System.Drawing.Size(470, 25)
        Me.txtMuc_dich.TabIndex = 2
        '
        'nrSo_hoc_trinh
        '
        Me.nrSo_hoc_trinh.Location = New System.Drawing.Point(114, 39)
        Me.nrSo_hoc_trinh.Maximum = Decimal.MaxValue
        Me.nrSo_hoc_trinh.Name = "nrSo_hoc_trinh"
        Me.nrSo_hoc_trinh.Size = New System.Drawing.Size(52, 25)
        Me.nrSo_hoc_trinh.TabIndex = 3
        Me.nrSo_hoc_trinh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nrSo_hoc_ky
        '
        Me.nrSo_hoc_ky.Location = New System.Drawing.Point(532, 39)
        Me.nrSo_hoc_ky.Name = "nrSo_hoc_ky"
        Me.nrSo_hoc_ky.Size = New System.Drawing.Size(52, 25)
        Me.nrSo_hoc_ky.TabIndex = 3
        Me.nrSo_hoc_ky.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnThoat
        '
        Me.btnThoat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThoat.Appearance.Options.UseFont = True
        Me.btnThoat.Location = New System.Drawing.Point(506, 132)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(77, 27)
        Me.btnThoat.TabIndex = 4
        Me.btnThoat.Text = "Thoát"
        '
        'btnCatNhat
        '
        Me.btnCatNhat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCatNhat.Appearance.Options.UseFont = True
        Me.btnCatNhat.Location = New System.Drawing.Point(423, 132)
        Me.btnCatNhat.Name = "btnCatNhat"
        Me.btnCatNhat.Size = New System.Drawing.Size(77, 27)
        Me.btnCatNhat.TabIndex = 4
        Me.btnCatNhat.Text = "Cập nhật"
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(114, 9)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luID_chuyen_nganh.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ma_chuyen_nganh", "Mã chuyên ngành"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Chuyen_nganh", "Chuyên ngành")})
        Me.luID_chuyen_nganh.Properties.DisplayMember = "Chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.ValueMember = "ID_chuyen_nganh"
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(469, 24)
        Me.luID_chuyen_nganh.TabIndex = 5
        '
        'frmThietKe_ChuongTrinhDaoTaoItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(595, 168)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.btnCatNhat)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.nrSo_hoc_ky)
        Me.Controls.Add(Me.nrSo_hoc_trinh)
        Me.Controls.Add(Me.txtMuc_dich)
        Me.Controls.Add(Me.txtGhi_chu)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmThietKe_ChuongTrinhDaoTaoItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmThietKe_ChuongTrinhDaoTaoItem"
        CType(Me.nrSo_hoc_trinh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrSo_hoc_ky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtGhi_chu As TextBox
    Friend WithEvents txtMuc_dich As TextBox
    Friend WithEvents nrSo_hoc_trinh As NumericUpDown
    Friend WithEvents nrSo_hoc_ky As NumericUpDown
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCatNhat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents luID_chuyen_nganh As DevExpress.XtraEditors.LookUpEdit
End Class
