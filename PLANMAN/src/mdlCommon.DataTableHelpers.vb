' Shared helpers for the mdlCommon module. They filter, group, sum and join DataTable columns;
' check string formats; convert dates; and write Roman numerals. Two routines walk a form's
' control tree to set DevExpress grid column widths and to add Ctrl+V pasting. The table helpers
' return new tables built from a clone of the input schema, except AddAutoIncrementColumn, which
' adds a column in place. Other code uses them: getTongSoTin filters through SelectToTable,
' GetDanhSachThang calls GetNgayDauThang, and GetDanhSachNgay calls ConvertDateToInteger. Two
' checks query the database through Connect and turn any error into a fixed answer.
Imports System.Text.RegularExpressions
Imports ESS.Objects
Imports ESSConnect

Partial Module mdlCommon

#Region "Dtat Table"

    ''' <summary>
    ''' Builds one equality term of a DataTable filter expression. A null cell becomes "column IS
    ''' NULL", because an equality term would never match it. Any other value is written as quoted
    ''' text with its quotes doubled, so O'Hara becomes 'O''Hara'.
    ''' </summary>
    Private Function GroupFilterTerm(ByVal columnName As String, ByVal value As Object) As String
        If IsDBNull(value) Then Return String.Format("{0} IS NULL", columnName)
        Return String.Format("{0} = '{1}'", columnName, value.ToString().Replace("'", "''"))
    End Function
    ''' <summary>
    ''' Counts the rows for each distinct combination of columnNames and returns the combinations
    ''' sorted by that count. sortName is the direction placed after "Count", such as ASC or DESC.
    ''' For one column holding A, A, B, the result is A with 2 and B with 1.
    ''' </summary>
    Public Function ToTableGroupCount(ByVal dt As DataTable, ByVal sortName As String, ByVal ParamArray columnNames() As String) As DataTable
        Dim newTable = dt.DefaultView.ToTable(True, columnNames)
        newTable.Columns.Add("Count", GetType(Integer))
        For Each row As DataRow In newTable.Rows
            Dim filter As String = ""
            For i As Integer = 0 To columnNames.Count - 1
                If i = 0 Then
                    filter = GroupFilterTerm(columnNames(i), row(columnNames(i)))
                Else
                    filter += " AND " & GroupFilterTerm(columnNames(i), row(columnNames(i)))
                End If
            Next
            ' The filter ANDs one term per grouping column, such as "ColA = 'x' AND ColB IS NULL".
            ' Each count is a fresh Select over dt, so cost grows with combinations times rows.
            row("Count") = dt.Select(filter).Count()
        Next

        ' Sorting through a DataView and ToTable returns a sorted copy. newTable itself stays in
        ' first-seen order.
        Dim view As New DataView(newTable)
        view.Sort = "Count " & sortName  ' Sắp xếp theo cột "Count"

        Return view.ToTable()
    End Function
    ''' <summary>
    ''' Adds a 1-based row number column. If a column with that name already exists, it is left as
    ''' it is and nothing is renumbered.
    ''' </summary>
    Public Sub AddAutoIncrementColumn(dataTable As DataTable, Optional columnName As String = "TT")
        If dataTable.Columns.Contains(columnName) Then
            Exit Sub
        End If
        Dim autoIncrementColumn As New DataColumn(columnName, GetType(Integer))
        autoIncrementColumn.AutoIncrement = True
        autoIncrementColumn.AutoIncrementSeed = 1
        autoIncrementColumn.AutoIncrementStep = 1
        dataTable.Columns.Add(autoIncrementColumn)

        ' Cập nhật giá trị vào cột mới
        Dim index As Integer = CInt(autoIncrementColumn.AutoIncrementSeed)
        ' Existing rows are numbered explicitly in their current order, so three rows get 1, 2 and
        ' 3.
        For Each row As DataRow In dataTable.Rows
            row(columnName) = index
            index += 1
        Next
    End Sub
    ''' <summary>
    ''' Empty, null and non-numeric cells are skipped, and a missing table or column gives 0. CInt
    ''' rounds halves to the even integer, so "2.5" adds 2 and "3.5" adds 4. A total beyond the
    ''' Integer range raises an overflow.
    ''' </summary>
    Public Function SumColumn(ByVal dt As DataTable, ByVal filedName As String) As Integer
        If IsNothing(dt) Then Return 0
        If Not dt.Columns.Contains(filedName) Then Return 0
        Dim total As Integer = 0
        For Each item As DataRow In dt.Rows
            If Not String.IsNullOrEmpty(item(filedName).ToString()) Then
                If IsNumeric(item(filedName).ToString()) Then
                    total += CInt(item(filedName).ToString())
                End If
            End If
        Next
        Return total
    End Function
    ''' <summary>
    ''' The column is checked only against the first row's table, so every row in the array must
    ''' come from a table that has that column.
    ''' </summary>
    Public Function SumColumn(ByVal ar() As DataRow, ByVal filedName As String) As Integer
        If IsNothing(ar) Then Return 0
        If ar.Length = 0 OrElse Not ar(0).Table.Columns.Contains(filedName) Then Return 0
        Dim total As Integer = 0
        For Each item As DataRow In ar
            If Not String.IsNullOrEmpty(item(filedName).ToString()) Then
                If IsNumeric(item(filedName).ToString()) Then
                    total += CInt(item(filedName).ToString())
                End If
            End If
        Next
        Return total
    End Function

    ''' <summary>
    ''' Drops the day and the time of day, so 15 March 14:30 becomes 1 March 00:00.
    ''' </summary>
    Public Function GetNgayDauThang(ByVal ngay As Date) As Date
        Dim newDay As New DateTime(ngay.Year, ngay.Month, 1)
        Return newDay
    End Function
    ''' <summary>
    ''' Takes the first of the next month and subtracts one day, which covers month lengths and leap
    ''' years. Any date in February 2024 gives 29 February 2024. December 2023 gives 31 December
    ''' 2023, because AddMonths rolls over into the new year.
    ''' </summary>
    Public Function GetNgayCuoiThang(ByVal ngay As Date) As Date
        Dim newDay As New DateTime(ngay.Year, ngay.Month, 1)
        newDay = newDay.AddMonths(1)
        Return newDay.AddDays(-1)
    End Function
    ''' <summary>
    ''' Merges rows whose key has the same text. The first row with a key supplies every value.
    ''' Later rows only append non-empty String values, after a comma; other columns keep the first
    ''' row's value. Keys are compared as text, so null and empty keys fall together. Rows (1, X)
    ''' and (1, Y) give (1, "X,Y").
    ''' </summary>
    Public Function DistinctTable(inputTable As DataTable, ByVal columKey As String) As DataTable
        Dim result As New DataTable()
        result = inputTable.Clone()
        Dim existingValues As New HashSet(Of String)()
        For Each row As DataRow In inputTable.Rows
            Dim value As String = row(columKey).ToString()
            If Not existingValues.Contains(value) Then
                existingValues.Add(value)
                Dim newRow As DataRow = result.NewRow()
                ' The key and non-date values are assigned as text, and the row converts them to
                ' the column's type. Empty cells keep the column default.
                newRow(columKey) = value

                For Each column As DataColumn In inputTable.Columns
                    If column.ColumnName <> columKey Then
                        If Not String.IsNullOrEmpty(row(column).ToString()) Then
                            If column.DataType Is GetType(Date) Then
                                newRow(column.ColumnName) = row(column)
                            Else
                                newRow(column.ColumnName) = row(column).ToString()
                            End If
                        End If
                    End If
                Next

                result.Rows.Add(newRow)
            Else
                ' The merged row is found by a linear search on the key text stored when that row
                ' was created.
                Dim existingRow As DataRow = result.AsEnumerable().First(Function(r) r(columKey).ToString() = value)
                For Each column As DataColumn In inputTable.Columns
                    If column.ColumnName <> columKey Then
                        ' A new value is compared with the whole merged text. X followed by X
                        ' appends nothing, while X followed by Y gives "X,Y".
                        If column.DataType Is GetType(String) AndAlso Not String.IsNullOrEmpty(row(column).ToString()) AndAlso existingRow(column.ColumnName).ToString() <> row(column).ToString() Then
                            existingRow(column.ColumnName) = existingRow(column.ColumnName).ToString() & "," & row(column).ToString()
                        End If
                    End If
                Next
            End If
        Next

        Return result
    End Function
    ''' <summary>
    ''' Inverse of ConvertDateToInteger: 0 is Monday and 6 is Sunday. Any number outside 0 to 6
    ''' falls back to Monday.
    ''' </summary>
    Public Function ConvertIntToDayofWeek(ByVal thu As Integer) As DayOfWeek
        Select Case thu
            Case 0
                Return DayOfWeek.Monday
            Case 1
                Return DayOfWeek.Tuesday
            Case 2
                Return DayOfWeek.Wednesday
            Case 3
                Return DayOfWeek.Thursday
            Case 4
                Return DayOfWeek.Friday
            Case 5
                Return DayOfWeek.Saturday
            Case 6
                Return DayOfWeek.Sunday
            Case Else
                Return DayOfWeek.Monday
        End Select
    End Function
    ''' <summary>
    ''' Keeps only entries that IsNumeric accepts and converts them with CInt. "7" gives 7, "2.5"
    ''' gives 2, and "abc" is dropped.
    ''' </summary>
    Public Function ToListInt(liStr As List(Of String)) As List(Of Integer)
        Dim liInt As New List(Of Integer)
        For Each item In liStr
            If IsNumeric(item) Then
                liInt.Add(CInt(item))
            End If
        Next
        Return liInt
    End Function

#End Region
    ''' <summary>
    ''' Requires two four-digit numbers joined by a hyphen, with the first not greater than the
    ''' second. "2023-2024" and "2023-2023" pass; "2024-2023" and "23-24" fail. Regex.IsMatch throws
    ''' when the input is Nothing, here and in the pattern checks below.
    ''' </summary>
    Public Function IsNienKhoa(ByVal input As String) As Boolean
        ' Định dạng chuỗi: số cách nhau bởi dấu -
        Dim pattern As String = "^\d{4}-\d{4}$"
        Dim regex As New Regex(pattern)
        If regex.IsMatch(input) Then
            Dim split() As String = input.Split("-"c)
            Dim so1 As Integer
            Dim so2 As Integer
            If Integer.TryParse(split(0), so1) AndAlso Integer.TryParse(split(1), so2) Then
                If so1 <= so2 Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Only requires a hyphen somewhere in the input, then compares the first two hyphen-separated
    ''' parts as integers and ignores any further parts. "3-5" is true, "5-3" is false, "1-2-x" is
    ''' true and "a-3" is false.
    ''' </summary>
    Public Function IsChuoiSoNgang(ByVal input As String) As Boolean
        ' Định dạng chuỗi: số cách nhau bởi dấu -
        Dim pattern As String = "[-]"
        Dim regex As New Regex(pattern)
        If regex.IsMatch(input) Then
            Dim split() As String = input.Split("-"c)
            Dim so1 As Integer
            Dim so2 As Integer
            If Integer.TryParse(split(0), so1) AndAlso Integer.TryParse(split(1), so2) Then
                If so1 <= so2 Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Checks only the dd/MM/yyyy-dd/MM/yyyy shape, with leading zeros, day 01 to 31 and month 01
    ''' to 12. It does not check whether the day exists in that month or which date comes first.
    ''' "31/02/2023-01/01/2020" passes, while "1/9/2023-03/01/2024" fails.
    ''' </summary>
    Public Function IsChuoiNgay(ByVal input As String) As Boolean
        ' Định dạng chuỗi: ngày dd/MM/yyyy cách nhau bởi dấu -
        Dim pattern As String = "^((?:0[1-9]|[12][0-9]|3[01])/(?:0[1-9]|1[0-2])/[0-9]{4})-((?:0[1-9]|[12][0-9]|3[01])/(?:0[1-9]|1[0-2])/[0-9]{4})$"
        ' Gia su du lieu vao  11/09/2023-03/01/2024
        Dim regex As New Regex(pattern)
        If regex.IsMatch(input) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Digits, a hyphen, then digits, with no check on order. Unlike IsChuoiSoNgang, "5-3" is true.
    ''' Spaces and signs fail.
    ''' </summary>
    Public Function IsChuoiSo(ByVal input As String) As Boolean
        ' Định dạng chuỗi: số cách nhau bởi dấu -
        Dim pattern As String = "^\d+-\d+$"
        Dim regex As New Regex(pattern)
        If regex.IsMatch(input) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' True only for a boxed Boolean value. The text "True" and the number 1 both give False.
    ''' </summary>
    Public Function IsBoolean(ByVal value As Object) As Boolean
        If TypeOf value Is Boolean Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Requires hex groups of 8, 4, 4, 4 and 12 characters, so a GUID written in braces fails.
    ''' </summary>
    Public Function IsGuid(ByVal input As String) As Boolean
        Dim guidRegex As String = "^[A-Fa-f0-9]{8}(-[A-Fa-f0-9]{4}){3}-[A-Fa-f0-9]{12}$"
        Dim guidMatch As Regex = New Regex(guidRegex)
        Return guidMatch.IsMatch(input)
    End Function
    Public Function IsEmail(input As String) As Boolean
        ' Chuỗi kiểm tra biểu thức chính quy cho địa chỉ email
        Dim emailRegex As String = "^[A-Za-z0-9._%+-]+@[A-Za-z0-9.-]+\.[A-Za-z]{2,}$"
        Dim emailMatch As Regex = New Regex(emailRegex)
        Return emailMatch.IsMatch(input)
    End Function
    ''' <summary>
    ''' A leading 0 followed by 9 or 10 digits, so 10 or 11 digits in all. Spaces, a plus sign or
    ''' separators make the check fail.
    ''' </summary>
    Public Function IsPhoneNumber(input As String) As Boolean
        Dim phoneNumberRegex As String = "^0\d{9,10}$"
        Dim phoneNumberMatch As Regex = New Regex(phoneNumberRegex)
        Return phoneNumberMatch.IsMatch(input)
    End Function
    ''' <summary>
    ''' Greedy subtraction that depends on the pairs coming out in the order they were added,
    ''' largest first. 1994 gives M, then CM with 94 left, then XC with 4 left, then IV, so MCMXCIV.
    ''' Zero or a negative number gives an empty string.
    ''' </summary>
    Public Function ConvertToRoman(number As Integer) As String
        Dim romanValues As New Dictionary(Of Integer, String)

        romanValues.Add(1000, "M")
        romanValues.Add(900, "CM")
        romanValues.Add(500, "D")
        romanValues.Add(400, "CD")
        romanValues.Add(100, "C")
        romanValues.Add(90, "XC")
        romanValues.Add(50, "L")
        romanValues.Add(40, "XL")
        romanValues.Add(10, "X")
        romanValues.Add(9, "IX")
        romanValues.Add(5, "V")
        romanValues.Add(4, "IV")
        romanValues.Add(1, "I")

        Dim roman As String = ""

        For Each pair In romanValues
            While number >= pair.Key
                roman += pair.Value
                number -= pair.Key
            End While
        Next

        Return roman
    End Function

#Region "Columns With"
    ''' <summary>
    ''' khi goi show forom can goi dong nay dau tien de giu nguyen do rong cac column.
    ''' cac from co fill holder khong nen dung tu dong tinh lai
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <remarks></remarks>
    Public Sub ShowDialogAutoWidth(frm As Form)
        ' Only top-level controls are passed in; SetAutoWidth recurses from each one. The widths
        ' are set before the modal dialog opens.
        For Each item As Control In frm.Controls
            SetAutoWidth(item)
        Next
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Thiet lap do rong cac column cua GridView
    ''' </summary>
    ''' <param name="element"></param>
    ''' <remarks></remarks>
    Public Sub SetAutoWidth(element As Control)
        ' Duyệt qua các control con của element
        For Each childControl As Control In element.Controls
            ' Only grids directly inside element are handled here. Grids nested deeper are reached
            ' through the recursion below.
            For Each gridControl In element.Controls.OfType(Of DevExpress.XtraGrid.GridControl)()
                For Each gridView As DevExpress.XtraGrid.Views.Grid.GridView In gridControl.ViewCollection
                    ' A view whose Tag converts to True opts out and keeps its own column widths.
                    If Not IsNothing(gridView.Tag) AndAlso CBool(gridView.Tag) Then
                        Continue For
                    End If
                    ' The global flag decides the mode: fit each column to its content and then
                    ' cap it, or let ColumnAutoWidth stretch the columns to fill the grid.
                    If gAlowWidthGirdView Then
                        gridView.OptionsView.ColumnAutoWidth = False
                        gridView.BestFitColumns()
                        ' khong cho rong qua 200. de fix loi tuong truong tang dai
                        For Each item As DevExpress.XtraGrid.Columns.GridColumn In gridView.Columns
                            ' A fitted width above 200 is reduced to 150, so 260 becomes 150 while
                            ' 200 stays 200.
                            If item.Width > 200 Then
                                item.Width = 150
                            End If
                        Next
                    Else
                        gridView.OptionsView.ColumnAutoWidth = True
                    End If
                Next
            Next
            ' Nếu control con cũng là container thì gọi đệ quy
            If Not IsNothing(childControl.Controls) Then
                ' A control's Controls collection is not Nothing, so every child container is
                ' visited.
                SetAutoWidth(childControl)
            End If
        Next
    End Sub
#End Region


    ''' <summary>
    ''' True when the current user has an approved request for Ky_dang_ky and the database clock
    ''' lies between the request's start and end times. Any error gives False.
    ''' </summary>
    Public Function CheckDangKyMoKhoa(ByVal Ky_dang_ky As Integer) As Boolean
        Try
            Dim select_Query As String
            ' UserID is embedded as quoted text with its quotes doubled. Ky_dang_ky is an Integer
            ' and is inserted without quotes.
            select_Query = String.Format("SELECT * FROM Plan_DangKyMoKhoaTKB WHERE ID_cb_yeu_cau = '{0}' AND Ky_dang_ky = {1} AND Duyet = 1 AND GETDATE() BETWEEN Thoi_gian_yeu_cau AND Thoi_gian_ket_thuc_yeu_cau", Replace(Convert.ToString(gobjUser.UserID), "'", "''"), Ky_dang_ky)
            Dim conn = Connect.SelectTable(select_Query, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If conn.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True means the item may be changed. A user name containing "ADMIN", in any letter case,
    ''' passes at once. Otherwise the answer is False only when the log table holds a row for this
    ''' event ID with DiHocCTSVNhap filled in. Any error gives True, so failures never block.
    ''' </summary>
    Public Function CheckNhatKyTheoDoiLop(ByVal ID As Integer) As Boolean
        Try
            If gobjUser.UserName.ToUpper.Contains("ADMIN") Then
                Return True
            End If
            Dim select_Query As String
            ' The existence check keeps the query working on databases without the log table, in
            ' which case it answers 1.
            select_Query = "IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'STU_NhatKyTheoDoiLop') 
  BEGIN
" & String.Format("      IF EXISTS (SELECT * FROM STU_NhatKyTheoDoiLop WHERE DiHocCTSVNhap IS NOT NULL AND ID_SuKien_TC = {0})", ID) & "
      BEGIN
          SELECT 0
      END
      ELSE
      BEGIN	
          SELECT 1
      END	
  END
ELSE
  BEGIN
      SELECT 1
  END"

            Dim conn = Connect.SelectTable(select_Query, True, CacheConnect.CacheExpiryTime.None)
            ' The cell is compared as text, so an integer 1 and the string "1" both count as
            ' allowed.
            If CStr(conn.Rows(0)(0)) = "1" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function


#Region "Copy paste"
    ''' <summary>
    ''' Walks the controls in the same way as SetAutoWidth. Each view that does not opt out through
    ''' its Tag gets cell-range multi-select, copying without column headers, cell merging turned
    ''' off and a Ctrl+V handler.
    ''' </summary>
    Public Sub SetCopyPaste(element As Control)
        ' Duyệt qua các control con của element
        For Each childControl As Control In element.Controls
            For Each gridControl In element.Controls.OfType(Of DevExpress.XtraGrid.GridControl)()
                For Each gridView As DevExpress.XtraGrid.Views.Grid.GridView In gridControl.ViewCollection
                    If Not IsNothing(gridView.Tag) AndAlso CBool(gridView.Tag) Then
                        Continue For
                    End If
                    ' Thiết lập thuộc tính của GridView
                    gridView.OptionsClipboard.AllowCopy = DevExpress.Utils.DefaultBoolean.True
                    gridView.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.False
                    gridView.OptionsView.AllowCellMerge = False
                    gridView.OptionsSelection.MultiSelect = True
                    gridView.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

                    ' Gán sự kiện KeyDown để xử lý sự kiện khi nhấn phím Ctrl+V
                    AddHandler gridView.KeyDown, AddressOf GridViewKeyDownEventHandler
                Next
            Next
            ' Nếu control con cũng là container thì gọi đệ quy
            If Not IsNothing(childControl.Controls) Then
                SetCopyPaste(childControl)
            End If
        Next
    End Sub

    ' Xử lý sự kiện KeyDown của GridView để dán dữ liệu khi nhấn phím Ctrl+V
    Private Sub GridViewKeyDownEventHandler(sender As Object, e As KeyEventArgs)
        ' Only Ctrl+V is handled and other keys pass through unchanged. SuppressKeyPress stops the
        ' keystroke from reaching the grid after the paste.
        If e.Control AndAlso e.KeyCode = Keys.V Then
            PasteDataIntoGridView(TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView))
            e.SuppressKeyPress = True
        End If
    End Sub
    ' Hàm để dán dữ liệu từ Clipboard vào GridView
    Private Sub PasteDataIntoGridView(gridView As DevExpress.XtraGrid.Views.Grid.GridView)
        Try
            ' Pastes tab-separated clipboard text starting at the focused cell, moving down row by
            ' row and right through the visible columns. Two lines of three cells pasted at row 4,
            ' visible column 2, fill rows 4 and 5 in columns 2 to 4.
            Dim clipboardText As String = Clipboard.GetText()
            ' Spreadsheet copies end with a line break. Trimming it avoids an extra empty line
            ' that would write an empty string into one more cell.
            clipboardText = clipboardText.TrimEnd(vbCrLf.ToCharArray())

            Dim lines() As String = clipboardText.Split(New String() {Environment.NewLine}, StringSplitOptions.None)

            Dim rowHandle As Integer = gridView.FocusedRowHandle
            Dim columnIndex As Integer = gridView.FocusedColumn.VisibleIndex

            For Each line As String In lines
                Dim cells() As String = line.Split(vbTab)

                For i As Integer = 0 To cells.Length - 1
                    ' Cells beyond the last visible column or the last data row are dropped; no
                    ' new rows are added.
                    If columnIndex + i < gridView.VisibleColumns.Count AndAlso rowHandle < gridView.DataRowCount Then
                        gridView.SetRowCellValue(rowHandle, gridView.VisibleColumns(columnIndex + i), cells(i))
                    End If
                Next

                rowHandle += 1
            Next
        Catch ex As Exception
            ' Any failure, such as no focused column or a value the grid rejects, is shown in a
            ' message box and stops the paste. Cells already written keep their new values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Extension that copies the rows matching a DataTable.Select filter into a new table with the
    ''' same schema. Rows are added through ItemArray, so they are new rows separate from dt's rows.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function SelectToTable(dt As DataTable, strSelect As String) As DataTable
        Dim resultTable As New DataTable()
        resultTable = dt.Clone()
        Dim rows As DataRow() = dt.Select(strSelect)
        For Each row As DataRow In rows
            resultTable.Rows.Add(row.ItemArray)
        Next
        Return resultTable
    End Function
    ''' <summary>
    ''' Case-sensitive substring match on each cell's text. A null cell reads as an empty string, so
    ''' an empty value matches every row. ImportRow copies each matched row's values and row state.
    ''' </summary>
    Public Function SelectLikesToTable(dt As DataTable, ByVal column As String, ByVal value As String) As DataTable
        Dim resultTable As DataTable = dt.Clone()
        For Each row1 As DataRow In From row As DataRow In dt.Rows Where row(column).ToString().Contains(value)
            resultTable.ImportRow(row1)
        Next row1
        Return resultTable
    End Function
    ''' <summary>
    ''' Returns the largest value using late-bound comparison, so numbers compare as numbers and
    ''' text compares as text. It starts from the first row and skips empty cells; a null start is
    ''' replaced by the first non-empty value. An empty table returns Nothing, and a column that is
    ''' all null returns DBNull.
    ''' </summary>
    Public Function getMaxFilter(ByVal dt As DataTable, ByVal Filter As String)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim value = dt.Rows(0)(Filter)
        For Each item As DataRow In dt.Rows
            If Not String.IsNullOrEmpty(item(Filter).ToString()) Then
                If IsDBNull(value) OrElse value < item(Filter) Then
                    value = item(Filter)
                End If
            End If
        Next
        Return value
    End Function
    ''' <summary>
    ''' Same walk as getMaxFilter with the comparison reversed, so 5, null, 2 gives 2.
    ''' </summary>
    Public Function getMinFilter(ByVal dt As DataTable, ByVal Filter As String)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim value = dt.Rows(0)(Filter)
        For Each item As DataRow In dt.Rows
            If Not String.IsNullOrEmpty(item(Filter).ToString()) Then
                If IsDBNull(value) OrElse value > item(Filter) Then
                    value = item(Filter)
                End If
            End If
        Next
        Return value
    End Function

    ''' <summary>
    ''' Array overload with the same rules as the table version. An empty array returns Nothing.
    ''' </summary>
    Public Function getMaxFilter(ByVal _dr() As DataRow, ByVal Filter As String)
        If _dr.Length = 0 Then Return Nothing
        Dim value = _dr(0)(Filter)
        For Each item As DataRow In _dr
            If Not String.IsNullOrEmpty(item(Filter).ToString()) Then
                If IsDBNull(value) OrElse value < item(Filter) Then
                    value = item(Filter)
                End If
            End If
        Next
        Return value
    End Function
    Public Function getMinFilter(ByVal _dr() As DataRow, ByVal Filter As String)
        If _dr.Length = 0 Then Return Nothing
        Dim value = _dr(0)(Filter)
        For Each item As DataRow In _dr
            If Not String.IsNullOrEmpty(item(Filter).ToString()) Then
                If IsDBNull(value) OrElse value > item(Filter) Then
                    value = item(Filter)
                End If
            End If
        Next
        Return value
    End Function
    ''' <summary>
    ''' Joins the distinct non-empty values with commas and no quotes, so 3, 5, 3 gives "3,5". This
    ''' suits numeric IN lists; GetTableStringList adds quotes.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function GetTableList(ByVal dt As DataTable, ByVal FileName As String) As String
        Dim result As String = ""
        Dim dtResul = dt.DefaultView.ToTable(True, FileName)
        For Each item As DataRow In dtResul.Rows
            If Not String.IsNullOrEmpty(item(FileName).ToString) Then
                result = result & item(FileName) & ","
            End If
        Next
        If result.Length > 0 Then
            ' Removes the trailing comma. The result is an empty string when there are no values.
            result = result.Substring(0, result.Length - 1)
        End If
        Return result
    End Function
    ''' <summary>
    ''' ' Đã bỏ dấu , Thêm dấu nháy ''
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <param name="FileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTableStringList(ByVal dt As DataTable, ByVal FileName As String) As String
        ' Wraps each distinct non-empty value in single quotes, so A, B, A gives 'A','B'.
        Dim result As String = ""
        Dim dtResul = dt.DefaultView.ToTable(True, FileName)
        For Each item As DataRow In dtResul.Rows
            ' Đã bỏ dấu , Thêm dấu nháy ''
            If Not String.IsNullOrEmpty(item(FileName).ToString) Then
                result += String.Format("'{0}',", item(FileName))
            End If
        Next
        If result.Length > 0 Then
            result = result.Substring(0, result.Length - 1)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Concatenates every row's value in row order, with no separator and no removal of duplicates.
    ''' </summary>
    Public Function GetChuoi(ByVal dt As DataTable, ByVal FileName As String) As String
        Dim result As String = ""
        For Each item As DataRow In dt.Rows
            result &= item(FileName)
        Next
        Return result
    End Function
    ''' <summary>
    ''' Keeps distinct non-empty values in first-seen order, joined by commas.
    ''' </summary>
    Public Function GetRowList(ByVal ar() As DataRow, ByVal FileName As String) As String
        Dim lis As New List(Of String)
        For Each item As DataRow In ar
            If Not String.IsNullOrEmpty(item(FileName).ToString()) Then

                If Not lis.Contains(item(FileName)) Then
                    lis.Add(item(FileName))
                End If
            End If
        Next
        Return String.Join(",", lis)
    End Function
    ''' <summary>
    ''' Keeps duplicates and puts one value on each line.
    ''' </summary>
    Public Function GetRowListNewLine(ByVal ar() As DataRow, ByVal FileName As String) As String
        Dim lis As New List(Of String)
        For Each item As DataRow In ar
            If Not String.IsNullOrEmpty(item(FileName).ToString()) Then
                lis.Add(item(FileName))
            End If
        Next
        Return String.Join(vbNewLine, lis)
    End Function

    ''' <summary>
    ''' '11/09/2023' convert thanh String phuong phap 2023-09-11
    ''' </summary>
    ''' <param name="mDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertDateToStringSql(ByVal mDate As String) As String
        ' CDate parses with the current culture, so whether "11/09/2023" means 11 September or 9
        ' November depends on the machine's settings. Text that cannot be parsed throws.
        Return CDate(mDate).ToString("yyyy-MM-dd")
    End Function
    Public Function ConvertDateTimeToStringSql(ByVal mDate As String) As String
        ' HH gives 24-hour time with seconds, so 2:05 PM becomes 14:05:00.
        Return CDate(mDate).ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>
    ''' remarks  tra ve gia tri cho Ngay lon nam trong 0 den 6. tuong duong Thu 2 den thu 7)
    ''' </summary>
    ''' <param name="mDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertDateToInteger(ByVal mDate As Date) As Integer
        ' Moves .NET's Sunday-first numbering to Monday-first. Monday (1) gives 0 and Saturday (6)
        ' gives 5, while Sunday (0) gives 6 instead of -1.
        If mDate.DayOfWeek = DayOfWeek.Sunday Then Return 6
        Return CInt(mDate.DayOfWeek) - 1
    End Function

End Module
