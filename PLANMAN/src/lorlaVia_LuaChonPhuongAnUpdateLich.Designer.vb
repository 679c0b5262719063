<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_LuaChonPhuongAnUpdateLich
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
        Me.rdXoaDiUplaiHet = New System.Windows.Forms.RadioButton()
        Me.rdUpdateNhungThangDaCo = New System.Windows.Forms.RadioButton()
        Me.rdUpdateDaCoChuCoThiInsert = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDuyet = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'rdXoaDiUplaiHet
        '
        Me.rdXoaDiUplaiHet.AutoSize = True
        Me.rdXoaDiUplaiHet.Location = New System.Drawing.Point(33, 29)
        Me.rdXoaDiUplaiHet.Margin = New System.Windows.Forms.Padding(4)
        Me.rdXoaDiUplaiHet.Name = "rdXoaDiUplaiHet"
        Me.rdXoaDiUplaiHet.Size = New System.Drawing.Size(363, 19)
        Me.rdXoaDiUplaiHet.TabIndex = 0
        Me.rdXoaDiUplaiHet.TabStop = True
        Me.rdXoaDiUplaiHet.Text = "Xóa lịch học của lớp hiện có, update lại theo lịch trong file excel"
        Me.rdXoaDiUplaiHet.UseVisualStyleBackColor = True
        '
        'rdUpdateNhungThangDaCo
        '
        Me.rdUpdateNhungThangDaCo.AutoSize = True
        Me.rdUpdateNhungThangDaCo.Checked = True
        Me.rdUpdateNhungThangDaCo.Location = New System.Drawing.Point(33, 56)
        Me.rdUpdateNhungThangDaCo.Margin = New System.Windows.Forms.Padding(4)
        Me.rdUpdateNhungThangDaCo.Name = "rdUpdateNhungThangDaCo"
        Me.rdUpdateNhungThangDaCo.Size = New System.Drawing.Size(457, 19)
        Me.rdUpdateNhungThangDaCo.TabIndex = 1
        Me.rdUpdateNhungThangDaCo.TabStop = True
        Me.rdUpdateNhungThangDaCo.Text = "Tìm những có trong hệ thống, nếu có thì update theo excel, nếu không có thì thôi"
        Me.rdUpdateNhungThangDaCo.UseVisualStyleBackColor = True
        '
        'rdUpdateDaCoChuCoThiInsert
        '
        Me.rdUpdateDaCoChuCoThiInsert.AutoSize = True
        Me.rdUpdateDaCoChuCoThiInsert.Location = New System.Drawing.Point(33, 82)
        Me.rdUpdateDaCoChuCoThiInsert.Margin = New System.Windows.Forms.Padding(4)
        Me.rdUpdateDaCoChuCoThiInsert.Name = "rdUpdateDaCoChuCoThiInsert"
        Me.rdUpdateDaCoChuCoThiInsert.Size = New System.Drawing.Size(495, 19)
        Me.rdUpdateDaCoChuCoThiInsert.TabIndex = 1
        Me.rdUpdateDaCoChuCoThiInsert.TabStop = True
        Me.rdUpdateDaCoChuCoThiInsert.Text = "Tìm những có trong hệ thống, nếu có thì update theo excel, nếu không có thì inser" &
    "t thêm"
        Me.rdUpdateDaCoChuCoThiInsert.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Teal
        Me.Label1.Location = New System.Drawing.Point(13, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(856, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "* Lưu ý, các lựa chọn chỉ có tác dụng lên các lớp tín chỉ có trong file excel và h" &
    "ệ thống, lớp tín chỉ nào nằm ngoài trong file excel sẽ không bị ảnh hưởng lịch họ" &
    "c"
        '
        'btnDuyet
        '
        Me.btnDuyet.Image = My.Resources.Resources.apply_16x16
        Me.btnDuyet.Location = New System.Drawing.Point(16, 111)
        Me.btnDuyet.Name = "btnDuyet"
        Me.btnDuyet.Size = New System.Drawing.Size(83, 28)
        Me.btnDuyet.TabIndex = 3
        Me.btnDuyet.Text = "Duyệt"
        '
        'lorlaVia_LuaChonPhuongAnUpdateLich
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(941, 151)
        Me.Controls.Add(Me.btnDuyet)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rdUpdateDaCoChuCoThiInsert)
        Me.Controls.Add(Me.rdUpdateNhungThangDaCo)
        Me.Controls.Add(Me.rdXoaDiUplaiHet)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_LuaChonPhuongAnUpdateLich"
        Me.Text = "lorlaVia_LuaChonPhuongAnUpdateLich"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rdXoaDiUplaiHet As RadioButton
    Friend WithEvents rdUpdateNhungThangDaCo As RadioButton
    Friend WithEvents rdUpdateDaCoChuCoThiInsert As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents btnDuyet As DevExpress.XtraEditors.SimpleButton
End Class
