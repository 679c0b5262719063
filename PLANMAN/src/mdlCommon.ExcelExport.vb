' Helpers for filling DevExpress lookup editors from SQL, adding report-header columns to a
' DataTable, and exporting grids, reports and tables to Excel or PDF. Most export routines share
' one pattern. They build an rptExcel from a DataTable and a caption list, then write it to temp0
' through temp20 in the application startup folder, stopping at the first name that works. The
' ExportToExcel overloads open that file in its associated program. The ExportToStream overloads
' instead load it into a Spire.Xls Workbook, and DeleteTempData removes the same numbered files
' afterwards.
Imports System.IO
Imports DevExpress.Export
Imports ESSConnect
Imports ESSUtility
Imports ESS
Imports ESS.Bussines
Imports DevExpress.Data
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports ESS.Objects
Imports PLANMAN.Class_sonet
Imports System.Globalization
Imports System.Drawing.Printing
Imports System.Globalization.Calendar
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports TorvoLor
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports OfficeOpenXml

Partial Module mdlCommon

    'Khởi tạo giá trị mặc định cho lookupEdit
    Public Sub FillLuTuanThu(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit, ByVal ID_kh As Integer)
        ' Loads every week row of the single plan whose ID_kh is given, ordered by the first four
        ' characters of Nam_hoc and then by Tuan_thu; the integer is inlined into the SQL text.
        Dim _table = Connect.SelectTable("SELECT b.* FROM PLAN_KeHoachNam a JOIN 
PLAN_KeHoachTuan b ON b.ID_kh = a.ID_kh 
WHERE a.ID_kh =  " & ID_kh & "
ORDER BY LEFT(a.Nam_hoc,4), b.Tuan_thu")
        ' Popup columns for week number, start date and end date, each 20 wide; the field names
        ' must match columns returned by the query above.
        Dim listColumn As List(Of LookUpColumn_Info)
        listColumn = New List(Of LookUpColumn_Info)
        listColumn.Add(New LookUpColumn_Info("Tuan_thu", "Tuần", 20))
        listColumn.Add(New LookUpColumn_Info("Tu_ngay", "Từ ngày", 20))
        listColumn.Add(New LookUpColumn_Info("Den_ngay", "Đến ngày", 20))

        ' The old binding is dropped before the search mode and the new table are applied, so the
        ' editor always ends up bound to the freshly loaded rows.
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _table
        ' Value and display are both Tuan_thu, so EditValue is the week number itself and NullText
        ' shows until a week is picked.
        LookUpEdit.Properties.ValueMember = "Tuan_thu"
        LookUpEdit.Properties.DisplayMember = "Tuan_thu"
        LookUpEdit.Properties.NullText = "Chọn tuần"
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        ' Clearing first stops repeated calls on the same editor from piling up duplicate popup
        ' columns.
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(listColumn) Then
            For Each item As LookUpColumn_Info In listColumn
                Dim col As DevExpress.XtraEditors.Controls.LookUpColumnInfo
                col = New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width

                LookUpEdit.Properties.Columns.Add(col)
            Next

        End If

    End Sub

    'Khởi tạo giá trị mặc định cho lookupEdit

    Public Sub FillLookupEdit(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit, ByVal Sql As String)
        ' Only the data source is replaced; ValueMember, DisplayMember and popup columns stay as
        ' the caller configured them.
        Dim _table = Connect.SelectTable(Sql, True)
        LookUpEdit.Properties.DataSource = _table
    End Sub

    'Ham doc tham so bat ky
    Public Function Doc_tham_so(key As String) As Object
        ' Any exception from the business layer is swallowed and "" returned, so callers cannot
        ' tell a failed read from a parameter whose value is empty.
        Try
            Dim ThamSo_Bus As ThamSoHeThong_Bussines = New ThamSoHeThong_Bussines()
            Return ThamSo_Bus.Doc_tham_so(key)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    'Xem tuan thu mấy trong năm
    Public Function GetWeekOrderInYear(ByVal time As DateTime) As Integer
        ' The week number follows the current culture's calendar, week rule and first weekday, so
        ' results vary with regional settings; under a FirstDay rule with Sunday starts, 7 Jan
        ' 2024 (a Sunday) gives week 2.
        Dim myCI As CultureInfo = CultureInfo.CurrentCulture
        Dim myCal As Calendar
        myCal = myCI.Calendar
        Dim myCWR As CalendarWeekRule
        Dim myFirstDOW As DayOfWeek

        myCWR = myCI.DateTimeFormat.CalendarWeekRule
        myFirstDOW = myCI.DateTimeFormat.FirstDayOfWeek
        Dim myWeekOfYear As Integer = myCal.GetWeekOfYear(time, myCWR, myFirstDOW)
        Return myWeekOfYear
    End Function

    ''' <summary>
    ''' Stores one header value as a column typed from the value's runtime type and sets it in row
    ''' 0; a column that already exists is left as is, and a Nothing value fails at GetType and is
    ''' silently skipped.
    ''' </summary>
    Public Sub AddTieuDe(ByVal dataTable As DataTable, ByVal Name As String, ByVal Value As Object)
        Try
            If dataTable.Columns.Contains(Name) Then Return
            Dim DataColumn As New DataColumn
            DataColumn.ColumnName = Name
            ' The default value means rows created after this column exists also carry the header
            ' value, not only row 0.
            DataColumn.DataType = Value.GetType
            DataColumn.DefaultValue = Value
            dataTable.Columns.Add(DataColumn)
            ' An empty table gets one blank row so the header value has a row to live in.
            If dataTable.Rows.Count = 0 Then
                dataTable.Rows.Add(dataTable.NewRow)
            End If
            dataTable.Rows(0)(Name) = Value
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Attaches the standard place/date, ministry, school, six title and six signer fields to a
    ''' table used as report data; GetReportHeader must run first because it refreshes the
    ''' g-prefixed globals read below.
    ''' </summary>
    Public Sub AddTieuDe(ByVal dataTable As DataTable, Optional ByVal TableName As String = "")
        Try
            ' An empty or missing TableName keeps the table's current name.
            If Not String.IsNullOrEmpty(TableName) Then
                dataTable.TableName = TableName
            End If
            Call GetReportHeader()
            ' Because the single-value overload returns early for existing columns, calling this
            ' twice on one table keeps the first call's values; both date fields are the signing
            ' place, a space, then the date text.
            AddTieuDe(dataTable, "Ngay_thang_nam", String.Format("{0} {1}", gTieu_de_noi_ky, GetReportDate))
            AddTieuDe(dataTable, "Ngay_thang_nam_none", String.Format("{0} {1}", gTieu_de_noi_ky, GetReportDateNone))
            AddTieuDe(dataTable, "Tieu_de_ten_bo", gTieu_de_ten_bo)
            AddTieuDe(dataTable, "Tieu_de_ten_truong", gTieu_de_ten_truong)
            AddTieuDe(dataTable, "Tieu_de_noi_ky", gTieu_de_noi_ky)

            AddTieuDe(dataTable, "Tieu_de_chuc_danh1", gTieu_de_chuc_danh1)
            AddTieuDe(dataTable, "Tieu_de_chuc_danh2", gTieu_de_chuc_danh2)
            AddTieuDe(dataTable, "Tieu_de_chuc_danh3", gTieu_de_chuc_danh3)
            AddTieuDe(dataTable, "Tieu_de_chuc_danh4", gTieu_de_chuc_danh4)
            AddTieuDe(dataTable, "Tieu_de_chuc_danh5", gTieu_de_chuc_danh5)
            AddTieuDe(dataTable, "Tieu_de_chuc_danh6", gTieu_de_chuc_danh6)

            AddTieuDe(dataTable, "Tieu_de_nguoi_ky1", gTieu_de_nguoi_ky1)
            AddTieuDe(dataTable, "Tieu_de_nguoi_ky2", gTieu_de_nguoi_ky2)
            AddTieuDe(dataTable, "Tieu_de_nguoi_ky3", gTieu_de_nguoi_ky3)
            AddTieuDe(dataTable, "Tieu_de_nguoi_ky4", gTieu_de_nguoi_ky4)
            AddTieuDe(dataTable, "Tieu_de_nguoi_ky5", gTieu_de_nguoi_ky5)
            AddTieuDe(dataTable, "Tieu_de_nguoi_ky6", gTieu_de_nguoi_ky6)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only the .xls branch uses these options; .xlsx and .pdf use the grid's default export
    ''' settings.
    ''' </summary>
    Public Sub ExportGirdControlToFile(ByVal Gird As DevExpress.XtraGrid.GridControl)
        Dim xlsOptions As DevExpress.XtraPrinting.XlsExportOptionsEx = New DevExpress.XtraPrinting.XlsExportOptionsEx()
        xlsOptions.ExportType = DevExpress.Export.ExportType.WYSIWYG
        xlsOptions.AllowFixedColumnHeaderPanel = DevExpress.Utils.DefaultBoolean.True
        xlsOptions.AllowFixedColumns = DevExpress.Utils.DefaultBoolean.True
        xlsOptions.ShowGridLines = True
        xlsOptions.TextExportMode = DevExpress.XtraPrinting.TextExportMode.Text
        Dim SaveFileDialog As SaveFileDialog = New SaveFileDialog
        SaveFileDialog.Filter = "Excel cũ|*.xls|Excel mới|*.xlsx|Pdf|*.pdf"
        If SaveFileDialog.ShowDialog() = DialogResult.OK Then
            Dim path As String = SaveFileDialog.FileName
            Dim ext As Object = (New IO.FileInfo(path)).Extension
            ' The extension picked through the filter decides the format; the file is then opened
            ' with the shell's associated program.
            Select Case ext
                Case ".xls"
                    Gird.ExportToXls(path, xlsOptions)
                Case ".xlsx"
                    Gird.ExportToXlsx(path)
                Case ".pdf"
                    Gird.ExportToPdf(path)
            End Select
            System.Diagnostics.Process.Start(path)
        End If
    End Sub
    ''' <summary>
    ''' Works on the grid's first view only; the New GridView is replaced at once, and the method
    ''' returns quietly when the view has no data source.
    ''' </summary>
    Public Sub ExportToExcel(ByVal gridControl As DevExpress.XtraGrid.GridControl)
        Dim view = New DevExpress.XtraGrid.Views.Grid.GridView
        view = gridControl.ViewCollection(0)
        If IsNothing(view.DataSource) Then
            Exit Sub
        End If
        ' The view must be bound to a DataView; ToTable then gives a copy, so removing columns
        ' below leaves the grid untouched.
        Dim dataView As DataView = view.DataSource
        Dim dataTable = dataView.ToTable
        Dim columnNames As New List(Of String)
        Dim columnCaptions As New List(Of String)
        ' Only visible grid columns survive; hidden grid columns and table columns not in the grid
        ' are dropped.
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            If column.Visible Then
                columnNames.Add(column.FieldName)
            End If
        Next
        ' Looping over a copy's columns allows removal from the real table mid-loop; captions are
        ' added in table column order, so for columns A, B, C with B hidden the result is A, C
        ' with captions [A's, C's].
        For Each column As DataColumn In dataTable.Copy().Columns
            If Not columnNames.Contains(column.ColumnName) Then
                dataTable.Columns.Remove(column.ColumnName)
            Else
                columnCaptions.Add(view.Columns(column.ColumnName).Caption)
            End If
        Next

        Dim rptExcel = New rptExcel(dataTable, columnCaptions, PaperKind.A3, True, False)

        ' Tries temp0.xls to temp20.xls; if writing or opening throws, such as when an earlier
        ' temp file is still open and locked, the next name is tried, and if all 21 fail nothing
        ' is shown.
        For i = 0 To 20
            Dim file As String = Application.StartupPath & "\temp" & i.ToString & ".xls"
            Try
                rptExcel.ExportToXls(file)
                Process.Start(file)
            Catch ex As Exception
                Continue For
            End Try
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Same numbered-file retry for a report that is already built.
    ''' </summary>
    Public Sub ExportToExcel(ByVal rpt As XtraReport)
        For i = 0 To 20
            Dim file As String = Application.StartupPath & "\temp" & i.ToString & ".xls"
            Try
                rpt.ExportToXls(file)
                Process.Start(file)
            Catch ex As Exception
                Continue For
            End Try
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Like the first grid overload but writes .xlsx and has no empty-data-source check; a
    ''' non-empty gPath replaces the temp name on every attempt, so all 21 attempts target that one
    ''' path.
    ''' </summary>
    Public Sub ExportToExcel(ByVal gridControl As DevExpress.XtraGrid.GridControl, Optional ByVal gPath As String = "")
        Dim view = New DevExpress.XtraGrid.Views.Grid.GridView
        view = gridControl.ViewCollection(0)
        Dim dataView As DataView = view.DataSource
        Dim dataTable = dataView.ToTable
        Dim columnNames As New List(Of String)
        Dim columnCaptions As New List(Of String)
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            If column.Visible Then
                columnNames.Add(column.FieldName)
            End If
        Next
        For Each column As DataColumn In dataTable.Copy().Columns
            If Not columnNames.Contains(column.ColumnName) Then
                dataTable.Columns.Remove(column.ColumnName)
            Else
                columnCaptions.Add(view.Columns(column.ColumnName).Caption)
            End If
        Next

        Dim rptExcel = New rptExcel(dataTable, columnCaptions, PaperKind.A3, True, False)

        For i = 0 To 20
            Dim file As String = Application.StartupPath & "\temp" & i.ToString & ".xlsx"
            If gPath <> "" Then
                file = gPath
            End If
            Try
                rptExcel.ExportToXlsx(file)
                Process.Start(file)
            Catch ex As Exception
                Continue For
            End Try
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Keeps all columns and takes captions from STU_DM_Excel (FileName to FileCaption), falling
    ''' back to the column name; the first matching mapping row wins.
    ''' </summary>
    Public Function ExportToStream(dt As DataTable) As Spire.Xls.Workbook
        Dim columnNames As New List(Of String)
        Dim columnCaptions As New List(Of String)
        Dim dataTable_caption = Connect.SelectTable("SELECT FileName, FileCaption FROM STU_DM_Excel")
        For Each column As DataColumn In dt.Copy().Columns
            Dim row = dataTable_caption.Select("FileName = '" & column.ColumnName & "'")

            If row.Length > 0 Then
                columnCaptions.Add(row(0)("FileCaption"))
            Else
                columnCaptions.Add(column.ColumnName)
            End If
        Next

        Dim rptExcel = New rptExcel(dt, columnCaptions, PaperKind.A3, True, False)
        ' Created before the loop, so if all 21 attempts fail an empty workbook is still returned
        ' rather than Nothing.
        Dim wb = New Spire.Xls.Workbook()
        For i = 0 To 20
            Dim file As String = Application.StartupPath & "\temp" & i.ToString & ".xlsx"
            Try
                rptExcel.ExportToXlsx(file)
                wb.LoadFromFile(file)
            Catch ex As Exception
                Continue For
            End Try

            Exit For
        Next

        Return wb
    End Function
    Public Function ExportToStream(dv As DataView) As Spire.Xls.Workbook
        ' DataView.ToTable keeps only the rows the view's filter passes, in its sort order, so the
        ' export matches what the view shows.
        Dim dt As DataTable = dv.ToTable
        Dim columnNames As New List(Of String)
        Dim columnCaptions As New List(Of String)
        Dim dataTable_caption = Connect.SelectTable("SELECT FileName, FileCaption FROM STU_DM_Excel")
        For Each column As DataColumn In dt.Copy().Columns
            Dim row = dataTable_caption.Select("FileName = '" & column.ColumnName & "'")

            If row.Length > 0 Then
                columnCaptions.Add(row(0)("FileCaption"))
            Else
                columnCaptions.Add(column.ColumnName)
            End If
        Next

        Dim rptExcel = New rptExcel(dt, columnCaptions, PaperKind.A3, True, False)
        Dim wb = New Spire.Xls.Workbook()
        For i = 0 To 20
            Dim file As String = Application.StartupPath & "\temp" & i.ToString & ".xlsx"
            Try
                rptExcel.ExportToXls(file)
                wb.LoadFromFile(file)
            Catch ex As Exception
                Continue For
            End Try

            Exit For
        Next

        Return wb
    End Function

    ''' <summary>
    ''' Writes the given report to the first usable temp name and loads that file into the returned
    ''' workbook.
    ''' </summary>
    Public Function ExportToStream(rpt As XtraReport) As Spire.Xls.Workbook
        Dim wb = New Spire.Xls.Workbook()
        For i = 0 To 20
            Dim file As String = Application.StartupPath & "\temp" & i.ToString & ".xlsx"

            Try
                rpt.ExportToXls(file)
                wb.LoadFromFile(file)
            Catch ex As Exception
                Continue For
            End Try

            Exit For
        Next

        Return wb
    End Function

    ''' <summary>
    ''' Same column trimming and caption matching as the grid ExportToExcel, but the result is
    ''' loaded into a workbook instead of opened.
    ''' </summary>
    Public Function ExportToStream(gridControl As DevExpress.XtraGrid.GridControl) As Spire.Xls.Workbook
        Dim view = New DevExpress.XtraGrid.Views.Grid.GridView
        view = gridControl.ViewCollection(0)
        Dim dataView As DataView = view.DataSource
        Dim dataTable = dataView.ToTable
        Dim columnNames As New List(Of String)
        Dim columnCaptions As New List(Of String)
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            If column.Visible Then
                columnNames.Add(column.FieldName)
            End If
        Next
        For Each column As DataColumn In dataTable.Copy().Columns
            If Not columnNames.Contains(column.ColumnName) Then
                dataTable.Columns.Remove(column.ColumnName)
            Else
                columnCaptions.Add(view.Columns(column.ColumnName).Caption)
            End If
        Next

        Dim rptExcel = New rptExcel(dataTable, columnCaptions, PaperKind.A3, True, False)
        Dim wb = New Spire.Xls.Workbook()

        For i = 0 To 20
            Dim file As String = Application.StartupPath & "\temp" & i.ToString & ".xlsx"
            Try
                rptExcel.ExportToXlsx(file)
                wb.LoadFromFile(file)
            Catch ex As Exception
                Continue For
            End Try

            Exit For
        Next
        Return wb
    End Function

    ''' <summary>
    ''' Exports the grid control directly with the same WYSIWYG options as ExportGirdControlToFile,
    ''' so the file reflects the grid layout rather than a rebuilt rptExcel.
    ''' </summary>
    Public Function ExportToStream_ver2(gridControl As DevExpress.XtraGrid.GridControl) As Spire.Xls.Workbook
        Dim xlsOptions As DevExpress.XtraPrinting.XlsExportOptionsEx = New DevExpress.XtraPrinting.XlsExportOptionsEx()
        xlsOptions.ExportType = DevExpress.Export.ExportType.WYSIWYG
        xlsOptions.AllowFixedColumnHeaderPanel = DevExpress.Utils.DefaultBoolean.True
        xlsOptions.AllowFixedColumns = DevExpress.Utils.DefaultBoolean.True
        xlsOptions.ShowGridLines = True
        xlsOptions.TextExportMode = DevExpress.XtraPrinting.TextExportMode.Text

        Dim wb = New Spire.Xls.Workbook()

        For i = 0 To 20
            Dim file As String = Application.StartupPath & "\temp" & i.ToString & ".xls"
            Try
                gridControl.ExportToXls(file, xlsOptions)
                wb.LoadFromFile(file)
            Catch ex As Exception
                Continue For
            End Try

            Exit For
        Next
        Return wb
    End Function
    ' Xoá data temp
    Public Sub DeleteTempData()
        ' Covers the same temp0 to temp20 names, in both .xls and .xlsx, that the export routines
        ' write.
        For i = 0 To 20
            Dim tempFile As String = Application.StartupPath & "\temp" & i.ToString & ".xls"
            Try
                If File.Exists(tempFile) Then
                    File.Delete(tempFile)
                End If
            Catch ex As Exception
                ' If deleting the .xls for an index fails, Continue For also skips the .xlsx with
                ' that index.
                Continue For
            End Try
            Dim file2 As String = Application.StartupPath & "\temp" & i.ToString & ".xlsx"
            Try
                If File.Exists(file2) Then
                    File.Delete(file2)
                End If
            Catch ex As Exception
                Continue For
            End Try
        Next
    End Sub
    'Xuất dữ liệu ra excel
    Public Sub ExportDataTableToExcel(dt As DataTable)
        Try
            ' Declared As Object, so its members are resolved at run time; that is why Filename,
            ' spelled differently from FileName, still resolves.
            Dim saveFileDialog As Object = New SaveFileDialog
            saveFileDialog.Filter = "Excel |*.xlsx"
            saveFileDialog.Title = "Save Excel"


            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Using package As ExcelPackage = New ExcelPackage
                    ' A single sheet named Data; the whole sheet gets Times New Roman 12 before
                    ' the header row is restyled.
                    Dim workSheet As OfficeOpenXml.ExcelWorksheet = package.Workbook.Worksheets.Add("Data")
                    With workSheet.Cells
                        .Style.Font.Name = "Times New Roman"
                        .Style.Font.Size = "12"
                    End With
                    'Set Style and backGround for Header
                    With workSheet.Cells(1, 1, 1, dt.Columns.Count)
                        ' Row 1 from column 1 to the table's column count is the header band: bold
                        ' 13pt, light grey fill, centered.
                        .Style.Font.Bold = True
                        .Style.Font.Size = 13
                        .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                        .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    End With

                    'fill data
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' Data starts at row 2 because row 1 holds headers, and EPPlus cells are
                        ' 1-based, so table row 0, column 0 lands in cell (2,1); every value is
                        ' written as text via ToString, and DBNull becomes an empty string.
                        For j As Integer = 0 To dt.Columns.Count - 1
                            workSheet.Cells(i + 2, j + 1).Value = dt.Rows(i)(j).ToString()
                        Next
                    Next

                    'fill header
                    For j As Integer = 0 To dt.Columns.Count - 1
                        Dim col = workSheet.Column(j + 1)
                        ' Headers use the raw column names, not captions from STU_DM_Excel.
                        workSheet.Cells(1, j + 1).Value = dt.Columns(j).ColumnName
                    Next

                    'AutoFit
                    workSheet.Cells.AutoFitColumns()

                    'boder column
                    With workSheet.Cells(1, 1, dt.Rows.Count + 1, dt.Columns.Count)
                        ' Borders span header plus data; for 3 rows and 4 columns this is A1:D4.
                        .Style.Border.Top.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                        .Style.Border.Left.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                        .Style.Border.Bottom.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                        .Style.Border.Right.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                    End With


                    ' FileMode.Create overwrites an existing file, and the Using blocks close the
                    ' stream and package before the file is opened below.
                    Using stream As FileStream = New FileStream(saveFileDialog.Filename, FileMode.Create)
                        package.SaveAs(stream)
                    End Using

                End Using

                Process.Start(saveFileDialog.Filename)
            End If

        Catch ex As Exception
            ' Every failure, from the dialog through saving to opening, ends in this one generic
            ' message and the exception details are discarded.
            MessageBox.Show("Có lỗi, xin thử lại", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ' A valid sheet name: characters Excel refuses become "_", at most 31 characters, and a name already in the
    ' workbook gets " (2)", " (3)", ….
    Public Function TenSheetHopLe(ten As String, wb As Spire.Xls.Workbook) As String
        For Each c As Char In ":\/?*[]"
            ten = ten.Replace(c, "_"c)
        Next
        ' Outer spaces are removed first, then apostrophes, which Excel does not allow at the
        ' start or end of a sheet name; a name left empty becomes "Sheet".
        ten = ten.Trim().Trim("'"c)
        If ten = "" Then ten = "Sheet"
        If ten.Length > 31 Then ten = ten.Substring(0, 31)
        Dim goc As String = ten
        Dim so As Integer = 1
        Dim trung As Boolean = True
        ' Rechecks the whole workbook after each new suffix, comparing case-insensitively; with
        ' sheets "Data" and "data (2)", the name "Data" becomes "Data (2)", then "Data (3)".
        While trung
            trung = False
            For i As Integer = 0 To wb.Worksheets.Count - 1
                If String.Equals(wb.Worksheets(i).Name, ten, StringComparison.OrdinalIgnoreCase) Then
                    trung = True
                    Exit For
                End If
            Next
            If trung Then
                so += 1
                Dim hauTo As String = " (" & so & ")"
                ' Suffixes replace rather than stack because they build on goc; a 31-character
                ' base with " (2)" keeps its first 27 characters, giving exactly 31.
                ten = goc.Substring(0, Math.Min(goc.Length, 31 - hauTo.Length)) & hauTo
            End If
        End While
        Return ten
    End Function
End Module
