' Stand-in for the DevExpress report exports: a PDF (each page as a picture with its text under it), an Excel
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
            ' Objects 1, 2 and 3 are the catalog, the page tree and the font; pages follow.
            pdf.Reserve(3)
            For i = 0 To n - 1
                Dim p = rep.Pages(i)
                Dim nums = rep.PageNumbers(i)
                Dim w = p.PageSize.Width / p.Dpi * 72, h = p.PageSize.Height / p.Dpi * 72
                Dim imgId As Integer
                Using bmp = PagePainter.RenderPage(p, nums(0), nums(1), Resolution)
                    Dim rgb = ToRgb(bmp)
                    imgId = pdf.AddStream(String.Format("/Type /XObject /Subtype /Image /Width {0} /Height {1} /ColorSpace /DeviceRGB /BitsPerComponent 8", bmp.Width, bmp.Height), rgb)
                End Using
                Dim sb As New StringBuilder()
                sb.AppendFormat(Globalization.CultureInfo.InvariantCulture, "q {0:0.##} 0 0 {1:0.##} 0 0 cm /Im1 Do Q" & vbLf, w, h)
                ' The text, invisible (render mode 3), over the picture so that it can be found and copied.
                For Each b In p.Bricks.Where(Function(x) x.Kind = BrickKind.Text)
                    Dim t = PdfText(PagePainter.BrickText(b, nums(0), nums(1)))
                    If t.Trim() = "" Then Continue For
                    Dim size = If(b.Font Is Nothing, 9.75F, b.Font.SizeInPoints)
                    Dim x = (b.Rect.X + b.Padding.Left) / p.Dpi * 72, y = h - (b.Rect.Y + b.Padding.Top) / p.Dpi * 72 - size
                    sb.AppendFormat(Globalization.CultureInfo.InvariantCulture, "BT 3 Tr /F1 {0:0.##} Tf {1:0.##} {2:0.##} Td ({3}) Tj ET" & vbLf, size, x, y, t)
                Next
                Dim contentId = pdf.AddStream("", Encoding.GetEncoding(1252).GetBytes(sb.ToString()))
                pageIds.Add(pdf.AddObject(String.Format(Globalization.CultureInfo.InvariantCulture,
                    "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0:0.##} {1:0.##}] /Resources << /Font << /F1 3 0 R >> /XObject << /Im1 {2} 0 R >> >> /Contents {3} 0 R >>",
                    w, h, imgId, contentId)))
            Next
            pdf.SetObject(1, "<< /Type /Catalog /Pages 2 0 R >>")
            pdf.SetObject(2, "<< /Type /Pages /Kids [" & String.Join(" ", pageIds.Select(Function(id) id & " 0 R")) & "] /Count " & n & " >>")
            pdf.SetObject(3, "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            pdf.Finish(1)
        End Sub

        ''' <summary>Text for a PDF string in WinAnsi: accents that WinAnsi lacks are dropped, ( ) \ escaped.</summary>
        Private Function PdfText(s As String) As String
            Dim sb As New StringBuilder()
            For Each ch In s.Normalize(NormalizationForm.FormD)
                If Globalization.CharUnicodeInfo.GetUnicodeCategory(ch) = Globalization.UnicodeCategory.NonSpacingMark Then Continue For
                Dim c = ch
                If c = "đ"c Then c = "d"c
                If c = "Đ"c Then c = "D"c
                If c = vbCr OrElse c = vbLf OrElse c = vbTab Then c = " "c
                If AscW(c) > 255 Then c = "?"c
                If c = "("c OrElse c = ")"c OrElse c = "\"c Then sb.Append("\"c)
                sb.Append(c)
            Next
            Return sb.ToString()
        End Function

        Private Function ToRgb(bmp As Bitmap) As Byte()
            Dim r As New Rectangle(0, 0, bmp.Width, bmp.Height)
            Dim data = bmp.LockBits(r, System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Try
                Dim row(data.Stride - 1) As Byte
                Dim res(bmp.Width * bmp.Height * 3 - 1) As Byte
                For yy = 0 To bmp.Height - 1
                    Runtime.InteropServices.Marshal.Copy(data.Scan0 + yy * data.Stride, row, 0, data.Stride)
                    Dim o = yy * bmp.Width * 3
                    For xx = 0 To bmp.Width - 1
                        res(o + xx * 3) = row(xx * 3 + 2)
                        res(o + xx * 3 + 1) = row(xx * 3 + 1)
                        res(o + xx * 3 + 2) = row(xx * 3)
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
            Public Function AddStream(dict As String, data As Byte()) As Integer
                Dim z = Zlib(data)
                offsets.Add(out.Position - start)
                Dim id = offsets.Count
                Write(id & " 0 obj" & vbLf & "<< " & dict & " /Filter /FlateDecode /Length " & z.Length & " >>" & vbLf & "stream" & vbLf)
                out.Write(z, 0, z.Length)
                Write(vbLf & "endstream" & vbLf & "endobj" & vbLf)
                Return id
            End Function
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
                    Dim a As UInteger = 1, b As UInteger = 0
                    For Each x In data
                        a = (a + x) Mod 65521UI
                        b = (b + a) Mod 65521UI
                    Next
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
            Dim dpi As Single = 100
            For i = 0 To rep.Pages.Count - 1
                Dim p = rep.Pages(i)
                Dim nums = rep.PageNumbers(i)
                dpi = p.Dpi
                Dim k = 100.0F / p.Dpi
                For Each b In p.Bricks
                    If b.Kind <> BrickKind.Text AndAlso b.Kind <> BrickKind.Frame Then Continue For
                    Dim r As New RectangleF(CSng(Math.Round(b.Rect.X * k)), CSng(Math.Round(b.Rect.Y * k + offset)), CSng(Math.Round(b.Rect.Width * k)), CSng(Math.Round(b.Rect.Height * k)))
                    If r.Width < 1 OrElse r.Height < 1 Then Continue For
                    boxes.Add(Tuple.Create(b, r, PagePainter.BrickText(b, nums(0), nums(1))))
                Next
                offset += CSng(Math.Round(p.PageSize.Height * k))
            Next
            If boxes.Count = 0 Then Return
            Dim xs = boxes.SelectMany(Function(t) {t.Item2.Left, t.Item2.Right}).Distinct().OrderBy(Function(v) v).ToList()
            Dim ys = boxes.SelectMany(Function(t) {t.Item2.Top, t.Item2.Bottom}).Distinct().OrderBy(Function(v) v).ToList()
            Dim colOf = xs.Select(Function(v, i) New With {v, i}).ToDictionary(Function(a) a.v, Function(a) a.i + 1)
            Dim rowOf = ys.Select(Function(v, i) New With {v, i}).ToDictionary(Function(a) a.v, Function(a) a.i + 1)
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
