<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptThoiKhoaBieu_ChiTietSub
    Inherits DevExpress.XtraReports.UI.XtraReport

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
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.Lop_1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Lop_2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Lop_3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Lop_4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.Detail.HeightF = 25.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable2
        '
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(1085.502!, 25.0!)
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Lop_1, Me.Lop_2, Me.Lop_3, Me.Lop_4})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.0R
        '
        'Lop_1
        '
        Me.Lop_1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Lop_1.Multiline = True
        Me.Lop_1.Name = "Lop_1"
        Me.Lop_1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.Lop_1.StylePriority.UseBorders = False
        Me.Lop_1.StylePriority.UsePadding = False
        Me.Lop_1.StylePriority.UseTextAlignment = False
        Me.Lop_1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Lop_1.Weight = 0.3112965632756814R
        '
        'Lop_2
        '
        Me.Lop_2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Lop_2.Multiline = True
        Me.Lop_2.Name = "Lop_2"
        Me.Lop_2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.Lop_2.StylePriority.UseBorders = False
        Me.Lop_2.StylePriority.UsePadding = False
        Me.Lop_2.StylePriority.UseTextAlignment = False
        Me.Lop_2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Lop_2.Weight = 0.31129656912279147R
        '
        'Lop_3
        '
        Me.Lop_3.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Lop_3.Multiline = True
        Me.Lop_3.Name = "Lop_3"
        Me.Lop_3.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.Lop_3.StylePriority.UseBorders = False
        Me.Lop_3.StylePriority.UsePadding = False
        Me.Lop_3.StylePriority.UseTextAlignment = False
        Me.Lop_3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Lop_3.Weight = 0.31129657437989294R
        '
        'Lop_4
        '
        Me.Lop_4.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Lop_4.Multiline = True
        Me.Lop_4.Name = "Lop_4"
        Me.Lop_4.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.Lop_4.StylePriority.UseBorders = False
        Me.Lop_4.StylePriority.UsePadding = False
        Me.Lop_4.StylePriority.UseTextAlignment = False
        Me.Lop_4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Lop_4.Weight = 0.3112966066314744R
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 26.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 0.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.HeightF = 0.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'PageHeader
        '
        Me.PageHeader.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.PageHeader.HeightF = 0.0!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.StylePriority.UseFont = False
        '
        'ReportFooter
        '
        Me.ReportFooter.HeightF = 0.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'rptThoiKhoaBieu_ChiTietSub
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.ReportFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(23, 25, 26, 0)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Version = "15.2"
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents Lop_1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Lop_2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Lop_3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Lop_4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
End Class
