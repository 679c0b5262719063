<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThoiKhoaBieuXepTuDong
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_ThoiKhoaBieuXepTuDong))
        Me.chkThu2 = New System.Windows.Forms.CheckBox()
        Me.chkThu3 = New System.Windows.Forms.CheckBox()
        Me.chkThu4 = New System.Windows.Forms.CheckBox()
        Me.chkThu5 = New System.Windows.Forms.CheckBox()
        Me.chkThu6 = New System.Windows.Forms.CheckBox()
        Me.chkThu7 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkThu2
        '
        Me.chkThu2.AutoSize = True
        Me.chkThu2.BackColor = System.Drawing.Color.Transparent
        Me.chkThu2.Location = New System.Drawing.Point(22, 22)
        Me.chkThu2.Name = "chkThu2"
        Me.chkThu2.Size = New System.Drawing.Size(65, 20)
        Me.chkThu2.TabIndex = 32
        Me.chkThu2.Text = "Thứ 2"
        Me.chkThu2.UseVisualStyleBackColor = False
        '
        'chkThu3
        '
        Me.chkThu3.AutoSize = True
        Me.chkThu3.BackColor = System.Drawing.Color.Transparent
        Me.chkThu3.Location = New System.Drawing.Point(93, 22)
        Me.chkThu3.Name = "chkThu3"
        Me.chkThu3.Size = New System.Drawing.Size(65, 20)
        Me.chkThu3.TabIndex = 33
        Me.chkThu3.Text = "Thứ 3"
        Me.chkThu3.UseVisualStyleBackColor = False
        '
        'chkThu4
        '
        Me.chkThu4.AutoSize = True
        Me.chkThu4.BackColor = System.Drawing.Color.Transparent
        Me.chkThu4.Location = New System.Drawing.Point(164, 22)
        Me.chkThu4.Name = "chkThu4"
        Me.chkThu4.Size = New System.Drawing.Size(65, 20)
        Me.chkThu4.TabIndex = 34
        Me.chkThu4.Text = "Thứ 4"
        Me.chkThu4.UseVisualStyleBackColor = False
        '
        'chkThu5
        '
        Me.chkThu5.AutoSize = True
        Me.chkThu5.BackColor = System.Drawing.Color.Transparent
        Me.chkThu5.Location = New System.Drawing.Point(235, 22)
        Me.chkThu5.Name = "chkThu5"
        Me.chkThu5.Size = New System.Drawing.Size(65, 20)
        Me.chkThu5.TabIndex = 35
        Me.chkThu5.Text = "Thứ 5"
        Me.chkThu5.UseVisualStyleBackColor = False
        '
        'chkThu6
        '
        Me.chkThu6.AutoSize = True
        Me.chkThu6.BackColor = System.Drawing.Color.Transparent
        Me.chkThu6.Location = New System.Drawing.Point(306, 22)
        Me.chkThu6.Name = "chkThu6"
        Me.chkThu6.Size = New System.Drawing.Size(65, 20)
        Me.chkThu6.TabIndex = 36
        Me.chkThu6.Text = "Thứ 6"
        Me.chkThu6.UseVisualStyleBackColor = False
        '
        'chkThu7
        '
        Me.chkThu7.AutoSize = True
        Me.chkThu7.BackColor = System.Drawing.Color.Transparent
        Me.chkThu7.Location = New System.Drawing.Point(377, 22)
        Me.chkThu7.Name = "chkThu7"
        Me.chkThu7.Size = New System.Drawing.Size(65, 20)
        Me.chkThu7.TabIndex = 37
        Me.chkThu7.Text = "Thứ 7"
        Me.chkThu7.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(9, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(452, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Nếu không tích chọn vào các thứ, phần mềm sẽ xếp vào tất cả các thứ"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Appearance.Options.UseFont = True
        Me.cmdSave.ImageIndex = 18
        Me.cmdSave.ImageList = Me.ImgMain
        Me.cmdSave.Location = New System.Drawing.Point(252, 102)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(96, 29)
        Me.cmdSave.TabIndex = 241
        Me.cmdSave.Text = "Cập nhật"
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
        Me.ImgMain.Images.SetKeyName(22, "jpg_jpeg.ico")
        Me.ImgMain.Images.SetKeyName(23, "MyDocuments.ico")
        Me.ImgMain.Images.SetKeyName(24, "MyImages.ico")
        Me.ImgMain.Images.SetKeyName(25, "MyMusic.ico")
        Me.ImgMain.Images.SetKeyName(26, "MyVideos.ico")
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.ImageIndex = 4
        Me.cmdClose.ImageList = Me.ImgMain
        Me.cmdClose.Location = New System.Drawing.Point(356, 102)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(96, 29)
        Me.cmdClose.TabIndex = 240
        Me.cmdClose.Text = "Thoát"
        '
        'lorlaVia_ThoiKhoaBieuXepTuDong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 143)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkThu7)
        Me.Controls.Add(Me.chkThu6)
        Me.Controls.Add(Me.chkThu5)
        Me.Controls.Add(Me.chkThu4)
        Me.Controls.Add(Me.chkThu3)
        Me.Controls.Add(Me.chkThu2)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "lorlaVia_ThoiKhoaBieuXepTuDong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XẾP THỜI KHÓA BIỂU TỰ ĐỘNG"
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkThu2 As CheckBox
    Friend WithEvents chkThu3 As CheckBox
    Friend WithEvents chkThu4 As CheckBox
    Friend WithEvents chkThu5 As CheckBox
    Friend WithEvents chkThu6 As CheckBox
    Friend WithEvents chkThu7 As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
End Class
