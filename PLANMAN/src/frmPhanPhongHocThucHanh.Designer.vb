<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhanPhongHocThucHanh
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhanPhongHocThucHanh))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdPhanphongTuDong = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.fgTop = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgPhongHoc = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cmbID_nha = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbID_co_so = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbCa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTongSoLop = New System.Windows.Forms.Label()
        Me.lblTongSoLopDaPhanPhong = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblTongSoPhongDaPhanLop = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblTongSoPhong = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.optBo_mon = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.fgTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdPhanphongTuDong, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(792, 25)
        Me.ToolStrip1.TabIndex = 57
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'cmdPhanphongTuDong
        '
        Me.cmdPhanphongTuDong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdPhanphongTuDong.Image = My.Resources.Resources.Import
        Me.cmdPhanphongTuDong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPhanphongTuDong.Name = "cmdPhanphongTuDong"
        Me.cmdPhanphongTuDong.Size = New System.Drawing.Size(158, 22)
        Me.cmdPhanphongTuDong.Text = "Phân phòng tự động"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'fgTop
        '
        Me.fgTop.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgTop.AllowEditing = False
        Me.fgTop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgTop.Cols = New C1.Win.C1FlexGrid.ColumnCollection(4, 1, 0, 0, 0, 95, "0{Width:25;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgTop.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgTop.Location = New System.Drawing.Point(0, 86)
        Me.fgTop.Name = "fgTop"
        Me.fgTop.Rows.Count = 20
        Me.fgTop.Size = New System.Drawing.Size(277, 480)
        Me.fgTop.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgTop.Styles"))
        Me.fgTop.TabIndex = 80
        '
        'fgPhongHoc
        '
        Me.fgPhongHoc.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPhongHoc.AllowEditing = False
        Me.fgPhongHoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgPhongHoc.Cols = New C1.Win.C1FlexGrid.ColumnCollection(3, 1, 0, 0, 0, 95, "0{Width:25;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgPhongHoc.Location = New System.Drawing.Point(283, 86)
        Me.fgPhongHoc.Name = "fgPhongHoc"
        Me.fgPhongHoc.Rows.Count = 20
        Me.fgPhongHoc.Size = New System.Drawing.Size(509, 484)
        Me.fgPhongHoc.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgPhongHoc.Styles"))
        Me.fgPhongHoc.TabIndex = 81
        '
        'cmbID_nha
        '
        Me.cmbID_nha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_nha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nha.Location = New System.Drawing.Point(710, 29)
        Me.cmbID_nha.Name = "cmbID_nha"
        Me.cmbID_nha.Size = New System.Drawing.Size(76, 24)
        Me.cmbID_nha.TabIndex = 85
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(634, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 24)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "Toà nhà:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_co_so
        '
        Me.cmbID_co_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_co_so.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_co_so.Location = New System.Drawing.Point(482, 29)
        Me.cmbID_co_so.Name = "cmbID_co_so"
        Me.cmbID_co_so.Size = New System.Drawing.Size(149, 24)
        Me.cmbID_co_so.TabIndex = 87
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(402, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 24)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "Cơ sở:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCa_hoc
        '
        Me.cmbCa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCa_hoc.Items.AddRange(New Object() {"Ca Sáng", "Ca Chiều", "Ca Tối"})
        Me.cmbCa_hoc.Location = New System.Drawing.Point(315, 32)
        Me.cmbCa_hoc.Name = "cmbCa_hoc"
        Me.cmbCa_hoc.Size = New System.Drawing.Size(59, 24)
        Me.cmbCa_hoc.TabIndex = 91
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(252, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 24)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "Ca học:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbID_he.Location = New System.Drawing.Point(422, 31)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(105, 24)
        Me.cmbID_he.TabIndex = 94
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(380, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 24)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "Hệ:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(533, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 24)
        Me.Label7.TabIndex = 92
        Me.Label7.Text = "Khoá:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(584, 29)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(49, 24)
        Me.cmbKhoa_hoc.TabIndex = 95
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(0, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 24)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "Tổng số lớp, Nhóm:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTongSoLop
        '
        Me.lblTongSoLop.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSoLop.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTongSoLop.Location = New System.Drawing.Point(132, 59)
        Me.lblTongSoLop.Name = "lblTongSoLop"
        Me.lblTongSoLop.Size = New System.Drawing.Size(36, 24)
        Me.lblTongSoLop.TabIndex = 99
        Me.lblTongSoLop.Text = "0"
        Me.lblTongSoLop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTongSoLopDaPhanPhong
        '
        Me.lblTongSoLopDaPhanPhong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTongSoLopDaPhanPhong.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSoLopDaPhanPhong.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTongSoLopDaPhanPhong.Location = New System.Drawing.Point(241, 59)
        Me.lblTongSoLopDaPhanPhong.Name = "lblTongSoLopDaPhanPhong"
        Me.lblTongSoLopDaPhanPhong.Size = New System.Drawing.Size(36, 24)
        Me.lblTongSoLopDaPhanPhong.TabIndex = 101
        Me.lblTongSoLopDaPhanPhong.Text = "0"
        Me.lblTongSoLopDaPhanPhong.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(1, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(234, 24)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "Tổng số lớp, Nhóm đã phân phòng:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTongSoPhongDaPhanLop
        '
        Me.lblTongSoPhongDaPhanLop.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSoPhongDaPhanLop.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTongSoPhongDaPhanLop.Location = New System.Drawing.Point(990, 59)
        Me.lblTongSoPhongDaPhanLop.Name = "lblTongSoPhongDaPhanLop"
        Me.lblTongSoPhongDaPhanLop.Size = New System.Drawing.Size(36, 24)
        Me.lblTongSoPhongDaPhanLop.TabIndex = 105
        Me.lblTongSoPhongDaPhanLop.Text = "0"
        Me.lblTongSoPhongDaPhanLop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(783, 59)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(201, 24)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Tổng số phòng đã phân lớp:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTongSoPhong
        '
        Me.lblTongSoPhong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTongSoPhong.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSoPhong.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTongSoPhong.Location = New System.Drawing.Point(394, 59)
        Me.lblTongSoPhong.Name = "lblTongSoPhong"
        Me.lblTongSoPhong.Size = New System.Drawing.Size(36, 24)
        Me.lblTongSoPhong.TabIndex = 103
        Me.lblTongSoPhong.Text = "0"
        Me.lblTongSoPhong.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(274, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(114, 24)
        Me.Label14.TabIndex = 102
        Me.Label14.Text = "Tổng số phòng:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Items.AddRange(New Object() {"1", "2"})
        Me.cmbHoc_ky.Location = New System.Drawing.Point(58, 33)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(36, 24)
        Me.cmbHoc_ky.TabIndex = 109
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(-3, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 24)
        Me.Label2.TabIndex = 108
        Me.Label2.Text = "Học kỳ:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Items.AddRange(New Object() {"1", "2"})
        Me.cmbNam_hoc.Location = New System.Drawing.Point(168, 33)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(78, 24)
        Me.cmbNam_hoc.TabIndex = 107
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(98, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 24)
        Me.Label8.TabIndex = 106
        Me.Label8.Text = "Năm học:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optBo_mon
        '
        Me.optBo_mon.AutoSize = True
        Me.optBo_mon.BackColor = System.Drawing.Color.Transparent
        Me.optBo_mon.Checked = True
        Me.optBo_mon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optBo_mon.Location = New System.Drawing.Point(509, 1)
        Me.optBo_mon.Name = "optBo_mon"
        Me.optBo_mon.Size = New System.Drawing.Size(193, 20)
        Me.optBo_mon.TabIndex = 110
        Me.optBo_mon.Text = "Hiển thị phòng theo đơn vị"
        Me.optBo_mon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optBo_mon.UseVisualStyleBackColor = False
        Me.optBo_mon.Visible = False
        '
        'frmPhanPhongHocThucHanh
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.optBo_mon)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblTongSoPhongDaPhanLop)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblTongSoPhong)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblTongSoLopDaPhanPhong)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblTongSoLop)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbKhoa_hoc)
        Me.Controls.Add(Me.cmbCa_hoc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbID_co_so)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbID_nha)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.fgPhongHoc)
        Me.Controls.Add(Me.fgTop)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.KeyPreview = True
        Me.Name = "frmPhanPhongHocThucHanh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPhanPhongHoc"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.fgTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents fgTop As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgPhongHoc As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmbID_nha As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbID_co_so As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbCa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Public WithEvents cmdPhanphongTuDong As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTongSoLop As System.Windows.Forms.Label
    Friend WithEvents lblTongSoLopDaPhanPhong As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblTongSoPhongDaPhanLop As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lblTongSoPhong As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents cmbHoc_ky As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbNam_hoc As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents optBo_mon As CheckBox
End Class
