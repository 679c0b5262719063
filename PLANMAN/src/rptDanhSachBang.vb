Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils

''' <summary>
''' A list report built in code, the base of the sub-reports whose designer is not in the repository: an
''' optional title, a header row of captions and one row for each row of the table, one column a field.
''' </summary>
Public Class rptDanhSachBang
    Inherits XtraReport
    Private ReadOnly header As New GroupHeaderBand With {.HeightF = 0}
    Private ReadOnly detail As New DetailBand With {.HeightF = 22}
    Private ReadOnly footer As New ReportFooterBand With {.HeightF = 0}
    Protected Const Usable As Single = 747

    Public Sub New()
        PaperKind = System.Drawing.Printing.PaperKind.A4
        Margins = New System.Drawing.Printing.Margins(40, 40, 40, 40)
        Font = New Font("Times New Roman", 10)
        Bands.AddRange(New Band() {header, detail, footer})
    End Sub

    ''' <summary>
    ''' Lays the table out again (a shared sub-report is refilled for every row of its main report). A field is
    ''' "Column|Caption|Weight"; "#" numbers the rows; columns the table lacks are left out; no field left
    ''' shows every column. A column gets the room its caption's words and its values need on one line where the page
    ''' allows it, the others share the rest by weight; dates print as dates.
    ''' </summary>
    Protected Sub ShowTable(dt As DataTable, title As String, ParamArray fields() As String)
        DataSource = dt
        header.Controls.Clear()
        detail.Controls.Clear()
        Dim cols = fields.Select(Function(f) f.Split("|"c)).Where(Function(p) p(0) = "#" OrElse (dt IsNot Nothing AndAlso dt.Columns.Contains(p(0)))).ToList()
        If dt IsNot Nothing AndAlso Not cols.Any(Function(p) p(0) <> "#") Then
            cols = dt.Columns.Cast(Of DataColumn)().Select(Function(c) New String() {c.ColumnName}).ToList()
        End If
        Dim y As Single = 0
        If Not String.IsNullOrEmpty(title) Then
            header.Controls.Add(New XRLabel With {.Text = title, .Multiline = True, .LocationFloat = New PointFloat(0, 0), .SizeF = New SizeF(Usable, 24),
                                                  .Font = New Font("Times New Roman", 12, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter})
            y = 30
        End If
        Dim headRow As New XRTableRow()
        Dim valueRow As New XRTableRow()
        Dim formats = cols.Select(Function(p) If(p(0) <> "#" AndAlso dt.Columns(p(0)).DataType Is GetType(Date), "{0:dd/MM/yyyy}", "{0}")).ToArray()
        Dim widths = Share(cols.Select(Function(p, i) RoomOf(dt, p(0), If(p(0) = "#", "STT", If(p.Length > 1, p(1), p(0))), formats(i))).ToArray(),
                           cols.Select(Function(p) If(p.Length > 2, Val(p(2)), 1)).ToArray())
        For Each p In cols
            Dim weight = widths(headRow.Cells.Count)
            headRow.Cells.Add(New XRTableCell With {.Text = If(p(0) = "#", "STT", If(p.Length > 1, p(1), p(0))), .Weight = weight,
                                                    .Font = New Font("Times New Roman", 10, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter})
            Dim cell As New XRTableCell With {.Weight = weight, .TextAlignment = TextAlignment.MiddleLeft, .Padding = New PaddingInfo(3, 3, 0, 0, 100)}
            If p(0) = "#" Then
                cell.TextAlignment = TextAlignment.MiddleCenter
                cell.Summary = New XRSummary With {.Running = SummaryRunning.Report, .Func = SummaryFunc.RecordNumber}
                cell.ExpressionBindings.Add(New ExpressionBinding("BeforePrint", "Text", "sumRecordNumber()"))
            Else
                cell.DataBindings.Add("Text", Nothing, p(0), formats(headRow.Cells.Count - 1))
            End If
            valueRow.Cells.Add(cell)
        Next
        Dim headTable As New XRTable With {.LocationFloat = New PointFloat(0, y), .SizeF = New SizeF(Usable, 25), .Borders = BorderSide.All}
        headTable.Rows.Add(headRow)
        header.Controls.Add(headTable)
        header.HeightF = y + 25
        Dim valueTable As New XRTable With {.LocationFloat = New PointFloat(0, 0), .SizeF = New SizeF(Usable, 22), .Borders = BorderSide.Left Or BorderSide.Right Or BorderSide.Bottom}
        valueTable.Rows.Add(valueRow)
        detail.Controls.Add(valueTable)
    End Sub

    ''' <summary>The room (report units) that a column needs for its widest value on one line, and for its widest word (and caption word).</summary>
    Private Function RoomOf(dt As DataTable, column As String, caption As String, format As String) As Double()
        Dim values = If(column = "#", {CStr(dt?.Rows.Count)}, dt.Rows.Cast(Of DataRow).Select(Function(r) String.Format(format, r(column))).ToArray())
        Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp), bold As New Font(Font, FontStyle.Bold)
            Dim head = caption.Split(" "c).Max(Function(t) g.MeasureString(t, bold).Width)
            Return {Math.Max(head, values.Select(Function(t) g.MeasureString(t, Font).Width).DefaultIfEmpty().Max()),
                    Math.Max(head, values.SelectMany(Function(t) t.Split(" "c)).Select(Function(t) g.MeasureString(t, Font).Width).DefaultIfEmpty().Max())}.Select(Function(x) x * 100.0 / g.DpiX + 8).ToArray()
        End Using
    End Function

    ''' <summary>
    ''' The columns' widths: each its widest word; then, as far as the page allows, the columns that need the least more get
    ''' their widest value whole; what is left goes by weight to the columns that wrap (to all when none does).
    ''' </summary>
    Private Shared Function Share(rooms As Double()(), weights As Double()) As Double()
        Dim widths = rooms.Select(Function(r) r(1)).ToArray()
        Dim spare = Usable - widths.Sum()
        For Each i In Enumerable.Range(0, rooms.Length).OrderBy(Function(k) rooms(k)(0) - rooms(k)(1))
            If rooms(i)(0) - rooms(i)(1) > spare Then Exit For
            spare -= rooms(i)(0) - rooms(i)(1)
            widths(i) = rooms(i)(0)
        Next
        Dim open = Enumerable.Range(0, rooms.Length).Where(Function(i) widths(i) < rooms(i)(0)).ToList()
        If open.Count = 0 Then open = Enumerable.Range(0, rooms.Length).ToList()
        For Each i In open
            widths(i) += Math.Max(0, spare) * weights(i) / open.Sum(Function(k) weights(k))
        Next
        Return widths
    End Function

    ''' <summary>Starts a new sheet under the title and the header row at each value of the column (a title line "[Column]" shows it).</summary>
    Protected Sub ShowSheets(column As String)
        header.GroupFields.Add(New GroupField(column))
        header.PageBreak = PageBreak.BeforeBandExceptFirstEntry
    End Sub

    ''' <summary>Text under the list, right half (place and date, signers); empty lines are left out.</summary>
    Protected Sub ShowFooter(ParamArray lines() As String)
        footer.Controls.Clear()
        Dim text = String.Join(vbCrLf, lines.Where(Function(l) Not String.IsNullOrEmpty(l)))
        footer.HeightF = If(text = "", 0, 30)
        If text <> "" Then footer.Controls.Add(New XRLabel With {.Text = text, .Multiline = True, .LocationFloat = New PointFloat(Usable / 2, 6),
                                                                 .SizeF = New SizeF(Usable / 2, 24), .TextAlignment = TextAlignment.TopCenter})
    End Sub

    ''' <summary>The candidates of an exam room, as the exam lists show them, under the table's title lines.</summary>
    Protected Sub ShowCandidates(dt As DataTable, ParamArray more() As String)
        ShowTable(dt, TitleOf(dt), {"#|STT|0.5", "So_bao_danh|SBD|0.8", "So_phach|Số phách|0.8", "Ma_sv|Mã SV|1.2", "Ho_dem|Họ đệm|2", "Ten|Tên|1",
                                    "Ngay_sinh|Ngày sinh|1.2", "Ten_lop|Lớp|1.3"}.Concat(more).Concat({"Ghi_chu_thi|Ghi chú|1.5"}).ToArray())
    End Sub

    ''' <summary>The title lines that these tables carry in their first row (the ministry and school, Tieu_de1, Ten_mon, the room, Tieu_de2...).</summary>
    Protected Shared Function TitleOf(dt As DataTable) As String
        Return String.Join(vbCrLf, {"Tieu_de_ten_bo", "Tieu_de_ten_truong", "Tieu_de1", "Ten_mon", "Tieu_de_phong_thi", "Tieu_de2", "Tieu_de3", "Tieu_de4"}.Select(Function(c) FirstValue(dt, c)).Where(Function(t) t <> ""))
    End Function

    ''' <summary>The first row's value of a column, or "" (titles travel in the rows of these tables).</summary>
    Protected Shared Function FirstValue(dt As DataTable, column As String) As String
        If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse Not dt.Columns.Contains(column) Then Return ""
        Return dt.Rows(0)(column).ToString()
    End Function
End Class
