<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeHoachMonChiTietCreate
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
        Me.cmdCreate = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luTuTuan = New DevExpress.XtraEditors.LookUpEdit()
        Me.luDenTuan = New DevExpress.XtraEditors.LookUpEdit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTuTuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDenTuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCreate, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(369, 25)
        Me.ToolStrip.TabIndex = 64
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdCreate
        '
        Me.cmdCreate.Image = My.Resources.Resources.save_16x16
        Me.cmdCreate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(108, 22)
        Me.cmdCreate.Text = "Tạo kế hoạch"
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(62, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(366, 31)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "TẠO KẾ HOẠCH HỌC KỲ MỚI"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(175, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 26)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Năm học:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(4, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 26)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Học kỳ:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 26)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Từ tuần:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(175, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 26)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Đến tuần:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(79, 60)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Size = New System.Drawing.Size(89, 24)
        Me.luHocKy.TabIndex = 73
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(259, 60)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày")})
        Me.luNamHoc.Properties.DisplayMember = "Nam_hoc"
        Me.luNamHoc.Properties.ValueMember = "Nam_hoc"
        Me.luNamHoc.Size = New System.Drawing.Size(89, 24)
        Me.luNamHoc.TabIndex = 73
        '
        'luTuTuan
        '
        Me.luTuTuan.Location = New System.Drawing.Point(79, 90)
        Me.luTuTuan.Name = "luTuTuan"
        Me.luTuTuan.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luTuTuan.Properties.Appearance.Options.UseFont = True
        Me.luTuTuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTuTuan.Size = New System.Drawing.Size(89, 24)
        Me.luTuTuan.TabIndex = 74
        '
        'luDenTuan
        '
        Me.luDenTuan.Location = New System.Drawing.Point(259, 90)
        Me.luDenTuan.Name = "luDenTuan"
        Me.luDenTuan.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luDenTuan.Properties.Appearance.Options.UseFont = True
        Me.luDenTuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDenTuan.Size = New System.Drawing.Size(89, 24)
        Me.luDenTuan.TabIndex = 75
        '
        'frmKeHoachMonChiTietCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 130)
        Me.Controls.Add(Me.luDenTuan)
        Me.Controls.Add(Me.luTuTuan)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeHoachMonChiTietCreate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tạo kế hoạch"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTuTuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDenTuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdCreate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents luHocKy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luTuTuan As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luDenTuan As DevExpress.XtraEditors.LookUpEdit
End Class
