<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_XemThoiKhoaBieuPhongHoc
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_XemThoiKhoaBieuPhongHoc))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdLblToaNha = New System.Windows.Forms.ToolStripLabel()
        Me.cmbToaNha = New System.Windows.Forms.ToolStripComboBox()
        Me.cmdLblPhong = New System.Windows.Forms.ToolStripLabel()
        Me.cmbPhong = New System.Windows.Forms.ToolStripComboBox()
        Me.fgPhong = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.cmdAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExport = New DevExpress.XtraEditors.SimpleButton()
        Me.ToolStrip.SuspendLayout()
        CType(Me.fgPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLblToaNha, Me.cmbToaNha, Me.cmdLblPhong, Me.cmbPhong})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip.Size = New System.Drawing.Size(390, 25)
        Me.ToolStrip.TabIndex = 25
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdLblToaNha
        '
        Me.cmdLblToaNha.Name = "cmdLblToaNha"
        Me.cmdLblToaNha.Size = New System.Drawing.Size(71, 22)
        Me.cmdLblToaNha.Text = "TÒA NHÀ:"
        '
        'cmbToaNha
        '
        Me.cmbToaNha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbToaNha.Name = "cmbToaNha"
        Me.cmbToaNha.Size = New System.Drawing.Size(121, 25)
        '
        'cmdLblPhong
        '
        Me.cmdLblPhong.Name = "cmdLblPhong"
        Me.cmdLblPhong.Size = New System.Drawing.Size(61, 22)
        Me.cmdLblPhong.Text = "PHÒNG:"
        '
        'cmbPhong
        '
        Me.cmbPhong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhong.Name = "cmbPhong"
        Me.cmbPhong.Size = New System.Drawing.Size(121, 25)
        '
        'fgPhong
        '
        Me.fgPhong.AllowEditing = False
        Me.fgPhong.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgPhong.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fgPhong.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPhong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgPhong.Cols = New C1.Win.C1FlexGrid.ColumnCollection(6, 2, 0, 0, 0, 95, "0{Width:25;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:27;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgPhong.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fgPhong.Location = New System.Drawing.Point(0, 25)
        Me.fgPhong.Name = "fgPhong"
        Me.fgPhong.Rows.Count = 20
        Me.fgPhong.Size = New System.Drawing.Size(794, 506)
        Me.fgPhong.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgPhong.Styles"))
        Me.fgPhong.TabIndex = 80
        '
        'picLock
        '
        Me.picLock.Image = Global.PLANMAN.My.Resources.Resources.Locked
        Me.picLock.Location = New System.Drawing.Point(433, 293)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(12, 11)
        Me.picLock.TabIndex = 82
        Me.picLock.TabStop = False
        Me.picLock.Visible = False
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Appearance.Options.UseFont = True
        Me.cmdAdd.ImageIndex = 0
        Me.cmdAdd.ImageList = Me.ImgMain
        Me.cmdAdd.Location = New System.Drawing.Point(538, 535)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(122, 30)
        Me.cmdAdd.TabIndex = 234
        Me.cmdAdd.Text = "Thêm ngày nghỉ"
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
        Me.cmdClose.Location = New System.Drawing.Point(668, 535)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(122, 30)
        Me.cmdClose.TabIndex = 233
        Me.cmdClose.Text = "Thoát"
        '
        'cmdExport
        '
        Me.cmdExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExport.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExport.Appearance.Options.UseFont = True
        Me.cmdExport.ImageIndex = 6
        Me.cmdExport.ImageList = Me.ImgMain
        Me.cmdExport.Location = New System.Drawing.Point(538, 535)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(122, 30)
        Me.cmdExport.TabIndex = 234
        Me.cmdExport.Text = "Xuất Excel"
        '
        'lorlaVia_ThoiKhoaBieuPhongHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 568)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.fgPhong)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "lorlaVia_ThoiKhoaBieuPhongHoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "THỜI KHÓA BIỂU PHÒNG HỌC"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.fgPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents picLock As PictureBox
    Friend WithEvents fgPhong As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmdLblToaNha As ToolStripLabel
    Friend WithEvents cmbToaNha As ToolStripComboBox
    Friend WithEvents cmdLblPhong As ToolStripLabel
    Friend WithEvents cmbPhong As ToolStripComboBox
    Friend WithEvents cmdAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExport As DevExpress.XtraEditors.SimpleButton
End Class
