<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThemLopTinChi_KeHoach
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
        Me.txtSo_lop = New System.Windows.Forms.TextBox()
        Me.cmdThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdmoThemLop = New DevExpress.XtraEditors.SimpleButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTen_mon = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSo_lop = New System.Windows.Forms.Label()
        Me.lblKy_hieu = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nhập số lớp tín chỉ cần mở thêm"
        '
        'txtSo_lop
        '
        Me.txtSo_lop.Location = New System.Drawing.Point(121, 122)
        Me.txtSo_lop.MaxLength = 3
        Me.txtSo_lop.Name = "txtSo_lop"
        Me.txtSo_lop.Size = New System.Drawing.Size(100, 22)
        Me.txtSo_lop.TabIndex = 1
        '
        'cmdThoat
        '
        Me.cmdThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdThoat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThoat.Appearance.Options.UseFont = True
        Me.cmdThoat.ImageIndex = 7
        Me.cmdThoat.Location = New System.Drawing.Point(398, 118)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(74, 29)
        Me.cmdThoat.TabIndex = 277
        Me.cmdThoat.Text = "Thoát"
        '
        'cmdmoThemLop
        '
        Me.cmdmoThemLop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdmoThemLop.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdmoThemLop.Appearance.Options.UseFont = True
        Me.cmdmoThemLop.Image = My.Resources.Resources.Folder
        Me.cmdmoThemLop.ImageIndex = 16
        Me.cmdmoThemLop.Location = New System.Drawing.Point(237, 118)
        Me.cmdmoThemLop.Name = "cmdmoThemLop"
        Me.cmdmoThemLop.Size = New System.Drawing.Size(156, 29)
        Me.cmdmoThemLop.TabIndex = 278
        Me.cmdmoThemLop.Text = "Mở thêm lớp tín chỉ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 19)
        Me.Label2.TabIndex = 279
        Me.Label2.Text = "Tên học phần:"
        '
        'lblTen_mon
        '
        Me.lblTen_mon.AutoSize = True
        Me.lblTen_mon.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTen_mon.Location = New System.Drawing.Point(172, 9)
        Me.lblTen_mon.Name = "lblTen_mon"
        Me.lblTen_mon.Size = New System.Drawing.Size(62, 19)
        Me.lblTen_mon.TabIndex = 280
        Me.lblTen_mon.Text = "Tên môn"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 19)
        Me.Label4.TabIndex = 281
        Me.Label4.Text = "Ký hiệu học phần:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(26, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 19)
        Me.Label5.TabIndex = 282
        Me.Label5.Text = "Số lớp tín chỉ đã mở:"
        '
        'lblSo_lop
        '
        Me.lblSo_lop.AutoSize = True
        Me.lblSo_lop.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSo_lop.Location = New System.Drawing.Point(172, 58)
        Me.lblSo_lop.Name = "lblSo_lop"
        Me.lblSo_lop.Size = New System.Drawing.Size(49, 19)
        Me.lblSo_lop.TabIndex = 283
        Me.lblSo_lop.Text = "Số lớp"
        '
        'lblKy_hieu
        '
        Me.lblKy_hieu.AutoSize = True
        Me.lblKy_hieu.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKy_hieu.Location = New System.Drawing.Point(172, 34)
        Me.lblKy_hieu.Name = "lblKy_hieu"
        Me.lblKy_hieu.Size = New System.Drawing.Size(56, 19)
        Me.lblKy_hieu.TabIndex = 284
        Me.lblKy_hieu.Text = "Ký hiệu"
        '
        'lorlaVia_ThemLopTinChi_KeHoach
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 156)
        Me.Controls.Add(Me.lblKy_hieu)
        Me.Controls.Add(Me.lblSo_lop)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTen_mon)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdmoThemLop)
        Me.Controls.Add(Me.cmdThoat)
        Me.Controls.Add(Me.txtSo_lop)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_ThemLopTinChi_KeHoach"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "THÊM LỚP TÍN CHỈ KHI ĐÃ CÓ CÁC LỚP KHÁC THEO KẾ HOẠCH"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtSo_lop As TextBox
    Friend WithEvents cmdmoThemLop As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label2 As Label
    Friend WithEvents lblTen_mon As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblSo_lop As Label
    Friend WithEvents lblKy_hieu As Label
End Class
