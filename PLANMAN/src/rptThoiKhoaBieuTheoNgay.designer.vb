<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptThoiKhoaBieuTheoNgay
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
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.lblNgay = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblHocKyNamHoc = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.Tiet = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.So_phong = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ma_cb = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_lop = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_mon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.xrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ma_cb_dt = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lblNgayIn = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.Ho_ten = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Suc_chua = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Tieu_de_ten_truong = New DevExpress.XtraReports.UI.XRLabel()
        Me.So_sv = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.Ky_hieu = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.Ho_ten_dt = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        CType(Me.xrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'lblNgay
        '
        Me.lblNgay.Dpi = 100.0!
        Me.lblNgay.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblNgay.Name = "lblNgay"
        Me.lblNgay.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNgay.SizeF = New System.Drawing.SizeF(350.0!, 20.0!)
        Me.lblNgay.StylePriority.UseTextAlignment = False
        Me.lblNgay.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblHocKyNamHoc
        '
        Me.lblHocKyNamHoc.Dpi = 100.0!
        Me.lblHocKyNamHoc.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 60.0!)
        Me.lblHocKyNamHoc.Name = "lblHocKyNamHoc"
        Me.lblHocKyNamHoc.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHocKyNamHoc.SizeF = New System.Drawing.SizeF(1109.0!, 20.0!)
        Me.lblHocKyNamHoc.StylePriority.UseTextAlignment = False
        Me.lblHocKyNamHoc.Text = "Học kỳ 2 - Năm học 2020-2021"
        Me.lblHocKyNamHoc.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrLabel2
        '
        Me.xrLabel2.Dpi = 100.0!
        Me.xrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 20.0!)
        Me.xrLabel2.Name = "xrLabel2"
        Me.xrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrLabel2.SizeF = New System.Drawing.SizeF(300.0!, 20.0!)
        Me.xrLabel2.StylePriority.UseTextAlignment = False
        Me.xrLabel2.Text = "Phòng đào tạo"
        Me.xrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrTableCell1
        '
        Me.xrTableCell1.Dpi = 100.0!
        Me.xrTableCell1.Name = "xrTableCell1"
        Me.xrTableCell1.Text = "Sức chứa"
        Me.xrTableCell1.Weight = 0.10820559044198876R
        '
        'xrTableCell5
        '
        Me.xrTableCell5.Dpi = 100.0!
        Me.xrTableCell5.Name = "xrTableCell5"
        Me.xrTableCell5.Text = "STT"
        Me.xrTableCell5.Weight = 0.09467989500571299R
        '
        'xrTableCell13
        '
        Me.xrTableCell13.Dpi = 100.0!
        Me.xrTableCell13.Name = "xrTableCell13"
        Me.xrTableCell13.Text = "Họ và tên CBDT"
        Me.xrTableCell13.Weight = 0.37871956824029585R
        '
        'xrTableRow2
        '
        Me.xrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrTableCell11, Me.So_phong, Me.Suc_chua, Me.So_sv, Me.Tiet, Me.Ma_cb, Me.Ho_ten, Me.Ma_cb_dt, Me.Ho_ten_dt, Me.Ky_hieu, Me.Ten_mon, Me.Ten_lop})
        Me.xrTableRow2.Dpi = 100.0!
        Me.xrTableRow2.Name = "xrTableRow2"
        Me.xrTableRow2.Weight = 1.0R
        '
        'Tiet
        '
        Me.Tiet.Dpi = 100.0!
        Me.Tiet.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tiet.Name = "Tiet"
        Me.Tiet.StylePriority.UseFont = False
        Me.Tiet.StylePriority.UsePadding = False
        Me.Tiet.StylePriority.UseTextAlignment = False
        Me.Tiet.Text = "123456789012345678"
        Me.Tiet.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.Tiet.Weight = 0.5004508643566017R
        '
        'xrTableCell4
        '
        Me.xrTableCell4.Dpi = 100.0!
        Me.xrTableCell4.Name = "xrTableCell4"
        Me.xrTableCell4.Text = "Phòng"
        Me.xrTableCell4.Weight = 0.20288547831075643R
        '
        'xrTableCell7
        '
        Me.xrTableCell7.Dpi = 100.0!
        Me.xrTableCell7.Name = "xrTableCell7"
        Me.xrTableCell7.Text = "Tiết"
        Me.xrTableCell7.Weight = 0.5004508643566017R
        '
        'xrTableCell12
        '
        Me.xrTableCell12.Dpi = 100.0!
        Me.xrTableCell12.Name = "xrTableCell12"
        Me.xrTableCell12.Text = "CBDT"
        Me.xrTableCell12.Weight = 0.17583408688636265R
        '
        'So_phong
        '
        Me.So_phong.Dpi = 100.0!
        Me.So_phong.Name = "So_phong"
        Me.So_phong.Weight = 0.20288547831075643R
        '
        'Ma_cb
        '
        Me.Ma_cb.Dpi = 100.0!
        Me.Ma_cb.Name = "Ma_cb"
        Me.Ma_cb.Text = "CBGD"
        Me.Ma_cb.Weight = 0.1758340849235418R
        '
        'Ten_lop
        '
        Me.Ten_lop.Dpi = 100.0!
        Me.Ten_lop.Multiline = True
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.Text = "Mã lớp"
        Me.Ten_lop.Weight = 0.18935978634642117R
        '
        'xrTableCell8
        '
        Me.xrTableCell8.Dpi = 100.0!
        Me.xrTableCell8.Name = "xrTableCell8"
        Me.xrTableCell8.Text = "CBGD"
        Me.xrTableCell8.Weight = 0.1758340849235418R
        '
        'xrTableCell10
        '
        Me.xrTableCell10.Dpi = 100.0!
        Me.xrTableCell10.Name = "xrTableCell10"
        Me.xrTableCell10.Text = "Tên môn học"
        Me.xrTableCell10.Weight = 0.49774570736970747R
        '
        'TopMargin
        '
        Me.TopMargin.Dpi = 100.0!
        Me.TopMargin.HeightF = 40.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrTable2})
        Me.Detail.Dpi = 100.0!
        Me.Detail.HeightF = 25.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrLabel3
        '
        Me.xrLabel3.Dpi = 100.0!
        Me.xrLabel3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 40.0!)
        Me.xrLabel3.Name = "xrLabel3"
        Me.xrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrLabel3.SizeF = New System.Drawing.SizeF(1109.0!, 20.0!)
        Me.xrLabel3.StylePriority.UseFont = False
        Me.xrLabel3.StylePriority.UseTextAlignment = False
        Me.xrLabel3.Text = "Kiểm Tra Thực Hiện Giảng Dạy"
        Me.xrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrTableCell9
        '
        Me.xrTableCell9.Dpi = 100.0!
        Me.xrTableCell9.Name = "xrTableCell9"
        Me.xrTableCell9.Text = "Mã MH"
        Me.xrTableCell9.Weight = 0.18935978465147707R
        '
        'Ten_mon
        '
        Me.Ten_mon.Dpi = 100.0!
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 0, 0, 0, 100.0!)
        Me.Ten_mon.StylePriority.UsePadding = False
        Me.Ten_mon.StylePriority.UseTextAlignment = False
        Me.Ten_mon.Text = "Tên môn học"
        Me.Ten_mon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ten_mon.Weight = 0.49774570736970747R
        '
        'xrTable2
        '
        Me.xrTable2.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrTable2.Dpi = 100.0!
        Me.xrTable2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xrTable2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrTable2.Name = "xrTable2"
        Me.xrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrTableRow2})
        Me.xrTable2.SizeF = New System.Drawing.SizeF(1109.0!, 25.0!)
        Me.xrTable2.StylePriority.UseBorders = False
        Me.xrTable2.StylePriority.UseFont = False
        Me.xrTable2.StylePriority.UseTextAlignment = False
        Me.xrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrTableCell6
        '
        Me.xrTableCell6.Dpi = 100.0!
        Me.xrTableCell6.Name = "xrTableCell6"
        Me.xrTableCell6.Text = "Sĩ số"
        Me.xrTableCell6.Weight = 0.10820558895539328R
        '
        'Ma_cb_dt
        '
        Me.Ma_cb_dt.Dpi = 100.0!
        Me.Ma_cb_dt.Name = "Ma_cb_dt"
        Me.Ma_cb_dt.Weight = 0.17583408688636265R
        '
        'lblNgayIn
        '
        Me.lblNgayIn.Dpi = 100.0!
        Me.lblNgayIn.LocationFloat = New DevExpress.Utils.PointFloat(0.2083302!, 0.0!)
        Me.lblNgayIn.Name = "lblNgayIn"
        Me.lblNgayIn.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNgayIn.SizeF = New System.Drawing.SizeF(493.7501!, 23.0!)
        '
        'xrTable1
        '
        Me.xrTable1.Borders = CType(((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom) _
            Or DevExpress.XtraPrinting.BorderSide.None), DevExpress.XtraPrinting.BorderSide)
        Me.xrTable1.Dpi = 100.0!
        Me.xrTable1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 31.0!)
        Me.xrTable1.Name = "xrTable1"
        Me.xrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrTableRow1})
        Me.xrTable1.SizeF = New System.Drawing.SizeF(1109.0!, 25.0!)
        Me.xrTable1.StylePriority.UseBorders = False
        Me.xrTable1.StylePriority.UseFont = False
        Me.xrTable1.StylePriority.UseTextAlignment = False
        Me.xrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Ho_ten
        '
        Me.Ho_ten.Dpi = 100.0!
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 0, 0, 0, 100.0!)
        Me.Ho_ten.StylePriority.UsePadding = False
        Me.Ho_ten.StylePriority.UseTextAlignment = False
        Me.Ho_ten.Text = "Họ và tên CBGD"
        Me.Ho_ten.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ho_ten.Weight = 0.3787195645117407R
        '
        'Suc_chua
        '
        Me.Suc_chua.Dpi = 100.0!
        Me.Suc_chua.Name = "Suc_chua"
        Me.Suc_chua.Text = "Sức chứa"
        Me.Suc_chua.Weight = 0.10820559044198876R
        '
        'Tieu_de_ten_truong
        '
        Me.Tieu_de_ten_truong.Dpi = 100.0!
        Me.Tieu_de_ten_truong.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.Tieu_de_ten_truong.Name = "Tieu_de_ten_truong"
        Me.Tieu_de_ten_truong.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_ten_truong.SizeF = New System.Drawing.SizeF(300.0!, 20.0!)
        Me.Tieu_de_ten_truong.StylePriority.UseTextAlignment = False
        Me.Tieu_de_ten_truong.Text = "Example University"
        Me.Tieu_de_ten_truong.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'So_sv
        '
        Me.So_sv.Dpi = 100.0!
        Me.So_sv.Name = "So_sv"
        Me.So_sv.Text = "Sĩ số"
        Me.So_sv.Weight = 0.10820558895539328R
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrLabel3, Me.lblHocKyNamHoc, Me.xrLabel2, Me.Tieu_de_ten_truong})
        Me.ReportHeader.Dpi = 100.0!
        Me.ReportHeader.HeightF = 90.41666!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Ky_hieu
        '
        Me.Ky_hieu.Dpi = 100.0!
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.Text = "Mã MH"
        Me.Ky_hieu.Weight = 0.18935978465147707R
        '
        'xrTableCell3
        '
        Me.xrTableCell3.Dpi = 100.0!
        Me.xrTableCell3.Name = "xrTableCell3"
        Me.xrTableCell3.Text = "Mã lớp"
        Me.xrTableCell3.Weight = 0.18935978634642117R
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblNgayIn})
        Me.BottomMargin.Dpi = 100.0!
        Me.BottomMargin.HeightF = 23.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrTableCell11
        '
        Me.xrTableCell11.Dpi = 100.0!
        Me.xrTableCell11.Name = "xrTableCell11"
        XrSummary1.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.xrTableCell11.Summary = XrSummary1
        Me.xrTableCell11.Weight = 0.09467989500571299R
        '
        'xrTableCell2
        '
        Me.xrTableCell2.Dpi = 100.0!
        Me.xrTableCell2.Name = "xrTableCell2"
        Me.xrTableCell2.Text = "Họ và tên CBGD"
        Me.xrTableCell2.Weight = 0.3787195645117407R
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrTable1, Me.lblNgay})
        Me.PageHeader.Dpi = 100.0!
        Me.PageHeader.HeightF = 56.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'Ho_ten_dt
        '
        Me.Ho_ten_dt.Dpi = 100.0!
        Me.Ho_ten_dt.Name = "Ho_ten_dt"
        Me.Ho_ten_dt.Weight = 0.37871956824029585R
        '
        'xrTableRow1
        '
        Me.xrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrTableCell5, Me.xrTableCell4, Me.xrTableCell1, Me.xrTableCell6, Me.xrTableCell7, Me.xrTableCell8, Me.xrTableCell2, Me.xrTableCell12, Me.xrTableCell13, Me.xrTableCell9, Me.xrTableCell10, Me.xrTableCell3})
        Me.xrTableRow1.Dpi = 100.0!
        Me.xrTableRow1.Name = "xrTableRow1"
        Me.xrTableRow1.Weight = 1.0R
        '
        'rptThoiKhoaBieuTheoNgay
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader})
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(30, 30, 40, 23)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Version = "16.1"
        CType(Me.xrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents lblNgay As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHocKyNamHoc As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents So_phong As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Suc_chua As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents So_sv As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Tiet As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ma_cb As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ho_ten As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ma_cb_dt As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ho_ten_dt As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ky_hieu As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ten_mon As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ten_lop As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents xrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents lblNgayIn As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents xrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Tieu_de_ten_truong As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
End Class
