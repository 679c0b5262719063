<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class lorlaVia_TaoLopGhep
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_TaoLopGhep))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTen_lop_ghep = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSo_tiet_tuan = New System.Windows.Forms.TextBox()
        Me.txtSo_sv = New System.Windows.Forms.TextBox()
        Me.cmbID_phong = New System.Windows.Forms.ComboBox()
        Me.cmbID_cb = New System.Windows.Forms.ComboBox()
        Me.btnTao = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tên lớp ghép:"
        '
        'txtTen_lop_ghep
        '
        Me.txtTen_lop_ghep.Location = New System.Drawing.Point(115, 8)
        Me.txtTen_lop_ghep.Name = "txtTen_lop_ghep"
        Me.txtTen_lop_ghep.Size = New System.Drawing.Size(167, 25)
        Me.txtTen_lop_ghep.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Tên phòng:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Giáo viên:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Số sinh viên:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Số tiết tuần"
        '
        'txtSo_tiet_tuan
        '
        Me.txtSo_tiet_tuan.Location = New System.Drawing.Point(115, 128)
        Me.txtSo_tiet_tuan.Name = "txtSo_tiet_tuan"
        Me.txtSo_tiet_tuan.Size = New System.Drawing.Size(167, 25)
        Me.txtSo_tiet_tuan.TabIndex = 1
        '
        'txtSo_sv
        '
        Me.txtSo_sv.Location = New System.Drawing.Point(115, 98)
        Me.txtSo_sv.Name = "txtSo_sv"
        Me.txtSo_sv.Size = New System.Drawing.Size(167, 25)
        Me.txtSo_sv.TabIndex = 1
        '
        'cmbID_phong
        '
        Me.cmbID_phong.FormattingEnabled = True
        Me.cmbID_phong.Location = New System.Drawing.Point(115, 38)
        Me.cmbID_phong.Name = "cmbID_phong"
        Me.cmbID_phong.Size = New System.Drawing.Size(167, 25)
        Me.cmbID_phong.TabIndex = 2
        '
        'cmbID_cb
        '
        Me.cmbID_cb.FormattingEnabled = True
        Me.cmbID_cb.Location = New System.Drawing.Point(115, 68)
        Me.cmbID_cb.Name = "cmbID_cb"
        Me.cmbID_cb.Size = New System.Drawing.Size(167, 25)
        Me.cmbID_cb.TabIndex = 3
        '
        'btnTao
        '
        Me.btnTao.Image = CType(resources.GetObject("btnTao.Image"), System.Drawing.Image)
        Me.btnTao.Location = New System.Drawing.Point(207, 159)
        Me.btnTao.Name = "btnTao"
        Me.btnTao.Size = New System.Drawing.Size(75, 30)
        Me.btnTao.TabIndex = 4
        Me.btnTao.Text = "Tạo"
        '
        'lorlaVia_TaoLopGhep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(299, 199)
        Me.Controls.Add(Me.btnTao)
        Me.Controls.Add(Me.cmbID_cb)
        Me.Controls.Add(Me.cmbID_phong)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.txtSo_tiet_tuan)
        Me.Controls.Add(Me.txtTen_lop_ghep)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_TaoLopGhep"
        Me.Text = "lorlaVia_TaoLopGhep"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtTen_lop_ghep As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtSo_tiet_tuan As TextBox
    Friend WithEvents txtSo_sv As TextBox
    Friend WithEvents cmbID_phong As ComboBox
    Friend WithEvents cmbID_cb As ComboBox
    Friend WithEvents btnTao As DevExpress.XtraEditors.SimpleButton
End Class
