<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_TraLog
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
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colUserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMay_tram = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThoi_diem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNoi_dung = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnReLoad = New DevExpress.XtraEditors.SimpleButton()
        Me.dtpThoiGian = New DevExpress.XtraEditors.DateEdit()
        Me.btnExport = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpThoiGian.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpThoiGian.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(1019, 464)
        Me.grcDanhSach.TabIndex = 221
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colUserName, Me.colMay_tram, Me.colThoi_diem, Me.colNoi_dung})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsFind.AllowFindPanel = False
        Me.grvDanhSach.OptionsFind.AlwaysVisible = True
        Me.grvDanhSach.OptionsFind.FindDelay = 500
        Me.grvDanhSach.OptionsFind.FindNullPrompt = "Nhập từ khóa để tìm kiếm"
        Me.grvDanhSach.OptionsPrint.EnableAppearanceEvenRow = True
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        '
        'colUserName
        '
        Me.colUserName.AppearanceHeader.Options.UseTextOptions = True
        Me.colUserName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colUserName.Caption = "Tên tài khoản"
        Me.colUserName.FieldName = "UserName"
        Me.colUserName.Name = "colUserName"
        Me.colUserName.Visible = True
        Me.colUserName.VisibleIndex = 0
        Me.colUserName.Width = 115
        '
        'colMay_tram
        '
        Me.colMay_tram.AppearanceHeader.Options.UseTextOptions = True
        Me.colMay_tram.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMay_tram.Caption = "Địa chỉ IP"
        Me.colMay_tram.FieldName = "May_tram"
        Me.colMay_tram.Name = "colMay_tram"
        Me.colMay_tram.Visible = True
        Me.colMay_tram.VisibleIndex = 1
        Me.colMay_tram.Width = 118
        '
        'colThoi_diem
        '
        Me.colThoi_diem.AppearanceHeader.Options.UseTextOptions = True
        Me.colThoi_diem.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThoi_diem.Caption = "Thời gian"
        Me.colThoi_diem.DisplayFormat.FormatString = "dd/MM/yyyy hh:mm:ss tt"
        Me.colThoi_diem.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colThoi_diem.FieldName = "Thoi_diem"
        Me.colThoi_diem.Name = "colThoi_diem"
        Me.colThoi_diem.Visible = True
        Me.colThoi_diem.VisibleIndex = 2
        Me.colThoi_diem.Width = 103
        '
        'colNoi_dung
        '
        Me.colNoi_dung.AppearanceHeader.Options.UseTextOptions = True
        Me.colNoi_dung.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNoi_dung.Caption = "Nội dung"
        Me.colNoi_dung.FieldName = "Noi_dung"
        Me.colNoi_dung.Name = "colNoi_dung"
        Me.colNoi_dung.Visible = True
        Me.colNoi_dung.VisibleIndex = 3
        Me.colNoi_dung.Width = 344
        '
        'btnReLoad
        '
        Me.btnReLoad.Location = New System.Drawing.Point(473, 13)
        Me.btnReLoad.Name = "btnReLoad"
        Me.btnReLoad.Size = New System.Drawing.Size(70, 20)
        Me.btnReLoad.TabIndex = 222
        Me.btnReLoad.Text = "Tải lại"
        '
        'dtpThoiGian
        '
        Me.dtpThoiGian.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpThoiGian.EditValue = Nothing
        Me.dtpThoiGian.Location = New System.Drawing.Point(909, 13)
        Me.dtpThoiGian.Name = "dtpThoiGian"
        Me.dtpThoiGian.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpThoiGian.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpThoiGian.Size = New System.Drawing.Size(98, 20)
        Me.dtpThoiGian.TabIndex = 223
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(546, 13)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(70, 20)
        Me.btnExport.TabIndex = 224
        Me.btnExport.Text = "Xuất"
        '
        'lorlaVia_TraLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1019, 464)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.dtpThoiGian)
        Me.Controls.Add(Me.btnReLoad)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "lorlaVia_TraLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tra cứu lịch sử người dùng"
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpThoiGian.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpThoiGian.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colUserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMay_tram As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colThoi_diem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNoi_dung As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnReLoad As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dtpThoiGian As DevExpress.XtraEditors.DateEdit
    Friend WithEvents btnExport As DevExpress.XtraEditors.SimpleButton
End Class
