<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThietLapThamSo_DangKyTinChi_PhamVi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ThietLapThamSo_DangKyTinChi_PhamVi))
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.groupPhamVi = New System.Windows.Forms.GroupBox()
        Me.cmbKhoa_hoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmbID_khoa = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmbID_he = New DevExpress.XtraEditors.LookUpEdit()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.groupPhamVi.SuspendLayout()
        CType(Me.cmbKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbID_khoa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbID_he.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(337, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 20)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Khoá:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(179, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 20)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "Khoa:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(5, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 20)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "Hệ:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'groupPhamVi
        '
        Me.groupPhamVi.BackColor = System.Drawing.Color.Transparent
        Me.groupPhamVi.Controls.Add(Me.cmbKhoa_hoc)
        Me.groupPhamVi.Controls.Add(Me.cmbID_khoa)
        Me.groupPhamVi.Controls.Add(Me.cmbID_he)
        Me.groupPhamVi.Controls.Add(Me.Label12)
        Me.groupPhamVi.Controls.Add(Me.Label11)
        Me.groupPhamVi.Controls.Add(Me.Label10)
        Me.groupPhamVi.Location = New System.Drawing.Point(10, 11)
        Me.groupPhamVi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.groupPhamVi.Name = "groupPhamVi"
        Me.groupPhamVi.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.groupPhamVi.Size = New System.Drawing.Size(502, 49)
        Me.groupPhamVi.TabIndex = 61
        Me.groupPhamVi.TabStop = False
        Me.groupPhamVi.Text = "Áp dụng cho hệ, Khoa, khoá đăng ký"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.Location = New System.Drawing.Point(394, 20)
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        Me.cmbKhoa_hoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbKhoa_hoc.Size = New System.Drawing.Size(100, 20)
        Me.cmbKhoa_hoc.TabIndex = 72
        '
        'cmbID_khoa
        '
        Me.cmbID_khoa.Location = New System.Drawing.Point(231, 20)
        Me.cmbID_khoa.Name = "cmbID_khoa"
        Me.cmbID_khoa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbID_khoa.Size = New System.Drawing.Size(100, 20)
        Me.cmbID_khoa.TabIndex = 71
        '
        'cmbID_he
        '
        Me.cmbID_he.Location = New System.Drawing.Point(73, 20)
        Me.cmbID_he.Name = "cmbID_he"
        Me.cmbID_he.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbID_he.Size = New System.Drawing.Size(100, 20)
        Me.cmbID_he.TabIndex = 70
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.removepivotfield_16x16
        Me.cmdClose.ImageOptions.ImageIndex = 7
        Me.cmdClose.ImageOptions.ImageList = Me.ImgMain
        Me.cmdClose.Location = New System.Drawing.Point(434, 68)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(78, 24)
        Me.cmdClose.TabIndex = 218
        Me.cmdClose.Text = "Thoát"
        '
        'ImgMain
        '
        Me.ImgMain.ImageStream = CType(resources.GetObject("ImgMain.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgMain.Images.SetKeyName(0, "Add.png")
        Me.ImgMain.Images.SetKeyName(1, "Back.png")
        Me.ImgMain.Images.SetKeyName(2, "Bar Chart.png")
        Me.ImgMain.Images.SetKeyName(3, "Comment.png")
        Me.ImgMain.Images.SetKeyName(4, "Delete.png")
        Me.ImgMain.Images.SetKeyName(5, "Email.png")
        Me.ImgMain.Images.SetKeyName(6, "excel.ico")
        Me.ImgMain.Images.SetKeyName(7, "Exit.png")
        Me.ImgMain.Images.SetKeyName(8, "Info.png")
        Me.ImgMain.Images.SetKeyName(9, "Line Chart.png")
        Me.ImgMain.Images.SetKeyName(10, "Load.png")
        Me.ImgMain.Images.SetKeyName(11, "Loading.png")
        Me.ImgMain.Images.SetKeyName(12, "Modify.png")
        Me.ImgMain.Images.SetKeyName(13, "Next.png")
        Me.ImgMain.Images.SetKeyName(14, "Picture.png")
        Me.ImgMain.Images.SetKeyName(15, "Pie Chart.png")
        Me.ImgMain.Images.SetKeyName(16, "Print.png")
        Me.ImgMain.Images.SetKeyName(17, "Profile.png")
        Me.ImgMain.Images.SetKeyName(18, "Save.png")
        Me.ImgMain.Images.SetKeyName(19, "Search.png")
        Me.ImgMain.Images.SetKeyName(20, "Warning.png")
        Me.ImgMain.Images.SetKeyName(21, "word.ico")
        Me.ImgMain.Images.SetKeyName(22, "1665.ico")
        Me.ImgMain.Images.SetKeyName(23, "1669.ico")
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Appearance.Options.UseFont = True
        Me.cmdSave.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.save_16x16
        Me.cmdSave.ImageOptions.ImageIndex = 18
        Me.cmdSave.ImageOptions.ImageList = Me.ImgMain
        Me.cmdSave.Location = New System.Drawing.Point(349, 68)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(78, 24)
        Me.cmdSave.TabIndex = 219
        Me.cmdSave.Text = "Lưu"
        '
        'lorlaVia_ThietLapThamSo_DangKyTinChi_PhamVi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 100)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.groupPhamVi)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "lorlaVia_ThietLapThamSo_DangKyTinChi_PhamVi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "THIẾT LẬP ĐĂNG KÝ TÍN CHỈ"
        Me.groupPhamVi.ResumeLayout(False)
        CType(Me.cmbKhoa_hoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbID_khoa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbID_he.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents groupPhamVi As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbKhoa_hoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbID_khoa As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbID_he As DevExpress.XtraEditors.LookUpEdit
End Class
