<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLapKeHoachThucTapLamSangXepLop
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
    Me.ToolStrip = New System.Windows.Forms.ToolStrip()
    Me.cmdSave = New System.Windows.Forms.ToolStripButton()
    Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
    Me.cmdExit = New System.Windows.Forms.ToolStripButton()
    Me.grdViewMonLamSang = New System.Windows.Forms.DataGridView()
    Me.ToolStrip.SuspendLayout()
    CType(Me.grdViewMonLamSang, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ToolStrip
    '
    Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdDelete, Me.cmdExit})
    Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip.Name = "ToolStrip"
    Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
    Me.ToolStrip.Size = New System.Drawing.Size(658, 25)
    Me.ToolStrip.TabIndex = 65
    Me.ToolStrip.Text = "ToolStrip1"
    '
    'cmdSave
    '
    Me.cmdSave.Image = Global.PLANMAN.My.Resources.Resources.Save
    Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdSave.Name = "cmdSave"
    Me.cmdSave.Size = New System.Drawing.Size(114, 22)
    Me.cmdSave.Text = "Xếp kế hoạch"
    '
    'cmdDelete
    '
    Me.cmdDelete.Image = Global.PLANMAN.My.Resources.Resources.Delete
    Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdDelete.Name = "cmdDelete"
    Me.cmdDelete.Size = New System.Drawing.Size(114, 22)
    Me.cmdDelete.Text = "Xóa kế hoạch"
    '
    'cmdExit
    '
    Me.cmdExit.Image = Global.PLANMAN.My.Resources.Resources.Close
    Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdExit.Name = "cmdExit"
    Me.cmdExit.Size = New System.Drawing.Size(65, 22)
    Me.cmdExit.Text = "Thoát"
    '
    'grdViewMonLamSang
    '
    Me.grdViewMonLamSang.AllowUserToAddRows = False
    Me.grdViewMonLamSang.AllowUserToDeleteRows = False
    Me.grdViewMonLamSang.AllowUserToResizeColumns = False
    Me.grdViewMonLamSang.AllowUserToResizeRows = False
    Me.grdViewMonLamSang.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
    Me.grdViewMonLamSang.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.grdViewMonLamSang.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdViewMonLamSang.Location = New System.Drawing.Point(-1, 28)
    Me.grdViewMonLamSang.Name = "grdViewMonLamSang"
    Me.grdViewMonLamSang.RowTemplate.Height = 30
    Me.grdViewMonLamSang.ShowCellErrors = False
    Me.grdViewMonLamSang.ShowCellToolTips = False
    Me.grdViewMonLamSang.Size = New System.Drawing.Size(659, 419)
    Me.grdViewMonLamSang.TabIndex = 68
    '
    'frmLapKeHoachThucTapLamSangXepLop
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(658, 442)
    Me.Controls.Add(Me.grdViewMonLamSang)
    Me.Controls.Add(Me.ToolStrip)
    Me.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmLapKeHoachThucTapLamSangXepLop"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "frmLamKeHoachThucTapLamSangXepLop"
    Me.ToolStrip.ResumeLayout(False)
    Me.ToolStrip.PerformLayout()
    CType(Me.grdViewMonLamSang, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
  Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
  Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
  Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
  Friend WithEvents grdViewMonLamSang As DataGridView
End Class
