<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_Xem_LichGiang_TuanThu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_Xem_LichGiang_TuanThu))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbNamHoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbTu_tuan = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.btnExcell = New System.Windows.Forms.ToolStripButton()
        Me.btnLoad_data = New System.Windows.Forms.ToolStripButton()
        Me.grdDanhSachLop = New System.Windows.Forms.DataGridView()
        Me.cmbThu = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblNgay = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbDen_tuan = New System.Windows.Forms.ComboBox()
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTu_tuan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colThu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tu_tiet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tiet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_phong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_bai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hinh_thuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(61, 28)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(78, 21)
        Me.cmbNamHoc.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Năm học:"
        '
        'cmbTu_tuan
        '
        Me.cmbTu_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTu_tuan.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbTu_tuan.FormattingEnabled = True
        Me.cmbTu_tuan.Location = New System.Drawing.Point(61, 55)
        Me.cmbTu_tuan.Name = "cmbTu_tuan"
        Me.cmbTu_tuan.Size = New System.Drawing.Size(78, 21)
        Me.cmbTu_tuan.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Từ tuần:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(188, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(803, 25)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "XEM LỊCH GIẢNG CHI TIẾT"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbID_khoa.FormattingEnabled = True
        Me.cmbID_khoa.Location = New System.Drawing.Point(375, 25)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(336, 21)
        Me.cmbID_khoa.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(313, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Tên khoa:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnThoat, Me.btnExcell, Me.btnLoad_data})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(1297, 25)
        Me.ToolStrip1.TabIndex = 129
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnThoat
        '
        Me.btnThoat.Image = CType(resources.GetObject("btnThoat.Image"), System.Drawing.Image)
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(57, 22)
        Me.btnThoat.Text = "Thoát"
        Me.btnThoat.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnExcell
        '
        Me.btnExcell.Image = My.Resources.Resources.Excel
        Me.btnExcell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcell.Name = "btnExcell"
        Me.btnExcell.Size = New System.Drawing.Size(84, 22)
        Me.btnExcell.Text = "Xuất excell"
        Me.btnExcell.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnLoad_data
        '
        Me.btnLoad_data.Image = My.Resources.Resources.Search
        Me.btnLoad_data.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLoad_data.Name = "btnLoad_data"
        Me.btnLoad_data.Size = New System.Drawing.Size(108, 22)
        Me.btnLoad_data.Text = "Hiển thị dữ liệu"
        Me.btnLoad_data.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'grdDanhSachLop
        '
        Me.grdDanhSachLop.AllowUserToAddRows = False
        Me.grdDanhSachLop.AllowUserToDeleteRows = False
        Me.grdDanhSachLop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDanhSachLop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachLop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDanhSachLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_khoa, Me.Ten_mon, Me.Ten_lop_hp, Me.Ho_ten1, Me.Ho_ten2, Me.Ho_ten3, Me.colTu_tuan, Me.colThu, Me.Tu_tiet, Me.So_tiet, Me.So_phong, Me.Ten_bai, Me.Hinh_thuc})
        Me.grdDanhSachLop.Location = New System.Drawing.Point(1, 82)
        Me.grdDanhSachLop.Name = "grdDanhSachLop"
        Me.grdDanhSachLop.ReadOnly = True
        Me.grdDanhSachLop.Size = New System.Drawing.Size(1293, 450)
        Me.grdDanhSachLop.TabIndex = 130
        '
        'cmbThu
        '
        Me.cmbThu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbThu.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbThu.FormattingEnabled = True
        Me.cmbThu.Items.AddRange(New Object() {"2", "3", "4", "5", "6", "7", "CN", "ALL"})
        Me.cmbThu.Location = New System.Drawing.Point(209, 28)
        Me.cmbThu.Name = "cmbThu"
        Me.cmbThu.Size = New System.Drawing.Size(78, 21)
        Me.cmbThu.TabIndex = 132
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(175, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 15)
        Me.Label3.TabIndex = 131
        Me.Label3.Text = "Thứ:"
        '
        'lblNgay
        '
        Me.lblNgay.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblNgay.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNgay.Location = New System.Drawing.Point(375, 55)
        Me.lblNgay.Name = "lblNgay"
        Me.lblNgay.Size = New System.Drawing.Size(336, 21)
        Me.lblNgay.TabIndex = 133
        Me.lblNgay.Text = "(từ ngày - đến ngày)"
        Me.lblNgay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(148, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 15)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Đến tuần:"
        '
        'cmbDen_tuan
        '
        Me.cmbDen_tuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDen_tuan.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmbDen_tuan.FormattingEnabled = True
        Me.cmbDen_tuan.Location = New System.Drawing.Point(209, 55)
        Me.cmbDen_tuan.Name = "cmbDen_tuan"
        Me.cmbDen_tuan.Size = New System.Drawing.Size(78, 21)
        Me.cmbDen_tuan.TabIndex = 16
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        Me.Ten_khoa.HeaderText = "Tên khoa"
        Me.Ten_khoa.MinimumWidth = 150
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        Me.Ten_khoa.Width = 150
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        Me.Ten_mon.HeaderText = "Tên học phần"
        Me.Ten_mon.MinimumWidth = 150
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        Me.Ten_mon.Width = 150
        '
        'Ten_lop_hp
        '
        Me.Ten_lop_hp.DataPropertyName = "Ten_lop_hp"
        Me.Ten_lop_hp.HeaderText = "Tên lớp tín chỉ"
        Me.Ten_lop_hp.MinimumWidth = 120
        Me.Ten_lop_hp.Name = "Ten_lop_hp"
        Me.Ten_lop_hp.ReadOnly = True
        Me.Ten_lop_hp.Width = 120
        '
        'Ho_ten1
        '
        Me.Ho_ten1.DataPropertyName = "Ho_ten1"
        Me.Ho_ten1.HeaderText = "Giảng viên1"
        Me.Ho_ten1.Name = "Ho_ten1"
        Me.Ho_ten1.ReadOnly = True
        Me.Ho_ten1.Width = 130
        '
        'Ho_ten2
        '
        Me.Ho_ten2.DataPropertyName = "Ho_ten2"
        Me.Ho_ten2.HeaderText = "Giảng viên2"
        Me.Ho_ten2.Name = "Ho_ten2"
        Me.Ho_ten2.ReadOnly = True
        Me.Ho_ten2.Width = 130
        '
        'Ho_ten3
        '
        Me.Ho_ten3.DataPropertyName = "Ho_ten3"
        Me.Ho_ten3.HeaderText = "Giảng viên3"
        Me.Ho_ten3.Name = "Ho_ten3"
        Me.Ho_ten3.ReadOnly = True
        Me.Ho_ten3.Width = 130
        '
        'colTu_tuan
        '
        Me.colTu_tuan.DataPropertyName = "Tuan_thu"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTu_tuan.DefaultCellStyle = DataGridViewCellStyle1
        Me.colTu_tuan.HeaderText = "Tuần thứ"
        Me.colTu_tuan.Name = "colTu_tuan"
        Me.colTu_tuan.ReadOnly = True
        Me.colTu_tuan.Width = 80
        '
        'colThu
        '
        Me.colThu.DataPropertyName = "Thu"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colThu.DefaultCellStyle = DataGridViewCellStyle2
        Me.colThu.HeaderText = "Thứ"
        Me.colThu.Name = "colThu"
        Me.colThu.ReadOnly = True
        Me.colThu.Width = 60
        '
        'Tu_tiet
        '
        Me.Tu_tiet.DataPropertyName = "Tu_tiet"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_tiet.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tu_tiet.HeaderText = "Từ tiết"
        Me.Tu_tiet.MinimumWidth = 70
        Me.Tu_tiet.Name = "Tu_tiet"
        Me.Tu_tiet.ReadOnly = True
        Me.Tu_tiet.Width = 70
        '
        'So_tiet
        '
        Me.So_tiet.DataPropertyName = "So_tiet"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tiet.DefaultCellStyle = DataGridViewCellStyle4
        Me.So_tiet.HeaderText = "Số tiết"
        Me.So_tiet.Name = "So_tiet"
        Me.So_tiet.ReadOnly = True
        Me.So_tiet.Width = 70
        '
        'So_phong
        '
        Me.So_phong.DataPropertyName = "So_phong"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_phong.DefaultCellStyle = DataGridViewCellStyle5
        Me.So_phong.HeaderText = "Số phòng"
        Me.So_phong.Name = "So_phong"
        Me.So_phong.ReadOnly = True
        Me.So_phong.Width = 90
        '
        'Ten_bai
        '
        Me.Ten_bai.DataPropertyName = "Ten_bai"
        Me.Ten_bai.HeaderText = "Tên bài"
        Me.Ten_bai.Name = "Ten_bai"
        Me.Ten_bai.ReadOnly = True
        '
        'Hinh_thuc
        '
        Me.Hinh_thuc.DataPropertyName = "Hinh_thuc"
        Me.Hinh_thuc.HeaderText = "Hình thức giảng"
        Me.Hinh_thuc.Name = "Hinh_thuc"
        Me.Hinh_thuc.ReadOnly = True
        Me.Hinh_thuc.Width = 150
        '
        'lorlaVia_Xem_LichGiang_TuanThu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1297, 535)
        Me.Controls.Add(Me.grdDanhSachLop)
        Me.Controls.Add(Me.cmbDen_tuan)
        Me.Controls.Add(Me.cmbTu_tuan)
        Me.Controls.Add(Me.cmbThu)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblNgay)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmbID_khoa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNamHoc)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "lorlaVia_Xem_LichGiang_TuanThu"
        Me.Text = "lorlaVia_Xem_LichGiang_TuanThu"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbNamHoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTu_tuan As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnThoat As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLoad_data As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdDanhSachLop As System.Windows.Forms.DataGridView
    Friend WithEvents cmbThu As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnExcell As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblNgay As System.Windows.Forms.Label
    Friend WithEvents Ten_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_hp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTu_tuan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colThu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_tiet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tiet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_phong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_bai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hinh_thuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbDen_tuan As System.Windows.Forms.ComboBox
End Class
