<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_XemThoiKhoaBieuLopTinChi_XepThuCong1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_XemThoiKhoaBieuLopTinChi_XepThuCong1))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdLblMonTinChi = New System.Windows.Forms.ToolStripLabel()
        Me.cmbMonTinChi = New System.Windows.Forms.ToolStripComboBox()
        Me.fgLopTinChi = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.fgLopTinChi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLblMonTinChi, Me.cmbMonTinChi})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1034, 25)
        Me.ToolStrip.TabIndex = 25
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdLblMonTinChi
        '
        Me.cmdLblMonTinChi.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdLblMonTinChi.Name = "cmdLblMonTinChi"
        Me.cmdLblMonTinChi.Size = New System.Drawing.Size(82, 22)
        Me.cmdLblMonTinChi.Text = "HỌC PHẦN:"
        '
        'cmbMonTinChi
        '
        Me.cmbMonTinChi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonTinChi.Name = "cmbMonTinChi"
        Me.cmbMonTinChi.Size = New System.Drawing.Size(200, 25)
        '
        'fgLopTinChi
        '
        Me.fgLopTinChi.AllowEditing = False
        Me.fgLopTinChi.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgLopTinChi.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fgLopTinChi.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgLopTinChi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgLopTinChi.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fgLopTinChi.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgLopTinChi.Location = New System.Drawing.Point(0, 25)
        Me.fgLopTinChi.Name = "fgLopTinChi"
        Me.fgLopTinChi.Rows.Count = 20
        Me.fgLopTinChi.Size = New System.Drawing.Size(1034, 428)
        Me.fgLopTinChi.StyleInfo = resources.GetString("fgLopTinChi.Styles")
        Me.fgLopTinChi.TabIndex = 80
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
        'picLock
        '
        Me.picLock.Image = My.Resources.Resources.Locked
        Me.picLock.Location = New System.Drawing.Point(433, 293)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(12, 11)
        Me.picLock.TabIndex = 82
        Me.picLock.TabStop = False
        Me.picLock.Visible = False
        '
        'lorlaVia_XemThoiKhoaBieuLopTinChi_XepThuCong1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 482)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.fgLopTinChi)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "lorlaVia_XemThoiKhoaBieuLopTinChi_XepThuCong1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "THỜI KHÓA BIỂU LỚP TÍN CHỈ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.fgLopTinChi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents fgLopTinChi As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmdLblMonTinChi As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbMonTinChi As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
End Class
