<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpt_TongHop_GioGiang_Sub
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
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.STT = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Mon_hoc = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_lop = New DevExpress.XtraReports.UI.XRTableCell()
        Me.So_tiet_mon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.So_tiet_thuc_day = New DevExpress.XtraReports.UI.XRTableCell()
        Me.So_tiet_HD = New DevExpress.XtraReports.UI.XRTableCell()
        Me.He_so_lop = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Tong_tiet_quy_doi = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.So_sinhvien = New DevExpress.XtraReports.UI.XRTableCell()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.Detail.HeightF = 25.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable1.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1018.98!, 25.0!)
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.STT, Me.Mon_hoc, Me.Ten_lop, Me.So_sinhvien, Me.So_tiet_mon, Me.So_tiet_thuc_day, Me.So_tiet_HD, Me.He_so_lop, Me.Tong_tiet_quy_doi, Me.XrTableCell3})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'STT
        '
        Me.STT.Name = "STT"
        Me.STT.Text = "STT"
        Me.STT.Weight = 0.10652731551972565R
        '
        'Mon_hoc
        '
        Me.Mon_hoc.Name = "Mon_hoc"
        Me.Mon_hoc.Text = "Mon_hoc"
        Me.Mon_hoc.Weight = 0.90702030593568272R
        '
        'Ten_lop
        '
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 0, 0, 0, 100.0!)
        Me.Ten_lop.StylePriority.UsePadding = False
        Me.Ten_lop.StylePriority.UseTextAlignment = False
        Me.Ten_lop.Text = "Ten_lop"
        Me.Ten_lop.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ten_lop.Weight = 0.29147930800157495R
        '
        'So_tiet_mon
        '
        Me.So_tiet_mon.Name = "So_tiet_mon"
        Me.So_tiet_mon.Text = "Số tiết của môn"
        Me.So_tiet_mon.Weight = 0.21392071779714514R
        '
        'So_tiet_thuc_day
        '
        Me.So_tiet_thuc_day.Name = "So_tiet_thuc_day"
        Me.So_tiet_thuc_day.Text = "Thuc day"
        Me.So_tiet_thuc_day.Weight = 0.21846012422332217R
        '
        'So_tiet_HD
        '
        Me.So_tiet_HD.Multiline = True
        Me.So_tiet_HD.Name = "So_tiet_HD"
        Me.So_tiet_HD.Text = "Số tiet HD"
        Me.So_tiet_HD.Weight = 0.30175276949638574R
        '
        'He_so_lop
        '
        Me.He_so_lop.Name = "He_so_lop"
        Me.He_so_lop.Text = "He so"
        Me.He_so_lop.Weight = 0.21648906621742978R
        '
        'Tong_tiet_quy_doi
        '
        Me.Tong_tiet_quy_doi.Name = "Tong_tiet_quy_doi"
        Me.Tong_tiet_quy_doi.Text = "Tong_tiet"
        Me.Tong_tiet_quy_doi.Weight = 0.24115733130991315R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Weight = 0.42595975440555649R
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 0.0!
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
        'So_sinhvien
        '
        Me.So_sinhvien.Name = "So_sinhvien"
        Me.So_sinhvien.Text = "Số sv"
        Me.So_sinhvien.Weight = 0.12038454706434304R
        '
        'rpt_TongHop_GioGiang_Sub
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(40, 35, 0, 0)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.Version = "10.1"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents STT As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Mon_hoc As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ten_lop As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents So_tiet_thuc_day As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents So_tiet_HD As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents He_so_lop As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents So_tiet_mon As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Tong_tiet_quy_doi As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents So_sinhvien As DevExpress.XtraReports.UI.XRTableCell
End Class
