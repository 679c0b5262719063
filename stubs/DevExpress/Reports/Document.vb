' Stand-in for DevExpress.XtraPrinting's document: PrintingSystem, Page, PageList and the bricks a page is made of
' (text boxes, lines, frames, pictures), with the painter that the preview, printing and exports share.
Imports System.Drawing.Drawing2D

Namespace DevExpress.XtraPrinting
    Public Enum BrickKind
        Text
        Line
        Frame
        Picture
    End Enum

    ''' <summary>One printed element of a page, in the page's report units.</summary>
    Public Class Brick
        Public Kind As BrickKind = BrickKind.Text
        Public Rect As RectangleF
        Public Text As String = ""
        Public Font As Font
        Public ForeColor As Color = Color.Black
        Public BackColor As Color = Color.Transparent
        Public Borders As BorderSide
        Public BorderColor As Color = Color.Black
        Public BorderWidth As Single = 1
        Public Alignment As TextAlignment = TextAlignment.TopLeft
        Public Padding As RectangleF ' Left, Top, and Width = right, Height = bottom padding
        Public WordWrap As Boolean = True
        Public Angle As Single
        Public Image As Image
        Public LineWidth As Single = 1
        Public LineVertical As Boolean
        Public PageInfo As PageInfo = PageInfo.None
        Public PageInfoFormat As String = ""
        Friend Source As Object
        Friend MergeKey As Object
        Public Function Clone() As Brick
            Return CType(MemberwiseClone(), Brick)
        End Function
        Public Function Offset(dx As Single, dy As Single) As Brick
            Dim b = Clone()
            b.Rect.Offset(dx, dy)
            Return b
        End Function
    End Class

    ''' <summary>A built page: its size and margins in report units (Dpi per inch) and its bricks.</summary>
    Public Class Page
        Public Property PageSize As SizeF
        Public Property Dpi As Single = 100
        Public Property Landscape As Boolean
        Public Property Margins As System.Drawing.Printing.Margins
        Public ReadOnly Property Bricks As New List(Of Brick)
        Public Property Number As Integer
        Public Property Total As Integer
        Public ReadOnly Property Index As Integer
            Get
                Return Number - 1
            End Get
        End Property
    End Class

    Public Class PageList
        Inherits System.Collections.ObjectModel.Collection(Of Page)
        Public Sub AddRange(pages As IEnumerable(Of Page))
            For Each p In pages.ToList()
                Add(p)
            Next
        End Sub
        Public Sub AddRange(pages As Page())
            AddRange(CType(pages, IEnumerable(Of Page)))
        End Sub
        Public Function First() As Page
            Return If(Count > 0, Me(0), Nothing)
        End Function
        Public Function Last() As Page
            Return If(Count > 0, Me(Count - 1), Nothing)
        End Function
    End Class

    ''' <summary>The document of a report: its pages and the page numbering rule.</summary>
    Public Class PrintingSystem
        Implements IDisposable
        Public Property ContinuousPageNumbering As Boolean = True
        Public ReadOnly Property Pages As New PageList()
        Public ReadOnly Property ExportOptions As New ExportOptions()
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Draws pages on a Graphics; the preview, printing and the exports all use it.</summary>
    Public NotInheritable Class PagePainter
        Private Sub New()
        End Sub
        ''' <summary>Draws a page so that one report unit is scale device units, starting at origin.</summary>
        Public Shared Sub DrawPage(g As Graphics, page As Page, number As Integer, total As Integer, scale As Single, origin As PointF)
            Dim state = g.Save()
            g.TranslateTransform(origin.X, origin.Y)
            g.ScaleTransform(scale, scale)
            g.SmoothingMode = SmoothingMode.None
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            For Each b In page.Bricks
                Try
                    DrawBrick(g, b, page.Dpi, scale, number, total)
                Catch
                End Try
            Next
            g.Restore(state)
        End Sub

        Public Shared Function BrickText(b As Brick, number As Integer, total As Integer) As String
            If b.PageInfo = PageInfo.None Then Return If(b.Text, "")
            Dim fmt = b.PageInfoFormat
            Select Case b.PageInfo
                Case PageInfo.Number, PageInfo.RomLowNumber, PageInfo.RomHiNumber
                    Return String.Format(If(String.IsNullOrEmpty(fmt), "{0}", fmt), number, total)
                Case PageInfo.NumberOfTotal
                    Return String.Format(If(String.IsNullOrEmpty(fmt), "{0} / {1}", fmt), number, total)
                Case PageInfo.Total
                    Return String.Format(If(String.IsNullOrEmpty(fmt), "{0}", fmt), total)
                Case PageInfo.DateTime
                    Return String.Format(If(String.IsNullOrEmpty(fmt), "{0:d}", fmt), Date.Now)
                Case PageInfo.UserName
                    Return Environment.UserName
            End Select
            Return b.Text
        End Function

        Private Shared ReadOnly fontCache As New Dictionary(Of String, Font)
        ''' <summary>The brick's font sized in report units, so that it scales with the drawing.</summary>
        Friend Shared Function WorldFont(f As Font, dpi As Single) As Font
            If f Is Nothing Then f = New Font("Times New Roman", 9.75F)
            Dim key = f.Name & "|" & f.SizeInPoints & "|" & CInt(f.Style) & "|" & dpi
            Dim res As Font = Nothing
            SyncLock fontCache
                If Not fontCache.TryGetValue(key, res) Then
                    res = New Font(f.FontFamily, f.SizeInPoints * dpi / 72.0F, f.Style, GraphicsUnit.World)
                    fontCache(key) = res
                End If
            End SyncLock
            Return res
        End Function

        Friend Shared Function MakeFormat(a As TextAlignment, wrap As Boolean) As StringFormat
            Dim sf As New StringFormat(StringFormat.GenericTypographic)
            ' Set whole, not from GenericTypographic's: that format is one for the whole process, and Mono's DateTimePicker sets its NoWrap.
            sf.FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.MeasureTrailingSpaces Or If(wrap, CType(0, StringFormatFlags), StringFormatFlags.NoWrap)
            sf.Trimming = StringTrimming.None
            Dim name = a.ToString()
            sf.LineAlignment = If(name.StartsWith("Top"), StringAlignment.Near, If(name.StartsWith("Middle"), StringAlignment.Center, StringAlignment.Far))
            sf.Alignment = If(name.EndsWith("Left") OrElse name.EndsWith("Justify"), StringAlignment.Near, If(name.EndsWith("Center"), StringAlignment.Center, StringAlignment.Far))
            Return sf
        End Function

        Private Shared Sub DrawBrick(g As Graphics, b As Brick, dpi As Single, scale As Single, number As Integer, total As Integer)
            Dim r = b.Rect
            Select Case b.Kind
                Case BrickKind.Line
                    Using pen As New Pen(b.ForeColor, Math.Max(b.LineWidth * dpi / 96.0F, 0.5F))
                        If b.LineVertical Then
                            g.DrawLine(pen, r.X + r.Width / 2, r.Top, r.X + r.Width / 2, r.Bottom)
                        Else
                            g.DrawLine(pen, r.Left, r.Y + r.Height / 2, r.Right, r.Y + r.Height / 2)
                        End If
                    End Using
                    Return
                Case BrickKind.Picture
                    If b.Image IsNot Nothing Then g.DrawImage(b.Image, r)
            End Select
            If b.BackColor.A > 0 Then
                Using br As New SolidBrush(b.BackColor)
                    g.FillRectangle(br, r)
                End Using
            End If
            If b.Kind = BrickKind.Text Then
                Dim text = BrickText(b, number, total)
                If text.Length > 0 Then
                    Dim inner As New RectangleF(r.X + b.Padding.Left, r.Y + b.Padding.Top,
                        Math.Max(1, r.Width - b.Padding.Left - b.Padding.Width), Math.Max(1, r.Height - b.Padding.Top - b.Padding.Height))
                    Using sf = MakeFormat(b.Alignment, b.WordWrap), br As New SolidBrush(b.ForeColor)
                        If b.Angle <> 0 Then
                            Dim st = g.Save()
                            g.TranslateTransform(inner.X + inner.Width / 2, inner.Y + inner.Height / 2)
                            g.RotateTransform(-b.Angle)
                            Dim sideways = Math.Abs(b.Angle Mod 180) = 90
                            Dim w = If(sideways, inner.Height, inner.Width)
                            Dim h = If(sideways, inner.Width, inner.Height)
                            g.DrawString(text, WorldFont(b.Font, dpi), br, New RectangleF(-w / 2, -h / 2, w, h), sf)
                            g.Restore(st)
                        Else
                            Dim font = WorldFont(b.Font, dpi)
                            Dim lines, drawn As Integer
                            Dim fits = TextHeight(Nothing, text, font, inner.Width, sf, lines) <= inner.Height
                            ' A border narrower than a pixel (at a zoom below 1) is drawn a pixel wide, and GDI+ rounds the glyphs of a
                            ' small text up by a pixel: the text keeps two pixels below a top border, which its first line would run into.
                            ' A wider one is drawn across the box's top edge: a top-aligned text starts a border's width lower (in the
                            ' room the report grows a row by), where a stacked accent stays clear of it.
                            If (b.Borders And BorderSide.Top) <> 0 AndAlso b.BorderWidth * dpi / 96.0F * scale < 0.99F Then
                                inner.Y += 2 / scale
                                inner.Height = Math.Max(1, inner.Height - 2 / scale)
                            ElseIf (b.Borders And BorderSide.Top) <> 0 AndAlso sf.LineAlignment = StringAlignment.Near Then
                                inner.Y += b.BorderWidth * dpi / 96.0F
                            End If
                            ' GDI+ rounds each glyph to device pixels, so a text's width does not scale with the drawing: a text
                            ' is drawn in its lines of report units (where its row was measured), a little smaller where one of them
                            ' would not fit the width here or, where the text fits its box in report units, it would not fit it here.
                            If b.WordWrap AndAlso lines > 1 Then text = String.Join(vbLf, ReportLines(text, font, inner.Width))
                            For k = 0.98F To 0.6F Step -0.02F
                                Dim height = TextHeight(g, text, font, inner.Width, sf, drawn)
                                If drawn <= lines AndAlso (height <= inner.Height OrElse Not fits) Then Exit For
                                font = WorldFont(b.Font, dpi * k)
                            Next
                            ' A text that fits its box is not clipped to it: GDI+ draws the top of a first line above the box where it
                            ' rounds the glyphs up at a small zoom or takes a stacked accent from a fallback font.
                            Dim size = g.MeasureString(text, font, New SizeF(inner.Width, 100000), sf)
                            If size.Width <= inner.Width AndAlso size.Height <= inner.Height Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoClip
                            g.DrawString(text, font, br, inner, sf)
                        End If
                    End Using
                End If
            End If
            If b.Borders <> BorderSide.None Then
                Using pen As New Pen(b.BorderColor, Math.Max(b.BorderWidth * dpi / 96.0F, 0.5F))
                    If (b.Borders And BorderSide.Left) <> 0 Then g.DrawLine(pen, r.Left, r.Top, r.Left, r.Bottom)
                    If (b.Borders And BorderSide.Top) <> 0 Then g.DrawLine(pen, r.Left, r.Top, r.Right, r.Top)
                    If (b.Borders And BorderSide.Right) <> 0 Then g.DrawLine(pen, r.Right, r.Top, r.Right, r.Bottom)
                    If (b.Borders And BorderSide.Bottom) <> 0 Then g.DrawLine(pen, r.Left, r.Bottom, r.Right, r.Bottom)
                End Using
            End If
        End Sub

        Private Shared ReadOnly measureBmp As New Bitmap(1, 1)
        ''' <summary>The height a text takes at a width (and the number of its lines) on g or, when g is Nothing, in report units as
        ''' the report builder measures it.</summary>
        Friend Shared Function TextHeight(g As Graphics, text As String, font As Font, width As Single, sf As StringFormat, Optional ByRef lines As Integer = 0) As Single
            Dim fitted As Integer
            If g IsNot Nothing Then Return g.MeasureString(text, font, New SizeF(width, 100000), sf, fitted, lines).Height
            SyncLock measureBmp
                Using mg = Graphics.FromImage(measureBmp)
                    mg.PageUnit = GraphicsUnit.Pixel
                    Return mg.MeasureString(text, font, New SizeF(width, 100000), sf, fitted, lines).Height
                End Using
            End SyncLock
        End Function

        ''' <summary>The lines a text breaks into at a width in report units (measured left aligned: centred, GDI+ miscounts the
        ''' characters of a first line about as wide as the box).</summary>
        Private Shared Function ReportLines(text As String, font As Font, width As Single) As IEnumerable(Of String)
            Dim res As New List(Of String), fitted, lines As Integer
            SyncLock measureBmp
                Using mg = Graphics.FromImage(measureBmp), sf = MakeFormat(TextAlignment.TopLeft, True)
                    mg.PageUnit = GraphicsUnit.Pixel
                    While text.Length > 0
                        mg.MeasureString(text, font, New SizeF(width, 1), sf, fitted, lines)
                        Dim line = text.Substring(0, Math.Max(1, fitted))
                        text = text.Substring(line.Length)
                        ' A line broken at a space does not count the space, as the last line and one that ends in a line break do;
                        ' Mono's measure ends the line before that space, which is dropped, not left to begin the next line.
                        res.Add(If(line.EndsWith(vbLf) OrElse text.Length = 0, line, line.TrimEnd(" "c)).TrimEnd(ControlChars.Cr, ControlChars.Lf))
                        If Not line.EndsWith(vbLf) Then text = text.TrimStart(" "c)
                    End While
                End Using
            End SyncLock
            Return res
        End Function

        ''' <summary>A page drawn on a white bitmap at the given resolution.</summary>
        Public Shared Function RenderPage(page As Page, number As Integer, total As Integer, resolution As Single) As Bitmap
            Dim scale = resolution / page.Dpi
            Dim bmp As New Bitmap(Math.Max(1, CInt(page.PageSize.Width * scale)), Math.Max(1, CInt(page.PageSize.Height * scale)), Imaging.PixelFormat.Format24bppRgb)
            bmp.SetResolution(resolution, resolution)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.PageUnit = GraphicsUnit.Pixel
                DrawPage(g, page, number, total, scale, PointF.Empty)
            End Using
            Return bmp
        End Function
    End Class
End Namespace
