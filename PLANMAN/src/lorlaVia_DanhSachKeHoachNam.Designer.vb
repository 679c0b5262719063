<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DanhSachKeHoachNam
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
        Me.grcDanhSachNam = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachNam = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnKeHoachNam = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.SplitContainerControlNamTuan = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grcDanhSachTuan = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachTuan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.grcDanhSachNam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachNam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnKeHoachNam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControlNamTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControlNamTuan.SuspendLayout()
        CType(Me.grcDanhSachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSachNam
        '
        Me.grcDanhSachNam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachNam.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachNam.MainView = Me.grvDanhSachNam
        Me.grcDanhSachNam.Name = "grcDanhSachNam"
        Me.grcDanhSachNam.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnKeHoachNam})
        Me.grcDanhSachNam.Size = New System.Drawing.Size(373, 414)
        Me.grcDanhSachNam.TabIndex = 0
        Me.grcDanhSachNam.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachNam})
        '
        'grvDanhSachNam
        '
        Me.grvDanhSachNam.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4})
        Me.grvDanhSachNam.GridControl = Me.grcDanhSachNam
        Me.grvDanhSachNam.Name = "grvDanhSachNam"
        Me.grvDanhSachNam.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachNam.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachNam.OptionsView.ShowViewCaption = True
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Năm học"
        Me.GridColumn1.FieldName = "Nam_hoc"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 77
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Từ ngày"
        Me.GridColumn2.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn2.FieldName = "Tu_ngay"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 77
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Đến ngày"
        Me.GridColumn3.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn3.FieldName = "Den_ngay"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 77
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Thêm"
        Me.GridColumn4.ColumnEdit = Me.btnKeHoachNam
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.FixedWidth = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 50
        '
        'btnKeHoachNam
        '
        Me.btnKeHoachNam.AutoHeight = False
        EditorButtonImageOptions1.Image = Global.PLANMAN.My.Resources.Resources.printstartdate_16x16
        Me.btnKeHoachNam.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnKeHoachNam.Name = "btnKeHoachNam"
        Me.btnKeHoachNam.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'SplitContainerControlNamTuan
        '
        Me.SplitContainerControlNamTuan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControlNamTuan.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControlNamTuan.Name = "SplitContainerControlNamTuan"
        '
        'SplitContainerControlNamTuan.Panel1
        '
        Me.SplitContainerControlNamTuan.Panel1.Controls.Add(Me.grcDanhSachNam)
        Me.SplitContainerControlNamTuan.Panel1.Text = "Panel1"
        '
        'SplitContainerControlNamTuan.Panel2
        '
        Me.SplitContainerControlNamTuan.Panel2.Controls.Add(Me.grcDanhSachTuan)
        Me.SplitContainerControlNamTuan.Panel2.Text = "Panel2"
        Me.SplitContainerControlNamTuan.Size = New System.Drawing.Size(754, 414)
        Me.SplitContainerControlNamTuan.SplitterPosition = 373
        Me.SplitContainerControlNamTuan.TabIndex = 1
        Me.SplitContainerControlNamTuan.Text = "SplitContainerControl1"
        '
        'grcDanhSachTuan
        '
        Me.grcDanhSachTuan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachTuan.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachTuan.MainView = Me.grvDanhSachTuan
        Me.grcDanhSachTuan.Name = "grcDanhSachTuan"
        Me.grcDanhSachTuan.Size = New System.Drawing.Size(371, 414)
        Me.grcDanhSachTuan.TabIndex = 1
        Me.grcDanhSachTuan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachTuan})
        '
        'grvDanhSachTuan
        '
        Me.grvDanhSachTuan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5, Me.GridColumn6, Me.GridColumn7})
        Me.grvDanhSachTuan.GridControl = Me.grcDanhSachTuan
        Me.grvDanhSachTuan.Name = "grvDanhSachTuan"
        Me.grvDanhSachTuan.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachTuan.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachTuan.OptionsView.ShowViewCaption = True
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Tuần thứ"
        Me.GridColumn5.FieldName = "Tuan_thu"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Từ ngày"
        Me.GridColumn6.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn6.FieldName = "Tu_ngay"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 1
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Đến ngày"
        Me.GridColumn7.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.FieldName = "Den_ngay"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 2
        '
        'lorlaVia_DanhSachKeHoachNam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 414)
        Me.Controls.Add(Me.SplitContainerControlNamTuan)
        Me.Name = "lorlaVia_DanhSachKeHoachNam"
        Me.Text = "Kế hoạch năm"
        CType(Me.grcDanhSachNam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachNam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnKeHoachNam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControlNamTuan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControlNamTuan.ResumeLayout(False)
        CType(Me.grcDanhSachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grcDanhSachNam As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachNam As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SplitContainerControlNamTuan As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcDanhSachTuan As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachTuan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnKeHoachNam As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
End Class
