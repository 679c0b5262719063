<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_PhamViDangKy_TC_Edit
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
        Me.tkID_hes = New DevExpress.XtraEditors.TokenEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tkID_khoas = New DevExpress.XtraEditors.TokenEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tkID_nganhs = New DevExpress.XtraEditors.TokenEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tkID_chuyen_nganhs = New DevExpress.XtraEditors.TokenEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tkID_lops = New DevExpress.XtraEditors.TokenEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tkID_svs = New DevExpress.XtraEditors.TokenEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.tkKhoa_hocs = New DevExpress.XtraEditors.TokenEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.tkID_hes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkID_khoas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkID_nganhs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkID_chuyen_nganhs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkID_lops.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkID_svs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkKhoa_hocs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tkID_hes
        '
        Me.tkID_hes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tkID_hes.Location = New System.Drawing.Point(107, 6)
        Me.tkID_hes.Name = "tkID_hes"
        Me.tkID_hes.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tkID_hes.Properties.Appearance.Options.UseFont = True
        Me.tkID_hes.Properties.Separators.AddRange(New String() {","})
        Me.tkID_hes.Size = New System.Drawing.Size(1010, 24)
        Me.tkID_hes.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 17)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Hệ:"
        '
        'tkID_khoas
        '
        Me.tkID_khoas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tkID_khoas.Location = New System.Drawing.Point(107, 307)
        Me.tkID_khoas.Name = "tkID_khoas"
        Me.tkID_khoas.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tkID_khoas.Properties.Appearance.Options.UseFont = True
        Me.tkID_khoas.Properties.Separators.AddRange(New String() {","})
        Me.tkID_khoas.Size = New System.Drawing.Size(1010, 24)
        Me.tkID_khoas.TabIndex = 28
        Me.tkID_khoas.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 310)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 17)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Khoa:"
        Me.Label2.Visible = False
        '
        'tkID_nganhs
        '
        Me.tkID_nganhs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tkID_nganhs.Location = New System.Drawing.Point(107, 337)
        Me.tkID_nganhs.Name = "tkID_nganhs"
        Me.tkID_nganhs.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tkID_nganhs.Properties.Appearance.Options.UseFont = True
        Me.tkID_nganhs.Properties.Separators.AddRange(New String() {","})
        Me.tkID_nganhs.Size = New System.Drawing.Size(1010, 24)
        Me.tkID_nganhs.TabIndex = 28
        Me.tkID_nganhs.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 340)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 17)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Ngành:"
        Me.Label3.Visible = False
        '
        'tkID_chuyen_nganhs
        '
        Me.tkID_chuyen_nganhs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tkID_chuyen_nganhs.Location = New System.Drawing.Point(107, 66)
        Me.tkID_chuyen_nganhs.Name = "tkID_chuyen_nganhs"
        Me.tkID_chuyen_nganhs.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tkID_chuyen_nganhs.Properties.Appearance.Options.UseFont = True
        Me.tkID_chuyen_nganhs.Properties.Separators.AddRange(New String() {","})
        Me.tkID_chuyen_nganhs.Size = New System.Drawing.Size(1010, 24)
        Me.tkID_chuyen_nganhs.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 17)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Chuyên ngành:"
        '
        'tkID_lops
        '
        Me.tkID_lops.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tkID_lops.Location = New System.Drawing.Point(107, 367)
        Me.tkID_lops.Name = "tkID_lops"
        Me.tkID_lops.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tkID_lops.Properties.Appearance.Options.UseFont = True
        Me.tkID_lops.Properties.Separators.AddRange(New String() {","})
        Me.tkID_lops.Size = New System.Drawing.Size(1010, 24)
        Me.tkID_lops.TabIndex = 28
        Me.tkID_lops.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 370)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 17)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Lớp:"
        Me.Label5.Visible = False
        '
        'tkID_svs
        '
        Me.tkID_svs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tkID_svs.Location = New System.Drawing.Point(107, 424)
        Me.tkID_svs.Name = "tkID_svs"
        Me.tkID_svs.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tkID_svs.Properties.Appearance.Options.UseFont = True
        Me.tkID_svs.Properties.Separators.AddRange(New String() {","})
        Me.tkID_svs.Size = New System.Drawing.Size(1010, 24)
        Me.tkID_svs.TabIndex = 28
        Me.tkID_svs.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 427)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 17)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Mã sinh viên:"
        Me.Label6.Visible = False
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.Image = My.Resources.Resources.apply_16x16
        Me.btnLuu.Location = New System.Drawing.Point(1042, 98)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 26)
        Me.btnLuu.TabIndex = 30
        Me.btnLuu.Text = "Lưu"
        '
        'tkKhoa_hocs
        '
        Me.tkKhoa_hocs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tkKhoa_hocs.Location = New System.Drawing.Point(107, 36)
        Me.tkKhoa_hocs.Name = "tkKhoa_hocs"
        Me.tkKhoa_hocs.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tkKhoa_hocs.Properties.Appearance.Options.UseFont = True
        Me.tkKhoa_hocs.Properties.Separators.AddRange(New String() {","})
        Me.tkKhoa_hocs.Size = New System.Drawing.Size(1010, 24)
        Me.tkKhoa_hocs.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 17)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Khóa học:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Teal
        Me.Label8.Location = New System.Drawing.Point(12, 398)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(588, 17)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "* Nếu bạn gán phạm vi đến sinh viên, hãy chọn các lớp trực thuộc trước sau đó mới " & _
    "chọn sinh viên"
        Me.Label8.Visible = False
        '
        'lorlaVia_PhamViDangKy_TC_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1129, 133)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tkID_svs)
        Me.Controls.Add(Me.tkID_lops)
        Me.Controls.Add(Me.tkID_chuyen_nganhs)
        Me.Controls.Add(Me.tkID_nganhs)
        Me.Controls.Add(Me.tkKhoa_hocs)
        Me.Controls.Add(Me.tkID_khoas)
        Me.Controls.Add(Me.tkID_hes)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_PhamViDangKy_TC_Edit"
        Me.Text = "lorlaVia_PhamViDangKy_TC_Edit"
        CType(Me.tkID_hes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkID_khoas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkID_nganhs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkID_chuyen_nganhs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkID_lops.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkID_svs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkKhoa_hocs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tkID_hes As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tkID_khoas As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tkID_nganhs As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tkID_chuyen_nganhs As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tkID_lops As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tkID_svs As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tkKhoa_hocs As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
