<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLich_gv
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLich_gv))
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cboGiaovien = New System.Windows.Forms.ComboBox()
        Me.txtHei = New System.Windows.Forms.TextBox()
        Me.txtWid = New System.Windows.Forms.TextBox()
        Me.lblEXCEL = New System.Windows.Forms.Label()
        Me.fgSK = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgSK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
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
        Me.fg.Cols = New C1.Win.C1FlexGrid.ColumnCollection(6, 2, 0, 0, 0, 85, "0{Width:25;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:27;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fg.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.fg.Location = New System.Drawing.Point(352, 36)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 20
        Me.fg.Size = New System.Drawing.Size(442, 533)
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fg.Styles"))
        Me.fg.TabIndex = 0
        '
        'cboGiaovien
        '
        Me.cboGiaovien.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGiaovien.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGiaovien.Location = New System.Drawing.Point(8, 36)
        Me.cboGiaovien.Name = "cboGiaovien"
        Me.cboGiaovien.Size = New System.Drawing.Size(338, 23)
        Me.cboGiaovien.TabIndex = 1
        '
        'txtHei
        '
        Me.txtHei.Location = New System.Drawing.Point(224, 160)
        Me.txtHei.Name = "txtHei"
        Me.txtHei.Size = New System.Drawing.Size(30, 21)
        Me.txtHei.TabIndex = 62
        Me.txtHei.Text = "75"
        Me.txtHei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWid
        '
        Me.txtWid.Location = New System.Drawing.Point(192, 160)
        Me.txtWid.Name = "txtWid"
        Me.txtWid.Size = New System.Drawing.Size(30, 21)
        Me.txtWid.TabIndex = 61
        Me.txtWid.Text = "63"
        Me.txtWid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEXCEL
        '
        Me.lblEXCEL.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblEXCEL.ForeColor = System.Drawing.Color.Blue
        Me.lblEXCEL.Location = New System.Drawing.Point(264, 160)
        Me.lblEXCEL.Name = "lblEXCEL"
        Me.lblEXCEL.Size = New System.Drawing.Size(72, 24)
        Me.lblEXCEL.TabIndex = 64
        Me.lblEXCEL.Text = "Excel"
        Me.lblEXCEL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fgSK
        '
        Me.fgSK.AllowEditing = False
        Me.fgSK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fgSK.Cols = New C1.Win.C1FlexGrid.ColumnCollection(4, 1, 0, 0, 0, 85, "0{Width:25;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fgSK.Location = New System.Drawing.Point(8, 65)
        Me.fgSK.Name = "fgSK"
        Me.fgSK.Rows.Count = 20
        Me.fgSK.Size = New System.Drawing.Size(338, 504)
        Me.fgSK.Styles = New C1.Win.C1FlexGrid.CellStyleCollection(resources.GetString("fgSK.Styles"))
        Me.fgSK.TabIndex = 65
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        '
        'picLock
        '
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"), System.Drawing.Image)
        Me.picLock.Location = New System.Drawing.Point(392, 214)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(10, 9)
        Me.picLock.TabIndex = 75
        Me.picLock.TabStop = False
        Me.picLock.Visible = False
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(794, 25)
        Me.ToolStrip.TabIndex = 76
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(133, 22)
        Me.cmdPrint.Text = "In thời khoá biểu"
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(65, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'frmLich_gv
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(794, 570)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.fgSK)
        Me.Controls.Add(Me.lblEXCEL)
        Me.Controls.Add(Me.txtHei)
        Me.Controls.Add(Me.txtWid)
        Me.Controls.Add(Me.cboGiaovien)
        Me.Controls.Add(Me.fg)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmLich_gv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lich_gv"
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgSK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cboGiaovien As System.Windows.Forms.ComboBox
    Friend WithEvents txtHei As System.Windows.Forms.TextBox
    Friend WithEvents txtWid As System.Windows.Forms.TextBox
    Friend WithEvents fgSK As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblEXCEL As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
End Class
