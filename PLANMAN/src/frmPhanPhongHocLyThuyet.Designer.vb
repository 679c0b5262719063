<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhanPhongHocLyThuyet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhanPhongHocLyThuyet))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdPhanphongTuDong = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.fgLop = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgPhongHoc = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cmbID_nha = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbID_co_so = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbCa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.optBo_mon = New System.Windows.Forms.CheckBox()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbID_co_so_ = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.fgLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgPhongHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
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
        Me.ToolStrip1.Size = New System.Drawing.Size(1089, 25)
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
        'fgLop
        '
        Me.fgLop.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgLop.AllowEditing = False
        Me.fgLop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgLop.Cols = New C1.Win.C1FlexGrid.ColumnCollection(4, 1, 0, 0, 0, 85, "0{Width:25;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgLop.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgLop.Location = New System.Drawing.Point(0, 93)
        Me.fgLop.Name = "fgLop"
        Me.fgLop.Rows.Count = 20
        Me.fgLop.Size = New System.Drawing.Size(650, 417)
        Me.fgLop.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgLop.Styles"))
        Me.fgLop.TabIndex = 80
        '
        'fgPhongHoc
        '
        Me.fgPhongHoc.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPhongHoc.AllowEditing = False
        Me.fgPhongHoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgPhongHoc.Cols = New C1.Win.C1FlexGrid.ColumnCollection(3, 1, 0, 0, 0, 85, "0{Width:25;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgPhongHoc.Location = New System.Drawing.Point(7, 93)
        Me.fgPhongHoc.Name = "fgPhongHoc"
        Me.fgPhongHoc.Rows.Count = 20
        Me.fgPhongHoc.Size = New System.Drawing.Size(418, 417)
        Me.fgPhongHoc.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgPhongHoc.Styles"))
        Me.fgPhongHoc.TabIndex = 81
        '
        'cmbID_nha
        '
        Me.cmbID_nha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_nha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nha.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_nha.Location = New System.Drawing.Point(83, 36)
        Me.cmbID_nha.Name = "cmbID_nha"
        Me.cmbID_nha.Size = New System.Drawing.Size(342, 24)
        Me.cmbID_nha.TabIndex = 85
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(7, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 24)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "Toà nhà:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_co_so
        '
        Me.cmbID_co_so.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_co_so.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_co_so.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_co_so.Location = New System.Drawing.Point(83, 9)
        Me.cmbID_co_so.Name = "cmbID_co_so"
        Me.cmbID_co_so.Size = New System.Drawing.Size(342, 24)
        Me.cmbID_co_so.TabIndex = 87
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(3, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 24)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "Cơ sở:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCa_hoc
        '
        Me.cmbCa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCa_hoc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbCa_hoc.Items.AddRange(New Object() {"Ca Sáng", "Ca Chiều", "Ca Tối"})
        Me.cmbCa_hoc.Location = New System.Drawing.Point(66, 63)
        Me.cmbCa_hoc.Name = "cmbCa_hoc"
        Me.cmbCa_hoc.Size = New System.Drawing.Size(145, 24)
        Me.cmbCa_hoc.TabIndex = 91
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(3, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 24)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "Ca học:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_khoa.Location = New System.Drawing.Point(66, 36)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(145, 24)
        Me.cmbID_khoa.TabIndex = 97
        '
        'cmbID_he
        '
        Me.cmbID_he.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_he.Location = New System.Drawing.Point(273, 9)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(377, 24)
        Me.cmbID_he.TabIndex = 94
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "Khoa:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(231, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 24)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "Hệ:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(222, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 24)
        Me.Label7.TabIndex = 92
        Me.Label7.Text = "Khoá:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(273, 36)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(377, 24)
        Me.cmbKhoa_hoc.TabIndex = 95
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(12, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 24)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "Tổng số lớp:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTongSoLop
        '
        Me.lblTongSoLop.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSoLop.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTongSoLop.Location = New System.Drawing.Point(108, 26)
        Me.lblTongSoLop.Name = "lblTongSoLop"
        Me.lblTongSoLop.Size = New System.Drawing.Size(36, 24)
        Me.lblTongSoLop.TabIndex = 99
        Me.lblTongSoLop.Text = "0"
        Me.lblTongSoLop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTongSoLopDaPhanPhong
        '
        Me.lblTongSoLopDaPhanPhong.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSoLopDaPhanPhong.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTongSoLopDaPhanPhong.Location = New System.Drawing.Point(335, 25)
        Me.lblTongSoLopDaPhanPhong.Name = "lblTongSoLopDaPhanPhong"
        Me.lblTongSoLopDaPhanPhong.Size = New System.Drawing.Size(36, 24)
        Me.lblTongSoLopDaPhanPhong.TabIndex = 101
        Me.lblTongSoLopDaPhanPhong.Text = "0"
        Me.lblTongSoLopDaPhanPhong.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(128, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(201, 24)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "Tổng số lớp đã phân phòng:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTongSoPhongDaPhanLop
        '
        Me.lblTongSoPhongDaPhanLop.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSoPhongDaPhanLop.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTongSoPhongDaPhanLop.Location = New System.Drawing.Point(871, 26)
        Me.lblTongSoPhongDaPhanLop.Name = "lblTongSoPhongDaPhanLop"
        Me.lblTongSoPhongDaPhanLop.Size = New System.Drawing.Size(36, 24)
        Me.lblTongSoPhongDaPhanLop.TabIndex = 105
        Me.lblTongSoPhongDaPhanLop.Text = "0"
        Me.lblTongSoPhongDaPhanLop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(664, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(201, 24)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Tổng số phòng đã phân lớp:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTongSoPhong
        '
        Me.lblTongSoPhong.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSoPhong.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTongSoPhong.Location = New System.Drawing.Point(488, 25)
        Me.lblTongSoPhong.Name = "lblTongSoPhong"
        Me.lblTongSoPhong.Size = New System.Drawing.Size(36, 24)
        Me.lblTongSoPhong.TabIndex = 103
        Me.lblTongSoPhong.Text = "0"
        Me.lblTongSoPhong.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(368, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(114, 24)
        Me.Label14.TabIndex = 102
        Me.Label14.Text = "Tổng số phòng:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optBo_mon
        '
        Me.optBo_mon.AutoSize = True
        Me.optBo_mon.BackColor = System.Drawing.Color.Transparent
        Me.optBo_mon.Checked = True
        Me.optBo_mon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optBo_mon.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.optBo_mon.Location = New System.Drawing.Point(6, 67)
        Me.optBo_mon.Name = "optBo_mon"
        Me.optBo_mon.Size = New System.Drawing.Size(230, 20)
        Me.optBo_mon.TabIndex = 111
        Me.optBo_mon.Text = "Hiển thị phòng theo đơn vị Khoa"
        Me.optBo_mon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optBo_mon.UseVisualStyleBackColor = False
        Me.optBo_mon.Visible = False
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 53)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.fgLop)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.cmbCa_hoc)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.cmbID_co_so_)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.cmbID_he)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.cmbID_khoa)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.cmbKhoa_hoc)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.cmbID_co_so)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.optBo_mon)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.cmbID_nha)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.fgPhongHoc)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1089, 513)
        Me.SplitContainerControl1.SplitterPosition = 656
        Me.SplitContainerControl1.TabIndex = 112
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.Location = New System.Drawing.Point(4, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 24)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "Cơ sở:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_co_so_
        '
        Me.cmbID_co_so_.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_co_so_.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbID_co_so_.Location = New System.Drawing.Point(66, 9)
        Me.cmbID_co_so_.Name = "cmbID_co_so_"
        Me.cmbID_co_so_.Size = New System.Drawing.Size(145, 24)
        Me.cmbID_co_so_.TabIndex = 87
        '
        'frmPhanPhongHocLyThuyet
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1089, 566)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.lblTongSoPhongDaPhanLop)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblTongSoPhong)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblTongSoLopDaPhanPhong)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblTongSoLop)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.KeyPreview = True
        Me.Name = "frmPhanPhongHocLyThuyet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPhanPhongHoc"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.fgLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgPhongHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents fgLop As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgPhongHoc As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmbID_nha As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbID_co_so As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbCa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Public WithEvents cmdPhanphongTuDong As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTongSoLop As System.Windows.Forms.Label
    Friend WithEvents lblTongSoLopDaPhanPhong As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblTongSoPhongDaPhanLop As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblTongSoPhong As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents optBo_mon As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents cmbID_co_so_ As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
