<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_TCT_ChonThanhPhanThi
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.grcDanhSachThanhPhanThi = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachThanhPhanThi = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnXoaThanhPhan = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.grcDanhSachThanhPhanThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachThanhPhanThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoaThanhPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSachThanhPhanThi
        '
        Me.grcDanhSachThanhPhanThi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachThanhPhanThi.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4)
        Me.grcDanhSachThanhPhanThi.Location = New System.Drawing.Point(8, 8)
        Me.grcDanhSachThanhPhanThi.MainView = Me.grvDanhSachThanhPhanThi
        Me.grcDanhSachThanhPhanThi.Margin = New System.Windows.Forms.Padding(4)
        Me.grcDanhSachThanhPhanThi.Name = "grcDanhSachThanhPhanThi"
        Me.grcDanhSachThanhPhanThi.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnXoaThanhPhan})
        Me.grcDanhSachThanhPhanThi.Size = New System.Drawing.Size(507, 387)
        Me.grcDanhSachThanhPhanThi.TabIndex = 6
        Me.grcDanhSachThanhPhanThi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachThanhPhanThi})
        '
        'grvDanhSachThanhPhanThi
        '
        Me.grvDanhSachThanhPhanThi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn12, Me.GridColumn10, Me.GridColumn11})
        Me.grvDanhSachThanhPhanThi.GridControl = Me.grcDanhSachThanhPhanThi
        Me.grvDanhSachThanhPhanThi.Name = "grvDanhSachThanhPhanThi"
        Me.grvDanhSachThanhPhanThi.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachThanhPhanThi.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grvDanhSachThanhPhanThi.OptionsSelection.MultiSelect = True
        Me.grvDanhSachThanhPhanThi.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachThanhPhanThi.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachThanhPhanThi.OptionsView.ShowViewCaption = True
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Chọn"
        Me.GridColumn12.FieldName = "Chon"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 0
        Me.GridColumn12.Width = 117
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Ký hiệu"
        Me.GridColumn10.FieldName = "Ky_hieu"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 1
        Me.GridColumn10.Width = 289
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Tên thành phần"
        Me.GridColumn11.FieldName = "Ten_thanh_phan"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        Me.GridColumn11.Width = 515
        '
        'btnXoaThanhPhan
        '
        Me.btnXoaThanhPhan.AutoHeight = False
        EditorButtonImageOptions1.Image = Global.PLANMAN.My.Resources.Resources.Remove
        Me.btnXoaThanhPhan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnXoaThanhPhan.Name = "btnXoaThanhPhan"
        Me.btnXoaThanhPhan.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.cancel_16x16
        Me.btnThoat.Location = New System.Drawing.Point(440, 402)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 28)
        Me.btnThoat.TabIndex = 13
        Me.btnThoat.Text = "Thoát"
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.ImageOptions.Image = Global.PLANMAN.My.Resources.Resources.save_16x16
        Me.btnLuu.Location = New System.Drawing.Point(359, 402)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(75, 28)
        Me.btnLuu.TabIndex = 13
        Me.btnLuu.Text = "Lưu"
        '
        'lorlaVia_TCT_ChonThanhPhanThi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 439)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.grcDanhSachThanhPhanThi)
        Me.Name = "lorlaVia_TCT_ChonThanhPhanThi"
        Me.Text = "lorlaVia_TCT_ChonThanhPhanThi"
        CType(Me.grcDanhSachThanhPhanThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachThanhPhanThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoaThanhPhan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grcDanhSachThanhPhanThi As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachThanhPhanThi As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnXoaThanhPhan As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
End Class
