<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DichChuyenTuan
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
        Me.lbHocKyDangKy = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnChuyen = New DevExpress.XtraEditors.SimpleButton()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.Tu_tuan_old = New System.Windows.Forms.NumericUpDown()
        Me.Tu_tuan_new = New System.Windows.Forms.NumericUpDown()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grcDanhSachTuan = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachTuan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabNavigationPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.Tu_tuan_old, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tu_tuan_new, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachTuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.TabNavigationPage1.SuspendLayout()
        Me.TabNavigationPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbHocKyDangKy
        '
        Me.lbHocKyDangKy.AutoSize = True
        Me.lbHocKyDangKy.Location = New System.Drawing.Point(3, 9)
        Me.lbHocKyDangKy.Name = "lbHocKyDangKy"
        Me.lbHocKyDangKy.Size = New System.Drawing.Size(51, 19)
        Me.lbHocKyDangKy.TabIndex = 1
        Me.lbHocKyDangKy.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Từ tuần"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Từ tuần mới"
        '
        'btnChuyen
        '
        Me.btnChuyen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnChuyen.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.btnChuyen.Appearance.Options.UseFont = True
        Me.btnChuyen.Location = New System.Drawing.Point(7, 193)
        Me.btnChuyen.Name = "btnChuyen"
        Me.btnChuyen.Size = New System.Drawing.Size(75, 28)
        Me.btnChuyen.TabIndex = 3
        Me.btnChuyen.Text = "Xác nhận"
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.btnThoat.Appearance.Options.UseFont = True
        Me.btnThoat.Location = New System.Drawing.Point(88, 193)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 28)
        Me.btnThoat.TabIndex = 3
        Me.btnThoat.Text = "Thoát"
        '
        'Tu_tuan_old
        '
        Me.Tu_tuan_old.Location = New System.Drawing.Point(91, 32)
        Me.Tu_tuan_old.Name = "Tu_tuan_old"
        Me.Tu_tuan_old.Size = New System.Drawing.Size(46, 26)
        Me.Tu_tuan_old.TabIndex = 2
        Me.Tu_tuan_old.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tu_tuan_new
        '
        Me.Tu_tuan_new.Location = New System.Drawing.Point(91, 64)
        Me.Tu_tuan_new.Name = "Tu_tuan_new"
        Me.Tu_tuan_new.Size = New System.Drawing.Size(46, 26)
        Me.Tu_tuan_new.TabIndex = 2
        Me.Tu_tuan_new.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Teal
        Me.Label5.Location = New System.Drawing.Point(3, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 19)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "*Bạn cần phải nhập chính xác"
        '
        'grcDanhSachTuan
        '
        Me.grcDanhSachTuan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSachTuan.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachTuan.MainView = Me.grvDanhSachTuan
        Me.grcDanhSachTuan.Name = "grcDanhSachTuan"
        Me.grcDanhSachTuan.Size = New System.Drawing.Size(325, 186)
        Me.grcDanhSachTuan.TabIndex = 4
        Me.grcDanhSachTuan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachTuan})
        '
        'grvDanhSachTuan
        '
        Me.grvDanhSachTuan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.grvDanhSachTuan.GridControl = Me.grcDanhSachTuan
        Me.grvDanhSachTuan.Name = "grvDanhSachTuan"
        Me.grvDanhSachTuan.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.[Default]
        Me.grvDanhSachTuan.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachTuan.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Tuần thứ"
        Me.GridColumn1.FieldName = "Tuan_thu"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 141
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Từ ngày"
        Me.GridColumn2.FieldName = "Tu_ngay"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 334
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Đến ngày"
        Me.GridColumn3.FieldName = "Den_ngay"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 336
        '
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.TabNavigationPage1)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage2)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane1.Location = New System.Drawing.Point(0, 0)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabNavigationPage1, Me.TabNavigationPage2})
        Me.TabPane1.RegularSize = New System.Drawing.Size(343, 274)
        Me.TabPane1.SelectedPage = Me.TabNavigationPage1
        Me.TabPane1.Size = New System.Drawing.Size(343, 274)
        Me.TabPane1.TabIndex = 5
        Me.TabPane1.Text = "TabPane1"
        '
        'TabNavigationPage1
        '
        Me.TabNavigationPage1.Caption = "Setting"
        Me.TabNavigationPage1.Controls.Add(Me.Label2)
        Me.TabNavigationPage1.Controls.Add(Me.btnThoat)
        Me.TabNavigationPage1.Controls.Add(Me.btnChuyen)
        Me.TabNavigationPage1.Controls.Add(Me.lbHocKyDangKy)
        Me.TabNavigationPage1.Controls.Add(Me.Tu_tuan_old)
        Me.TabNavigationPage1.Controls.Add(Me.Label3)
        Me.TabNavigationPage1.Controls.Add(Me.Label6)
        Me.TabNavigationPage1.Controls.Add(Me.Label4)
        Me.TabNavigationPage1.Controls.Add(Me.Label5)
        Me.TabNavigationPage1.Controls.Add(Me.Tu_tuan_new)
        Me.TabNavigationPage1.Controls.Add(Me.Label1)
        Me.TabNavigationPage1.Name = "TabNavigationPage1"
        Me.TabNavigationPage1.Size = New System.Drawing.Size(325, 229)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Teal
        Me.Label3.Location = New System.Drawing.Point(3, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(259, 19)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = " tuần đang bắt đầu để căn cứ dịch chuyển"
        '
        'TabNavigationPage2
        '
        Me.TabNavigationPage2.Caption = "Danh sách tuần"
        Me.TabNavigationPage2.Controls.Add(Me.grcDanhSachTuan)
        Me.TabNavigationPage2.Name = "TabNavigationPage2"
        Me.TabNavigationPage2.Size = New System.Drawing.Size(325, 186)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Teal
        Me.Label4.Location = New System.Drawing.Point(3, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(317, 19)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "*Các thời khoá biểu chứa phạm vi lớp này cũng sẽ "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Teal
        Me.Label6.Location = New System.Drawing.Point(3, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 19)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "dịch chuyển theo"
        '
        'lorlaVia_DichChuyenTuan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(343, 274)
        Me.Controls.Add(Me.TabPane1)
        Me.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "lorlaVia_DichChuyenTuan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "lorlaVia_DichChuyenTuan"
        CType(Me.Tu_tuan_old, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tu_tuan_new, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachTuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.TabNavigationPage1.ResumeLayout(False)
        Me.TabNavigationPage1.PerformLayout()
        Me.TabNavigationPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbHocKyDangKy As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnChuyen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tu_tuan_old As NumericUpDown
    Friend WithEvents Tu_tuan_new As NumericUpDown
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents grcDanhSachTuan As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachTuan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label5 As Label
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents TabNavigationPage1 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents Label3 As Label
    Friend WithEvents TabNavigationPage2 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
End Class
