<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThongKeDangKy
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdThongKe = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuDangky = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDangkyHocphan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSinhvienChuaDangky = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSinhvienDangKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdThongKeDanhSach_BLTH = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.Print = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmddsLopHanhChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmddsHocPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmddsChuaDangKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmddsDaDangKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmddsDaDangKyBLTH = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSo_hoc_trinh = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.trvLop = New PLANMAN.TreeViewLopHanhChinhWithCheckbox()
        Me.luDot = New DevExpress.XtraEditors.LookUpEdit()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip.SuspendLayout()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdThongKe, Me.cmdExportExcel, Me.Print, Me.cmdClose})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1254, 25)
        Me.ToolStrip.TabIndex = 92
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdThongKe
        '
        Me.cmdThongKe.BackColor = System.Drawing.Color.Transparent
        Me.cmdThongKe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDangky, Me.mnuDangkyHocphan, Me.mnuSinhvienChuaDangky, Me.mnuSinhvienDangKy, Me.cmdThongKeDanhSach_BLTH})
        Me.cmdThongKe.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThongKe.Image = My.Resources.Resources.ThongKe
        Me.cmdThongKe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdThongKe.Name = "cmdThongKe"
        Me.cmdThongKe.Size = New System.Drawing.Size(88, 22)
        Me.cmdThongKe.Text = "Thống kê"
        '
        'mnuDangky
        '
        Me.mnuDangky.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDangky.Image = My.Resources.Resources.Import
        Me.mnuDangky.Name = "mnuDangky"
        Me.mnuDangky.Size = New System.Drawing.Size(362, 22)
        Me.mnuDangky.Text = "Thống kê số sinh viên đăng ký theo lớp hành chính"
        Me.mnuDangky.Visible = False
        '
        'mnuDangkyHocphan
        '
        Me.mnuDangkyHocphan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDangkyHocphan.Image = My.Resources.Resources.Import
        Me.mnuDangkyHocphan.Name = "mnuDangkyHocphan"
        Me.mnuDangkyHocphan.Size = New System.Drawing.Size(362, 22)
        Me.mnuDangkyHocphan.Text = "Thống kê số sinh viên đăng ký theo học phần"
        '
        'mnuSinhvienChuaDangky
        '
        Me.mnuSinhvienChuaDangky.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSinhvienChuaDangky.Image = My.Resources.Resources.Import
        Me.mnuSinhvienChuaDangky.Name = "mnuSinhvienChuaDangky"
        Me.mnuSinhvienChuaDangky.Size = New System.Drawing.Size(362, 22)
        Me.mnuSinhvienChuaDangky.Text = "Thống kê danh sách sinh viên chưa đăng ký"
        '
        'mnuSinhvienDangKy
        '
        Me.mnuSinhvienDangKy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSinhvienDangKy.Image = My.Resources.Resources.Import
        Me.mnuSinhvienDangKy.Name = "mnuSinhvienDangKy"
        Me.mnuSinhvienDangKy.Size = New System.Drawing.Size(362, 22)
        Me.mnuSinhvienDangKy.Text = "Thống kê danh sách sinh viên đã đăng ký"
        '
        'cmdThongKeDanhSach_BLTH
        '
        Me.cmdThongKeDanhSach_BLTH.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThongKeDanhSach_BLTH.Image = My.Resources.Resources.Import
        Me.cmdThongKeDanhSach_BLTH.Name = "cmdThongKeDanhSach_BLTH"
        Me.cmdThongKeDanhSach_BLTH.Size = New System.Drawing.Size(362, 22)
        Me.cmdThongKeDanhSach_BLTH.Text = "Thống kê danh sách sinh viên đã đăng ký (Bảo lưu-Thôi học)"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.Excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(85, 22)
        Me.cmdExportExcel.Text = "Xuất Excel"
        '
        'Print
        '
        Me.Print.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmddsLopHanhChinh, Me.cmddsHocPhan, Me.cmddsChuaDangKy, Me.cmddsDaDangKy, Me.cmddsDaDangKyBLTH})
        Me.Print.Image = My.Resources.Resources.Print
        Me.Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(95, 22)
        Me.Print.Text = "In báo cáo"
        '
        'cmddsLopHanhChinh
        '
        Me.cmddsLopHanhChinh.Image = My.Resources.Resources.Print
        Me.cmddsLopHanhChinh.Name = "cmddsLopHanhChinh"
        Me.cmddsLopHanhChinh.Size = New System.Drawing.Size(302, 22)
        Me.cmddsLopHanhChinh.Text = "Số sinh viên đăng ký theo lớp hành chính"
        '
        'cmddsHocPhan
        '
        Me.cmddsHocPhan.Image = My.Resources.Resources.Print
        Me.cmddsHocPhan.Name = "cmddsHocPhan"
        Me.cmddsHocPhan.Size = New System.Drawing.Size(302, 22)
        Me.cmddsHocPhan.Text = "Số sinh viên đăng ký theo học phần"
        '
        'cmddsChuaDangKy
        '
        Me.cmddsChuaDangKy.Image = My.Resources.Resources.Print
        Me.cmddsChuaDangKy.Name = "cmddsChuaDangKy"
        Me.cmddsChuaDangKy.Size = New System.Drawing.Size(302, 22)
        Me.cmddsChuaDangKy.Text = "Số sinh viên chưa đăng ký"
        '
        'cmddsDaDangKy
        '
        Me.cmddsDaDangKy.Image = My.Resources.Resources.Print
        Me.cmddsDaDangKy.Name = "cmddsDaDangKy"
        Me.cmddsDaDangKy.Size = New System.Drawing.Size(302, 22)
        Me.cmddsDaDangKy.Text = "Số sinh viên đã đăng ký"
        '
        'cmddsDaDangKyBLTH
        '
        Me.cmddsDaDangKyBLTH.Image = My.Resources.Resources.Print
        Me.cmddsDaDangKyBLTH.Name = "cmddsDaDangKyBLTH"
        Me.cmddsDaDangKyBLTH.Size = New System.Drawing.Size(302, 22)
        Me.cmddsDaDangKyBLTH.Text = "Số sinh viên đăng ký (Báo lưu-thôi học)"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(60, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNam_hoc.Location = New System.Drawing.Point(161, 6)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(70, 21)
        Me.cmbNam_hoc.TabIndex = 99
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(89, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 24)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "Năm học:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbHoc_ky.Location = New System.Drawing.Point(58, 6)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(42, 21)
        Me.cmbHoc_ky.TabIndex = 97
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 24)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "Học kỳ:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(230, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 24)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Đợt:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSo_hoc_trinh
        '
        Me.txtSo_hoc_trinh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSo_hoc_trinh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSo_hoc_trinh.Location = New System.Drawing.Point(927, 6)
        Me.txtSo_hoc_trinh.MaxLength = 2
        Me.txtSo_hoc_trinh.Name = "txtSo_hoc_trinh"
        Me.txtSo_hoc_trinh.Size = New System.Drawing.Size(39, 21)
        Me.txtSo_hoc_trinh.TabIndex = 109
        Me.txtSo_hoc_trinh.Text = "35"
        Me.txtSo_hoc_trinh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(795, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 24)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "Số tín chỉ đăng ký=<"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'trvLop
        '
        Me.trvLop.BackColor = System.Drawing.Color.Transparent
        Me.trvLop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvLop.dtLop = Nothing
        Me.trvLop.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.trvLop.Location = New System.Drawing.Point(0, 0)
        Me.trvLop.Name = "trvLop"
        Me.trvLop.Size = New System.Drawing.Size(274, 653)
        Me.trvLop.TabIndex = 104
        Me.trvLop.Ten_lop = ""
        '
        'luDot
        '
        Me.luDot.Location = New System.Drawing.Point(271, 7)
        Me.luDot.Name = "luDot"
        Me.luDot.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDot.Properties.Appearance.Options.UseFont = True
        Me.luDot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDot.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_dang_ky", "Ky_dang_ky", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Dot", "Đợt"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mo_ta_chi_tiet", "Mô tả"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_ky", "Học kỳ"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_tuan", "Từ tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_tuan", "Đến tuần"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ky_phu_hien_thi", "Kỳ phụ", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Hoc_tu_nguyen_hien_thi", "Học tự nguyện", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.luDot.Properties.DisplayMember = "Hien_thi"
        Me.luDot.Properties.NullText = "Chọn đợt"
        Me.luDot.Properties.ValueMember = "Ky_dang_ky"
        Me.luDot.Size = New System.Drawing.Size(86, 20)
        Me.luDot.TabIndex = 121
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.trvLop)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.cmbHoc_ky)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcDanhSach)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.cmbNam_hoc)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.luDot)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.txtSo_hoc_trinh)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1254, 653)
        Me.SplitContainerControl1.SplitterPosition = 274
        Me.SplitContainerControl1.TabIndex = 122
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(8, 33)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(958, 617)
        Me.grcDanhSach.TabIndex = 122
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsView.ColumnAutoWidth = False
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        '
        'lorlaVia_ThongKeDangKy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1254, 678)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "lorlaVia_ThongKeDangKy"
        Me.Text = "Thống kê đăng ký"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.luDot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdThongKe As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuDangky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDangkyHocphan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSinhvienChuaDangky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents trvLop As PLANMAN.TreeViewLopHanhChinhWithCheckbox
    Friend WithEvents mnuSinhvienDangKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Print As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmddsLopHanhChinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSo_hoc_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmddsHocPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmddsChuaDangKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmddsDaDangKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdThongKeDanhSach_BLTH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmddsDaDangKyBLTH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents luDot As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
End Class
