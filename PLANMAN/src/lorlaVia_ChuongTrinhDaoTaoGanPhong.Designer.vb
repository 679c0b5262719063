<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ChuongTrinhDaoTaoGanPhong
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
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.grcDanhSachPhongChon = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachPhongChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnXoa = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachPhong = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachPhong = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnThem = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.grcDanhSachPhongChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachPhongChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSachPhongChon
        '
        Me.grcDanhSachPhongChon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachPhongChon.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachPhongChon.MainView = Me.grvDanhSachPhongChon
        Me.grcDanhSachPhongChon.Name = "grcDanhSachPhongChon"
        Me.grcDanhSachPhongChon.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnXoa})
        Me.grcDanhSachPhongChon.Size = New System.Drawing.Size(371, 336)
        Me.grcDanhSachPhongChon.TabIndex = 0
        Me.grcDanhSachPhongChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachPhongChon})
        '
        'grvDanhSachPhongChon
        '
        Me.grvDanhSachPhongChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn11})
        Me.grvDanhSachPhongChon.GridControl = Me.grcDanhSachPhongChon
        Me.grvDanhSachPhongChon.Name = "grvDanhSachPhongChon"
        Me.grvDanhSachPhongChon.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.[Default]
        Me.grvDanhSachPhongChon.OptionsSelection.MultiSelect = True
        Me.grvDanhSachPhongChon.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachPhongChon.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachPhongChon.OptionsView.ShowViewCaption = True
        Me.grvDanhSachPhongChon.ViewCaption = "DANH SÁCH PHÒNG ĐÃ CHỌN"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Cơ sở"
        Me.GridColumn1.FieldName = "Ten_co_so"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Số phòng"
        Me.GridColumn2.FieldName = "So_phong"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Sức chứa"
        Me.GridColumn3.FieldName = "Suc_chua"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Ghi chú"
        Me.GridColumn4.FieldName = "Ghi_chu"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Xóa"
        Me.GridColumn5.ColumnEdit = Me.btnXoa
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        '
        'btnXoa
        '
        Me.btnXoa.AutoHeight = False
        Me.btnXoa.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Remove, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "ID_phong"
        Me.GridColumn11.FieldName = "ID_phong"
        Me.GridColumn11.Name = "GridColumn11"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grcDanhSachPhongChon)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcDanhSachPhong)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(752, 336)
        Me.SplitContainerControl1.SplitterPosition = 371
        Me.SplitContainerControl1.TabIndex = 1
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'grcDanhSachPhong
        '
        Me.grcDanhSachPhong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachPhong.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachPhong.MainView = Me.grvDanhSachPhong
        Me.grcDanhSachPhong.Name = "grcDanhSachPhong"
        Me.grcDanhSachPhong.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnThem})
        Me.grcDanhSachPhong.Size = New System.Drawing.Size(376, 336)
        Me.grcDanhSachPhong.TabIndex = 1
        Me.grcDanhSachPhong.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachPhong})
        '
        'grvDanhSachPhong
        '
        Me.grvDanhSachPhong.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn12})
        Me.grvDanhSachPhong.GridControl = Me.grcDanhSachPhong
        Me.grvDanhSachPhong.Name = "grvDanhSachPhong"
        Me.grvDanhSachPhong.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.[Default]
        Me.grvDanhSachPhong.OptionsSelection.MultiSelect = True
        Me.grvDanhSachPhong.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachPhong.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachPhong.OptionsView.ShowViewCaption = True
        Me.grvDanhSachPhong.ViewCaption = "DANH SÁCH PHÒNG"
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Cơ sở"
        Me.GridColumn6.FieldName = "Ten_co_so"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Số phòng"
        Me.GridColumn7.FieldName = "So_phong"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 1
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Sức chứa"
        Me.GridColumn8.FieldName = "Suc_chua"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 2
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Ghi chú"
        Me.GridColumn9.FieldName = "Ghi_chu"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 3
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Thêm"
        Me.GridColumn10.ColumnEdit = Me.btnThem
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 4
        '
        'btnThem
        '
        Me.btnThem.AutoHeight = False
        Me.btnThem.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.apply_16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.btnThem.Name = "btnThem"
        Me.btnThem.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "ID_phong"
        Me.GridColumn12.FieldName = "ID_phong"
        Me.GridColumn12.Name = "GridColumn12"
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.Image = My.Resources.Resources.apply_16x16
        Me.btnLuu.Location = New System.Drawing.Point(647, 345)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(100, 31)
        Me.btnLuu.TabIndex = 2
        Me.btnLuu.Text = "Cập nhật"
        '
        'lorlaVia_ChuongTrinhDaoTaoGanPhong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 385)
        Me.Controls.Add(Me.btnLuu)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "lorlaVia_ChuongTrinhDaoTaoGanPhong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GAN PHONG"
        CType(Me.grcDanhSachPhongChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachPhongChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grcDanhSachPhongChon As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachPhongChon As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnXoa As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grcDanhSachPhong As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachPhong As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnThem As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
End Class
