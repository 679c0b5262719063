' Stand-in for the DevExpress report exports: a PDF (each page as a picture with its text over it, invisible), an Excel
' workbook through EPPlus (text boxes placed on a grid of the pages' edges) and a picture of all pages.
Imports System.IO
Imports System.Text
Imports DevExpress.XtraPrinting
Imports OfficeOpenXml

Namespace DevExpress.XtraReports.UI
    Friend Module ReportExport
        ' ---------------- PDF ----------------
        Public Sub WritePdf(rep As XtraReport, output As Stream)
            Const Resolution As Single = 150
            Dim pdf As New PdfWriter(output)
            Dim n = rep.Pages.Count
            Dim pageIds As New List(Of Integer)
            ' Objects 1 to 5 are the catalog, the page tree, the font, its CID font and its ToUnicode map; pages follow.
            pdf.Reserve(5)
            For i = 0 To n - 1
                Dim p = rep.Pages(i)
                Dim nums = rep.PageNumbers(i)
                Dim w = p.PageSize.Width / p.Dpi * 72, h = p.PageSize.Height / p.Dpi * 72
                Dim imgId As Integer
                ' Every page is rasterized here at 150 dpi, with its text laid over it invisibly
                ' and squeezed to an estimated width; the DevExpress PDF export writes text and
                ' graphics as vector content with embedded fonts, so this output matches it in
                ' look but not in content.
                Using bmp = PagePainter.RenderPage(p, nums(0), nums(1), Resolution)
                    Dim dict = String.Format("/Type /XObject /Subtype /Image /Width {0} /Height {1} /ColorSpace /DeviceRGB /BitsPerComponent 8", bmp.Width, bmp.Height)
                    Dim png = PngData(bmp)
                    If png IsNot Nothing Then
                        ' The PNG's compressed rows are taken as they are, with the PNG row filters as the predictor.
                        imgId = pdf.AddStream(dict & String.Format(" /DecodeParms << /Predictor 15 /Colors 3 /BitsPerComponent 8 /Columns {0} >>", bmp.Width), png, False)
                    Else
                        imgId = pdf.AddStream(dict, ToRgb(bmp))
                    End If
                End Using
                Dim sb As New StringBuilder()
                sb.AppendFormat(Globalization.CultureInfo.InvariantCulture, "q {0:0.##} 0 0 {1:0.##} 0 0 cm /Im1 Do Q" & vbLf, w, h)
                ' The text, invisible (render mode 3), over the picture so that it can be found and copied.
                For Each b In p.Bricks.Where(Function(x) x.Kind = BrickKind.Text)
                    Dim t = PdfText(PagePainter.BrickText(b, nums(0), nums(1)))
                    If t = "" Then Continue For
                    Dim size = If(b.Font Is Nothing, 9.75F, b.Font.SizeInPoints)
                    Dim x = (b.Rect.X + b.Padding.Left) / p.Dpi * 72, y = h - (b.Rect.Y + b.Padding.Top) / p.Dpi * 72 - size
                    ' Squeezed (Tz) to the box width, counting half an em a character.
                    Dim boxW = (b.Rect.Width - b.Padding.Left - b.Padding.Width) / p.Dpi * 72
                    Dim scaleX = Math.Max(1, Math.Min(100, boxW / (t.Length / 4 * 0.5 * size) * 100))
                    sb.AppendFormat(Globalization.CultureInfo.InvariantCulture, "BT 3 Tr {4:0.#} Tz /F1 {0:0.##} Tf {1:0.##} {2:0.##} Td <{3}> Tj ET" & vbLf, size, x, y, t, scaleX)
                Next
                Dim contentId = pdf.AddStream("", Encoding.ASCII.GetBytes(sb.ToString()))
                pageIds.Add(pdf.AddObject(String.Format(Globalization.CultureInfo.InvariantCulture,
                    "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0:0.##} {1:0.##}] /Resources << /Font << /F1 3 0 R >> /XObject << /Im1 {2} 0 R >> >> /Contents {3} 0 R >>",
                    w, h, imgId, contentId)))
            Next
            pdf.SetObject(1, "<< /Type /Catalog /Pages 2 0 R >>")
            pdf.SetObject(2, "<< /Type /Pages /Kids [" & String.Join(" ", pageIds.Select(Function(id) id & " 0 R")) & "] /Count " & n & " >>")
            ' The text font: code = UTF-16 unit, with a ToUnicode map so that readers extract the text as written.
            pdf.SetObject(3, "<< /Type /Font /Subtype /Type0 /BaseFont /Helvetica /Encoding /Identity-H /DescendantFonts [4 0 R] /ToUnicode 5 0 R >>")
            pdf.SetObject(4, "<< /Type /Font /Subtype /CIDFontType2 /BaseFont /Helvetica /CIDSystemInfo << /Registry (Adobe) /Ordering (Identity) /Supplement 0 >> /DW 500 " &
                "/FontDescriptor << /Type /FontDescriptor /FontName /Helvetica /Flags 32 /FontBBox [-166 -225 1000 931] /ItalicAngle 0 /Ascent 718 /Descent -207 /CapHeight 718 /StemV 88 >> >>")
            Dim cmap As New StringBuilder("/CIDInit /ProcSet findresource begin 12 dict begin begincmap /CIDSystemInfo << /Registry (Adobe) /Ordering (UCS) /Supplement 0 >> def " &
                "/CMapName /Adobe-Identity-UCS def /CMapType 2 def 1 begincodespacerange <0000> <FFFF> endcodespacerange" & vbLf)
            For hi = 0 To 255 Step 128
                cmap.Append("128 beginbfrange" & vbLf)
                For k = hi To hi + 127
                    cmap.AppendFormat("<{0:X2}00> <{0:X2}FF> <{0:X2}00>" & vbLf, k)
                Next
                cmap.Append("endbfrange" & vbLf)
            Next
            cmap.Append("endcmap CMapName currentdict /CMap defineresource pop end end")
            pdf.SetStream(5, Encoding.ASCII.GetBytes(cmap.ToString()))
            pdf.Finish(1)
        End Sub

        ''' <summary>Text as a PDF hex string of UTF-16 units (line breaks become spaces).</summary>
        Private Function PdfText(s As String) As String
            Dim t = s.Replace(vbCr, "").Replace(vbLf, " ").Replace(vbTab, " ").Trim()
            Dim sb As New StringBuilder()
            For Each ch In t
                sb.Append(AscW(ch).ToString("X4"))
            Next
            Return sb.ToString()
        End Function

        ''' <summary>The zlib data (IDAT) of the bitmap saved as an 8-bit RGB PNG; Nothing when the PNG is of another kind.</summary>
        Private Function PngData(bmp As Bitmap) As Byte()
            Dim bytes As Byte()
            Using ms As New MemoryStream()
                bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                bytes = ms.ToArray()
            End Using
            Dim idat As New MemoryStream()
            Dim pos = 8
            While pos + 8 <= bytes.Length
                Dim len = (CInt(bytes(pos)) << 24) Or (CInt(bytes(pos + 1)) << 16) Or (CInt(bytes(pos + 2)) << 8) Or bytes(pos + 3)
                Dim kind = Encoding.ASCII.GetString(bytes, pos + 4, 4)
                If kind = "IHDR" AndAlso (bytes(pos + 16) <> 8 OrElse bytes(pos + 17) <> 2 OrElse bytes(pos + 20) <> 0) Then Return Nothing
                If kind = "IDAT" Then idat.Write(bytes, pos + 8, len)
                pos += 12 + len
            End While
            Return If(idat.Length > 0, idat.ToArray(), Nothing)
        End Function

        Private Function ToRgb(bmp As Bitmap) As Byte()
            Dim r As New Rectangle(0, 0, bmp.Width, bmp.Height)
            Dim data = bmp.LockBits(r, System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Try
                Dim raw(data.Stride * bmp.Height - 1) As Byte
                Runtime.InteropServices.Marshal.Copy(data.Scan0, raw, 0, raw.Length)
                Dim rowBytes = bmp.Width * 3
                Dim res(rowBytes * bmp.Height - 1) As Byte
                For yy = 0 To bmp.Height - 1
                    Dim src = yy * data.Stride, dst = yy * rowBytes
                    For xx = 0 To rowBytes - 3 Step 3
                        ' Bitmap rows are blue, green, red; PDF wants red, green, blue.
                        res(dst + xx) = raw(src + xx + 2)
                        res(dst + xx + 1) = raw(src + xx + 1)
                        res(dst + xx + 2) = raw(src + xx)
                    Next
                Next
                Return res
            Finally
                bmp.UnlockBits(data)
            End Try
        End Function

        ''' <summary>Writes PDF objects with their offsets and the cross-reference table.</summary>
        Private Class PdfWriter
            Private ReadOnly out As Stream
            Private ReadOnly offsets As New List(Of Long)
            Private ReadOnly pending As New Dictionary(Of Integer, Byte())
            Private ReadOnly start As Long
            Public Sub New(s As Stream)
                out = s
                start = s.Position
                Write("%PDF-1.4" & vbLf & "%" & ChrW(226) & ChrW(227) & ChrW(207) & ChrW(211) & vbLf)
            End Sub
            Private Sub Write(s As String)
                Dim b = Encoding.GetEncoding(28591).GetBytes(s)
                out.Write(b, 0, b.Length)
            End Sub
            Public Sub Reserve(count As Integer)
                For i = 1 To count
                    offsets.Add(-1)
                Next
            End Sub
            Public Function AddObject(body As String) As Integer
                offsets.Add(out.Position - start)
                Dim id = offsets.Count
                Write(id & " 0 obj" & vbLf & body & vbLf & "endobj" & vbLf)
                Return id
            End Function
            Public Function AddStream(dict As String, data As Byte(), Optional compress As Boolean = True) As Integer
                Dim z = If(compress, Zlib(data), data)
                offsets.Add(out.Position - start)
                Dim id = offsets.Count
                Write(id & " 0 obj" & vbLf & "<< " & dict & " /Filter /FlateDecode /Length " & z.Length & " >>" & vbLf & "stream" & vbLf)
                out.Write(z, 0, z.Length)
                Write(vbLf & "endstream" & vbLf & "endobj" & vbLf)
                Return id
            End Function
            Public Sub SetStream(id As Integer, data As Byte())
                Dim z = Zlib(data)
                offsets(id - 1) = out.Position - start
                Write(id & " 0 obj" & vbLf & "<< /Filter /FlateDecode /Length " & z.Length & " >>" & vbLf & "stream" & vbLf)
                out.Write(z, 0, z.Length)
                Write(vbLf & "endstream" & vbLf & "endobj" & vbLf)
            End Sub
            Public Sub SetObject(id As Integer, body As String)
                offsets(id - 1) = out.Position - start
                Write(id & " 0 obj" & vbLf & body & vbLf & "endobj" & vbLf)
            End Sub
            Public Sub Finish(rootId As Integer)
                Dim xref = out.Position - start
                Dim sb As New StringBuilder()
                sb.Append("xref" & vbLf & "0 " & (offsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o In offsets
                    sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                sb.Append("trailer" & vbLf & "<< /Size " & (offsets.Count + 1) & " /Root " & rootId & " 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
                Write(sb.ToString())
                out.Flush()
            End Sub
            Private Shared Function Zlib(data As Byte()) As Byte()
                Using ms As New MemoryStream()
                    ms.WriteByte(&H78) : ms.WriteByte(&H9C)
                    Using d As New Compression.DeflateStream(ms, Compression.CompressionMode.Compress, True)
                        d.Write(data, 0, data.Length)
                    End Using
                    ' Adler-32, reducing modulo 65521 once per 5552 bytes.
                    Dim a As UInteger = 1, b As UInteger = 0
                    Dim i = 0
                    While i < data.Length
                        Dim n = Math.Min(5552, data.Length - i)
                        For j = i To i + n - 1
                            a += data(j)
                            b += a
                        Next
                        a = a Mod 65521UI
                        b = b Mod 65521UI
                        i += n
                    End While
                    Dim adler = (b << 16) Or a
                    ms.WriteByte(CByte(adler >> 24)) : ms.WriteByte(CByte((adler >> 16) And 255)) : ms.WriteByte(CByte((adler >> 8) And 255)) : ms.WriteByte(CByte(adler And 255))
                    Return ms.ToArray()
                End Using
            End Function
        End Class

        ' ---------------- Excel ----------------
        Public Sub WriteXlsx(rep As XtraReport, path As String, options As ExportOptionsBase)
            If File.Exists(path) Then File.Delete(path)
            Using pkg As New ExcelPackage(New FileInfo(path))
                FillSheet(rep, pkg, options)
                pkg.Save()
            End Using
        End Sub
        Public Sub WriteXlsx(rep As XtraReport, stream As Stream, options As ExportOptionsBase)
            Using pkg As New ExcelPackage()
                FillSheet(rep, pkg, options)
                pkg.SaveAs(stream)
            End Using
        End Sub

        ''' <summary>Puts every text box of every page (pages one below the other) on a grid made from all box edges.</summary>
        Private Sub FillSheet(rep As XtraReport, pkg As ExcelPackage, options As ExportOptionsBase)
            Dim ws = pkg.Workbook.Worksheets.Add(If(String.IsNullOrEmpty(options?.SheetName), "Sheet", options.SheetName))
            ws.View.ShowGridLines = options IsNot Nothing AndAlso options.ShowGridLines
            Dim boxes As New List(Of Tuple(Of Brick, RectangleF, String))
            Dim offset As Single = 0
            ' As one sheet: page headers and top margins only from the first page, footers only from the last.
            Dim lastPage = rep.Pages.Count - 1
            For i = 0 To lastPage
                Dim p = rep.Pages(i)
                Dim nums = rep.PageNumbers(i)
                Dim k = 100.0F / p.Dpi
                Dim kept = p.Bricks.Where(Function(b)
                                              If b.Kind <> BrickKind.Text AndAlso b.Kind <> BrickKind.Frame Then Return False
                                              Dim c = TryCast(b.Source, XRControl)
                                              Dim band = If(c Is Nothing, Nothing, c.Band)
                                              If band Is Nothing Then Return True
                                              Select Case band.BandKind
                                                  Case BandKind.PageHeader, BandKind.TopMargin : Return i = 0
                                                  Case BandKind.PageFooter, BandKind.BottomMargin : Return i = lastPage
                                              End Select
                                              Return True
                                          End Function).ToList()
                If kept.Count = 0 Then Continue For
                Dim top = kept.Min(Function(b) b.Rect.Top)
                For Each b In kept
                    Dim r As New RectangleF(CSng(Math.Round(b.Rect.X * k)), CSng(Math.Round((b.Rect.Y - top) * k + offset)), CSng(Math.Round(b.Rect.Width * k)), CSng(Math.Round(b.Rect.Height * k)))
                    If r.Width < 1 OrElse r.Height < 1 Then Continue For
                    boxes.Add(Tuple.Create(b, r, PagePainter.BrickText(b, nums(0), nums(1))))
                Next
                offset += CSng(Math.Round((kept.Max(Function(b) b.Rect.Bottom) - top) * k))
            Next
            If boxes.Count = 0 Then Return
            Dim xs As List(Of Single) = Nothing, ys As List(Of Single) = Nothing
            Dim colOf = GridLines(boxes.SelectMany(Function(t) {t.Item2.Left, t.Item2.Right}), xs)
            Dim rowOf = GridLines(boxes.SelectMany(Function(t) {t.Item2.Top, t.Item2.Bottom}), ys)
            For c = 0 To xs.Count - 2
                ws.Column(c + 1).Width = Math.Max(0.5, (xs(c + 1) - xs(c)) / 100.0 * 96 / 7)
            Next
            For r = 0 To ys.Count - 2
                ws.Row(r + 1).Height = Math.Max(1, (ys(r + 1) - ys(r)) / 100.0 * 72)
            Next
            Dim used As New HashSet(Of Long)
            For Each t In boxes
                Dim b = t.Item1
                Dim c1 = colOf(t.Item2.Left), c2 = colOf(t.Item2.Right) - 1, r1 = rowOf(t.Item2.Top), r2 = rowOf(t.Item2.Bottom) - 1
                If c2 < c1 OrElse r2 < r1 Then Continue For
                Dim rng = ws.Cells(r1, c1, r2, c2)
                Dim free = True
                For rr = r1 To r2
                    For cc = c1 To c2
                        If used.Contains(CLng(rr) * 100000 + cc) Then free = False
                    Next
                Next
                If b.Kind = BrickKind.Text AndAlso free Then
                    For rr = r1 To r2
                        For cc = c1 To c2
                            used.Add(CLng(rr) * 100000 + cc)
                        Next
                    Next
                    If r2 > r1 OrElse c2 > c1 Then rng.Merge = True
                    Dim cell = ws.Cells(r1, c1)
                    Dim d As Double
                    ' Value mode here reparses the printed text with the current culture and keeps
                    ' any text that starts with "0" as a string; the DevExpress Value mode instead
                    ' exports the control's underlying value with its own type and turns its
                    ' format string into an Excel number format.
                    If (options Is Nothing OrElse options.TextExportMode = TextExportMode.Value) AndAlso t.Item3.Length > 0 AndAlso Not t.Item3.StartsWith("0") AndAlso
                        Double.TryParse(t.Item3, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, d) Then
                        cell.Value = d
                    Else
                        cell.Value = t.Item3
                    End If
                    If b.Font IsNot Nothing Then
                        rng.Style.Font.Name = b.Font.Name
                        rng.Style.Font.Size = b.Font.SizeInPoints
                        rng.Style.Font.Bold = b.Font.Bold
                        rng.Style.Font.Italic = b.Font.Italic
                    End If
                    Dim a = b.Alignment.ToString()
                    rng.Style.HorizontalAlignment = If(a.EndsWith("Center"), Style.ExcelHorizontalAlignment.Center, If(a.EndsWith("Right"), Style.ExcelHorizontalAlignment.Right, Style.ExcelHorizontalAlignment.Left))
                    rng.Style.VerticalAlignment = If(a.StartsWith("Middle"), Style.ExcelVerticalAlignment.Center, If(a.StartsWith("Bottom"), Style.ExcelVerticalAlignment.Bottom, Style.ExcelVerticalAlignment.Top))
                    rng.Style.WrapText = b.WordWrap
                    If b.BackColor.A > 0 AndAlso b.BackColor.ToArgb() <> Color.White.ToArgb() Then
                        rng.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        rng.Style.Fill.BackgroundColor.SetColor(b.BackColor)
                    End If
                End If
                If b.Borders <> BorderSide.None Then
                    If (b.Borders And BorderSide.Left) <> 0 Then ws.Cells(r1, c1, r2, c1).Style.Border.Left.Style = Style.ExcelBorderStyle.Thin
                    If (b.Borders And BorderSide.Right) <> 0 Then ws.Cells(r1, c2, r2, c2).Style.Border.Right.Style = Style.ExcelBorderStyle.Thin
                    If (b.Borders And BorderSide.Top) <> 0 Then ws.Cells(r1, c1, r1, c2).Style.Border.Top.Style = Style.ExcelBorderStyle.Thin
                    If (b.Borders And BorderSide.Bottom) <> 0 Then ws.Cells(r2, c1, r2, c2).Style.Border.Bottom.Style = Style.ExcelBorderStyle.Thin
                End If
            Next
        End Sub

        ''' <summary>Grid lines from box edges; edges closer than 3 hundredths of an inch share a line. Maps each edge to its line (1-based).</summary>
        Private Function GridLines(edges As IEnumerable(Of Single), ByRef lines As List(Of Single)) As Dictionary(Of Single, Integer)
            lines = New List(Of Single)
            Dim map As New Dictionary(Of Single, Integer)
            For Each v In edges.Distinct().OrderBy(Function(e) e)
                If lines.Count = 0 OrElse v - lines(lines.Count - 1) >= 3 Then lines.Add(v)
                map(v) = lines.Count
            Next
            Return map
        End Function

        ' ---------------- picture ----------------
        ''' <summary>All pages, one below the other, on one picture.</summary>
        Public Function RenderAll(rep As XtraReport, resolution As Single) As Bitmap
            Dim imgs As New List(Of Bitmap)
            For i = 0 To rep.Pages.Count - 1
                Dim nums = rep.PageNumbers(i)
                imgs.Add(PagePainter.RenderPage(rep.Pages(i), nums(0), nums(1), resolution))
            Next
            Dim res As New Bitmap(Math.Max(1, imgs.Select(Function(b) b.Width).DefaultIfEmpty(1).Max()), Math.Max(1, imgs.Sum(Function(b) b.Height)))
            Using g = Graphics.FromImage(res)
                g.Clear(Color.White)
                Dim y = 0
                For Each b In imgs
                    g.DrawImageUnscaled(b, 0, y)
                    y += b.Height
                    b.Dispose()
                Next
            End Using
            Return res
        End Function
    End Module
End Namespace
