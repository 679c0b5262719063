<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDangKyTuDong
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnExcel = New System.Windows.Forms.ToolStripButton()
        Me.btnHuy = New System.Windows.Forms.ToolStripButton()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.grcLyDo = New DevExpress.XtraGrid.GridControl()
        Me.grvLyDo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcDanhSachLop = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachLop = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKhoa = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lbThongTin = New System.Windows.Forms.Label()
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.progressBar = New System.Windows.Forms.ProgressBar()
        Me.labelProcess = New System.Windows.Forms.Label()
        Me.ckAll = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcLyDo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvLyDo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnExcel, Me.btnHuy, Me.btnThoat})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1236, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnExcel
        '
        Me.btnExcel.Image = Global.PLANMAN.My.Resources.Resources.KiemTraKetNoi
        Me.btnExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(115, 22)
        Me.btnExcel.Text = "Đăng ký tự động"
        '
        'btnHuy
        '
        Me.btnHuy.Enabled = False
        Me.btnHuy.Image = Global.PLANMAN.My.Resources.Resources.Cancel
        Me.btnHuy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHuy.Name = "btnHuy"
        Me.btnHuy.Size = New System.Drawing.Size(101, 22)
        Me.btnHuy.Text = "Dừng đăng ký"
        '
        'btnThoat
        '
        Me.btnThoat.Image = Global.PLANMAN.My.Resources.Resources.Delete
        Me.btnThoat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(58, 22)
        Me.btnThoat.Text = "Thoát"
        '
        'grcLyDo
        '
        Me.grcLyDo.Dock = System.Windows.Forms.DockStyle.Right
        Me.grcLyDo.Location = New System.Drawing.Point(469, 25)
        Me.grcLyDo.MainView = Me.grvLyDo
        Me.grcLyDo.Name = "grcLyDo"
        Me.grcLyDo.Size = New System.Drawing.Size(767, 413)
        Me.grcLyDo.TabIndex = 5
        Me.grcLyDo.Tag = "False"
        Me.grcLyDo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvLyDo})
        '
        'grvLyDo
        '
        Me.grvLyDo.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn8, Me.GridColumn9, Me.GridColumn2, Me.GridColumn3, Me.GridColumn10, Me.GridColumn11})
        Me.grvLyDo.GridControl = Me.grcLyDo
        Me.grvLyDo.Name = "grvLyDo"
        Me.grvLyDo.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvLyDo.OptionsView.ShowAutoFilterRow = True
        Me.grvLyDo.OptionsView.ShowGroupPanel = False
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Mã sinh viên"
        Me.GridColumn6.FieldName = "Ma_sv"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 1
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Tên lớp"
        Me.GridColumn8.FieldName = "Ten_lop"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Lý do"
        Me.GridColumn9.FieldName = "Ly_do"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 5
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Họ tên"
        Me.GridColumn2.FieldName = "Ho_ten"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên môn"
        Me.GridColumn3.FieldName = "Ten_mon"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Tên lớp tín chỉ"
        Me.GridColumn10.FieldName = "Ten_lop_tc"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 4
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Thời điểm"
        Me.GridColumn11.FieldName = "Thoi_diem"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 6
        '
        'grcDanhSachLop
        '
        Me.grcDanhSachLop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachLop.Location = New System.Drawing.Point(0, 25)
        Me.grcDanhSachLop.MainView = Me.grvDanhSachLop
        Me.grcDanhSachLop.Name = "grcDanhSachLop"
        Me.grcDanhSachLop.Size = New System.Drawing.Size(469, 413)
        Me.grcDanhSachLop.TabIndex = 6
        Me.grcDanhSachLop.Tag = "False"
        Me.grcDanhSachLop.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachLop})
        '
        'grvDanhSachLop
        '
        Me.grvDanhSachLop.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_lop, Me.GridColumn1, Me.GridColumn4, Me.GridColumn5, Me.colKhoa, Me.GridColumn7})
        Me.grvDanhSachLop.GridControl = Me.grcDanhSachLop
        Me.grvDanhSachLop.Name = "grvDanhSachLop"
        Me.grvDanhSachLop.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvDanhSachLop.OptionsView.ShowAutoFilterRow = True
        '
        'colID_lop
        '
        Me.colID_lop.Caption = "ID_lop"
        Me.colID_lop.FieldName = "ID_lop"
        Me.colID_lop.Name = "colID_lop"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Chọn"
        Me.GridColumn1.FieldName = "Chon"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Khóa học"
        Me.GridColumn4.FieldName = "Khoa_hoc"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Tên lớp"
        Me.GridColumn5.FieldName = "Ten_lop"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        '
        'colKhoa
        '
        Me.colKhoa.Caption = "Khoa"
        Me.colKhoa.FieldName = "Ten_khoa"
        Me.colKhoa.Name = "colKhoa"
        Me.colKhoa.Visible = True
        Me.colKhoa.VisibleIndex = 1
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Chuyên ngành"
        Me.GridColumn7.FieldName = "Chuyen_nganh"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 3
        '
        'lbThongTin
        '
        Me.lbThongTin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbThongTin.AutoSize = True
        Me.lbThongTin.BackColor = System.Drawing.Color.Yellow
        Me.lbThongTin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbThongTin.ForeColor = System.Drawing.Color.Red
        Me.lbThongTin.Location = New System.Drawing.Point(470, 5)
        Me.lbThongTin.Name = "lbThongTin"
        Me.lbThongTin.Size = New System.Drawing.Size(574, 17)
        Me.lbThongTin.TabIndex = 7
        Me.lbThongTin.Text = "Học kỳ 1 năm học 2016-2017, Đợt 1 từ ngày 10/01/2017 đến ngày 10/01/2017"
        '
        'BackgroundWorker
        '
        Me.BackgroundWorker.WorkerReportsProgress = True
        Me.BackgroundWorker.WorkerSupportsCancellation = True
        '
        'progressBar
        '
        Me.progressBar.BackColor = System.Drawing.Color.Gray
        Me.progressBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.progressBar.Location = New System.Drawing.Point(0, 25)
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Size = New System.Drawing.Size(469, 10)
        Me.progressBar.TabIndex = 8
        '
        'labelProcess
        '
        Me.labelProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelProcess.AutoSize = True
        Me.labelProcess.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labelProcess.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelProcess.ForeColor = System.Drawing.Color.Yellow
        Me.labelProcess.Location = New System.Drawing.Point(428, 6)
        Me.labelProcess.Name = "labelProcess"
        Me.labelProcess.Size = New System.Drawing.Size(41, 15)
        Me.labelProcess.TabIndex = 9
        Me.labelProcess.Text = "Done!"
        Me.labelProcess.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckAll
        '
        Me.ckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckAll.AutoSize = True
        Me.ckAll.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAll.Location = New System.Drawing.Point(337, 3)
        Me.ckAll.Name = "ckAll"
        Me.ckAll.Size = New System.Drawing.Size(87, 19)
        Me.ckAll.TabIndex = 10
        Me.ckAll.Text = "Chọn tất cả"
        Me.ckAll.UseVisualStyleBackColor = True
        '
        'frmDangKyTuDong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1236, 438)
        Me.Controls.Add(Me.ckAll)
        Me.Controls.Add(Me.labelProcess)
        Me.Controls.Add(Me.progressBar)
        Me.Controls.Add(Me.lbThongTin)
        Me.Controls.Add(Me.grcDanhSachLop)
        Me.Controls.Add(Me.grcLyDo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmDangKyTuDong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Đăng ký học tự động"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcLyDo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvLyDo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnThoat As System.Windows.Forms.ToolStripButton
    Friend WithEvents grcLyDo As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvLyDo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcDanhSachLop As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachLop As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID_lop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKhoa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lbThongTin As System.Windows.Forms.Label
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker
    Private WithEvents progressBar As System.Windows.Forms.ProgressBar
    Private WithEvents labelProcess As System.Windows.Forms.Label
    Friend WithEvents btnHuy As System.Windows.Forms.ToolStripButton
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ckAll As System.Windows.Forms.CheckBox
End Class
