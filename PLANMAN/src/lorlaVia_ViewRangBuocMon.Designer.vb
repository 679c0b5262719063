<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_ViewRangBuocMon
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
        Me.grcDanhSachPhong = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachPhong = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExcel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSachPhong
        '
        Me.grcDanhSachPhong.AllowDrop = True
        Me.grcDanhSachPhong.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachPhong.Location = New System.Drawing.Point(2, 42)
        Me.grcDanhSachPhong.MainView = Me.grvDanhSachPhong
        Me.grcDanhSachPhong.Name = "grcDanhSachPhong"
        Me.grcDanhSachPhong.Size = New System.Drawing.Size(1134, 404)
        Me.grcDanhSachPhong.TabIndex = 105
        Me.grcDanhSachPhong.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachPhong})
        '
        'grvDanhSachPhong
        '
        Me.grvDanhSachPhong.Appearance.FocusedCell.BackColor = System.Drawing.Color.CornflowerBlue
        Me.grvDanhSachPhong.Appearance.FocusedCell.BackColor2 = System.Drawing.Color.PowderBlue
        Me.grvDanhSachPhong.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvDanhSachPhong.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7})
        Me.grvDanhSachPhong.GridControl = Me.grcDanhSachPhong
        Me.grvDanhSachPhong.Name = "grvDanhSachPhong"
        Me.grvDanhSachPhong.OptionsBehavior.AutoExpandAllGroups = True
        Me.grvDanhSachPhong.OptionsBehavior.Editable = False
        Me.grvDanhSachPhong.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Classic
        Me.grvDanhSachPhong.OptionsSelection.MultiSelect = True
        Me.grvDanhSachPhong.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvDanhSachPhong.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachPhong.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachPhong.OptionsView.ShowViewCaption = True
        Me.grvDanhSachPhong.ViewCaption = "DANH SÁCH PHÒNG THI"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "TT"
        Me.GridColumn1.FieldName = "TT"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 30
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Ký hiệu"
        Me.GridColumn2.FieldName = "Ky_hieu"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 71
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Tên môn"
        Me.GridColumn3.FieldName = "Ten_mon"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 162
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Số tín chỉ"
        Me.GridColumn4.FieldName = "So_tin_chi"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        Me.GridColumn4.Width = 53
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Danh sách các môn chung phạm vi sinh viên, không được phép xếp cùng thời điểm th" &
    "i"
        Me.GridColumn5.FieldName = "Ten_mon_trung_pham_vi_sv"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 6
        Me.GridColumn5.Width = 360
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Hình thức thi"
        Me.GridColumn6.FieldName = "Ten_hinh_thuc"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        Me.GridColumn6.Width = 76
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Tổng sinh viên dự thi"
        Me.GridColumn7.FieldName = "Tong_sv"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 3
        Me.GridColumn7.Width = 59
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.Image = Global.PLANMAN.My.Resources.Resources.Remove
        Me.btnThoat.Location = New System.Drawing.Point(1053, 9)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(82, 26)
        Me.btnThoat.TabIndex = 106
        Me.btnThoat.Text = "Thoát"
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.Image = Global.PLANMAN.My.Resources.Resources.insert_16x16
        Me.btnExcel.Location = New System.Drawing.Point(965, 9)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(82, 26)
        Me.btnExcel.TabIndex = 106
        Me.btnExcel.Text = "Xuất excel"
        '
        'lorlaVia_ViewRangBuocMon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1138, 449)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.grcDanhSachPhong)
        Me.Name = "lorlaVia_ViewRangBuocMon"
        Me.Text = "lorlaVia_ViewRangBuocMon"
        CType(Me.grcDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachPhong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grcDanhSachPhong As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachPhong As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
End Class
