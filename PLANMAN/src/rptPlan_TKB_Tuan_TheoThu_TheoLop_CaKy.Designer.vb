Imports TorvoLor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.Tuan = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Thoi_gian = New DevExpress.XtraReports.UI.XRTableCell()
        Me.N1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T41 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T51 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T52 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T61 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T62 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T71 = New DevExpress.XtraReports.UI.XRLabel()
        Me.N23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T72 = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.lblLop = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ten_Don_vi = New DevExpress.XtraReports.UI.XRLabel()
        Me.Thoi_gian_tuan = New DevExpress.XtraReports.UI.XRLabel()
        Me.TieuDe_TenBo = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_ten_truong = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.T1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel34 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel35 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel37 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FormattingRule1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.Tieu_de_chuc_danh1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_ngay_ky = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_noi_ky = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_nguoi_ky1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_chuc_danh2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrSubreport2 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right1 = New rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_LEFT1 = New rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_LEFT1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.Detail.HeightF = 37.70831!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.StylePriority.UseTextAlignment = False
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTable2
        '
        Me.XrTable2.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(1.000007!, 0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(1581.842!, 37.70831!)
        Me.XrTable2.StylePriority.UseBorders = False
        Me.XrTable2.StylePriority.UseFont = False
        Me.XrTable2.StylePriority.UseTextAlignment = False
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Tuan, Me.Thoi_gian, Me.N1, Me.N3, Me.N5, Me.N7, Me.N9, Me.N11, Me.N13, Me.N15, Me.N17, Me.N19, Me.N21, Me.N23})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'Tuan
        '
        Me.Tuan.Name = "Tuan"
        Me.Tuan.Weight = 0.3631876642534471R
        '
        'Thoi_gian
        '
        Me.Thoi_gian.Name = "Thoi_gian"
        Me.Thoi_gian.Weight = 1.0217147835308746R
        '
        'N1
        '
        Me.N1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T21})
        Me.N1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N1.Multiline = True
        Me.N1.Name = "N1"
        Me.N1.StylePriority.UseFont = False
        Me.N1.Weight = 1.1494283121300968R
        '
        'T21
        '
        Me.T21.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T21.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T21.LocationFloat = New DevExpress.Utils.PointFloat(0!, 1.000023!)
        Me.T21.Multiline = True
        Me.T21.Name = "T21"
        Me.T21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T21.SizeF = New System.Drawing.SizeF(118.0!, 36.70832!)
        Me.T21.StylePriority.UseBorders = False
        Me.T21.StylePriority.UseFont = False
        '
        'N3
        '
        Me.N3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T22})
        Me.N3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N3.Multiline = True
        Me.N3.Name = "N3"
        Me.N3.StylePriority.UseFont = False
        Me.N3.Weight = 1.2076064477216966R
        '
        'T22
        '
        Me.T22.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T22.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T22.LocationFloat = New DevExpress.Utils.PointFloat(2.348423E-05!, 0!)
        Me.T22.Multiline = True
        Me.T22.Name = "T22"
        Me.T22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T22.SizeF = New System.Drawing.SizeF(126.0737!, 36.70832!)
        Me.T22.StylePriority.UseBorders = False
        Me.T22.StylePriority.UseFont = False
        '
        'N5
        '
        Me.N5.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T31})
        Me.N5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N5.Multiline = True
        Me.N5.Name = "N5"
        Me.N5.StylePriority.UseFont = False
        Me.N5.Weight = 1.1810545698860433R
        '
        'T31
        '
        Me.T31.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T31.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T31.LocationFloat = New DevExpress.Utils.PointFloat(2.348423E-05!, 0!)
        Me.T31.Multiline = True
        Me.T31.Name = "T31"
        Me.T31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T31.SizeF = New System.Drawing.SizeF(123.3016!, 36.70832!)
        Me.T31.StylePriority.UseBorders = False
        Me.T31.StylePriority.UseFont = False
        '
        'N7
        '
        Me.N7.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T32})
        Me.N7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N7.Multiline = True
        Me.N7.Name = "N7"
        Me.N7.StylePriority.UseFont = False
        Me.N7.Weight = 1.1454366086865853R
        '
        'T32
        '
        Me.T32.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T32.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T32.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.T32.Multiline = True
        Me.T32.Name = "T32"
        Me.T32.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T32.SizeF = New System.Drawing.SizeF(118.0001!, 36.70832!)
        Me.T32.StylePriority.UseBorders = False
        Me.T32.StylePriority.UseFont = False
        '
        'N9
        '
        Me.N9.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T41})
        Me.N9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N9.Multiline = True
        Me.N9.Name = "N9"
        Me.N9.StylePriority.UseFont = False
        Me.N9.Weight = 1.1221993574726525R
        '
        'T41
        '
        Me.T41.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T41.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T41.LocationFloat = New DevExpress.Utils.PointFloat(0.0002981424!, 0!)
        Me.T41.Name = "T41"
        Me.T41.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T41.SizeF = New System.Drawing.SizeF(117.157!, 36.70832!)
        Me.T41.StylePriority.UseBorders = False
        Me.T41.StylePriority.UseFont = False
        '
        'N11
        '
        Me.N11.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T42})
        Me.N11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N11.Multiline = True
        Me.N11.Name = "N11"
        Me.N11.StylePriority.UseFont = False
        Me.N11.Weight = 1.1853457100154885R
        '
        'T42
        '
        Me.T42.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T42.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T42.LocationFloat = New DevExpress.Utils.PointFloat(5.400181E-05!, 0!)
        Me.T42.Name = "T42"
        Me.T42.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T42.SizeF = New System.Drawing.SizeF(123.7496!, 36.70832!)
        Me.T42.StylePriority.UseBorders = False
        Me.T42.StylePriority.UseFont = False
        '
        'N13
        '
        Me.N13.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T51})
        Me.N13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N13.Multiline = True
        Me.N13.Name = "N13"
        Me.N13.StylePriority.UseFont = False
        Me.N13.Weight = 1.1414429453704438R
        '
        'T51
        '
        Me.T51.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T51.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T51.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.T51.Name = "T51"
        Me.T51.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T51.SizeF = New System.Drawing.SizeF(119.1662!, 36.70832!)
        Me.T51.StylePriority.UseBorders = False
        Me.T51.StylePriority.UseFont = False
        '
        'N15
        '
        Me.N15.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T52})
        Me.N15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N15.Multiline = True
        Me.N15.Name = "N15"
        Me.N15.StylePriority.UseFont = False
        Me.N15.Weight = 1.1973236755009617R
        '
        'T52
        '
        Me.T52.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T52.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T52.LocationFloat = New DevExpress.Utils.PointFloat(0.0001760721!, 0!)
        Me.T52.Name = "T52"
        Me.T52.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T52.SizeF = New System.Drawing.SizeF(125.0003!, 36.70832!)
        Me.T52.StylePriority.UseBorders = False
        Me.T52.StylePriority.UseFont = False
        '
        'N17
        '
        Me.N17.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T61})
        Me.N17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N17.Multiline = True
        Me.N17.Name = "N17"
        Me.N17.StylePriority.UseFont = False
        Me.N17.Weight = 1.1494301683075232R
        '
        'T61
        '
        Me.T61.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T61.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T61.LocationFloat = New DevExpress.Utils.PointFloat(0.0002371073!, 0!)
        Me.T61.Name = "T61"
        Me.T61.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T61.SizeF = New System.Drawing.SizeF(118.0!, 36.70832!)
        Me.T61.StylePriority.UseBorders = False
        Me.T61.StylePriority.UseFont = False
        '
        'N19
        '
        Me.N19.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T62})
        Me.N19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N19.Multiline = True
        Me.N19.Name = "N19"
        Me.N19.StylePriority.UseFont = False
        Me.N19.Weight = 1.063615828931359R
        '
        'T62
        '
        Me.T62.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T62.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T62.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.T62.Name = "T62"
        Me.T62.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T62.SizeF = New System.Drawing.SizeF(111.0411!, 36.70832!)
        Me.T62.StylePriority.UseBorders = False
        Me.T62.StylePriority.UseFont = False
        '
        'N21
        '
        Me.N21.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T71})
        Me.N21.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N21.Multiline = True
        Me.N21.Name = "N21"
        Me.N21.StylePriority.UseFont = False
        Me.N21.Weight = 1.1144085979344427R
        '
        'T71
        '
        Me.T71.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T71.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T71.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.T71.Name = "T71"
        Me.T71.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T71.SizeF = New System.Drawing.SizeF(116.344!, 36.70832!)
        Me.T71.StylePriority.UseBorders = False
        Me.T71.StylePriority.UseFont = False
        '
        'N23
        '
        Me.N23.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T72})
        Me.N23.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.N23.Multiline = True
        Me.N23.Name = "N23"
        Me.N23.StylePriority.UseFont = False
        Me.N23.Text = ""
        Me.N23.Weight = 1.1095983022284146R
        '
        'T72
        '
        Me.T72.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.T72.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T72.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.T72.Name = "T72"
        Me.T72.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T72.SizeF = New System.Drawing.SizeF(115.8417!, 36.70832!)
        Me.T72.StylePriority.UseBorders = False
        Me.T72.StylePriority.UseFont = False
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
        Me.BottomMargin.HeightF = 0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblLop, Me.Ten_Don_vi, Me.Thoi_gian_tuan, Me.TieuDe_TenBo, Me.Tieu_de1, Me.Tieu_de_ten_truong})
        Me.ReportHeader.HeightF = 81.00002!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'lblLop
        '
        Me.lblLop.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblLop.LocationFloat = New DevExpress.Utils.PointFloat(779.4022!, 50.50001!)
        Me.lblLop.Name = "lblLop"
        Me.lblLop.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblLop.SizeF = New System.Drawing.SizeF(363.2667!, 23.0!)
        Me.lblLop.StylePriority.UseFont = False
        Me.lblLop.StylePriority.UseTextAlignment = False
        Me.lblLop.Text = "LỚP:"
        Me.lblLop.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Ten_Don_vi
        '
        Me.Ten_Don_vi.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Ten_Don_vi.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 58.00001!)
        Me.Ten_Don_vi.Name = "Ten_Don_vi"
        Me.Ten_Don_vi.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ten_Don_vi.SizeF = New System.Drawing.SizeF(489.6855!, 23.0!)
        Me.Ten_Don_vi.StylePriority.UseFont = False
        Me.Ten_Don_vi.StylePriority.UseTextAlignment = False
        Me.Ten_Don_vi.Text = "Đơn vị"
        Me.Ten_Don_vi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Thoi_gian_tuan
        '
        Me.Thoi_gian_tuan.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Thoi_gian_tuan.LocationFloat = New DevExpress.Utils.PointFloat(1156.337!, 50.5!)
        Me.Thoi_gian_tuan.Name = "Thoi_gian_tuan"
        Me.Thoi_gian_tuan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Thoi_gian_tuan.SizeF = New System.Drawing.SizeF(363.2667!, 23.0!)
        Me.Thoi_gian_tuan.StylePriority.UseFont = False
        Me.Thoi_gian_tuan.StylePriority.UseTextAlignment = False
        Me.Thoi_gian_tuan.Text = "PHÒNG ĐÀO TẠO ĐẠI HỌC - SAU ĐẠI HỌC"
        Me.Thoi_gian_tuan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TieuDe_TenBo
        '
        Me.TieuDe_TenBo.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.TieuDe_TenBo.LocationFloat = New DevExpress.Utils.PointFloat(80.51889!, 0!)
        Me.TieuDe_TenBo.Name = "TieuDe_TenBo"
        Me.TieuDe_TenBo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TieuDe_TenBo.SizeF = New System.Drawing.SizeF(419.1666!, 23.0!)
        Me.TieuDe_TenBo.StylePriority.UseFont = False
        Me.TieuDe_TenBo.StylePriority.UseTextAlignment = False
        Me.TieuDe_TenBo.Text = "ĐƠN VỊ MẪU"
        Me.TieuDe_TenBo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de1
        '
        Me.Tieu_de1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tieu_de1.LocationFloat = New DevExpress.Utils.PointFloat(499.6855!, 10.00001!)
        Me.Tieu_de1.Name = "Tieu_de1"
        Me.Tieu_de1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de1.SizeF = New System.Drawing.SizeF(922.7!, 40.5!)
        Me.Tieu_de1.StylePriority.UseFont = False
        Me.Tieu_de1.StylePriority.UseTextAlignment = False
        Me.Tieu_de1.Text = "THỜI KHÓA BIỂU LỚP"
        Me.Tieu_de1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de_ten_truong
        '
        Me.Tieu_de_ten_truong.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_ten_truong.LocationFloat = New DevExpress.Utils.PointFloat(80.51889!, 25.0!)
        Me.Tieu_de_ten_truong.Name = "Tieu_de_ten_truong"
        Me.Tieu_de_ten_truong.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_ten_truong.SizeF = New System.Drawing.SizeF(419.1666!, 23.0!)
        Me.Tieu_de_ten_truong.StylePriority.UseFont = False
        Me.Tieu_de_ten_truong.StylePriority.UseTextAlignment = False
        Me.Tieu_de_ten_truong.Text = "BAN QUẢN LÝ ĐÀO TẠO"
        Me.Tieu_de_ten_truong.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.PageHeader.HeightF = 56.66666!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportFooter
        '
        'XrTable1
        '
        Me.XrTable1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTable1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 1.999982!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1582.31!, 54.66668!)
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell7, Me.XrTableCell5, Me.XrTableCell13, Me.XrTableCell18, Me.XrTableCell25, Me.XrTableCell6})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Text = "Tuần"
        Me.XrTableCell1.Weight = 0.34617038602995637R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Text = "Thời gian"
        Me.XrTableCell2.Weight = 0.9738419578586897R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.BorderWidth = 1.0!
        Me.XrTableCell7.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel2, Me.XrLabel1, Me.T1})
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBorderWidth = False
        Me.XrTableCell7.Weight = 2.2465949853240295R
        '
        'XrLabel2
        '
        Me.XrLabel2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(119.0!, 25.08335!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(126.0!, 29.58!)
        Me.XrLabel2.StylePriority.UseBorders = False
        Me.XrLabel2.Text = "Chiều"
        '
        'XrLabel1
        '
        Me.XrLabel1.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0!, 2.384186E-07!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(246.0736!, 23.00002!)
        Me.XrLabel1.StylePriority.UseBorders = False
        Me.XrLabel1.Text = "Thứ 2"
        '
        'T1
        '
        Me.T1.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.T1.LocationFloat = New DevExpress.Utils.PointFloat(2.0!, 25.08335!)
        Me.T1.Name = "T1"
        Me.T1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T1.SizeF = New System.Drawing.SizeF(116.0!, 29.58!)
        Me.T1.StylePriority.UseBorders = False
        Me.T1.Text = "Sáng"
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel8, Me.XrLabel9, Me.XrLabel10})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Weight = 2.2174827676453974R
        '
        'XrLabel8
        '
        Me.XrLabel8.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(0!, 2.384186E-07!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(242.8851!, 23.00002!)
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.Text = "Thứ 3"
        '
        'XrLabel9
        '
        Me.XrLabel9.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(0!, 25.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(122.3017!, 29.58338!)
        Me.XrLabel9.StylePriority.UseBorders = False
        Me.XrLabel9.Text = "Sáng"
        '
        'XrLabel10
        '
        Me.XrLabel10.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(122.3017!, 25.0!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(119.5834!, 29.58338!)
        Me.XrLabel10.StylePriority.UseBorders = False
        Me.XrLabel10.Text = "Chiều"
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel15, Me.XrLabel16, Me.XrLabel17})
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Weight = 2.199424623056967R
        '
        'XrLabel15
        '
        Me.XrLabel15.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(0.0002441406!, 2.384186E-07!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(240.9067!, 23.00002!)
        Me.XrLabel15.StylePriority.UseBorders = False
        Me.XrLabel15.Text = "Thứ 4"
        '
        'XrLabel16
        '
        Me.XrLabel16.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(0.0002441406!, 25.0!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(116.1569!, 29.58338!)
        Me.XrLabel16.StylePriority.UseBorders = False
        Me.XrLabel16.Text = "Sáng"
        '
        'XrLabel17
        '
        Me.XrLabel17.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(116.1572!, 25.0!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(123.7496!, 29.58338!)
        Me.XrLabel17.StylePriority.UseBorders = False
        Me.XrLabel17.Text = "Chiều"
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel22, Me.XrLabel23, Me.XrLabel24})
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.Weight = 2.22918236117075R
        '
        'XrLabel22
        '
        Me.XrLabel22.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel22.LocationFloat = New DevExpress.Utils.PointFloat(0!, 2.384186E-07!)
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel22.SizeF = New System.Drawing.SizeF(244.1665!, 23.00002!)
        Me.XrLabel22.StylePriority.UseBorders = False
        Me.XrLabel22.Text = "Thứ 5"
        '
        'XrLabel23
        '
        Me.XrLabel23.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel23.LocationFloat = New DevExpress.Utils.PointFloat(0!, 25.0!)
        Me.XrLabel23.Name = "XrLabel23"
        Me.XrLabel23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel23.SizeF = New System.Drawing.SizeF(118.1663!, 29.58338!)
        Me.XrLabel23.StylePriority.UseBorders = False
        Me.XrLabel23.Text = "Sáng"
        '
        'XrLabel24
        '
        Me.XrLabel24.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel24.LocationFloat = New DevExpress.Utils.PointFloat(118.1663!, 25.0!)
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel24.SizeF = New System.Drawing.SizeF(125.0001!, 29.58338!)
        Me.XrLabel24.StylePriority.UseBorders = False
        Me.XrLabel24.Text = "Chiều"
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel33, Me.XrLabel34, Me.XrLabel35})
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.Weight = 2.10935292565353R
        '
        'XrLabel33
        '
        Me.XrLabel33.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel33.LocationFloat = New DevExpress.Utils.PointFloat(0.0002441406!, 2.384186E-07!)
        Me.XrLabel33.Name = "XrLabel33"
        Me.XrLabel33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel33.SizeF = New System.Drawing.SizeF(231.041!, 23.00002!)
        Me.XrLabel33.StylePriority.UseBorders = False
        Me.XrLabel33.Text = "Thứ 6"
        '
        'XrLabel34
        '
        Me.XrLabel34.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel34.LocationFloat = New DevExpress.Utils.PointFloat(0.0002441406!, 25.0!)
        Me.XrLabel34.Name = "XrLabel34"
        Me.XrLabel34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel34.SizeF = New System.Drawing.SizeF(118.0!, 29.58!)
        Me.XrLabel34.StylePriority.UseBorders = False
        Me.XrLabel34.Text = "Sáng"
        '
        'XrLabel35
        '
        Me.XrLabel35.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel35.LocationFloat = New DevExpress.Utils.PointFloat(119.0002!, 25.0!)
        Me.XrLabel35.Name = "XrLabel35"
        Me.XrLabel35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel35.SizeF = New System.Drawing.SizeF(111.041!, 29.58338!)
        Me.XrLabel35.StylePriority.UseBorders = False
        Me.XrLabel35.Text = "Chiều"
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel37, Me.XrLabel36, Me.XrLabel3})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Weight = 2.124072631555737R
        '
        'XrLabel37
        '
        Me.XrLabel37.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel37.LocationFloat = New DevExpress.Utils.PointFloat(0!, 25.0!)
        Me.XrLabel37.Name = "XrLabel37"
        Me.XrLabel37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel37.SizeF = New System.Drawing.SizeF(115.3438!, 29.58338!)
        Me.XrLabel37.StylePriority.UseBorders = False
        Me.XrLabel37.Text = "Sáng"
        '
        'XrLabel36
        '
        Me.XrLabel36.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel36.LocationFloat = New DevExpress.Utils.PointFloat(115.3439!, 25.0!)
        Me.XrLabel36.Name = "XrLabel36"
        Me.XrLabel36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel36.SizeF = New System.Drawing.SizeF(112.444!, 29.58339!)
        Me.XrLabel36.StylePriority.UseBorders = False
        Me.XrLabel36.Text = "Chiều"
        '
        'XrLabel3
        '
        Me.XrLabel3.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(0!, 2.384186E-07!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(232.1857!, 23.00002!)
        Me.XrLabel3.StylePriority.UseBorders = False
        Me.XrLabel3.Text = "Thứ 7"
        '
        'FormattingRule1
        '
        Me.FormattingRule1.Formatting.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormattingRule1.Formatting.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.FormattingRule1.Formatting.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.FormattingRule1.Name = "FormattingRule1"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel4, Me.XrPageInfo1})
        Me.PageFooter.HeightF = 34.99999!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(1417.872!, 12.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(48.12842!, 22.99999!)
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = "Trang:"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(1466.001!, 12.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(52.60364!, 22.99999!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'XrLabel5
        '
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(1.000214!, 10.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(61.56047!, 22.50004!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "Ghi chú:"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Tieu_de_chuc_danh2, Me.Tieu_de_noi_ky, Me.Tieu_de_nguoi_ky1, Me.Tieu_de_chuc_danh1, Me.Tieu_de_ngay_ky, Me.XrSubreport2, Me.XrSubreport1, Me.XrLabel5})
        Me.GroupFooter1.HeightF = 179.375!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Tieu_de_chuc_danh1
        '
        Me.Tieu_de_chuc_danh1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_chuc_danh1.LocationFloat = New DevExpress.Utils.PointFloat(1089.636!, 59.375!)
        Me.Tieu_de_chuc_danh1.Name = "Tieu_de_chuc_danh1"
        Me.Tieu_de_chuc_danh1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_chuc_danh1.SizeF = New System.Drawing.SizeF(332.7497!, 22.99997!)
        Me.Tieu_de_chuc_danh1.StylePriority.UseFont = False
        Me.Tieu_de_chuc_danh1.StylePriority.UseTextAlignment = False
        Me.Tieu_de_chuc_danh1.Text = "Tieu_de_chuc_danh1"
        Me.Tieu_de_chuc_danh1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de_ngay_ky
        '
        Me.Tieu_de_ngay_ky.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tieu_de_ngay_ky.LocationFloat = New DevExpress.Utils.PointFloat(1227.136!, 34.375!)
        Me.Tieu_de_ngay_ky.Name = "Tieu_de_ngay_ky"
        Me.Tieu_de_ngay_ky.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_ngay_ky.SizeF = New System.Drawing.SizeF(202.9272!, 23.00003!)
        Me.Tieu_de_ngay_ky.StylePriority.UseFont = False
        Me.Tieu_de_ngay_ky.StylePriority.UseTextAlignment = False
        Me.Tieu_de_ngay_ky.Text = "Tieu_de_ngay_ky"
        Me.Tieu_de_ngay_ky.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Tieu_de_noi_ky
        '
        Me.Tieu_de_noi_ky.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tieu_de_noi_ky.LocationFloat = New DevExpress.Utils.PointFloat(1027.136!, 34.375!)
        Me.Tieu_de_noi_ky.Name = "Tieu_de_noi_ky"
        Me.Tieu_de_noi_ky.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_noi_ky.SizeF = New System.Drawing.SizeF(197.8541!, 22.99997!)
        Me.Tieu_de_noi_ky.StylePriority.UseFont = False
        Me.Tieu_de_noi_ky.StylePriority.UseTextAlignment = False
        Me.Tieu_de_noi_ky.Text = "Tieu_de_noi_ky"
        Me.Tieu_de_noi_ky.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'Tieu_de_nguoi_ky1
        '
        Me.Tieu_de_nguoi_ky1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_nguoi_ky1.LocationFloat = New DevExpress.Utils.PointFloat(1089.636!, 156.375!)
        Me.Tieu_de_nguoi_ky1.Name = "Tieu_de_nguoi_ky1"
        Me.Tieu_de_nguoi_ky1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_nguoi_ky1.SizeF = New System.Drawing.SizeF(332.7497!, 22.99997!)
        Me.Tieu_de_nguoi_ky1.StylePriority.UseFont = False
        Me.Tieu_de_nguoi_ky1.StylePriority.UseTextAlignment = False
        Me.Tieu_de_nguoi_ky1.Text = "Tieu_de_nguoi_ky"
        Me.Tieu_de_nguoi_ky1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de_chuc_danh2
        '
        Me.Tieu_de_chuc_danh2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_chuc_danh2.LocationFloat = New DevExpress.Utils.PointFloat(1089.636!, 82.37495!)
        Me.Tieu_de_chuc_danh2.Name = "Tieu_de_chuc_danh2"
        Me.Tieu_de_chuc_danh2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_chuc_danh2.SizeF = New System.Drawing.SizeF(332.7497!, 22.99997!)
        Me.Tieu_de_chuc_danh2.StylePriority.UseFont = False
        Me.Tieu_de_chuc_danh2.StylePriority.UseTextAlignment = False
        Me.Tieu_de_chuc_danh2.Text = "Tieu_de_chuc_danh1"
        Me.Tieu_de_chuc_danh2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrSubreport2
        '
        Me.XrSubreport2.LocationFloat = New DevExpress.Utils.PointFloat(794.82!, 10.0!)
        Me.XrSubreport2.Name = "XrSubreport2"
        Me.XrSubreport2.ReportSource = Me.RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right1
        Me.XrSubreport2.SizeF = New System.Drawing.SizeF(671.1802!, 23.00002!)
        '
        'XrSubreport1
        '
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(80.5191!, 10.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.ReportSource = Me.RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_LEFT1
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(671.1802!, 23.00002!)
        '
        'rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.PageFooter, Me.GroupFooter1})
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.FormattingRule1})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(35, 35, 17, 0)
        Me.PageHeight = 1169
        Me.PageWidth = 1654
        Me.PaperKind = System.Drawing.Printing.PaperKind.A3
        Me.Version = "10.1"
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_LEFT1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents Tieu_de1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tieu_de_ten_truong As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents FormattingRule1 As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents TieuDe_TenBo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell25 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents N1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents Thoi_gian_tuan As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Ten_Don_vi As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N21 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents N23 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel34 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel35 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel37 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel36 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tuan As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Thoi_gian As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents T21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T32 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T41 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T42 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T51 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T52 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T61 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T62 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T71 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents T72 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblLop As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents XrSubreport2 As DevExpress.XtraReports.UI.XRSubreport
    Private WithEvents RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right1 As rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right
    Private WithEvents RptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_LEFT1 As rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents Tieu_de_chuc_danh2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tieu_de_noi_ky As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tieu_de_nguoi_ky1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tieu_de_chuc_danh1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tieu_de_ngay_ky As DevExpress.XtraReports.UI.XRLabel
End Class
