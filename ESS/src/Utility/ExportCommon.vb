' Export of the program's grids to an Excel workbook (.xlsx, written with EPPlus): a C1FlexGrid, a
' DataGridView or a DevExpress GridView, under optional title lines (XlsCommon).
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Namespace ESSUtility

    ''' <summary>A title written above the exported table: Text merged over the cells From_cell:To_cell ("B1", "F1").</summary>
    Public Class XlsCommon
        ''' <summary>
        ''' From_cell and To_cell are joined as "From:To" into one EPPlus address in WriteSheet, so
        ''' each must be an A1-style cell reference; that range is merged and holds Text centred.
        ''' </summary>
        Public Property From_cell As String
        Public Property To_cell As String
        Public Property Text As String
        ''' <summary>
        ''' When Font is Nothing, WriteSheet keeps the sheet's default font for the title and
        ''' applies only Color.
        ''' </summary>
        Public Property Font As Font
        Public Property Color As Color

        Public Sub New(fromCell As String, toCell As String, text As String, font As Font, color As Color)
            From_cell = fromCell
            To_cell = toCell
            Me.Text = text
            Me.Font = font
            Me.Color = color
        End Sub
    End Class

    ''' <summary>
    ''' Each Export method flattens its grid into a rectangular Object(,) whose first headerRows
    ''' rows are the header; Save then asks for a path, and WriteSheet lays out the titles and the
    ''' table.
    ''' </summary>
    Public Class ExportCommon

        ''' <summary>Exports the grid from (startRow, startCol) of a new sheet; the fixed rows are the header and
        ''' equal neighbouring header cells are merged. Hidden rows and columns are left out unless exportHidden.</summary>
        Public Sub ExportFromC1flexgridToExcel(fg As C1.Win.C1FlexGrid.C1FlexGrid, titles As ArrayList, startRow As Integer,
                                               startCol As Integer, exportHidden As Boolean, fontName As String, fontSize As Single)
            ' Collects the indices of grid rows and columns to keep, in index order; hidden ones
            ' are skipped unless exportHidden is set.
            Dim rows As New List(Of Integer), cols As New List(Of Integer)
            For r As Integer = 0 To fg.Rows.Count - 1
                If exportHidden OrElse fg.Rows(r).Visible Then rows.Add(r)
            Next
            For c As Integer = 0 To fg.Cols.Count - 1
                If exportHidden OrElse fg.Cols(c).Visible Then cols.Add(c)
            Next
            ' The array is sized from the kept counts; if no column is kept, the upper bound -1
            ' makes a zero-length dimension, and WriteSheet then writes only the titles.
            Dim cells(rows.Count - 1, cols.Count - 1) As Object
            For i As Integer = 0 To rows.Count - 1
                For j As Integer = 0 To cols.Count - 1
                    cells(i, j) = fg(rows(i), cols(j))
                Next
            Next
            ' Header rows are the kept rows below Rows.Fixed; e.g. Fixed = 2 with row 1 hidden and
            ' exportHidden False gives headerRows 1. Kept indices are ascending, so these rows
            ' come first in cells.
            Dim headerRows As Integer = rows.Where(Function(r) r < fg.Rows.Fixed).Count()
            Save(cells, headerRows, titles, startRow, startCol, fontName, fontSize)
        End Sub

        ''' <summary>Exports the visible columns of a DataGridView, captions first.</summary>
        Public Sub ExportFromDataGridViewToExcel(grd As DataGridView, titles As ArrayList, startRow As Integer,
                                                 startCol As Integer, fontName As String, fontSize As Single)
            ' Ordering by DisplayIndex makes the sheet follow the on-screen column order, not the
            ' collection order.
            Dim cols = grd.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim rows = grd.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso r.Visible).ToList()
            ' Row 0 takes the captions, so the array has one more row than data rows; e.g. 10 rows
            ' and 4 columns give an 11 x 4 array.
            Dim cells(rows.Count, cols.Count - 1) As Object
            For j As Integer = 0 To cols.Count - 1
                cells(0, j) = cols(j).HeaderText
                For i As Integer = 0 To rows.Count - 1
                    ' cols(j).Index picks the cell, not j, because j is the display position and
                    ' can differ from the column's index.
                    cells(i + 1, j) = rows(i).Cells(cols(j).Index).Value
                Next
            Next
            Save(cells, 1, titles, startRow, startCol, fontName, fontSize)
        End Sub

        ''' <summary>Exports the visible columns and the rows of a DevExpress grid view as they are shown.</summary>
        Public Sub ExportFromDevGridViewToExcel(grv As DevExpress.XtraGrid.Views.Grid.GridView, titles As ArrayList, startRow As Integer,
                                                startCol As Integer, fontName As String, fontSize As Single)
            Dim cols = grv.VisibleColumns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().ToList()
            Dim rowHandles As New List(Of Integer)
            ' Rows are walked in visible order, so sorting and filtering stay as shown; group rows
            ' are skipped because they hold no cell values of their own.
            For i As Integer = 0 To grv.RowCount - 1
                Dim h As Integer = grv.GetVisibleRowHandle(i)
                If Not grv.IsGroupRow(h) Then rowHandles.Add(h)
            Next
            Dim cells(rowHandles.Count, cols.Count - 1) As Object
            For j As Integer = 0 To cols.Count - 1
                cells(0, j) = cols(j).GetCaption()
                For i As Integer = 0 To rowHandles.Count - 1
                    cells(i + 1, j) = grv.GetRowCellValue(rowHandles(i), cols(j))
                Next
            Next
            Save(cells, 1, titles, startRow, startCol, fontName, fontSize)
        End Sub

        ''' <summary>Asks where to save, writes titles and table, and offers to open the file.</summary>
        Private Sub Save(cells As Object(,), headerRows As Integer, titles As ArrayList, startRow As Integer, startCol As Integer,
                         fontName As String, fontSize As Single)
            Dim path As String
            Using dlg As New SaveFileDialog With {.Filter = "Excel (*.xlsx)|*.xlsx", .DefaultExt = "xlsx", .FileName = "DanhSach.xlsx"}
                ' Cancelling the dialog ends the export before anything is written.
                If dlg.ShowDialog() <> DialogResult.OK Then Return
                path = dlg.FileName
            End Using
            Using pkg As New ExcelPackage()
                Dim ws As ExcelWorksheet = pkg.Workbook.Worksheets.Add("Sheet1")
                ' Start row and column are raised to at least 1 because EPPlus cells are 1-based;
                ' e.g. startRow 0 writes from row 1.
                WriteSheet(ws, cells, headerRows, titles, Math.Max(startRow, 1), Math.Max(startCol, 1), fontName, fontSize)
                ' An existing file is removed so SaveAs creates it anew; exceptions from Delete or
                ' SaveAs are not caught here and reach the caller.
                If File.Exists(path) Then File.Delete(path)
                pkg.SaveAs(New FileInfo(path))
            End Using
            If MessageBox.Show("Đã xuất dữ liệu ra tệp " & path & ". Bạn có muốn mở tệp không?", "Thông báo",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    ' UseShellExecute opens the file with the program registered for .xlsx; a
                    ' failure is shown in a message instead of being thrown.
                    Process.Start(New ProcessStartInfo(path) With {.UseShellExecute = True})
                Catch ex As Exception
                    MessageBox.Show("Không mở được tệp: " & ex.Message, "Thông báo")
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Writes the titles, then the values from (r0, c0), then merges equal header cells, styles
        ''' the table and sets column widths; being Shared and Friend, it can fill any worksheet
        ''' without the dialog.
        ''' </summary>
        Friend Shared Sub WriteSheet(ws As ExcelWorksheet, cells As Object(,), headerRows As Integer, titles As ArrayList,
                                     r0 As Integer, c0 As Integer, fontName As String, fontSize As Single)
            ' Titles are placed at their own addresses, regardless of r0 and c0, so the table
            ' start must lie below them or the values overwrite them.
            If titles IsNot Nothing Then
                For Each t As Object In titles
                    Dim x As XlsCommon = TryCast(t, XlsCommon)
                    ' Items of any other type in titles are skipped without notice.
                    If x Is Nothing Then Continue For
                    Dim rg As ExcelRange = ws.Cells(x.From_cell & ":" & x.To_cell)
                    rg.Merge = True
                    rg.Value = x.Text
                    rg.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    If x.Font IsNot Nothing Then
                        rg.Style.Font.SetFromFont(x.Font)
                    End If
                    rg.Style.Font.Color.SetColor(x.Color)
                Next
            End If
            Dim nr As Integer = cells.GetLength(0), nc As Integer = cells.GetLength(1)
            ' An empty table stops here, after the titles: no values, borders, styles or widths.
            If nr = 0 OrElse nc = 0 Then Return
            For i As Integer = 0 To nr - 1
                For j As Integer = 0 To nc - 1
                    Dim v As Object = cells(i, j)
                    ' DBNull becomes Nothing so the sheet cell is left empty.
                    ws.Cells(r0 + i, c0 + j).Value = If(IsDBNull(v), Nothing, v)
                Next
            Next
            ' Header rows: runs of equal text side by side become one merged cell.
            For i As Integer = 0 To headerRows - 1
                Dim j As Integer = 0
                While j < nc
                    Dim k As Integer = j
                    Dim txt As String = If(cells(i, j), "").ToString()
                    ' Example: header "A","A","B" at j = 0 moves k to 1, so cells 0 to 1 merge and
                    ' j becomes 2. Empty text never extends a run, so blank header cells stay
                    ' separate.
                    While k + 1 < nc AndAlso txt <> "" AndAlso If(cells(i, k + 1), "").ToString() = txt
                        k += 1
                    End While
                    If k > j Then ws.Cells(r0 + i, c0 + j, r0 + i, c0 + k).Merge = True
                    j = k + 1
                End While
            Next
            ' Font, wrapping and thin borders apply to the whole table, header included.
            Dim all As ExcelRange = ws.Cells(r0, c0, r0 + nr - 1, c0 + nc - 1)
            all.Style.Font.Name = fontName
            all.Style.Font.Size = fontSize
            all.Style.WrapText = True
            all.Style.Border.Top.Style = ExcelBorderStyle.Thin
            all.Style.Border.Bottom.Style = ExcelBorderStyle.Thin
            all.Style.Border.Left.Style = ExcelBorderStyle.Thin
            all.Style.Border.Right.Style = ExcelBorderStyle.Thin
            ' headerRows can be 0 when every fixed row is hidden; then no row is made bold.
            If headerRows > 0 Then
                Dim hdr As ExcelRange = ws.Cells(r0, c0, r0 + headerRows - 1, c0 + nc - 1)
                hdr.Style.Font.Bold = True
                hdr.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                hdr.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            End If
            For j As Integer = 0 To nc - 1
                ' Each column gets width 15; with WrapText, long values wrap onto more lines
                ' instead of widening the column.
                ws.Column(c0 + j).Width = 15
            Next
        End Sub
    End Class

End Namespace
