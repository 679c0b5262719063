Partial Class rptPlan_TKB_ToanTruong
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents Ngay20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell26 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents T21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Ngay21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell27 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents T22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Ngay22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell28 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents T23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Ngay23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents STT As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ten_mon As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ly_thuyet As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Thuc_hanh As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ho_ten As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB21 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB22 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TKB23 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
End Class
