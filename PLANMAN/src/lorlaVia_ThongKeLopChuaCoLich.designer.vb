<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ThongKeLopChuaCoLich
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
        Me.RepositoryItemButtonEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnTongHopTrungPhamVi = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbLop = New DevExpress.XtraEditors.TokenEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabChuaGenLich = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcChuaGenLich = New DevExpress.XtraGrid.GridControl()
        Me.grvChuaGenLich = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabChuaXepLich = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grcChuaXepLich = New DevExpress.XtraGrid.GridControl()
        Me.grvChuaXepLich = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.btnXuatExcel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.RepositoryItemButtonEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbLop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabChuaGenLich.SuspendLayout()
        CType(Me.grcChuaGenLich, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvChuaGenLich, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabChuaXepLich.SuspendLayout()
        CType(Me.grcChuaXepLich, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvChuaXepLich, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RepositoryItemButtonEdit5
        '
        Me.RepositoryItemButtonEdit5.AutoHeight = False
        Me.RepositoryItemButtonEdit5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.RepositoryItemButtonEdit5.Name = "RepositoryItemButtonEdit5"
        Me.RepositoryItemButtonEdit5.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemButtonEdit3
        '
        Me.RepositoryItemButtonEdit3.AutoHeight = False
        Me.RepositoryItemButtonEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        Me.RepositoryItemButtonEdit3.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemButtonEdit2
        '
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        Me.RepositoryItemButtonEdit2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'btnTongHopTrungPhamVi
        '
        Me.btnTongHopTrungPhamVi.Image = My.Resources.Resources.refresh_16x16
        Me.btnTongHopTrungPhamVi.Location = New System.Drawing.Point(1140, 29)
        Me.btnTongHopTrungPhamVi.Name = "btnTongHopTrungPhamVi"
        Me.btnTongHopTrungPhamVi.Size = New System.Drawing.Size(90, 23)
        Me.btnTongHopTrungPhamVi.TabIndex = 30
        Me.btnTongHopTrungPhamVi.Text = "Tổng hợp"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Teal
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(590, 17)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "*Chọn phạm vi quét ở combo phía trến, ưu tiên phạm vi lớp sẽ check, nếu không sẽ t" &
    "hống kê cả đợt"
        '
        'cmbLop
        '
        Me.cmbLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLop.Location = New System.Drawing.Point(9, 3)
        Me.cmbLop.Name = "cmbLop"
        Me.cmbLop.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLop.Properties.Appearance.Options.UseFont = True
        Me.cmbLop.Properties.Separators.AddRange(New String() {","})
        Me.cmbLop.Size = New System.Drawing.Size(1221, 22)
        Me.cmbLop.TabIndex = 28
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        '
        'tabChuaGenLich
        '
        Me.tabChuaGenLich.Caption = "Chưa gen lịch"
        Me.tabChuaGenLich.Controls.Add(Me.grcChuaGenLich)
        Me.tabChuaGenLich.Name = "tabChuaGenLich"
        Me.tabChuaGenLich.Size = New System.Drawing.Size(1221, 417)
        '
        'grcChuaGenLich
        '
        Me.grcChuaGenLich.AllowDrop = True
        Me.grcChuaGenLich.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.grcChuaGenLich.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grcChuaGenLich.EmbeddedNavigator.Appearance.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.grcChuaGenLich.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.grcChuaGenLich.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grcChuaGenLich.Location = New System.Drawing.Point(0, 0)
        Me.grcChuaGenLich.MainView = Me.grvChuaGenLich
        Me.grcChuaGenLich.Name = "grcChuaGenLich"
        Me.grcChuaGenLich.Size = New System.Drawing.Size(1221, 417)
        Me.grcChuaGenLich.TabIndex = 32
        Me.grcChuaGenLich.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvChuaGenLich, Me.GridView5})
        '
        'grvChuaGenLich
        '
        Me.grvChuaGenLich.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grvChuaGenLich.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.grvChuaGenLich.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvChuaGenLich.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.grvChuaGenLich.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn11, Me.GridColumn12})
        Me.grvChuaGenLich.GridControl = Me.grcChuaGenLich
        Me.grvChuaGenLich.Name = "grvChuaGenLich"
        Me.grvChuaGenLich.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvChuaGenLich.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.grvChuaGenLich.OptionsView.AllowCellMerge = True
        Me.grvChuaGenLich.OptionsView.RowAutoHeight = True
        Me.grvChuaGenLich.OptionsView.ShowAutoFilterRow = True
        Me.grvChuaGenLich.OptionsView.ShowGroupPanel = False
        Me.grvChuaGenLich.OptionsView.ShowViewCaption = True
        Me.grvChuaGenLich.ViewCaption = "DANH SÁCH"
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Ký hiệu"
        Me.GridColumn5.FieldName = "Ky_hieu"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        Me.GridColumn5.Width = 84
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Tên môn"
        Me.GridColumn6.FieldName = "Ten_mon"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 1
        Me.GridColumn6.Width = 350
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Tên lớp hp"
        Me.GridColumn7.FieldName = "Ten_lop_hp"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 2
        Me.GridColumn7.Width = 130
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Phạm vi"
        Me.GridColumn8.FieldName = "Ten_lops"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 5
        Me.GridColumn8.Width = 132
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Sĩ số đã duyệt"
        Me.GridColumn11.FieldName = "Si_so_da_duyet"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 3
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Sĩ số đăng ký"
        Me.GridColumn12.FieldName = "Si_so_dang_ky"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 4
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.grcChuaGenLich
        Me.GridView5.Name = "GridView5"
        Me.GridView5.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        '
        'GridView2
        '
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        '
        'tabChuaXepLich
        '
        Me.tabChuaXepLich.Caption = "Chưa xếp lịch"
        Me.tabChuaXepLich.Controls.Add(Me.grcChuaXepLich)
        Me.tabChuaXepLich.Name = "tabChuaXepLich"
        Me.tabChuaXepLich.Size = New System.Drawing.Size(1221, 417)
        '
        'grcChuaXepLich
        '
        Me.grcChuaXepLich.AllowDrop = True
        Me.grcChuaXepLich.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.grcChuaXepLich.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grcChuaXepLich.EmbeddedNavigator.Appearance.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.grcChuaXepLich.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.grcChuaXepLich.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grcChuaXepLich.Location = New System.Drawing.Point(0, 0)
        Me.grcChuaXepLich.MainView = Me.grvChuaXepLich
        Me.grcChuaXepLich.Name = "grcChuaXepLich"
        Me.grcChuaXepLich.Size = New System.Drawing.Size(1221, 417)
        Me.grcChuaXepLich.TabIndex = 31
        Me.grcChuaXepLich.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvChuaXepLich, Me.GridView3})
        '
        'grvChuaXepLich
        '
        Me.grvChuaXepLich.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grvChuaXepLich.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.grvChuaXepLich.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvChuaXepLich.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.grvChuaXepLich.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn9, Me.GridColumn10})
        Me.grvChuaXepLich.GridControl = Me.grcChuaXepLich
        Me.grvChuaXepLich.Name = "grvChuaXepLich"
        Me.grvChuaXepLich.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvChuaXepLich.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.grvChuaXepLich.OptionsView.AllowCellMerge = True
        Me.grvChuaXepLich.OptionsView.RowAutoHeight = True
        Me.grvChuaXepLich.OptionsView.ShowAutoFilterRow = True
        Me.grvChuaXepLich.OptionsView.ShowGroupPanel = False
        Me.grvChuaXepLich.OptionsView.ShowViewCaption = True
        Me.grvChuaXepLich.ViewCaption = "DANH SÁCH"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Ký hiệu"
        Me.GridColumn1.FieldName = "Ky_hieu"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 61
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Tên môn"
        Me.GridColumn2.FieldName = "Ten_mon"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 287
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên lớp hp"
        Me.GridColumn3.FieldName = "Ten_lop_hp"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 111
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Phạm vi"
        Me.GridColumn4.FieldName = "Ten_lops"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 5
        Me.GridColumn4.Width = 114
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Sĩ số dã duyệt"
        Me.GridColumn9.FieldName = "Si_so_da_duyet"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 3
        Me.GridColumn9.Width = 64
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Sĩ số đăng ký"
        Me.GridColumn10.FieldName = "Si_so_dang_ky"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 4
        Me.GridColumn10.Width = 59
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.grcChuaXepLich
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        '
        'TabPane1
        '
        Me.TabPane1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabPane1.Controls.Add(Me.tabChuaXepLich)
        Me.TabPane1.Controls.Add(Me.tabChuaGenLich)
        Me.TabPane1.Location = New System.Drawing.Point(0, 58)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabChuaXepLich, Me.tabChuaGenLich})
        Me.TabPane1.RegularSize = New System.Drawing.Size(1239, 462)
        Me.TabPane1.SelectedPage = Me.tabChuaXepLich
        Me.TabPane1.Size = New System.Drawing.Size(1239, 462)
        Me.TabPane1.TabIndex = 0
        Me.TabPane1.Text = "TabPane1"
        '
        'btnXuatExcel
        '
        Me.btnXuatExcel.Image = My.Resources.Resources.insert_16x16
        Me.btnXuatExcel.Location = New System.Drawing.Point(1044, 29)
        Me.btnXuatExcel.Name = "btnXuatExcel"
        Me.btnXuatExcel.Size = New System.Drawing.Size(90, 23)
        Me.btnXuatExcel.TabIndex = 31
        Me.btnXuatExcel.Text = "Xuất"
        '
        'lorlaVia_ThongKeLopChuaCoLich
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1240, 520)
        Me.Controls.Add(Me.btnXuatExcel)
        Me.Controls.Add(Me.TabPane1)
        Me.Controls.Add(Me.btnTongHopTrungPhamVi)
        Me.Controls.Add(Me.cmbLop)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_ThongKeLopChuaCoLich"
        Me.Text = "lorlaVia_ThongKeLopChuaCoLich"
        CType(Me.RepositoryItemButtonEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbLop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabChuaGenLich.ResumeLayout(False)
        CType(Me.grcChuaGenLich, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvChuaGenLich, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabChuaXepLich.ResumeLayout(False)
        CType(Me.grcChuaXepLich, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvChuaXepLich, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbLop As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents Label1 As Label
    Friend WithEvents btnTongHopTrungPhamVi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabChuaGenLich As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabChuaXepLich As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents grcChuaXepLich As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvChuaXepLich As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents grcChuaGenLich As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvChuaGenLich As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnXuatExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
End Class
