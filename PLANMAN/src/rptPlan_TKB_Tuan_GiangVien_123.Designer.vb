Imports DevExpress.XtraReports.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptPlan_TKB_Tuan_GiangVien_123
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
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.STT = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_mon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.TieuDe_TenBo = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.Tieu_de_ten_truong = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Tieu_de1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.Ten_Don_vi21321 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Thoi_gian_tuan = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_Don_vi = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ngay_in = New DevExpress.XtraReports.UI.XRTableCell()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell35 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell48 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell31 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell38 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell36 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell42 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell49 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell46 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell54 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell33 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell32 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell34 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell30 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell40 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell39 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell41 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell37 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell43 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell45 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell51 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell50 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell52 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell47 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell53 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell55 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell56 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.FormattingRule1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.Thoi_gian_tuan_footer = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ghi_chu = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.Detail.HeightF = 47.70832!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.StylePriority.UseTextAlignment = False
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTable2
        '
        Me.XrTable2.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(0.0001271566!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(1576.0!, 47.70832!)
        Me.XrTable2.StylePriority.UseBorders = False
        Me.XrTable2.StylePriority.UseFont = False
        Me.XrTable2.StylePriority.UseTextAlignment = False
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.STT, Me.Ten_mon, Me.N1, Me.N2, Me.N3, Me.N4, Me.N5, Me.N6, Me.N7, Me.N8, Me.N9, Me.N10, Me.N11, Me.N12, Me.N13, Me.N14, Me.N15, Me.N16, Me.N17, Me.N18, Me.N19, Me.N20, Me.N21, Me.N22, Me.N23, Me.N24})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'STT
        '
        Me.STT.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.STT.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.STT.Name = "STT"
        Me.STT.StylePriority.UseBorders = False
        Me.STT.StylePriority.UseFont = False
        XrSummary1.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.STT.Summary = XrSummary1
        Me.STT.Text = "STT"
        Me.STT.Weight = 0.30942852422882593R
        '
        'Ten_mon
        '
        Me.Ten_mon.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Ten_mon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.StylePriority.UseBorders = False
        Me.Ten_mon.StylePriority.UseFont = False
        Me.Ten_mon.StylePriority.UseTextAlignment = False
        Me.Ten_mon.Text = "Ten_lop"
        Me.Ten_mon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.Ten_mon.Weight = 0.92371780724612406R
        '
        'N1
        '
        Me.N1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N1.Name = "N1"
        Me.N1.StylePriority.UseBorders = False
        Me.N1.StylePriority.UseFont = False
        Me.N1.Weight = 0.6167433583822641R
        '
        'N2
        '
        Me.N2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N2.Name = "N2"
        Me.N2.StylePriority.UseBorders = False
        Me.N2.StylePriority.UseFont = False
        Me.N2.Weight = 0.62064068002688072R
        '
        'N3
        '
        Me.N3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N3.Name = "N3"
        Me.N3.StylePriority.UseBorders = False
        Me.N3.StylePriority.UseFont = False
        Me.N3.Weight = 0.62064094366573759R
        '
        'N4
        '
        Me.N4.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N4.Name = "N4"
        Me.N4.StylePriority.UseBorders = False
        Me.N4.StylePriority.UseFont = False
        Me.N4.Weight = 0.62064033771388182R
        '
        'N5
        '
        Me.N5.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N5.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N5.Name = "N5"
        Me.N5.StylePriority.UseBorders = False
        Me.N5.StylePriority.UseFont = False
        Me.N5.Weight = 0.62064065595530272R
        '
        'N6
        '
        Me.N6.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N6.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N6.Name = "N6"
        Me.N6.StylePriority.UseBorders = False
        Me.N6.StylePriority.UseFont = False
        Me.N6.Weight = 0.62064128267264529R
        '
        'N7
        '
        Me.N7.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N7.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N7.Name = "N7"
        Me.N7.StylePriority.UseBorders = False
        Me.N7.StylePriority.UseFont = False
        Me.N7.Weight = 0.62064089608417867R
        '
        'N8
        '
        Me.N8.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N8.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N8.Name = "N8"
        Me.N8.StylePriority.UseBorders = False
        Me.N8.StylePriority.UseFont = False
        Me.N8.Weight = 0.62064093800469208R
        '
        'N9
        '
        Me.N9.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N9.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N9.Name = "N9"
        Me.N9.StylePriority.UseBorders = False
        Me.N9.StylePriority.UseFont = False
        Me.N9.Weight = 0.57051164867105637R
        '
        'N10
        '
        Me.N10.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N10.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N10.Name = "N10"
        Me.N10.StylePriority.UseBorders = False
        Me.N10.StylePriority.UseFont = False
        Me.N10.Weight = 0.57051157872556242R
        '
        'N11
        '
        Me.N11.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N11.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N11.Name = "N11"
        Me.N11.StylePriority.UseBorders = False
        Me.N11.StylePriority.UseFont = False
        Me.N11.Weight = 0.57051104806999601R
        '
        'N12
        '
        Me.N12.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N12.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N12.Name = "N12"
        Me.N12.StylePriority.UseBorders = False
        Me.N12.StylePriority.UseFont = False
        Me.N12.Weight = 0.57051162412137323R
        '
        'N13
        '
        Me.N13.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N13.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N13.Name = "N13"
        Me.N13.StylePriority.UseBorders = False
        Me.N13.StylePriority.UseFont = False
        Me.N13.Weight = 0.57528584361270858R
        '
        'N14
        '
        Me.N14.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N14.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N14.Name = "N14"
        Me.N14.StylePriority.UseBorders = False
        Me.N14.StylePriority.UseFont = False
        Me.N14.Weight = 0.57528695481770603R
        '
        'N15
        '
        Me.N15.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N15.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N15.Name = "N15"
        Me.N15.StylePriority.UseBorders = False
        Me.N15.StylePriority.UseFont = False
        Me.N15.Weight = 0.57528644365092622R
        '
        'N16
        '
        Me.N16.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N16.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N16.Name = "N16"
        Me.N16.StylePriority.UseBorders = False
        Me.N16.StylePriority.UseFont = False
        Me.N16.Weight = 0.57528643563986192R
        '
        'N17
        '
        Me.N17.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N17.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N17.Name = "N17"
        Me.N17.StylePriority.UseBorders = False
        Me.N17.StylePriority.UseFont = False
        Me.N17.Weight = 0.56571340599269322R
        '
        'N18
        '
        Me.N18.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N18.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N18.Name = "N18"
        Me.N18.StylePriority.UseBorders = False
        Me.N18.StylePriority.UseFont = False
        Me.N18.Weight = 0.58008461142816748R
        '
        'N19
        '
        Me.N19.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N19.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N19.Name = "N19"
        Me.N19.StylePriority.UseBorders = False
        Me.N19.StylePriority.UseFont = False
        Me.N19.Weight = 0.57289845015379189R
        '
        'N20
        '
        Me.N20.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N20.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N20.Name = "N20"
        Me.N20.StylePriority.UseBorders = False
        Me.N20.StylePriority.UseFont = False
        Me.N20.Weight = 0.56334997560598497R
        '
        'N21
        '
        Me.N21.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N21.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N21.Name = "N21"
        Me.N21.StylePriority.UseBorders = False
        Me.N21.StylePriority.UseFont = False
        Me.N21.Weight = 0.53978326454112636R
        '
        'N22
        '
        Me.N22.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N22.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N22.Name = "N22"
        Me.N22.StylePriority.UseBorders = False
        Me.N22.StylePriority.UseFont = False
        Me.N22.Weight = 0.48311831961205602R
        '
        'N23
        '
        Me.N23.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N23.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N23.Name = "N23"
        Me.N23.StylePriority.UseBorders = False
        Me.N23.StylePriority.UseFont = False
        Me.N23.Weight = 0.57710544627261612R
        '
        'N24
        '
        Me.N24.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.N24.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.N24.Name = "N24"
        Me.N24.StylePriority.UseBorders = False
        Me.N24.StylePriority.UseFont = False
        Me.N24.Weight = 0.44579613788056627R
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 17.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 16.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable3})
        Me.ReportHeader.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ReportHeader.HeightF = 130.0!
        Me.ReportHeader.Name = "ReportHeader"
        Me.ReportHeader.StylePriority.UseFont = False
        '
        'XrTable3
        '
        Me.XrTable3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 10.0!)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3, Me.XrTableRow6, Me.XrTableRow7, Me.XrTableRow8})
        Me.XrTable3.SizeF = New System.Drawing.SizeF(1576.0!, 120.0!)
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.TieuDe_TenBo, Me.XrTableCell4, Me.XrTableCell6})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'TieuDe_TenBo
        '
        Me.TieuDe_TenBo.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TieuDe_TenBo.Name = "TieuDe_TenBo"
        Me.TieuDe_TenBo.StylePriority.UseFont = False
        Me.TieuDe_TenBo.StylePriority.UseTextAlignment = False
        Me.TieuDe_TenBo.Text = "VIỆN CÔNG NGHỆ MẪU"
        Me.TieuDe_TenBo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.TieuDe_TenBo.Weight = 0.736250076775605R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Weight = 1.5165737160393093R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Weight = 0.74717620718508558R
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Tieu_de_ten_truong, Me.Tieu_de1, Me.XrTableCell10})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 1.0R
        '
        'Tieu_de_ten_truong
        '
        Me.Tieu_de_ten_truong.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_ten_truong.Name = "Tieu_de_ten_truong"
        Me.Tieu_de_ten_truong.StylePriority.UseFont = False
        Me.Tieu_de_ten_truong.StylePriority.UseTextAlignment = False
        Me.Tieu_de_ten_truong.Text = "PHÒNG ĐÀO TẠO ĐẠI HỌC - SAU ĐẠI HỌC"
        Me.Tieu_de_ten_truong.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.Tieu_de_ten_truong.Weight = 0.736250076775605R
        '
        'Tieu_de1
        '
        Me.Tieu_de1.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de1.Name = "Tieu_de1"
        Me.Tieu_de1.StylePriority.UseFont = False
        Me.Tieu_de1.StylePriority.UseTextAlignment = False
        Me.Tieu_de1.Text = "THỜI KHÓA BIỂU CHI TIẾT TOÀN TRƯỜNG"
        Me.Tieu_de1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.Tieu_de1.Weight = 1.5165737160393093R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Weight = 0.74717620718508558R
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Ten_Don_vi21321, Me.Thoi_gian_tuan, Me.XrTableCell11})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Weight = 1.0R
        '
        'Ten_Don_vi21321
        '
        Me.Ten_Don_vi21321.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Ten_Don_vi21321.Name = "Ten_Don_vi21321"
        Me.Ten_Don_vi21321.StylePriority.UseFont = False
        Me.Ten_Don_vi21321.Weight = 0.736250076775605R
        '
        'Thoi_gian_tuan
        '
        Me.Thoi_gian_tuan.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Thoi_gian_tuan.Name = "Thoi_gian_tuan"
        Me.Thoi_gian_tuan.StylePriority.UseFont = False
        Me.Thoi_gian_tuan.StylePriority.UseTextAlignment = False
        Me.Thoi_gian_tuan.Text = "Thoi_gian_tuan"
        Me.Thoi_gian_tuan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.Thoi_gian_tuan.Weight = 1.5165737422722942R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Weight = 0.74717618095210069R
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell12, Me.Ten_Don_vi, Me.ngay_in})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 1.0R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Weight = 0.061454048666192311R
        '
        'Ten_Don_vi
        '
        Me.Ten_Don_vi.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Ten_Don_vi.Name = "Ten_Don_vi"
        Me.Ten_Don_vi.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Ten_Don_vi.StylePriority.UseFont = False
        Me.Ten_Don_vi.StylePriority.UsePadding = False
        Me.Ten_Don_vi.StylePriority.UseTextAlignment = False
        Me.Ten_Don_vi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ten_Don_vi.Weight = 2.1913696756042801R
        '
        'ngay_in
        '
        Me.ngay_in.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ngay_in.Name = "ngay_in"
        Me.ngay_in.StylePriority.UseFont = False
        Me.ngay_in.StylePriority.UseTextAlignment = False
        Me.ngay_in.Text = "ngay_in"
        Me.ngay_in.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.ngay_in.Weight = 0.74717627572952754R
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.PageHeader.HeightF = 75.0!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = CType(4, DevExpress.XtraReports.UI.PrintOnPages)
        '
        'XrTable1
        '
        Me.XrTable1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.XrTable1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRow4, Me.XrTableRow5})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1576.5!, 75.0!)
        Me.XrTable1.StylePriority.UseBackColor = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell16, Me.XrTableCell1, Me.XrTableCell20, Me.XrTableCell28, Me.XrTableCell35, Me.XrTableCell2, Me.XrTableCell48, Me.XrTableCell5})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.StylePriority.UseBorders = False
        Me.XrTableCell16.Weight = 0.06123999515112773R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.Weight = 0.18281691576854675R
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.StylePriority.UseBorders = False
        Me.XrTableCell20.Text = "Thứ 2"
        Me.XrTableCell20.Weight = 0.49289105256552473R
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.StylePriority.UseBorders = False
        Me.XrTableCell28.Text = "Thứ 3"
        Me.XrTableCell28.Weight = 0.49289127433625174R
        '
        'XrTableCell35
        '
        Me.XrTableCell35.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell35.Name = "XrTableCell35"
        Me.XrTableCell35.StylePriority.UseBorders = False
        Me.XrTableCell35.Text = "Thứ 4"
        Me.XrTableCell35.Weight = 0.45308049278458334R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.Text = "Thứ 5"
        Me.XrTableCell2.Weight = 0.45687242509722618R
        '
        'XrTableCell48
        '
        Me.XrTableCell48.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell48.Name = "XrTableCell48"
        Me.XrTableCell48.StylePriority.UseBorders = False
        Me.XrTableCell48.Text = "Thứ 6"
        Me.XrTableCell48.Weight = 0.45308013120187624R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseBorders = False
        Me.XrTableCell5.Text = "Thứ 7"
        Me.XrTableCell5.Weight = 0.40712771309486334R
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell17, Me.XrTableCell9, Me.XrTableCell23, Me.XrTableCell21, Me.XrTableCell31, Me.XrTableCell29, Me.XrTableCell38, Me.XrTableCell36, Me.XrTableCell42, Me.XrTableCell7, Me.XrTableCell49, Me.XrTableCell46, Me.XrTableCell54, Me.XrTableCell13})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.StylePriority.UseBorders = False
        Me.XrTableCell17.StylePriority.UseTextAlignment = False
        Me.XrTableCell17.Text = "TT"
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTableCell17.Weight = 0.06123999515112773R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.StylePriority.UseTextAlignment = False
        Me.XrTableCell9.Text = "Giáo viên"
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTableCell9.Weight = 0.18281691576854675R
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.StylePriority.UseBorders = False
        Me.XrTableCell23.Text = "Sáng"
        Me.XrTableCell23.Weight = 0.24644569984246179R
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.StylePriority.UseBorders = False
        Me.XrTableCell21.Text = "Chiều"
        Me.XrTableCell21.Weight = 0.24644535272306295R
        '
        'XrTableCell31
        '
        Me.XrTableCell31.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell31.Name = "XrTableCell31"
        Me.XrTableCell31.StylePriority.UseBorders = False
        Me.XrTableCell31.Text = "Sáng"
        Me.XrTableCell31.Weight = 0.24644563716812587R
        '
        'XrTableCell29
        '
        Me.XrTableCell29.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell29.Name = "XrTableCell29"
        Me.XrTableCell29.StylePriority.UseBorders = False
        Me.XrTableCell29.Text = "Chiều"
        Me.XrTableCell29.Weight = 0.24644563716812587R
        '
        'XrTableCell38
        '
        Me.XrTableCell38.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell38.Name = "XrTableCell38"
        Me.XrTableCell38.StylePriority.UseBorders = False
        Me.XrTableCell38.Text = "Sáng"
        Me.XrTableCell38.Weight = 0.22654024639229167R
        '
        'XrTableCell36
        '
        Me.XrTableCell36.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell36.Name = "XrTableCell36"
        Me.XrTableCell36.StylePriority.UseBorders = False
        Me.XrTableCell36.Text = "Chiều"
        Me.XrTableCell36.Weight = 0.22654024639229167R
        '
        'XrTableCell42
        '
        Me.XrTableCell42.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell42.Name = "XrTableCell42"
        Me.XrTableCell42.StylePriority.UseBorders = False
        Me.XrTableCell42.Text = "Sáng"
        Me.XrTableCell42.Weight = 0.22843609684214683R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBorders = False
        Me.XrTableCell7.Text = "Chiều"
        Me.XrTableCell7.Weight = 0.22843609684214683R
        '
        'XrTableCell49
        '
        Me.XrTableCell49.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell49.Name = "XrTableCell49"
        Me.XrTableCell49.StylePriority.UseBorders = False
        Me.XrTableCell49.Text = "Sáng"
        Me.XrTableCell49.Weight = 0.22748816438556513R
        '
        'XrTableCell46
        '
        Me.XrTableCell46.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell46.Name = "XrTableCell46"
        Me.XrTableCell46.StylePriority.UseBorders = False
        Me.XrTableCell46.Text = "Chiều"
        Me.XrTableCell46.Weight = 0.22559218376593537R
        '
        'XrTableCell54
        '
        Me.XrTableCell54.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell54.Name = "XrTableCell54"
        Me.XrTableCell54.StylePriority.UseBorders = False
        Me.XrTableCell54.Text = "Sáng"
        Me.XrTableCell54.Weight = 0.20144055611150374R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.Text = "Chiều"
        Me.XrTableCell13.Weight = 0.20568717144666793R
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell19, Me.XrTableCell14, Me.XrTableCell26, Me.XrTableCell24, Me.XrTableCell27, Me.XrTableCell22, Me.XrTableCell33, Me.XrTableCell32, Me.XrTableCell34, Me.XrTableCell30, Me.XrTableCell40, Me.XrTableCell39, Me.XrTableCell41, Me.XrTableCell37, Me.XrTableCell44, Me.XrTableCell43, Me.XrTableCell45, Me.XrTableCell15, Me.XrTableCell51, Me.XrTableCell50, Me.XrTableCell52, Me.XrTableCell47, Me.XrTableCell53, Me.XrTableCell55, Me.XrTableCell56, Me.XrTableCell18})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Weight = 1.0R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.StylePriority.UseBorders = False
        Me.XrTableCell19.Weight = 0.06123999515112773R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.Weight = 0.18281691576854675R
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.StylePriority.UseBorders = False
        Me.XrTableCell26.Text = "1-2"
        Me.XrTableCell26.Weight = 0.12322276314138118R
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.StylePriority.UseBorders = False
        Me.XrTableCell24.Text = "3-4"
        Me.XrTableCell24.Weight = 0.12322276314138118R
        '
        'XrTableCell27
        '
        Me.XrTableCell27.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.StylePriority.UseBorders = False
        Me.XrTableCell27.Text = "5-6"
        Me.XrTableCell27.Weight = 0.12322276314138118R
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.StylePriority.UseBorders = False
        Me.XrTableCell22.Text = "7-8"
        Me.XrTableCell22.Weight = 0.12322276314138118R
        '
        'XrTableCell33
        '
        Me.XrTableCell33.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.StylePriority.UseBorders = False
        Me.XrTableCell33.Text = "1-2"
        Me.XrTableCell33.Weight = 0.12322281858406293R
        '
        'XrTableCell32
        '
        Me.XrTableCell32.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell32.Name = "XrTableCell32"
        Me.XrTableCell32.StylePriority.UseBorders = False
        Me.XrTableCell32.Text = "3-4"
        Me.XrTableCell32.Weight = 0.12322281858406293R
        '
        'XrTableCell34
        '
        Me.XrTableCell34.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.StylePriority.UseBorders = False
        Me.XrTableCell34.Text = "5-6"
        Me.XrTableCell34.Weight = 0.12322281858406293R
        '
        'XrTableCell30
        '
        Me.XrTableCell30.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell30.Name = "XrTableCell30"
        Me.XrTableCell30.StylePriority.UseBorders = False
        Me.XrTableCell30.Text = "7-8"
        Me.XrTableCell30.Weight = 0.12322281858406293R
        '
        'XrTableCell40
        '
        Me.XrTableCell40.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell40.Name = "XrTableCell40"
        Me.XrTableCell40.StylePriority.UseBorders = False
        Me.XrTableCell40.Text = "1-2"
        Me.XrTableCell40.Weight = 0.11327012319614584R
        '
        'XrTableCell39
        '
        Me.XrTableCell39.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell39.Name = "XrTableCell39"
        Me.XrTableCell39.StylePriority.UseBorders = False
        Me.XrTableCell39.Text = "3-4"
        Me.XrTableCell39.Weight = 0.11327012319614584R
        '
        'XrTableCell41
        '
        Me.XrTableCell41.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell41.Name = "XrTableCell41"
        Me.XrTableCell41.StylePriority.UseBorders = False
        Me.XrTableCell41.Text = "5-6"
        Me.XrTableCell41.Weight = 0.11327012319614584R
        '
        'XrTableCell37
        '
        Me.XrTableCell37.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell37.Name = "XrTableCell37"
        Me.XrTableCell37.StylePriority.UseBorders = False
        Me.XrTableCell37.Text = "7-8"
        Me.XrTableCell37.Weight = 0.11327012319614584R
        '
        'XrTableCell44
        '
        Me.XrTableCell44.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell44.Name = "XrTableCell44"
        Me.XrTableCell44.StylePriority.UseBorders = False
        Me.XrTableCell44.Text = "1-2"
        Me.XrTableCell44.Weight = 0.11421804842107341R
        '
        'XrTableCell43
        '
        Me.XrTableCell43.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell43.Name = "XrTableCell43"
        Me.XrTableCell43.StylePriority.UseBorders = False
        Me.XrTableCell43.Text = "3-4"
        Me.XrTableCell43.Weight = 0.11421804842107341R
        '
        'XrTableCell45
        '
        Me.XrTableCell45.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell45.Name = "XrTableCell45"
        Me.XrTableCell45.StylePriority.UseBorders = False
        Me.XrTableCell45.Text = "5-6"
        Me.XrTableCell45.Weight = 0.11421804842107341R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.Text = "7-8"
        Me.XrTableCell15.Weight = 0.11421804842107341R
        '
        'XrTableCell51
        '
        Me.XrTableCell51.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell51.Name = "XrTableCell51"
        Me.XrTableCell51.StylePriority.UseBorders = False
        Me.XrTableCell51.Text = "1-2"
        Me.XrTableCell51.Weight = 0.11374385077985001R
        '
        'XrTableCell50
        '
        Me.XrTableCell50.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell50.Name = "XrTableCell50"
        Me.XrTableCell50.StylePriority.UseBorders = False
        Me.XrTableCell50.Text = "3-4"
        Me.XrTableCell50.Weight = 0.11374431360571509R
        '
        'XrTableCell52
        '
        Me.XrTableCell52.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell52.Name = "XrTableCell52"
        Me.XrTableCell52.StylePriority.UseBorders = False
        Me.XrTableCell52.Text = "5-6"
        Me.XrTableCell52.Weight = 0.11374408219278255R
        '
        'XrTableCell47
        '
        Me.XrTableCell47.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell47.Name = "XrTableCell47"
        Me.XrTableCell47.StylePriority.UseBorders = False
        Me.XrTableCell47.Text = "7-8"
        Me.XrTableCell47.Weight = 0.11184811603646111R
        '
        'XrTableCell53
        '
        Me.XrTableCell53.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell53.Name = "XrTableCell53"
        Me.XrTableCell53.StylePriority.UseBorders = False
        Me.XrTableCell53.Text = "1-2"
        Me.XrTableCell53.Weight = 0.10359292249386928R
        '
        'XrTableCell55
        '
        Me.XrTableCell55.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell55.Name = "XrTableCell55"
        Me.XrTableCell55.StylePriority.UseBorders = False
        Me.XrTableCell55.Text = "3-4"
        Me.XrTableCell55.Weight = 0.0978476336176344R
        '
        'XrTableCell56
        '
        Me.XrTableCell56.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell56.Name = "XrTableCell56"
        Me.XrTableCell56.StylePriority.UseBorders = False
        Me.XrTableCell56.Text = "5-6"
        Me.XrTableCell56.Weight = 0.11622714295896455R
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.StylePriority.UseBorders = False
        Me.XrTableCell18.Text = "7-8"
        Me.XrTableCell18.Weight = 0.089460014024395069R
        '
        'FormattingRule1
        '
        Me.FormattingRule1.Formatting.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormattingRule1.Formatting.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.FormattingRule1.Formatting.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.FormattingRule1.Name = "FormattingRule1"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(1529.489!, 0.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(46.51111!, 22.99999!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(1469.277!, 0.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(60.21118!, 22.99999!)
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = "Trang:"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Thoi_gian_tuan_footer, Me.XrLabel4, Me.XrPageInfo1})
        Me.PageFooter.HeightF = 22.99999!
        Me.PageFooter.Name = "PageFooter"
        '
        'Thoi_gian_tuan_footer
        '
        Me.Thoi_gian_tuan_footer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Thoi_gian_tuan_footer.LocationFloat = New DevExpress.Utils.PointFloat(0.0001271566!, 0.0!)
        Me.Thoi_gian_tuan_footer.Name = "Thoi_gian_tuan_footer"
        Me.Thoi_gian_tuan_footer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Thoi_gian_tuan_footer.SizeF = New System.Drawing.SizeF(386.7766!, 22.99999!)
        Me.Thoi_gian_tuan_footer.StylePriority.UseFont = False
        Me.Thoi_gian_tuan_footer.StylePriority.UseTextAlignment = False
        Me.Thoi_gian_tuan_footer.Text = "Trang:"
        Me.Thoi_gian_tuan_footer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Ghi_chu
        '
        Me.Ghi_chu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Ghi_chu.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ghi_chu.SizeF = New System.Drawing.SizeF(1467.922!, 22.99999!)
        Me.Ghi_chu.StylePriority.UseFont = False
        Me.Ghi_chu.StylePriority.UseTextAlignment = False
        Me.Ghi_chu.Text = "Trang:"
        Me.Ghi_chu.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Ghi_chu})
        Me.ReportFooter.HeightF = 22.99999!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'rptPlan_TKB_Tuan_GiangVien_123
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.PageFooter, Me.ReportFooter})
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.FormattingRule1})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(36, 41, 17, 16)
        Me.PageHeight = 1169
        Me.PageWidth = 1654
        Me.PaperKind = System.Drawing.Printing.PaperKind.A3
        Me.Version = "10.1"
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents FormattingRule1 As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents XrTable2 As XRTable
    Friend WithEvents XrTableRow2 As XRTableRow
    Friend WithEvents STT As XRTableCell
    Friend WithEvents Ten_mon As XRTableCell
    Friend WithEvents N1 As XRTableCell
    Friend WithEvents N2 As XRTableCell
    Friend WithEvents N3 As XRTableCell
    Friend WithEvents N4 As XRTableCell
    Friend WithEvents N5 As XRTableCell
    Friend WithEvents N6 As XRTableCell
    Friend WithEvents N7 As XRTableCell
    Friend WithEvents N8 As XRTableCell
    Friend WithEvents N9 As XRTableCell
    Friend WithEvents N10 As XRTableCell
    Friend WithEvents N11 As XRTableCell
    Friend WithEvents N12 As XRTableCell
    Friend WithEvents N13 As XRTableCell
    Friend WithEvents N14 As XRTableCell
    Friend WithEvents N15 As XRTableCell
    Friend WithEvents N16 As XRTableCell
    Friend WithEvents N17 As XRTableCell
    Friend WithEvents N18 As XRTableCell
    Friend WithEvents N19 As XRTableCell
    Friend WithEvents N24 As XRTableCell
    Friend WithEvents XrTable3 As XRTable
    Friend WithEvents XrTableRow3 As XRTableRow
    Friend WithEvents TieuDe_TenBo As XRTableCell
    Friend WithEvents XrTableCell4 As XRTableCell
    Friend WithEvents XrTableCell6 As XRTableCell
    Friend WithEvents XrTableRow6 As XRTableRow
    Friend WithEvents Tieu_de_ten_truong As XRTableCell
    Friend WithEvents Tieu_de1 As XRTableCell
    Friend WithEvents XrTableCell10 As XRTableCell
    Friend WithEvents XrTableRow7 As XRTableRow
    Friend WithEvents Ten_Don_vi21321 As XRTableCell
    Friend WithEvents XrTableCell11 As XRTableCell
    Friend WithEvents XrTableRow8 As XRTableRow
    Friend WithEvents XrTableCell12 As XRTableCell
    Friend WithEvents Ten_Don_vi As XRTableCell
    Friend WithEvents ngay_in As XRTableCell
    Friend WithEvents XrTable1 As XRTable
    Friend WithEvents XrTableRow1 As XRTableRow
    Friend WithEvents XrTableCell16 As XRTableCell
    Friend WithEvents XrTableCell1 As XRTableCell
    Friend WithEvents XrTableCell20 As XRTableCell
    Friend WithEvents XrTableCell28 As XRTableCell
    Friend WithEvents XrTableCell35 As XRTableCell
    Friend WithEvents XrTableCell2 As XRTableCell
    Friend WithEvents XrTableCell48 As XRTableCell
    Friend WithEvents XrTableCell5 As XRTableCell
    Friend WithEvents XrTableRow4 As XRTableRow
    Friend WithEvents XrTableCell17 As XRTableCell
    Friend WithEvents XrTableCell9 As XRTableCell
    Friend WithEvents XrTableCell23 As XRTableCell
    Friend WithEvents XrTableCell21 As XRTableCell
    Friend WithEvents XrTableCell31 As XRTableCell
    Friend WithEvents XrTableCell29 As XRTableCell
    Friend WithEvents XrTableCell38 As XRTableCell
    Friend WithEvents XrTableCell36 As XRTableCell
    Friend WithEvents XrTableCell42 As XRTableCell
    Friend WithEvents XrTableCell7 As XRTableCell
    Friend WithEvents XrTableCell49 As XRTableCell
    Friend WithEvents XrTableCell46 As XRTableCell
    Friend WithEvents XrTableCell54 As XRTableCell
    Friend WithEvents XrTableCell13 As XRTableCell
    Friend WithEvents XrTableRow5 As XRTableRow
    Friend WithEvents XrTableCell19 As XRTableCell
    Friend WithEvents XrTableCell14 As XRTableCell
    Friend WithEvents XrTableCell26 As XRTableCell
    Friend WithEvents XrTableCell24 As XRTableCell
    Friend WithEvents XrTableCell27 As XRTableCell
    Friend WithEvents XrTableCell22 As XRTableCell
    Friend WithEvents XrTableCell33 As XRTableCell
    Friend WithEvents XrTableCell32 As XRTableCell
    Friend WithEvents XrTableCell34 As XRTableCell
    Friend WithEvents XrTableCell30 As XRTableCell
    Friend WithEvents XrTableCell40 As XRTableCell
    Friend WithEvents XrTableCell39 As XRTableCell
    Friend WithEvents XrTableCell41 As XRTableCell
    Friend WithEvents XrTableCell37 As XRTableCell
    Friend WithEvents XrTableCell44 As XRTableCell
    Friend WithEvents XrTableCell43 As XRTableCell
    Friend WithEvents XrTableCell45 As XRTableCell
    Friend WithEvents XrTableCell15 As XRTableCell
    Friend WithEvents XrTableCell51 As XRTableCell
    Friend WithEvents XrTableCell50 As XRTableCell
    Friend WithEvents XrTableCell52 As XRTableCell
    Friend WithEvents XrTableCell47 As XRTableCell
    Friend WithEvents XrTableCell53 As XRTableCell
    Friend WithEvents XrTableCell55 As XRTableCell
    Friend WithEvents XrTableCell56 As XRTableCell
    Friend WithEvents XrTableCell18 As XRTableCell
    Friend WithEvents N20 As XRTableCell
    Friend WithEvents N21 As XRTableCell
    Friend WithEvents N22 As XRTableCell
    Friend WithEvents N23 As XRTableCell
    Friend WithEvents Thoi_gian_tuan As XRTableCell
    Friend WithEvents XrPageInfo1 As XRPageInfo
    Friend WithEvents XrLabel4 As XRLabel
    Friend WithEvents PageFooter As PageFooterBand
    Friend WithEvents Thoi_gian_tuan_footer As XRLabel
    Friend WithEvents Ghi_chu As XRLabel
    Friend WithEvents ReportFooter As ReportFooterBand
End Class
