<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThongKeNhapLichGiang_ChuaNhap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ThongKeNhapLichGiang_ChuaNhap))
        Me.grdDanhSachLop = New System.Windows.Forms.DataGridView()
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnThoat = New System.Windows.Forms.ToolStripButton()
        Me.btnExcell = New System.Windows.Forms.ToolStripButton()
        CType(Me.grdDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.grdDanhSachLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_khoa, Me.Ten_mon, Me.Ten_lop_hp})
        Me.grdDanhSachLop.Location = New System.Drawing.Point(1, 38)
        Me.grdDanhSachLop.Name = "grdDanhSachLop"
        Me.grdDanhSachLop.ReadOnly = True
        Me.grdDanhSachLop.Size = New System.Drawing.Size(949, 532)
        Me.grdDanhSachLop.TabIndex = 127
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        Me.Ten_khoa.HeaderText = "Tên khoa"
        Me.Ten_khoa.MinimumWidth = 350
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        Me.Ten_khoa.Width = 350
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        Me.Ten_mon.HeaderText = "Tên học phần"
        Me.Ten_mon.MinimumWidth = 300
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        Me.Ten_mon.Width = 300
        '
        'Ten_lop_hp
        '
        Me.Ten_lop_hp.DataPropertyName = "Ten_lop_hp"
        Me.Ten_lop_hp.HeaderText = "Tên lớp tín chỉ"
        Me.Ten_lop_hp.MinimumWidth = 200
        Me.Ten_lop_hp.Name = "Ten_lop_hp"
        Me.Ten_lop_hp.ReadOnly = True
        Me.Ten_lop_hp.Width = 200
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnThoat, Me.btnExcell})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(951, 25)
        Me.ToolStrip1.TabIndex = 128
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
        Me.btnExcell.Image = Global.PLANMAN.My.Resources.Resources.Excel
        Me.btnExcell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcell.Name = "btnExcell"
        Me.btnExcell.Size = New System.Drawing.Size(84, 22)
        Me.btnExcell.Text = "Xuất excell"
        Me.btnExcell.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'lorlaVia_ThongKeNhapLichGiang_ChuaNhap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(951, 573)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grdDanhSachLop)
        Me.Name = "lorlaVia_ThongKeNhapLichGiang_ChuaNhap"
        Me.Text = "THONG KE CAN BO CHUA GAN LICH GIANG THEO KHOA"
        CType(Me.grdDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdDanhSachLop As System.Windows.Forms.DataGridView
    Friend WithEvents Ten_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_hp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnThoat As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExcell As System.Windows.Forms.ToolStripButton
End Class
