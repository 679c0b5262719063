<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ESSToolBar_Full
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.cmdLblToaNha = New System.Windows.Forms.ToolStripLabel()
        Me.cmbID_he = New System.Windows.Forms.ToolStripComboBox()
        Me.cmdLblPhong = New System.Windows.Forms.ToolStripLabel()
        Me.cmbID_khoa = New System.Windows.Forms.ToolStripComboBox()
        Me.lblKhoaHoc = New System.Windows.Forms.ToolStripLabel()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbID_nganh = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLblToaNha, Me.cmbID_he, Me.cmdLblPhong, Me.cmbID_khoa, Me.lblKhoaHoc, Me.cmbKhoa_hoc, Me.ToolStripLabel2, Me.cmbID_nganh, Me.ToolStripLabel1, Me.cmbID_chuyen_nganh})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip.Size = New System.Drawing.Size(1148, 27)
        Me.ToolStrip.TabIndex = 233
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdLblToaNha
        '
        Me.cmdLblToaNha.Name = "cmdLblToaNha"
        Me.cmdLblToaNha.Size = New System.Drawing.Size(27, 24)
        Me.cmdLblToaNha.Text = "HỆ:"
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(150, 27)
        '
        'cmdLblPhong
        '
        Me.cmdLblPhong.Name = "cmdLblPhong"
        Me.cmdLblPhong.Size = New System.Drawing.Size(48, 24)
        Me.cmdLblPhong.Text = "KHOA:"
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(130, 27)
        '
        'lblKhoaHoc
        '
        Me.lblKhoaHoc.Name = "lblKhoaHoc"
        Me.lblKhoaHoc.Size = New System.Drawing.Size(78, 24)
        Me.lblKhoaHoc.Text = "KHÓA HỌC:"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(75, 27)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(47, 24)
        Me.ToolStripLabel2.Text = "Ngành:"
        '
        'cmbID_nganh
        '
        Me.cmbID_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_nganh.Name = "cmbID_nganh"
        Me.cmbID_nganh.Size = New System.Drawing.Size(250, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(68, 24)
        Me.ToolStripLabel1.Text = "C.NGÀNH:"
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(225, 27)
        '
        'ESSToolBar_Full
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ESSToolBar_Full"
        Me.Size = New System.Drawing.Size(1167, 33)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdLblToaNha As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbID_he As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmdLblPhong As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblKhoaHoc As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbID_chuyen_nganh As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbID_nganh As System.Windows.Forms.ToolStripComboBox

End Class
