' Stand-in for the DevExpress report engine: reads a report's rows, orders and groups them, prints its bands
' with bound and computed values (BeforePrint handlers run), and lays the result out on pages.
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI
    ''' <summary>Rows of a data source and the values of their fields.</summary>
    Friend Module ReportData
        Public Function ResolveList(source As Object, member As String) As Object
            If TypeOf source Is BindingSource Then
                Dim bs = CType(source, BindingSource)
                Return ResolveList(If(bs.DataSource Is Nothing, Nothing, bs.List), member)
            End If
            If TypeOf source Is DataSet Then
                Dim ds = CType(source, DataSet)
                If ds.Tables.Count = 0 Then Return Nothing
                Dim first = If(member, "").Split("."c)(0)
                Return If(first <> "" AndAlso ds.Tables.Contains(first), ds.Tables(first), ds.Tables(0))
            End If
            If TypeOf source Is System.ComponentModel.IListSource AndAlso Not TypeOf source Is DataTable Then
                Return CType(source, System.ComponentModel.IListSource).GetList()
            End If
            Return source
        End Function

        Public Function GetRows(rep As XtraReportBase) As List(Of Object)
            Dim src = ResolveList(rep.DataSource, rep.DataMember)
            Dim rows As New List(Of Object)
            If TypeOf src Is DataTable Then
                For Each v As DataRowView In CType(src, DataTable).DefaultView
                    rows.Add(v)
                Next
            ElseIf TypeOf src Is DataView Then
                For Each v As DataRowView In CType(src, DataView)
                    rows.Add(v)
                Next
            ElseIf TypeOf src Is String Then
                rows.Add(src)
            ElseIf TypeOf src Is IEnumerable Then
                For Each o In CType(src, IEnumerable)
                    rows.Add(o)
                Next
            ElseIf src IsNot Nothing Then
                rows.Add(src)
            End If
            Return rows
        End Function

        ''' <summary>The value of a field ("Column", "Table.Column") of a row; Nothing when the row has no such field.</summary>
        Public Function Value(row As Object, field As String, ByRef found As Boolean) As Object
            found = False
            If row Is Nothing OrElse String.IsNullOrEmpty(field) Then Return Nothing
            Dim name = field
            Do
                If TypeOf row Is DataRowView Then
                    Dim t = CType(row, DataRowView).Row.Table
                    Dim i = t.Columns.IndexOf(name)
                    If i >= 0 Then found = True : Return CType(row, DataRowView).Row(i)
                ElseIf TypeOf row Is DataRow Then
                    Dim t = CType(row, DataRow).Table
                    Dim i = t.Columns.IndexOf(name)
                    If i >= 0 Then found = True : Return CType(row, DataRow)(i)
                ElseIf TypeOf row Is IDictionary Then
                    If CType(row, IDictionary).Contains(name) Then found = True : Return CType(row, IDictionary)(name)
                Else
                    Dim p = row.GetType().GetProperty(name, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                    If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 Then found = True : Return p.GetValue(row, Nothing)
                End If
                Dim dot = name.IndexOf("."c)
                If dot < 0 Then Return Nothing
                name = name.Substring(dot + 1)
            Loop
        End Function
    End Module

    ''' <summary>The state of one report (or subreport, detail report) while it prints: its rows and position.</summary>
    Friend Class ReportRun
        Public Report As XtraReportBase
        Public Rows As List(Of Object)
        Public Index As Integer = -1
        Public Parent As ReportRun
        Public Sink As DocumentSink
        ' Current band being printed and, for groups, the range of rows (start, end inclusive) of each level.
        Public BandKind As BandKind
        Public BandLevel As Integer
        Public GroupRanges As New Dictionary(Of Integer, Integer())
        Public InnerLevel As Integer = -1

        Public ReadOnly Property CurrentRow As Object
            Get
                If Rows Is Nothing OrElse Index < 0 OrElse Index >= Rows.Count Then Return Nothing
                Return Rows(Index)
            End Get
        End Property

        Public Function FieldValue(row As Object, field As String) As Object
            Dim found As Boolean
            Dim v = ReportData.Value(row, field, found)
            If found Then Return v
            Dim cf = Report.CalculatedFields.FirstOrDefault(Function(f) String.Equals(f.Name, field, StringComparison.OrdinalIgnoreCase))
            If cf IsNot Nothing Then Return ExprCompiler.Evaluate(cf.Expression, New RunContext(Me, row, SummaryRunning.None))
            If Parent IsNot Nothing Then Return Parent.FieldValue(Parent.CurrentRow, field)
            Return Nothing
        End Function

        ''' <summary>The rows that a summary of the given running covers, and the current position in them.</summary>
        Public Function Range(running As SummaryRunning, ByRef first As Integer, ByRef last As Integer) As List(Of Object)
            Dim n = If(Rows Is Nothing, 0, Rows.Count)
            first = 0 : last = n - 1
            If running = SummaryRunning.None Then
                Select Case BandKind
                    Case BandKind.GroupHeader, BandKind.GroupFooter : running = SummaryRunning.Group
                    Case BandKind.PageHeader, BandKind.PageFooter : running = SummaryRunning.Page
                    Case Else : running = SummaryRunning.Report
                End Select
            End If
            Select Case running
                Case SummaryRunning.Group
                    Dim lvl = If(BandKind = BandKind.GroupHeader OrElse BandKind = BandKind.GroupFooter, BandLevel, InnerLevel)
                    Dim r As Integer() = Nothing
                    If GroupRanges.TryGetValue(lvl, r) Then first = r(0) : last = r(1)
                Case SummaryRunning.Page
                    If Sink IsNot Nothing AndAlso Sink.PageRun Is Me Then
                        Dim rows = New List(Of Object)(Sink.PageRows)
                        If BandKind = BandKind.Detail AndAlso CurrentRow IsNot Nothing AndAlso Not rows.Contains(CurrentRow) Then rows.Add(CurrentRow)
                        first = 0 : last = rows.Count - 1
                        Return rows
                    End If
            End Select
            Return Rows
        End Function
    End Class

    ''' <summary>Expression context over a run's current row.</summary>
    Friend Class RunContext
        Inherits ExprContext
        Private ReadOnly run As ReportRun
        Private ReadOnly row As Object
        Private ReadOnly running As SummaryRunning
        Public Sub New(run As ReportRun, row As Object, running As SummaryRunning)
            Me.run = run : Me.row = row : Me.running = running
        End Sub
        Public Overrides Function Field(name As String) As Object
            Return run.FieldValue(row, name)
        End Function
        Public Overrides Function Param(name As String) As Object
            Dim r As XRControl = run.Report
            While r IsNot Nothing
                If TypeOf r Is XtraReport Then
                    Dim p = CType(r, XtraReport).Parameters(name)
                    If p IsNot Nothing Then Return p.Value
                End If
                r = r.Parent
            End While
            Return If(run.Parent Is Nothing, Nothing, New RunContext(run.Parent, run.Parent.CurrentRow, running).Param(name))
        End Function
        Public Overrides Function Aggregate(func As String, arg As Func(Of ExprContext, Object)) As Object
            Dim first, last As Integer
            Dim rows = run.Range(running, first, last)
            If rows Is Nothing Then rows = New List(Of Object)
            last = Math.Min(last, rows.Count - 1)
            Dim cur = If(rows Is Nothing, -1, rows.IndexOf(row))
            Dim values As New List(Of Object)
            Dim upTo = If(func = "recordnumber" OrElse func = "runningsum", Math.Min(last, If(cur < 0, last, cur)), last)
            For i = first To upTo
                values.Add(If(arg Is Nothing, rows(i), arg(New RunContext(run, rows(i), running))))
            Next
            Return Summarize(func, values)
        End Function

        Friend Shared Function Summarize(func As String, values As List(Of Object)) As Object
            Dim nonNull = values.Where(Function(v) Not ExprCompiler.IsNullValue(v)).ToList()
            Select Case func
                Case "recordnumber" : Return values.Count
                Case "count" : Return nonNull.Count
                Case "dcount" : Return nonNull.Select(Function(v) ExprCompiler.Str(v)).Distinct().Count()
                ' Percentage is totalled like a sum in this stub, whereas the DevExpress
                ' Percentage summary gives each value's share of the total over the summary's
                ' range.
                Case "sum", "runningsum", "percentage"
                    If nonNull.Count > 0 AndAlso nonNull.All(Function(v) TypeOf v Is Decimal) Then Return nonNull.Sum(Function(v) CDec(v))
                    If nonNull.Count > 0 AndAlso nonNull.All(Function(v) TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short) Then Return nonNull.Sum(Function(v) CLng(v))
                    Return nonNull.Sum(Function(v) ExprCompiler.Num(v))
                Case "dsum" : Return nonNull.Select(Function(v) ExprCompiler.Num(v)).Distinct().Sum()
                Case "avg" : Return If(nonNull.Count = 0, CObj(Nothing), nonNull.Average(Function(v) ExprCompiler.Num(v)))
                Case "davg"
                    Dim d = nonNull.Select(Function(v) ExprCompiler.Num(v)).Distinct().ToList()
                    Return If(d.Count = 0, CObj(Nothing), d.Average())
                Case "min", "max"
                    If nonNull.Count = 0 Then Return Nothing
                    Dim best = nonNull(0)
                    For Each v In nonNull
                        Dim c = ExprCompiler.Compare(v, best)
                        If (func = "min" AndAlso c < 0) OrElse (func = "max" AndAlso c > 0) Then best = v
                    Next
                    Return best
            End Select
            Return Nothing
        End Function
    End Class

    ''' <summary>What a band printed: its bricks relative to the band's top-left, its height, and page breaks inside it.</summary>
    Friend Class BandOut
        Public Bricks As New List(Of Brick)
        Public Height As Single
        Public Breaks As New List(Of Single)
        Public DataRow As Object
        Public Kind As BandKind
    End Class

    ''' <summary>Receives printed bands in order: the page builder of the main report, or the flow of a subreport.</summary>
    Friend MustInherit Class DocumentSink
        Public PageRows As New List(Of Object)
        Public PageRun As ReportRun
        Private ReadOnly lastMerged As New Dictionary(Of Object, Tuple(Of List(Of Brick), Brick))
        Public MustOverride Sub Place(o As BandOut)
        Public Overridable Sub ReportHeaderDone()
        End Sub
        ''' <summary>Adds a brick; a cell that merges duplicates extends the same cell's brick right above it when the text is equal.</summary>
        Protected Sub AddBrick(target As List(Of Brick), b As Brick)
            Dim c = TryCast(b.Source, XRControl)
            If c IsNot Nothing AndAlso c.ProcessDuplicatesMode <> ProcessDuplicatesMode.Leave Then
                Dim key = If(c.ProcessDuplicatesTarget = ProcessDuplicatesTarget.Tag, ExprCompiler.Str(c.Tag), b.Text)
                Dim last As Tuple(Of List(Of Brick), Brick) = Nothing
                Dim prev As Brick = If(lastMerged.TryGetValue(c, last) AndAlso last.Item1 Is target, last.Item2, Nothing)
                If prev IsNot Nothing AndAlso ExprCompiler.Str(prev.MergeKey) = key AndAlso
                    Math.Abs(prev.Rect.Bottom - b.Rect.Top) < 0.5 AndAlso Math.Abs(prev.Rect.Left - b.Rect.Left) < 0.5 Then
                    If c.ProcessDuplicatesMode = ProcessDuplicatesMode.Merge Then
                        prev.Rect = RectangleF.FromLTRB(prev.Rect.Left, prev.Rect.Top, prev.Rect.Right, b.Rect.Bottom)
                        Return
                    End If
                    ' Any mode other than Merge, SuppressAndShrink included, only blanks the
                    ' repeated text here and keeps the brick's full height; in DevExpress,
                    ' SuppressAndShrink also removes the space that the suppressed value took.
                    b.Text = ""
                End If
                b.MergeKey = key
                lastMerged(c) = Tuple.Create(target, b)
            End If
            target.Add(b)
        End Sub
        Protected Sub ResetMerge()
            lastMerged.Clear()
        End Sub
    End Class

    ''' <summary>Collects a subreport's bands one below the other.</summary>
    Friend Class FlowSink
        Inherits DocumentSink
        Public ReadOnly Bricks As New List(Of Brick)
        Public ReadOnly Breaks As New List(Of Single)
        Public Height As Single
        Public Overrides Sub Place(o As BandOut)
            For Each b In o.Bricks
                AddBrick(Bricks, b.Offset(0, Height))
            Next
            For Each y In o.Breaks
                Breaks.Add(y + Height)
            Next
            Height += o.Height
            If o.Kind = BandKind.Detail AndAlso o.DataRow IsNot Nothing Then PageRows.Add(o.DataRow)
        End Sub
    End Class
End Namespace
