' Stand-in for the DevExpress.XtraReports.UI report controls: XRLabel, XRTable, XRTableRow, XRTableCell, XRLine,
' XRPanel, XRPictureBox, XRCheckBox, XRSubreport, XRPageInfo, XRRichText, XRPageBreak, XRShape, XRCrossBandBox,
' XRCrossBandLine, written from the program's report designers and report code.
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI
    Public Class XRLabel
        Inherits XRControl
    End Class

    Public Class XRCheckBox
        Inherits XRLabel
        Public Property Checked As Boolean
    End Class

    Public Class XRRichText
        Inherits XRLabel
        Private _rtf As String = ""
        ''' <summary>Rich text as saved by a designer; the plain text is what is printed.</summary>
        Public Property SerializableRtfString As String
            Get
                Return _rtf
            End Get
            Set(value As String)
                _rtf = value
                Text = RtfToText(value)
            End Set
        End Property
        Private Shared Function RtfToText(rtf As String) As String
            If String.IsNullOrEmpty(rtf) Then Return ""
            Dim s = rtf
            If Not s.TrimStart().StartsWith("{\rtf") Then
                Try
                    s = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(s))
                Catch
                    Return rtf
                End Try
            End If
            Try
                Using box As New RichTextBox()
                    box.Rtf = s
                    Return box.Text
                End Using
            Catch
                Return s
            End Try
        End Function
    End Class

    Public Class XRPageInfo
        Inherits XRLabel
        Public Property PageInfo As PageInfo = PageInfo.NumberOfTotal
    End Class

    Public Class XRLine
        Inherits XRControl
        Public Property LineWidth As Single = 1
        Public Property LineDirection As LineDirection = LineDirection.Horizontal
    End Class

    Public Class XRPanel
        Inherits XRControl
    End Class

    Public Class XRShape
        Inherits XRControl
        Public Property Shape As DevExpress.XtraPrinting.Shape.ShapeBase
        Public Property LineWidth As Integer = 1
    End Class

    Public Class XRPictureBox
        Inherits XRControl
        Public Property Image As Image
        Public Property ImageUrl As String = ""
    End Class

    ''' <summary>Starts a new page at its position in the band.</summary>
    Public Class XRPageBreak
        Inherits XRControl
    End Class

    Public Class XRCrossBandControl
        Inherits XRControl
        Public Property StartBand As Band
        Public Property EndBand As Band
        Public Property StartPointFloat As DevExpress.Utils.PointFloat
        Public Property EndPointFloat As DevExpress.Utils.PointFloat
    End Class
    Public Class XRCrossBandBox
        Inherits XRCrossBandControl
    End Class
    Public Class XRCrossBandLine
        Inherits XRCrossBandControl
    End Class

    ''' <summary>Prints another report inside a band, at its own location; the band grows with it.</summary>
    Public Class XRSubreport
        Inherits XRControl
        Public Property ReportSource As XtraReport
    End Class

    Public Class XRTableCellCollection
        Inherits XRItemCollection(Of XRTableCell)
        Public Sub New(owner As XRControl)
            MyBase.New(owner)
        End Sub
    End Class
    Public Class XRTableRowCollection
        Inherits XRItemCollection(Of XRTableRow)
        Public Sub New(owner As XRControl)
            MyBase.New(owner)
        End Sub
    End Class

    ''' <summary>A table: rows share its height by Weight, cells share its width by Weight.</summary>
    Public Class XRTable
        Inherits XRControl
        Public ReadOnly Property Rows As XRTableRowCollection
        Public Sub New()
            Rows = New XRTableRowCollection(Me)
        End Sub
        Friend Overrides Function ChildItems() As IEnumerable(Of XRControl)
            Return Rows.Cast(Of XRControl)()
        End Function
        Friend Function RowTop(row As XRTableRow) As Single
            Dim y As Single = 0
            For Each r In Rows
                If r Is row Then Exit For
                y += r.HeightF
            Next
            Return y
        End Function
        ''' <summary>Inserts a new cell in every row, left of the column of the given cell; the given cell's row's new cell comes first.</summary>
        Public Function InsertColumnToLeft(cell As XRTableCell) As XRTableCell()
            Dim idx = cell.Index
            Dim res As New List(Of XRTableCell)
            For Each r In Rows
                Dim c As New XRTableCell()
                r.InsertCell(c, Math.Max(0, Math.Min(idx, r.Cells.Count)))
                If r Is cell.Row Then res.Insert(0, c) Else res.Add(c)
            Next
            Return res.ToArray()
        End Function
    End Class

    Public Class XRTableRow
        Inherits XRControl
        Public Property Weight As Double = 1
        Public ReadOnly Property Cells As XRTableCellCollection
        Public Sub New()
            Cells = New XRTableCellCollection(Me)
        End Sub
        Friend Overrides Function ChildItems() As IEnumerable(Of XRControl)
            Return Cells.Cast(Of XRControl)()
        End Function
        Public ReadOnly Property Table As XRTable
            Get
                Return TryCast(Parent, XRTable)
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Table Is Nothing, -1, Table.Rows.IndexOf(Me))
            End Get
        End Property
        Public Overrides Property HeightF As Single
            Get
                If Table Is Nothing Then Return MyBase.HeightF
                Dim sum = Table.Rows.Sum(Function(r) r.Weight)
                Return If(sum <= 0, 0, CSng(Table.HeightF * Weight / sum))
            End Get
            Set(value As Single)
                If Table Is Nothing OrElse Table.HeightF <= 0 Then MyBase.HeightF = value : Return
                Dim sum = Table.Rows.Sum(Function(r) r.Weight)
                Dim others = sum - Weight
                Dim otherH = Table.HeightF - HeightF
                If otherH > 0 AndAlso others > 0 Then Weight = value * others / otherH Else Weight = value
                Table.HeightF = otherH + value
            End Set
        End Property
        Public Overrides Property WidthF As Single
            Get
                Return If(Table Is Nothing, MyBase.WidthF, Table.WidthF)
            End Get
            Set(value As Single)
                If Table Is Nothing Then MyBase.WidthF = value Else Table.WidthF = value
            End Set
        End Property
        Friend Function CellWidths() As List(Of Single)
            Dim sum = Cells.Sum(Function(c) c.Weight)
            Return Cells.Select(Function(c) If(sum <= 0, 0.0F, CSng(WidthF * c.Weight / sum))).ToList()
        End Function
        Friend Sub SetCellWidths(widths As List(Of Single))
            For i = 0 To Cells.Count - 1
                Cells(i).Weight = Math.Max(0.0, widths(i))
            Next
        End Sub
        ''' <summary>Inserts a cell at index; it takes half the width of the cell that was there, so the row keeps its width.</summary>
        Public Sub InsertCell(cell As XRTableCell, index As Integer)
            Dim w = CellWidths()
            Dim neighbour = If(index < w.Count, index, w.Count - 1)
            Dim share As Single = 0
            If neighbour >= 0 Then share = w(neighbour) / 2 : w(neighbour) -= share
            If w.Count = 0 Then share = WidthF
            w.Insert(index, share)
            Cells.Insert(index, cell)
            SetCellWidths(w)
        End Sub
        ''' <summary>Removes a cell; its width goes to the neighbouring cell.</summary>
        Public Sub DeleteCell(cell As XRTableCell)
            Dim idx = Cells.IndexOf(cell)
            If idx < 0 Then Return
            Dim w = CellWidths()
            Dim gone = w(idx)
            w.RemoveAt(idx)
            Cells.RemoveAt(idx)
            If w.Count > 0 Then w(Math.Min(idx, w.Count - 1)) += gone
            SetCellWidths(w)
        End Sub
    End Class

    Public Class XRTableCell
        Inherits XRLabel
        Public Property Weight As Double = 1
        Public Property RowSpan As Integer = 1
        Public ReadOnly Property Row As XRTableRow
            Get
                Return TryCast(Parent, XRTableRow)
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Row Is Nothing, -1, Row.Cells.IndexOf(Me))
            End Get
        End Property
        Public ReadOnly Property PreviousCell As XRTableCell
            Get
                Dim i = Index
                Return If(i > 0, Row.Cells(i - 1), Nothing)
            End Get
        End Property
        ''' <summary>Setting the width moves the border with the next cell (or the previous one for the last cell).</summary>
        Public Overrides Property WidthF As Single
            Get
                If Row Is Nothing Then Return MyBase.WidthF
                Return Row.CellWidths()(Index)
            End Get
            Set(value As Single)
                If Row Is Nothing Then MyBase.WidthF = value : Weight = value : Return
                Dim w = Row.CellWidths()
                Dim i = Index
                Dim delta = value - w(i)
                w(i) = value
                If i < w.Count - 1 Then
                    w(i + 1) -= delta
                ElseIf i > 0 Then
                    w(i - 1) -= delta
                End If
                Row.SetCellWidths(w)
            End Set
        End Property
        Public Overrides Property HeightF As Single
            Get
                Return If(Row Is Nothing, MyBase.HeightF, Row.HeightF)
            End Get
            Set(value As Single)
                If Row Is Nothing Then MyBase.HeightF = value Else Row.HeightF = value
            End Set
        End Property
        Public Overrides Property SizeF As SizeF
            Get
                Return New SizeF(WidthF, HeightF)
            End Get
            Set(value As SizeF)
                MyBase.SizeF = value
            End Set
        End Property
        ''' <summary>The cell's position inside its table.</summary>
        Public Shadows ReadOnly Property LocationF As PointF
            Get
                ' Unlike DevExpress, where LocationF is a settable PointFloat, this stub's
                ' LocationF is read-only and a PointF.
                If Row Is Nothing Then Return MyBase.LocationF
                Dim w = Row.CellWidths()
                Dim x As Single = 0
                For k = 0 To Index - 1
                    x += w(k)
                Next
                Return New PointF(x, If(Row.Table Is Nothing, 0, Row.Table.RowTop(Row)))
            End Get
        End Property
    End Class
End Namespace
