<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class lorlaVia_SapXep_ToChucThi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.rdXepTheoABC = New System.Windows.Forms.RadioButton()
        Me.rdXepTheoLop = New System.Windows.Forms.RadioButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.txtSo_bao_danh = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDo_dai_SBD = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdXepTheoABC
        '
        Me.rdXepTheoABC.AutoSize = True
        Me.rdXepTheoABC.Location = New System.Drawing.Point(137, 114)
        Me.rdXepTheoABC.Name = "rdXepTheoABC"
        Me.rdXepTheoABC.Size = New System.Drawing.Size(164, 19)
        Me.rdXepTheoABC.TabIndex = 0
        Me.rdXepTheoABC.Text = "Sắp xếp thí sinh theo ABC"
        Me.rdXepTheoABC.UseVisualStyleBackColor = True
        '
        'rdXepTheoLop
        '
        Me.rdXepTheoLop.AutoSize = True
        Me.rdXepTheoLop.Checked = True
        Me.rdXepTheoLop.Location = New System.Drawing.Point(137, 138)
        Me.rdXepTheoLop.Name = "rdXepTheoLop"
        Me.rdXepTheoLop.Size = New System.Drawing.Size(291, 19)
        Me.rdXepTheoLop.TabIndex = 1
        Me.rdXepTheoLop.TabStop = True
        Me.rdXepTheoLop.Text = "Sắp xếp thí sinh theo Lớp hành chính rồi đến ABC"
        Me.rdXepTheoLop.UseVisualStyleBackColor = True
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(513, 25)
        Me.ToolStrip.TabIndex = 167
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.edittask_16x16
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(264, 22)
        Me.cmdExit.Text = "Chọn phương án sắp xếp Tổ chức thi"
        '
        'txtSo_bao_danh
        '
        Me.txtSo_bao_danh.Enabled = False
        Me.txtSo_bao_danh.Location = New System.Drawing.Point(139, 45)
        Me.txtSo_bao_danh.MaxLength = 20
        Me.txtSo_bao_danh.Name = "txtSo_bao_danh"
        Me.txtSo_bao_danh.Size = New System.Drawing.Size(164, 22)
        Me.txtSo_bao_danh.TabIndex = 168
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(40, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 24)
        Me.Label12.TabIndex = 169
        Me.Label12.Text = "Tiền tố SBD:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDo_dai_SBD
        '
        Me.txtDo_dai_SBD.Location = New System.Drawing.Point(245, 73)
        Me.txtDo_dai_SBD.MaxLength = 1
        Me.txtDo_dai_SBD.Name = "txtDo_dai_SBD"
        Me.txtDo_dai_SBD.Size = New System.Drawing.Size(58, 22)
        Me.txtDo_dai_SBD.TabIndex = 170
        Me.txtDo_dai_SBD.Text = "0"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(246, 24)
        Me.Label1.TabIndex = 171
        Me.Label1.Text = "Độ dài SBD (không tính tiền tố SBD):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(87, 174)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(310, 24)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "(VD: Độ dài là 3 thì SBD xuất phát từ 1 là 001)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lorlaVia_SapXep_ToChucThi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 207)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDo_dai_SBD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSo_bao_danh)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.rdXepTheoLop)
        Me.Controls.Add(Me.rdXepTheoABC)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_SapXep_ToChucThi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "lorlaVia_SapXep_ToChucThi"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rdXepTheoABC As Windows.Forms.RadioButton
    Friend WithEvents rdXepTheoLop As Windows.Forms.RadioButton
    Friend WithEvents ToolStrip As Windows.Forms.ToolStrip
    Friend WithEvents cmdExit As Windows.Forms.ToolStripButton
    Friend WithEvents txtSo_bao_danh As Windows.Forms.TextBox
    Friend WithEvents Label12 As Windows.Forms.Label
    Friend WithEvents txtDo_dai_SBD As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
End Class
