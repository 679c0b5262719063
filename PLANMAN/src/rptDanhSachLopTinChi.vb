' Builds a printable A4 list of the students in one course section. InitializeComponent lays out
' five content bands: a report header with the institution and course titles, a page header whose
' column captions repeat on every page, a detail row printed once per DataTable row, a report
' footer with the signature block, and a page footer with the page number. Binding then sets the
' data source, fills the header and footer labels from its arguments and from the g-prefixed
' values, and binds each detail cell to a column by name. BeforePrint hides XrLine1 when the
' course-section title is blank.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
''' <summary>
''' A4 report listing the students of one credit-based course section.
''' </summary>
Public Class rptDanhSachLopTinChi
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Printed once, at the top of the first page only.
    ''' </summary>
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents Ten_lop_tin_chi As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents Tieu_de_ten_mon As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tieu_de_nam_hoc As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' Repeats the XrTable1 captions at the top of every page, so each page shows its own column
    ''' headings.
    ''' </summary>
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    ''' <summary>
    ''' The six detail cells line up with XrTable1's six captions in the same order. Each width
    ''' comes from a cell's weight divided by the row's weight sum. For example, the first cell's
    ''' share is 0.0753/1.517 × 779 ≈ 38.7, and the caption's share 0.0868/1.749 is the same
    ''' proportion, so the columns align. Change the weights in both rows together.
    ''' </summary>
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    ''' <summary>
    ''' This row-number cell uses a RecordNumber summary that runs over the whole report, so numbering
    ''' continues across pages.
    ''' </summary>
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' Ma_sv, Ho_ten, Ngay_sinh, Ten_lop and Ten_khoa are the names of the DataTable columns these
    ''' cells are bound to in Binding.
    ''' </summary>
    Friend WithEvents Ma_sv As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ho_ten As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ten_lop As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Ngay_sinh As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' The last cell also draws a right border, which closes the row's grid.
    ''' </summary>
    Friend WithEvents Ten_khoa As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Tieu_de_chuc_danh_1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tieu_de_chuc_danh_3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tieu_de_nguoi_ky_1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tieu_de_nguoi_ky_3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Ngay_thang_nam As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents gTen_truong As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents gTen_bo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Binds right after InitializeComponent, so every control exists before Binding sets its text.
    ''' The parameterless constructor leaves the report unbound.
    ''' </summary>
    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de_te_mon As String, ByVal Tieu_de_ten_lop As String)
        MyBase.New()
        InitializeComponent()
        Me.Binding(dt, Tieu_de_te_mon, Tieu_de_ten_lop)
    End Sub
    ''' <summary>
    ''' Public, so a report built with the parameterless constructor can be bound later by calling
    ''' this directly.
    ''' </summary>
    Public Sub Binding(ByVal dt As DataTable, ByVal Tieu_de_te_mon As String, ByVal Tieu_de_ten_lop As String)
        ' DataSource must be set before the bindings below, because each binding passes
        ' Me.DataSource and would otherwise bind to the previous source.
        Me.DataSource = dt
        Ten_lop_tin_chi.Text = Tieu_de_ten_lop
        Tieu_de_ten_mon.Text = Tieu_de_te_mon

        ' Header and signature texts are read from the g-prefixed values at binding time, so later
        ' changes to them do not reach this instance.
        Tieu_de_chuc_danh_1.Text = gTieu_de_chuc_danh1

        Tieu_de_chuc_danh_3.Text = gTieu_de_chuc_danh3

        Tieu_de_nguoi_ky_1.Text = gTieu_de_nguoi_ky1

        Tieu_de_nguoi_ky_3.Text = gTieu_de_nguoi_ky3

        ' gTen_bo and gTen_truong are label controls on this report. They are filled from
        ' gTieu_de_ten_bo and gTieu_de_ten_truong, which replace the designer placeholder texts.
        gTen_bo.Text = gTieu_de_ten_bo
        gTen_truong.Text = gTieu_de_ten_truong
        ' Built from DateTime.Now when Binding runs, not when the report prints. Day and month are
        ' not zero-padded, so day 5 of month 3 prints as "ngày 5 tháng 3".
        Ngay_thang_nam.Text = gTieu_de_noi_ky & ", ngày " & System.DateTime.Now.Day & " tháng " & System.DateTime.Now.Month & " năm " & System.DateTime.Now.Year


        ' The column names here must match the DataTable's columns. The row-number cell gets no
        ' binding, because its summary counts records instead.
        Ma_sv.DataBindings.Add("Text", Me.DataSource, "Ma_sv")
        Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        ' Applies the dd/MM/yyyy pattern to the Ngay_sinh column, so that column should hold a
        ' date value for the pattern to take effect.
        Ngay_sinh.DataBindings.Add("Text", Me.DataSource, "Ngay_sinh", "{00:dd/MM/yyyy}")
        Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Ten_khoa.DataBindings.Add("Text", Me.DataSource, "Ten_khoa")


    End Sub

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose always runs, whether or not components was set.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ma_sv = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ho_ten = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ngay_sinh = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_lop = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Ten_khoa = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.Ten_lop_tin_chi = New DevExpress.XtraReports.UI.XRLabel()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.gTen_truong = New DevExpress.XtraReports.UI.XRLabel()
        Me.gTen_bo = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_ten_mon = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_nam_hoc = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.Ngay_thang_nam = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_nguoi_ky_1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_nguoi_ky_3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_chuc_danh_3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tieu_de_chuc_danh_1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.Detail.Dpi = 100.0!
        Me.Detail.HeightF = 41.04167!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable2
        '
        Me.XrTable2.Dpi = 100.0!
        Me.XrTable2.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(9.999983!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(779.0!, 41.04167!)
        Me.XrTable2.StylePriority.UseFont = False
        Me.XrTable2.StylePriority.UsePadding = False
        Me.XrTable2.StylePriority.UseTextAlignment = False
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell7, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ten_khoa})
        Me.XrTableRow2.Dpi = 100.0!
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell7.Dpi = 100.0!
        Me.XrTableCell7.Multiline = True
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBorders = False
        XrSummary1.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell7.Summary = XrSummary1
        Me.XrTableCell7.Text = "123"
        Me.XrTableCell7.Weight = 0.0753375563379479R
        '
        'Ma_sv
        '
        Me.Ma_sv.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Ma_sv.Dpi = 100.0!
        Me.Ma_sv.Multiline = True
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.Ma_sv.StylePriority.UseBorders = False
        Me.Ma_sv.StylePriority.UsePadding = False
        Me.Ma_sv.StylePriority.UseTextAlignment = False
        Me.Ma_sv.Text = "12313212313"
        Me.Ma_sv.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ma_sv.Weight = 0.22755627726019254R
        '
        'Ho_ten
        '
        Me.Ho_ten.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Ho_ten.Dpi = 100.0!
        Me.Ho_ten.Multiline = True
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.Ho_ten.StylePriority.UseBorders = False
        Me.Ho_ten.StylePriority.UsePadding = False
        Me.Ho_ten.StylePriority.UseTextAlignment = False
        Me.Ho_ten.Text = "Nguyễn Văn An "
        Me.Ho_ten.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ho_ten.Weight = 0.3445391801560478R
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Ngay_sinh.Dpi = 100.0!
        Me.Ngay_sinh.Multiline = True
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.Ngay_sinh.StylePriority.UseBorders = False
        Me.Ngay_sinh.StylePriority.UsePadding = False
        Me.Ngay_sinh.StylePriority.UseTextAlignment = False
        Me.Ngay_sinh.Text = "30/11/93"
        Me.Ngay_sinh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.Ngay_sinh.Weight = 0.19209440760037652R
        '
        'Ten_lop
        '
        Me.Ten_lop.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Ten_lop.Dpi = 100.0!
        Me.Ten_lop.Multiline = True
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.StylePriority.UseBorders = False
        Me.Ten_lop.Text = "20/02"
        Me.Ten_lop.Weight = 0.266326591264726R
        '
        'Ten_khoa
        '
        Me.Ten_khoa.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Ten_khoa.Dpi = 100.0!
        Me.Ten_khoa.Multiline = True
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.Ten_khoa.StylePriority.UseBorders = False
        Me.Ten_khoa.StylePriority.UsePadding = False
        Me.Ten_khoa.StylePriority.UseTextAlignment = False
        Me.Ten_khoa.Text = "Trần Thị Bình"
        Me.Ten_khoa.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.Ten_khoa.Weight = 0.41117946824391466R
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1})
        Me.TopMargin.Dpi = 100.0!
        Me.TopMargin.HeightF = 12.08334!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel1
        '
        Me.XrLabel1.Dpi = 100.0!
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(267.3054!, 2.333339!)
        Me.XrLabel1.Multiline = True
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(160.4167!, 7.000002!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "VIỆN ĐÀO TẠO MẪU"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrLabel1.Visible = False
        '
        'XrLine1
        '
        Me.XrLine1.Dpi = 100.0!
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(9.999983!, 51.5!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.Padding = New DevExpress.XtraPrinting.PaddingInfo(60, 60, 0, 0, 100.0!)
        Me.XrLine1.SizeF = New System.Drawing.SizeF(332.4583!, 2.083332!)
        Me.XrLine1.StylePriority.UsePadding = False
        '
        'Ten_lop_tin_chi
        '
        Me.Ten_lop_tin_chi.Dpi = 100.0!
        Me.Ten_lop_tin_chi.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Ten_lop_tin_chi.LocationFloat = New DevExpress.Utils.PointFloat(9.999847!, 131.2917!)
        Me.Ten_lop_tin_chi.Multiline = True
        Me.Ten_lop_tin_chi.Name = "Ten_lop_tin_chi"
        Me.Ten_lop_tin_chi.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ten_lop_tin_chi.SizeF = New System.Drawing.SizeF(779.0!, 26.25!)
        Me.Ten_lop_tin_chi.StylePriority.UseFont = False
        Me.Ten_lop_tin_chi.StylePriority.UseTextAlignment = False
        Me.Ten_lop_tin_chi.Text = "LỚP KTHH 01 -( Thứ 2 tiết 1-5, thứ 5 tiết 6-10)"
        Me.Ten_lop_tin_chi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Dpi = 100.0!
        Me.BottomMargin.HeightF = 4.541651!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel8, Me.XrLabel7, Me.XrLabel6, Me.XrLabel2, Me.XrLine2, Me.XrLabel4, Me.XrLabel5, Me.gTen_truong, Me.gTen_bo, Me.Tieu_de_ten_mon, Me.Tieu_de_nam_hoc, Me.Ten_lop_tin_chi, Me.XrLine1})
        Me.ReportHeader.Dpi = 100.0!
        Me.ReportHeader.HeightF = 239.0417!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLine2
        '
        Me.XrLine2.Dpi = 100.0!
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(460.5418!, 51.5!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.Padding = New DevExpress.XtraPrinting.PaddingInfo(90, 90, 0, 0, 100.0!)
        Me.XrLine2.SizeF = New System.Drawing.SizeF(342.4582!, 2.0!)
        Me.XrLine2.StylePriority.UsePadding = False
        '
        'XrLabel4
        '
        Me.XrLabel4.Dpi = 100.0!
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(460.5418!, 0.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(328.4582!, 25.5!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = "Cộng hòa xã hội chủ nghĩa Việt Nam"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel5
        '
        Me.XrLabel5.Dpi = 100.0!
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(460.5418!, 25.5!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(328.4582!, 26.0!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "Độc lập - Tự do - Hạnh phúc"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'gTen_truong
        '
        Me.gTen_truong.Dpi = 100.0!
        Me.gTen_truong.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.gTen_truong.LocationFloat = New DevExpress.Utils.PointFloat(9.999983!, 25.5!)
        Me.gTen_truong.Name = "gTen_truong"
        Me.gTen_truong.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.gTen_truong.SizeF = New System.Drawing.SizeF(332.4583!, 26.0!)
        Me.gTen_truong.StylePriority.UseFont = False
        Me.gTen_truong.StylePriority.UseTextAlignment = False
        Me.gTen_truong.Text = "KHOA:........................ BỘ MÔN:.................."
        Me.gTen_truong.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'gTen_bo
        '
        Me.gTen_bo.Dpi = 100.0!
        Me.gTen_bo.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.gTen_bo.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 0.0!)
        Me.gTen_bo.Name = "gTen_bo"
        Me.gTen_bo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.gTen_bo.SizeF = New System.Drawing.SizeF(332.4583!, 25.5!)
        Me.gTen_bo.StylePriority.UseFont = False
        Me.gTen_bo.StylePriority.UseTextAlignment = False
        Me.gTen_bo.Text = "VIỆN ĐÀO TẠO MẪU"
        Me.gTen_bo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de_ten_mon
        '
        Me.Tieu_de_ten_mon.Dpi = 100.0!
        Me.Tieu_de_ten_mon.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_ten_mon.LocationFloat = New DevExpress.Utils.PointFloat(9.999847!, 157.5417!)
        Me.Tieu_de_ten_mon.Name = "Tieu_de_ten_mon"
        Me.Tieu_de_ten_mon.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_ten_mon.SizeF = New System.Drawing.SizeF(779.0!, 29.0!)
        Me.Tieu_de_ten_mon.StylePriority.UseFont = False
        Me.Tieu_de_ten_mon.StylePriority.UseTextAlignment = False
        Me.Tieu_de_ten_mon.Text = "MÔN KỸ THUẬT HÓA HỌC"
        Me.Tieu_de_ten_mon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Tieu_de_nam_hoc
        '
        Me.Tieu_de_nam_hoc.Dpi = 100.0!
        Me.Tieu_de_nam_hoc.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_nam_hoc.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 71.04166!)
        Me.Tieu_de_nam_hoc.Name = "Tieu_de_nam_hoc"
        Me.Tieu_de_nam_hoc.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_nam_hoc.SizeF = New System.Drawing.SizeF(779.0!, 28.99999!)
        Me.Tieu_de_nam_hoc.StylePriority.UseFont = False
        Me.Tieu_de_nam_hoc.StylePriority.UseTextAlignment = False
        Me.Tieu_de_nam_hoc.Text = "DANH SÁCH SINH VIÊN LỚP TÍN CHỈ"
        Me.Tieu_de_nam_hoc.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.PageHeader.Dpi = 100.0!
        Me.PageHeader.HeightF = 75.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'XrTable1
        '
        Me.XrTable1.Dpi = 100.0!
        Me.XrTable1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 25.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(778.9999!, 50.0!)
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell4, Me.XrTableCell6, Me.XrTableCell3, Me.XrTableCell9})
        Me.XrTableRow1.Dpi = 100.0!
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.Dpi = 100.0!
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.Text = "TT"
        Me.XrTableCell1.Weight = 0.086841142144656R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell2.Dpi = 100.0!
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.Text = "Mã sinh viên"
        Me.XrTableCell2.Weight = 0.26230273588134234R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell4.Dpi = 100.0!
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBorders = False
        Me.XrTableCell4.Text = "Họ tên"
        Me.XrTableCell4.Weight = 0.3971482989306393R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell6.Dpi = 100.0!
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.Text = "Ngày sinh"
        Me.XrTableCell6.Weight = 0.22142593139425581R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell3.Dpi = 100.0!
        Me.XrTableCell3.Multiline = True
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.Text = "Lớp hành chính"
        Me.XrTableCell3.Weight = 0.30699304376323905R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell9.Dpi = 100.0!
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.Text = "Khoa"
        Me.XrTableCell9.Weight = 0.47396408378411914R
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Ngay_thang_nam, Me.Tieu_de_nguoi_ky_1, Me.Tieu_de_nguoi_ky_3, Me.Tieu_de_chuc_danh_3, Me.Tieu_de_chuc_danh_1})
        Me.ReportFooter.Dpi = 100.0!
        Me.ReportFooter.HeightF = 248.9583!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Ngay_thang_nam
        '
        Me.Ngay_thang_nam.Dpi = 100.0!
        Me.Ngay_thang_nam.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Italic)
        Me.Ngay_thang_nam.LocationFloat = New DevExpress.Utils.PointFloat(494.1811!, 21.875!)
        Me.Ngay_thang_nam.Name = "Ngay_thang_nam"
        Me.Ngay_thang_nam.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Ngay_thang_nam.SizeF = New System.Drawing.SizeF(288.8189!, 24.04165!)
        Me.Ngay_thang_nam.StylePriority.UseFont = False
        Me.Ngay_thang_nam.StylePriority.UseTextAlignment = False
        Me.Ngay_thang_nam.Text = "Hà Nội, ngày 20 tháng 01 năm 2017"
        Me.Ngay_thang_nam.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de_nguoi_ky_1
        '
        Me.Tieu_de_nguoi_ky_1.Dpi = 100.0!
        Me.Tieu_de_nguoi_ky_1.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_nguoi_ky_1.LocationFloat = New DevExpress.Utils.PointFloat(14.0!, 200.0833!)
        Me.Tieu_de_nguoi_ky_1.Name = "Tieu_de_nguoi_ky_1"
        Me.Tieu_de_nguoi_ky_1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_nguoi_ky_1.SizeF = New System.Drawing.SizeF(282.2916!, 33.41666!)
        Me.Tieu_de_nguoi_ky_1.StylePriority.UseFont = False
        Me.Tieu_de_nguoi_ky_1.StylePriority.UseTextAlignment = False
        Me.Tieu_de_nguoi_ky_1.Text = "XrLabel4"
        Me.Tieu_de_nguoi_ky_1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de_nguoi_ky_3
        '
        Me.Tieu_de_nguoi_ky_3.Dpi = 100.0!
        Me.Tieu_de_nguoi_ky_3.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_nguoi_ky_3.LocationFloat = New DevExpress.Utils.PointFloat(494.1811!, 200.0833!)
        Me.Tieu_de_nguoi_ky_3.Name = "Tieu_de_nguoi_ky_3"
        Me.Tieu_de_nguoi_ky_3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_nguoi_ky_3.SizeF = New System.Drawing.SizeF(288.8189!, 33.41666!)
        Me.Tieu_de_nguoi_ky_3.StylePriority.UseFont = False
        Me.Tieu_de_nguoi_ky_3.StylePriority.UseTextAlignment = False
        Me.Tieu_de_nguoi_ky_3.Text = "XrLabel4"
        Me.Tieu_de_nguoi_ky_3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de_chuc_danh_3
        '
        Me.Tieu_de_chuc_danh_3.Dpi = 100.0!
        Me.Tieu_de_chuc_danh_3.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_chuc_danh_3.LocationFloat = New DevExpress.Utils.PointFloat(494.1811!, 45.91665!)
        Me.Tieu_de_chuc_danh_3.Name = "Tieu_de_chuc_danh_3"
        Me.Tieu_de_chuc_danh_3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_chuc_danh_3.SizeF = New System.Drawing.SizeF(288.8189!, 33.41666!)
        Me.Tieu_de_chuc_danh_3.StylePriority.UseFont = False
        Me.Tieu_de_chuc_danh_3.StylePriority.UseTextAlignment = False
        Me.Tieu_de_chuc_danh_3.Text = "XrLabel4"
        Me.Tieu_de_chuc_danh_3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Tieu_de_chuc_danh_1
        '
        Me.Tieu_de_chuc_danh_1.Dpi = 100.0!
        Me.Tieu_de_chuc_danh_1.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Tieu_de_chuc_danh_1.LocationFloat = New DevExpress.Utils.PointFloat(14.0!, 45.91666!)
        Me.Tieu_de_chuc_danh_1.Name = "Tieu_de_chuc_danh_1"
        Me.Tieu_de_chuc_danh_1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Tieu_de_chuc_danh_1.SizeF = New System.Drawing.SizeF(282.2916!, 33.41666!)
        Me.Tieu_de_chuc_danh_1.StylePriority.UseFont = False
        Me.Tieu_de_chuc_danh_1.StylePriority.UseTextAlignment = False
        Me.Tieu_de_chuc_danh_1.Text = "Tieu_de_chuc_danh_1"
        Me.Tieu_de_chuc_danh_1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1})
        Me.PageFooter.Dpi = 100.0!
        Me.PageFooter.HeightF = 39.58333!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Dpi = 100.0!
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 9.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(802.4583!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel2
        '
        Me.XrLabel2.Dpi = 100.0!
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(9.999847!, 105.0416!)
        Me.XrLabel2.Multiline = True
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(779.0!, 26.25!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "Trình độ, loại hình đào tạo:"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.Dpi = 100.0!
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 186.5417!)
        Me.XrLabel6.Multiline = True
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(779.0!, 26.25!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "Mã học phần:"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel7
        '
        Me.XrLabel7.Dpi = 100.0!
        Me.XrLabel7.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(9.541512!, 212.7916!)
        Me.XrLabel7.Multiline = True
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(332.9167!, 26.25002!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "Tên giáo viên GD : "
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel8
        '
        Me.XrLabel8.Dpi = 100.0!
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(366.7749!, 212.7916!)
        Me.XrLabel8.Multiline = True
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(200.875!, 26.25002!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "Mã GVGD :"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'rptDanhSachLopTinChi
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.ReportFooter, Me.PageFooter})
        Me.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.Margins = New System.Drawing.Printing.Margins(14, 10, 12, 5)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "17.1"
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' The detail band repeats once for each row of the bound DataTable.
    ''' </summary>
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand

    ''' <summary>
    ''' Runs before printing, after Binding has set Ten_lop_tin_chi.Text, so the check sees the
    ''' caller's title. With the parameterless constructor, the designer's non-empty text stays and
    ''' the line shows.
    ''' </summary>
    Private Sub rptThoiKhoaBieu_BeforePrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Me.BeforePrint
        ' Any exception here is swallowed, and XrLine1 keeps whatever visibility it already had.
        Try

            ' Because of Trim, a title of only spaces counts as empty and also hides XrLine1.
            If Ten_lop_tin_chi.Text.Trim = String.Empty Then
                ' Both branches set Visible explicitly, so printing again after the title changes
                ' evaluates the check afresh instead of keeping an earlier hide.
                XrLine1.Visible = False
            Else
                XrLine1.Visible = True

            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
