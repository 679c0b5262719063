Partial Class thoikhoabieu

    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents tableCell115 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell117 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell120 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell122 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell123 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell125 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell126 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell133 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell135 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell137 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell138 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell140 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableRow7 As DevExpress.XtraReports.UI.XRTableRow

    Friend WithEvents tableCell174 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell175 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell176 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell179 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell184 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell185 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell189 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell190 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell192 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell194 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell195 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell196 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell197 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell198 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell199 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell200 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell203 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell205 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents tableCell206 As DevExpress.XtraReports.UI.XRTableCell

    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand

    Friend WithEvents label2 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents label1 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents table1 As DevExpress.XtraReports.UI.XRTable

End Class
