<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TreeViewPhongHoc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TreeViewPhongHoc))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtTimKiem = New System.Windows.Forms.TextBox()
        Me.picBorder = New System.Windows.Forms.PictureBox()
        Me.trvPhong = New System.Windows.Forms.TreeView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.picBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Controls.Add(Me.txtTimKiem)
        Me.GroupBox1.Controls.Add(Me.picBorder)
        Me.GroupBox1.Controls.Add(Me.trvPhong)
        Me.GroupBox1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(284, 469)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DANH SÁCH PHÒNG HỌC"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSearch.FlatAppearance.BorderSize = 0
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Location = New System.Drawing.Point(253, 21)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(22, 20)
        Me.btnSearch.TabIndex = 254
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtTimKiem
        '
        Me.txtTimKiem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTimKiem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtTimKiem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtTimKiem.BackColor = System.Drawing.SystemColors.Control
        Me.txtTimKiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTimKiem.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.txtTimKiem.Location = New System.Drawing.Point(18, 22)
        Me.txtTimKiem.Name = "txtTimKiem"
        Me.txtTimKiem.Size = New System.Drawing.Size(232, 17)
        Me.txtTimKiem.TabIndex = 256
        '
        'picBorder
        '
        Me.picBorder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBorder.BackgroundImage = CType(resources.GetObject("picBorder.BackgroundImage"), System.Drawing.Image)
        Me.picBorder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBorder.Location = New System.Drawing.Point(6, 18)
        Me.picBorder.Name = "picBorder"
        Me.picBorder.Size = New System.Drawing.Size(272, 25)
        Me.picBorder.TabIndex = 255
        Me.picBorder.TabStop = False
        '
        'trvPhong
        '
        Me.trvPhong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvPhong.ImageIndex = 0
        Me.trvPhong.ImageList = Me.ImageList
        Me.trvPhong.Location = New System.Drawing.Point(6, 49)
        Me.trvPhong.Name = "trvPhong"
        Me.trvPhong.SelectedImageIndex = 0
        Me.trvPhong.Size = New System.Drawing.Size(272, 411)
        Me.trvPhong.TabIndex = 0
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Location.ico")
        Me.ImageList.Images.SetKeyName(1, "House-Company.ico")
        Me.ImageList.Images.SetKeyName(2, "Company.ico")
        Me.ImageList.Images.SetKeyName(3, "Building.ico")
        Me.ImageList.Images.SetKeyName(4, "Pharmacy.ico")
        Me.ImageList.Images.SetKeyName(5, "Stadium.ico")
        Me.ImageList.Images.SetKeyName(6, "GasStation.ico")
        '
        'TreeViewPhongHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Name = "TreeViewPhongHoc"
        Me.Size = New System.Drawing.Size(290, 475)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picBorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents trvPhong As TreeView
    Friend WithEvents ImageList As ImageList
    Friend WithEvents btnSearch As Button
    Friend WithEvents txtTimKiem As TextBox
    Friend WithEvents picBorder As PictureBox
End Class
