<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChiNhomTH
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnSave = New System.Windows.Forms.ToolStripButton()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.chkChoPhepSaoChepDangKy = New DevExpress.XtraEditors.CheckEdit()
        Me.chkChoPhepSaoChepSuKien = New DevExpress.XtraEditors.CheckEdit()
        Me.nuSoNhom = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbTenLop = New System.Windows.Forms.Label()
        Me.lbTenMon = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdOrderBy = New DevExpress.XtraEditors.RadioGroup()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.chkChoPhepSaoChepDangKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkChoPhepSaoChepSuKien.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuSoNhom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdOrderBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave, Me.btnThoat})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(611, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(55, 22)
        Me.btnSave.Text = "Lưu"
        '
        'btnThoat
        '
        Me.btnThoat.Image = My.Resources.Resources.Close
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(66, 22)
        Me.btnThoat.Text = "Thoát"
        '
        'chkChoPhepSaoChepDangKy
        '
        Me.chkChoPhepSaoChepDangKy.Location = New System.Drawing.Point(248, 78)
        Me.chkChoPhepSaoChepDangKy.Name = "chkChoPhepSaoChepDangKy"
        Me.chkChoPhepSaoChepDangKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.chkChoPhepSaoChepDangKy.Properties.Appearance.Options.UseFont = True
        Me.chkChoPhepSaoChepDangKy.Properties.Caption = "Cho phép sao chép danh sách đăng ký từ lớp gốc"
        Me.chkChoPhepSaoChepDangKy.Size = New System.Drawing.Size(324, 21)
        Me.chkChoPhepSaoChepDangKy.TabIndex = 12
        '
        'chkChoPhepSaoChepSuKien
        '
        Me.chkChoPhepSaoChepSuKien.Location = New System.Drawing.Point(248, 51)
        Me.chkChoPhepSaoChepSuKien.Name = "chkChoPhepSaoChepSuKien"
        Me.chkChoPhepSaoChepSuKien.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.chkChoPhepSaoChepSuKien.Properties.Appearance.Options.UseFont = True
        Me.chkChoPhepSaoChepSuKien.Properties.Caption = "Cho phép sao chép lịch từ lớp gốc"
        Me.chkChoPhepSaoChepSuKien.Size = New System.Drawing.Size(245, 21)
        Me.chkChoPhepSaoChepSuKien.TabIndex = 13
        '
        'nuSoNhom
        '
        Me.nuSoNhom.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.nuSoNhom.Location = New System.Drawing.Point(84, 78)
        Me.nuSoNhom.Name = "nuSoNhom"
        Me.nuSoNhom.Size = New System.Drawing.Size(48, 25)
        Me.nuSoNhom.TabIndex = 11
        Me.nuSoNhom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nuSoNhom.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label5.Location = New System.Drawing.Point(13, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(543, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Có thể xảy ra trùng lịch hoặc vi phạm dữ liệu đã tồn tại hoặc chủ đích cho phép đi" & _
    "ều kiện đó xảy ra hay không ?"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label4.Location = New System.Drawing.Point(13, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(461, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Đối với mục đích tách, cần để ý việc cho phép sao chép lịch hoặc sao chép đăng k" & _
    "ý hay không. "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.Label3.Location = New System.Drawing.Point(12, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Số nhóm:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Tên lớp:"
        '
        'lbTenLop
        '
        Me.lbTenLop.AutoSize = True
        Me.lbTenLop.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.lbTenLop.Location = New System.Drawing.Point(84, 55)
        Me.lbTenLop.Name = "lbTenLop"
        Me.lbTenLop.Size = New System.Drawing.Size(81, 17)
        Me.lbTenLop.TabIndex = 8
        Me.lbTenLop.Text = "FH 000 N01"
        '
        'lbTenMon
        '
        Me.lbTenMon.AutoSize = True
        Me.lbTenMon.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.lbTenMon.Location = New System.Drawing.Point(84, 29)
        Me.lbTenMon.Name = "lbTenMon"
        Me.lbTenMon.Size = New System.Drawing.Size(110, 17)
        Me.lbTenMon.TabIndex = 9
        Me.lbTenMon.Text = "Kỹ thuật lập trình"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.Label1.Location = New System.Drawing.Point(12, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Tên môn:"
        '
        'rdOrderBy
        '
        Me.rdOrderBy.EditValue = True
        Me.rdOrderBy.Location = New System.Drawing.Point(244, 100)
        Me.rdOrderBy.Name = "rdOrderBy"
        Me.rdOrderBy.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rdOrderBy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.rdOrderBy.Properties.Appearance.Options.UseBackColor = True
        Me.rdOrderBy.Properties.Appearance.Options.UseFont = True
        Me.rdOrderBy.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rdOrderBy.Properties.Columns = 3
        Me.rdOrderBy.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(True, "Sắp xếp theo Mã sinh viên"), New DevExpress.XtraEditors.Controls.RadioGroupItem(False, "Sắp xếp theo Họ và tên")})
        Me.rdOrderBy.Size = New System.Drawing.Size(377, 28)
        Me.rdOrderBy.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.Label6.Location = New System.Drawing.Point(13, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(154, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Cách sắp xếp danh sách:"
        '
        'frmChiNhomTH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 174)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.rdOrderBy)
        Me.Controls.Add(Me.chkChoPhepSaoChepDangKy)
        Me.Controls.Add(Me.chkChoPhepSaoChepSuKien)
        Me.Controls.Add(Me.nuSoNhom)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbTenLop)
        Me.Controls.Add(Me.lbTenMon)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmChiNhomTH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "False"
        Me.Text = "Chia nhóm thực hành"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.chkChoPhepSaoChepDangKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkChoPhepSaoChepSuKien.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuSoNhom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdOrderBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnThoat As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkChoPhepSaoChepDangKy As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkChoPhepSaoChepSuKien As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents nuSoNhom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbTenLop As System.Windows.Forms.Label
    Friend WithEvents lbTenMon As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdOrderBy As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
