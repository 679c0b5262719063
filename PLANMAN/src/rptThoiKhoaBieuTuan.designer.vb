Imports DevExpress.XtraReports.UI

Partial Class rptThoiKhoaBieuTuan
	Inherits DevExpress.XtraReports.UI.XtraReport

	'XtraReport overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Report Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
	Friend WithEvents Ten_bo_mon As XRLabel
	Friend WithEvents Tieu_de_dot_hoc As XRLabel
	Friend WithEvents Tieu_de_nam_hoc As XRLabel
	Friend WithEvents PageHeader As PageHeaderBand
	Friend WithEvents XrTable1 As XRTable
	Friend WithEvents XrTableRow1 As XRTableRow
	Friend WithEvents XrTable2 As XRTable
	Friend WithEvents XrTableRow2 As XRTableRow
	Friend WithEvents XrTableCell7 As XRTableCell
	Friend WithEvents Ma_cb As XRTableCell
	Friend WithEvents Ten_mon As XRTableCell
	Friend WithEvents So_phong As XRTableCell
	Friend WithEvents XrTableCell18 As XRTableCell
	Friend WithEvents ReportFooter As ReportFooterBand
	Friend WithEvents XrTableCell1 As XRTableCell
	Friend WithEvents XrTableCell2 As XRTableCell
	Friend WithEvents XrTableCell4 As XRTableCell
	Friend WithEvents Ten_lop_tc As XRTableCell
	Friend WithEvents XrTableCell6 As XRTableCell
	Friend WithEvents Giao_vien As XRTableCell
	Friend WithEvents XrTableCell9 As XRTableCell
	Friend WithEvents Tieu_de_chuc_danh_1 As XRLabel
	Friend WithEvents Tieu_de_chuc_danh_3 As XRLabel
	Friend WithEvents Tieu_de_nguoi_ky_1 As XRLabel
	Friend WithEvents Tieu_de_nguoi_ky_3 As XRLabel
	Friend WithEvents Ngay_thang_nam As XRLabel
	Friend WithEvents So_tc As XRTableCell
	Friend WithEvents XrTableCell10 As XRTableCell
	Friend WithEvents XrTableCell11 As XRTableCell
	Friend WithEvents Thoi_gian As XRTableCell
	Friend WithEvents Tieu_de_ten_bo As XRLabel
	Friend WithEvents Tieu_de_ten_truong As XRLabel
	Friend WithEvents XrLine1 As XRLine

	'NOTE: The following procedure is required by the Report Designer
	'It can be modified using the Report Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
		Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
		Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
		Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
		Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
		Me.Ma_cb = New DevExpress.XtraReports.UI.XRTableCell()
		Me.Ten_mon = New DevExpress.XtraReports.UI.XRTableCell()
		Me.So_tc = New DevExpress.XtraReports.UI.XRTableCell()
		Me.Ten_lop_tc = New DevExpress.XtraReports.UI.XRTableCell()
		Me.Giao_vien = New DevExpress.XtraReports.UI.XRTableCell()
		Me.Thoi_gian = New DevExpress.XtraReports.UI.XRTableCell()
		Me.So_phong = New DevExpress.XtraReports.UI.XRTableCell()
		Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
		Me.Ten_bo_mon = New DevExpress.XtraReports.UI.XRLabel()
		Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
		Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
		Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
		Me.Tieu_de_ten_truong = New DevExpress.XtraReports.UI.XRLabel()
		Me.Tieu_de_ten_bo = New DevExpress.XtraReports.UI.XRLabel()
		Me.Tieu_de_dot_hoc = New DevExpress.XtraReports.UI.XRLabel()
		Me.Tieu_de_nam_hoc = New DevExpress.XtraReports.UI.XRLabel()
		Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
		Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
		Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
		Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
		Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
		Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
		Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
		Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
		Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
		Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
		Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
		Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
		Me.Ngay_thang_nam = New DevExpress.XtraReports.UI.XRLabel()
		Me.Tieu_de_nguoi_ky_1 = New DevExpress.XtraReports.UI.XRLabel()
		Me.Tieu_de_nguoi_ky_3 = New DevExpress.XtraReports.UI.XRLabel()
		Me.Tieu_de_chuc_danh_3 = New DevExpress.XtraReports.UI.XRLabel()
		Me.Tieu_de_chuc_danh_1 = New DevExpress.XtraReports.UI.XRLabel()
		CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		' 
		' Detail
		' 
		Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
		Me.Detail.Dpi = 100F
		Me.Detail.HeightF = 41.04167F
		Me.Detail.Name = "Detail"
		Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100F)
		Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
		' 
		' XrTable2
		' 
		Me.XrTable2.Dpi = 100F
		Me.XrTable2.Font = New System.Drawing.Font("Times New Roman", 9F)
		Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(9.541647F, 0F)
		Me.XrTable2.Name = "XrTable2"
		Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
		Me.XrTable2.SizeF = New System.Drawing.SizeF(786.5418F, 41.04167F)
		Me.XrTable2.StylePriority.UseFont = False
		Me.XrTable2.StylePriority.UsePadding = False
		Me.XrTable2.StylePriority.UseTextAlignment = False
		Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' XrTableRow2
		' 
		Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell7, Me.Ma_cb, Me.Ten_mon, Me.So_tc, Me.Ten_lop_tc, Me.Giao_vien, Me.Thoi_gian, Me.So_phong})
		Me.XrTableRow2.Dpi = 100F
		Me.XrTableRow2.Name = "XrTableRow2"
		Me.XrTableRow2.Weight = 1.0R
		' 
		' XrTableCell7
		' 
		Me.XrTableCell7.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.XrTableCell7.Dpi = 100F
		Me.XrTableCell7.Multiline = True
		Me.XrTableCell7.Name = "XrTableCell7"
		Me.XrTableCell7.StylePriority.UseBorders = False
		XrSummary1.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
		XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
		Me.XrTableCell7.Summary = XrSummary1
		Me.XrTableCell7.Text = "123"
		Me.XrTableCell7.Weight = 0.0753375563379479R
		' 
		' Ma_cb
		' 
		Me.Ma_cb.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.Ma_cb.Dpi = 100F
		Me.Ma_cb.Multiline = True
		Me.Ma_cb.Name = "Ma_cb"
		Me.Ma_cb.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100F)
		Me.Ma_cb.StylePriority.UseBorders = False
		Me.Ma_cb.StylePriority.UsePadding = False
		Me.Ma_cb.StylePriority.UseTextAlignment = False
		Me.Ma_cb.Text = "Mã CB"
		Me.Ma_cb.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
		Me.Ma_cb.Weight = 0.19014975985041582R
		' 
		' Ten_mon
		' 
		Me.Ten_mon.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.Ten_mon.Dpi = 100F
		Me.Ten_mon.Multiline = True
		Me.Ten_mon.Name = "Ten_mon"
		Me.Ten_mon.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100F)
		Me.Ten_mon.StylePriority.UseBorders = False
		Me.Ten_mon.StylePriority.UsePadding = False
		Me.Ten_mon.StylePriority.UseTextAlignment = False
		Me.Ten_mon.Text = "Hình học hòa hình và vẽ kĩ thuật"
		Me.Ten_mon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
		Me.Ten_mon.Weight = 0.4505171267057795R
		' 
		' So_tc
		' 
		Me.So_tc.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.So_tc.Dpi = 100F
		Me.So_tc.Name = "So_tc"
		Me.So_tc.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100F)
		Me.So_tc.StylePriority.UseBorders = False
		Me.So_tc.StylePriority.UsePadding = False
		Me.So_tc.Text = "4"
		Me.So_tc.Weight = 0.06941810233228687R
		' 
		' Ten_lop_tc
		' 
		Me.Ten_lop_tc.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.Ten_lop_tc.Dpi = 100F
		Me.Ten_lop_tc.Multiline = True
		Me.Ten_lop_tc.Name = "Ten_lop_tc"
		Me.Ten_lop_tc.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100F)
		Me.Ten_lop_tc.StylePriority.UseBorders = False
		Me.Ten_lop_tc.StylePriority.UsePadding = False
		Me.Ten_lop_tc.StylePriority.UseTextAlignment = False
		Me.Ten_lop_tc.Text = "KT0101.1_LR.1_LT"
		Me.Ten_lop_tc.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
		Me.Ten_lop_tc.Weight = 0.3308410959769684R
		' 
		' Giao_vien
		' 
		Me.Giao_vien.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.Giao_vien.Dpi = 100F
		Me.Giao_vien.Multiline = True
		Me.Giao_vien.Name = "Giao_vien"
		Me.Giao_vien.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100F)
		Me.Giao_vien.StylePriority.UseBorders = False
		Me.Giao_vien.StylePriority.UsePadding = False
		Me.Giao_vien.StylePriority.UseTextAlignment = False
		Me.Giao_vien.Text = "Lê Minh Tuấn"
		Me.Giao_vien.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
		Me.Giao_vien.Weight = 0.35640858203969145R
		' 
		' Thoi_gian
		' 
		Me.Thoi_gian.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.Thoi_gian.Dpi = 100F
		Me.Thoi_gian.Name = "Thoi_gian"
		Me.Thoi_gian.StylePriority.UseBorders = False
		Me.Thoi_gian.Text = "Thứ 3(T2-4)Thứ 5(T12-16)"
		Me.Thoi_gian.Weight = 0.18541974780025686R
		' 
		' So_phong
		' 
		Me.So_phong.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.So_phong.Dpi = 100F
		Me.So_phong.Multiline = True
		Me.So_phong.Name = "So_phong"
		Me.So_phong.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.So_phong.StylePriority.UseBorders = False
		Me.So_phong.StylePriority.UsePadding = False
		Me.So_phong.Text = "06-H1.05"
		Me.So_phong.Weight = 0.1911906966264918R
		' 
		' TopMargin
		' 
		Me.TopMargin.Dpi = 100F
		Me.TopMargin.HeightF = 30.25001F
		Me.TopMargin.Name = "TopMargin"
		Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100F)
		Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
		' 
		' Ten_bo_mon
		' 
		Me.Ten_bo_mon.Dpi = 100F
		Me.Ten_bo_mon.Font = New System.Drawing.Font("Times New Roman", 11F, System.Drawing.FontStyle.Bold)
		Me.Ten_bo_mon.LocationFloat = New DevExpress.Utils.PointFloat(0F, 146.625F)
		Me.Ten_bo_mon.Multiline = True
		Me.Ten_bo_mon.Name = "Ten_bo_mon"
		Me.Ten_bo_mon.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Ten_bo_mon.SizeF = New System.Drawing.SizeF(797F, 29.25F)
		Me.Ten_bo_mon.StylePriority.UseFont = False
		Me.Ten_bo_mon.StylePriority.UseTextAlignment = False
		Me.Ten_bo_mon.Text = "BỘ MÔN CÔNG NGHỆ THÔNG TIN"
		Me.Ten_bo_mon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' BottomMargin
		' 
		Me.BottomMargin.Dpi = 100F
		Me.BottomMargin.HeightF = 41F
		Me.BottomMargin.Name = "BottomMargin"
		Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100F)
		Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
		' 
		' ReportHeader
		' 
		Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine1, Me.Tieu_de_ten_truong, Me.Tieu_de_ten_bo, Me.Tieu_de_dot_hoc, Me.Tieu_de_nam_hoc, Me.Ten_bo_mon})
		Me.ReportHeader.Dpi = 100F
		Me.ReportHeader.HeightF = 178.2083F
		Me.ReportHeader.Name = "ReportHeader"
		' 
		' XrLine1
		' 
		Me.XrLine1.Dpi = 100F
		Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0F, 48.99998F)
		Me.XrLine1.Name = "XrLine1"
		Me.XrLine1.Padding = New DevExpress.XtraPrinting.PaddingInfo(60, 60, 0, 0, 100F)
		Me.XrLine1.SizeF = New System.Drawing.SizeF(356.981F, 2F)
		Me.XrLine1.StylePriority.UsePadding = False
		' 
		' Tieu_de_ten_truong
		' 
		Me.Tieu_de_ten_truong.Dpi = 100F
		Me.Tieu_de_ten_truong.Font = New System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Bold)
		Me.Tieu_de_ten_truong.LocationFloat = New DevExpress.Utils.PointFloat(0F, 24.99999F)
		Me.Tieu_de_ten_truong.Name = "Tieu_de_ten_truong"
		Me.Tieu_de_ten_truong.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Tieu_de_ten_truong.SizeF = New System.Drawing.SizeF(356.5227F, 24F)
		Me.Tieu_de_ten_truong.StylePriority.UseFont = False
		Me.Tieu_de_ten_truong.StylePriority.UseTextAlignment = False
		Me.Tieu_de_ten_truong.Text = "VIỆN ĐÀO TẠO MẪU"
		Me.Tieu_de_ten_truong.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' Tieu_de_ten_bo
		' 
		Me.Tieu_de_ten_bo.Dpi = 100F
		Me.Tieu_de_ten_bo.Font = New System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Bold)
		Me.Tieu_de_ten_bo.LocationFloat = New DevExpress.Utils.PointFloat(0F, 0F)
		Me.Tieu_de_ten_bo.Name = "Tieu_de_ten_bo"
		Me.Tieu_de_ten_bo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Tieu_de_ten_bo.SizeF = New System.Drawing.SizeF(356.5227F, 24.99999F)
		Me.Tieu_de_ten_bo.StylePriority.UseFont = False
		Me.Tieu_de_ten_bo.StylePriority.UseTextAlignment = False
		Me.Tieu_de_ten_bo.Text = "BỘ XÂY DỰNG"
		Me.Tieu_de_ten_bo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' Tieu_de_dot_hoc
		' 
		Me.Tieu_de_dot_hoc.Dpi = 100F
		Me.Tieu_de_dot_hoc.Font = New System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Bold)
		Me.Tieu_de_dot_hoc.LocationFloat = New DevExpress.Utils.PointFloat(0F, 114.625F)
		Me.Tieu_de_dot_hoc.Name = "Tieu_de_dot_hoc"
		Me.Tieu_de_dot_hoc.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Tieu_de_dot_hoc.SizeF = New System.Drawing.SizeF(797F, 32F)
		Me.Tieu_de_dot_hoc.StylePriority.UseFont = False
		Me.Tieu_de_dot_hoc.StylePriority.UseTextAlignment = False
		Me.Tieu_de_dot_hoc.Text = "ĐỢT 1, TỪ NGÀY ........ ĐẾN NGÀY ............"
		Me.Tieu_de_dot_hoc.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' Tieu_de_nam_hoc
		' 
		Me.Tieu_de_nam_hoc.Dpi = 100F
		Me.Tieu_de_nam_hoc.Font = New System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Bold)
		Me.Tieu_de_nam_hoc.LocationFloat = New DevExpress.Utils.PointFloat(0F, 82.62498F)
		Me.Tieu_de_nam_hoc.Name = "Tieu_de_nam_hoc"
		Me.Tieu_de_nam_hoc.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Tieu_de_nam_hoc.SizeF = New System.Drawing.SizeF(797F, 31.99999F)
		Me.Tieu_de_nam_hoc.StylePriority.UseFont = False
		Me.Tieu_de_nam_hoc.StylePriority.UseTextAlignment = False
		Me.Tieu_de_nam_hoc.Text = "THỜI KHÓA BIỂU HỌC KỲ 1 NĂM HỌC 2017-2018"
		Me.Tieu_de_nam_hoc.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' PageHeader
		' 
		Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
		Me.PageHeader.Dpi = 100F
		Me.PageHeader.HeightF = 67.70834F
		Me.PageHeader.Name = "PageHeader"
		' 
		' XrTable1
		' 
		Me.XrTable1.Dpi = 100F
		Me.XrTable1.Font = New System.Drawing.Font("Times New Roman", 10F, System.Drawing.FontStyle.Bold)
		Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(9.541647F, 17.70833F)
		Me.XrTable1.Name = "XrTable1"
		Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
		Me.XrTable1.SizeF = New System.Drawing.SizeF(786.5417F, 50F)
		Me.XrTable1.StylePriority.UseFont = False
		Me.XrTable1.StylePriority.UseTextAlignment = False
		Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' XrTableRow1
		' 
		Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell4, Me.XrTableCell10, Me.XrTableCell6, Me.XrTableCell9, Me.XrTableCell11, Me.XrTableCell18})
		Me.XrTableRow1.Dpi = 100F
		Me.XrTableRow1.Name = "XrTableRow1"
		Me.XrTableRow1.Weight = 1.0R
		' 
		' XrTableCell1
		' 
		Me.XrTableCell1.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.XrTableCell1.Dpi = 100F
		Me.XrTableCell1.Name = "XrTableCell1"
		Me.XrTableCell1.StylePriority.UseBorders = False
		Me.XrTableCell1.Text = "TT"
		Me.XrTableCell1.Weight = 0.086841142144656R
		' 
		' XrTableCell2
		' 
		Me.XrTableCell2.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.XrTableCell2.Dpi = 100F
		Me.XrTableCell2.Name = "XrTableCell2"
		Me.XrTableCell2.StylePriority.UseBorders = False
		Me.XrTableCell2.Text = "Mã học phần"
		Me.XrTableCell2.Weight = 0.21918445102675796R
		' 
		' XrTableCell4
		' 
		Me.XrTableCell4.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.XrTableCell4.Dpi = 100F
		Me.XrTableCell4.Name = "XrTableCell4"
		Me.XrTableCell4.StylePriority.UseBorders = False
		Me.XrTableCell4.Text = "Tên học phần"
		Me.XrTableCell4.Weight = 0.5193084578999091R
		' 
		' XrTableCell10
		' 
		Me.XrTableCell10.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.XrTableCell10.Dpi = 100F
		Me.XrTableCell10.Name = "XrTableCell10"
		Me.XrTableCell10.StylePriority.UseBorders = False
		Me.XrTableCell10.Text = "TC"
		Me.XrTableCell10.Weight = 0.08001783010468726R
		' 
		' XrTableCell6
		' 
		Me.XrTableCell6.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.XrTableCell6.Dpi = 100F
		Me.XrTableCell6.Name = "XrTableCell6"
		Me.XrTableCell6.StylePriority.UseBorders = False
		Me.XrTableCell6.Text = "Tên lớp tín chỉ"
		Me.XrTableCell6.Weight = 0.3813584563124575R
		' 
		' XrTableCell9
		' 
		Me.XrTableCell9.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.XrTableCell9.Dpi = 100F
		Me.XrTableCell9.Name = "XrTableCell9"
		Me.XrTableCell9.StylePriority.UseBorders = False
		Me.XrTableCell9.Text = "Giáo viên"
		Me.XrTableCell9.Weight = 0.41082994403695555R
		' 
		' XrTableCell11
		' 
		Me.XrTableCell11.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.XrTableCell11.Dpi = 100F
		Me.XrTableCell11.Name = "XrTableCell11"
		Me.XrTableCell11.StylePriority.UseBorders = False
		Me.XrTableCell11.Text = "Thời gian"
		Me.XrTableCell11.Weight = 0.2137321097704632R
		' 
		' XrTableCell18
		' 
		Me.XrTableCell18.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
		Me.XrTableCell18.Dpi = 100F
		Me.XrTableCell18.Name = "XrTableCell18"
		Me.XrTableCell18.StylePriority.UseBorders = False
		Me.XrTableCell18.Text = "Phòng học"
		Me.XrTableCell18.Weight = 0.22038463604801461R
		' 
		' ReportFooter
		' 
		Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Ngay_thang_nam, Me.Tieu_de_nguoi_ky_1, Me.Tieu_de_nguoi_ky_3, Me.Tieu_de_chuc_danh_3, Me.Tieu_de_chuc_danh_1})
		Me.ReportFooter.Dpi = 100F
		Me.ReportFooter.HeightF = 250F
		Me.ReportFooter.Name = "ReportFooter"
		' 
		' Ngay_thang_nam
		' 
		Me.Ngay_thang_nam.Dpi = 100F
		Me.Ngay_thang_nam.Font = New System.Drawing.Font("Times New Roman", 10F, System.Drawing.FontStyle.Italic)
		Me.Ngay_thang_nam.LocationFloat = New DevExpress.Utils.PointFloat(494.1811F, 21.875F)
		Me.Ngay_thang_nam.Name = "Ngay_thang_nam"
		Me.Ngay_thang_nam.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Ngay_thang_nam.SizeF = New System.Drawing.SizeF(288.8189F, 24.04165F)
		Me.Ngay_thang_nam.StylePriority.UseFont = False
		Me.Ngay_thang_nam.StylePriority.UseTextAlignment = False
		Me.Ngay_thang_nam.Text = "Hà Nội, ngày 20 tháng 01 năm 2017"
		Me.Ngay_thang_nam.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' Tieu_de_nguoi_ky_1
		' 
		Me.Tieu_de_nguoi_ky_1.Dpi = 100F
		Me.Tieu_de_nguoi_ky_1.Font = New System.Drawing.Font("Times New Roman", 11F, System.Drawing.FontStyle.Bold)
		Me.Tieu_de_nguoi_ky_1.LocationFloat = New DevExpress.Utils.PointFloat(14F, 200.0833F)
		Me.Tieu_de_nguoi_ky_1.Name = "Tieu_de_nguoi_ky_1"
		Me.Tieu_de_nguoi_ky_1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Tieu_de_nguoi_ky_1.SizeF = New System.Drawing.SizeF(282.2916F, 33.41666F)
		Me.Tieu_de_nguoi_ky_1.StylePriority.UseFont = False
		Me.Tieu_de_nguoi_ky_1.StylePriority.UseTextAlignment = False
		Me.Tieu_de_nguoi_ky_1.Text = "XrLabel4"
		Me.Tieu_de_nguoi_ky_1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' Tieu_de_nguoi_ky_3
		' 
		Me.Tieu_de_nguoi_ky_3.Dpi = 100F
		Me.Tieu_de_nguoi_ky_3.Font = New System.Drawing.Font("Times New Roman", 11F, System.Drawing.FontStyle.Bold)
		Me.Tieu_de_nguoi_ky_3.LocationFloat = New DevExpress.Utils.PointFloat(494.1811F, 200.0833F)
		Me.Tieu_de_nguoi_ky_3.Name = "Tieu_de_nguoi_ky_3"
		Me.Tieu_de_nguoi_ky_3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Tieu_de_nguoi_ky_3.SizeF = New System.Drawing.SizeF(288.8189F, 33.41666F)
		Me.Tieu_de_nguoi_ky_3.StylePriority.UseFont = False
		Me.Tieu_de_nguoi_ky_3.StylePriority.UseTextAlignment = False
		Me.Tieu_de_nguoi_ky_3.Text = "XrLabel4"
		Me.Tieu_de_nguoi_ky_3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' Tieu_de_chuc_danh_3
		' 
		Me.Tieu_de_chuc_danh_3.Dpi = 100F
		Me.Tieu_de_chuc_danh_3.Font = New System.Drawing.Font("Times New Roman", 11F, System.Drawing.FontStyle.Bold)
		Me.Tieu_de_chuc_danh_3.LocationFloat = New DevExpress.Utils.PointFloat(494.1811F, 45.91665F)
		Me.Tieu_de_chuc_danh_3.Name = "Tieu_de_chuc_danh_3"
		Me.Tieu_de_chuc_danh_3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Tieu_de_chuc_danh_3.SizeF = New System.Drawing.SizeF(288.8189F, 33.41666F)
		Me.Tieu_de_chuc_danh_3.StylePriority.UseFont = False
		Me.Tieu_de_chuc_danh_3.StylePriority.UseTextAlignment = False
		Me.Tieu_de_chuc_danh_3.Text = "XrLabel4"
		Me.Tieu_de_chuc_danh_3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' Tieu_de_chuc_danh_1
		' 
		Me.Tieu_de_chuc_danh_1.Dpi = 100F
		Me.Tieu_de_chuc_danh_1.Font = New System.Drawing.Font("Times New Roman", 11F, System.Drawing.FontStyle.Bold)
		Me.Tieu_de_chuc_danh_1.LocationFloat = New DevExpress.Utils.PointFloat(14F, 45.91666F)
		Me.Tieu_de_chuc_danh_1.Name = "Tieu_de_chuc_danh_1"
		Me.Tieu_de_chuc_danh_1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100F)
		Me.Tieu_de_chuc_danh_1.SizeF = New System.Drawing.SizeF(282.2916F, 33.41666F)
		Me.Tieu_de_chuc_danh_1.StylePriority.UseFont = False
		Me.Tieu_de_chuc_danh_1.StylePriority.UseTextAlignment = False
		Me.Tieu_de_chuc_danh_1.Text = "Tieu_de_chuc_danh_1"
		Me.Tieu_de_chuc_danh_1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
		' 
		' rptThoiKhoaBieuTuan
		' 
		Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.ReportFooter})
		Me.Margins = New System.Drawing.Printing.Margins(14, 10, 30, 41)
		Me.PageHeight = 1169
		Me.PageWidth = 827
		Me.PaperKind = System.Drawing.Printing.PaperKind.A4
		Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
		Me.Version = "16.1"
		CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
	End Sub

	Friend WithEvents Detail As DetailBand
	Friend WithEvents TopMargin As TopMarginBand
	Friend WithEvents BottomMargin As BottomMarginBand
End Class
