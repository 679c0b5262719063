<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNhom_tu_chon_chung = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSo_nhom_tu_chon_dang_ky = New System.Windows.Forms.TextBox()
        Me.txtSo_nhom_tu_chon_chung = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grcHocPhan = New DevExpress.XtraGrid.GridControl()
        Me.grvHocPhan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colNhom_tu_chon_chung = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNhom_tu_chon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcHocPhanChon = New DevExpress.XtraGrid.GridControl()
        Me.grvHocPhanChon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colNhom_tu_chon_chung1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNhom_tu_chon1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSo_nhom_tu_chon_dang_ky = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdRemove = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgMain = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcHocPhanChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvHocPhanChon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(461, 279)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 20)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Chọn"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(3, 279)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(215, 20)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Nhóm tự chọn môn chung:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNhom_tu_chon_chung
        '
        Me.cmbNhom_tu_chon_chung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNhom_tu_chon_chung.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbNhom_tu_chon_chung.ItemHeight = 17
        Me.cmbNhom_tu_chon_chung.Location = New System.Drawing.Point(224, 275)
        Me.cmbNhom_tu_chon_chung.Name = "cmbNhom_tu_chon_chung"
        Me.cmbNhom_tu_chon_chung.Size = New System.Drawing.Size(231, 25)
        Me.cmbNhom_tu_chon_chung.TabIndex = 40
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(592, 279)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 20)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "trong"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(723, 279)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Nhóm"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSo_nhom_tu_chon_dang_ky
        '
        Me.txtSo_nhom_tu_chon_dang_ky.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_nhom_tu_chon_dang_ky.Location = New System.Drawing.Point(526, 276)
        Me.txtSo_nhom_tu_chon_dang_ky.MaxLength = 2
        Me.txtSo_nhom_tu_chon_dang_ky.Name = "txtSo_nhom_tu_chon_dang_ky"
        Me.txtSo_nhom_tu_chon_dang_ky.Size = New System.Drawing.Size(66, 25)
        Me.txtSo_nhom_tu_chon_dang_ky.TabIndex = 45
        '
        'txtSo_nhom_tu_chon_chung
        '
        Me.txtSo_nhom_tu_chon_chung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_nhom_tu_chon_chung.Location = New System.Drawing.Point(657, 276)
        Me.txtSo_nhom_tu_chon_chung.MaxLength = 2
        Me.txtSo_nhom_tu_chon_chung.Name = "txtSo_nhom_tu_chon_chung"
        Me.txtSo_nhom_tu_chon_chung.ReadOnly = True
        Me.txtSo_nhom_tu_chon_chung.Size = New System.Drawing.Size(66, 25)
        Me.txtSo_nhom_tu_chon_chung.TabIndex = 46
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'grcHocPhan
        '
        Me.grcHocPhan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcHocPhan.Location = New System.Drawing.Point(2, 1)
        Me.grcHocPhan.MainView = Me.grvHocPhan
        Me.grcHocPhan.Name = "grcHocPhan"
        Me.grcHocPhan.Size = New System.Drawing.Size(1038, 270)
        Me.grcHocPhan.TabIndex = 52
        Me.grcHocPhan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvHocPhan})
        '
        'grvHocPhan
        '
        Me.grvHocPhan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colNhom_tu_chon_chung, Me.colNhom_tu_chon})
        Me.grvHocPhan.GridControl = Me.grcHocPhan
        Me.grvHocPhan.Name = "grvHocPhan"
        Me.grvHocPhan.OptionsView.ShowGroupPanel = False
        '
        'colNhom_tu_chon_chung
        '
        Me.colNhom_tu_chon_chung.AppearanceCell.Options.UseTextOptions = True
        Me.colNhom_tu_chon_chung.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhom_tu_chon_chung.AppearanceHeader.Options.UseTextOptions = True
        Me.colNhom_tu_chon_chung.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhom_tu_chon_chung.Caption = "Nhóm tự chọn chung"
        Me.colNhom_tu_chon_chung.FieldName = "Nhom_tu_chon_chung"
        Me.colNhom_tu_chon_chung.Name = "colNhom_tu_chon_chung"
        Me.colNhom_tu_chon_chung.Visible = True
        Me.colNhom_tu_chon_chung.VisibleIndex = 0
        Me.colNhom_tu_chon_chung.Width = 92
        '
        'colNhom_tu_chon
        '
        Me.colNhom_tu_chon.AppearanceCell.Options.UseTextOptions = True
        Me.colNhom_tu_chon.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhom_tu_chon.AppearanceHeader.Options.UseTextOptions = True
        Me.colNhom_tu_chon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhom_tu_chon.Caption = "Nhóm tự chọn"
        Me.colNhom_tu_chon.FieldName = "Nhom_tu_chon"
        Me.colNhom_tu_chon.Name = "colNhom_tu_chon"
        Me.colNhom_tu_chon.Visible = True
        Me.colNhom_tu_chon.VisibleIndex = 1
        Me.colNhom_tu_chon.Width = 90
        '
        'grcHocPhanChon
        '
        Me.grcHocPhanChon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcHocPhanChon.Location = New System.Drawing.Point(2, 308)
        Me.grcHocPhanChon.MainView = Me.grvHocPhanChon
        Me.grcHocPhanChon.Name = "grcHocPhanChon"
        Me.grcHocPhanChon.Size = New System.Drawing.Size(1038, 221)
        Me.grcHocPhanChon.TabIndex = 53
        Me.grcHocPhanChon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvHocPhanChon})
        '
        'grvHocPhanChon
        '
        Me.grvHocPhanChon.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colNhom_tu_chon_chung1, Me.colNhom_tu_chon1, Me.colSo_nhom_tu_chon_dang_ky})
        Me.grvHocPhanChon.GridControl = Me.grcHocPhanChon
        Me.grvHocPhanChon.Name = "grvHocPhanChon"
        Me.grvHocPhanChon.OptionsView.ShowGroupPanel = False
        '
        'colNhom_tu_chon_chung1
        '
        Me.colNhom_tu_chon_chung1.AppearanceCell.Options.UseTextOptions = True
        Me.colNhom_tu_chon_chung1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhom_tu_chon_chung1.AppearanceHeader.Options.UseTextOptions = True
        Me.colNhom_tu_chon_chung1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhom_tu_chon_chung1.Caption = "Nhóm tự chọn môn chung"
        Me.colNhom_tu_chon_chung1.FieldName = "Nhom_tu_chon_chung"
        Me.colNhom_tu_chon_chung1.Name = "colNhom_tu_chon_chung1"
        Me.colNhom_tu_chon_chung1.Visible = True
        Me.colNhom_tu_chon_chung1.VisibleIndex = 0
        Me.colNhom_tu_chon_chung1.Width = 100
        '
        'colNhom_tu_chon1
        '
        Me.colNhom_tu_chon1.AppearanceCell.Options.UseTextOptions = True
        Me.colNhom_tu_chon1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhom_tu_chon1.AppearanceHeader.Options.UseTextOptions = True
        Me.colNhom_tu_chon1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhom_tu_chon1.Caption = "Số nhóm tự chọn"
        Me.colNhom_tu_chon1.FieldName = "So_nhom_tu_chon"
        Me.colNhom_tu_chon1.Name = "colNhom_tu_chon1"
        Me.colNhom_tu_chon1.Visible = True
        Me.colNhom_tu_chon1.VisibleIndex = 1
        Me.colNhom_tu_chon1.Width = 83
        '
        'colSo_nhom_tu_chon_dang_ky
        '
        Me.colSo_nhom_tu_chon_dang_ky.AppearanceCell.Options.UseTextOptions = True
        Me.colSo_nhom_tu_chon_dang_ky.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_nhom_tu_chon_dang_ky.AppearanceHeader.Options.UseTextOptions = True
        Me.colSo_nhom_tu_chon_dang_ky.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSo_nhom_tu_chon_dang_ky.Caption = "Số nhóm tự chọn đăng ký"
        Me.colSo_nhom_tu_chon_dang_ky.FieldName = "So_nhom_tu_chon_dang_ky"
        Me.colSo_nhom_tu_chon_dang_ky.Name = "colSo_nhom_tu_chon_dang_ky"
        Me.colSo_nhom_tu_chon_dang_ky.Visible = True
        Me.colSo_nhom_tu_chon_dang_ky.VisibleIndex = 2
        Me.colSo_nhom_tu_chon_dang_ky.Width = 241
        '
        'cmdRemove
        '
        Me.cmdRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRemove.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.cmdRemove.Appearance.Options.UseFont = True
        Me.cmdRemove.ImageOptions.ImageIndex = 4
        Me.cmdRemove.ImageOptions.ImageList = Me.ImgMain
        Me.cmdRemove.Location = New System.Drawing.Point(974, 274)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(66, 30)
        Me.cmdRemove.TabIndex = 172
        Me.cmdRemove.Text = "Xóa"
        '
        'ImgMain
        '
        Me.ImgMain.ImageStream = CType(resources.GetObject("ImgMain.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgMain.Images.SetKeyName(0, "Add.png")
        Me.ImgMain.Images.SetKeyName(1, "Back.png")
        Me.ImgMain.Images.SetKeyName(2, "Bar Chart.png")
        Me.ImgMain.Images.SetKeyName(3, "Comment.png")
        Me.ImgMain.Images.SetKeyName(4, "Delete.png")
        Me.ImgMain.Images.SetKeyName(5, "Email.png")
        Me.ImgMain.Images.SetKeyName(6, "excel.ico")
        Me.ImgMain.Images.SetKeyName(7, "Exit.png")
        Me.ImgMain.Images.SetKeyName(8, "Info.png")
        Me.ImgMain.Images.SetKeyName(9, "Line Chart.png")
        Me.ImgMain.Images.SetKeyName(10, "Load.png")
        Me.ImgMain.Images.SetKeyName(11, "Loading.png")
        Me.ImgMain.Images.SetKeyName(12, "Modify.png")
        Me.ImgMain.Images.SetKeyName(13, "Next.png")
        Me.ImgMain.Images.SetKeyName(14, "Picture.png")
        Me.ImgMain.Images.SetKeyName(15, "Pie Chart.png")
        Me.ImgMain.Images.SetKeyName(16, "Print.png")
        Me.ImgMain.Images.SetKeyName(17, "Profile.png")
        Me.ImgMain.Images.SetKeyName(18, "Save.png")
        Me.ImgMain.Images.SetKeyName(19, "Search.png")
        Me.ImgMain.Images.SetKeyName(20, "Warning.png")
        Me.ImgMain.Images.SetKeyName(21, "word.ico")
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Appearance.Font = New System.Drawing.Font("Times New Roman", 11.25!)
        Me.cmdAdd.Appearance.Options.UseFont = True
        Me.cmdAdd.ImageOptions.ImageIndex = 0
        Me.cmdAdd.ImageOptions.ImageList = Me.ImgMain
        Me.cmdAdd.Location = New System.Drawing.Point(903, 274)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(66, 30)
        Me.cmdAdd.TabIndex = 172
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.ImageOptions.ImageIndex = 7
        Me.cmdClose.ImageOptions.ImageList = Me.ImgMain
        Me.cmdClose.Location = New System.Drawing.Point(951, 533)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 30)
        Me.cmdClose.TabIndex = 173
        Me.cmdClose.Text = "Thoát"
        '
        'lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1043, 566)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.grcHocPhanChon)
        Me.Controls.Add(Me.grcHocPhan)
        Me.Controls.Add(Me.txtSo_nhom_tu_chon_chung)
        Me.Controls.Add(Me.txtSo_nhom_tu_chon_dang_ky)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbNhom_tu_chon_chung)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CHUONG TRINH DAO TAO - MON TU CHON"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcHocPhanChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvHocPhanChon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNhom_tu_chon_chung As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSo_nhom_tu_chon_dang_ky As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_nhom_tu_chon_chung As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents grcHocPhan As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvHocPhan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colNhom_tu_chon_chung As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNhom_tu_chon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcHocPhanChon As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvHocPhanChon As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colNhom_tu_chon_chung1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNhom_tu_chon1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSo_nhom_tu_chon_dang_ky As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRemove As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImgMain As DevExpress.Utils.ImageCollection
End Class
