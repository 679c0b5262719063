' Stands in for ADODB (Connection, Recordset, Fields, SchemaEnum) as the class-list import uses it: open a
' connection on an Excel file, list its sheets with OpenSchema(adSchemaTables) ("Name$" in TABLE_NAME) and walk
' the rows with EOF/MoveNext/Fields(...). The file is read through EPPlus (.xlsx).
Imports System.IO
Imports OfficeOpenXml

Namespace ADODB

    Public Enum SchemaEnum
        adSchemaTables = 20
        adSchemaColumns = 4
    End Enum

    Public Class Field
        Friend Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
        Public ReadOnly Property Name As String
        ''' <summary>
        ''' Setting Value changes only this Field object, because Fields builds a new one on each
        ''' access; in ADO it edits the current record.
        ''' </summary>
        Public Property Value As Object
    End Class

    Public Class Fields
        Implements IEnumerable(Of Field)
        Private ReadOnly _rs As Recordset
        Friend Sub New(rs As Recordset)
            _rs = rs
        End Sub
        Default Public ReadOnly Property Item(name As String) As Field
            Get
                ' An unknown name fails here with a NullReferenceException, where ADO raises its
                ' item-not-found error.
                Return New Field(name, _rs.Current(_rs.Table.Columns(name).Ordinal))
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Field
            Get
                Return New Field(_rs.Table.Columns(index).ColumnName, _rs.Current(index))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _rs.Table.Columns.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of Field) Implements IEnumerable(Of Field).GetEnumerator
            Return Enumerable.Range(0, Count).Select(Function(i) Item(i)).GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Rows of a table read at once, with a cursor that MoveNext advances.</summary>
    Public Class Recordset
        Friend Table As New DataTable()
        Private _pos As Integer

        Public Sub New()
        End Sub

        Friend Sub New(table As DataTable)
            Me.Table = table
            _open = True
        End Sub

        Private _open As Boolean
        ''' <summary>1 (adStateOpen) from OpenSchema until Close, else 0.</summary>
        Public ReadOnly Property State As Integer
            Get
                Return If(_open, 1, 0)
            End Get
        End Property

        Public ReadOnly Property Fields As New Fields(Me)

        Public ReadOnly Property EOF As Boolean
            Get
                Return _pos >= Table.Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Table.Rows.Count = 0 OrElse _pos < 0
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return Table.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property Current(index As Integer) As Object
            Get
                If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
                Return Table.Rows(_pos)(index)
            End Get
        End Property

        Public Sub MoveNext()
            ' At EOF this does nothing, unlike ADO, which raises an error.
            If Not EOF Then _pos += 1
        End Sub

        Public Sub MoveFirst()
            _pos = 0
        End Sub

        Public Sub Close()
            Table = New DataTable()
            _pos = 0
            _open = False
        End Sub
    End Class

    ''' <summary>A connection on an Excel workbook named by "Data Source=" in the connection string.</summary>
    Public Class Connection
        Private _file As String

        Public Property ConnectionString As String
        Public ReadOnly Property State As Integer
            Get
                Return If(_file Is Nothing, 0, 1)
            End Get
        End Property

        Public Sub Open(Optional connectionString As String = Nothing)
            If connectionString IsNot Nothing Then Me.ConnectionString = connectionString
            Dim b As New Data.Common.DbConnectionStringBuilder()
            b.ConnectionString = Me.ConnectionString
            Dim src As Object = Nothing
            If Not b.TryGetValue("Data Source", src) Then Throw New ArgumentException("The connection string names no Data Source.")
            If Not File.Exists(CStr(src)) Then Throw New FileNotFoundException("File not found.", CStr(src))
            _file = CStr(src)
        End Sub

        ''' <summary>With adSchemaTables, one row per sheet: TABLE_NAME is the sheet name followed by "$".</summary>
        Public Function OpenSchema(schema As SchemaEnum) As Recordset
            ' The schema argument is ignored: adSchemaColumns also gives the sheet list, where ADO
            ' lists columns.
            If _file Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim t As New DataTable()
            t.Columns.Add("TABLE_CATALOG") : t.Columns.Add("TABLE_SCHEMA") : t.Columns.Add("TABLE_NAME") : t.Columns.Add("TABLE_TYPE")
            Using fs As New FileStream(_file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), p As New ExcelPackage(fs)
                For Each ws In p.Workbook.Worksheets
                    t.Rows.Add(Nothing, Nothing, ws.Name & "$", "TABLE")
                Next
            End Using
            Return New Recordset(t)
        End Function

        Public Sub Close()
            _file = Nothing
        End Sub
    End Class

End Namespace
