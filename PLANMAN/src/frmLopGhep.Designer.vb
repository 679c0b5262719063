<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLopGhep
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.txtTen_lop_ghep = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdViewLop = New System.Windows.Forms.DataGridView()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSo_sv = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSo_tiet_tuan = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbTu_tuan = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbID_phong = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbID_cb = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbCa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSo_tiet = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTen_mon = New System.Windows.Forms.TextBox()
        Me.cmbDen_tuan = New System.Windows.Forms.ComboBox()
        Me.optBo_mon = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtSo_lop_HocPhan = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(567, 25)
        Me.ToolStrip.TabIndex = 55
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'txtTen_lop_ghep
        '
        Me.txtTen_lop_ghep.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_lop_ghep.Location = New System.Drawing.Point(113, 38)
        Me.txtTen_lop_ghep.MaxLength = 20
        Me.txtTen_lop_ghep.Name = "txtTen_lop_ghep"
        Me.txtTen_lop_ghep.Size = New System.Drawing.Size(209, 23)
        Me.txtTen_lop_ghep.TabIndex = 57
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(9, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 24)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Tên lớp gép:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(9, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 24)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "Học phần:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.grdViewLop)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 97)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(499, 181)
        Me.GroupBox2.TabIndex = 61
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Danh sách lớp gép"
        '
        'grdViewLop
        '
        Me.grdViewLop.AllowUserToAddRows = False
        Me.grdViewLop.AllowUserToDeleteRows = False
        Me.grdViewLop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewLop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewLop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_lop, Me.So_sv})
        Me.grdViewLop.Location = New System.Drawing.Point(8, 22)
        Me.grdViewLop.Name = "grdViewLop"
        Me.grdViewLop.RowHeadersVisible = False
        Me.grdViewLop.Size = New System.Drawing.Size(485, 153)
        Me.grdViewLop.TabIndex = 58
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        Me.Ten_lop.HeaderText = "Tên lớp"
        Me.Ten_lop.MinimumWidth = 150
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        Me.Ten_lop.Width = 300
        '
        'So_sv
        '
        Me.So_sv.DataPropertyName = "So_sv"
        Me.So_sv.HeaderText = "Số sv"
        Me.So_sv.MinimumWidth = 100
        Me.So_sv.Name = "So_sv"
        Me.So_sv.ReadOnly = True
        '
        'txtSo_sv
        '
        Me.txtSo_sv.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_sv.Enabled = False
        Me.txtSo_sv.Location = New System.Drawing.Point(445, 286)
        Me.txtSo_sv.MaxLength = 20
        Me.txtSo_sv.Name = "txtSo_sv"
        Me.txtSo_sv.Size = New System.Drawing.Size(67, 23)
        Me.txtSo_sv.TabIndex = 63
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(370, 285)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 24)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Số SV:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_tiet_tuan
        '
        Me.txtSo_tiet_tuan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tiet_tuan.Location = New System.Drawing.Point(97, 285)
        Me.txtSo_tiet_tuan.MaxLength = 20
        Me.txtSo_tiet_tuan.Name = "txtSo_tiet_tuan"
        Me.txtSo_tiet_tuan.Size = New System.Drawing.Size(53, 23)
        Me.txtSo_tiet_tuan.TabIndex = 65
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(-3, 285)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 24)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "Số tiết/tuần:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTu_tuan
        '
        Me.cmbTu_tuan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbTu_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_tuan.Location = New System.Drawing.Point(97, 341)
        Me.cmbTu_tuan.Name = "cmbTu_tuan"
        Me.cmbTu_tuan.Size = New System.Drawing.Size(415, 24)
        Me.cmbTu_tuan.TabIndex = 67
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(26, 341)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 24)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Từ tuần:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(15, 371)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 24)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Đến tuần:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_phong
        '
        Me.cmbID_phong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_phong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_phong.Location = New System.Drawing.Point(97, 401)
        Me.cmbID_phong.Name = "cmbID_phong"
        Me.cmbID_phong.Size = New System.Drawing.Size(169, 24)
        Me.cmbID_phong.TabIndex = 71
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(0, 401)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 24)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "Phòng học:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_cb
        '
        Me.cmbID_cb.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbID_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_cb.Location = New System.Drawing.Point(354, 402)
        Me.cmbID_cb.Name = "cmbID_cb"
        Me.cmbID_cb.Size = New System.Drawing.Size(158, 24)
        Me.cmbID_cb.TabIndex = 73
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(272, 402)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 24)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "Giáo viên:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCa_hoc
        '
        Me.cmbCa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCa_hoc.Items.AddRange(New Object() {"Ca Sáng", "Ca Chiều", "Ca Tối"})
        Me.cmbCa_hoc.Location = New System.Drawing.Point(415, 37)
        Me.cmbCa_hoc.Name = "cmbCa_hoc"
        Me.cmbCa_hoc.Size = New System.Drawing.Size(97, 24)
        Me.cmbCa_hoc.TabIndex = 113
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(349, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 24)
        Me.Label12.TabIndex = 112
        Me.Label12.Text = "Ca học:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_tiet
        '
        Me.txtSo_tiet.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tiet.Enabled = False
        Me.txtSo_tiet.Location = New System.Drawing.Point(297, 284)
        Me.txtSo_tiet.MaxLength = 20
        Me.txtSo_tiet.Name = "txtSo_tiet"
        Me.txtSo_tiet.Size = New System.Drawing.Size(67, 23)
        Me.txtSo_tiet.TabIndex = 115
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(156, 284)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 24)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "Trong tổng số tiết:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTen_mon
        '
        Me.txtTen_mon.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_mon.Enabled = False
        Me.txtTen_mon.Location = New System.Drawing.Point(113, 68)
        Me.txtTen_mon.MaxLength = 20
        Me.txtTen_mon.Name = "txtTen_mon"
        Me.txtTen_mon.Size = New System.Drawing.Size(399, 23)
        Me.txtTen_mon.TabIndex = 116
        '
        'cmbDen_tuan
        '
        Me.cmbDen_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_tuan.FormattingEnabled = True
        Me.cmbDen_tuan.Location = New System.Drawing.Point(97, 371)
        Me.cmbDen_tuan.Name = "cmbDen_tuan"
        Me.cmbDen_tuan.Size = New System.Drawing.Size(414, 24)
        Me.cmbDen_tuan.TabIndex = 117
        '
        'optBo_mon
        '
        Me.optBo_mon.AutoSize = True
        Me.optBo_mon.BackColor = System.Drawing.Color.Transparent
        Me.optBo_mon.Checked = True
        Me.optBo_mon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optBo_mon.Location = New System.Drawing.Point(36, 432)
        Me.optBo_mon.Name = "optBo_mon"
        Me.optBo_mon.Size = New System.Drawing.Size(230, 20)
        Me.optBo_mon.TabIndex = 118
        Me.optBo_mon.Text = "Hiển thị phòng theo đơn vị Khoa"
        Me.optBo_mon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optBo_mon.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(285, 432)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(282, 20)
        Me.CheckBox1.TabIndex = 119
        Me.CheckBox1.Text = "Chỉ Hiển thị Giảng viên đã gán theo Môn"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'txtSo_lop_HocPhan
        '
        Me.txtSo_lop_HocPhan.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_lop_HocPhan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSo_lop_HocPhan.Location = New System.Drawing.Point(297, 312)
        Me.txtSo_lop_HocPhan.MaxLength = 20
        Me.txtSo_lop_HocPhan.Name = "txtSo_lop_HocPhan"
        Me.txtSo_lop_HocPhan.Size = New System.Drawing.Size(67, 22)
        Me.txtSo_lop_HocPhan.TabIndex = 121
        Me.txtSo_lop_HocPhan.Text = "1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(36, 312)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(255, 24)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "Số lớp Học phần tạo ra khi ghép:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmLopGhep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 456)
        Me.Controls.Add(Me.txtSo_lop_HocPhan)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.optBo_mon)
        Me.Controls.Add(Me.cmbDen_tuan)
        Me.Controls.Add(Me.txtSo_tiet)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTen_mon)
        Me.Controls.Add(Me.cmbCa_hoc)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbID_phong)
        Me.Controls.Add(Me.cmbID_cb)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbTu_tuan)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtSo_tiet_tuan)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTen_lop_ghep)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLopGhep"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLopGhep"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTen_lop_ghep As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdViewLop As System.Windows.Forms.DataGridView
    Friend WithEvents txtSo_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tiet_tuan As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbTu_tuan As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbID_phong As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbID_cb As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbCa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tiet As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTen_mon As System.Windows.Forms.TextBox
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbDen_tuan As System.Windows.Forms.ComboBox
    Friend WithEvents optBo_mon As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSo_lop_HocPhan As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
