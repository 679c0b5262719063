<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DanhMucGioHocRangBuoc_Item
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
        Me.dtpTuGioKhac = New System.Windows.Forms.DateTimePicker()
        Me.dtpDenGioKhac = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.nrTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luCa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tiết"
        '
        'nrTiet
        '
        Me.nrTiet.Location = New System.Drawing.Point(42, 40)
        Me.nrTiet.Name = "nrTiet"
        Me.nrTiet.Size = New System.Drawing.Size(99, 22)
        Me.nrTiet.TabIndex = 1
        Me.nrTiet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(177, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Từ giờ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(177, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Đến giờ"
        '
        'dtpDenGio
        '
        Me.dtpDenGio.CustomFormat = "HH:mm:ss"
        Me.dtpDenGio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDenGio.Location = New System.Drawing.Point(230, 68)
        Me.dtpDenGio.Name = "dtpDenGio"
        Me.dtpDenGio.Size = New System.Drawing.Size(93, 22)
        Me.dtpDenGio.TabIndex = 2
        '
        'dtpTuGio
        '
        Me.dtpTuGio.CustomFormat = "HH:mm:ss"
        Me.dtpTuGio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTuGio.Location = New System.Drawing.Point(230, 40)
        Me.dtpTuGio.Name = "dtpTuGio"
        Me.dtpTuGio.Size = New System.Drawing.Size(93, 22)
        Me.dtpTuGio.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Ca"
        '
        'luCa
        '
        Me.luCa.Location = New System.Drawing.Point(42, 68)
        Me.luCa.Name = "luCa"
        Me.luCa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luCa.Properties.Appearance.Options.UseFont = True
        Me.luCa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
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
        Me.btnLuu.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.productcomparisons_16x16
        Me.btnLuu.Location = New System.Drawing.Point(42, 96)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(99, 23)
        Me.btnLuu.TabIndex = 4
        Me.btnLuu.Text = "Lưu"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'dtpTuGioKhac
        '
        Me.dtpTuGioKhac.CustomFormat = "HH:mm:ss"
        Me.dtpTuGioKhac.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTuGioKhac.Location = New System.Drawing.Point(441, 40)
        Me.dtpTuGioKhac.Name = "dtpTuGioKhac"
        Me.dtpTuGioKhac.ShowCheckBox = True
        Me.dtpTuGioKhac.Size = New System.Drawing.Size(93, 22)
        Me.dtpTuGioKhac.TabIndex = 7
        '
        'dtpDenGioKhac
        '
        Me.dtpDenGioKhac.CustomFormat = "HH:mm:ss"
        Me.dtpDenGioKhac.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDenGioKhac.Location = New System.Drawing.Point(441, 68)
        Me.dtpDenGioKhac.Name = "dtpDenGioKhac"
        Me.dtpDenGioKhac.ShowCheckBox = True
        Me.dtpDenGioKhac.Size = New System.Drawing.Size(93, 22)
        Me.dtpDenGioKhac.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(351, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Đến giờ (khác)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(351, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 15)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Từ giờ (khác)"
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(42, 12)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luID_he.Properties.NullText = ""
        Me.luID_he.Size = New System.Drawing.Size(99, 22)
        Me.luID_he.TabIndex = 120
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 15)
        Me.Label7.TabIndex = 121
        Me.Label7.Text = "Hệ"
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(441, 12)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luNamHoc.Properties.NullText = "Năm học"
        Me.luNamHoc.Size = New System.Drawing.Size(93, 22)
        Me.luNamHoc.TabIndex = 144
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(230, 12)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.luHocKy.Properties.NullText = "Học kỳ"
        Me.luHocKy.Size = New System.Drawing.Size(93, 22)
        Me.luHocKy.TabIndex = 145
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(177, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 15)
        Me.Label8.TabIndex = 146
        Me.Label8.Text = "Học kỳ"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(351, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 15)
        Me.Label9.TabIndex = 147
        Me.Label9.Text = "Năm học"
        '
        'lorlaVia_DanhMucGioHocRangBuoc_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 127)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.dtpTuGioKhac)
        Me.Controls.Add(Me.dtpDenGioKhac)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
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
        Me.Name = "lorlaVia_DanhMucGioHocRangBuoc_Item"
        Me.Text = "lorlaVia_DanhMucGioHocRangBuoc_Item"
        CType(Me.nrTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luCa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dtpTuGioKhac As DateTimePicker
    Friend WithEvents dtpDenGioKhac As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents luID_he As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents luNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luHocKy As DevExpress.XtraEditors.LookUpEdit
End Class
