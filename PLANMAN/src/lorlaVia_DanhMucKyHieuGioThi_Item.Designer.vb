<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DanhMucKyHieuGioThi_Item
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nrTuTiet = New System.Windows.Forms.NumericUpDown()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.nrDenTiet = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtKy_hieu = New DevExpress.XtraEditors.TextEdit()
        Me.txtMo_ta = New DevExpress.XtraEditors.TextEdit()
        CType(Me.nrTuTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrDenTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKy_hieu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMo_ta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Từ tiết"
        '
        'nrTuTiet
        '
        Me.nrTuTiet.Location = New System.Drawing.Point(57, 8)
        Me.nrTuTiet.Name = "nrTuTiet"
        Me.nrTuTiet.Size = New System.Drawing.Size(85, 22)
        Me.nrTuTiet.TabIndex = 1
        Me.nrTuTiet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLuu
        '
        Me.btnLuu.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLuu.Appearance.Options.UseFont = True
        Me.btnLuu.ImageOptions.Image = My.Resources.Resources.save_16x16
        Me.btnLuu.Location = New System.Drawing.Point(57, 88)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(85, 23)
        Me.btnLuu.TabIndex = 4
        Me.btnLuu.Text = "Lưu"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'nrDenTiet
        '
        Me.nrDenTiet.Location = New System.Drawing.Point(258, 8)
        Me.nrDenTiet.Name = "nrDenTiet"
        Me.nrDenTiet.Size = New System.Drawing.Size(85, 22)
        Me.nrDenTiet.TabIndex = 8
        Me.nrDenTiet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(203, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Dến tiết"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Ký hiệu"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Mô tả"
        '
        'txtKy_hieu
        '
        Me.txtKy_hieu.Location = New System.Drawing.Point(57, 36)
        Me.txtKy_hieu.Name = "txtKy_hieu"
        Me.txtKy_hieu.Size = New System.Drawing.Size(286, 20)
        Me.txtKy_hieu.TabIndex = 9
        '
        'txtMo_ta
        '
        Me.txtMo_ta.Location = New System.Drawing.Point(57, 62)
        Me.txtMo_ta.Name = "txtMo_ta"
        Me.txtMo_ta.Size = New System.Drawing.Size(286, 20)
        Me.txtMo_ta.TabIndex = 10
        '
        'lorlaVia_DanhMucKyHieuGioThi_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 121)
        Me.Controls.Add(Me.txtMo_ta)
        Me.Controls.Add(Me.txtKy_hieu)
        Me.Controls.Add(Me.nrDenTiet)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.nrTuTiet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_DanhMucKyHieuGioThi_Item"
        Me.Text = "Ký hiệu giờ thi"
        CType(Me.nrTuTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrDenTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKy_hieu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMo_ta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents nrTuTiet As NumericUpDown
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents nrDenTiet As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents txtMo_ta As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKy_hieu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
End Class
