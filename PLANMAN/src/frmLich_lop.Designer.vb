<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLich_lop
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
    Friend WithEvents lblEXCEL As System.Windows.Forms.Label
    Friend WithEvents txtHei As System.Windows.Forms.TextBox
    Friend WithEvents txtWid As System.Windows.Forms.TextBox
    Friend WithEvents cboLop As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSuKien_LopGhep As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXoa As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents fgSK As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents picLock As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLich_lop))
        Me.lblEXCEL = New System.Windows.Forms.Label
        Me.txtHei = New System.Windows.Forms.TextBox
        Me.txtWid = New System.Windows.Forms.TextBox
        Me.cboLop = New System.Windows.Forms.ComboBox
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.cmdSuKien_LopGhep = New System.Windows.Forms.ToolStripButton
        Me.cmdXoa = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.cmdExit = New System.Windows.Forms.ToolStripButton
        Me.fgSK = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.picLock = New System.Windows.Forms.PictureBox
        Me.ToolStrip.SuspendLayout()
        CType(Me.fgSK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblEXCEL
        '
        Me.lblEXCEL.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblEXCEL.ForeColor = System.Drawing.Color.Blue
        Me.lblEXCEL.Location = New System.Drawing.Point(215, 185)
        Me.lblEXCEL.Name = "lblEXCEL"
        Me.lblEXCEL.Size = New System.Drawing.Size(84, 31)
        Me.lblEXCEL.TabIndex = 70
        Me.lblEXCEL.Text = "Excel"
        Me.lblEXCEL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEXCEL.Visible = False
        '
        'txtHei
        '
        Me.txtHei.Location = New System.Drawing.Point(168, 185)
        Me.txtHei.Name = "txtHei"
        Me.txtHei.Size = New System.Drawing.Size(35, 25)
        Me.txtHei.TabIndex = 69
        Me.txtHei.Text = "75"
        Me.txtHei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHei.Visible = False
        '
        'txtWid
        '
        Me.txtWid.Location = New System.Drawing.Point(131, 185)
        Me.txtWid.Name = "txtWid"
        Me.txtWid.Size = New System.Drawing.Size(35, 25)
        Me.txtWid.TabIndex = 68
        Me.txtWid.Text = "63"
        Me.txtWid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWid.Visible = False
        '
        'cboLop
        '
        Me.cboLop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLop.Location = New System.Drawing.Point(-125, 40)
        Me.cboLop.Name = "cboLop"
        Me.cboLop.Size = New System.Drawing.Size(394, 25)
        Me.cboLop.TabIndex = 67
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint, Me.cmdSuKien_LopGhep, Me.cmdXoa, Me.ToolStripButton1, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(794, 27)
        Me.ToolStrip.TabIndex = 77
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = Global.PLANMAN.My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(156, 24)
        Me.cmdPrint.Text = "In thời khoá biểu"
        '
        'cmdSuKien_LopGhep
        '
        Me.cmdSuKien_LopGhep.Image = Global.PLANMAN.My.Resources.Resources.Add
        Me.cmdSuKien_LopGhep.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSuKien_LopGhep.Name = "cmdSuKien_LopGhep"
        Me.cmdSuKien_LopGhep.Size = New System.Drawing.Size(132, 24)
        Me.cmdSuKien_LopGhep.Text = "Thêm sự kiện"
        '
        'cmdXoa
        '
        Me.cmdXoa.Image = Global.PLANMAN.My.Resources.Resources.Delete
        Me.cmdXoa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdXoa.Name = "cmdXoa"
        Me.cmdXoa.Size = New System.Drawing.Size(121, 24)
        Me.cmdXoa.Text = "Xóa sự kiện"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'cmdExit
        '
        Me.cmdExit.Image = Global.PLANMAN.My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(73, 24)
        Me.cmdExit.Text = "Thoát"
        '
        'fgSK
        '
        Me.fgSK.AllowEditing = False
        Me.fgSK.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fgSK.ColumnInfo = "10,1,0,0,0,105,Columns:"
        Me.fgSK.Location = New System.Drawing.Point(-1, 80)
        Me.fgSK.Name = "fgSK"
        Me.fgSK.Rows.Count = 20
        Me.fgSK.Size = New System.Drawing.Size(294, 486)
        Me.fgSK.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgSK.Styles"))
        Me.fgSK.TabIndex = 78
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fg.ColumnInfo = "10,1,0,0,0,105,Columns:"
        Me.fg.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fg.Location = New System.Drawing.Point(432, 42)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 20
        Me.fg.Size = New System.Drawing.Size(358, 524)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fg.Styles"))
        Me.fg.TabIndex = 79
        '
        'picLock
        '
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"), System.Drawing.Image)
        Me.picLock.Location = New System.Drawing.Point(457, 276)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(12, 12)
        Me.picLock.TabIndex = 74
        Me.picLock.TabStop = False
        Me.picLock.Visible = False
        '
        'frmLich_lop
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 18)
        Me.ClientSize = New System.Drawing.Size(794, 572)
        Me.Controls.Add(Me.fgSK)
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.lblEXCEL)
        Me.Controls.Add(Me.txtHei)
        Me.Controls.Add(Me.txtWid)
        Me.Controls.Add(Me.cboLop)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmLich_lop"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lich_lop"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.fgSK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
