<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportMonHoc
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
        Me.btnImport = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbChonFile = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDong_bo = New DevExpress.XtraEditors.SimpleButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.btnTai = New DevExpress.XtraEditors.SimpleButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnImport
        '
        Me.btnImport.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.Appearance.Options.UseFont = True
        Me.btnImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImport.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.Folder
        Me.btnImport.Location = New System.Drawing.Point(217, 15)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(117, 33)
        Me.btnImport.TabIndex = 0
        Me.btnImport.Text = "Open"
        '
        'cmbChonFile
        '
        Me.cmbChonFile.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbChonFile.FormattingEnabled = True
        Me.cmbChonFile.Location = New System.Drawing.Point(405, 15)
        Me.cmbChonFile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbChonFile.Name = "cmbChonFile"
        Me.cmbChonFile.Size = New System.Drawing.Size(160, 30)
        Me.cmbChonFile.TabIndex = 1
        Me.cmbChonFile.Text = "Chọn Sheet"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label1.Location = New System.Drawing.Point(357, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = ">>"
        '
        'btnDong_bo
        '
        Me.btnDong_bo.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDong_bo.Appearance.Options.UseFont = True
        Me.btnDong_bo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDong_bo.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.ChuyenLop
        Me.btnDong_bo.Location = New System.Drawing.Point(637, 15)
        Me.btnDong_bo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDong_bo.Name = "btnDong_bo"
        Me.btnDong_bo.Size = New System.Drawing.Size(128, 33)
        Me.btnDong_bo.TabIndex = 0
        Me.btnDong_bo.Text = "Import"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label2.Location = New System.Drawing.Point(589, 23)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = ">>"
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.FileName = "OpenFileDialog1"
        '
        'btnTai
        '
        Me.btnTai.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTai.Appearance.Options.UseFont = True
        Me.btnTai.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTai.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.DanhMuc
        Me.btnTai.Location = New System.Drawing.Point(16, 15)
        Me.btnTai.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnTai.Name = "btnTai"
        Me.btnTai.Size = New System.Drawing.Size(131, 33)
        Me.btnTai.TabIndex = 0
        Me.btnTai.Text = "Download"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label3.Location = New System.Drawing.Point(169, 23)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = ">>"
        '
        'frmImportMonHoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(777, 64)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbChonFile)
        Me.Controls.Add(Me.btnDong_bo)
        Me.Controls.Add(Me.btnTai)
        Me.Controls.Add(Me.btnImport)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.Name = "frmImportMonHoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ĐỒNG BỘ MÔN HỌC"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbChonFile As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDong_bo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnTai As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
