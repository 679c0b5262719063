<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DanhMucGioThi_Item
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
        Me.nrTiet = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDenGio = New System.Windows.Forms.DateTimePicker()
        Me.dtpTuGio = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.luCa = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.nrThoiGian = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nrThu_tu_ca = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.nrTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luCa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrThoiGian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrThu_tu_ca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tiết"
        '
        'nrTiet
        '
        Me.nrTiet.Location = New System.Drawing.Point(43, 8)
        Me.nrTiet.Name = "nrTiet"
        Me.nrTiet.Size = New System.Drawing.Size(99, 22)
        Me.nrTiet.TabIndex = 1
        Me.nrTiet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(186, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Từ giờ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(186, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Đến giờ"
        '
        'dtpDenGio
        '
        Me.dtpDenGio.CustomFormat = "HH:mm:ss"
        Me.dtpDenGio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDenGio.Location = New System.Drawing.Point(239, 35)
        Me.dtpDenGio.Name = "dtpDenGio"
        Me.dtpDenGio.Size = New System.Drawing.Size(106, 22)
        Me.dtpDenGio.TabIndex = 2
        '
        'dtpTuGio
        '
        Me.dtpTuGio.CustomFormat = "HH:mm:ss"
        Me.dtpTuGio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTuGio.Location = New System.Drawing.Point(239, 8)
        Me.dtpTuGio.Name = "dtpTuGio"
        Me.dtpTuGio.Size = New System.Drawing.Size(106, 22)
        Me.dtpTuGio.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Ca"
        '
        'luCa
        '
        Me.luCa.Location = New System.Drawing.Point(43, 35)
        Me.luCa.Name = "luCa"
        Me.luCa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luCa.Properties.Appearance.Options.UseFont = True
        Me.luCa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luCa.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_ca", "Ca")})
        Me.luCa.Properties.DisplayMember = "Ten_ca"
        Me.luCa.Properties.NullText = "Chọn ca"
        Me.luCa.Properties.ValueMember = "Ca"
        Me.luCa.Size = New System.Drawing.Size(99, 22)
        Me.luCa.TabIndex = 3
        '
        'btnLuu
        '
        Me.btnLuu.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLuu.Appearance.Options.UseFont = True
        Me.btnLuu.ImageOptions.Image = My.Resources.Resources.productcomparisons_16x16
        Me.btnLuu.Location = New System.Drawing.Point(43, 91)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(99, 23)
        Me.btnLuu.TabIndex = 4
        Me.btnLuu.Text = "Lưu"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'nrThoiGian
        '
        Me.nrThoiGian.Location = New System.Drawing.Point(239, 63)
        Me.nrThoiGian.Name = "nrThoiGian"
        Me.nrThoiGian.Size = New System.Drawing.Size(106, 22)
        Me.nrThoiGian.TabIndex = 5
        Me.nrThoiGian.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(186, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Số phút"
        '
        'nrThu_tu_ca
        '
        Me.nrThu_tu_ca.Location = New System.Drawing.Point(43, 63)
        Me.nrThu_tu_ca.Name = "nrThu_tu_ca"
        Me.nrThu_tu_ca.Size = New System.Drawing.Size(99, 22)
        Me.nrThu_tu_ca.TabIndex = 8
        Me.nrThu_tu_ca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "TT"
        '
        'lorlaVia_DanhMucGioThi_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 121)
        Me.Controls.Add(Me.nrThu_tu_ca)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nrThoiGian)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.luCa)
        Me.Controls.Add(Me.dtpTuGio)
        Me.Controls.Add(Me.dtpDenGio)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nrTiet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_DanhMucGioThi_Item"
        Me.Text = "lorlaVia_DanhMucGioThi_Item"
        CType(Me.nrTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luCa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrThoiGian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrThu_tu_ca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents nrTiet As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents dtpDenGio As DateTimePicker
    Friend WithEvents dtpTuGio As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents luCa As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents Label5 As Label
    Friend WithEvents nrThoiGian As NumericUpDown
    Friend WithEvents nrThu_tu_ca As NumericUpDown
    Friend WithEvents Label6 As Label
End Class
