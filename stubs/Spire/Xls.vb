' Stands in for Spire.Xls (Workbook, Worksheet, WorksheetsCollection, ExcelVersion): the program loads Excel
' workbooks from files and streams, copies sheets from one workbook into another (Worksheets.AddCopy),
' renames them, reads a sheet into a DataTable (ExportDataTable) and saves the result. Done through EPPlus.
Imports System.IO
Imports OfficeOpenXml

Namespace Spire.Xls

    Public Enum ExcelVersion
        Version97to2003
        Version2007
        Version2010
        Version2013
        Version2016
    End Enum

    Public Class Workbook
        Implements IDisposable

        Friend Package As ExcelPackage

        Public Sub New()
            Package = New ExcelPackage()
            Worksheets = New WorksheetsCollection(Me)
            ' Starts with one empty sheet, Sheet1, whereas a new Spire workbook starts with three,
            ' Sheet1 to Sheet3, so code that counts or indexes the default sheets finds fewer
            ' here.
            Package.Workbook.Worksheets.Add("Sheet1")
        End Sub

        Public ReadOnly Property Worksheets As WorksheetsCollection
        Public Property Version As ExcelVersion = ExcelVersion.Version2010

        ''' <summary>Reads an .xlsx workbook from a stream (from its start, when it can seek).</summary>
        Public Sub LoadFromStream(stream As Stream)
            If stream.CanSeek Then stream.Position = 0
            Dim copy As New MemoryStream()
            stream.CopyTo(copy)
            copy.Position = 0
            Package.Dispose()
            ' Only the .xlsx package format loads here. A binary .xls workbook, which Spire also
            ' reads, makes EPPlus throw.
            Package = New ExcelPackage(copy)
        End Sub

        Public Sub LoadFromFile(fileName As String)
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                LoadFromStream(fs)
            End Using
        End Sub

        ''' <summary>
        ''' The version is stored but never changes the output. Every save writes .xlsx, even for
        ''' Version97to2003, where Spire writes the binary .xls format.
        ''' </summary>
        Public Sub SaveToFile(fileName As String, version As ExcelVersion)
            Me.Version = version
            SaveToFile(fileName)
        End Sub

        Public Sub SaveToFile(fileName As String)
            If Package.Workbook.Worksheets.Count = 0 Then Package.Workbook.Worksheets.Add("Sheet1")
            File.WriteAllBytes(fileName, Package.GetAsByteArray())
            ' GetAsByteArray closes the package; keep the workbook usable by reopening what was written
            Package = New ExcelPackage(New MemoryStream(File.ReadAllBytes(fileName)))
        End Sub

        Public Sub SaveToStream(stream As Stream)
            If Package.Workbook.Worksheets.Count = 0 Then Package.Workbook.Worksheets.Add("Sheet1")
            Dim bytes = Package.GetAsByteArray()
            stream.Write(bytes, 0, bytes.Length)
            Package = New ExcelPackage(New MemoryStream(bytes))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Package.Dispose()
        End Sub
    End Class

    Public Class WorksheetsCollection
        Implements IEnumerable(Of Worksheet)

        Private ReadOnly _book As Workbook

        Friend Sub New(book As Workbook)
            _book = book
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _book.Package.Workbook.Worksheets.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Worksheet
            Get
                Return New Worksheet(_book, _book.Package.Workbook.Worksheets(index + 1))
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Worksheet
            Get
                Dim ws = _book.Package.Workbook.Worksheets(name)
                Return If(ws Is Nothing, Nothing, New Worksheet(_book, ws))
            End Get
        End Property

        Public Function Add(name As String) As Worksheet
            Return New Worksheet(_book, _book.Package.Workbook.Worksheets.Add(FreeName(name)))
        End Function

        ''' <summary>Copies a sheet (cells, styles, merges) from any workbook to the end of this one.</summary>
        Public Function AddCopy(sheet As Worksheet) As Worksheet
            Return New Worksheet(_book, _book.Package.Workbook.Worksheets.Add(FreeName(sheet.Name), sheet.Sheet))
        End Function

        Public Sub Remove(sheet As Worksheet)
            _book.Package.Workbook.Worksheets.Delete(sheet.Sheet.Name)
        End Sub

        Public Sub Clear()
            Dim wss = _book.Package.Workbook.Worksheets
            While wss.Count > 0
                wss.Delete(1)
            End While
        End Sub

        Private Function FreeName(name As String) As String
            Dim wss = _book.Package.Workbook.Worksheets
            Dim n = If(String.IsNullOrEmpty(name), "Sheet", name)
            If n.Length > 31 Then n = n.Substring(0, 31)
            Dim candidate = n, i = 1
            While wss.Any(Function(w) String.Equals(w.Name, candidate, StringComparison.OrdinalIgnoreCase))
                i += 1
                Dim suffix = "(" & i & ")"
                candidate = If(n.Length + suffix.Length > 31, n.Substring(0, 31 - suffix.Length), n) & suffix
            End While
            Return candidate
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Worksheet) Implements IEnumerable(Of Worksheet).GetEnumerator
            Return _book.Package.Workbook.Worksheets.ToList().Select(Function(w) New Worksheet(_book, w)).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Sheet As ExcelWorksheet
        Private ReadOnly _book As Workbook

        Friend Sub New(book As Workbook, sheet As ExcelWorksheet)
            _book = book
            Me.Sheet = sheet
        End Sub

        Public Property Name As String
            Get
                Return Sheet.Name
            End Get
            Set(value As String)
                Sheet.Name = value
            End Set
        End Property

        Public ReadOnly Property Workbook As Workbook
            Get
                Return _book
            End Get
        End Property

        ''' <summary>The sheet's used block as a table: the first row gives the column names, the rest the rows.</summary>
        Public Function ExportDataTable() As DataTable
            Dim dt As New DataTable(Sheet.Name)
            Dim dimn = Sheet.Dimension
            If dimn Is Nothing Then Return dt
            For c = dimn.Start.Column To dimn.End.Column
                Dim name = If(Sheet.Cells(dimn.Start.Row, c).Text, "").Trim()
                If name = "" Then name = "Column" & c
                Dim unique = name, k = 1
                While dt.Columns.Contains(unique)
                    k += 1 : unique = name & k
                End While
                dt.Columns.Add(unique, GetType(String))
            Next
            For r = dimn.Start.Row + 1 To dimn.End.Row
                Dim values(dt.Columns.Count - 1) As Object
                Dim any = False
                For c = dimn.Start.Column To dimn.End.Column
                    Dim t = Sheet.Cells(r, c).Text
                    values(c - dimn.Start.Column) = t
                    If Not String.IsNullOrEmpty(t) Then any = True
                Next
                If any Then dt.Rows.Add(values)
            Next
            Return dt
        End Function
    End Class

End Namespace
