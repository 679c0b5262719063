' Prints a landscape A4 teaching plan from dtSource: one detail row per subject with its theory,
' practice and So_top counts, and one column per week of dtTuan. Rows are grouped by ID_lop, with
' a class-total row after each group and a whole-report total row at the end. The designer layout
' carries a single week column across the header (hTuan, hNgay), detail (So_ca), class-total
' (sSo_ca) and report-total (ssSo_ca) tables. The constructor binds the fixed cells, then
' DrawContet inserts one copy of that column per extra week and binds each week column to its
' T.<ID_kh_tuan> field.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports ESSConnect

''' <summary>
''' Every band table is 1125 units wide, which fills the page: PageWidth 1169 less the margins of 19
''' and 24 leaves 1126.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class rptKeHoachMonChiTiet
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary10 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary8 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary9 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary5 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary7 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary6 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary4 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTableDetail = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_mon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.LT = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TH = New DevExpress.XtraReports.UI.XRTableCell()
        Me.So_top = New DevExpress.XtraReports.UI.XRTableCell()
        Me.So_ca = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.TieuDe_TenBo = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.Tieu_de_ten_truong = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Tieu_de1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.Ten_Don_vi21321 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Hoc_ky_nam_hoc = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_Don_vi = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Thoi_gian_tuan = New DevExpress.XtraReports.UI.XRTableCell()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrTableHeader = New DevExpress.XtraReports.UI.XRTable()
        Me.row1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.hTuan = New DevExpress.XtraReports.UI.XRTableCell()
        Me.row2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.hNgay = New DevExpress.XtraReports.UI.XRTableCell()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTable4 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_lop = New DevExpress.XtraReports.UI.XRTableCell()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sLT = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sTH = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sSo_top = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sSo_ca = New DevExpress.XtraReports.UI.XRTableCell()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ssLT = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ssTH = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ssSo_top = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ssSo_ca = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sumReport = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.XrTableDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableDetail})
        Me.Detail.HeightF = 25.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.StylePriority.UseTextAlignment = False
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableDetail
        '
        Me.XrTableDetail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableDetail.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTableDetail.Name = "XrTableDetail"
        Me.XrTableDetail.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTableDetail.SizeF = New System.Drawing.SizeF(1125.0!, 25.0!)
        Me.XrTableDetail.StylePriority.UseFont = False
        Me.XrTableDetail.StylePriority.UseTextAlignment = False
        Me.XrTableDetail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell4, Me.Ten_mon, Me.LT, Me.TH, Me.So_top, Me.So_ca})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBorders = False
        Me.XrTableCell4.StylePriority.UseFont = False
        Me.XrTableCell4.StylePriority.UseTextAlignment = False
        XrSummary2.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell4.Summary = XrSummary2
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell4.Weight = 0.061239995151127727R
        '
        'Ten_mon
        '
        Me.Ten_mon.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Ten_mon.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.Ten_mon.StylePriority.UseBorders = False
        Me.Ten_mon.StylePriority.UseFont = False
        Me.Ten_mon.StylePriority.UsePadding = False
        Me.Ten_mon.StylePriority.UseTextAlignment = False
        Me.Ten_mon.Text = "Môn học /"
        Me.Ten_mon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ten_mon.Weight = 0.67501025695008887R
        '
        'LT
        '
        Me.LT.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.LT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LT.Name = "LT"
        Me.LT.StylePriority.UseBorders = False
        Me.LT.StylePriority.UseFont = False
        Me.LT.Text = "LT"
        Me.LT.Weight = 0.093826576785893794R
        '
        'TH
        '
        Me.TH.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.TH.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TH.Name = "TH"
        Me.TH.StylePriority.UseBorders = False
        Me.TH.StylePriority.UseFont = False
        Me.TH.Text = "TH"
        Me.TH.Weight = 0.073506834942426052R
        '
        'So_top
        '
        Me.So_top.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.So_top.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.So_top.Name = "So_top"
        Me.So_top.StylePriority.UseBorders = False
        Me.So_top.StylePriority.UseFont = False
        Me.So_top.Text = "So_top"
        Me.So_top.Weight = 0.099333495098676091R
        '
        'So_ca
        '
        Me.So_ca.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.So_ca.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.So_ca.Name = "So_ca"
        Me.So_ca.StylePriority.UseBorders = False
        Me.So_ca.StylePriority.UseFont = False
        Me.So_ca.Text = "Thứ 7"
        Me.So_ca.Weight = 1.9970828410717877R
        '
        'TopMargin
        '
        Me.TopMargin.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.TopMargin.HeightF = 19.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.StylePriority.UseFont = False
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 24.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.ReportHeader.HeightF = 120.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRow6, Me.XrTableRow7, Me.XrTableRow8})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1125.0!, 120.0!)
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.TieuDe_TenBo, Me.XrTableCell2, Me.XrTableCell5})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'TieuDe_TenBo
        '
        Me.TieuDe_TenBo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.TieuDe_TenBo.Name = "TieuDe_TenBo"
        Me.TieuDe_TenBo.StylePriority.UseFont = False
        Me.TieuDe_TenBo.StylePriority.UseTextAlignment = False
        Me.TieuDe_TenBo.Text = "TRƯỜNG CAO ĐẲNG MẪU"
        Me.TieuDe_TenBo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.TieuDe_TenBo.Weight = 0.73625007677560505R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Weight = 1.5165737160393093R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Weight = 0.7471762071850856R
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Tieu_de_ten_truong, Me.Tieu_de1, Me.XrTableCell7})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 1.0R
        '
        'Tieu_de_ten_truong
        '
        Me.Tieu_de_ten_truong.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_ten_truong.Name = "Tieu_de_ten_truong"
        Me.Tieu_de_ten_truong.StylePriority.UseFont = False
        Me.Tieu_de_ten_truong.StylePriority.UseTextAlignment = False
        Me.Tieu_de_ten_truong.Text = "PHÒNG ĐÀO TẠO ĐẠI HỌC - SAU ĐẠI HỌC"
        Me.Tieu_de_ten_truong.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.Tieu_de_ten_truong.Weight = 0.73625007677560505R
        '
        'Tieu_de1
        '
        Me.Tieu_de1.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de1.Name = "Tieu_de1"
        Me.Tieu_de1.StylePriority.UseFont = False
        Me.Tieu_de1.StylePriority.UseTextAlignment = False
        Me.Tieu_de1.Text = "KẾ HOẠCH HỌC TẬP"
        Me.Tieu_de1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.Tieu_de1.Weight = 1.5165737160393093R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.7471762071850856R
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Ten_Don_vi21321, Me.Hoc_ky_nam_hoc, Me.XrTableCell18})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Weight = 1.0R
        '
        'Ten_Don_vi21321
        '
        Me.Ten_Don_vi21321.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Ten_Don_vi21321.Name = "Ten_Don_vi21321"
        Me.Ten_Don_vi21321.StylePriority.UseFont = False
        Me.Ten_Don_vi21321.Weight = 0.73625007677560505R
        '
        'Hoc_ky_nam_hoc
        '
        Me.Hoc_ky_nam_hoc.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Hoc_ky_nam_hoc.Name = "Hoc_ky_nam_hoc"
        Me.Hoc_ky_nam_hoc.StylePriority.UseFont = False
        Me.Hoc_ky_nam_hoc.StylePriority.UseTextAlignment = False
        Me.Hoc_ky_nam_hoc.Text = "HỌC KỲ 1 NĂM HỌC :))"
        Me.Hoc_ky_nam_hoc.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.Hoc_ky_nam_hoc.Weight = 1.5165738322304976R
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.Weight = 0.74717609099389742R
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.Ten_Don_vi, Me.Thoi_gian_tuan})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Weight = 0.061239995737319999R
        '
        'Ten_Don_vi
        '
        Me.Ten_Don_vi.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Ten_Don_vi.Name = "Ten_Don_vi"
        Me.Ten_Don_vi.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Ten_Don_vi.StylePriority.UseFont = False
        Me.Ten_Don_vi.StylePriority.UsePadding = False
        Me.Ten_Don_vi.StylePriority.UseTextAlignment = False
        Me.Ten_Don_vi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ten_Don_vi.Weight = 2.1915837285331525R
        '
        'Thoi_gian_tuan
        '
        Me.Thoi_gian_tuan.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Thoi_gian_tuan.Name = "Thoi_gian_tuan"
        Me.Thoi_gian_tuan.StylePriority.UseFont = False
        Me.Thoi_gian_tuan.StylePriority.UseTextAlignment = False
        Me.Thoi_gian_tuan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Thoi_gian_tuan.Weight = 0.74717627572952752R
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableHeader})
        Me.PageHeader.HeightF = 67.70834!
        Me.PageHeader.Name = "PageHeader"
        '
        'XrTableHeader
        '
        Me.XrTableHeader.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.XrTableHeader.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableHeader.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTableHeader.Name = "XrTableHeader"
        Me.XrTableHeader.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.row1, Me.row2})
        Me.XrTableHeader.SizeF = New System.Drawing.SizeF(1125.0!, 67.70834!)
        Me.XrTableHeader.StylePriority.UseBackColor = False
        Me.XrTableHeader.StylePriority.UseFont = False
        Me.XrTableHeader.StylePriority.UseTextAlignment = False
        Me.XrTableHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'row1
        '
        Me.row1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell16, Me.XrTableCell3, Me.XrTableCell11, Me.hTuan})
        Me.row1.Name = "row1"
        Me.row1.Weight = 1.0R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.StylePriority.UseBorders = False
        Me.XrTableCell16.StylePriority.UseFont = False
        Me.XrTableCell16.StylePriority.UseTextAlignment = False
        Me.XrTableCell16.Text = "TT"
        Me.XrTableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell16.Weight = 0.061239995151127727R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.Text = "Môn học /"
        Me.XrTableCell3.Weight = 0.67501025695008887R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.StylePriority.UseFont = False
        Me.XrTableCell11.Text = "Theo kế hoạch"
        Me.XrTableCell11.Weight = 0.2666665813061626R
        '
        'hTuan
        '
        Me.hTuan.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.hTuan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.hTuan.Name = "hTuan"
        Me.hTuan.StylePriority.UseBorders = False
        Me.hTuan.StylePriority.UseFont = False
        Me.hTuan.Text = "Thứ 7"
        Me.hTuan.Weight = 1.9970831665926212R
        '
        'row2
        '
        Me.row2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell17, Me.XrTableCell9, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell12, Me.hNgay})
        Me.row2.Name = "row2"
        Me.row2.Weight = 1.7083334350585937R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.StylePriority.UseBorders = False
        Me.XrTableCell17.StylePriority.UseTextAlignment = False
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTableCell17.Weight = 0.061239995151127727R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.StylePriority.UseFont = False
        Me.XrTableCell9.StylePriority.UseTextAlignment = False
        Me.XrTableCell9.Text = "Học phần"
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTableCell9.Weight = 0.67501025695008887R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.StylePriority.UseFont = False
        Me.XrTableCell13.Text = "LT"
        Me.XrTableCell13.Weight = 0.093826414025477172R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.StylePriority.UseFont = False
        Me.XrTableCell14.Text = "TH"
        Me.XrTableCell14.Weight = 0.073507079083051012R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell12.Multiline = True
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.StylePriority.UseFont = False
        Me.XrTableCell12.Text = "Số" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tốp"
        Me.XrTableCell12.Weight = 0.099333413718467739R
        '
        'hNgay
        '
        Me.hNgay.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.hNgay.Font = New System.Drawing.Font("Arial", 8.5!, System.Drawing.FontStyle.Bold)
        Me.hNgay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.hNgay.Multiline = True
        Me.hNgay.Name = "hNgay"
        Me.hNgay.StylePriority.UseBorders = False
        Me.hNgay.StylePriority.UseFont = False
        Me.hNgay.StylePriority.UseForeColor = False
        Me.hNgay.Text = "Chiều"
        Me.hNgay.Weight = 1.9970828410717877R
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable4})
        Me.GroupHeader1.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WholePage
        Me.GroupHeader1.HeightF = 25.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrTable4
        '
        Me.XrTable4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTable4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable4.Name = "XrTable4"
        Me.XrTable4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.XrTable4.SizeF = New System.Drawing.SizeF(1125.0!, 25.0!)
        Me.XrTable4.StylePriority.UseFont = False
        Me.XrTable4.StylePriority.UseTextAlignment = False
        Me.XrTable4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell10, Me.Ten_lop})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.StylePriority.UseTextAlignment = False
        XrSummary1.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
        Me.XrTableCell10.Summary = XrSummary1
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell10.Weight = 0.061239995151127727R
        '
        'Ten_lop
        '
        Me.Ten_lop.Borders = CType((DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Ten_lop.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 0, 0, 0, 100.0!)
        Me.Ten_lop.StylePriority.UseBorders = False
        Me.Ten_lop.StylePriority.UseFont = False
        Me.Ten_lop.StylePriority.UsePadding = False
        Me.Ten_lop.StylePriority.UseTextAlignment = False
        Me.Ten_lop.Text = "k56a2"
        Me.Ten_lop.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ten_lop.Weight = 2.9387600048488722R
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.GroupFooter1.HeightF = 25.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'XrTable2
        '
        Me.XrTable2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(1125.0!, 25.0!)
        Me.XrTable2.StylePriority.UseFont = False
        Me.XrTable2.StylePriority.UseTextAlignment = False
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell6, Me.XrTableCell8, Me.sLT, Me.sTH, Me.sSo_top, Me.sSo_ca})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.StylePriority.UseTextAlignment = False
        XrSummary10.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
        Me.XrTableCell6.Summary = XrSummary10
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell6.Weight = 0.061239995151127727R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableCell8.StylePriority.UseBorders = False
        Me.XrTableCell8.StylePriority.UseFont = False
        Me.XrTableCell8.StylePriority.UsePadding = False
        Me.XrTableCell8.StylePriority.UseTextAlignment = False
        Me.XrTableCell8.Text = "Số tiết trong tuần"
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell8.Weight = 0.67501025695008887R
        '
        'sLT
        '
        Me.sLT.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.sLT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sLT.Name = "sLT"
        Me.sLT.StylePriority.UseBorders = False
        Me.sLT.StylePriority.UseFont = False
        XrSummary3.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.sLT.Summary = XrSummary3
        Me.sLT.Text = "sLT"
        Me.sLT.Weight = 0.093826414025477172R
        '
        'sTH
        '
        Me.sTH.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.sTH.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sTH.Name = "sTH"
        Me.sTH.StylePriority.UseBorders = False
        Me.sTH.StylePriority.UseFont = False
        XrSummary8.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.sTH.Summary = XrSummary8
        Me.sTH.Text = "sTH"
        Me.sTH.Weight = 0.073506997702842754R
        '
        'sSo_top
        '
        Me.sSo_top.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.sSo_top.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sSo_top.Name = "sSo_top"
        Me.sSo_top.StylePriority.UseBorders = False
        Me.sSo_top.StylePriority.UseFont = False
        XrSummary9.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.sSo_top.Summary = XrSummary9
        Me.sSo_top.Text = "sSo_top"
        Me.sSo_top.Weight = 0.099333454408571907R
        '
        'sSo_ca
        '
        Me.sSo_ca.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.sSo_ca.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.sSo_ca.Name = "sSo_ca"
        Me.sSo_ca.StylePriority.UseBorders = False
        Me.sSo_ca.StylePriority.UseFont = False
        Me.sSo_ca.Text = "Thứ 7"
        Me.sSo_ca.Weight = 1.9970828817618918R
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.XrPageInfo1})
        Me.PageFooter.HeightF = 23.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLabel1
        '
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 5, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(276.0833!, 23.0!)
        Me.XrLabel1.StylePriority.UsePadding = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "Trang :"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(276.0939!, 0.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable3, Me.sumReport, Me.XrLabel2})
        Me.ReportFooter.HeightF = 47.99999!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'XrTable3
        '
        Me.XrTable3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTable3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow5})
        Me.XrTable3.SizeF = New System.Drawing.SizeF(1125.0!, 25.0!)
        Me.XrTable3.StylePriority.UseFont = False
        Me.XrTable3.StylePriority.UseTextAlignment = False
        Me.XrTable3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell15, Me.XrTableCell19, Me.ssLT, Me.ssTH, Me.ssSo_top, Me.ssSo_ca})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Weight = 1.0R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.StylePriority.UseTextAlignment = False
        XrSummary7.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
        Me.XrTableCell15.Summary = XrSummary7
        Me.XrTableCell15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell15.Weight = 0.061239995151127727R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableCell19.StylePriority.UseBorders = False
        Me.XrTableCell19.StylePriority.UseFont = False
        Me.XrTableCell19.StylePriority.UsePadding = False
        Me.XrTableCell19.StylePriority.UseTextAlignment = False
        Me.XrTableCell19.Text = "TỔNG TIẾT TUẦN"
        Me.XrTableCell19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell19.Weight = 0.67501025695008887R
        '
        'ssLT
        '
        Me.ssLT.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.ssLT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ssLT.Name = "ssLT"
        Me.ssLT.StylePriority.UseBorders = False
        Me.ssLT.StylePriority.UseFont = False
        Me.ssLT.Weight = 0.093826414025477172R
        '
        'ssTH
        '
        Me.ssTH.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.ssTH.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ssTH.Name = "ssTH"
        Me.ssTH.StylePriority.UseBorders = False
        Me.ssTH.StylePriority.UseFont = False
        XrSummary6.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.ssTH.Summary = XrSummary6
        Me.ssTH.Text = "sTH"
        Me.ssTH.Weight = 0.073506997702842754R
        '
        'ssSo_top
        '
        Me.ssSo_top.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.ssSo_top.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ssSo_top.Name = "ssSo_top"
        Me.ssSo_top.StylePriority.UseBorders = False
        Me.ssSo_top.StylePriority.UseFont = False
        XrSummary5.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.ssSo_top.Summary = XrSummary5
        Me.ssSo_top.Text = "sSo_top"
        Me.ssSo_top.Weight = 0.099333454408571907R
        '
        'ssSo_ca
        '
        Me.ssSo_ca.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.ssSo_ca.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ssSo_ca.Name = "ssSo_ca"
        Me.ssSo_ca.StylePriority.UseBorders = False
        Me.ssSo_ca.StylePriority.UseFont = False
        Me.ssSo_ca.Text = "Thứ 7"
        Me.ssSo_ca.Weight = 1.9970828817618918R
        '
        'sumReport
        '
        Me.sumReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sumReport.LocationFloat = New DevExpress.Utils.PointFloat(311.2789!, 25.0!)
        Me.sumReport.Name = "sumReport"
        Me.sumReport.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 5, 0, 0, 100.0!)
        Me.sumReport.SizeF = New System.Drawing.SizeF(813.7211!, 22.99999!)
        Me.sumReport.StylePriority.UseFont = False
        Me.sumReport.StylePriority.UsePadding = False
        Me.sumReport.StylePriority.UseTextAlignment = False
        XrSummary4.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.sumReport.Summary = XrSummary4
        Me.sumReport.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(0.01046658!, 25.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 5, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(311.2683!, 22.99999!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UsePadding = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "TỔNG CỘNG THEO CHƯƠNG TRÌNH ĐÀO TẠO: "
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'rptKeHoachMonChiTiet
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.GroupHeader1, Me.GroupFooter1, Me.PageFooter, Me.ReportFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(19, 24, 19, 24)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Version = "10.1"
        CType(Me.XrTableDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents TieuDe_TenBo As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents Tieu_de_ten_truong As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Tieu_de1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents Ten_Don_vi21321 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow8 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents Ten_Don_vi As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Thoi_gian_tuan As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Hoc_ky_nam_hoc As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrTableHeader As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents row1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' The week header cell that DrawContet finally gives the last week's number and one week's
    ''' width.
    ''' </summary>
    Friend WithEvents hTuan As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents row2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' The date line under hTuan. Every inserted date cell copies its font and colour.
    ''' </summary>
    Friend WithEvents hNgay As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableDetail As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ten_mon As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' The detail cell of the week columns. It ends up bound to the last week.
    ''' </summary>
    Friend WithEvents So_ca As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrTable4 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ten_lop As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' The class-total cell of the week columns, summed per group by AddSum.
    ''' </summary>
    Friend WithEvents sSo_ca As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents LT As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TH As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents So_top As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents sLT As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents sTH As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents sSo_top As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' Prints Tong_tiet through the report-wide running summary set in InitializeComponent.
    ''' </summary>
    Friend WithEvents sumReport As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ssLT As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ssTH As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ssSo_top As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' The report-total cell of the week columns. It gets a report-wide sum only when a unit name
    ''' is set.
    ''' </summary>
    Friend WithEvents ssSo_ca As DevExpress.XtraReports.UI.XRTableCell

    ''' <summary>
    ''' Week rows in left-to-right column order. Only DrawContet reads them.
    ''' </summary>
    Private _dtTuan As DataTable
    Private _dtSource As DataTable
    ''' <summary>
    ''' The ID_lop to Ten_lop lookup used when each class header prints.
    ''' </summary>
    Private _dtLop As DataTable
    Private _dtSum As DataTable
    ''' <summary>
    ''' Builds the report from the week list and the plan rows. dtTuan needs Tuan_thu, Tu_ngay,
    ''' Den_ngay and ID_kh_tuan. dtSource needs ID_lop, Ten_mon, Ly_thuyet, Thuc_hanh, So_top,
    ''' Tong_tiet, and one column named "T." plus ID_kh_tuan for each week.
    ''' </summary>
    Public Sub New(dtTuan As DataTable, dtSource As DataTable, tieuDe As [String], donvi As [String], dtSum As DataTable)
        InitializeComponent()
        _dtTuan = dtTuan
        _dtSource = dtSource
        _dtSum = dtSum
        ' Class names are looked up here by ID_lop when each group header prints, so this table
        ' must hold every ID_lop that dtSource uses.
        _dtLop = Connect.SelectTable("Select ID_lop, Ten_lop FROM STU_lop", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Every binding below reads Me.DataSource, so it is set first.
        Me.DataSource = dtSource
        ' This groups rows by ID_lop. The per-group running sums and the per-class row numbers
        ' restart at each class.
        Me.GroupHeader1.GroupFields.Add(New GroupField("ID_lop"))
        ' Upper-cased over the designer placeholder text. A Nothing tieuDe throws here.
        Me.Hoc_ky_nam_hoc.Text = tieuDe.ToUpper()
        ' This must run before DrawContet, because AddSumReport reads Ten_Don_vi.Text to decide
        ' whether the report-wide week totals get a summary.
        Me.Ten_Don_vi.Text = donvi.ToUpper()
        ' The whole-report total row is shown only when a unit name is given.
        If donvi <> "" Then
            Me.XrTable3.Visible = True
        Else
            Me.XrTable3.Visible = False
        End If
        ' This binds the class ID, not the name. Ten_lop_BeforePrint swaps it for the name at
        ' print time.
        Me.Ten_lop.DataBindings.Add("Text", Me.DataSource, "ID_lop")
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.LT.DataBindings.Add("Text", Me.DataSource, "Ly_thuyet")
        Me.TH.DataBindings.Add("Text", Me.DataSource, "Thuc_hanh")
        Me.So_top.DataBindings.Add("Text", Me.DataSource, "So_top")
        ' The class-total row binds the same fields. Its designer summaries run per group, so they
        ' restart at each class.
        Me.sLT.DataBindings.Add("Text", Me.DataSource, "Ly_thuyet")
        Me.sTH.DataBindings.Add("Text", Me.DataSource, "Thuc_hanh")
        Me.sSo_top.DataBindings.Add("Text", Me.DataSource, "So_top")
        Me.ssLT.DataBindings.Add("Text", Me.DataSource, "Ly_thuyet")
        AddSumReport(ssLT)
        ' ssTH and ssSo_top get no AddSumReport call, so they keep the summaries
        ' InitializeComponent gave them, which run per group.
        Me.ssTH.DataBindings.Add("Text", Me.DataSource, "Thuc_hanh")
        Me.ssSo_top.DataBindings.Add("Text", Me.DataSource, "So_top")
        Me.sumReport.DataBindings.Add("Text", Me.DataSource, "Tong_tiet")
        ' Runs last because it binds week cells to Me.DataSource and calls AddSumReport, which
        ' both depend on the state set above.
        DrawContet()
    End Sub
    'Default addsum report
    Private Sub AddSumReport(cell As XRTableCell)
        ' With no unit name, the cell gets no summary, which matches XrTable3 being hidden.
        If Ten_Don_vi.Text.ToString() <> "" Then
            ' Each call makes its own XRSummary, so no two cells share one.
            Dim summary As Object = New XRSummary()
            ' The week totals use Sum, running over the whole report.
            summary.Func = SummaryFunc.Sum
            summary.Running = SummaryRunning.Report
            cell.Summary = summary
        End If
    End Sub
    ''' <summary>
    ''' Used for the class-total cells of the week columns. Unlike AddSumReport, it does not depend
    ''' on the unit name.
    ''' </summary>
    Private Sub AddSum(cell As XRTableCell)
        Dim summary As Object = New XRSummary()
        ' Sum, running per group, so it restarts for each class.
        summary.Func = SummaryFunc.Sum
        summary.Running = SummaryRunning.Group
        cell.Summary = summary
    End Sub
    Public Delegate Function MyDelegate(cell As XRTableCell) As Integer
    ''' <summary>
    ''' Builds the week columns from _dtTuan. With one week, the designer column is bound in place.
    ''' With more, a column is inserted to the left for every week but the last, then the designer
    ''' column takes the last week and all week columns are cut to the same width.
    ''' </summary>
    Private Sub DrawContet()
        ' With no weeks, no week column is bound and the template cells keep their designer text.
        If _dtTuan.Rows.Count > 0 Then
            Dim fntThu9Nor As New Font("Arial", 10, FontStyle.Regular)
            Dim fntTahomaBold As New Font("Arial", 10, FontStyle.Bold)
            Dim fntNgay As New Font("Arial", 9, FontStyle.Bold)
            ' The single template week column is split evenly. Row1 weights sum to about 3.0 over
            ' 1125 units, so hTuan is about 749 wide, and 4 weeks give about 187 each.
            Dim cellWidth As Decimal = hTuan.WidthF / _dtTuan.Rows.Count

            sSo_ca.Font = fntTahomaBold
            ' These fonts stay final only for a single week. With more weeks, ssSo_ca is set bold
            ' 10 point at the end, while inserted report-total cells keep this 9-point bold font.
            ssSo_ca.Font = fntNgay
            ' The page number box is made two week-columns wide.
            Me.XrPageInfo1.WidthF = Convert.ToSingle(cellWidth * 2)
            ' With one week, the template cells are reused as they are, since cellWidth already
            ' equals their width.
            If _dtTuan.Rows.Count = 1 Then
                ' Tuan_thu and both dates come from the only week row.
                Me.hTuan.Text = _dtTuan.Rows(0)("Tuan_thu")
                Dim tu_ngay As Date = _dtTuan.Rows(0)("Tu_ngay")
                Dim den_ngay As Date = _dtTuan.Rows(0)("Den_ngay")
                ' This prints the start day, the end day and only the end month, so a week that
                ' crosses months shows just the later month.
                Me.hNgay.Text = tu_ngay.Day.ToString() + " - " + den_ngay.Day.ToString() + "/" + den_ngay.Month.ToString()
                ' Week cells bind by column name, e.g. ID_kh_tuan 12 binds column T.12 of
                ' dtSource.
                Me.So_ca.DataBindings.Add("Text", Me.DataSource, "T." & _dtTuan.Rows(0)("ID_kh_tuan"))
                Me.sSo_ca.DataBindings.Add("Text", Me.DataSource, "T." & _dtTuan.Rows(0)("ID_kh_tuan"))
                Me.ssSo_ca.DataBindings.Add("Text", Me.DataSource, "T." & _dtTuan.Rows(0)("ID_kh_tuan"))
                ' The class total restarts at each group. The report total gets a summary only
                ' when Ten_Don_vi has text.
                AddSum(sSo_ca)
                AddSumReport(ssSo_ca)
            End If
            If _dtTuan.Rows.Count > 1 Then
                ' Every week except the last gets a new column. The last week reuses the template
                ' cells after the loop.
                For index As Integer = 0 To _dtTuan.Rows.Count - 2
                    Dim tu_ngay As Date = _dtTuan.Rows(index)("Tu_ngay")
                    Dim den_ngay As Date = _dtTuan.Rows(index)("Den_ngay")
                    ' Each new column is inserted just left of the template, so the weeks keep
                    ' dtTuan order from left to right.
                    Dim ncell As XRTableCell = XrTableHeader.InsertColumnToLeft(Me.hTuan)(0)
                    ' The matching date cell, inserted to the left of hNgay in the second header
                    ' row.
                    Dim dcell As XRTableCell = XrTableHeader.InsertColumnToLeft(Me.hNgay)(0)
                    ' All five rows get a column in the same pass, so the header, detail, class
                    ' total and report total columns stay lined up.
                    Dim xcell As XRTableCell = XrTableDetail.InsertColumnToLeft(Me.So_ca)(0)
                    Dim whcell As XRTableCell = XrTable2.InsertColumnToLeft(Me.sSo_ca)(0)
                    Dim rcell As XRTableCell = XrTable3.InsertColumnToLeft(Me.ssSo_ca)(0)
                    ' One week's detail, class-total and report-total cells read the same field,
                    ' so the totals are taken over that week's values.
                    xcell.DataBindings.Add("Text", Me.DataSource, "T." & _dtTuan.Rows(index)("ID_kh_tuan"))
                    whcell.DataBindings.Add("Text", Me.DataSource, "T." & _dtTuan.Rows(index)("ID_kh_tuan"))
                    rcell.DataBindings.Add("Text", Me.DataSource, "T." & _dtTuan.Rows(index)("ID_kh_tuan"))
                    ncell.Text = _dtTuan.Rows(index)("Tuan_thu")
                    ' A week from 28 September to 4 October prints as 28 - 4/10.
                    dcell.Text = tu_ngay.Day.ToString() + " - " + den_ngay.Day.ToString() + "/" + den_ngay.Month.ToString()

                    ncell.Font = fntTahomaBold
                    dcell.Font = hNgay.Font
                    dcell.ForeColor = hNgay.ForeColor
                    ' Each inserted cell is fixed at one week's width so the week columns line up
                    ' across the header and body tables.
                    xcell.WidthF = Convert.ToSingle(cellWidth)
                    whcell.WidthF = Convert.ToSingle(cellWidth)
                    rcell.WidthF = Convert.ToSingle(cellWidth)
                    ncell.WidthF = Convert.ToSingle(cellWidth)
                    dcell.WidthF = Convert.ToSingle(cellWidth)
                    ' Inserted cells draw only their left border. The closing right border is left
                    ' to the template column.
                    dcell.Borders = BorderSide.Left + BorderSide.Top + BorderSide.Bottom
                    ncell.Borders = BorderSide.Left + BorderSide.Top
                    xcell.Borders = BorderSide.Left + BorderSide.Bottom
                    whcell.Borders = BorderSide.Left + BorderSide.Bottom
                    rcell.Borders = BorderSide.Left + BorderSide.Bottom

                    ' Detail values print regular 10 point, class totals bold 10 point and report
                    ' totals bold 9 point.
                    xcell.Font = fntThu9Nor
                    whcell.Font = fntTahomaBold
                    rcell.Font = fntNgay

                    AddSum(whcell)
                    AddSumReport(rcell)
                Next
                Me.hTuan.Text = _dtTuan.Rows(_dtTuan.Rows.Count - 1)("Tuan_thu")
                Dim tu_ngay1 As Date = _dtTuan.Rows(_dtTuan.Rows.Count - 1)("Tu_ngay")
                Dim den_ngay1 As Date = _dtTuan.Rows(_dtTuan.Rows.Count - 1)("Den_ngay")
                Me.hNgay.Text = tu_ngay1.Day.ToString() + " - " + den_ngay1.Day.ToString() + "/" + den_ngay1.Month.ToString()
                Me.So_ca.DataBindings.Add("Text", Me.DataSource, "T." & _dtTuan.Rows(_dtTuan.Rows.Count - 1)("ID_kh_tuan"))
                Me.sSo_ca.DataBindings.Add("Text", Me.DataSource, "T." & _dtTuan.Rows(_dtTuan.Rows.Count - 1)("ID_kh_tuan"))
                Me.ssSo_ca.DataBindings.Add("Text", Me.DataSource, "T." & _dtTuan.Rows(_dtTuan.Rows.Count - 1)("ID_kh_tuan"))

                ' The designer column shrinks to one week too, so the n week columns together keep
                ' hTuan's original width. For example, 4 columns of about 187 fill about 749.
                Me.So_ca.WidthF = Convert.ToSingle(cellWidth)
                Me.sSo_ca.WidthF = Convert.ToSingle(cellWidth)
                Me.ssSo_ca.WidthF = Convert.ToSingle(cellWidth)
                Me.hTuan.WidthF = Convert.ToSingle(cellWidth)
                Me.hNgay.WidthF = Convert.ToSingle(cellWidth)

                ' The template column is now the rightmost one, so it carries the right border
                ' that closes the table.
                Me.hNgay.Borders = BorderSide.Left + BorderSide.Top + BorderSide.Right + BorderSide.Bottom
                Me.hTuan.Borders = BorderSide.Left + BorderSide.Top + BorderSide.Right

                Me.So_ca.Borders = BorderSide.Left + BorderSide.Right + BorderSide.Bottom
                Me.sSo_ca.Borders = BorderSide.Left + BorderSide.Right + BorderSide.Bottom
                Me.ssSo_ca.Borders = BorderSide.Left + BorderSide.Right + BorderSide.Bottom

                ' The last week's class and report totals both print bold 10 point.
                sSo_ca.Font = fntTahomaBold
                ssSo_ca.Font = fntTahomaBold

                ' The designer column's summaries are added last, after the loop has given each
                ' inserted column its own.
                AddSum(sSo_ca)
                AddSumReport(ssSo_ca)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs each time a class header cell is about to print, once per ID_lop group.
    ''' </summary>
    Private Sub Ten_lop_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Ten_lop.BeforePrint
        Try
            ' Text still holds the bound ID_lop here. If it is not numeric or has no match in
            ' _dtLop, the exception is swallowed and the raw ID stays printed.
            Dim lopID As Integer = Ten_lop.Text
            ' The numeric ID is kept in Tag, because Text is overwritten with the display name
            ' next.
            Ten_lop.Tag = lopID
            ' The filter compares ID_lop with the number, e.g. ID_lop=5, and takes the first
            ' match's Ten_lop, upper-cased, after the prefix "LỚP : ".
            Ten_lop.Text = "LỚP : " + _dtLop.Select("ID_lop=" & lopID)(0)("Ten_lop").ToString().ToUpper()
        Catch ex As Exception

        End Try
    End Sub

End Class
