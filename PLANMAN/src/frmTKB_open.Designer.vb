Partial Class frmTKB_open
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTKB_open))
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.lstNamhoc = New System.Windows.Forms.ListBox()
        Me.grpKy = New System.Windows.Forms.GroupBox()
        Me.radKy2 = New System.Windows.Forms.RadioButton()
        Me.radKy1 = New System.Windows.Forms.RadioButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdOpen = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.grpKy.SuspendLayout()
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
        '
        'lstNamhoc
        '
        Me.lstNamhoc.ItemHeight = 16
        Me.lstNamhoc.Location = New System.Drawing.Point(15, 35)
        Me.lstNamhoc.Name = "lstNamhoc"
        Me.lstNamhoc.Size = New System.Drawing.Size(245, 244)
        Me.lstNamhoc.TabIndex = 15
        '
        'grpKy
        '
        Me.grpKy.BackColor = System.Drawing.Color.Transparent
        Me.grpKy.Controls.Add(Me.radKy2)
        Me.grpKy.Controls.Add(Me.radKy1)
        Me.grpKy.Location = New System.Drawing.Point(12, 279)
        Me.grpKy.Name = "grpKy"
        Me.grpKy.Size = New System.Drawing.Size(250, 54)
        Me.grpKy.TabIndex = 16
        Me.grpKy.TabStop = False
        '
        'radKy2
        '
        Me.radKy2.Location = New System.Drawing.Point(127, 20)
        Me.radKy2.Name = "radKy2"
        Me.radKy2.Size = New System.Drawing.Size(112, 30)
        Me.radKy2.TabIndex = 16
        Me.radKy2.Text = "Học kỳ 2"
        '
        'radKy1
        '
        Me.radKy1.Checked = True
        Me.radKy1.Location = New System.Drawing.Point(8, 20)
        Me.radKy1.Name = "radKy1"
        Me.radKy1.Size = New System.Drawing.Size(112, 30)
        Me.radKy1.TabIndex = 15
        Me.radKy1.TabStop = True
        Me.radKy1.Text = "Học kỳ 1"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOpen, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(271, 25)
        Me.ToolStrip.TabIndex = 65
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdOpen
        '
        Me.cmdOpen.Image = My.Resources.Resources.Save
        Me.cmdOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(83, 22)
        Me.cmdOpen.Text = "Mở  TKB"
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(65, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'frmTKB_open
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(271, 340)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grpKy)
        Me.Controls.Add(Me.lstNamhoc)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTKB_open"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "0"
        Me.Text = "frmTKB_open"
        Me.grpKy.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents lstNamhoc As System.Windows.Forms.ListBox
    Friend WithEvents grpKy As System.Windows.Forms.GroupBox
    Friend WithEvents radKy1 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents radKy2 As System.Windows.Forms.RadioButton
End Class
