<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_DotThiTheoKy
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
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colLan_thi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colCho_phep_gan_cb = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colGan_cb_tu_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colGan_cb_den_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colCho_phep_dang_ky_thi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colDang_ky_thi_tu_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colDang_ky_thi_den_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand5 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colCho_phep_dang_ky_phuc_khao = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colDang_ky_phuc_khao_tu_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colDang_ky_phuc_khao_den_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand6 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.colCho_phep_nhap_ket_qua_thi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colNhap_ket_qua_thi_tu_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.colNhap_ket_qua_thi_den_ngay = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnThem = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnSua = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnXoa = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnGanMon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnGanThanhPhanThi = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnTachDe = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnPhanQuyen = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemToggleSwitch1 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        Me.chkHienThiTatCa = New System.Windows.Forms.CheckBox()
        Me.luNamHoc = New DevExpress.XtraEditors.LookUpEdit()
        Me.luHocKy = New DevExpress.XtraEditors.LookUpEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnThem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnSua, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnGanMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnGanThanhPhanThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnTachDe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPhanQuyen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSach.Location = New System.Drawing.Point(6, 36)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnThem, Me.btnSua, Me.btnXoa, Me.btnGanMon, Me.btnTachDe, Me.btnPhanQuyen, Me.btnGanThanhPhanThi, Me.RepositoryItemToggleSwitch1})
        Me.grcDanhSach.Size = New System.Drawing.Size(1170, 463)
        Me.grcDanhSach.TabIndex = 3
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1, Me.gridBand3, Me.gridBand4, Me.gridBand5, Me.gridBand6, Me.gridBand2})
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.colGan_cb_tu_ngay, Me.colGan_cb_den_ngay, Me.colCho_phep_gan_cb, Me.colDang_ky_thi_tu_ngay, Me.colDang_ky_thi_den_ngay, Me.colCho_phep_dang_ky_thi, Me.colDang_ky_phuc_khao_tu_ngay, Me.colDang_ky_phuc_khao_den_ngay, Me.colCho_phep_dang_ky_phuc_khao, Me.colNhap_ket_qua_thi_tu_ngay, Me.colNhap_ket_qua_thi_den_ngay, Me.colCho_phep_nhap_ket_qua_thi, Me.colLan_thi})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.OptionsSelection.MultiSelect = True
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.OptionsView.ShowGroupPanel = False
        Me.grvDanhSach.OptionsView.ShowViewCaption = True
        '
        'GridBand1
        '
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = "Thông tin đợt"
        Me.GridBand1.Columns.Add(Me.GridColumn1)
        Me.GridBand1.Columns.Add(Me.colLan_thi)
        Me.GridBand1.Columns.Add(Me.GridColumn2)
        Me.GridBand1.Columns.Add(Me.GridColumn3)
        Me.GridBand1.Columns.Add(Me.GridColumn9)
        Me.GridBand1.Columns.Add(Me.GridColumn11)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 0
        Me.GridBand1.Width = 484
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Tên đợt"
        Me.GridColumn1.FieldName = "Ten_dot"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.Width = 43
        '
        'colLan_thi
        '
        Me.colLan_thi.AppearanceCell.Options.UseTextOptions = True
        Me.colLan_thi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLan_thi.AppearanceHeader.Options.UseTextOptions = True
        Me.colLan_thi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLan_thi.Caption = "Lần thi"
        Me.colLan_thi.FieldName = "Lan_thi"
        Me.colLan_thi.Name = "colLan_thi"
        Me.colLan_thi.Visible = True
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Từ ngày"
        Me.GridColumn2.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn2.FieldName = "Tu_ngay"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.Width = 43
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Đến ngày"
        Me.GridColumn3.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn3.FieldName = "Den_ngay"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.Width = 63
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Mô tả"
        Me.GridColumn9.FieldName = "Mo_ta"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Cán bộ tạo"
        Me.GridColumn11.FieldName = "Ho_ten"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.Width = 185
        '
        'gridBand3
        '
        Me.gridBand3.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand3.Caption = "Đăng ký cán bộ"
        Me.gridBand3.Columns.Add(Me.colCho_phep_gan_cb)
        Me.gridBand3.Columns.Add(Me.colGan_cb_tu_ngay)
        Me.gridBand3.Columns.Add(Me.colGan_cb_den_ngay)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.VisibleIndex = 1
        Me.gridBand3.Width = 234
        '
        'colCho_phep_gan_cb
        '
        Me.colCho_phep_gan_cb.AppearanceCell.Options.UseTextOptions = True
        Me.colCho_phep_gan_cb.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCho_phep_gan_cb.AppearanceHeader.Options.UseTextOptions = True
        Me.colCho_phep_gan_cb.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCho_phep_gan_cb.Caption = "Cho phép"
        Me.colCho_phep_gan_cb.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colCho_phep_gan_cb.FieldName = "Cho_phep_gan_cb"
        Me.colCho_phep_gan_cb.Name = "colCho_phep_gan_cb"
        Me.colCho_phep_gan_cb.Visible = True
        Me.colCho_phep_gan_cb.Width = 48
        '
        'colGan_cb_tu_ngay
        '
        Me.colGan_cb_tu_ngay.AppearanceCell.Options.UseTextOptions = True
        Me.colGan_cb_tu_ngay.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGan_cb_tu_ngay.AppearanceHeader.Options.UseTextOptions = True
        Me.colGan_cb_tu_ngay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGan_cb_tu_ngay.Caption = "Từ ngày"
        Me.colGan_cb_tu_ngay.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colGan_cb_tu_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colGan_cb_tu_ngay.FieldName = "Gan_cb_tu_ngay"
        Me.colGan_cb_tu_ngay.Name = "colGan_cb_tu_ngay"
        Me.colGan_cb_tu_ngay.Visible = True
        Me.colGan_cb_tu_ngay.Width = 48
        '
        'colGan_cb_den_ngay
        '
        Me.colGan_cb_den_ngay.AppearanceCell.Options.UseTextOptions = True
        Me.colGan_cb_den_ngay.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGan_cb_den_ngay.AppearanceHeader.Options.UseTextOptions = True
        Me.colGan_cb_den_ngay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGan_cb_den_ngay.Caption = "Đến ngày"
        Me.colGan_cb_den_ngay.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colGan_cb_den_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colGan_cb_den_ngay.FieldName = "Gan_cb_den_ngay"
        Me.colGan_cb_den_ngay.Name = "colGan_cb_den_ngay"
        Me.colGan_cb_den_ngay.Visible = True
        Me.colGan_cb_den_ngay.Width = 138
        '
        'gridBand4
        '
        Me.gridBand4.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand4.Caption = "Đăng ký đối tượng thi"
        Me.gridBand4.Columns.Add(Me.colCho_phep_dang_ky_thi)
        Me.gridBand4.Columns.Add(Me.colDang_ky_thi_tu_ngay)
        Me.gridBand4.Columns.Add(Me.colDang_ky_thi_den_ngay)
        Me.gridBand4.Name = "gridBand4"
        Me.gridBand4.VisibleIndex = 2
        Me.gridBand4.Width = 231
        '
        'colCho_phep_dang_ky_thi
        '
        Me.colCho_phep_dang_ky_thi.AppearanceCell.Options.UseTextOptions = True
        Me.colCho_phep_dang_ky_thi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCho_phep_dang_ky_thi.AppearanceHeader.Options.UseTextOptions = True
        Me.colCho_phep_dang_ky_thi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCho_phep_dang_ky_thi.Caption = "Cho phép"
        Me.colCho_phep_dang_ky_thi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colCho_phep_dang_ky_thi.FieldName = "Cho_phep_dang_ky_thi"
        Me.colCho_phep_dang_ky_thi.Name = "colCho_phep_dang_ky_thi"
        Me.colCho_phep_dang_ky_thi.Visible = True
        Me.colCho_phep_dang_ky_thi.Width = 45
        '
        'colDang_ky_thi_tu_ngay
        '
        Me.colDang_ky_thi_tu_ngay.AppearanceCell.Options.UseTextOptions = True
        Me.colDang_ky_thi_tu_ngay.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDang_ky_thi_tu_ngay.AppearanceHeader.Options.UseTextOptions = True
        Me.colDang_ky_thi_tu_ngay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDang_ky_thi_tu_ngay.Caption = "Từ ngày"
        Me.colDang_ky_thi_tu_ngay.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colDang_ky_thi_tu_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDang_ky_thi_tu_ngay.FieldName = "Dang_ky_thi_tu_ngay"
        Me.colDang_ky_thi_tu_ngay.Name = "colDang_ky_thi_tu_ngay"
        Me.colDang_ky_thi_tu_ngay.Visible = True
        Me.colDang_ky_thi_tu_ngay.Width = 45
        '
        'colDang_ky_thi_den_ngay
        '
        Me.colDang_ky_thi_den_ngay.AppearanceCell.Options.UseTextOptions = True
        Me.colDang_ky_thi_den_ngay.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDang_ky_thi_den_ngay.AppearanceHeader.Options.UseTextOptions = True
        Me.colDang_ky_thi_den_ngay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDang_ky_thi_den_ngay.Caption = "Đến ngày"
        Me.colDang_ky_thi_den_ngay.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colDang_ky_thi_den_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDang_ky_thi_den_ngay.FieldName = "Dang_ky_thi_den_ngay"
        Me.colDang_ky_thi_den_ngay.Name = "colDang_ky_thi_den_ngay"
        Me.colDang_ky_thi_den_ngay.Visible = True
        Me.colDang_ky_thi_den_ngay.Width = 141
        '
        'gridBand5
        '
        Me.gridBand5.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand5.Caption = "Đăng ký phúc khảo"
        Me.gridBand5.Columns.Add(Me.colCho_phep_dang_ky_phuc_khao)
        Me.gridBand5.Columns.Add(Me.colDang_ky_phuc_khao_tu_ngay)
        Me.gridBand5.Columns.Add(Me.colDang_ky_phuc_khao_den_ngay)
        Me.gridBand5.Name = "gridBand5"
        Me.gridBand5.VisibleIndex = 3
        Me.gridBand5.Width = 231
        '
        'colCho_phep_dang_ky_phuc_khao
        '
        Me.colCho_phep_dang_ky_phuc_khao.AppearanceCell.Options.UseTextOptions = True
        Me.colCho_phep_dang_ky_phuc_khao.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCho_phep_dang_ky_phuc_khao.AppearanceHeader.Options.UseTextOptions = True
        Me.colCho_phep_dang_ky_phuc_khao.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCho_phep_dang_ky_phuc_khao.Caption = "Cho phép"
        Me.colCho_phep_dang_ky_phuc_khao.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colCho_phep_dang_ky_phuc_khao.FieldName = "Cho_phep_dang_ky_phuc_khao"
        Me.colCho_phep_dang_ky_phuc_khao.Name = "colCho_phep_dang_ky_phuc_khao"
        Me.colCho_phep_dang_ky_phuc_khao.Visible = True
        Me.colCho_phep_dang_ky_phuc_khao.Width = 46
        '
        'colDang_ky_phuc_khao_tu_ngay
        '
        Me.colDang_ky_phuc_khao_tu_ngay.AppearanceCell.Options.UseTextOptions = True
        Me.colDang_ky_phuc_khao_tu_ngay.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDang_ky_phuc_khao_tu_ngay.AppearanceHeader.Options.UseTextOptions = True
        Me.colDang_ky_phuc_khao_tu_ngay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDang_ky_phuc_khao_tu_ngay.Caption = "Từ ngày"
        Me.colDang_ky_phuc_khao_tu_ngay.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colDang_ky_phuc_khao_tu_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDang_ky_phuc_khao_tu_ngay.FieldName = "Dang_ky_phuc_khao_tu_ngay"
        Me.colDang_ky_phuc_khao_tu_ngay.Name = "colDang_ky_phuc_khao_tu_ngay"
        Me.colDang_ky_phuc_khao_tu_ngay.Visible = True
        Me.colDang_ky_phuc_khao_tu_ngay.Width = 46
        '
        'colDang_ky_phuc_khao_den_ngay
        '
        Me.colDang_ky_phuc_khao_den_ngay.AppearanceCell.Options.UseTextOptions = True
        Me.colDang_ky_phuc_khao_den_ngay.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDang_ky_phuc_khao_den_ngay.AppearanceHeader.Options.UseTextOptions = True
        Me.colDang_ky_phuc_khao_den_ngay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDang_ky_phuc_khao_den_ngay.Caption = "Đến ngày"
        Me.colDang_ky_phuc_khao_den_ngay.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colDang_ky_phuc_khao_den_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDang_ky_phuc_khao_den_ngay.FieldName = "Dang_ky_phuc_khao_den_ngay"
        Me.colDang_ky_phuc_khao_den_ngay.Name = "colDang_ky_phuc_khao_den_ngay"
        Me.colDang_ky_phuc_khao_den_ngay.Visible = True
        Me.colDang_ky_phuc_khao_den_ngay.Width = 139
        '
        'gridBand6
        '
        Me.gridBand6.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand6.Caption = "Cán bộ vào kết quả thi"
        Me.gridBand6.Columns.Add(Me.colCho_phep_nhap_ket_qua_thi)
        Me.gridBand6.Columns.Add(Me.colNhap_ket_qua_thi_tu_ngay)
        Me.gridBand6.Columns.Add(Me.colNhap_ket_qua_thi_den_ngay)
        Me.gridBand6.Name = "gridBand6"
        Me.gridBand6.VisibleIndex = 4
        Me.gridBand6.Width = 179
        '
        'colCho_phep_nhap_ket_qua_thi
        '
        Me.colCho_phep_nhap_ket_qua_thi.AppearanceCell.Options.UseTextOptions = True
        Me.colCho_phep_nhap_ket_qua_thi.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCho_phep_nhap_ket_qua_thi.AppearanceHeader.Options.UseTextOptions = True
        Me.colCho_phep_nhap_ket_qua_thi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCho_phep_nhap_ket_qua_thi.Caption = "Cho phép"
        Me.colCho_phep_nhap_ket_qua_thi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colCho_phep_nhap_ket_qua_thi.FieldName = "Cho_phep_nhap_ket_qua_thi"
        Me.colCho_phep_nhap_ket_qua_thi.Name = "colCho_phep_nhap_ket_qua_thi"
        Me.colCho_phep_nhap_ket_qua_thi.Visible = True
        Me.colCho_phep_nhap_ket_qua_thi.Width = 46
        '
        'colNhap_ket_qua_thi_tu_ngay
        '
        Me.colNhap_ket_qua_thi_tu_ngay.AppearanceCell.Options.UseTextOptions = True
        Me.colNhap_ket_qua_thi_tu_ngay.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhap_ket_qua_thi_tu_ngay.AppearanceHeader.Options.UseTextOptions = True
        Me.colNhap_ket_qua_thi_tu_ngay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhap_ket_qua_thi_tu_ngay.Caption = "Từ ngày"
        Me.colNhap_ket_qua_thi_tu_ngay.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colNhap_ket_qua_thi_tu_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colNhap_ket_qua_thi_tu_ngay.FieldName = "Nhap_ket_qua_thi_tu_ngay"
        Me.colNhap_ket_qua_thi_tu_ngay.Name = "colNhap_ket_qua_thi_tu_ngay"
        Me.colNhap_ket_qua_thi_tu_ngay.Visible = True
        Me.colNhap_ket_qua_thi_tu_ngay.Width = 46
        '
        'colNhap_ket_qua_thi_den_ngay
        '
        Me.colNhap_ket_qua_thi_den_ngay.AppearanceCell.Options.UseTextOptions = True
        Me.colNhap_ket_qua_thi_den_ngay.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhap_ket_qua_thi_den_ngay.AppearanceHeader.Options.UseTextOptions = True
        Me.colNhap_ket_qua_thi_den_ngay.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNhap_ket_qua_thi_den_ngay.Caption = "Đến ngày"
        Me.colNhap_ket_qua_thi_den_ngay.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colNhap_ket_qua_thi_den_ngay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colNhap_ket_qua_thi_den_ngay.FieldName = "Nhap_ket_qua_thi_den_ngay"
        Me.colNhap_ket_qua_thi_den_ngay.Name = "colNhap_ket_qua_thi_den_ngay"
        Me.colNhap_ket_qua_thi_den_ngay.Visible = True
        Me.colNhap_ket_qua_thi_den_ngay.Width = 87
        '
        'gridBand2
        '
        Me.gridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand2.Caption = "Chức năng"
        Me.gridBand2.Columns.Add(Me.GridColumn4)
        Me.gridBand2.Columns.Add(Me.GridColumn5)
        Me.gridBand2.Columns.Add(Me.GridColumn6)
        Me.gridBand2.Columns.Add(Me.GridColumn7)
        Me.gridBand2.Columns.Add(Me.GridColumn12)
        Me.gridBand2.Columns.Add(Me.GridColumn8)
        Me.gridBand2.Columns.Add(Me.GridColumn10)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.VisibleIndex = 5
        Me.gridBand2.Width = 315
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Thêm"
        Me.GridColumn4.ColumnEdit = Me.btnThem
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.FixedWidth = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.Width = 45
        '
        'btnThem
        '
        Me.btnThem.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.add_16x16
        Me.btnThem.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnThem.Name = "btnThem"
        Me.btnThem.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Sửa"
        Me.GridColumn5.ColumnEdit = Me.btnSua
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.FixedWidth = True
        Me.GridColumn5.Visible = True
        Me.GridColumn5.Width = 45
        '
        'btnSua
        '
        Me.btnSua.AutoHeight = False
        EditorButtonImageOptions2.Image = My.Resources.Resources.edittask_16x16
        Me.btnSua.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnSua.Name = "btnSua"
        Me.btnSua.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Xóa"
        Me.GridColumn6.ColumnEdit = Me.btnXoa
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.FixedWidth = True
        Me.GridColumn6.Visible = True
        Me.GridColumn6.Width = 45
        '
        'btnXoa
        '
        Me.btnXoa.AutoHeight = False
        EditorButtonImageOptions3.Image = My.Resources.Resources.cancel_16x16
        Me.btnXoa.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "Gán môn"
        Me.GridColumn7.ColumnEdit = Me.btnGanMon
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.FixedWidth = True
        Me.GridColumn7.Visible = True
        Me.GridColumn7.Width = 45
        '
        'btnGanMon
        '
        Me.btnGanMon.AutoHeight = False
        EditorButtonImageOptions4.Image = My.Resources.Resources.insert_16x16
        Me.btnGanMon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnGanMon.Name = "btnGanMon"
        Me.btnGanMon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "Gán thành phần"
        Me.GridColumn12.ColumnEdit = Me.btnGanThanhPhanThi
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.FixedWidth = True
        Me.GridColumn12.Visible = True
        Me.GridColumn12.Width = 45
        '
        'btnGanThanhPhanThi
        '
        Me.btnGanThanhPhanThi.AutoHeight = False
        EditorButtonImageOptions5.Image = My.Resources.Resources.emptytablerowseparator_16x16
        Me.btnGanThanhPhanThi.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnGanThanhPhanThi.Name = "btnGanThanhPhanThi"
        Me.btnGanThanhPhanThi.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Tách đề"
        Me.GridColumn8.ColumnEdit = Me.btnTachDe
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.FixedWidth = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.Width = 45
        '
        'btnTachDe
        '
        Me.btnTachDe.AutoHeight = False
        EditorButtonImageOptions6.Image = My.Resources.Resources.squeeze_16x16
        Me.btnTachDe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnTachDe.Name = "btnTachDe"
        Me.btnTachDe.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Phân quyền"
        Me.GridColumn10.ColumnEdit = Me.btnPhanQuyen
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.FixedWidth = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.Width = 45
        '
        'btnPhanQuyen
        '
        Me.btnPhanQuyen.AutoHeight = False
        EditorButtonImageOptions7.Image = My.Resources.Resources.publicfix_16x16
        Me.btnPhanQuyen.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnPhanQuyen.Name = "btnPhanQuyen"
        Me.btnPhanQuyen.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemToggleSwitch1
        '
        Me.RepositoryItemToggleSwitch1.AutoHeight = False
        Me.RepositoryItemToggleSwitch1.Name = "RepositoryItemToggleSwitch1"
        Me.RepositoryItemToggleSwitch1.OffText = "Off"
        Me.RepositoryItemToggleSwitch1.OnText = "On"
        '
        'chkHienThiTatCa
        '
        Me.chkHienThiTatCa.AutoSize = True
        Me.chkHienThiTatCa.Location = New System.Drawing.Point(6, 11)
        Me.chkHienThiTatCa.Name = "chkHienThiTatCa"
        Me.chkHienThiTatCa.Size = New System.Drawing.Size(100, 19)
        Me.chkHienThiTatCa.TabIndex = 4
        Me.chkHienThiTatCa.Text = "Hiển thị tất cả"
        Me.chkHienThiTatCa.UseVisualStyleBackColor = True
        '
        'luNamHoc
        '
        Me.luNamHoc.Location = New System.Drawing.Point(283, 8)
        Me.luNamHoc.Name = "luNamHoc"
        Me.luNamHoc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luNamHoc.Properties.Appearance.Options.UseFont = True
        Me.luNamHoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luNamHoc.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nam_hoc", "Năm học"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Tu_ngay", "Từ ngày"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Den_ngay", "Đến ngày")})
        Me.luNamHoc.Properties.DisplayMember = "Nam_hoc"
        Me.luNamHoc.Properties.NullText = ""
        Me.luNamHoc.Properties.ValueMember = "Nam_hoc"
        Me.luNamHoc.Size = New System.Drawing.Size(89, 22)
        Me.luNamHoc.TabIndex = 138
        '
        'luHocKy
        '
        Me.luHocKy.Location = New System.Drawing.Point(167, 8)
        Me.luHocKy.Name = "luHocKy"
        Me.luHocKy.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.luHocKy.Properties.Appearance.Options.UseFont = True
        Me.luHocKy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luHocKy.Properties.NullText = ""
        Me.luHocKy.Size = New System.Drawing.Size(37, 22)
        Me.luHocKy.TabIndex = 139
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(226, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 136
        Me.Label2.Text = "Năm học"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(119, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Học kỳ"
        '
        'lorlaVia_DotThiTheoKy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1182, 502)
        Me.Controls.Add(Me.luNamHoc)
        Me.Controls.Add(Me.luHocKy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkHienThiTatCa)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_DotThiTheoKy"
        Me.Text = "lorlaVia_DotThiTheoKy"
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnThem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnSua, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnGanMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnGanThanhPhanThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnTachDe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPhanQuyen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luNamHoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luHocKy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents btnThem As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnSua As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnXoa As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnGanMon As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnTachDe As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents chkHienThiTatCa As CheckBox
    Friend WithEvents btnPhanQuyen As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnGanThanhPhanThi As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colCho_phep_gan_cb As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colGan_cb_tu_ngay As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colGan_cb_den_ngay As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colCho_phep_dang_ky_thi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colDang_ky_thi_tu_ngay As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colDang_ky_thi_den_ngay As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colCho_phep_dang_ky_phuc_khao As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colDang_ky_phuc_khao_tu_ngay As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colDang_ky_phuc_khao_den_ngay As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colCho_phep_nhap_ket_qua_thi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colNhap_ket_qua_thi_tu_ngay As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colNhap_ket_qua_thi_den_ngay As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepositoryItemToggleSwitch1 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents luNamHoc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luHocKy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colLan_thi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand4 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand5 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand6 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
End Class
