<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptionSettingReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tgLandscape = New DevExpress.XtraEditors.ToggleSwitch()
        Me.nrHighHeader = New System.Windows.Forms.NumericUpDown()
        Me.btnDuyet = New DevExpress.XtraEditors.SimpleButton()
        Me.btnReset = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.tgActiveHeader = New DevExpress.XtraEditors.ToggleSwitch()
        Me.nrFontSizeHeader = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.luFontHeader = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.tgActiveDetail = New DevExpress.XtraEditors.ToggleSwitch()
        Me.luFontDetail = New DevExpress.XtraEditors.LookUpEdit()
        Me.nrFontSizeDetail = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nrHighDetail = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        CType(Me.tgLandscape.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrHighHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.tgActiveHeader.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrFontSizeHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luFontHeader.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.tgActiveDetail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luFontDetail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrFontSizeDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrHighDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Độ rộng dòng:"
        '
        'tgLandscape
        '
        Me.tgLandscape.Location = New System.Drawing.Point(12, 26)
        Me.tgLandscape.Name = "tgLandscape"
        Me.tgLandscape.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.tgLandscape.Properties.OffText = "Xoay dọc mẫu"
        Me.tgLandscape.Properties.OnText = "Xoay ngang mẫu"
        Me.tgLandscape.Size = New System.Drawing.Size(148, 18)
        Me.tgLandscape.TabIndex = 3
        '
        'nrHighHeader
        '
        Me.nrHighHeader.Location = New System.Drawing.Point(115, 30)
        Me.nrHighHeader.Name = "nrHighHeader"
        Me.nrHighHeader.Size = New System.Drawing.Size(124, 21)
        Me.nrHighHeader.TabIndex = 4
        Me.nrHighHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nrHighHeader.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'btnDuyet
        '
        Me.btnDuyet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDuyet.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.employeeexcellence_16x16
        Me.btnDuyet.Location = New System.Drawing.Point(171, 277)
        Me.btnDuyet.Name = "btnDuyet"
        Me.btnDuyet.Size = New System.Drawing.Size(68, 23)
        Me.btnDuyet.TabIndex = 7
        Me.btnDuyet.Text = "Duyệt"
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.historyitem_16x16
        Me.btnReset.Location = New System.Drawing.Point(97, 277)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(68, 23)
        Me.btnReset.TabIndex = 8
        Me.btnReset.Text = "Reset"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.tgActiveHeader)
        Me.GroupControl1.Controls.Add(Me.nrFontSizeHeader)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.luFontHeader)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.nrHighHeader)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Location = New System.Drawing.Point(-1, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(250, 111)
        Me.GroupControl1.TabIndex = 10
        Me.GroupControl1.Text = "Tiêu đề bảng"
        '
        'tgActiveHeader
        '
        Me.tgActiveHeader.Location = New System.Drawing.Point(170, 2)
        Me.tgActiveHeader.Name = "tgActiveHeader"
        Me.tgActiveHeader.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.tgActiveHeader.Properties.OffText = "Tắt"
        Me.tgActiveHeader.Properties.OnText = "Bật"
        Me.tgActiveHeader.Size = New System.Drawing.Size(68, 18)
        Me.tgActiveHeader.TabIndex = 14
        '
        'nrFontSizeHeader
        '
        Me.nrFontSizeHeader.Location = New System.Drawing.Point(115, 83)
        Me.nrFontSizeHeader.Name = "nrFontSizeHeader"
        Me.nrFontSizeHeader.Size = New System.Drawing.Size(124, 21)
        Me.nrFontSizeHeader.TabIndex = 13
        Me.nrFontSizeHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nrFontSizeHeader.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Font size:"
        '
        'luFontHeader
        '
        Me.luFontHeader.Location = New System.Drawing.Point(115, 57)
        Me.luFontHeader.Name = "luFontHeader"
        Me.luFontHeader.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton(){New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luFontHeader.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FontName", "Font")})
        Me.luFontHeader.Properties.DisplayMember = "FontName"
        Me.luFontHeader.Properties.NullText = ""
        Me.luFontHeader.Properties.ValueMember = "FontName"
        Me.luFontHeader.Size = New System.Drawing.Size(124, 20)
        Me.luFontHeader.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Font chữ:"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.tgActiveDetail)
        Me.GroupControl2.Controls.Add(Me.luFontDetail)
        Me.GroupControl2.Controls.Add(Me.nrFontSizeDetail)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.nrHighDetail)
        Me.GroupControl2.Controls.Add(Me.Label6)
        Me.GroupControl2.Location = New System.Drawing.Point(-1, 111)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(250, 111)
        Me.GroupControl2.TabIndex = 11
        Me.GroupControl2.Text = "Dòng detail"
        '
        'tgActiveDetail
        '
        Me.tgActiveDetail.Location = New System.Drawing.Point(170, 2)
        Me.tgActiveDetail.Name = "tgActiveDetail"
        Me.tgActiveDetail.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.tgActiveDetail.Properties.OffText = "Tắt"
        Me.tgActiveDetail.Properties.OnText = "Bật"
        Me.tgActiveDetail.Size = New System.Drawing.Size(68, 18)
        Me.tgActiveDetail.TabIndex = 15
        '
        'luFontDetail
        '
        Me.luFontDetail.Location = New System.Drawing.Point(115, 57)
        Me.luFontDetail.Name = "luFontDetail"
        Me.luFontDetail.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton(){New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luFontDetail.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FontName", "Font")})
        Me.luFontDetail.Properties.DisplayMember = "FontName"
        Me.luFontDetail.Properties.NullText = ""
        Me.luFontDetail.Properties.ValueMember = "FontName"
        Me.luFontDetail.Size = New System.Drawing.Size(124, 20)
        Me.luFontDetail.TabIndex = 14
        '
        'nrFontSizeDetail
        '
        Me.nrFontSizeDetail.Location = New System.Drawing.Point(115, 83)
        Me.nrFontSizeDetail.Name = "nrFontSizeDetail"
        Me.nrFontSizeDetail.Size = New System.Drawing.Size(124, 21)
        Me.nrFontSizeDetail.TabIndex = 13
        Me.nrFontSizeDetail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nrFontSizeDetail.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Font size:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Font chữ:"
        '
        'nrHighDetail
        '
        Me.nrHighDetail.Location = New System.Drawing.Point(115, 30)
        Me.nrHighDetail.Name = "nrHighDetail"
        Me.nrHighDetail.Size = New System.Drawing.Size(124, 21)
        Me.nrHighDetail.TabIndex = 4
        Me.nrHighDetail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nrHighDetail.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Độ rộng dòng:"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.tgLandscape)
        Me.GroupControl3.Location = New System.Drawing.Point(-1, 221)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(250, 52)
        Me.GroupControl3.TabIndex = 12
        Me.GroupControl3.Text = "Chung"
        '
        'frmOptionSettingReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(247, 304)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnDuyet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmOptionSettingReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cài đặt tùy chọn cho mẫu"
        CType(Me.tgLandscape.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrHighHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.tgActiveHeader.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrFontSizeHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luFontHeader.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.tgActiveDetail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luFontDetail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrFontSizeDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrHighDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents tgLandscape As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents nrHighHeader As NumericUpDown
    Friend WithEvents btnDuyet As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnReset As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents luFontHeader As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label4 As Label
    Friend WithEvents nrFontSizeHeader As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents nrFontSizeDetail As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents nrHighDetail As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents luFontDetail As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents tgActiveHeader As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents tgActiveDetail As DevExpress.XtraEditors.ToggleSwitch
End Class
