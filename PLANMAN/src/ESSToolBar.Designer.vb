<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ESSToolBar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdLblToaNha = New System.Windows.Forms.ToolStripLabel()
        Me.cmbID_he = New System.Windows.Forms.ToolStripComboBox()
        Me.cmdLblPhong = New System.Windows.Forms.ToolStripLabel()
        Me.cmbID_khoa = New System.Windows.Forms.ToolStripComboBox()
        Me.lblKhoaHoc = New System.Windows.Forms.ToolStripLabel()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLblToaNha, Me.cmbID_he, Me.cmdLblPhong, Me.cmbID_khoa, Me.lblKhoaHoc, Me.cmbKhoa_hoc, Me.ToolStripLabel1, Me.cmbID_chuyen_nganh})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip.Size = New System.Drawing.Size(800, 33)
        Me.ToolStrip.TabIndex = 233
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdLblToaNha
        '
        Me.cmdLblToaNha.Name = "cmdLblToaNha"
        Me.cmdLblToaNha.Size = New System.Drawing.Size(27, 30)
        Me.cmdLblToaNha.Text = "HỆ:"
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Size = New System.Drawing.Size(150, 33)
        '
        'cmdLblPhong
        '
        Me.cmdLblPhong.Name = "cmdLblPhong"
        Me.cmdLblPhong.Size = New System.Drawing.Size(48, 30)
        Me.cmdLblPhong.Text = "KHOA:"
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Size = New System.Drawing.Size(130, 33)
        '
        'lblKhoaHoc
        '
        Me.lblKhoaHoc.Name = "lblKhoaHoc"
        Me.lblKhoaHoc.Size = New System.Drawing.Size(78, 30)
        Me.lblKhoaHoc.Text = "KHÓA HỌC:"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(80, 33)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(68, 30)
        Me.ToolStripLabel1.Text = "C.NGÀNH:"
        '
        'cmbID_chuyen_nganh
        '
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        Me.cmbID_chuyen_nganh.Size = New System.Drawing.Size(170, 33)
        '
        'ESSToolBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ESSToolBar"
        Me.Size = New System.Drawing.Size(800, 33)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip As ToolStrip
    Friend WithEvents cmdLblToaNha As ToolStripLabel
    Friend WithEvents cmbID_he As ToolStripComboBox
    Friend WithEvents cmdLblPhong As ToolStripLabel
    Friend WithEvents cmbID_khoa As ToolStripComboBox
    Friend WithEvents lblKhoaHoc As ToolStripLabel
    Friend WithEvents cmbKhoa_hoc As ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents cmbID_chuyen_nganh As ToolStripComboBox
End Class
