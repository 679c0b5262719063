<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ToChucThi_NC_UpdatePhong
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
        Me.grcPhong_thi = New DevExpress.XtraGrid.GridControl()
        Me.grvPhong_thi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_phong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colToa_nha = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTang = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhong = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lbThong_tin = New System.Windows.Forms.Label()
        Me.lbTT = New System.Windows.Forms.Label()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.grcPhong_thi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvPhong_thi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcPhong_thi
        '
        Me.grcPhong_thi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcPhong_thi.Location = New System.Drawing.Point(12, 84)
        Me.grcPhong_thi.MainView = Me.grvPhong_thi
        Me.grcPhong_thi.Name = "grcPhong_thi"
        Me.grcPhong_thi.Size = New System.Drawing.Size(825, 331)
        Me.grcPhong_thi.TabIndex = 156
        Me.grcPhong_thi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvPhong_thi})
        '
        'grvPhong_thi
        '
        Me.grvPhong_thi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChon, Me.colID_phong, Me.colToa_nha, Me.colTang, Me.colPhong})
        Me.grvPhong_thi.GridControl = Me.grcPhong_thi
        Me.grvPhong_thi.Name = "grvPhong_thi"
        Me.grvPhong_thi.OptionsView.AllowCellMerge = True
        Me.grvPhong_thi.OptionsView.ShowAutoFilterRow = True
        Me.grvPhong_thi.OptionsView.ShowGroupedColumns = True
        Me.grvPhong_thi.OptionsView.ShowGroupPanel = False
        Me.grvPhong_thi.OptionsView.ShowViewCaption = True
        '
        'colChon
        '
        Me.colChon.AppearanceHeader.Options.UseTextOptions = True
        Me.colChon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChon.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colChon.Caption = "Chọn"
        Me.colChon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colChon.Visible = True
        Me.colChon.VisibleIndex = 0
        '
        'colID_phong
        '
        Me.colID_phong.Caption = "ID phòng"
        Me.colID_phong.Name = "colID_phong"
        '
        'colToa_nha
        '
        Me.colToa_nha.AppearanceCell.Options.UseTextOptions = True
        Me.colToa_nha.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colToa_nha.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colToa_nha.AppearanceHeader.BackColor = System.Drawing.Color.White
        Me.colToa_nha.AppearanceHeader.Options.UseBackColor = True
        Me.colToa_nha.AppearanceHeader.Options.UseTextOptions = True
        Me.colToa_nha.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colToa_nha.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colToa_nha.Caption = "Tòa nhà"
        Me.colToa_nha.FieldName = "Ten_nha"
        Me.colToa_nha.Name = "colToa_nha"
        Me.colToa_nha.Visible = True
        Me.colToa_nha.VisibleIndex = 1
        '
        'colTang
        '
        Me.colTang.AppearanceCell.Options.UseTextOptions = True
        Me.colTang.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTang.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colTang.AppearanceHeader.BackColor2 = System.Drawing.Color.White
        Me.colTang.AppearanceHeader.Options.UseTextOptions = True
        Me.colTang.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTang.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colTang.Caption = "Tầng"
        Me.colTang.FieldName = "Ten_tang"
        Me.colTang.Name = "colTang"
        Me.colTang.Visible = True
        Me.colTang.VisibleIndex = 2
        '
        'colPhong
        '
        Me.colPhong.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhong.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colPhong.Caption = "Tên phòng"
        Me.colPhong.FieldName = "Ten_phong"
        Me.colPhong.Name = "colPhong"
        Me.colPhong.OptionsColumn.AllowEdit = False
        Me.colPhong.Visible = True
        Me.colPhong.VisibleIndex = 3
        '
        'lbThong_tin
        '
        Me.lbThong_tin.BackColor = System.Drawing.Color.Transparent
        Me.lbThong_tin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbThong_tin.ForeColor = System.Drawing.Color.Black
        Me.lbThong_tin.Location = New System.Drawing.Point(9, 9)
        Me.lbThong_tin.Name = "lbThong_tin"
        Me.lbThong_tin.Size = New System.Drawing.Size(823, 34)
        Me.lbThong_tin.TabIndex = 157
        Me.lbThong_tin.Text = "Năm học:"
        Me.lbThong_tin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbTT
        '
        Me.lbTT.BackColor = System.Drawing.Color.Transparent
        Me.lbTT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTT.ForeColor = System.Drawing.Color.Black
        Me.lbTT.Location = New System.Drawing.Point(9, 47)
        Me.lbTT.Name = "lbTT"
        Me.lbTT.Size = New System.Drawing.Size(823, 34)
        Me.lbTT.TabIndex = 157
        Me.lbTT.Text = "Năm học:"
        Me.lbTT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnThoat.Appearance.Options.UseFont = True
        Me.btnThoat.Image = My.Resources.Resources.Delete
        Me.btnThoat.ImageIndex = 22
        Me.btnThoat.Location = New System.Drawing.Point(756, 419)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(76, 30)
        Me.btnThoat.TabIndex = 185
        Me.btnThoat.Text = "Thoát"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Appearance.Options.UseFont = True
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.ImageIndex = 22
        Me.btnSave.Location = New System.Drawing.Point(652, 419)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 30)
        Me.btnSave.TabIndex = 184
        Me.btnSave.Text = "Cập nhật"
        '
        'lorlaVia_ToChucThi_NC_UpdatePhong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 452)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lbTT)
        Me.Controls.Add(Me.lbThong_tin)
        Me.Controls.Add(Me.grcPhong_thi)
        Me.Name = "lorlaVia_ToChucThi_NC_UpdatePhong"
        Me.Text = "Cập nhật phòng thi"
        CType(Me.grcPhong_thi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvPhong_thi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grcPhong_thi As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvPhong_thi As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colChon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_phong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colToa_nha As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTang As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lbThong_tin As Label
    Friend WithEvents lbTT As Label
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
End Class
