<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLichPhanBoMonHocLyThuyet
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colCaHoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnChiTiet = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colThu2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThu3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThu4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThu5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThu6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThu7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcChiTiet = New DevExpress.XtraGrid.GridControl()
        Me.grvChiTiet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTenLop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnReload)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(289, 104)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Phân bố môn học học phòng lý thuyết"
        '
        'btnReload
        '
        Me.btnReload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReload.Location = New System.Drawing.Point(216, 69)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(60, 23)
        Me.btnReload.TabIndex = 3
        Me.btnReload.Text = "Refresh"
        Me.btnReload.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(10, 39)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(198, 53)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "KTDK, KTĐK, QHDQ, QHĐQ,TH, GD45, GDQP, KTĐQ, TN, 62, 63, 64, 66"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown1.BackColor = System.Drawing.SystemColors.HotTrack
        Me.NumericUpDown1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.ForeColor = System.Drawing.Color.Yellow
        Me.NumericUpDown1.Location = New System.Drawing.Point(217, 17)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(59, 23)
        Me.NumericUpDown1.TabIndex = 1
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(153, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Tuần thứ:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mã môn thực hành"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GridControl1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grcChiTiet)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(751, 469)
        Me.SplitContainerControl1.SplitterPosition = 289
        Me.SplitContainerControl1.TabIndex = 3
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 104)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnChiTiet})
        Me.GridControl1.Size = New System.Drawing.Size(289, 365)
        Me.GridControl1.TabIndex = 3
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCaHoc, Me.colThu2, Me.colThu3, Me.colThu4, Me.colThu5, Me.colThu6, Me.colThu7})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colCaHoc
        '
        Me.colCaHoc.AppearanceCell.Font = New System.Drawing.Font("Times New Roman", 9.5!)
        Me.colCaHoc.AppearanceCell.Options.UseFont = True
        Me.colCaHoc.Caption = "Tiết"
        Me.colCaHoc.ColumnEdit = Me.btnChiTiet
        Me.colCaHoc.FieldName = "Tiet"
        Me.colCaHoc.Name = "colCaHoc"
        Me.colCaHoc.Visible = True
        Me.colCaHoc.VisibleIndex = 0
        '
        'btnChiTiet
        '
        Me.btnChiTiet.AutoHeight = False
        Me.btnChiTiet.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnChiTiet.Name = "btnChiTiet"
        '
        'colThu2
        '
        Me.colThu2.AppearanceCell.Font = New System.Drawing.Font("Times New Roman", 9.5!)
        Me.colThu2.AppearanceCell.Options.UseFont = True
        Me.colThu2.AppearanceCell.Options.UseTextOptions = True
        Me.colThu2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThu2.Caption = "Thứ 2"
        Me.colThu2.FieldName = "Thu_0"
        Me.colThu2.Name = "colThu2"
        Me.colThu2.Visible = True
        Me.colThu2.VisibleIndex = 1
        '
        'colThu3
        '
        Me.colThu3.AppearanceCell.Font = New System.Drawing.Font("Times New Roman", 9.5!)
        Me.colThu3.AppearanceCell.Options.UseFont = True
        Me.colThu3.AppearanceCell.Options.UseTextOptions = True
        Me.colThu3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThu3.Caption = "Thứ 3"
        Me.colThu3.FieldName = "Thu_1"
        Me.colThu3.Name = "colThu3"
        Me.colThu3.Visible = True
        Me.colThu3.VisibleIndex = 2
        '
        'colThu4
        '
        Me.colThu4.AppearanceCell.Font = New System.Drawing.Font("Times New Roman", 9.5!)
        Me.colThu4.AppearanceCell.Options.UseFont = True
        Me.colThu4.AppearanceCell.Options.UseTextOptions = True
        Me.colThu4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThu4.Caption = "Thứ 4"
        Me.colThu4.FieldName = "Thu_2"
        Me.colThu4.Name = "colThu4"
        Me.colThu4.Visible = True
        Me.colThu4.VisibleIndex = 3
        '
        'colThu5
        '
        Me.colThu5.AppearanceCell.Font = New System.Drawing.Font("Times New Roman", 9.5!)
        Me.colThu5.AppearanceCell.Options.UseFont = True
        Me.colThu5.AppearanceCell.Options.UseTextOptions = True
        Me.colThu5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThu5.Caption = "Thứ 5"
        Me.colThu5.FieldName = "Thu_3"
        Me.colThu5.Name = "colThu5"
        Me.colThu5.Visible = True
        Me.colThu5.VisibleIndex = 4
        '
        'colThu6
        '
        Me.colThu6.AppearanceCell.Font = New System.Drawing.Font("Times New Roman", 9.5!)
        Me.colThu6.AppearanceCell.Options.UseFont = True
        Me.colThu6.AppearanceCell.Options.UseTextOptions = True
        Me.colThu6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThu6.Caption = "Thứ 6"
        Me.colThu6.FieldName = "Thu_4"
        Me.colThu6.Name = "colThu6"
        Me.colThu6.Visible = True
        Me.colThu6.VisibleIndex = 5
        '
        'colThu7
        '
        Me.colThu7.AppearanceCell.Font = New System.Drawing.Font("Times New Roman", 9.5!)
        Me.colThu7.AppearanceCell.Options.UseFont = True
        Me.colThu7.AppearanceCell.Options.UseTextOptions = True
        Me.colThu7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThu7.Caption = "Thứ 7"
        Me.colThu7.FieldName = "Thu_5"
        Me.colThu7.Name = "colThu7"
        Me.colThu7.Visible = True
        Me.colThu7.VisibleIndex = 6
        '
        'grcChiTiet
        '
        Me.grcChiTiet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcChiTiet.Location = New System.Drawing.Point(0, 0)
        Me.grcChiTiet.MainView = Me.grvChiTiet
        Me.grcChiTiet.Name = "grcChiTiet"
        Me.grcChiTiet.Size = New System.Drawing.Size(457, 469)
        Me.grcChiTiet.TabIndex = 0
        Me.grcChiTiet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvChiTiet})
        '
        'grvChiTiet
        '
        Me.grvChiTiet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTenLop, Me.GridColumn2, Me.GridColumn3, Me.GridColumn1})
        Me.grvChiTiet.GridControl = Me.grcChiTiet
        Me.grvChiTiet.IndicatorWidth = 30
        Me.grvChiTiet.Name = "grvChiTiet"
        Me.grvChiTiet.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        Me.grvChiTiet.OptionsView.ShowAutoFilterRow = True
        Me.grvChiTiet.OptionsView.ShowGroupPanel = False
        Me.grvChiTiet.OptionsView.ShowViewCaption = True
        '
        'colTenLop
        '
        Me.colTenLop.Caption = "Tên lớp"
        Me.colTenLop.FieldName = "Ten_lop_hp"
        Me.colTenLop.Name = "colTenLop"
        Me.colTenLop.Visible = True
        Me.colTenLop.VisibleIndex = 1
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Thứ"
        Me.GridColumn2.FieldName = "Thu"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tiết"
        Me.GridColumn3.FieldName = "Tiet_hoc"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Tên môn"
        Me.GridColumn1.FieldName = "Ten_mon"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'frmLichPhanBoMonHocLyThuyet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 469)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmLichPhanBoMonHocLyThuyet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lịch phân bố môn học"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents btnReload As Button
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCaHoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnChiTiet As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colThu2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThu3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThu4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThu5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThu6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThu7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcChiTiet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvChiTiet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTenLop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
End Class
