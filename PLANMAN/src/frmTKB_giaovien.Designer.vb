<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTKB_giaovien
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents lblRong As System.Windows.Forms.Label
    Friend WithEvents txtHei As System.Windows.Forms.TextBox
    Friend WithEvents txtWid As System.Windows.Forms.TextBox
    Friend WithEvents ImageSheet As System.Windows.Forms.ImageList
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboGiao_vien As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTKB_giaovien))
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.lblRong = New System.Windows.Forms.Label()
        Me.txtHei = New System.Windows.Forms.TextBox()
        Me.txtWid = New System.Windows.Forms.TextBox()
        Me.ImageSheet = New System.Windows.Forms.ImageList(Me.components)
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboGiao_vien = New System.Windows.Forms.ComboBox()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        Me.ImageList.Images.SetKeyName(2, "")
        Me.ImageList.Images.SetKeyName(3, "")
        Me.ImageList.Images.SetKeyName(4, "")
        Me.ImageList.Images.SetKeyName(5, "")
        '
        'lblRong
        '
        Me.lblRong.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRong.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblRong.ForeColor = System.Drawing.Color.Blue
        Me.lblRong.Location = New System.Drawing.Point(424, 141)
        Me.lblRong.Name = "lblRong"
        Me.lblRong.Size = New System.Drawing.Size(48, 23)
        Me.lblRong.TabIndex = 64
        Me.lblRong.Text = "Rộng"
        Me.lblRong.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRong.Visible = False
        '
        'txtHei
        '
        Me.txtHei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtHei.Location = New System.Drawing.Point(504, 141)
        Me.txtHei.Name = "txtHei"
        Me.txtHei.Size = New System.Drawing.Size(30, 23)
        Me.txtHei.TabIndex = 63
        Me.txtHei.Text = "65"
        Me.txtHei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHei.Visible = False
        '
        'txtWid
        '
        Me.txtWid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtWid.Location = New System.Drawing.Point(472, 141)
        Me.txtWid.Name = "txtWid"
        Me.txtWid.Size = New System.Drawing.Size(30, 23)
        Me.txtWid.TabIndex = 62
        Me.txtWid.Text = "90"
        Me.txtWid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWid.Visible = False
        '
        'ImageSheet
        '
        Me.ImageSheet.ImageStream = CType(resources.GetObject("ImageSheet.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageSheet.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageSheet.Images.SetKeyName(0, "")
        Me.ImageSheet.Images.SetKeyName(1, "")
        Me.ImageSheet.Images.SetKeyName(2, "")
        Me.ImageSheet.Images.SetKeyName(3, "")
        Me.ImageSheet.Images.SetKeyName(4, "")
        Me.ImageSheet.Images.SetKeyName(5, "")
        '
        'picLock
        '
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"), System.Drawing.Image)
        Me.picLock.Location = New System.Drawing.Point(264, 368)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(10, 9)
        Me.picLock.TabIndex = 65
        Me.picLock.TabStop = False
        Me.picLock.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(306, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 24)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "Chọn giáo viên:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboGiao_vien
        '
        Me.cboGiao_vien.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGiao_vien.Location = New System.Drawing.Point(445, 28)
        Me.cboGiao_vien.Name = "cboGiao_vien"
        Me.cboGiao_vien.Size = New System.Drawing.Size(237, 24)
        Me.cboGiao_vien.TabIndex = 76
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.Cols = New C1.Win.C1FlexGrid.ColumnCollection(6, 2, 0, 0, 0, 95, "0{Width:25;}" & vbTab & "1{Width:27;}" & vbTab)
        Me.fg.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fg.Location = New System.Drawing.Point(3, 58)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 12
        Me.fg.Size = New System.Drawing.Size(691, 512)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fg.Styles"))
        Me.fg.TabIndex = 77
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(694, 25)
        Me.ToolStrip.TabIndex = 80
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = Global.PLANMAN.My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdExit
        '
        Me.cmdExit.Image = Global.PLANMAN.My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(65, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'frmTKB_giaovien
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(694, 570)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cboGiao_vien)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.lblRong)
        Me.Controls.Add(Me.txtHei)
        Me.Controls.Add(Me.txtWid)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTKB_giaovien"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TKB_giaovien"
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
