<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DangKyMoKhoaTKB_Item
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
        Me.cmbID_lop_tc = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.txtNoi_dung = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker()
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.cmbID_lop_tc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbID_lop_tc
        '
        Me.cmbID_lop_tc.EditValue = ", "
        Me.cmbID_lop_tc.Location = New System.Drawing.Point(127, 84)
        Me.cmbID_lop_tc.Name = "cmbID_lop_tc"
        Me.cmbID_lop_tc.Properties.AllowMultiSelect = True
        Me.cmbID_lop_tc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbID_lop_tc.Properties.DisplayMember = "Ten_lop_hp"
        Me.cmbID_lop_tc.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Tên lớp học phần", System.Windows.Forms.CheckState.Checked)})
        Me.cmbID_lop_tc.Properties.NullText = "Chọn"
        Me.cmbID_lop_tc.Properties.ValueMember = "ID_lop_tc"
        Me.cmbID_lop_tc.Size = New System.Drawing.Size(248, 20)
        Me.cmbID_lop_tc.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Cán bộ yêu cầu"
        '
        'txtHo_ten
        '
        Me.txtHo_ten.Enabled = False
        Me.txtHo_ten.Location = New System.Drawing.Point(127, 6)
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.txtHo_ten.Size = New System.Drawing.Size(248, 20)
        Me.txtHo_ten.TabIndex = 12
        '
        'txtNoi_dung
        '
        Me.txtNoi_dung.Location = New System.Drawing.Point(127, 32)
        Me.txtNoi_dung.Name = "txtNoi_dung"
        Me.txtNoi_dung.Size = New System.Drawing.Size(248, 20)
        Me.txtNoi_dung.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Nội dung yêu cầu"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Đối tượng mở khóa"
        '
        'btnThoat
        '
        Me.btnThoat.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(300, 110)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 23)
        Me.btnThoat.TabIndex = 16
        Me.btnThoat.Text = "Thoát"
        '
        'btnLuu
        '
        Me.btnLuu.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.save_16x16
        Me.btnLuu.Location = New System.Drawing.Point(219, 110)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 23)
        Me.btnLuu.TabIndex = 17
        Me.btnLuu.Text = "Gửi"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Thời gian mong muốn"
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay.Location = New System.Drawing.Point(127, 58)
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.Size = New System.Drawing.Size(101, 20)
        Me.dtpTu_ngay.TabIndex = 19
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay.Location = New System.Drawing.Point(274, 58)
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.Size = New System.Drawing.Size(101, 20)
        Me.dtpDen_ngay.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(242, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "=>"
        '
        'lorlaVia_DangKyMoKhoaTKB_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 141)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dtpDen_ngay)
        Me.Controls.Add(Me.dtpTu_ngay)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNoi_dung)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbID_lop_tc)
        Me.Name = "lorlaVia_DangKyMoKhoaTKB_Item"
        Me.Text = "Phiếu yêu cầu"
        CType(Me.cmbID_lop_tc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbID_lop_tc As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Label1 As Label
    Friend WithEvents txtHo_ten As TextBox
    Friend WithEvents txtNoi_dung As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label4 As Label
    Friend WithEvents dtpTu_ngay As DateTimePicker
    Friend WithEvents dtpDen_ngay As DateTimePicker
    Friend WithEvents Label5 As Label
End Class
