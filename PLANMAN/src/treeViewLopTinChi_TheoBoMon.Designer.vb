<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class treeViewLopTinChi_TheoBoMon
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtMaMon = New System.Windows.Forms.TextBox()
        Me.cmbNamHoc = New System.Windows.Forms.ComboBox()
        Me.cmbBoMon = New System.Windows.Forms.ComboBox()
        Me.cmbDotHoc = New System.Windows.Forms.ComboBox()
        Me.cmbHocKy = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.trvMain = New System.Windows.Forms.TreeView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTenMon = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTenMon)
        Me.GroupBox1.Controls.Add(Me.txtMaMon)
        Me.GroupBox1.Controls.Add(Me.cmbNamHoc)
        Me.GroupBox1.Controls.Add(Me.cmbBoMon)
        Me.GroupBox1.Controls.Add(Me.cmbDotHoc)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmbHocKy)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Điều kiện lọc"
        '
        'txtMaMon
        '
        Me.txtMaMon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtMaMon.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtMaMon.Location = New System.Drawing.Point(68, 95)
        Me.txtMaMon.Name = "txtMaMon"
        Me.txtMaMon.Size = New System.Drawing.Size(198, 23)
        Me.txtMaMon.TabIndex = 2
        '
        'cmbNamHoc
        '
        Me.cmbNamHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNamHoc.FormattingEnabled = True
        Me.cmbNamHoc.Location = New System.Drawing.Point(164, 20)
        Me.cmbNamHoc.Name = "cmbNamHoc"
        Me.cmbNamHoc.Size = New System.Drawing.Size(102, 23)
        Me.cmbNamHoc.TabIndex = 1
        '
        'cmbBoMon
        '
        Me.cmbBoMon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBoMon.FormattingEnabled = True
        Me.cmbBoMon.Location = New System.Drawing.Point(68, 70)
        Me.cmbBoMon.Name = "cmbBoMon"
        Me.cmbBoMon.Size = New System.Drawing.Size(198, 23)
        Me.cmbBoMon.TabIndex = 1
        '
        'cmbDotHoc
        '
        Me.cmbDotHoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDotHoc.FormattingEnabled = True
        Me.cmbDotHoc.Location = New System.Drawing.Point(68, 45)
        Me.cmbDotHoc.Name = "cmbDotHoc"
        Me.cmbDotHoc.Size = New System.Drawing.Size(198, 23)
        Me.cmbDotHoc.TabIndex = 1
        '
        'cmbHocKy
        '
        Me.cmbHocKy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHocKy.FormattingEnabled = True
        Me.cmbHocKy.Location = New System.Drawing.Point(68, 20)
        Me.cmbHocKy.Name = "cmbHocKy"
        Me.cmbHocKy.Size = New System.Drawing.Size(48, 23)
        Me.cmbHocKy.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Mã môn:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Bộ môn:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(120, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Năm:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Đợt học:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Học kỳ:"
        '
        'trvMain
        '
        Me.trvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvMain.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvMain.Location = New System.Drawing.Point(0, 152)
        Me.trvMain.Name = "trvMain"
        Me.trvMain.Size = New System.Drawing.Size(272, 452)
        Me.trvMain.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Tên môn:"
        '
        'txtTenMon
        '
        Me.txtTenMon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtTenMon.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtTenMon.Location = New System.Drawing.Point(68, 121)
        Me.txtTenMon.Name = "txtTenMon"
        Me.txtTenMon.Size = New System.Drawing.Size(198, 23)
        Me.txtTenMon.TabIndex = 2
        '
        'treeViewLopTinChi_TheoBoMon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.trvMain)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "treeViewLopTinChi_TheoBoMon"
        Me.Size = New System.Drawing.Size(272, 604)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbHocKy As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNamHoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDotHoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbBoMon As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMaMon As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents trvMain As System.Windows.Forms.TreeView
    Friend WithEvents txtTenMon As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
