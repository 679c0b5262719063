<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLopList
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
        Me.grdViewLop = New System.Windows.Forms.DataGridView()
        Me.labSo_lop = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkRa_truong = New System.Windows.Forms.CheckBox()
        Me.TreeViewChuyenNganh = New PLANMAN.TreeViewChuyenNganh()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmdOut = New System.Windows.Forms.ToolStripButton()
        Me.cmdIn = New System.Windows.Forms.ToolStripButton()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nien_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_co_so = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdViewLop
        '
        Me.grdViewLop.AllowUserToAddRows = False
        Me.grdViewLop.AllowUserToDeleteRows = False
        Me.grdViewLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdViewLop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewLop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_lop, Me.So_sv, Me.Nien_khoa, Me.Ten_khoa, Me.Chuyen_nganh, Me.Ten_co_so})
        Me.grdViewLop.Location = New System.Drawing.Point(271, 52)
        Me.grdViewLop.Name = "grdViewLop"
        Me.grdViewLop.Size = New System.Drawing.Size(518, 514)
        Me.grdViewLop.TabIndex = 28
        '
        'labSo_lop
        '
        Me.labSo_lop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labSo_lop.BackColor = System.Drawing.Color.Transparent
        Me.labSo_lop.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSo_lop.ForeColor = System.Drawing.Color.Brown
        Me.labSo_lop.Location = New System.Drawing.Point(720, 25)
        Me.labSo_lop.Name = "labSo_lop"
        Me.labSo_lop.Size = New System.Drawing.Size(72, 24)
        Me.labSo_lop.TabIndex = 31
        Me.labSo_lop.Text = "0"
        Me.labSo_lop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(616, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 24)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Tổng số lớp:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRa_truong
        '
        Me.chkRa_truong.BackColor = System.Drawing.Color.Transparent
        Me.chkRa_truong.Location = New System.Drawing.Point(274, 29)
        Me.chkRa_truong.Name = "chkRa_truong"
        Me.chkRa_truong.Size = New System.Drawing.Size(295, 24)
        Me.chkRa_truong.TabIndex = 32
        Me.chkRa_truong.Text = "Hiện cả những lớp đã ra trường"
        Me.chkRa_truong.UseVisualStyleBackColor = False
        '
        'TreeViewChuyenNganh
        '
        Me.TreeViewChuyenNganh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeViewChuyenNganh.BackColor = System.Drawing.Color.Transparent
        Me.TreeViewChuyenNganh.dtLop = Nothing
        Me.TreeViewChuyenNganh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TreeViewChuyenNganh.Location = New System.Drawing.Point(0, 29)
        Me.TreeViewChuyenNganh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TreeViewChuyenNganh.Name = "TreeViewChuyenNganh"
        Me.TreeViewChuyenNganh.Size = New System.Drawing.Size(265, 537)
        Me.TreeViewChuyenNganh.TabIndex = 29
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdClose, Me.cmdOut, Me.cmdIn})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(792, 25)
        Me.ToolStrip1.TabIndex = 55
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(54, 22)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(65, 22)
        Me.cmdClose.Text = "Thoát"
        '
        'cmdOut
        '
        Me.cmdOut.Image = My.Resources.Resources.RaTruong
        Me.cmdOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOut.Name = "cmdOut"
        Me.cmdOut.Size = New System.Drawing.Size(118, 22)
        Me.cmdOut.Text = "Cho ra trường"
        '
        'cmdIn
        '
        Me.cmdIn.Image = My.Resources.Resources.NhapTruong
        Me.cmdIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdIn.Name = "cmdIn"
        Me.cmdIn.Size = New System.Drawing.Size(126, 22)
        Me.cmdIn.Text = "Nhập lại trường"
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        Me.Ten_lop.HeaderText = "Tên lớp"
        Me.Ten_lop.MinimumWidth = 150
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        Me.Ten_lop.Width = 150
        '
        'So_sv
        '
        Me.So_sv.DataPropertyName = "So_sv"
        Me.So_sv.HeaderText = "Số sv"
        Me.So_sv.MinimumWidth = 100
        Me.So_sv.Name = "So_sv"
        Me.So_sv.ReadOnly = True
        '
        'Nien_khoa
        '
        Me.Nien_khoa.DataPropertyName = "Nien_khoa"
        Me.Nien_khoa.HeaderText = "Niên khóa"
        Me.Nien_khoa.MinimumWidth = 100
        Me.Nien_khoa.Name = "Nien_khoa"
        Me.Nien_khoa.ReadOnly = True
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        Me.Ten_khoa.HeaderText = "Tên khoa"
        Me.Ten_khoa.MinimumWidth = 120
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        Me.Ten_khoa.Width = 120
        '
        'Chuyen_nganh
        '
        Me.Chuyen_nganh.DataPropertyName = "Chuyen_nganh"
        Me.Chuyen_nganh.HeaderText = "Chuyên ngành"
        Me.Chuyen_nganh.MinimumWidth = 140
        Me.Chuyen_nganh.Name = "Chuyen_nganh"
        Me.Chuyen_nganh.ReadOnly = True
        Me.Chuyen_nganh.Width = 140
        '
        'Ten_co_so
        '
        Me.Ten_co_so.DataPropertyName = "Ten_co_so"
        Me.Ten_co_so.HeaderText = "Cơ sở đào tạo"
        Me.Ten_co_so.MinimumWidth = 250
        Me.Ten_co_so.Name = "Ten_co_so"
        Me.Ten_co_so.Width = 250
        '
        'frmLopList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grdViewLop)
        Me.Controls.Add(Me.chkRa_truong)
        Me.Controls.Add(Me.labSo_lop)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TreeViewChuyenNganh)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Name = "frmLopList"
        Me.Text = "frmLopList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grdViewLop As DataGridView
    Friend WithEvents TreeViewChuyenNganh As PLANMAN.TreeViewChuyenNganh
    Friend WithEvents labSo_lop As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents chkRa_truong As CheckBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents cmdAdd As ToolStripButton
    Public WithEvents cmdEdit As ToolStripButton
    Friend WithEvents cmdDelete As ToolStripButton
    Friend WithEvents cmdClose As ToolStripButton
    Friend WithEvents cmdOut As ToolStripButton
    Friend WithEvents cmdIn As ToolStripButton
    Friend WithEvents Ten_lop As DataGridViewTextBoxColumn
    Friend WithEvents So_sv As DataGridViewTextBoxColumn
    Friend WithEvents Nien_khoa As DataGridViewTextBoxColumn
    Friend WithEvents Ten_khoa As DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh As DataGridViewTextBoxColumn
    Friend WithEvents Ten_co_so As DataGridViewTextBoxColumn
End Class
