''' <summary>
''' Builds a DevExpress XtraReport that lays out a room-by-period grid from a DataTable, with one
''' row per room and one column per period across a range of days. The constructor runs the designer
''' setup first, because every width and position it computes is read from the designer-made header
''' cells. It then inserts day and period cells into the two page-header rows. Next it places
''' absolutely positioned labels in the Detail band for each room and period, merging runs of equal
''' non-empty content within a day into one wider label.
''' </summary>
Public Class rptLichMoPhong
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellPhongHeader As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRowHeader As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell_so_phong As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellTietHeader As DevExpress.XtraReports.UI.XRTableCell

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand

    ''' <summary>
    ''' Day and period bounds are inclusive. Each row of dt yields one grid row in the report.
    ''' </summary>
    Public Sub New(ByVal dt As DataTable, ByVal thu_bat_dau As Integer, ByVal thu_ket_thuc As Integer, ByVal tiet_bat_dau As Integer,
                   ByVal tiet_ket_thuc As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        ' Precondition: thu_ket_thuc >= thu_bat_dau and tiet_ket_thuc >= tiet_bat_dau. An empty
        ' range makes tietNum zero, and the Decimal division below then throws.
        Dim tietNum = (thu_ket_thuc - thu_bat_dau + 1) * (tiet_ket_thuc - tiet_bat_dau + 1)
        ' The period area is the header row's width minus two room-column widths. It is split
        ' evenly by day here and by period below.
        Dim tongWidth = New Decimal(XrTableRow1.WidthF - (XrTableCell_so_phong.WidthF * 2))
        ' Width of one period column. For example, 2040 units shared by 5 days × 5 periods gives
        ' 81.6 each.
        Dim chiaTiet = Convert.ToDecimal(tongWidth / tietNum)
        ' The header is built before the content because the content reads its column widths and
        ' offsets from the designer cells.
        For i = thu_bat_dau To thu_ket_thuc
            Dim cellThu = New DevExpress.XtraReports.UI.XRTableCell()
            ' Day numbers are zero-based, so day 0 prints as "Thứ 2".
            cellThu.Text = "Thứ " & i + 2
            cellThu.Borders = DevExpress.XtraPrinting.BorderSide.Left + DevExpress.XtraPrinting.BorderSide.Top + DevExpress.XtraPrinting.BorderSide.Bottom
            ' Each insert goes at the placeholder's current index, so new cells stack in ascending
            ' order to its left.
            XrTableRow1.InsertCell(cellThu, XrTableCellPhongHeader.Index)
            ' A day cell is as wide as all of its periods together. For example, 2040 over 5 days
            ' gives 408, which is 5 × 81.6.
            cellThu.WidthF = Convert.ToSingle(tongWidth / (thu_ket_thuc - thu_bat_dau + 1))
            For t = tiet_bat_dau To tiet_ket_thuc
                Dim ctTiet = New DevExpress.XtraReports.UI.XRTableCell()
                ' Periods are zero-based and print one-based.
                ctTiet.Text = t + 1
                ctTiet.Borders = DevExpress.XtraPrinting.BorderSide.Left + DevExpress.XtraPrinting.BorderSide.Bottom
                ' Period cells go into the second header row before its placeholder cell,
                ' mirroring how the day cells are inserted above.
                XrTableRowHeader.InsertCell(ctTiet, XrTableCellTietHeader.Index)
                ctTiet.WidthF = Convert.ToSingle(chiaTiet)
            Next
        Next

        'Them noi dung
        For i = 0 To dt.Rows.Count - 1
            ' The room label sits at the room column's x. Its top is one row height times the row
            ' index.
            Dim lbSoPhong = New DevExpress.XtraReports.UI.XRLabel()
            lbSoPhong.HeightF = XrTableCell_so_phong.HeightF
            lbSoPhong.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
            lbSoPhong.Borders = DevExpress.XtraPrinting.BorderSide.Left + DevExpress.XtraPrinting.BorderSide.Bottom
            ' Fixed height keeps every row exactly HeightF tall, so the HeightF * i offsets stay
            ' aligned.
            lbSoPhong.CanGrow = False
            ' The leading spaces indent the room text inside its left-aligned label.
            lbSoPhong.Text = "    " & dt.Rows(i)("So_phong").ToString
            lbSoPhong.WidthF = XrTableCell_so_phong.WidthF
            Dim xSoPhong As New Decimal(XrTableCell_so_phong.LocationF.X)
            ' All rooms sit in one Detail band, each placed by absolute position rather than by
            ' data binding.
            Dim ySoPhong As New Decimal(XrTableCell_so_phong.HeightF * i)
            lbSoPhong.LocationF = New PointF(Convert.ToSingle(xSoPhong), Convert.ToSingle(ySoPhong))

            ' A second label with the same room text is placed at the period header placeholder's
            ' x, on the same row.
            Dim lbHeaderBuoi = New DevExpress.XtraReports.UI.XRLabel()
            lbHeaderBuoi.HeightF = XrTableCell_so_phong.HeightF
            lbHeaderBuoi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
            lbHeaderBuoi.Borders = DevExpress.XtraPrinting.BorderSide.Left + DevExpress.XtraPrinting.BorderSide.Right + DevExpress.XtraPrinting.BorderSide.Bottom
            lbHeaderBuoi.Text = "    " & dt.Rows(i)("So_phong").ToString
            lbHeaderBuoi.WidthF = XrTableCell_so_phong.WidthF
            lbHeaderBuoi.CanGrow = False
            Dim xBuoi As New Decimal(XrTableCellTietHeader.LocationF.X)
            Dim yBuoi As New Decimal(XrTableCellTietHeader.HeightF * i)
            lbHeaderBuoi.LocationF = New PointF(Convert.ToSingle(xBuoi), Convert.ToSingle(yBuoi))
            Detail.Controls.Add(lbSoPhong)
            Detail.Controls.Add(lbHeaderBuoi)

            For thu = thu_bat_dau To thu_ket_thuc
                For t = tiet_bat_dau To tiet_ket_thuc
                    ' Keeps the first period of a merged run, because t is advanced past the run
                    ' before the x offset is computed.
                    Dim tTietIndex As Integer = t
                    ' For example, day 1 and period 3 give "T.1.3".
                    Dim colTiet As String = "T." & thu & "." & t
                    ' dt must have a "T.{day}.{period}" column for every day and period in range,
                    ' plus "So_phong".
                    Dim noiDungTiet As String = dt.Rows(i)(colTiet).ToString
                    ' Counts how many periods this label covers. A single period stays at 1.
                    Dim du As Integer = 1
                    ' Empty periods are never merged; each one gets its own one-column cell.
                    If Not dt.Rows(i)(colTiet).ToString = "" Then
                        ' The run stops at the first differing period and never passes
                        ' tiet_ket_thuc, so a merge never crosses into the next day.
                        For k = t + 1 To tiet_ket_thuc
                            If dt.Rows(i)("T." & thu & "." & k).ToString = noiDungTiet Then
                                du = du + 1
                            Else
                                Exit For
                            End If
                        Next
                        ' This skips the merged periods. For contents A, A, A, B starting at
                        ' period 0, du is 3, t becomes 2, and Next resumes at 3.
                        t = t + du - 1
                    End If
                    'them noi dung
                    Dim lb = New DevExpress.XtraReports.UI.XRLabel()
                    lb.HeightF = XrTableCell_so_phong.HeightF
                    lb.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
                    lb.Text = noiDungTiet
                    lb.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
                    lb.CanGrow = False
                    ' The cell spans all du merged periods.
                    lb.WidthF = Convert.ToSingle(chiaTiet * du)
                    ' The offset counts periods from the start of the range. For days 0–4 and
                    ' periods 0–4, day 1 period 2 is 1 × 5 + 2 = 7 columns in, giving 7 × 81.6 =
                    ' 571.2 past the right edge of the room column.
                    Dim x As New Decimal(XrTableCell_so_phong.LocationF.X + XrTableCell_so_phong.WidthF + Convert.ToSingle(chiaTiet * (((thu - thu_bat_dau) * (tiet_ket_thuc - tiet_bat_dau + 1)) + (tTietIndex - tiet_bat_dau))))
                    Dim y As New Decimal(XrTableCell_so_phong.HeightF * i)
                    lb.LocationF = New PointF(Convert.ToSingle(x), Convert.ToSingle(y))
                    lb.Borders = DevExpress.XtraPrinting.BorderSide.Left + DevExpress.XtraPrinting.BorderSide.Bottom
                    ' Every label is added directly to the Detail band. This band's designer
                    ' height is zero, so the controls placed here determine its extent.
                    Detail.Controls.Add(lb)
                Next
            Next

        Next
    End Sub

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is disposed only on an explicit Dispose and only when the designer created
        ' it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCellPhongHeader = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRowHeader = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell_so_phong = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCellTietHeader = New DevExpress.XtraReports.UI.XRTableCell()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Dpi = 100.0!
        Me.Detail.HeightF = 0.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TopMargin
        '
        Me.TopMargin.Dpi = 100.0!
        Me.TopMargin.HeightF = 56.25!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Dpi = 100.0!
        Me.BottomMargin.HeightF = 0.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.PageHeader.Dpi = 100.0!
        Me.PageHeader.HeightF = 92.13484!
        Me.PageHeader.Name = "PageHeader"
        '
        'XrTable1
        '
        Me.XrTable1.Dpi = 100.0!
        Me.XrTable1.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRowHeader})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(2294.0!, 92.13484!)
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCellPhongHeader})
        Me.XrTableRow1.Dpi = 100.0!
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.Dpi = 100.0!
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.Text = "PHÒNG"
        Me.XrTableCell1.Weight = 0.11067664502251696R
        '
        'XrTableCellPhongHeader
        '
        Me.XrTableCellPhongHeader.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCellPhongHeader.Dpi = 100.0!
        Me.XrTableCellPhongHeader.Name = "XrTableCellPhongHeader"
        Me.XrTableCellPhongHeader.StylePriority.UseBorders = False
        Me.XrTableCellPhongHeader.Text = "PHÒNG"
        Me.XrTableCellPhongHeader.Weight = 1.889323354977483R
        '
        'XrTableRowHeader
        '
        Me.XrTableRowHeader.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell_so_phong, Me.XrTableCellTietHeader})
        Me.XrTableRowHeader.Dpi = 100.0!
        Me.XrTableRowHeader.Name = "XrTableRowHeader"
        Me.XrTableRowHeader.Weight = 1.0R
        '
        'XrTableCell_so_phong
        '
        Me.XrTableCell_so_phong.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell_so_phong.Dpi = 100.0!
        Me.XrTableCell_so_phong.Name = "XrTableCell_so_phong"
        Me.XrTableCell_so_phong.StylePriority.UseBorders = False
        Me.XrTableCell_so_phong.Weight = 0.11067664502251696R
        '
        'XrTableCellTietHeader
        '
        Me.XrTableCellTietHeader.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCellTietHeader.Dpi = 100.0!
        Me.XrTableCellTietHeader.Name = "XrTableCellTietHeader"
        Me.XrTableCellTietHeader.StylePriority.UseBorders = False
        Me.XrTableCellTietHeader.Weight = 1.889323354977483R
        '
        'rptLichMoPhong
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.PageHeader})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(20, 25, 56, 0)
        Me.PageHeight = 1654
        Me.PageWidth = 2339
        Me.PaperKind = System.Drawing.Printing.PaperKind.A2
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "16.1"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
