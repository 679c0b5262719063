' Stand-in for DevExpress.XtraReports.UI.XtraReport and ReportPrintTool: page settings, CreateDocument, preview,
' printing and export, written from the program's report classes and mdlCommon's report calls.
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.Parameters

Namespace DevExpress.XtraReports.UI
    Public Class XtraReport
        Inherits XtraReportBase

        Private _ps As New PrintingSystem()
        Private _pageW, _pageH As Integer
        Private _unit As ReportUnit = ReportUnit.HundredthsOfAnInch
        Private _margins As Margins
        Private documentBuilt As Boolean

        Public Property Version As String = ""
        Public Property ScriptLanguage As ScriptLanguage = ScriptLanguage.CSharp
        Public Property PaperKind As PaperKind = PaperKind.Letter
        Private _landscape As Boolean
        ''' <summary>Turning the page swaps a set page width and height.</summary>
        Public Property Landscape As Boolean
            Get
                Return _landscape
            End Get
            Set(value As Boolean)
                If value <> _landscape AndAlso _pageW > 0 AndAlso _pageH > 0 AndAlso (_pageW > _pageH) <> value Then
                    Dim t = _pageW : _pageW = _pageH : _pageH = t
                End If
                _landscape = value
            End Set
        End Property
        Public Property SnapGridSize As Single
        Public Property DisplayName As String = ""
        Public ReadOnly Property Parameters As New ParameterCollection()
        Public ReadOnly Property FormattingRuleSheet As New FormattingRuleCollection()

        Public Sub New()
            _size = New SizeF(650, 0)
        End Sub

        Public Property ReportUnit As ReportUnit
            Get
                Return _unit
            End Get
            Set(value As ReportUnit)
                _unit = value
                Dpi = UnitDpi
            End Set
        End Property
        ''' <summary>Report units per inch.</summary>
        Friend ReadOnly Property UnitDpi As Single
            Get
                Select Case _unit
                    Case ReportUnit.TenthsOfAMillimeter : Return 254
                    Case ReportUnit.Pixels : Return 96
                End Select
                Return 100
            End Get
        End Property
        Public Property Margins As Margins
            Get
                If _margins Is Nothing Then
                    Dim m = CInt(UnitDpi)
                    _margins = New Margins(m, m, m, m)
                End If
                Return _margins
            End Get
            Set(value As Margins)
                _margins = value
            End Set
        End Property
        Public Property PageWidth As Integer
            Get
                Return CInt(PageSizeF.Width)
            End Get
            Set(value As Integer)
                _pageW = value
            End Set
        End Property
        Public Property PageHeight As Integer
            Get
                Return CInt(PageSizeF.Height)
            End Get
            Set(value As Integer)
                _pageH = value
            End Set
        End Property
        ''' <summary>The page size in report units: the set width/height, or the paper kind's, turned for Landscape.</summary>
        Friend ReadOnly Property PageSizeF As SizeF
            Get
                Dim w As Single = _pageW, h As Single = _pageH
                If w > 0 AndAlso h > 0 Then Return New SizeF(w, h)
                Dim inch As SizeF
                Select Case PaperKind
                    Case PaperKind.A4, PaperKind.A4Rotated : inch = New SizeF(8.27F, 11.69F)
                    Case PaperKind.A3, PaperKind.A3Rotated : inch = New SizeF(11.69F, 16.54F)
                    Case PaperKind.A5, PaperKind.A5Rotated : inch = New SizeF(5.83F, 8.27F)
                    Case PaperKind.Legal : inch = New SizeF(8.5F, 14)
                    Case Else : inch = New SizeF(8.5F, 11)
                End Select
                w = CSng(Math.Round(inch.Width * UnitDpi))
                h = CSng(Math.Round(inch.Height * UnitDpi))
                If Landscape OrElse PaperKind.ToString().EndsWith("Rotated") Then
                    Dim t = w : w = h : h = t
                End If
                Return New SizeF(w, h)
            End Get
        End Property

        Public ReadOnly Property PrintingSystem As PrintingSystem
            Get
                Return _ps
            End Get
        End Property
        Public ReadOnly Property Pages As PageList
            Get
                Return _ps.Pages
            End Get
        End Property
        Public ReadOnly Property ExportOptions As ExportOptions
            Get
                Return _ps.ExportOptions
            End Get
        End Property

        ''' <summary>Builds the pages: BeforePrint of the report, then its bands for every row of its data.</summary>
        Public Sub CreateDocument()
            _ps.Pages.Clear()
            If RaiseBeforePrint() Then
                Dim b As New DocumentBuilder(Me)
                b.Build()
                ' A report that prints nothing (no bands, no rows) has no pages.
                If b.Pages.Any(Function(pg) pg.Bricks.Count > 0) Then _ps.Pages.AddRange(b.Pages)
                RaiseAfterPrint()
            End If
            documentBuilt = True
        End Sub
        Friend Sub EnsureDocument()
            If Not documentBuilt Then CreateDocument()
        End Sub

        ''' <summary>The page number and total to print on a page: its place in this document when numbering is continuous.</summary>
        Friend Function PageNumbers(i As Integer) As Integer()
            Dim p = Pages(i)
            If _ps.ContinuousPageNumbering OrElse p.Total = 0 Then Return {i + 1, Pages.Count}
            Return {p.Number, p.Total}
        End Function

        Public Sub ShowPreview()
            EnsureDocument()
            Dim f As New ReportPreviewForm(Me)
            f.Show()
        End Sub
        Public Function ShowPreviewDialog() As DialogResult
            EnsureDocument()
            Using f As New ReportPreviewForm(Me)
                Return f.ShowDialog()
            End Using
        End Function
        Public Sub ShowRibbonPreview()
            ShowPreview()
        End Sub
        Public Sub ShowRibbonPreviewDialog()
            ShowPreviewDialog()
        End Sub

        ''' <summary>Sends the pages to a printer (the default one, or the one named).</summary>
        Public Sub Print()
            Print("")
        End Sub
        Public Sub Print(printerName As String)
            EnsureDocument()
            Using doc = ReportPrinting.MakeDocument(Me)
                If Not String.IsNullOrEmpty(printerName) Then doc.PrinterSettings.PrinterName = printerName
                doc.Print()
            End Using
        End Sub
        Public Function PrintDialog() As DialogResult
            EnsureDocument()
            Using doc = ReportPrinting.MakeDocument(Me), dlg As New System.Windows.Forms.PrintDialog()
                dlg.Document = doc
                dlg.UseEXDialog = True
                Dim r = dlg.ShowDialog()
                If r = DialogResult.OK Then doc.Print()
                Return r
            End Using
        End Function

        Public Sub ExportToPdf(path As String)
            EnsureDocument()
            Using fs = IO.File.Create(path)
                ReportExport.WritePdf(Me, fs)
            End Using
        End Sub
        Public Sub ExportToPdf(path As String, options As PdfExportOptions)
            ExportToPdf(path)
        End Sub
        Public Sub ExportToPdf(stream As IO.Stream)
            EnsureDocument()
            ReportExport.WritePdf(Me, stream)
        End Sub
        Public Sub ExportToXlsx(path As String)
            ExportToXlsx(path, ExportOptions.Xlsx)
        End Sub
        Public Sub ExportToXlsx(path As String, options As XlsxExportOptions)
            EnsureDocument()
            ReportExport.WriteXlsx(Me, path, options)
        End Sub
        Public Sub ExportToXlsx(stream As IO.Stream)
            ExportToXlsx(stream, ExportOptions.Xlsx)
        End Sub
        ''' <summary>Writes the workbook into the stream and leaves it at its start, ready to be read back.</summary>
        Public Sub ExportToXlsx(stream As IO.Stream, options As XlsxExportOptions)
            EnsureDocument()
            Dim start = If(stream.CanSeek, stream.Position, 0)
            ReportExport.WriteXlsx(Me, stream, If(options, ExportOptions.Xlsx))
            If stream.CanSeek Then stream.Position = start
        End Sub
        ''' <summary>The old binary format is not written here: the workbook is written in the xlsx format under the given name.</summary>
        Public Sub ExportToXls(path As String)
            ExportToXls(path, ExportOptions.Xls)
        End Sub
        Public Sub ExportToXls(path As String, options As XlsExportOptions)
            EnsureDocument()
            ReportExport.WriteXlsx(Me, path, If(options, ExportOptions.Xls))
        End Sub
        Public Sub ExportToXls(stream As IO.Stream)
            EnsureDocument()
            ReportExport.WriteXlsx(Me, stream, ExportOptions.Xls)
        End Sub
        Public Sub ExportToImage(path As String)
            ExportToImage(path, Drawing.Imaging.ImageFormat.Png)
        End Sub
        Public Sub ExportToImage(path As String, format As Drawing.Imaging.ImageFormat)
            EnsureDocument()
            Using bmp = ReportExport.RenderAll(Me, 96)
                bmp.Save(path, format)
            End Using
        End Sub

        ''' <summary>Saves the position, size, text and visibility of each named control.</summary>
        Public Sub SaveLayoutToXml(path As String)
            Dim root As New XElement("Report", New XAttribute("Type", Me.GetType().Name))
            For Each c In AllControls()
                If String.IsNullOrEmpty(c.Name) Then Continue For
                Dim ci = Globalization.CultureInfo.InvariantCulture
                root.Add(New XElement("Control", New XAttribute("Name", c.Name),
                    New XAttribute("X", c.LeftF.ToString(ci)), New XAttribute("Y", c.TopF.ToString(ci)),
                    New XAttribute("W", c.WidthF.ToString(ci)), New XAttribute("H", c.HeightF.ToString(ci)),
                    New XAttribute("Visible", c.Visible), New XAttribute("Text", If(c.Text, ""))))
            Next
            root.Save(path)
        End Sub
        ''' <summary>Applies a layout saved by SaveLayoutToXml to the controls of the same names.</summary>
        Public Sub LoadLayoutFromXml(path As String)
            Dim doc = XDocument.Load(path)
            Dim byName = AllControls().Where(Function(c) Not String.IsNullOrEmpty(c.Name)).GroupBy(Function(c) c.Name).ToDictionary(Function(g) g.Key, Function(g) g.First())
            Dim ci = Globalization.CultureInfo.InvariantCulture
            For Each e In doc.Root.Elements("Control")
                Dim c As XRControl = Nothing
                If Not byName.TryGetValue(CStr(e.Attribute("Name")), c) Then Continue For
                If Not TypeOf c Is XRTableCell AndAlso Not TypeOf c Is XRTableRow Then
                    c.LocationFloat = New DevExpress.Utils.PointFloat(Single.Parse(CStr(e.Attribute("X")), ci), Single.Parse(CStr(e.Attribute("Y")), ci))
                    c.SizeF = New SizeF(Single.Parse(CStr(e.Attribute("W")), ci), Single.Parse(CStr(e.Attribute("H")), ci))
                ElseIf TypeOf c Is XRTableCell Then
                    c.WidthF = Single.Parse(CStr(e.Attribute("W")), ci)
                End If
                c.Visible = CBool(e.Attribute("Visible"))
                If c.DataBindings.Count = 0 AndAlso c.ExpressionBindings.Count = 0 Then c.Text = CStr(e.Attribute("Text"))
            Next
        End Sub

    End Class

    ''' <summary>Shows, prints or exports a report's document.</summary>
    Public Class ReportPrintTool
        Implements IDisposable
        Public ReadOnly Property Report As XtraReport
        Public Sub New(report As XtraReport)
            Me.Report = report
        End Sub
        ''' <summary>The flag is accepted as callers pass it; the tool always shows the report's own document.</summary>
        Public Sub New(report As XtraReport, flag As Boolean)
            Me.Report = report
        End Sub
        Public ReadOnly Property PrintingSystem As PrintingSystem
            Get
                Return Report.PrintingSystem
            End Get
        End Property
        Public Sub ShowPreview()
            Report.ShowPreview()
        End Sub
        Public Sub ShowPreviewDialog()
            Report.ShowPreviewDialog()
        End Sub
        Public Sub ShowRibbonPreview()
            Report.ShowPreview()
        End Sub
        Public Sub ShowRibbonPreviewDialog()
            Report.ShowPreviewDialog()
        End Sub
        Public Sub Print()
            Report.Print()
        End Sub
        Public Sub Print(printerName As String)
            Report.Print(printerName)
        End Sub
        Public Function PrintDialog() As DialogResult
            Return Report.PrintDialog()
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>A PrintDocument that prints a report's pages in their size and orientation.</summary>
    Friend Module ReportPrinting
        Public Function MakeDocument(rep As XtraReport) As PrintDocument
            Dim doc As New PrintDocument()
            doc.DocumentName = If(String.IsNullOrEmpty(rep.DisplayName), rep.GetType().Name, rep.DisplayName)
            doc.PrintController = New StandardPrintController()
            doc.DefaultPageSettings.Landscape = rep.Landscape
            doc.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            Dim i = 0
            AddHandler doc.BeginPrint, Sub() i = 0
            AddHandler doc.QueryPageSettings, Sub(s, e)
                                                  If i < rep.Pages.Count Then e.PageSettings.Landscape = rep.Pages(i).PageSize.Width > rep.Pages(i).PageSize.Height
                                              End Sub
            AddHandler doc.PrintPage, Sub(s, e)
                                          If rep.Pages.Count = 0 Then e.HasMorePages = False : Return
                                          Dim p = rep.Pages(i)
                                          Dim nums = rep.PageNumbers(i)
                                          e.Graphics.PageUnit = GraphicsUnit.Display
                                          PagePainter.DrawPage(e.Graphics, p, nums(0), nums(1), 100.0F / p.Dpi, PointF.Empty)
                                          i += 1
                                          e.HasMorePages = i < rep.Pages.Count
                                      End Sub
            Return doc
        End Function
    End Module
End Namespace
