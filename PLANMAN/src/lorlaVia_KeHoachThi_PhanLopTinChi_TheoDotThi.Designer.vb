<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_KeHoachThi_PhanLopTinChi_TheoDotThi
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdTaoNhomThi = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.grdKeHoachThi = New System.Windows.Forms.DataGridView()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tin_chi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nhom_thi_so = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_so_phong_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_sinh_vien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_hinh_thuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdGanLopTinChi = New System.Windows.Forms.Button()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmbID_dot_thi = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblThoi_Gian_Thi = New System.Windows.Forms.Label()
        Me.grvDanhSachHocPhan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHo_ten = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcDanhSachLopTinChi = New DevExpress.XtraGrid.GridControl()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdKeHoachThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcDanhSachLopTinChi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Items.AddRange(New Object() {"1", "2"})
        Me.cmbHoc_ky.Location = New System.Drawing.Point(125, 26)
        Me.cmbHoc_ky.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(55, 24)
        Me.cmbHoc_ky.TabIndex = 126
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(39, 25)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 29)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Học kỳ:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Items.AddRange(New Object() {"1", "2"})
        Me.cmbNam_hoc.Location = New System.Drawing.Point(259, 26)
        Me.cmbNam_hoc.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(112, 24)
        Me.cmbNam_hoc.TabIndex = 124
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(190, 24)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 29)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Năm học:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTaoNhomThi, Me.cmdExcel, Me.cmdExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1023, 25)
        Me.ToolStrip.TabIndex = 127
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdTaoNhomThi
        '
        Me.cmdTaoNhomThi.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdTaoNhomThi.Image = My.Resources.Resources.Save
        Me.cmdTaoNhomThi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTaoNhomThi.Name = "cmdTaoNhomThi"
        Me.cmdTaoNhomThi.Size = New System.Drawing.Size(260, 22)
        Me.cmdTaoNhomThi.Text = "Cập nhật Số phòng thi cho học phần"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(93, 22)
        Me.cmdExcel.Text = "Xuất Excel"
        Me.cmdExcel.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.Close
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(65, 22)
        Me.cmdExit.Text = "Thoát"
        '
        'grdKeHoachThi
        '
        Me.grdKeHoachThi.AllowUserToAddRows = False
        Me.grdKeHoachThi.AllowUserToDeleteRows = False
        Me.grdKeHoachThi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdKeHoachThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdKeHoachThi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdKeHoachThi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ky_hieu, Me.Nam_hoc, Me.So_tin_chi, Me.Nhom_thi_so, Me.To_so_phong_thi, Me.So_sinh_vien, Me.Ten_hinh_thuc})
        Me.grdKeHoachThi.Location = New System.Drawing.Point(3, 52)
        Me.grdKeHoachThi.Name = "grdKeHoachThi"
        Me.grdKeHoachThi.ReadOnly = True
        Me.grdKeHoachThi.Size = New System.Drawing.Size(1017, 168)
        Me.grdKeHoachThi.TabIndex = 128
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_hieu.DefaultCellStyle = DataGridViewCellStyle7
        Me.Ky_hieu.HeaderText = "Ký hiệu"
        Me.Ky_hieu.MinimumWidth = 100
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        '
        'Nam_hoc
        '
        Me.Nam_hoc.DataPropertyName = "Ten_mon"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc.DefaultCellStyle = DataGridViewCellStyle8
        Me.Nam_hoc.FillWeight = 300.0!
        Me.Nam_hoc.HeaderText = "Tên môn"
        Me.Nam_hoc.MinimumWidth = 250
        Me.Nam_hoc.Name = "Nam_hoc"
        Me.Nam_hoc.ReadOnly = True
        Me.Nam_hoc.Width = 350
        '
        'So_tin_chi
        '
        Me.So_tin_chi.DataPropertyName = "So_tin_chi"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi.DefaultCellStyle = DataGridViewCellStyle9
        Me.So_tin_chi.HeaderText = "Số TC"
        Me.So_tin_chi.MinimumWidth = 60
        Me.So_tin_chi.Name = "So_tin_chi"
        Me.So_tin_chi.ReadOnly = True
        Me.So_tin_chi.Width = 80
        '
        'Nhom_thi_so
        '
        Me.Nhom_thi_so.DataPropertyName = "Nhom_thi_so"
        Me.Nhom_thi_so.HeaderText = "Nhóm thi"
        Me.Nhom_thi_so.Name = "Nhom_thi_so"
        Me.Nhom_thi_so.ReadOnly = True
        Me.Nhom_thi_so.Width = 120
        '
        'To_so_phong_thi
        '
        Me.To_so_phong_thi.DataPropertyName = "To_so_phong_thi"
        Me.To_so_phong_thi.HeaderText = "Số phòng thi"
        Me.To_so_phong_thi.Name = "To_so_phong_thi"
        Me.To_so_phong_thi.ReadOnly = True
        Me.To_so_phong_thi.Width = 110
        '
        'So_sinh_vien
        '
        Me.So_sinh_vien.DataPropertyName = "So_sinh_vien"
        Me.So_sinh_vien.HeaderText = "Số SV"
        Me.So_sinh_vien.Name = "So_sinh_vien"
        Me.So_sinh_vien.ReadOnly = True
        Me.So_sinh_vien.Width = 80
        '
        'Ten_hinh_thuc
        '
        Me.Ten_hinh_thuc.DataPropertyName = "Ten_hinh_thuc"
        Me.Ten_hinh_thuc.HeaderText = "Hình thức thi"
        Me.Ten_hinh_thuc.Name = "Ten_hinh_thuc"
        Me.Ten_hinh_thuc.ReadOnly = True
        Me.Ten_hinh_thuc.Width = 120
        '
        'cmdGanLopTinChi
        '
        Me.cmdGanLopTinChi.Image = My.Resources.Resources.Add
        Me.cmdGanLopTinChi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGanLopTinChi.Location = New System.Drawing.Point(12, 224)
        Me.cmdGanLopTinChi.Name = "cmdGanLopTinChi"
        Me.cmdGanLopTinChi.Size = New System.Drawing.Size(189, 34)
        Me.cmdGanLopTinChi.TabIndex = 130
        Me.cmdGanLopTinChi.Text = "Gán lớp tín chỉ cho nhóm thi"
        Me.cmdGanLopTinChi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdGanLopTinChi.UseVisualStyleBackColor = True
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Default
        '
        'cmbID_dot_thi
        '
        Me.cmbID_dot_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_dot_thi.Items.AddRange(New Object() {"1", "2"})
        Me.cmbID_dot_thi.Location = New System.Drawing.Point(431, 26)
        Me.cmbID_dot_thi.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbID_dot_thi.Name = "cmbID_dot_thi"
        Me.cmbID_dot_thi.Size = New System.Drawing.Size(55, 24)
        Me.cmbID_dot_thi.TabIndex = 167
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(374, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 29)
        Me.Label1.TabIndex = 166
        Me.Label1.Text = "Đợt thi:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblThoi_Gian_Thi
        '
        Me.lblThoi_Gian_Thi.BackColor = System.Drawing.Color.Transparent
        Me.lblThoi_Gian_Thi.Location = New System.Drawing.Point(496, 23)
        Me.lblThoi_Gian_Thi.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblThoi_Gian_Thi.Name = "lblThoi_Gian_Thi"
        Me.lblThoi_Gian_Thi.Size = New System.Drawing.Size(361, 29)
        Me.lblThoi_Gian_Thi.TabIndex = 168
        Me.lblThoi_Gian_Thi.Text = "Thời gian thi"
        Me.lblThoi_Gian_Thi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grvDanhSachHocPhan
        '
        Me.grvDanhSachHocPhan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.colHo_ten, Me.colTen})
        Me.grvDanhSachHocPhan.GridControl = Me.grcDanhSachLopTinChi
        Me.grvDanhSachHocPhan.GroupCount = 1
        Me.grvDanhSachHocPhan.Name = "grvDanhSachHocPhan"
        Me.grvDanhSachHocPhan.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Default
        Me.grvDanhSachHocPhan.OptionsSelection.MultiSelect = True
        Me.grvDanhSachHocPhan.OptionsView.ShowViewCaption = True
        Me.grvDanhSachHocPhan.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn3, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.grvDanhSachHocPhan.ViewCaption = "DANH SÁCH KẾ HOẠCH THI CỦA CÁC HỌC PHẦN TÍN CHỈ"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Ten_mon_group"
        Me.GridColumn3.FieldName = "Ten_mon_group"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'colHo_ten
        '
        Me.colHo_ten.Caption = "Lớp tín chỉ"
        Me.colHo_ten.FieldName = "Ten_lop_TC"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.OptionsColumn.ReadOnly = True
        Me.colHo_ten.Visible = True
        Me.colHo_ten.VisibleIndex = 0
        Me.colHo_ten.Width = 63
        '
        'colTen
        '
        Me.colTen.Caption = "Số SV"
        Me.colTen.FieldName = "So_sv"
        Me.colTen.Name = "colTen"
        Me.colTen.Visible = True
        Me.colTen.VisibleIndex = 1
        Me.colTen.Width = 46
        '
        'grcDanhSachLopTinChi
        '
        Me.grcDanhSachLopTinChi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachLopTinChi.Location = New System.Drawing.Point(0, 260)
        Me.grcDanhSachLopTinChi.MainView = Me.grvDanhSachHocPhan
        Me.grcDanhSachLopTinChi.Name = "grcDanhSachLopTinChi"
        Me.grcDanhSachLopTinChi.Size = New System.Drawing.Size(1020, 385)
        Me.grcDanhSachLopTinChi.TabIndex = 165
        Me.grcDanhSachLopTinChi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachHocPhan})
        '
        'lorlaVia_KeHoachThi_PhanLopTinChi_TheoDotThi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1023, 645)
        Me.Controls.Add(Me.lblThoi_Gian_Thi)
        Me.Controls.Add(Me.cmbID_dot_thi)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grcDanhSachLopTinChi)
        Me.Controls.Add(Me.cmdGanLopTinChi)
        Me.Controls.Add(Me.grdKeHoachThi)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "lorlaVia_KeHoachThi_PhanLopTinChi_TheoDotThi"
        Me.Text = "lorlaVia_KeHoachThi_PhanLopTinChi_TheoDotThi"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdKeHoachThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcDanhSachLopTinChi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdTaoNhomThi As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdKeHoachThi As System.Windows.Forms.DataGridView
    Friend WithEvents cmdGanLopTinChi As System.Windows.Forms.Button
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmbID_dot_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblThoi_Gian_Thi As System.Windows.Forms.Label
    Friend WithEvents grvDanhSachHocPhan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHo_ten As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcDanhSachLopTinChi As DevExpress.XtraGrid.GridControl
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tin_chi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom_thi_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents To_so_phong_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sinh_vien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_hinh_thuc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
