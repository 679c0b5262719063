<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_XepThoiKhoaBieu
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_XepThoiKhoaBieu))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.fgLopTC = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ctmXepTKB = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnTaoSK = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGanGV = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbID_khoa_khac = New System.Windows.Forms.ComboBox()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.lbTen_lop = New System.Windows.Forms.Label()
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.cmbNhom_nganh = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.fgLopTC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmXepTKB.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(1212, 25)
        Me.ToolStrip1.TabIndex = 57
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.Save
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripButton1.Text = "Cập nhật gán giảng viên"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'fgLopTC
        '
        Me.fgLopTC.AllowEditing = False
        Me.fgLopTC.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fgLopTC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgLopTC.Cols = New C1.Win.C1FlexGrid.ColumnCollection(3, 1, 0, 0, 0, 95, "0{Width:25;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgLopTC.ContextMenuStrip = Me.ctmXepTKB
        Me.fgLopTC.Location = New System.Drawing.Point(723, 0)
        Me.fgLopTC.Name = "fgLopTC"
        Me.fgLopTC.Rows.Count = 20
        Me.fgLopTC.Size = New System.Drawing.Size(488, 97)
        Me.fgLopTC.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgLopTC.Styles"))
        Me.fgLopTC.TabIndex = 81
        '
        'ctmXepTKB
        '
        Me.ctmXepTKB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTaoSK, Me.cmdGanGV})
        Me.ctmXepTKB.Name = "ctmXepTKB"
        Me.ctmXepTKB.Size = New System.Drawing.Size(237, 48)
        '
        'btnTaoSK
        '
        Me.btnTaoSK.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnTaoSK.Image = My.Resources.Resources.KeHoachVaTKB
        Me.btnTaoSK.Name = "btnTaoSK"
        Me.btnTaoSK.Size = New System.Drawing.Size(236, 22)
        Me.btnTaoSK.Text = "Tạo thêm cặp sự kiện"
        '
        'cmdGanGV
        '
        Me.cmdGanGV.Image = My.Resources.Resources.RaTruong
        Me.cmdGanGV.Name = "cmdGanGV"
        Me.cmdGanGV.Size = New System.Drawing.Size(236, 22)
        Me.cmdGanGV.Text = "Gán giáo viên khác vào sự kiện"
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.Location = New System.Drawing.Point(177, 12)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(313, 24)
        Me.cmbID_khoa.TabIndex = 85
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(1, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "Khoa quản lý học phần:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbID_khoa_khac
        '
        Me.cmbID_khoa_khac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbID_khoa_khac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa_khac.Location = New System.Drawing.Point(934, 15)
        Me.cmbID_khoa_khac.Name = "cmbID_khoa_khac"
        Me.cmbID_khoa_khac.Size = New System.Drawing.Size(277, 24)
        Me.cmbID_khoa_khac.TabIndex = 87
        Me.cmbID_khoa_khac.Visible = False
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictRows
        Me.fg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fg.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromTop
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.Cols = New C1.Win.C1FlexGrid.ColumnCollection(10, 1, 0, 0, 0, 85, "")
        Me.fg.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fg.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.fg.Location = New System.Drawing.Point(-1, 99)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 0
        Me.fg.Rows.Fixed = 0
        Me.fg.Size = New System.Drawing.Size(1212, 344)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fg.Styles"))
        Me.fg.TabIndex = 88
        '
        'lbTen_lop
        '
        Me.lbTen_lop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbTen_lop.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lbTen_lop.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.lbTen_lop.Location = New System.Drawing.Point(174, 69)
        Me.lbTen_lop.Name = "lbTen_lop"
        Me.lbTen_lop.Size = New System.Drawing.Size(496, 27)
        Me.lbTen_lop.TabIndex = 86
        Me.lbTen_lop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picLock
        '
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"), System.Drawing.Image)
        Me.picLock.Location = New System.Drawing.Point(601, 218)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(10, 9)
        Me.picLock.TabIndex = 90
        Me.picLock.TabStop = False
        Me.picLock.Visible = False
        '
        'cmbNhom_nganh
        '
        Me.cmbNhom_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNhom_nganh.Location = New System.Drawing.Point(177, 42)
        Me.cmbNhom_nganh.Name = "cmbNhom_nganh"
        Me.cmbNhom_nganh.Size = New System.Drawing.Size(166, 24)
        Me.cmbNhom_nganh.TabIndex = 92
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(125, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 20)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Nhóm:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lorlaVia_XepThoiKhoaBieu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1212, 444)
        Me.Controls.Add(Me.cmbNhom_nganh)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.cmbID_khoa)
        Me.Controls.Add(Me.lbTen_lop)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.fgLopTC)
        Me.Controls.Add(Me.cmbID_khoa_khac)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.KeyPreview = True
        Me.Name = "lorlaVia_XepThoiKhoaBieu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xếp thời khóa biểu tín chỉ"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.fgLopTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmXepTKB.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents fgLopTC As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbID_khoa_khac As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lbTen_lop As System.Windows.Forms.Label
    Friend WithEvents ctmXepTKB As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnTaoSK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents cmbNhom_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdGanGV As System.Windows.Forms.ToolStripMenuItem
End Class
