<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeHoachNamOpen_New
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
        Me.cmdOpen = New System.Windows.Forms.ToolStripButton()
        Me.cmdCreate = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.luKhoaHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_khoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.luID_chuyen_nganh = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOpen, Me.cmdCreate, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(490, 25)
        Me.ToolStrip.TabIndex = 64
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdOpen
        '
        Me.cmdOpen.Image = Global.PLANMAN.My.Resources.Resources.opendoc_16x16
        Me.cmdOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(114, 22)
        Me.cmdOpen.Text = "Mở kế hoạch"
        '
        'cmdCreate
        '
        Me.cmdCreate.Image = Global.PLANMAN.My.Resources.Resources.addgroupheader_16x16
        Me.cmdCreate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(129, 22)
        Me.cmdCreate.Text = "Thêm kế hoạch"
        '
        'cmdExit
        '
        Me.cmdExit.Image = Global.PLANMAN.My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(66, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(490, 26)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "CHỌN KẾ HOẠCH ĐỂ MỞ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(84, 58)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày")})
        Me.luNamHoc.Properties.DisplayMember = "Nam_hoc"
        Me.luNamHoc.Properties.NullText = "Chọn"
        Me.luNamHoc.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoSearch
        Me.luNamHoc.Properties.ValueMember = "ID_kh"
        Me.luNamHoc.Size = New System.Drawing.Size(386, 24)
        Me.luNamHoc.TabIndex = 81
        '
        'luID_he
        '
        Me.luID_he.Location = New System.Drawing.Point(84, 89)
        Me.luID_he.Name = "luID_he"
        Me.luID_he.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_he.Properties.Appearance.Options.UseFont = True
        Me.luID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_he.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_he", "Tên hệ")})
        Me.luID_he.Properties.DisplayMember = "Ten_he"
        Me.luID_he.Properties.NullText = "Chọn"
        Me.luID_he.Properties.ValueMember = "ID_he"
        Me.luID_he.Size = New System.Drawing.Size(139, 24)
        Me.luID_he.TabIndex = 82
        '
        'luKhoaHoc
        '
        Me.luKhoaHoc.Location = New System.Drawing.Point(331, 88)
        Me.luKhoaHoc.Name = "luKhoaHoc"
        Me.luKhoaHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luKhoaHoc.Properties.Appearance.Options.UseFont = True
        Me.luKhoaHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luKhoaHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Khoa_hoc", "Khoá học")})
        Me.luKhoaHoc.Properties.DisplayMember = "Khoa_hoc"
        Me.luKhoaHoc.Properties.NullText = "Chọn"
        Me.luKhoaHoc.Properties.ValueMember = "Khoa_hoc"
        Me.luKhoaHoc.Size = New System.Drawing.Size(139, 24)
        Me.luKhoaHoc.TabIndex = 82
        '
        'luID_khoa
        '
        Me.luID_khoa.Location = New System.Drawing.Point(84, 119)
        Me.luID_khoa.Name = "luID_khoa"
        Me.luID_khoa.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_khoa.Properties.Appearance.Options.UseFont = True
        Me.luID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_khoa.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ten_khoa", "Tên khoa")})
        Me.luID_khoa.Properties.DisplayMember = "Ten_khoa"
        Me.luID_khoa.Properties.NullText = "Chọn"
        Me.luID_khoa.Properties.ValueMember = "ID_khoa"
        Me.luID_khoa.Size = New System.Drawing.Size(139, 24)
        Me.luID_khoa.TabIndex = 82
        '
        'luID_chuyen_nganh
        '
        Me.luID_chuyen_nganh.Location = New System.Drawing.Point(331, 118)
        Me.luID_chuyen_nganh.Name = "luID_chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luID_chuyen_nganh.Properties.Appearance.Options.UseFont = True
        Me.luID_chuyen_nganh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luID_chuyen_nganh.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Chuyen_nganh", "Chuyên ngành")})
        Me.luID_chuyen_nganh.Properties.DisplayMember = "Chuyen_nganh"
        Me.luID_chuyen_nganh.Properties.NullText = "Chọn"
        Me.luID_chuyen_nganh.Properties.ValueMember = "ID_chuyen_nganh"
        Me.luID_chuyen_nganh.Size = New System.Drawing.Size(139, 24)
        Me.luID_chuyen_nganh.TabIndex = 82
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 89)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 20)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "Hệ:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 122)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 20)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "Khoa:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(229, 118)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 20)
        Me.Label12.TabIndex = 83
        Me.Label12.Text = "Chuyên ngành"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(229, 89)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 20)
        Me.Label13.TabIndex = 83
        Me.Label13.Text = "Khoá học:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 20)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "Năm học:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmKeHoachNamOpen_New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 154)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.luID_chuyen_nganh)
        Me.Controls.Add(Me.luKhoaHoc)
        Me.Controls.Add(Me.luID_khoa)
        Me.Controls.Add(Me.luID_he)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeHoachNamOpen_New"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chọn kế hoạch"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luKhoaHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luID_chuyen_nganh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents luNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_he As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luKhoaHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_khoa As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luID_chuyen_nganh As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdCreate As System.Windows.Forms.ToolStripButton
End Class
