' Turns a DataTable into a report laid out in code, with each table column becoming one
' equal-width cell in a header row and in a data-bound detail row, in table order. Non-empty
' titles stack as bold centred lines in a report header. The column header goes either to a page
' header band, so it repeats on every page, or under the titles, so it prints once. PaperSize
' supplies the sheet size that the usable width comes from.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports System.Drawing.Printing

''' <summary>
''' A plain tabular report of a DataTable: one column for each table column, headed by the given
''' captions, with the column header on every page or only at the top.
''' </summary>
Public Class rptExcel
    Inherits XtraReport

    Public Sub New(ByVal dt As DataTable, ByVal columnCaptions As List(Of String), ByVal paper As PaperKind,
                   ByVal isLandscape As Boolean, ByVal headerOnEveryPage As Boolean, Optional ByVal titles As String() = Nothing)
        Me.DataSource = dt
        Me.PaperKind = paper
        Me.Landscape = isLandscape
        Me.Margins = New Margins(40, 40, 40, 40)
        Dim size As Size = PaperSize(paper)
        ' Both 40-unit side margins are taken off, and landscape uses the sheet's long side as its
        ' width: A4 landscape gives 1169 − 80 = 1089.
        Dim usable As Single = If(isLandscape, size.Height, size.Width) - 80
        ' Math.Max keeps a table with no columns from dividing by zero. For example, 8 columns on
        ' A4 landscape get 1089 / 8 ≈ 136 each.
        Dim colWidth As Single = usable / Math.Max(1, dt.Columns.Count)

        Dim headerRow As New XRTableRow With {.HeightF = 25}
        Dim bodyRow As New XRTableRow With {.HeightF = 22}
        For i As Integer = 0 To dt.Columns.Count - 1
            ' Captions pair with columns by position. Surplus captions are ignored, and a missing
            ' caption or a Nothing list falls back to the column name.
            Dim caption As String = If(columnCaptions IsNot Nothing AndAlso i < columnCaptions.Count, columnCaptions(i), dt.Columns(i).ColumnName)
            headerRow.Cells.Add(New XRTableCell With {.Text = caption, .WidthF = colWidth, .Font = New Font("Times New Roman", 10, FontStyle.Bold),
                                                      .TextAlignment = TextAlignment.MiddleCenter})
            Dim cell As New XRTableCell With {.WidthF = colWidth, .Font = New Font("Times New Roman", 10)}
            cell.DataBindings.Add("Text", Nothing, dt.Columns(i).ColumnName)
            bodyRow.Cells.Add(cell)
        Next
        Dim headerTable As New XRTable With {.LocationFloat = New PointFloat(0, 0), .WidthF = usable, .HeightF = 25, .Borders = BorderSide.All}
        headerTable.Rows.Add(headerRow)
        Dim bodyTable As New XRTable With {.LocationFloat = New PointFloat(0, 0), .WidthF = usable, .HeightF = 22, .Borders = BorderSide.All}
        bodyTable.Rows.Add(bodyRow)

        Dim top As New ReportHeaderBand With {.HeightF = 0}
        Dim y As Single = 0
        For Each title As String In If(titles, New String() {})
            ' Empty titles leave no gap, because y advances only for printed lines.
            If String.IsNullOrEmpty(title) Then Continue For
            top.Controls.Add(New XRLabel With {.Text = title, .LocationFloat = New PointFloat(0, y), .WidthF = usable, .HeightF = 24,
                                               .Font = New Font("Times New Roman", 12, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter})
            y += 26
        Next
        Dim detail As New DetailBand With {.HeightF = 22}
        detail.Controls.Add(bodyTable)
        If headerOnEveryPage Then
            Dim pageHeader As New PageHeaderBand With {.HeightF = 25}
            pageHeader.Controls.Add(headerTable)
            Me.Bands.Add(pageHeader)
        Else
            ' Here the header sits 6 units below the last title, and y grows by 31 (that gap plus
            ' its 25-unit height), so the band height set below covers it.
            headerTable.LocationFloat = New PointFloat(0, y + 6)
            y += 31
            top.Controls.Add(headerTable)
        End If
        top.HeightF = y
        Me.Bands.AddRange(New Band() {top, detail})
    End Sub

    ''' <summary>
    ''' Sheet sizes are in hundredths of an inch, width by height in portrait. Any kind not listed
    ''' is treated as A4.
    ''' </summary>
    Private Shared Function PaperSize(ByVal paper As PaperKind) As Size
        Select Case paper
            Case PaperKind.A3 : Return New Size(1169, 1654)
            Case PaperKind.A5 : Return New Size(583, 827)
            Case PaperKind.Letter : Return New Size(850, 1100)
            Case Else : Return New Size(827, 1169)
        End Select
    End Function
End Class
