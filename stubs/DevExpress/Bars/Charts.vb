' Stands in for DevExpress.XtraCharts (ChartControl, Series, SeriesPoint, ChartTitle, LineSeriesView): the
' line charts of the statistics screens (teachers/rooms by count). The control draws its titles, a value axis,
' the argument labels and each series' points joined by lines, with point labels and markers when asked.
Imports System.Collections.ObjectModel
Imports DevExpress.Utils

Namespace DevExpress.XtraCharts

    Public Enum ViewType
        Line
        Bar
    End Enum

    Public Enum ScaleType
        Auto
        Qualitative
        Numerical
        DateTime
    End Enum

    Public Enum MarkerKind
        Circle
        Square
        Triangle
        Diamond
        Cross
    End Enum

    Public Class Legend
        Public Property Name As String
        ''' <summary>
        ''' The legend is never drawn here, whatever Visibility holds, while a DevExpress chart
        ''' shows its legend by default.
        ''' </summary>
        Public Property Visibility As DefaultBoolean
    End Class

    ''' <summary>
    ''' These options are only stored: no crosshair or crosshair label appears on hover in this
    ''' stub, unlike DevExpress, where the crosshair shows by default.
    ''' </summary>
    Public Class CrosshairOptions
        Public Property ShowArgumentLine As Boolean
        Public Property ShowArgumentLabels As Boolean
        Public Property ShowValueLine As Boolean
        Public Property ShowValueLabels As Boolean
        Public Property ShowCrosshairLabels As Boolean = True
        Public Property ShowGroupHeaders As Boolean = True
    End Class

    Public Class ChartTitle
        Public Property Text As String = ""
        Public Property Font As Font
        Public Property TextColor As Color = Color.Black
    End Class

    Public Class LabelBorder
        Public Property Visibility As DefaultBoolean
    End Class

    ''' <summary>
    ''' Only TextColor is used when drawing point labels; BackColor, Border and LineVisibility are
    ''' ignored here, unlike DevExpress, which draws a label's background, border and connector
    ''' line.
    ''' </summary>
    Public Class SeriesLabel
        Public ReadOnly Property Border As New LabelBorder()
        Public Property LineVisibility As DefaultBoolean
        Public Property BackColor As Color = Color.Transparent
        Public Property TextColor As Color = Color.Black
    End Class

    Public Class MarkerOptions
        Public Property Kind As MarkerKind = MarkerKind.Circle
        ''' <summary>
        ''' Size is ignored: every marker is drawn 8 pixels across whatever it holds, and Kind Cross
        ''' is drawn as a circle, unlike DevExpress, which sizes markers by Size and draws a cross.
        ''' </summary>
        Public Property Size As Integer = 8
    End Class

    Public Class SeriesViewBase
        Public Property Color As Color = Color.Empty
    End Class

    Public Class LineSeriesView
        Inherits SeriesViewBase
        Public Property MarkerVisibility As DefaultBoolean
        Public ReadOnly Property LineMarkerOptions As New MarkerOptions()
    End Class

    Public Class BarSeriesView
        Inherits SeriesViewBase
    End Class

    Public Class SeriesPoint
        Public Sub New(argument As Object, values As Double())
            Me.Argument = If(argument, "").ToString()
            Me.Values = values
        End Sub
        Public Sub New(argument As Object, value As Double)
            Me.New(argument, New Double() {value})
        End Sub
        Public ReadOnly Property Argument As String
        Public ReadOnly Property Values As Double()
        Public ReadOnly Property Value As Double
            Get
                Return If(Values Is Nothing OrElse Values.Length = 0, 0, Values(0))
            End Get
        End Property
    End Class

    Public Class SeriesPointCollection
        Inherits Collection(Of SeriesPoint)
        Friend Owner As ChartControl
        ''' <summary>
        ''' Only inserting a point repaints the chart; removing or clearing points leaves the old
        ''' drawing until something else repaints it, whereas a DevExpress chart redraws on any
        ''' change to its points.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As SeriesPoint)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Public Sub New()
            Me.New("", ViewType.Line)
        End Sub
        Public Sub New(name As String, type As ViewType)
            Me.Name = name
            Select Case type
                Case ViewType.Bar : View = New BarSeriesView()
                Case Else : View = New LineSeriesView()
            End Select
        End Sub
        Public Property Name As String
        Public Property View As SeriesViewBase
        ''' <summary>
        ''' ArgumentScaleType is ignored: arguments are always placed as text in the order they are
        ''' first met, so numeric or date arguments are neither sorted nor spaced by value as
        ''' DevExpress's Auto, Numerical and DateTime scales do.
        ''' </summary>
        Public Property ArgumentScaleType As ScaleType
        Public Property LabelsVisibility As DefaultBoolean
        Public ReadOnly Property Label As New SeriesLabel()
        Public ReadOnly Property Points As New SeriesPointCollection()
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly _owner As ChartControl
        Friend Sub New(owner As ChartControl)
            _owner = owner
        End Sub
        Public Sub AddRange(items As Series())
            For Each s In items
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            MyBase.InsertItem(index, item)
            item.Points.Owner = _owner
            _owner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.Invalidate()
        End Sub
    End Class

    Public Class ChartTitleCollection
        Inherits Collection(Of ChartTitle)
        Private ReadOnly _owner As ChartControl
        Friend Sub New(owner As ChartControl)
            _owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As ChartTitle)
            MyBase.InsertItem(index, item)
            _owner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.Invalidate()
        End Sub
    End Class

    Public Class ChartControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.OrangeRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Brown}

        Public Sub New()
            Series = New SeriesCollection(Me)
            Titles = New ChartTitleCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Titles As ChartTitleCollection
        Public ReadOnly Property Legend As New Legend()
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions()

        ''' <summary>The series as the designer lists them.</summary>
        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Series())
                Series.Clear()
                If value IsNot Nothing Then Series.AddRange(value)
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(BackColor)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim top = 4
            For Each t In Titles
                Dim f = If(t.Font, New Font(Font.FontFamily, 12, FontStyle.Bold))
                Dim h = TextRenderer.MeasureText(t.Text, f).Height
                TextRenderer.DrawText(g, t.Text, f, New Rectangle(0, top, Width, h), t.TextColor, TextFormatFlags.HorizontalCenter)
                top += h + 2
            Next
            ' arguments in the order first met, values from zero up to the largest
            Dim args As New List(Of String)
            Dim maxV As Double = 0
            For Each s In Series
                For Each p In s.Points
                    If Not args.Contains(p.Argument) Then args.Add(p.Argument)
                    maxV = Math.Max(maxV, p.Value)
                Next
            Next
            If args.Count = 0 Then
                MyBase.OnPaint(e)
                Return
            End If
            If maxV <= 0 Then maxV = 1
            Dim plot As New Rectangle(50, top + 10, Width - 70, Height - top - 60)
            If plot.Width <= 10 OrElse plot.Height <= 10 Then Return
            g.DrawLine(Pens.Gray, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            g.DrawLine(Pens.Gray, plot.Left, plot.Top, plot.Left, plot.Bottom)
            For i = 0 To 4
                Dim v = maxV * i / 4
                Dim y = CInt(plot.Bottom - plot.Height * i / 4)
                g.DrawLine(Pens.Gainsboro, plot.Left + 1, y, plot.Right, y)
                TextRenderer.DrawText(g, v.ToString("0.##"), Font, New Rectangle(0, y - 8, plot.Left - 4, 16), Color.DimGray, TextFormatFlags.Right)
            Next
            Dim stepX = plot.Width / args.Count
            For i = 0 To args.Count - 1
                Dim x = CInt(plot.Left + stepX * (i + 0.5))
                TextRenderer.DrawText(g, args(i), Font, New Rectangle(CInt(x - stepX / 2), plot.Bottom + 4, CInt(stepX), 36), Color.DimGray, TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak)
            Next
            For si = 0 To Series.Count - 1
                Dim s = Series(si)
                Dim color = If(s.View IsNot Nothing AndAlso Not s.View.Color.IsEmpty, s.View.Color, Palette(si Mod Palette.Length))
                Dim pts = s.Points.Select(Function(p) New PointF(CSng(plot.Left + stepX * (args.IndexOf(p.Argument) + 0.5)), CSng(plot.Bottom - plot.Height * p.Value / maxV))).ToArray()
                Using pen As New Pen(color, 2), br As New SolidBrush(color)
                    If TypeOf s.View Is BarSeriesView Then
                        For Each pt In pts
                            g.FillRectangle(br, CSng(pt.X - stepX / 4), pt.Y, CSng(stepX / 2), plot.Bottom - pt.Y)
                        Next
                    ElseIf pts.Length > 1 AndAlso TypeOf s.View Is LineSeriesView Then
                        g.DrawLines(pen, pts)
                    End If
                    Dim lv = TryCast(s.View, LineSeriesView)
                    If lv Is Nothing OrElse lv.MarkerVisibility <> DefaultBoolean.False Then
                        For Each pt In pts
                            DrawMarker(g, br, pt, If(lv Is Nothing, MarkerKind.Circle, lv.LineMarkerOptions.Kind))
                        Next
                    End If
                End Using
                If s.LabelsVisibility = DefaultBoolean.True Then
                    For i = 0 To pts.Length - 1
                        TextRenderer.DrawText(g, s.Points(i).Value.ToString("0.##"), Font, New Point(CInt(pts(i).X) + 4, CInt(pts(i).Y) - 18), s.Label.TextColor)
                    Next
                End If
            Next
            MyBase.OnPaint(e)
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, br As Brush, p As PointF, kind As MarkerKind)
            Const r As Single = 4
            Select Case kind
                Case MarkerKind.Triangle
                    g.FillPolygon(br, {New PointF(p.X, p.Y - r), New PointF(p.X - r, p.Y + r), New PointF(p.X + r, p.Y + r)})
                Case MarkerKind.Square
                    g.FillRectangle(br, p.X - r, p.Y - r, 2 * r, 2 * r)
                Case MarkerKind.Diamond
                    g.FillPolygon(br, {New PointF(p.X, p.Y - r), New PointF(p.X - r, p.Y), New PointF(p.X, p.Y + r), New PointF(p.X + r, p.Y)})
                Case Else
                    g.FillEllipse(br, p.X - r, p.Y - r, 2 * r, 2 * r)
            End Select
        End Sub
    End Class

End Namespace
