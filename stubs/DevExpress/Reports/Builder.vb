' Stand-in for the DevExpress report engine (continued): prints controls into bricks and bands into pages.
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI
    Friend Class DocumentBuilder
        Private ReadOnly root As XtraReport
        Public ReadOnly Pages As New List(Of Page)

        Public Sub New(report As XtraReport)
            root = report
        End Sub

        ' ---------------- document ----------------
        Public Sub Build()
            Dim pager As New Paginator(Me, root)
            Dim run = NewRun(root, Nothing, pager)
            pager.PageRun = run
            pager.StartPage()
            RunBody(run, pager)
            pager.Finish()
            Pages.AddRange(pager.Pages)
        End Sub

        Friend Function NewRun(rep As XtraReportBase, parent As ReportRun, sink As DocumentSink) As ReportRun
            Dim run As New ReportRun With {.Report = rep, .Parent = parent, .Sink = sink}
            run.Rows = ReportData.GetRows(rep)
            If Not String.IsNullOrEmpty(rep.FilterString) Then
                Dim f = ExprCompiler.Compile(rep.FilterString)
                run.Rows = run.Rows.Where(Function(r)
                                              Try
                                                  Return ExprCompiler.Truth(f(New RunContext(run, r, SummaryRunning.None)))
                                              Catch ex As InvalidCastException
                                                  Return False
                                              End Try
                                          End Function).ToList()
            End If
            ' A detail report of a related table prints the child rows of the parent's current row.
            If parent IsNot Nothing AndAlso TypeOf rep Is DetailReportBand AndAlso TypeOf parent.CurrentRow Is DataRowView AndAlso rep.DataMember.Contains(".") Then
                Dim rel = rep.DataMember.Substring(rep.DataMember.LastIndexOf("."c) + 1)
                Dim prow = CType(parent.CurrentRow, DataRowView)
                If prow.Row.Table.ChildRelations.Contains(rel) Then
                    run.Rows = prow.CreateChildView(rel).Cast(Of Object)().ToList()
                End If
            End If
            rep.CurrentRun = run
            Return run
        End Function

        ''' <summary>Prints a report's header, groups, detail rows and footer into a sink.</summary>
        Friend Sub RunBody(run As ReportRun, sink As DocumentSink)
            Dim rep = run.Report
            Dim headers = rep.Bands.OfType(Of GroupHeaderBand)().OrderByDescending(Function(g) g.Level).ToList()
            Dim footers = rep.Bands.OfType(Of GroupFooterBand)().ToList()
            Dim detail = rep.Bands.OfType(Of DetailBand)().FirstOrDefault()
            Dim details = rep.Bands.OfType(Of DetailReportBand)().OrderBy(Function(d) d.Level).ToList()
            ' Sort by the group fields, outer groups first, then by the detail's sort fields (stable).
            Dim keys As New List(Of GroupField)
            For Each h In headers
                keys.AddRange(h.GroupFields)
            Next
            If detail IsNot Nothing Then keys.AddRange(detail.SortFields)
            If keys.Any(Function(k) k.SortOrder <> XRColumnSortOrder.None) Then
                Dim idx = Enumerable.Range(0, run.Rows.Count).ToList()
                Dim rows = run.Rows
                idx.Sort(Function(a, b)
                             For Each k In keys
                                 If k.SortOrder = XRColumnSortOrder.None Then Continue For
                                 Dim c = ExprCompiler.Compare(run.FieldValue(rows(a), k.FieldName), run.FieldValue(rows(b), k.FieldName))
                                 If c <> 0 Then Return If(k.SortOrder = XRColumnSortOrder.Descending, -c, c)
                             Next
                             Return a.CompareTo(b)
                         End Function)
                run.Rows = idx.Select(Function(i) rows(i)).ToList()
            End If
            Dim n = run.Rows.Count
            run.InnerLevel = If(headers.Count > 0, headers.Last().Level, -1)
            run.Index = If(n > 0, 0, -1)
            run.GroupRanges.Clear()
            For Each h In headers
                run.GroupRanges(h.Level) = {0, n - 1}
            Next
            PlaceBand(rep.Bands.OfType(Of ReportHeaderBand)().FirstOrDefault(), run, sink)
            If run.Parent Is Nothing Then sink.ReportHeaderDone()
            Dim groupKey = Function(i As Integer, g As Integer) String.Join(ChrW(1), headers(g).GroupFields.Select(Function(f) ExprCompiler.Str(run.FieldValue(run.Rows(i), f.FieldName))))
            Dim rowsToPrint = If(n = 0 AndAlso rep.DataSource Is Nothing, 1, n)
            For i = 0 To rowsToPrint - 1
                run.Index = If(n = 0, -1, i)
                Dim changed = headers.Count
                If n > 0 Then
                    For g = 0 To headers.Count - 1
                        If i = 0 OrElse groupKey(i, g) <> groupKey(i - 1, g) Then changed = g : Exit For
                    Next
                ElseIf i = 0 Then
                    changed = 0
                End If
                If i > 0 Then
                    run.Index = i - 1
                    For g = headers.Count - 1 To changed Step -1
                        PlaceGroupFooter(footers, headers(g).Level, run, sink)
                    Next
                    run.Index = i
                End If
                For g = changed To headers.Count - 1
                    Dim last = i
                    If n > 0 Then
                        While last + 1 < n AndAlso Enumerable.Range(0, g + 1).All(Function(k) groupKey(last + 1, k) = groupKey(i, k))
                            last += 1
                        End While
                    End If
                    run.GroupRanges(headers(g).Level) = {i, last}
                    run.BandLevel = headers(g).Level
                    PlaceBand(headers(g), run, sink)
                Next
                PlaceBand(detail, run, sink)
                For Each d In details
                    Dim child = NewRun(d, run, sink)
                    RunBody(child, sink)
                    rep.CurrentRun = run
                Next
            Next
            run.Index = If(n > 0, n - 1, -1)
            For g = headers.Count - 1 To 0 Step -1
                PlaceGroupFooter(footers, headers(g).Level, run, sink)
            Next
            ' a group footer with no group header of its level prints once, after the last row
            For Each f In footers.Where(Function(x) Not headers.Any(Function(h) h.Level = x.Level))
                PlaceGroupFooter(footers, f.Level, run, sink)
            Next
            PlaceBand(rep.Bands.OfType(Of ReportFooterBand)().FirstOrDefault(), run, sink)
        End Sub

        Private Sub PlaceGroupFooter(footers As List(Of GroupFooterBand), level As Integer, run As ReportRun, sink As DocumentSink)
            Dim f = footers.FirstOrDefault(Function(x) x.Level = level)
            If f Is Nothing Then Return
            run.BandLevel = level
            PlaceBand(f, run, sink)
        End Sub

        Private Sub PlaceBand(band As Band, run As ReportRun, sink As DocumentSink)
            If band Is Nothing Then Return
            Dim o = RenderBand(band, run)
            If o Is Nothing Then Return
            If band.PageBreak = PageBreak.BeforeBand OrElse (band.PageBreak = PageBreak.BeforeBandExceptFirstEntry AndAlso run.Index > 0) Then o.Breaks.Insert(0, 0)
            If band.PageBreak = PageBreak.AfterBand OrElse (band.PageBreak = PageBreak.AfterBandExceptLastEntry AndAlso run.Index < run.Rows.Count - 1) Then o.Breaks.Add(o.Height)
            sink.Place(o)
            For Each sb In band.SubBands
                PlaceBand(sb, run, sink)
            Next
        End Sub

        ''' <summary>Prints one band for the run's current row; Nothing when it is hidden or cancelled.</summary>
        Friend Function RenderBand(band As Band, run As ReportRun) As BandOut
            run.BandKind = If(TypeOf band Is SubBand AndAlso band.Parent IsNot Nothing, CType(band.Parent, Band).BandKind, band.BandKind)
            run.Report.CurrentRun = run
            ' Every control of the band takes its row values first, so handlers can read their siblings.
            ApplyBindings(band, run)
            For Each c In band.AllControls()
                ApplyBindings(c, run)
            Next
            If Not band.RaiseBeforePrint() OrElse Not band.Visible Then Return Nothing
            Dim o As New BandOut With {.Kind = band.BandKind, .DataRow = run.CurrentRow}
            Dim bottom = RenderChildren(band.Controls, run, 0, 0, o)
            o.Height = Math.Max(band.HeightF, bottom)
            band.RaiseAfterPrint()
            Return o
        End Function

        ''' <summary>Prints controls at an offset; a control that grows pushes down those below it. Returns the lowest bottom.</summary>
        Private Function RenderChildren(controls As IEnumerable(Of XRControl), run As ReportRun, ox As Single, oy As Single, o As BandOut) As Single
            Dim grows As New List(Of Single()) ' {original bottom, shift}
            Dim bottom As Single = 0
            For Each c In controls.OrderBy(Function(x) x.TopF).ToList()
                Dim shift As Single = 0
                For Each gr In grows
                    If gr(0) <= c.TopF + 0.5 Then shift = Math.Max(shift, gr(1))
                Next
                Dim h = RenderControl(c, run, ox + c.LeftF, oy + c.TopF + shift, o)
                If h < 0 Then Continue For
                If h > c.HeightF + 0.01 OrElse shift > 0 Then grows.Add({c.BottomF, shift + Math.Max(0, h - c.HeightF)})
                bottom = Math.Max(bottom, c.TopF + shift + h)
            Next
            Return bottom
        End Function

        ''' <summary>Sets bound properties and expression results of a control for the current row.</summary>
        Private Sub ApplyBindings(c As XRControl, run As ReportRun)
            ' A summary with no bound field takes each row as one: a record number or a running sum numbers the rows.
            If c.DataBindings.Count = 0 AndAlso c.Summary IsNot Nothing AndAlso c.Summary.Running <> SummaryRunning.None Then
                SetProp(c, "Text", New RunContext(run, run.CurrentRow, c.Summary.Running).Aggregate(c.Summary.Func.ToString().ToLowerInvariant(), Function(x) 1), c.Summary.FormatString)
            End If
            For Each b In c.DataBindings
                Dim v As Object
                Dim s = c.Summary
                If s IsNot Nothing AndAlso s.Running <> SummaryRunning.None Then
                    Dim fname = b.DataMember
                    v = New RunContext(run, run.CurrentRow, s.Running).Aggregate(s.Func.ToString().ToLowerInvariant(), Function(x) x.Field(fname))
                    SetProp(c, b.PropertyName, v, If(Not String.IsNullOrEmpty(s.FormatString), s.FormatString, b.FormatString))
                Else
                    v = run.FieldValue(run.CurrentRow, b.DataMember)
                    SetProp(c, b.PropertyName, v, b.FormatString)
                End If
            Next
            For Each e In c.ExpressionBindings
                If Not String.IsNullOrEmpty(e.EventName) AndAlso Not e.EventName.Equals("BeforePrint", StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim running = If(c.Summary Is Nothing, SummaryRunning.None, c.Summary.Running)
                Dim v As Object
                Try
                    v = ExprCompiler.Evaluate(e.Expression, New RunContext(run, run.CurrentRow, running))
                Catch ex As Exception
                    ' A bad expression or a value of the wrong type prints nothing, as a failed expression does.
                    v = Nothing
                End Try
                SetProp(c, e.PropertyName, v, If(c.Summary IsNot Nothing AndAlso Not String.IsNullOrEmpty(c.Summary.FormatString), c.Summary.FormatString, ""))
            Next
        End Sub

        Private Shared Sub SetProp(c As XRControl, prop As String, v As Object, format As String)
            If String.Equals(prop, "Text", StringComparison.OrdinalIgnoreCase) Then
                c.Text = FormatValue(c, v, format)
                Return
            End If
            If String.Equals(prop, "Tag", StringComparison.OrdinalIgnoreCase) Then c.Tag = v : Return
            Dim p = c.GetType().GetProperty(prop)
            If p Is Nothing OrElse Not p.CanWrite Then Return
            Try
                If ExprCompiler.IsNullValue(v) Then
                    If Not p.PropertyType.IsValueType Then p.SetValue(c, Nothing, Nothing)
                ElseIf p.PropertyType Is GetType(Color) AndAlso TypeOf v Is String Then
                    p.SetValue(c, ColorTranslator.FromHtml(CStr(v)), Nothing)
                ElseIf p.PropertyType.IsEnum Then
                    p.SetValue(c, If(TypeOf v Is String, [Enum].Parse(p.PropertyType, CStr(v), True), [Enum].ToObject(p.PropertyType, v)), Nothing)
                ElseIf p.PropertyType Is GetType(Boolean) Then
                    p.SetValue(c, ExprCompiler.Truth(v), Nothing)
                Else
                    p.SetValue(c, Convert.ChangeType(v, p.PropertyType), Nothing)
                End If
            Catch
            End Try
        End Sub

        Friend Shared Function FormatValue(c As XRControl, v As Object, format As String) As String
            If ExprCompiler.IsNullValue(v) Then Return If(c.NullValueText, "")
            If String.IsNullOrEmpty(format) Then format = c.TextFormatString
            If String.IsNullOrEmpty(format) Then
                If TypeOf v Is Date Then
                    Dim d = CDate(v)
                    Return If(d.TimeOfDay.Ticks = 0, d.ToShortDateString(), d.ToString())
                End If
                Return Convert.ToString(v)
            End If
            Try
                If format.Contains("{") Then Return String.Format(format, v)
                If TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(format, Nothing)
            Catch ex As FormatException
            End Try
            Return Convert.ToString(v)
        End Function

        ''' <summary>Prints one control at (x, y) of the band; returns its printed height, or -1 when it does not print.</summary>
        Private Function RenderControl(c As XRControl, run As ReportRun, x As Single, y As Single, o As BandOut) As Single
            If Not c.RaiseBeforePrint() Then Return -1
            Dim saved = ApplyRules(c, run)
            Try
                If Not c.Visible Then Return -1
                Dim h = c.HeightF
                If TypeOf c Is XRTable Then
                    h = RenderTable(CType(c, XRTable), run, x, y, o)
                ElseIf TypeOf c Is XRSubreport Then
                    h = RenderSubreport(CType(c, XRSubreport), run, x, y, o)
                ElseIf TypeOf c Is XRPageBreak Then
                    o.Breaks.Add(y)
                    h = 0
                ElseIf TypeOf c Is XRLine Then
                    Dim l = CType(c, XRLine)
                    o.Bricks.Add(New Brick With {.Kind = BrickKind.Line, .Rect = New RectangleF(x, y, c.WidthF, c.HeightF), .ForeColor = c.ForeColor,
                                 .LineWidth = l.LineWidth, .LineVertical = (l.LineDirection = LineDirection.Vertical), .Source = c})
                ElseIf TypeOf c Is XRPictureBox Then
                    Dim p = CType(c, XRPictureBox)
                    Dim img = p.Image
                    ' Only an existing local file path loads an image here, so an ImageUrl that
                    ' names a web address prints an empty picture; DevExpress also loads images
                    ' from URLs.
                    If img Is Nothing AndAlso p.ImageUrl <> "" AndAlso IO.File.Exists(p.ImageUrl) Then img = Image.FromFile(p.ImageUrl)
                    o.Bricks.Add(New Brick With {.Kind = BrickKind.Picture, .Rect = New RectangleF(x, y, c.WidthF, c.HeightF), .Image = img,
                                 .Borders = c.Borders, .BorderColor = c.BorderColor, .BorderWidth = c.BorderWidth, .Source = c})
                ElseIf TypeOf c Is XRLabel Then
                    Dim b = TextBrick(c, New RectangleF(x, y, c.WidthF, c.HeightF), run)
                    ' A label never prints shorter than its designed HeightF in this stub;
                    ' DevExpress shrinks a label whose CanShrink is set when its text needs less
                    ' room.
                    h = Math.Max(h, If(c.CanGrow, NeededHeight(c, b), 0))
                    b.Rect.Height = h
                    o.Bricks.Add(b)
                    If c.Controls.Count > 0 Then h = Math.Max(h, RenderChildren(c.Controls, run, x, y, o))
                Else
                    ' Panels, shapes and other containers: a frame with their children inside.
                    Dim frame As New Brick With {.Kind = BrickKind.Frame, .Rect = New RectangleF(x, y, c.WidthF, c.HeightF), .BackColor = c.BackColor,
                        .Borders = If(TypeOf c Is XRShape, BorderSide.All, c.Borders), .BorderColor = c.BorderColor, .BorderWidth = c.BorderWidth, .Source = c}
                    ' An XRShape prints here as a plain rectangle with all four borders;
                    ' DevExpress draws the figure its Shape property names, such as an ellipse or
                    ' an arrow.
                    o.Bricks.Add(frame)
                    h = Math.Max(h, RenderChildren(c.Controls, run, x, y, o))
                    frame.Rect.Height = h
                End If
                c.RaiseAfterPrint()
                Return h
            Finally
                RestoreRules(c, saved)
            End Try
        End Function

        Private Function TextBrick(c As XRControl, r As RectangleF, run As ReportRun) As Brick
            Dim pad = c.Padding
            Dim k = If(pad.Dpi > 0, c.RootDpi / pad.Dpi, 1.0F)
            Dim b As New Brick With {.Kind = BrickKind.Text, .Rect = r, .Text = MailMerge(c, If(c.Text, ""), run), .Font = c.Font, .ForeColor = c.ForeColor,
                .BackColor = c.BackColor, .Borders = c.Borders, .BorderColor = c.BorderColor, .BorderWidth = c.BorderWidth,
                .Alignment = c.TextAlignment, .WordWrap = c.WordWrap OrElse c.Multiline, .Angle = c.Angle, .Source = c,
                .Padding = New RectangleF(pad.Left * k, pad.Top * k, pad.Right * k, pad.Bottom * k)}
            If Not c.Multiline AndAlso b.Text.Contains(vbLf) AndAlso Not TypeOf c Is XRRichText Then b.Text = b.Text.Replace(vbCr, "").Replace(vbLf, " ")
            If TypeOf c Is XRPageInfo Then
                Dim pi = CType(c, XRPageInfo)
                b.PageInfo = pi.PageInfo
                b.PageInfoFormat = pi.TextFormatString
            ElseIf TypeOf c Is XRCheckBox Then
                ' The check state prints as a Unicode character in front of the text; DevExpress
                ' draws a check box glyph beside the text instead.
                b.Text = If(CType(c, XRCheckBox).Checked, "☑ ", "☐ ") & b.Text
            End If
            Return b
        End Function

        ''' <summary>Mail merge: "[Field]" or "[Field!format]" in a control's own (unbound) text takes the current row's value; unknown fields stay.</summary>
        Private Shared Function MailMerge(c As XRControl, text As String, run As ReportRun) As String
            If run Is Nothing OrElse Not text.Contains("[") OrElse c.DataBindings("Text") IsNot Nothing OrElse c.ExpressionBindings.Any(Function(e) e.PropertyName = "Text") Then Return text
            Return System.Text.RegularExpressions.Regex.Replace(text, "\[([^\[\]!]+)(?:!([^\[\]]*))?\]",
                Function(m)
                    Dim found As Boolean
                    Dim r = run
                    While r IsNot Nothing
                        Dim v = ReportData.Value(r.CurrentRow, m.Groups(1).Value, found)
                        If found Then Return FormatValue(c, v, m.Groups(2).Value)
                        r = r.Parent
                    End While
                    Return m.Value
                End Function)
        End Function

        ''' <summary>The height the text needs at the control's width, in report units.</summary>
        Private Function NeededHeight(c As XRControl, b As Brick) As Single
            If String.IsNullOrEmpty(b.Text) OrElse b.Angle <> 0 Then Return 0
            Dim dpi = c.RootDpi
            Dim w = b.Rect.Width - b.Padding.Left - b.Padding.Width
            If w <= 1 Then Return 0
            Using sf = PagePainter.MakeFormat(b.Alignment, b.WordWrap)
                Return PagePainter.TextHeight(Nothing, b.Text, PagePainter.WorldFont(b.Font, dpi), w, sf) + b.Padding.Top + b.Padding.Height + 1
            End Using
        End Function

        Private Function ApplyRules(c As XRControl, run As ReportRun) As Object()
            If c.FormattingRules.Count = 0 Then Return Nothing
            Dim saved As Object() = {c.Visible, c.BackColor, c.ForeColor, c.Font, c.Borders, c.TextAlignment}
            For Each r In c.FormattingRules
                Dim ok As Boolean
                Try
                    ok = r.Condition <> "" AndAlso ExprCompiler.Truth(ExprCompiler.Evaluate(r.Condition, New RunContext(run, run.CurrentRow, SummaryRunning.None)))
                Catch ex As Exception
                    ok = False
                End Try
                If Not ok Then Continue For
                ' Only Visible, BackColor, ForeColor, Font, Borders and TextAlignment of a
                ' matching rule are applied, and only those are restored afterwards; DevExpress
                ' formatting rules also carry properties such as BorderColor, BorderWidth and
                ' Padding, which this stub ignores.
                Dim f = r.Formatting
                If f.Visible.HasValue Then c.Visible = f.Visible.Value
                If Not f.BackColor.IsEmpty Then c.BackColor = f.BackColor
                If Not f.ForeColor.IsEmpty Then c.ForeColor = f.ForeColor
                If f.Font IsNot Nothing Then c.Font = f.Font
                If f.Borders.HasValue Then c.Borders = f.Borders.Value
                If f.TextAlignment.HasValue Then c.TextAlignment = f.TextAlignment.Value
            Next
            Return saved
        End Function
        Private Sub RestoreRules(c As XRControl, saved As Object())
            If saved Is Nothing Then Return
            c.Visible = CBool(saved(0)) : c.BackColor = CType(saved(1), Color) : c.ForeColor = CType(saved(2), Color)
            c.Font = CType(saved(3), Font) : c.Borders = CType(saved(4), BorderSide) : c.TextAlignment = CType(saved(5), TextAlignment)
        End Sub

        ''' <summary>Prints a table row by row; a row is as high as its tallest cell, a RowSpan cell covers the rows below.</summary>
        Private Function RenderTable(t As XRTable, run As ReportRun, x As Single, y As Single, o As BandOut) As Single
            Dim tops As New List(Of Single)
            Dim spans As New List(Of Object()) ' {brick, first row, last row, left, right}
            Dim rowY As Single = 0
            For r = 0 To t.Rows.Count - 1
                Dim row = t.Rows(r)
                tops.Add(rowY)
                If Not row.RaiseBeforePrint() OrElse Not row.Visible Then Continue For
                Dim rowH = row.HeightF
                Dim widths = row.CellWidths()
                Dim cx As Single = 0
                Dim rowBricks As New List(Of Brick)
                For k = 0 To row.Cells.Count - 1
                    Dim cell = row.Cells(k)
                    Dim cw = widths(k)
                    Dim left = cx
                    cx += cw
                    Dim covered = spans.Any(Function(s) CInt(s(1)) < r AndAlso CInt(s(2)) >= r AndAlso CSng(s(3)) <= left + 0.5 AndAlso CSng(s(4)) >= left + cw - 0.5)
                    If covered Then Continue For
                    If Not cell.RaiseBeforePrint() Then Continue For
                    Dim saved = ApplyRules(cell, run)
                    Try
                        If Not cell.Visible Then Continue For
                        Dim b = TextBrick(cell, New RectangleF(x + left, y + rowY, cw, rowH), run)
                        Dim need = If(cell.CanGrow, NeededHeight(cell, b), 0)
                        Dim inner As New BandOut()
                        If cell.Controls.Count > 0 Then need = Math.Max(need, RenderChildren(cell.Controls, run, x + left, y + rowY, inner))
                        If cell.RowSpan > 1 Then
                            spans.Add({b, r, r + cell.RowSpan - 1, left, left + cw})
                        Else
                            rowH = Math.Max(rowH, need)
                            rowBricks.Add(b)
                        End If
                        o.Bricks.Add(b)
                        o.Bricks.AddRange(inner.Bricks)
                        o.Breaks.AddRange(inner.Breaks)
                        cell.RaiseAfterPrint()
                    Finally
                        RestoreRules(cell, saved)
                    End Try
                Next
                For Each b In rowBricks
                    b.Rect.Height = rowH
                Next
                rowY += rowH
                row.RaiseAfterPrint()
            Next
            tops.Add(rowY)
            For Each s In spans
                Dim b = CType(s(0), Brick)
                Dim lastRow = Math.Min(CInt(s(2)) + 1, tops.Count - 1)
                b.Rect.Height = tops(lastRow) - tops(CInt(s(1)))
            Next
            Return rowY
        End Function

        ''' <summary>Prints the subreport's report (header, rows, footer) in the control's place.</summary>
        Private Function RenderSubreport(sr As XRSubreport, run As ReportRun, x As Single, y As Single, o As BandOut) As Single
            Dim rep = sr.ReportSource
            If rep Is Nothing Then Return sr.HeightF
            Dim flow As New FlowSink()
            If Not rep.RaiseBeforePrint() Then Return 0
            Dim child = NewRun(rep, run, flow)
            flow.PageRun = child
            RunBody(child, flow)
            rep.RaiseAfterPrint()
            run.Report.CurrentRun = run
            ' A subreport laid out in other units (tenths of a millimetre) is scaled to the parent's.
            Dim k = sr.RootDpi / rep.UnitDpi
            For Each b In flow.Bricks
                If k <> 1 Then
                    b.Rect = New RectangleF(b.Rect.X * k, b.Rect.Y * k, b.Rect.Width * k, b.Rect.Height * k)
                    b.Padding = New RectangleF(b.Padding.X * k, b.Padding.Y * k, b.Padding.Width * k, b.Padding.Height * k)
                End If
                o.Bricks.Add(b.Offset(x, y))
            Next
            For Each br In flow.Breaks
                o.Breaks.Add(y + br * k)
            Next
            Return flow.Height * k
        End Function
    End Class

    ''' <summary>Lays bands out on pages: margins, page header and footer on every page, bands that don't fit move on.</summary>
    Friend Class Paginator
        Inherits DocumentSink
        Private ReadOnly builder As DocumentBuilder
        Private ReadOnly rep As XtraReport
        Public ReadOnly Pages As New List(Of Page)
        Private page As Page
        Private y, bodyTop, bodyBottom As Single
        Private pageHasReportHeader, pageHasReportFooter As Boolean
        Private headerBricks As New List(Of Brick)

        Public Sub New(builder As DocumentBuilder, rep As XtraReport)
            Me.builder = builder
            Me.rep = rep
        End Sub

        Public Sub StartPage()
            Dim size = rep.PageSizeF
            page = New Page With {.PageSize = size, .Dpi = rep.RootDpi, .Landscape = rep.Landscape, .Margins = rep.Margins}
            Pages.Add(page)
            breakPage = False
            PageRows.Clear()
            ResetMerge()
            y = rep.Margins.Top
            Dim pf = rep.Bands.OfType(Of PageFooterBand)().FirstOrDefault()
            bodyBottom = size.Height - rep.Margins.Bottom - If(pf Is Nothing OrElse Not pf.Visible, 0, pf.HeightF)
            pageHasReportHeader = False : pageHasReportFooter = False
            pendingHeader = False
            bodyTop = y
            headerBricks = New List(Of Brick)
            ' On the first page the page header follows the report header.
            If Pages.Count = 1 AndAlso rep.Bands.OfType(Of ReportHeaderBand)().Any() Then
                pendingHeader = True
            Else
                PrintPageHeader()
            End If
            bodyTop = y
        End Sub

        Private pendingHeader As Boolean
        Private Sub PrintPageHeader()
            Dim ph = rep.Bands.OfType(Of PageHeaderBand)().FirstOrDefault()
            If ph Is Nothing Then Return
            If pageHasReportHeader AndAlso (ph.PrintOn = PrintOnPages.NotWithReportHeader OrElse ph.PrintOn = PrintOnPages.NotWithReportHeaderAndReportFooter) Then Return
            Dim o = builder.RenderBand(ph, PageRun)
            If o Is Nothing Then Return
            For Each b In o.Bricks
                Dim nb = b.Offset(rep.Margins.Left, y)
                page.Bricks.Add(nb)
                headerBricks.Add(nb)
            Next
            y += o.Height
            bodyTop = y
        End Sub
        Public Overrides Sub ReportHeaderDone()
            If Not pendingHeader Then Return
            pendingHeader = False
            PrintPageHeader()
        End Sub

        Private Sub FinishPage()
            Dim size = page.PageSize
            Dim pf = rep.Bands.OfType(Of PageFooterBand)().FirstOrDefault()
            If pf IsNot Nothing AndAlso Not (pageHasReportFooter AndAlso (pf.PrintOn = PrintOnPages.NotWithReportFooter OrElse pf.PrintOn = PrintOnPages.NotWithReportHeaderAndReportFooter)) Then
                Emit(builder.RenderBand(pf, PageRun), bodyBottom)
            End If
            Dim tm = rep.Bands.OfType(Of TopMarginBand)().FirstOrDefault()
            If tm IsNot Nothing Then Emit(builder.RenderBand(tm, PageRun), 0)
            Dim bm = rep.Bands.OfType(Of BottomMarginBand)().FirstOrDefault()
            If bm IsNot Nothing Then Emit(builder.RenderBand(bm, PageRun), size.Height - rep.Margins.Bottom)
            Dim ph = rep.Bands.OfType(Of PageHeaderBand)().FirstOrDefault()
            If ph IsNot Nothing AndAlso pageHasReportFooter AndAlso (ph.PrintOn = PrintOnPages.NotWithReportFooter OrElse ph.PrintOn = PrintOnPages.NotWithReportHeaderAndReportFooter) Then
                page.Bricks.RemoveAll(Function(b) headerBricks.Contains(b))
            End If
        End Sub

        Private Sub Emit(o As BandOut, top As Single)
            If o Is Nothing Then Return
            For Each b In o.Bricks
                page.Bricks.Add(b.Offset(rep.Margins.Left, top))
            Next
        End Sub

        Private Sub NewPage()
            FinishPage()
            StartPage()
        End Sub

        Public Overrides Sub Place(o As BandOut)
            If o.Kind = BandKind.ReportHeader Then pageHasReportHeader = True
            ' Page breaks split the band; each part goes on as its own piece.
            Dim breaks = o.Breaks.Distinct().OrderBy(Function(v) v).ToList()
            Dim pieceTop As Single = 0
            For Each br In breaks
                PlacePiece(o, pieceTop, br)
                If Not (br <= 0.01 AndAlso y <= bodyTop + 0.01) Then NewPage() : breakPage = True
                pieceTop = br
            Next
            PlacePiece(o, pieceTop, o.Height)
            If o.Kind = BandKind.ReportFooter Then pageHasReportFooter = True
            If o.Kind = BandKind.Detail AndAlso o.DataRow IsNot Nothing Then PageRows.Add(o.DataRow)
        End Sub

        Private Sub PlacePiece(o As BandOut, fromY As Single, toY As Single)
            Dim h = toY - fromY
            If h <= 0.01 AndAlso Not o.Bricks.Any(Function(b) b.Rect.Top >= fromY AndAlso b.Rect.Top < toY) Then Return
            If y + h > bodyBottom + 0.01 AndAlso y > bodyTop + 0.01 Then NewPage()
            Dim top = fromY
            Do
                Dim avail = Math.Max(1, bodyBottom - y)
                Dim chunkEnd = If(y + (toY - top) <= bodyBottom + 0.01, toY, top + avail)
                Dim isLast = chunkEnd >= o.Height - 0.01
                For Each b In o.Bricks
                    If b.Rect.Top >= top - 0.01 AndAlso (b.Rect.Top < chunkEnd - 0.01 OrElse (isLast AndAlso b.Rect.Top <= chunkEnd + 0.01)) Then
                        AddBrick(page.Bricks, b.Offset(rep.Margins.Left, y - top))
                        breakPage = False
                    End If
                Next
                y += chunkEnd - top
                top = chunkEnd
                If top >= toY - 0.01 Then Exit Do
                NewPage()
            Loop
        End Sub

        ''' <summary>The page was begun by a page break and nothing has been printed on it since.</summary>
        Private breakPage As Boolean

        ''' <summary>Ends the last page; a page that a page break began and nothing followed is dropped.</summary>
        Public Sub Finish()
            If breakPage AndAlso Pages.Count > 1 Then Pages.RemoveAt(Pages.Count - 1) Else FinishPage()
            For i = 0 To Pages.Count - 1
                Pages(i).Number = i + 1
                Pages(i).Total = Pages.Count
            Next
        End Sub
    End Class
End Namespace
