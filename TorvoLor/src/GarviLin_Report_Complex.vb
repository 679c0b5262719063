' Builds a whole XtraReport in code from the shared column list ReportModel.HeaderTable and the
' unit titles held in ReportModel, so both must be filled before the constructor runs, as
' lorlaVia_ReportView does. The constructor scales every column to the printable width, then adds
' four bands in order: the titles, a page header of captions, a detail row bound by field name,
' and a footer with totals and the optional signer. Cells with no field number the rows through
' the shared counter mRowNumber. Footer totals are worked out through Total when each footer cell
' prints, so they need a DataTable or DataView as DataSource; any other source gives 0.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing

''' <summary>
''' A list report laid out from ReportModel.HeaderTable: the unit's titles, the report title and the
''' two header lines, a table across the page's printable width with one column for each cell, in the
''' share of its width (a cell with no field numbers the rows),
''' the footer sums that the cells ask for, and the signer's block when asked.
''' </summary>
Public Class GarviLin_Report_Complex
    Inherits XtraReport

    ''' <summary>
    ''' Row counter used by the number cells: each BeforePrint of such a cell adds one before
    ''' showing it, so the first data row shows 1.
    ''' </summary>
    Private mRowNumber As Integer = 0

    Public Sub New(ByVal paper As PaperKind, ByVal isLandscape As Boolean, ByVal pageMargins As Margins, ByVal headerHeight As Integer,
                   ByVal Title As String, ByVal HeaderLeft As String, ByVal HeaderRight As String, ByVal showSigner As Boolean,
                   ByVal headerFontSize As Single, ByVal detailFontSize As Single)
        Me.PaperKind = paper
        Me.Landscape = isLandscape
        Me.Margins = pageMargins
        Dim width As Single = Me.PageWidth - Me.Margins.Left - Me.Margins.Right
        ' Example: portrait A4 is 827 hundredths wide, and margins of 30 and 30 leave a width of
        ' 767; columns of 90 and 300 sum to 390, so scale is about 1.97 and they print about 177
        ' and 590 wide.
        Dim scale As Single = width / ReportModel.HeaderTable.Values.Sum(Function(c) c.Width)
        Dim bold As New Font("Times New Roman", headerFontSize, FontStyle.Bold)
        Dim normal As New Font("Times New Roman", detailFontSize)

        Dim top As New ReportHeaderBand
        ' The two unit titles share the left half, the title spans the full width at y 50, and the
        ' two header lines split the width left and right at y 78.
        AddLabel(top, ReportModel.Tieu_de_ten_bo, 0, 0, width / 2, normal, TextAlignment.MiddleCenter)
        AddLabel(top, ReportModel.Tieu_de_ten_truong, 0, 20, width / 2, bold, TextAlignment.MiddleCenter)
        AddLabel(top, Title, 0, 50, width, New Font("Times New Roman", headerFontSize + 4, FontStyle.Bold), TextAlignment.MiddleCenter)
        AddLabel(top, HeaderLeft, 0, 78, width / 2, normal, TextAlignment.MiddleLeft)
        AddLabel(top, HeaderRight, width / 2, 78, width / 2, normal, TextAlignment.MiddleRight)
        top.HeightF = 100

        Dim headerRow As New XRTableRow With {.HeightF = headerHeight}
        Dim bodyRow As New XRTableRow With {.HeightF = 22}
        Dim footerRow As New XRTableRow With {.HeightF = 22}
        For Each cell As CellReport In ReportModel.HeaderTable.Values
            headerRow.Cells.Add(New XRTableCell With {.Text = cell.Caption, .WidthF = cell.Width * scale, .Font = bold, .TextAlignment = TextAlignment.MiddleCenter})
            Dim body As New XRTableCell With {.WidthF = cell.Width * scale, .Font = normal, .TextAlignment = cell.Alignment}
            ' An empty FieldName gets no binding; its text comes from mRowNumber at print time.
            If cell.FieldName = "" Then
                AddHandler body.BeforePrint, Sub(s, e)
                                                 mRowNumber += 1
                                                 DirectCast(s, XRTableCell).Text = mRowNumber.ToString()
                                             End Sub
            Else
                ' Nothing as the binding's source makes the cell read the report's own DataSource;
                ' an empty FormatString passes Nothing, so the value prints unformatted.
                body.DataBindings.Add("Text", Nothing, cell.FieldName, If(cell.FormatString = "", Nothing, cell.FormatString))
            End If
            bodyRow.Cells.Add(body)
            Dim footer As New XRTableCell With {.WidthF = cell.Width * scale, .Font = bold, .TextAlignment = cell.Alignment}
            ' Only a cell with a field and a Summary of exactly Sum or Count gets a total; any
            ' other Summary leaves its footer cell blank.
            If cell.FieldName <> "" AndAlso (cell.Summary = "Sum" OrElse cell.Summary = "Count") Then
                Dim field As String = cell.FieldName
                Dim func As String = cell.Summary
                AddHandler footer.BeforePrint, Sub(s, e) DirectCast(s, XRTableCell).Text = Total(field, func)
            End If
            footerRow.Cells.Add(footer)
        Next
        ' Header and body sit in separate one-row tables; placing the header table in a
        ' PageHeaderBand repeats the captions on every page.
        Dim headerTable As New XRTable With {.WidthF = width, .HeightF = headerHeight, .Borders = BorderSide.All}
        headerTable.Rows.Add(headerRow)
        Dim bodyTable As New XRTable With {.WidthF = width, .HeightF = 22, .Borders = BorderSide.All}
        bodyTable.Rows.Add(bodyRow)
        Dim pageHeader As New PageHeaderBand With {.HeightF = headerHeight}
        pageHeader.Controls.Add(headerTable)
        Dim detail As New DetailBand With {.HeightF = 22}
        detail.Controls.Add(bodyTable)
        Dim bottom As New ReportFooterBand
        ' The totals row is added only when some column asks for a total, so reports without
        ' totals print no empty bordered row.
        If ReportModel.HeaderTable.Values.Any(Function(c) c.Summary = "Sum" OrElse c.Summary = "Count") Then
            Dim footerTable As New XRTable With {.WidthF = width, .HeightF = 22, .Borders = BorderSide.All}
            footerTable.Rows.Add(footerRow)
            bottom.Controls.Add(footerTable)
        End If
        If showSigner Then
            ' The date is read when the constructor runs, not when the report prints.
            AddLabel(bottom, ReportModel.Tieu_de_noi_ky & ", ngày " & Now.Day & " tháng " & Now.Month & " năm " & Now.Year, width / 2, 30, width / 2, normal, TextAlignment.MiddleCenter)
            AddLabel(bottom, ReportModel.Tieu_de_chuc_danh, width / 2, 50, width / 2, bold, TextAlignment.MiddleCenter)
            AddLabel(bottom, ReportModel.Tieu_de_nguoi_ky, width / 2, 120, width / 2, bold, TextAlignment.MiddleCenter)
        End If
        ' 145 leaves room for the signer's name label at y 120 (120 + 20 = 140); without a signer,
        ' 25 fits the 22-high totals row.
        bottom.HeightF = If(showSigner, 145, 25)
        Me.Bands.AddRange(New Band() {top, pageHeader, detail, bottom})
    End Sub

    Private Function Total(ByVal field As String, ByVal func As String) As String
        ' Totals follow the rows as the view presents them (DefaultView for a table), so a filter
        ' on that view also narrows the totals.
        Dim rows As IEnumerable(Of DataRowView) = RowsOf(Me.DataSource)
        ' Count skips DBNull; Sum counts anything non-numeric, DBNull included, as 0. Example: 2,
        ' DBNull and 3.5 give Count 2 and Sum 5.5.
        If func = "Count" Then Return rows.Count(Function(r) Not IsDBNull(r(field))).ToString()
        Return rows.Sum(Function(r) If(IsNumeric(r(field)), CDbl(r(field)), 0)).ToString()
    End Function

    Private Shared Function RowsOf(ByVal source As Object) As IEnumerable(Of DataRowView)
        If TypeOf source Is DataTable Then Return DirectCast(source, DataTable).DefaultView.Cast(Of DataRowView)()
        If TypeOf source Is DataView Then Return DirectCast(source, DataView).Cast(Of DataRowView)()
        Return Enumerable.Empty(Of DataRowView)()
    End Function

    Private Shared Sub AddLabel(ByVal band As Band, ByVal text As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal f As Font, ByVal align As TextAlignment)
        band.Controls.Add(New XRLabel With {.Text = text, .LocationFloat = New DevExpress.Utils.PointFloat(x, y), .WidthF = w, .HeightF = 20, .Font = f, .TextAlignment = align})
    End Sub
End Class
