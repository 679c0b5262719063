<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTuyChonIn_NgayCaTietPhong_TCT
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
        Me.luTiet = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.luCaThi = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.luNgayThi = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.btnIn = New DevExpress.XtraEditors.SimpleButton()
        Me.luID_phong = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        CType(Me.luTiet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luCaThi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNgayThi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_phong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'luTiet
        '
        Me.luTiet.EditValue = ", "
        Me.luTiet.Location = New System.Drawing.Point(224, 12)
        Me.luTiet.Name = "luTiet"
        Me.luTiet.Properties.AllowMultiSelect = True
        Me.luTiet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTiet.Properties.DisplayMember = "Tiet"
        Me.luTiet.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Tiết", System.Windows.Forms.CheckState.Checked), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("Gio_bat_dau", "Giờ bắt đầu", System.Windows.Forms.CheckState.Indeterminate)})
        Me.luTiet.Properties.NullText = "Tiết"
        Me.luTiet.Properties.ValueMember = "TietID"
        Me.luTiet.Size = New System.Drawing.Size(100, 20)
        Me.luTiet.TabIndex = 2
        '
        'luCaThi
        '
        Me.luCaThi.EditValue = ", "
        Me.luCaThi.Location = New System.Drawing.Point(118, 12)
        Me.luCaThi.Name = "luCaThi"
        Me.luCaThi.Properties.AllowMultiSelect = True
        Me.luCaThi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luCaThi.Properties.DisplayMember = "Ten_ca"
        Me.luCaThi.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Tên ca", System.Windows.Forms.CheckState.Checked)})
        Me.luCaThi.Properties.NullText = "Ca thi"
        Me.luCaThi.Properties.ValueMember = "Ca"
        Me.luCaThi.Size = New System.Drawing.Size(100, 20)
        Me.luCaThi.TabIndex = 1
        '
        'luNgayThi
        '
        Me.luNgayThi.EditValue = ", "
        Me.luNgayThi.Location = New System.Drawing.Point(12, 12)
        Me.luNgayThi.Name = "luNgayThi"
        Me.luNgayThi.Properties.AllowMultiSelect = True
        Me.luNgayThi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNgayThi.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.luNgayThi.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.luNgayThi.Properties.DisplayMember = "Ngay_thi"
        Me.luNgayThi.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Ngày thi", System.Windows.Forms.CheckState.Checked)})
        Me.luNgayThi.Properties.NullText = "Ngày thi"
        Me.luNgayThi.Properties.ValueMember = "Ngay_thi"
        Me.luNgayThi.Size = New System.Drawing.Size(100, 20)
        Me.luNgayThi.TabIndex = 0
        '
        'btnIn
        '
        Me.btnIn.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnIn.Location = New System.Drawing.Point(436, 12)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(61, 20)
        Me.btnIn.TabIndex = 3
        Me.btnIn.Text = "In"
        '
        'luID_phong
        '
        Me.luID_phong.EditValue = "Phòng thi"
        Me.luID_phong.Location = New System.Drawing.Point(330, 12)
        Me.luID_phong.Name = "luID_phong"
        Me.luID_phong.Properties.AllowMultiSelect = True
        Me.luID_phong.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_phong.Properties.DisplayMember = "So_phong"
        Me.luID_phong.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("So_phong", "Số phòng")})
        Me.luID_phong.Properties.NullText = "Tiết"
        Me.luID_phong.Properties.ValueMember = "ID_phong"
        Me.luID_phong.Size = New System.Drawing.Size(100, 20)
        Me.luID_phong.TabIndex = 4
        '
        'frmTuyChonIn_NgayCaTietPhong_TCT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 42)
        Me.Controls.Add(Me.luID_phong)
        Me.Controls.Add(Me.btnIn)
        Me.Controls.Add(Me.luTiet)
        Me.Controls.Add(Me.luCaThi)
        Me.Controls.Add(Me.luNgayThi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTuyChonIn_NgayCaTietPhong_TCT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tùy chọn in"
        CType(Me.luTiet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luCaThi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNgayThi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_phong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents luTiet As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents luCaThi As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents luNgayThi As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents btnIn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents luID_phong As DevExpress.XtraEditors.CheckedComboBoxEdit
End Class
