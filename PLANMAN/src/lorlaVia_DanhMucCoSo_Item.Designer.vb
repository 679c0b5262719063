<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DanhMucCoSo_Item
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.txtMa_co_so = New DevExpress.XtraEditors.TextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTen_co_so = New DevExpress.XtraEditors.TextEdit()
        Me.txtDia_chi = New DevExpress.XtraEditors.TextEdit()
        Me.txtMo_ta_co_so = New DevExpress.XtraEditors.TextEdit()
        Me.chkIsNgoai_tinh = New DevExpress.XtraEditors.CheckEdit()
        Me.chkIsCoSoThucTap = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMa_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTen_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDia_chi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMo_ta_co_so.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsNgoai_tinh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCoSoThucTap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mã cơ sở"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(9, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Tên cơ sở"
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLuu.Appearance.Options.UseFont = True
        Me.btnLuu.ImageOptions.Image = My.Resources.Resources.save_16x16
        Me.btnLuu.Location = New System.Drawing.Point(170, 171)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(99, 23)
        Me.btnLuu.TabIndex = 4
        Me.btnLuu.Text = "Lưu"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThoat.Appearance.Options.UseFont = True
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(275, 171)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(99, 23)
        Me.btnThoat.TabIndex = 4
        Me.btnThoat.Text = "Thoát"
        '
        'txtMa_co_so
        '
        Me.txtMa_co_so.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMa_co_so.Location = New System.Drawing.Point(77, 7)
        Me.txtMa_co_so.Name = "txtMa_co_so"
        Me.txtMa_co_so.Size = New System.Drawing.Size(297, 20)
        Me.txtMa_co_so.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(9, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Địa chỉ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(9, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Mô tả cơ sở"
        '
        'txtTen_co_so
        '
        Me.txtTen_co_so.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTen_co_so.Location = New System.Drawing.Point(77, 33)
        Me.txtTen_co_so.Name = "txtTen_co_so"
        Me.txtTen_co_so.Size = New System.Drawing.Size(297, 20)
        Me.txtTen_co_so.TabIndex = 5
        '
        'txtDia_chi
        '
        Me.txtDia_chi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDia_chi.Location = New System.Drawing.Point(77, 59)
        Me.txtDia_chi.Name = "txtDia_chi"
        Me.txtDia_chi.Size = New System.Drawing.Size(297, 20)
        Me.txtDia_chi.TabIndex = 5
        '
        'txtMo_ta_co_so
        '
        Me.txtMo_ta_co_so.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMo_ta_co_so.Location = New System.Drawing.Point(77, 85)
        Me.txtMo_ta_co_so.Name = "txtMo_ta_co_so"
        Me.txtMo_ta_co_so.Size = New System.Drawing.Size(297, 20)
        Me.txtMo_ta_co_so.TabIndex = 5
        '
        'chkIsNgoai_tinh
        '
        Me.chkIsNgoai_tinh.Location = New System.Drawing.Point(77, 111)
        Me.chkIsNgoai_tinh.Name = "chkIsNgoai_tinh"
        Me.chkIsNgoai_tinh.Properties.Caption = "Cơ sở ngoại tỉnh"
        Me.chkIsNgoai_tinh.Size = New System.Drawing.Size(296, 20)
        Me.chkIsNgoai_tinh.TabIndex = 6
        '
        'chkIsCoSoThucTap
        '
        Me.chkIsCoSoThucTap.Location = New System.Drawing.Point(77, 137)
        Me.chkIsCoSoThucTap.Name = "chkIsCoSoThucTap"
        Me.chkIsCoSoThucTap.Properties.Caption = "Cơ sở thực hành/ thực tập"
        Me.chkIsCoSoThucTap.Size = New System.Drawing.Size(297, 20)
        Me.chkIsCoSoThucTap.TabIndex = 6
        '
        'lorlaVia_DanhMucCoSo_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 206)
        Me.Controls.Add(Me.chkIsCoSoThucTap)
        Me.Controls.Add(Me.chkIsNgoai_tinh)
        Me.Controls.Add(Me.txtMo_ta_co_so)
        Me.Controls.Add(Me.txtDia_chi)
        Me.Controls.Add(Me.txtTen_co_so)
        Me.Controls.Add(Me.txtMa_co_so)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "lorlaVia_DanhMucCoSo_Item"
        Me.Text = "Cơ sở"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMa_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTen_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDia_chi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMo_ta_co_so.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsNgoai_tinh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCoSoThucTap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtMa_co_so As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkIsCoSoThucTap As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkIsNgoai_tinh As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtMo_ta_co_so As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDia_chi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTen_co_so As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
