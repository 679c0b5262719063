<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_KeHoachThi_TongHop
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
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grcDanhSachLop = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSachHocPhan = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colHo_ten = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChuyen_nganh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_lop = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdkeHoachThi_View = New System.Windows.Forms.Button()
        Me.cndLietKe = New System.Windows.Forms.Button()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.cmdThoat = New System.Windows.Forms.Button()
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSachHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Location = New System.Drawing.Point(188, 13)
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        Me.cmbNam_hoc.Size = New System.Drawing.Size(108, 23)
        Me.cmbNam_hoc.TabIndex = 144
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(128, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 23)
        Me.Label7.TabIndex = 143
        Me.Label7.Text = "Năm học:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Location = New System.Drawing.Point(70, 12)
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        Me.cmbHoc_ky.Size = New System.Drawing.Size(45, 23)
        Me.cmbHoc_ky.TabIndex = 145
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(12, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 23)
        Me.Label6.TabIndex = 142
        Me.Label6.Text = "Học kỳ:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grcDanhSachLop
        '
        Me.grcDanhSachLop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grcDanhSachLop.Location = New System.Drawing.Point(0, 42)
        Me.grcDanhSachLop.MainView = Me.grvDanhSachHocPhan
        Me.grcDanhSachLop.Name = "grcDanhSachLop"
        Me.grcDanhSachLop.Size = New System.Drawing.Size(784, 490)
        Me.grcDanhSachLop.TabIndex = 164
        Me.grcDanhSachLop.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSachHocPhan})
        '
        'grvDanhSachHocPhan
        '
        Me.grvDanhSachHocPhan.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colHo_ten, Me.colTen, Me.GridColumn6, Me.colChuyen_nganh, Me.GridColumn2, Me.colTen_lop, Me.GridColumn5})
        Me.grvDanhSachHocPhan.GridControl = Me.grcDanhSachLop
        Me.grvDanhSachHocPhan.Name = "grvDanhSachHocPhan"
        Me.grvDanhSachHocPhan.OptionsSelection.MultiSelect = True
        Me.grvDanhSachHocPhan.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSachHocPhan.OptionsView.ShowGroupPanel = False
        Me.grvDanhSachHocPhan.OptionsView.ShowViewCaption = True
        Me.grvDanhSachHocPhan.ViewCaption = "DANH SÁCH KẾ HOẠCH THI CỦA CÁC HỌC PHẦN TÍN CHỈ"
        '
        'colHo_ten
        '
        Me.colHo_ten.Caption = "Ký hiệu"
        Me.colHo_ten.FieldName = "Khoa_hoc"
        Me.colHo_ten.Name = "colHo_ten"
        Me.colHo_ten.OptionsColumn.ReadOnly = True
        Me.colHo_ten.Visible = True
        Me.colHo_ten.VisibleIndex = 0
        Me.colHo_ten.Width = 52
        '
        'colTen
        '
        Me.colTen.Caption = "Tên học phần"
        Me.colTen.FieldName = "Chuyen_nganh"
        Me.colTen.Name = "colTen"
        Me.colTen.Visible = True
        Me.colTen.VisibleIndex = 1
        Me.colTen.Width = 146
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Số lớp tín chỉ"
        Me.GridColumn6.FieldName = "Ten_lop"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 2
        Me.GridColumn6.Width = 89
        '
        'colChuyen_nganh
        '
        Me.colChuyen_nganh.Caption = "Số sv cả HP"
        Me.colChuyen_nganh.FieldName = "So_sv_du_dieu_kien_hoc_nganh1"
        Me.colChuyen_nganh.Name = "colChuyen_nganh"
        Me.colChuyen_nganh.Visible = True
        Me.colChuyen_nganh.VisibleIndex = 5
        Me.colChuyen_nganh.Width = 65
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Số lớp đã xếp"
        Me.GridColumn2.FieldName = "So_sv_nganh1"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 3
        Me.GridColumn2.Width = 38
        '
        'colTen_lop
        '
        Me.colTen_lop.Caption = "Số sv đã xếp"
        Me.colTen_lop.FieldName = "So_sv_hoc_lai_nganh1"
        Me.colTen_lop.Name = "colTen_lop"
        Me.colTen_lop.OptionsColumn.ReadOnly = True
        Me.colTen_lop.Visible = True
        Me.colTen_lop.VisibleIndex = 4
        Me.colTen_lop.Width = 43
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Đối tượng áp dụng"
        Me.GridColumn5.FieldName = "Tong_so"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 6
        Me.GridColumn5.Width = 40
        '
        'cmdkeHoachThi_View
        '
        Me.cmdkeHoachThi_View.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdkeHoachThi_View.BackColor = System.Drawing.Color.Transparent
        Me.cmdkeHoachThi_View.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdkeHoachThi_View.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdkeHoachThi_View.ForeColor = System.Drawing.Color.Brown
        Me.cmdkeHoachThi_View.Image = My.Resources.Resources.View
        Me.cmdkeHoachThi_View.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdkeHoachThi_View.Location = New System.Drawing.Point(90, 535)
        Me.cmdkeHoachThi_View.Name = "cmdkeHoachThi_View"
        Me.cmdkeHoachThi_View.Size = New System.Drawing.Size(162, 25)
        Me.cmdkeHoachThi_View.TabIndex = 192
        Me.cmdkeHoachThi_View.TabStop = False
        Me.cmdkeHoachThi_View.Text = "&Kế hoạch thi chi tiết"
        Me.cmdkeHoachThi_View.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdkeHoachThi_View.UseVisualStyleBackColor = False
        '
        'cndLietKe
        '
        Me.cndLietKe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cndLietKe.BackColor = System.Drawing.Color.Transparent
        Me.cndLietKe.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cndLietKe.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cndLietKe.ForeColor = System.Drawing.Color.Brown
        Me.cndLietKe.Image = My.Resources.Resources.Search
        Me.cndLietKe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cndLietKe.Location = New System.Drawing.Point(0, 535)
        Me.cndLietKe.Name = "cndLietKe"
        Me.cndLietKe.Size = New System.Drawing.Size(87, 25)
        Me.cndLietKe.TabIndex = 191
        Me.cndLietKe.TabStop = False
        Me.cndLietKe.Text = "&Liệt kê"
        Me.cndLietKe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cndLietKe.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.BackColor = System.Drawing.Color.Transparent
        Me.cmdExcel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdExcel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcel.ForeColor = System.Drawing.Color.Brown
        Me.cmdExcel.Image = My.Resources.Resources.Excel
        Me.cmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(258, 535)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(110, 25)
        Me.cmdExcel.TabIndex = 194
        Me.cmdExcel.TabStop = False
        Me.cmdExcel.Text = "Xuất &Excel"
        Me.cmdExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'cmdThoat
        '
        Me.cmdThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdThoat.BackColor = System.Drawing.Color.Transparent
        Me.cmdThoat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdThoat.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdThoat.ForeColor = System.Drawing.Color.Brown
        Me.cmdThoat.Image = My.Resources.Resources.Close
        Me.cmdThoat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdThoat.Location = New System.Drawing.Point(374, 535)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(84, 25)
        Me.cmdThoat.TabIndex = 195
        Me.cmdThoat.TabStop = False
        Me.cmdThoat.Text = "&Thoát"
        Me.cmdThoat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdThoat.UseVisualStyleBackColor = False
        '
        'lorlaVia_KeHoachThi_HocPhanTinCHi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.cmdThoat)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.cmdkeHoachThi_View)
        Me.Controls.Add(Me.cndLietKe)
        Me.Controls.Add(Me.grcDanhSachLop)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "lorlaVia_KeHoachThi_HocPhanTinCHi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "lorlaVia_KeHoachThi_HocPhanTinCHi"
        CType(Me.grcDanhSachLop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSachHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbNam_hoc As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents cmbHoc_ky As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents grcDanhSachLop As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSachHocPhan As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colHo_ten As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_lop As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChuyen_nganh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdkeHoachThi_View As Button
    Friend WithEvents cndLietKe As Button
    Friend WithEvents cmdExcel As Button
    Friend WithEvents cmdThoat As Button
End Class
