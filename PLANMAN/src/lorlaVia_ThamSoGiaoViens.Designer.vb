<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class lorlaVia_ThamSoGiaoViens
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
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
        Me.grcDanhSachGiaoVien = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachGiaoVien = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.Ma_cb = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Ho_ten = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Ngay_sinh = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.Ten_khoa = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnPhamViBan = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.isPham_vi_ban = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnPhamViUuTien = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.isPham_vi_uu_tien = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnPhamViMon = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.isPham_vi_mon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnPhamViPhong = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.isPham_vi_phong = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnXemThongKe = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.isThong_ke = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.btnThoat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnXuat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnChayTongHop = New DevExpress.XtraEditors.SimpleButton()
        Me.btnTaiDuLieu = New DevExpress.XtraEditors.SimpleButton()
        Me.colChon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.gridBand5 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.gridBand6 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.gridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        CType(Me.grcDanhSachGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachGiaoVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPhamViBan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPhamViUuTien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPhamViMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPhamViPhong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnXemThongKe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grcDanhSachGiaoVien
        '
        Me.grcDanhSachGiaoVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachGiaoVien.Location = New System.Drawing.Point(0, 0)
        Me.grcDanhSachGiaoVien.MainView = Me.grvDanhSachGiaoVien
        Me.grcDanhSachGiaoVien.Name = "grcDanhSachGiaoVien"
        Me.grcDanhSachGiaoVien.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnPhamViBan, Me.btnPhamViUuTien, Me.btnXemThongKe, Me.btnPhamViMon, Me.btnPhamViPhong})
        Me.grcDanhSachGiaoVien.Size = New System.Drawing.Size(1154, 557)
        Me.grcDanhSachGiaoVien.TabIndex = 1
        Me.grcDanhSachGiaoVien.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachGiaoVien})
        '
        'grvDanhSachGiaoVien
        '
        Me.grvDanhSachGiaoVien.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1, Me.gridBand2, Me.gridBand3, Me.gridBand5, Me.gridBand6, Me.gridBand4})
        Me.grvDanhSachGiaoVien.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.Ma_cb, Me.Ho_ten, Me.Ngay_sinh, Me.GridColumn14, Me.Ten_khoa, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.isPham_vi_ban, Me.isPham_vi_uu_tien, Me.isThong_ke, Me.BandedGridColumn1, Me.isPham_vi_mon, Me.isPham_vi_phong, Me.BandedGridColumn4, Me.colChon})
        Me.grvDanhSachGiaoVien.GridControl = Me.grcDanhSachGiaoVien
        Me.grvDanhSachGiaoVien.Name = "grvDanhSachGiaoVien"
        Me.grvDanhSachGiaoVien.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachGiaoVien.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachGiaoVien.OptionsView.ShowViewCaption = True
        Me.grvDanhSachGiaoVien.ViewCaption = "DANH SÁCH CÁN BỘ"
        '
        'Ma_cb
        '
        Me.Ma_cb.AppearanceHeader.Options.UseTextOptions = True
        Me.Ma_cb.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Ma_cb.Caption = "Mã cán bộ"
        Me.Ma_cb.FieldName = "Ma_cb"
        Me.Ma_cb.Name = "Ma_cb"
        Me.Ma_cb.Visible = True
        Me.Ma_cb.Width = 126
        '
        'Ho_ten
        '
        Me.Ho_ten.AppearanceHeader.Options.UseTextOptions = True
        Me.Ho_ten.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Ho_ten.Caption = "Họ tên"
        Me.Ho_ten.FieldName = "Ho_ten"
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.Visible = True
        Me.Ho_ten.Width = 228
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.AppearanceHeader.Options.UseTextOptions = True
        Me.Ngay_sinh.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Ngay_sinh.Caption = "Ngày sinh"
        Me.Ngay_sinh.FieldName = "Ngay_sinh"
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.Visible = True
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Bộ môn"
        Me.GridColumn14.FieldName = "Bo_mon"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.Width = 133
        '
        'Ten_khoa
        '
        Me.Ten_khoa.AppearanceCell.Options.UseTextOptions = True
        Me.Ten_khoa.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.Ten_khoa.AppearanceHeader.Options.UseTextOptions = True
        Me.Ten_khoa.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Ten_khoa.Caption = "Tên khoa"
        Me.Ten_khoa.FieldName = "Ten_khoa"
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.Visible = True
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Điều chỉnh"
        Me.GridColumn3.ColumnEdit = Me.btnPhamViBan
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        '
        'btnPhamViBan
        '
        Me.btnPhamViBan.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.highlightcellsrules_16x16
        Me.btnPhamViBan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnPhamViBan.Name = "btnPhamViBan"
        Me.btnPhamViBan.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'isPham_vi_ban
        '
        Me.isPham_vi_ban.AppearanceHeader.Options.UseTextOptions = True
        Me.isPham_vi_ban.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.isPham_vi_ban.Caption = "Có dữ liệu"
        Me.isPham_vi_ban.FieldName = "isPham_vi_ban"
        Me.isPham_vi_ban.Name = "isPham_vi_ban"
        Me.isPham_vi_ban.OptionsColumn.ReadOnly = True
        Me.isPham_vi_ban.Visible = True
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Điều chỉnh"
        Me.GridColumn4.ColumnEdit = Me.btnPhamViUuTien
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        '
        'btnPhamViUuTien
        '
        Me.btnPhamViUuTien.AutoHeight = False
        EditorButtonImageOptions2.Image = My.Resources.Resources.conditionalformatting_16x16
        Me.btnPhamViUuTien.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnPhamViUuTien.Name = "btnPhamViUuTien"
        Me.btnPhamViUuTien.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'isPham_vi_uu_tien
        '
        Me.isPham_vi_uu_tien.AppearanceHeader.Options.UseTextOptions = True
        Me.isPham_vi_uu_tien.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.isPham_vi_uu_tien.Caption = "Có dữ liệu"
        Me.isPham_vi_uu_tien.FieldName = "isPham_vi_uu_tien"
        Me.isPham_vi_uu_tien.Name = "isPham_vi_uu_tien"
        Me.isPham_vi_uu_tien.OptionsColumn.ReadOnly = True
        Me.isPham_vi_uu_tien.Visible = True
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn1.Caption = "Điều chỉnh"
        Me.BandedGridColumn1.ColumnEdit = Me.btnPhamViMon
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.Visible = True
        '
        'btnPhamViMon
        '
        Me.btnPhamViMon.AutoHeight = False
        EditorButtonImageOptions3.Image = My.Resources.Resources.textbox_16x16
        Me.btnPhamViMon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnPhamViMon.Name = "btnPhamViMon"
        Me.btnPhamViMon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'isPham_vi_mon
        '
        Me.isPham_vi_mon.AppearanceHeader.Options.UseTextOptions = True
        Me.isPham_vi_mon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.isPham_vi_mon.Caption = "Có dữ liệu"
        Me.isPham_vi_mon.FieldName = "isPham_vi_mon"
        Me.isPham_vi_mon.Name = "isPham_vi_mon"
        Me.isPham_vi_mon.OptionsColumn.ReadOnly = True
        Me.isPham_vi_mon.Visible = True
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.BandedGridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BandedGridColumn4.Caption = "Điều chỉnh"
        Me.BandedGridColumn4.ColumnEdit = Me.btnPhamViPhong
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.Visible = True
        '
        'btnPhamViPhong
        '
        Me.btnPhamViPhong.AutoHeight = False
        EditorButtonImageOptions4.Image = My.Resources.Resources.contentarrangeinrows_16x16
        Me.btnPhamViPhong.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnPhamViPhong.Name = "btnPhamViPhong"
        Me.btnPhamViPhong.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'isPham_vi_phong
        '
        Me.isPham_vi_phong.AppearanceHeader.Options.UseTextOptions = True
        Me.isPham_vi_phong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.isPham_vi_phong.Caption = "Có dữ liệu"
        Me.isPham_vi_phong.FieldName = "isPham_vi_phong"
        Me.isPham_vi_phong.Name = "isPham_vi_phong"
        Me.isPham_vi_phong.OptionsColumn.ReadOnly = True
        Me.isPham_vi_phong.Visible = True
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Xem"
        Me.GridColumn5.ColumnEdit = Me.btnXemThongKe
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        '
        'btnXemThongKe
        '
        Me.btnXemThongKe.AutoHeight = False
        EditorButtonImageOptions5.Image = My.Resources.Resources.opportunities_16x16
        Me.btnXemThongKe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnXemThongKe.Name = "btnXemThongKe"
        Me.btnXemThongKe.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'isThong_ke
        '
        Me.isThong_ke.AppearanceHeader.Options.UseTextOptions = True
        Me.isThong_ke.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.isThong_ke.Caption = "Có dữ liệu"
        Me.isThong_ke.FieldName = "isThong_ke"
        Me.isThong_ke.Name = "isThong_ke"
        Me.isThong_ke.OptionsColumn.ReadOnly = True
        Me.isThong_ke.Visible = True
        '
        'btnThoat
        '
        Me.btnThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnThoat.ImageOptions.Image = My.Resources.Resources.cancel_16x16
        Me.btnThoat.Location = New System.Drawing.Point(1079, 563)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(75, 28)
        Me.btnThoat.TabIndex = 2
        Me.btnThoat.Text = "Thoát"
        '
        'btnXuat
        '
        Me.btnXuat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXuat.ImageOptions.Image = My.Resources.Resources.opendoc_16x16
        Me.btnXuat.Location = New System.Drawing.Point(988, 563)
        Me.btnXuat.Name = "btnXuat"
        Me.btnXuat.Size = New System.Drawing.Size(85, 28)
        Me.btnXuat.TabIndex = 2
        Me.btnXuat.Text = "Xuất excel"
        '
        'btnChayTongHop
        '
        Me.btnChayTongHop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChayTongHop.ImageOptions.Image = My.Resources.Resources.employeeexcellence_16x16
        Me.btnChayTongHop.Location = New System.Drawing.Point(875, 563)
        Me.btnChayTongHop.Name = "btnChayTongHop"
        Me.btnChayTongHop.Size = New System.Drawing.Size(107, 28)
        Me.btnChayTongHop.TabIndex = 2
        Me.btnChayTongHop.Text = "Chạy tổng hợp"
        '
        'btnTaiDuLieu
        '
        Me.btnTaiDuLieu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTaiDuLieu.ImageOptions.Image = My.Resources.Resources.reset_16x16
        Me.btnTaiDuLieu.Location = New System.Drawing.Point(784, 563)
        Me.btnTaiDuLieu.Name = "btnTaiDuLieu"
        Me.btnTaiDuLieu.Size = New System.Drawing.Size(85, 28)
        Me.btnTaiDuLieu.TabIndex = 2
        Me.btnTaiDuLieu.Text = "Tải dữ liệu"
        '
        'colChon
        '
        Me.colChon.AppearanceHeader.Options.UseTextOptions = True
        Me.colChon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChon.Caption = "Chọn"
        Me.colChon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChon.FieldName = "Chon"
        Me.colChon.Name = "colChon"
        Me.colChon.Visible = True
        '
        'GridBand1
        '
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = "Thông tin"
        Me.GridBand1.Columns.Add(Me.colChon)
        Me.GridBand1.Columns.Add(Me.Ma_cb)
        Me.GridBand1.Columns.Add(Me.Ho_ten)
        Me.GridBand1.Columns.Add(Me.Ngay_sinh)
        Me.GridBand1.Columns.Add(Me.GridColumn14)
        Me.GridBand1.Columns.Add(Me.Ten_khoa)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.VisibleIndex = 0
        Me.GridBand1.Width = 712
        '
        'gridBand2
        '
        Me.gridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand2.Caption = "Phạm vi bận"
        Me.gridBand2.Columns.Add(Me.GridColumn3)
        Me.gridBand2.Columns.Add(Me.isPham_vi_ban)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.OptionsBand.FixedWidth = True
        Me.gridBand2.VisibleIndex = 1
        Me.gridBand2.Width = 150
        '
        'gridBand3
        '
        Me.gridBand3.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand3.Caption = "Phạm vi ưu tiên"
        Me.gridBand3.Columns.Add(Me.GridColumn4)
        Me.gridBand3.Columns.Add(Me.isPham_vi_uu_tien)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.OptionsBand.FixedWidth = True
        Me.gridBand3.VisibleIndex = 2
        Me.gridBand3.Width = 150
        '
        'gridBand5
        '
        Me.gridBand5.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand5.Caption = "Phạm vi môn"
        Me.gridBand5.Columns.Add(Me.BandedGridColumn1)
        Me.gridBand5.Columns.Add(Me.isPham_vi_mon)
        Me.gridBand5.Name = "gridBand5"
        Me.gridBand5.OptionsBand.FixedWidth = True
        Me.gridBand5.VisibleIndex = 3
        Me.gridBand5.Width = 150
        '
        'gridBand6
        '
        Me.gridBand6.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand6.Caption = "Phạm vi phòng"
        Me.gridBand6.Columns.Add(Me.BandedGridColumn4)
        Me.gridBand6.Columns.Add(Me.isPham_vi_phong)
        Me.gridBand6.Name = "gridBand6"
        Me.gridBand6.OptionsBand.FixedWidth = True
        Me.gridBand6.VisibleIndex = 4
        Me.gridBand6.Width = 150
        '
        'gridBand4
        '
        Me.gridBand4.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand4.Caption = "Thống kê"
        Me.gridBand4.Columns.Add(Me.GridColumn5)
        Me.gridBand4.Columns.Add(Me.isThong_ke)
        Me.gridBand4.Name = "gridBand4"
        Me.gridBand4.OptionsBand.FixedWidth = True
        Me.gridBand4.VisibleIndex = 5
        Me.gridBand4.Width = 150
        '
        'lorlaVia_ThamSoGiaoViens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1154, 598)
        Me.Controls.Add(Me.btnTaiDuLieu)
        Me.Controls.Add(Me.btnChayTongHop)
        Me.Controls.Add(Me.btnXuat)
        Me.Controls.Add(Me.btnThoat)
        Me.Controls.Add(Me.grcDanhSachGiaoVien)
        Me.Name = "lorlaVia_ThamSoGiaoViens"
        Me.Text = "lorlaVia_ThamSoGiaoViens"
        CType(Me.grcDanhSachGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachGiaoVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPhamViBan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPhamViUuTien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPhamViMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPhamViPhong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnXemThongKe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grcDanhSachGiaoVien As DevExpress.XtraGrid.GridControl
    Friend WithEvents btnPhamViBan As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnPhamViUuTien As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnXemThongKe As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnThoat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnXuat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnChayTongHop As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grvDanhSachGiaoVien As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents Ma_cb As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents Ho_ten As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents isPham_vi_ban As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents isPham_vi_uu_tien As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents isThong_ke As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnTaiDuLieu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Ngay_sinh As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnPhamViMon As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents isPham_vi_mon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents isPham_vi_phong As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents btnPhamViPhong As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Ten_khoa As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colChon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand5 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand6 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand4 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
End Class
