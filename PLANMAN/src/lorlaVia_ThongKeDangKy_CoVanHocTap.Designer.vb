<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThongKeDangKy_CoVanHocTap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ThongKeDangKy_CoVanHocTap))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdThongKe = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuCovanPheduyet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSinhvienDaPheduyet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSinhvienKhongduocPheduyet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSinhvienChuaPheduyet = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_da = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_Chua = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_khong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.trvLop = New PLANMAN.TreeViewLopHanhChinhWithCheckbox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdThongKe, Me.cmdExportExcel, Me.ToolStripDropDownButton1, Me.cmdClose})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(792, 25)
        Me.ToolStrip.TabIndex = 93
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdThongKe
        '
        Me.cmdThongKe.BackColor = System.Drawing.Color.Transparent
        Me.cmdThongKe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCovanPheduyet, Me.mnuSinhvienDaPheduyet, Me.mnuSinhvienKhongduocPheduyet, Me.mnuSinhvienChuaPheduyet})
        Me.cmdThongKe.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdThongKe.Image = My.Resources.Resources.ThongKe
        Me.cmdThongKe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdThongKe.Name = "cmdThongKe"
        Me.cmdThongKe.Size = New System.Drawing.Size(97, 22)
        Me.cmdThongKe.Text = "Thống kê"
        '
        'mnuCovanPheduyet
        '
        Me.mnuCovanPheduyet.Name = "mnuCovanPheduyet"
        Me.mnuCovanPheduyet.Size = New System.Drawing.Size(362, 22)
        Me.mnuCovanPheduyet.Tag = "1"
        Me.mnuCovanPheduyet.Text = "Số liệu cố vấn học tập phê duyệt"
        '
        'mnuSinhvienDaPheduyet
        '
        Me.mnuSinhvienDaPheduyet.Name = "mnuSinhvienDaPheduyet"
        Me.mnuSinhvienDaPheduyet.Size = New System.Drawing.Size(362, 22)
        Me.mnuSinhvienDaPheduyet.Tag = "2"
        Me.mnuSinhvienDaPheduyet.Text = "Danh sách sinh viên đã phê duyệt"
        '
        'mnuSinhvienKhongduocPheduyet
        '
        Me.mnuSinhvienKhongduocPheduyet.Name = "mnuSinhvienKhongduocPheduyet"
        Me.mnuSinhvienKhongduocPheduyet.Size = New System.Drawing.Size(362, 22)
        Me.mnuSinhvienKhongduocPheduyet.Tag = "3"
        Me.mnuSinhvienKhongduocPheduyet.Text = "Danh sách sinh viên không được phê duyệt"
        '
        'mnuSinhvienChuaPheduyet
        '
        Me.mnuSinhvienChuaPheduyet.Name = "mnuSinhvienChuaPheduyet"
        Me.mnuSinhvienChuaPheduyet.Size = New System.Drawing.Size(362, 22)
        Me.mnuSinhvienChuaPheduyet.Tag = "4"
        Me.mnuSinhvienChuaPheduyet.Text = "Danh sách sinh viên chưa được phê duyệt"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.Excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(110, 22)
        Me.cmdExportExcel.Text = "Xuất ra Excel"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_da, Me.cmdPrint_Chua, Me.cmdPrint_khong})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.Print
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(103, 22)
        Me.ToolStripDropDownButton1.Text = "In báo cáo"
        '
        'cmdPrint_da
        '
        Me.cmdPrint_da.Image = My.Resources.Resources.Print
        Me.cmdPrint_da.Name = "cmdPrint_da"
        Me.cmdPrint_da.Size = New System.Drawing.Size(292, 22)
        Me.cmdPrint_da.Text = "Sinh viên đã phê duyệt"
        '
        'cmdPrint_Chua
        '
        Me.cmdPrint_Chua.Image = My.Resources.Resources.Print
        Me.cmdPrint_Chua.Name = "cmdPrint_Chua"
        Me.cmdPrint_Chua.Size = New System.Drawing.Size(292, 22)
        Me.cmdPrint_Chua.Text = "Sinh viên chưa phê duyệt"
        '
        'cmdPrint_khong
        '
        Me.cmdPrint_khong.Image = My.Resources.Resources.Print
        Me.cmdPrint_khong.Name = "cmdPrint_khong"
        Me.cmdPrint_khong.Size = New System.Drawing.Size(292, 22)
        Me.cmdPrint_khong.Text = "Sinh viên không được phê duyệt"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fg.Cols.Count = 10
        Me.fg.Cols.DefaultSize = 95
        Me.fg.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fg.Location = New System.Drawing.Point(271, 58)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Size = New System.Drawing.Size(521, 509)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fg.Styles"))
        Me.fg.TabIndex = 94
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Location = New System.Drawing.Point(201, 28)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(133, 24)
        Me.cmbNam_hoc.TabIndex = 103
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(125, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 24)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Năm học:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Location = New System.Drawing.Point(59, 28)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(61, 24)
        Me.cmbHoc_ky.TabIndex = 101
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(3, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 24)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Học kỳ:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'trvLop
        '
        Me.trvLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.trvLop.BackColor = System.Drawing.Color.Transparent
        Me.trvLop.dtLop = Nothing
        Me.trvLop.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.trvLop.Location = New System.Drawing.Point(6, 58)
        Me.trvLop.Name = "trvLop"
        Me.trvLop.Size = New System.Drawing.Size(264, 508)
        Me.trvLop.TabIndex = 105
        '
        'lorlaVia_ThongkeCovanHoctap
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.trvLop)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Name = "lorlaVia_ThongkeCovanHoctap"
        Me.Text = "Thống kê cố vấn học tập"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdThongKe As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuCovanPheduyet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSinhvienDaPheduyet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSinhvienKhongduocPheduyet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmbNam_hoc As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbHoc_ky As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents trvLop As TreeViewLopHanhChinhWithCheckbox
    Friend WithEvents mnuSinhvienChuaPheduyet As ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_da As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_Chua As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_khong As System.Windows.Forms.ToolStripMenuItem
End Class
