<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class lorlaVia_NgayDuyetDangKyItem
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
        Me.dtpNgayHetHanDuyet = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'dtpNgayHetHanDuyet
        '
        Me.dtpNgayHetHanDuyet.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpNgayHetHanDuyet.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgayHetHanDuyet.Location = New System.Drawing.Point(228, 9)
        Me.dtpNgayHetHanDuyet.Name = "dtpNgayHetHanDuyet"
        Me.dtpNgayHetHanDuyet.Size = New System.Drawing.Size(141, 22)
        Me.dtpNgayHetHanDuyet.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Thời gian kết thúc duyệt đăng ký học:"
        '
        'btnLuu
        '
        Me.btnLuu.Location = New System.Drawing.Point(228, 37)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(141, 23)
        Me.btnLuu.TabIndex = 3
        Me.btnLuu.Text = "Cập nhật"
        '
        'lorlaVia_NgayDuyetDangKyItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 68)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpNgayHetHanDuyet)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_NgayDuyetDangKyItem"
        Me.Text = "lorlaVia_NgayDuyetDangKyItem"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dtpNgayHetHanDuyet As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
End Class
