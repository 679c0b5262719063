Partial Class rptPlan_TKB_ToanTruong
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the ReportDesigner
    'It can be modified using the ReportDesigner.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.STT = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_mon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ly_thuyet = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Thuc_hanh = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ho_ten = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TKB23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_ten_truong = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ngay1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.T1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.HeadRow = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ngay2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.T2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ngay15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.T15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.T23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Ngay23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FormattingRule1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.XrTable2.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(0.0001271566!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(1577.0!, 47.70832!)
        Me.XrTable2.StylePriority.UseBorders = False
        Me.XrTable2.StylePriority.UseFont = False
        Me.XrTable2.StylePriority.UseTextAlignment = False
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.STT, Me.Ten_mon, Me.Ly_thuyet, Me.Thuc_hanh, Me.Ho_ten, Me.TKB1, Me.TKB2, Me.TKB3, Me.TKB4, Me.TKB5, Me.TKB6, Me.TKB7, Me.TKB8, Me.TKB9, Me.TKB10, Me.TKB11, Me.TKB12, Me.TKB13, Me.TKB14, Me.TKB15, Me.TKB16, Me.TKB17, Me.TKB18, Me.TKB19, Me.TKB20, Me.TKB21, Me.TKB22, Me.TKB23})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'STT
        '
        Me.STT.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.STT.Name = "STT"
        Me.STT.StylePriority.UseFont = False
        Me.STT.Text = "STT"
        Me.STT.Weight = 0.30942852422882589R
        '
        'Ten_mon
        '
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.StylePriority.UseTextAlignment = False
        Me.Ten_mon.Text = "Ten_mon"
        Me.Ten_mon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ten_mon.Weight = 1.7718209200738746R
        '
        'Ly_thuyet
        '
        Me.Ly_thuyet.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ly_thuyet.Name = "Ly_thuyet"
        Me.Ly_thuyet.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.Ly_thuyet.StylePriority.UseFont = False
        Me.Ly_thuyet.StylePriority.UsePadding = False
        Me.Ly_thuyet.StylePriority.UseTextAlignment = False
        Me.Ly_thuyet.Text = "K"
        Me.Ly_thuyet.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ly_thuyet.Weight = 0.27708331044350365R
        '
        'Thuc_hanh
        '
        Me.Thuc_hanh.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thuc_hanh.Name = "Thuc_hanh"
        Me.Thuc_hanh.StylePriority.UseFont = False
        Me.Thuc_hanh.Text = "Ngày sinh"
        Me.Thuc_hanh.Weight = 0.26666553329513426R
        '
        'Ho_ten
        '
        Me.Ho_ten.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ho_ten.Multiline = True
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.StylePriority.UseFont = False
        Me.Ho_ten.StylePriority.UseTextAlignment = False
        Me.Ho_ten.Text = "Họ tên giảng viên" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Ho_ten.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ho_ten.Weight = 1.2333329280279204R
        '
        'TKB1
        '
        Me.TKB1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB1.Name = "TKB1"
        Me.TKB1.StylePriority.UseFont = False
        Me.TKB1.Weight = 0.4739584814283717R
        '
        'TKB2
        '
        Me.TKB2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB2.Name = "TKB2"
        Me.TKB2.StylePriority.UseFont = False
        Me.TKB2.Weight = 0.48541704653990436R
        '
        'TKB3
        '
        Me.TKB3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB3.Name = "TKB3"
        Me.TKB3.StylePriority.UseFont = False
        Me.TKB3.Weight = 0.46811651525751796R
        '
        'TKB4
        '
        Me.TKB4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB4.Name = "TKB4"
        Me.TKB4.StylePriority.UseFont = False
        Me.TKB4.Weight = 0.47494818100831787R
        '
        'TKB5
        '
        Me.TKB5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB5.Name = "TKB5"
        Me.TKB5.StylePriority.UseFont = False
        Me.TKB5.Weight = 0.4739588010224296R
        '
        'TKB6
        '
        Me.TKB6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB6.Name = "TKB6"
        Me.TKB6.StylePriority.UseFont = False
        Me.TKB6.Weight = 0.48923040905877059R
        '
        'TKB7
        '
        Me.TKB7.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB7.Name = "TKB7"
        Me.TKB7.StylePriority.UseFont = False
        Me.TKB7.Weight = 0.49999823244621017R
        '
        'TKB8
        '
        Me.TKB8.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB8.Name = "TKB8"
        Me.TKB8.StylePriority.UseFont = False
        Me.TKB8.Weight = 0.47604010006738884R
        '
        'TKB9
        '
        Me.TKB9.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB9.Name = "TKB9"
        Me.TKB9.StylePriority.UseFont = False
        Me.TKB9.Weight = 0.48356085280404169R
        '
        'TKB10
        '
        Me.TKB10.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB10.Name = "TKB10"
        Me.TKB10.StylePriority.UseFont = False
        Me.TKB10.Weight = 0.47884983947296738R
        '
        'TKB11
        '
        Me.TKB11.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB11.Name = "TKB11"
        Me.TKB11.StylePriority.UseFont = False
        Me.TKB11.Weight = 0.47884983947296738R
        '
        'TKB12
        '
        Me.TKB12.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB12.Name = "TKB12"
        Me.TKB12.StylePriority.UseFont = False
        Me.TKB12.Weight = 0.47884983947296738R
        '
        'TKB13
        '
        Me.TKB13.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB13.Name = "TKB13"
        Me.TKB13.StylePriority.UseFont = False
        Me.TKB13.Weight = 0.47884983947296738R
        '
        'TKB14
        '
        Me.TKB14.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB14.Name = "TKB14"
        Me.TKB14.StylePriority.UseFont = False
        Me.TKB14.Weight = 0.50000081213550481R
        '
        'TKB15
        '
        Me.TKB15.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB15.Name = "TKB15"
        Me.TKB15.StylePriority.UseFont = False
        Me.TKB15.Weight = 0.50000081213550481R
        '
        'TKB16
        '
        Me.TKB16.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB16.Name = "TKB16"
        Me.TKB16.StylePriority.UseFont = False
        Me.TKB16.Weight = 0.50000081213550481R
        '
        'TKB17
        '
        Me.TKB17.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB17.Name = "TKB17"
        Me.TKB17.StylePriority.UseFont = False
        Me.TKB17.Weight = 0.49999642740450995R
        '
        'TKB18
        '
        Me.TKB18.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB18.Name = "TKB18"
        Me.TKB18.StylePriority.UseFont = False
        Me.TKB18.Weight = 0.50000131021751873R
        '
        'TKB19
        '
        Me.TKB19.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB19.Name = "TKB19"
        Me.TKB19.StylePriority.UseFont = False
        Me.TKB19.Weight = 0.49590476397952228R
        '
        'TKB20
        '
        Me.TKB20.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB20.Name = "TKB20"
        Me.TKB20.StylePriority.UseFont = False
        Me.TKB20.Weight = 0.49590476397952228R
        '
        'TKB21
        '
        Me.TKB21.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB21.Name = "TKB21"
        Me.TKB21.StylePriority.UseFont = False
        Me.TKB21.Weight = 0.49590476397952228R
        '
        'TKB22
        '
        Me.TKB22.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB22.Name = "TKB22"
        Me.TKB22.StylePriority.UseFont = False
        Me.TKB22.Weight = 0.50937147660776749R
        '
        'TKB23
        '
        Me.TKB23.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TKB23.Name = "TKB23"
        Me.TKB23.StylePriority.UseFont = False
        Me.TKB23.Weight = 0.50937147660776749R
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
        Me.BottomMargin.HeightF = 0.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel3, Me.Tieu_de1, Me.XrLabel2, Me.XrLabel1, Me.Tieu_de_ten_truong})
        Me.ReportHeader.HeightF = 115.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(80.51889!, 0.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(419.1666!, 23.0!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "TRƯỜNG CAO ĐẲNG MẪU"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de1
        '
        Me.Tieu_de1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tieu_de1.LocationFloat = New DevExpress.Utils.PointFloat(5.000003!, 74.49998!)
        Me.Tieu_de1.Name = "Tieu_de1"
        Me.Tieu_de1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de1.SizeF = New System.Drawing.SizeF(1567.0!, 40.50002!)
        Me.Tieu_de1.StylePriority.UseFont = False
        Me.Tieu_de1.StylePriority.UseTextAlignment = False
        Me.Tieu_de1.Text = "THỜI KHÓA BIỂU CHI TIẾT TOÀN TRƯỜNG"
        Me.Tieu_de1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(601.4225!, 25.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(424.4586!, 23.0!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "Độc lập - Tự do - Hạnh phúc"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(601.4225!, 0.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(424.4584!, 23.0!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "CỘNG HÒA XÃ HỘI CHỦ NGHĨA VIỆT NAM"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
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
        Me.PageHeader.HeightF = 72.0!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.AllPages
        '
        'XrTable1
        '
        Me.XrTable1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 1.999982!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1577.0!, 70.00001!)
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell8, Me.XrTableCell7, Me.HeadRow, Me.XrTableCell6, Me.XrTableCell5, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell15, Me.XrTableCell19, Me.XrTableCell13, Me.XrTableCell18, Me.XrTableCell14, Me.XrTableCell16, Me.XrTableCell20, Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23, Me.XrTableCell24, Me.XrTableCell25, Me.XrTableCell26, Me.XrTableCell27, Me.XrTableCell28})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Text = "TT"
        Me.XrTableCell1.Weight = 0.29493002660219229R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Text = "Tên lớp/ Tên môn"
        Me.XrTableCell2.Weight = 1.6888011249942856R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Text = "LT"
        Me.XrTableCell3.Weight = 0.26410021356256427R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Text = "TH"
        Me.XrTableCell4.Weight = 0.25417070657679314R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Text = "Giảng viên"
        Me.XrTableCell8.Weight = 1.1755441935355633R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Ngay1, Me.T1})
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.45175188739102323R
        '
        'Ngay1
        '
        Me.Ngay1.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 33.41669!)
        Me.Ngay1.Name = "Ngay1"
        Me.Ngay1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay1.SizeF = New System.Drawing.SizeF(49.4812!, 36.58332!)
        Me.Ngay1.StylePriority.UseBorders = False
        Me.Ngay1.StylePriority.UseFont = False
        Me.Ngay1.Text = "T1"
        '
        'T1
        '
        Me.T1.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T1.Name = "T1"
        Me.T1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T1.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T1.StylePriority.UseBorders = False
        Me.T1.Text = "Tuần"
        '
        'HeadRow
        '
        Me.HeadRow.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Ngay2, Me.T2})
        Me.HeadRow.Name = "HeadRow"
        Me.HeadRow.Weight = 0.45710294862711938R
        '
        'Ngay2
        '
        Me.Ngay2.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay2.LocationFloat = New DevExpress.Utils.PointFloat(3.051758E-05!, 33.41669!)
        Me.Ngay2.Name = "Ngay2"
        Me.Ngay2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay2.SizeF = New System.Drawing.SizeF(50.06732!, 36.58332!)
        Me.Ngay2.StylePriority.UseBorders = False
        Me.Ngay2.StylePriority.UseFont = False
        Me.Ngay2.Text = "T2"
        '
        'T2
        '
        Me.T2.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T2.Name = "T2"
        Me.T2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T2.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T2.StylePriority.UseBorders = False
        Me.T2.Text = "T"
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T3, Me.Ngay3})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Weight = 0.45269329775841527R
        '
        'T3
        '
        Me.T3.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T3.Name = "T3"
        Me.T3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T3.SizeF = New System.Drawing.SizeF(47.39597!, 33.41669!)
        Me.T3.StylePriority.UseBorders = False
        Me.T3.Text = "Tuần"
        '
        'Ngay3
        '
        Me.Ngay3.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay3.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 33.41669!)
        Me.Ngay3.Name = "Ngay3"
        Me.Ngay3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay3.SizeF = New System.Drawing.SizeF(49.48135!, 36.58332!)
        Me.Ngay3.StylePriority.UseBorders = False
        Me.Ngay3.StylePriority.UseFont = False
        Me.Ngay3.Text = "T3"
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T4, Me.Ngay4})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Weight = 0.45175155053717307R
        '
        'T4
        '
        Me.T4.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T4.Name = "T4"
        Me.T4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T4.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T4.StylePriority.UseBorders = False
        Me.T4.Text = "T4"
        '
        'Ngay4
        '
        Me.Ngay4.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay4.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 33.41669!)
        Me.Ngay4.Name = "Ngay4"
        Me.Ngay4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay4.SizeF = New System.Drawing.SizeF(49.48114!, 36.58332!)
        Me.Ngay4.StylePriority.UseBorders = False
        Me.Ngay4.StylePriority.UseFont = False
        Me.Ngay4.Text = "T4"
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T5, Me.Ngay5})
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Weight = 0.4517517556145237R
        '
        'T5
        '
        Me.T5.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T5.Name = "T5"
        Me.T5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T5.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T5.StylePriority.UseBorders = False
        Me.T5.Text = "Tuần"
        '
        'Ngay5
        '
        Me.Ngay5.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay5.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 33.41669!)
        Me.Ngay5.Name = "Ngay5"
        Me.Ngay5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay5.SizeF = New System.Drawing.SizeF(49.4812!, 36.58332!)
        Me.Ngay5.StylePriority.UseBorders = False
        Me.Ngay5.StylePriority.UseFont = False
        Me.Ngay5.Text = "T5"
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T6, Me.Ngay6})
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Weight = 0.46630597625868371R
        '
        'T6
        '
        Me.T6.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T6.LocationFloat = New DevExpress.Utils.PointFloat(1.526978!, 2.384186E-07!)
        Me.T6.Name = "T6"
        Me.T6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T6.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T6.StylePriority.UseBorders = False
        Me.T6.Text = "Tuần"
        '
        'Ngay6
        '
        Me.Ngay6.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay6.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay6.LocationFloat = New DevExpress.Utils.PointFloat(1.526978!, 33.41669!)
        Me.Ngay6.Name = "Ngay6"
        Me.Ngay6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay6.SizeF = New System.Drawing.SizeF(49.54871!, 36.58332!)
        Me.Ngay6.StylePriority.UseBorders = False
        Me.Ngay6.StylePriority.UseFont = False
        Me.Ngay6.Text = "T6"
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T7, Me.Ngay7})
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Weight = 0.47657137063163646R
        '
        'T7
        '
        Me.T7.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T7.LocationFloat = New DevExpress.Utils.PointFloat(2.604126!, 2.384186E-07!)
        Me.T7.Name = "T7"
        Me.T7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T7.SizeF = New System.Drawing.SizeF(47.39587!, 33.41669!)
        Me.T7.StylePriority.UseBorders = False
        Me.T7.Text = "Tuần"
        '
        'Ngay7
        '
        Me.Ngay7.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay7.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay7.LocationFloat = New DevExpress.Utils.PointFloat(2.604126!, 33.41669!)
        Me.Ngay7.Name = "Ngay7"
        Me.Ngay7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay7.SizeF = New System.Drawing.SizeF(49.80365!, 36.58332!)
        Me.Ngay7.StylePriority.UseBorders = False
        Me.Ngay7.StylePriority.UseFont = False
        Me.Ngay7.Text = "T7"
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T8, Me.Ngay8})
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Weight = 0.45373484888641374R
        '
        'T8
        '
        Me.T8.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T8.LocationFloat = New DevExpress.Utils.PointFloat(0.2080688!, 2.384186E-07!)
        Me.T8.Name = "T8"
        Me.T8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T8.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T8.StylePriority.UseBorders = False
        Me.T8.Text = "Tuần"
        '
        'Ngay8
        '
        Me.Ngay8.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay8.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay8.LocationFloat = New DevExpress.Utils.PointFloat(0.2080688!, 33.41669!)
        Me.Ngay8.Name = "Ngay8"
        Me.Ngay8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay8.SizeF = New System.Drawing.SizeF(49.49066!, 36.58332!)
        Me.Ngay8.StylePriority.UseBorders = False
        Me.Ngay8.StylePriority.UseFont = False
        Me.Ngay8.Text = "T8"
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T9, Me.Ngay9})
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.Weight = 0.46090262924891448R
        '
        'T9
        '
        Me.T9.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T9.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T9.Name = "T9"
        Me.T9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T9.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T9.StylePriority.UseBorders = False
        Me.T9.Text = "Tuần"
        '
        'Ngay9
        '
        Me.Ngay9.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay9.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay9.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 33.41669!)
        Me.Ngay9.Name = "Ngay9"
        Me.Ngay9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay9.SizeF = New System.Drawing.SizeF(50.48358!, 36.58332!)
        Me.Ngay9.StylePriority.UseBorders = False
        Me.Ngay9.StylePriority.UseFont = False
        Me.Ngay9.Text = "T9"
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T10, Me.Ngay10})
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.Weight = 0.45175124299910197R
        '
        'T10
        '
        Me.T10.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T10.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T10.Name = "T10"
        Me.T10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T10.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T10.StylePriority.UseBorders = False
        Me.T10.Text = "Tuần"
        '
        'Ngay10
        '
        Me.Ngay10.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay10.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay10.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 33.41669!)
        Me.Ngay10.Name = "Ngay10"
        Me.Ngay10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay10.SizeF = New System.Drawing.SizeF(49.4812!, 36.58332!)
        Me.Ngay10.StylePriority.UseBorders = False
        Me.Ngay10.StylePriority.UseFont = False
        Me.Ngay10.Text = "T10"
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T11, Me.Ngay11})
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Weight = 0.45175098848210593R
        '
        'T11
        '
        Me.T11.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T11.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T11.Name = "T11"
        Me.T11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T11.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T11.StylePriority.UseBorders = False
        Me.T11.Text = "Tuần"
        '
        'Ngay11
        '
        Me.Ngay11.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay11.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay11.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 33.41669!)
        Me.Ngay11.Name = "Ngay11"
        Me.Ngay11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay11.SizeF = New System.Drawing.SizeF(50.50275!, 36.58332!)
        Me.Ngay11.StylePriority.UseBorders = False
        Me.Ngay11.StylePriority.UseFont = False
        Me.Ngay11.Text = "T11"
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T12, Me.Ngay12})
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.Weight = 0.45175098373278342R
        '
        'T12
        '
        Me.T12.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T12.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T12.Name = "T12"
        Me.T12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T12.SizeF = New System.Drawing.SizeF(47.39594!, 33.41669!)
        Me.T12.StylePriority.UseBorders = False
        Me.T12.Text = "Tuần"
        '
        'Ngay12
        '
        Me.Ngay12.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay12.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay12.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 33.41669!)
        Me.Ngay12.Name = "Ngay12"
        Me.Ngay12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay12.SizeF = New System.Drawing.SizeF(49.48114!, 36.58332!)
        Me.Ngay12.StylePriority.UseBorders = False
        Me.Ngay12.StylePriority.UseFont = False
        Me.Ngay12.Text = "T12"
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T13, Me.Ngay13})
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Weight = 0.47039908043921608R
        '
        'T13
        '
        Me.T13.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T13.LocationFloat = New DevExpress.Utils.PointFloat(1.956482!, 2.384186E-07!)
        Me.T13.Name = "T13"
        Me.T13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T13.SizeF = New System.Drawing.SizeF(47.39606!, 33.41669!)
        Me.T13.StylePriority.UseBorders = False
        Me.T13.Text = "Tuần"
        '
        'Ngay13
        '
        Me.Ngay13.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay13.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay13.LocationFloat = New DevExpress.Utils.PointFloat(1.956482!, 33.41669!)
        Me.Ngay13.Name = "Ngay13"
        Me.Ngay13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay13.SizeF = New System.Drawing.SizeF(49.56757!, 36.58332!)
        Me.Ngay13.StylePriority.UseBorders = False
        Me.Ngay13.StylePriority.UseFont = False
        Me.Ngay13.Text = "T13"
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T14, Me.Ngay14})
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Weight = 0.46607443672068577R
        '
        'T14
        '
        Me.T14.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T14.LocationFloat = New DevExpress.Utils.PointFloat(2.604004!, 2.384186E-07!)
        Me.T14.Name = "T14"
        Me.T14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T14.SizeF = New System.Drawing.SizeF(47.39612!, 33.41669!)
        Me.T14.StylePriority.UseBorders = False
        Me.T14.Text = "Tuần"
        '
        'Ngay14
        '
        Me.Ngay14.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay14.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay14.LocationFloat = New DevExpress.Utils.PointFloat(2.604004!, 33.41669!)
        Me.Ngay14.Name = "Ngay14"
        Me.Ngay14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay14.SizeF = New System.Drawing.SizeF(48.44592!, 36.58332!)
        Me.Ngay14.StylePriority.UseBorders = False
        Me.Ngay14.StylePriority.UseFont = False
        Me.Ngay14.Text = "T14"
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Ngay15, Me.T15})
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Weight = 0.47081506791484784R
        '
        'Ngay15
        '
        Me.Ngay15.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay15.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay15.LocationFloat = New DevExpress.Utils.PointFloat(2.0!, 33.41669!)
        Me.Ngay15.Name = "Ngay15"
        Me.Ngay15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay15.SizeF = New System.Drawing.SizeF(49.56921!, 36.58332!)
        Me.Ngay15.StylePriority.UseBorders = False
        Me.Ngay15.StylePriority.UseFont = False
        Me.Ngay15.Text = "T15"
        '
        'T15
        '
        Me.T15.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T15.LocationFloat = New DevExpress.Utils.PointFloat(2.0!, 2.384186E-07!)
        Me.T15.Name = "T15"
        Me.T15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T15.SizeF = New System.Drawing.SizeF(47.396!, 33.41669!)
        Me.T15.StylePriority.UseBorders = False
        Me.T15.Text = "Tuần"
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T16, Me.Ngay16})
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.Weight = 0.49282983244894596R
        '
        'T16
        '
        Me.T16.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T16.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T16.LocationFloat = New DevExpress.Utils.PointFloat(4.30957!, 2.384186E-07!)
        Me.T16.Name = "T16"
        Me.T16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T16.SizeF = New System.Drawing.SizeF(47.396!, 33.41669!)
        Me.T16.StylePriority.UseBorders = False
        Me.T16.StylePriority.UseFont = False
        Me.T16.Text = "Tuần"
        '
        'Ngay16
        '
        Me.Ngay16.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay16.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay16.LocationFloat = New DevExpress.Utils.PointFloat(4.30957!, 33.41669!)
        Me.Ngay16.Name = "Ngay16"
        Me.Ngay16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay16.SizeF = New System.Drawing.SizeF(49.67102!, 36.58332!)
        Me.Ngay16.StylePriority.UseBorders = False
        Me.Ngay16.StylePriority.UseFont = False
        Me.Ngay16.Text = "T16"
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T17, Me.Ngay17})
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.Weight = 0.47329572058100689R
        '
        'T17
        '
        Me.T17.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T17.LocationFloat = New DevExpress.Utils.PointFloat(2.603882!, 2.384186E-07!)
        Me.T17.Name = "T17"
        Me.T17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T17.SizeF = New System.Drawing.SizeF(47.396!, 33.41669!)
        Me.T17.StylePriority.UseBorders = False
        Me.T17.Text = "Tuần"
        '
        'Ngay17
        '
        Me.Ngay17.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay17.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay17.LocationFloat = New DevExpress.Utils.PointFloat(2.603882!, 33.41669!)
        Me.Ngay17.Name = "Ngay17"
        Me.Ngay17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay17.SizeF = New System.Drawing.SizeF(49.59607!, 36.58332!)
        Me.Ngay17.StylePriority.UseBorders = False
        Me.Ngay17.StylePriority.UseFont = False
        Me.Ngay17.Text = "T17"
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T18, Me.Ngay18})
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.Weight = 0.47984743089531821R
        '
        'T18
        '
        Me.T18.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T18.LocationFloat = New DevExpress.Utils.PointFloat(2.947632!, 2.384186E-07!)
        Me.T18.Name = "T18"
        Me.T18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T18.SizeF = New System.Drawing.SizeF(47.396!, 33.41669!)
        Me.T18.StylePriority.UseBorders = False
        Me.T18.Text = "Tuần"
        '
        'Ngay18
        '
        Me.Ngay18.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay18.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay18.LocationFloat = New DevExpress.Utils.PointFloat(2.947632!, 33.41669!)
        Me.Ngay18.Name = "Ngay18"
        Me.Ngay18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay18.SizeF = New System.Drawing.SizeF(49.61096!, 36.58332!)
        Me.Ngay18.StylePriority.UseBorders = False
        Me.Ngay18.StylePriority.UseFont = False
        Me.Ngay18.Text = "T18"
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T19, Me.Ngay19})
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.Weight = 0.47657216401188321R
        '
        'T19
        '
        Me.T19.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T19.LocationFloat = New DevExpress.Utils.PointFloat(2.604004!, 2.384186E-07!)
        Me.T19.Name = "T19"
        Me.T19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T19.SizeF = New System.Drawing.SizeF(47.396!, 33.41669!)
        Me.T19.StylePriority.UseBorders = False
        Me.T19.Text = "Tuần"
        '
        'Ngay19
        '
        Me.Ngay19.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay19.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay19.LocationFloat = New DevExpress.Utils.PointFloat(2.604004!, 33.41669!)
        Me.Ngay19.Name = "Ngay19"
        Me.Ngay19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay19.SizeF = New System.Drawing.SizeF(49.16858!, 36.58332!)
        Me.Ngay19.StylePriority.UseBorders = False
        Me.Ngay19.StylePriority.UseFont = False
        Me.Ngay19.Text = "T19"
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T20, Me.Ngay20})
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.Weight = 0.47657216564203013R
        '
        'T20
        '
        Me.T20.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T20.LocationFloat = New DevExpress.Utils.PointFloat(2.604004!, 2.384186E-07!)
        Me.T20.Name = "T20"
        Me.T20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T20.SizeF = New System.Drawing.SizeF(47.396!, 33.41669!)
        Me.T20.StylePriority.UseBorders = False
        Me.T20.Text = "Tuần"
        '
        'Ngay20
        '
        Me.Ngay20.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay20.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay20.LocationFloat = New DevExpress.Utils.PointFloat(2.604126!, 33.41669!)
        Me.Ngay20.Name = "Ngay20"
        Me.Ngay20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay20.SizeF = New System.Drawing.SizeF(49.5957!, 36.58332!)
        Me.Ngay20.StylePriority.UseBorders = False
        Me.Ngay20.StylePriority.UseFont = False
        Me.Ngay20.Text = "T20"
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T21, Me.Ngay21})
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.Weight = 0.45175108724710008R
        '
        'T21
        '
        Me.T21.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T21.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.384186E-07!)
        Me.T21.Name = "T21"
        Me.T21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T21.SizeF = New System.Drawing.SizeF(47.396!, 33.41669!)
        Me.T21.StylePriority.UseBorders = False
        Me.T21.Text = "Tuần"
        '
        'Ngay21
        '
        Me.Ngay21.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay21.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay21.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 33.41669!)
        Me.Ngay21.Name = "Ngay21"
        Me.Ngay21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay21.SizeF = New System.Drawing.SizeF(50.91736!, 36.58332!)
        Me.Ngay21.StylePriority.UseBorders = False
        Me.Ngay21.StylePriority.UseFont = False
        Me.Ngay21.Text = "T21"
        '
        'XrTableCell27
        '
        Me.XrTableCell27.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T22, Me.Ngay22})
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.Weight = 0.48577782845511236R
        '
        'T22
        '
        Me.T22.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T22.LocationFloat = New DevExpress.Utils.PointFloat(3.000122!, 2.384186E-07!)
        Me.T22.Name = "T22"
        Me.T22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T22.SizeF = New System.Drawing.SizeF(47.396!, 33.41669!)
        Me.T22.StylePriority.UseBorders = False
        Me.T22.Text = "Tuần"
        '
        'Ngay22
        '
        Me.Ngay22.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay22.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay22.LocationFloat = New DevExpress.Utils.PointFloat(3.000122!, 33.41669!)
        Me.Ngay22.Name = "Ngay22"
        Me.Ngay22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay22.SizeF = New System.Drawing.SizeF(50.20801!, 36.58332!)
        Me.Ngay22.StylePriority.UseBorders = False
        Me.Ngay22.StylePriority.UseFont = False
        Me.Ngay22.Text = "T22"
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.T23, Me.Ngay23})
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.Weight = 0.49834136913432359R
        '
        'T23
        '
        Me.T23.Borders = CType(DevExpress.XtraPrinting.BorderSide.Bottom, DevExpress.XtraPrinting.BorderSide)
        Me.T23.LocationFloat = New DevExpress.Utils.PointFloat(4.24231!, 2.384186E-07!)
        Me.T23.Name = "T23"
        Me.T23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.T23.SizeF = New System.Drawing.SizeF(47.396!, 33.41669!)
        Me.T23.StylePriority.UseBorders = False
        Me.T23.Text = "Tuần"
        '
        'Ngay23
        '
        Me.Ngay23.Borders = CType(DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.Ngay23.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngay23.LocationFloat = New DevExpress.Utils.PointFloat(4.24231!, 33.41669!)
        Me.Ngay23.Name = "Ngay23"
        Me.Ngay23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay23.SizeF = New System.Drawing.SizeF(50.34192!, 36.58332!)
        Me.Ngay23.StylePriority.UseBorders = False
        Me.Ngay23.StylePriority.UseFont = False
        Me.Ngay23.Text = "T23"
        '
        'FormattingRule1
        '
        Me.FormattingRule1.Formatting.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormattingRule1.Formatting.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.FormattingRule1.Formatting.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.FormattingRule1.Name = "FormattingRule1"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel4, Me.XrPageInfo1})
        Me.PageFooter.HeightF = 29.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(1418.872!, 4.583359!)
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
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(1467.0!, 4.583359!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(52.60364!, 22.99999!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'rptPlan_TKB_ToanTruong
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.PageFooter})
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.FormattingRule1})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(36, 41, 17, 0)
        Me.PageHeight = 1169
        Me.PageWidth = 1654
        Me.PaperKind = System.Drawing.Printing.PaperKind.A3
        Me.Version = "10.1"
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
