' Stands in for Spire.DataExport (XLS.CellExport, XLS.WorkSheet, Common.ExportSource, Common.ActionType): the
' program puts DataTables as sheets into an export and saves it to a stream or file, then often loads that
' stream into a Spire.Xls workbook. Written as .xlsx through EPPlus: a header row of column names, then rows.
Imports System.IO
Imports OfficeOpenXml

Namespace Spire.DataExport.Common

    Public Enum ExportSource
        DataTable
        SqlCommand
        ListView
    End Enum

    Public Enum ActionType
        None
        OpenView
        Print
    End Enum

End Namespace

Namespace Spire.DataExport.XLS

    Public Class WorkSheet
        Public Property SheetName As String
        Public Property DataSource As Common.ExportSource
        Public Property DataTable As DataTable
        ''' <summary>Zero-based column where the data starts.</summary>
        Public Property StartDataCol As Integer
    End Class

    Public Class CellExport
        Public ReadOnly Property Sheets As New List(Of WorkSheet)
        Public Property ActionAfterExport As Common.ActionType
        Public Property FileName As String

        Private Function Build() As Byte()
            Using p As New ExcelPackage()
                Dim n = 0
                For Each s In Sheets
                    n += 1
                    Dim name = If(String.IsNullOrEmpty(s.SheetName), "Sheet" & n, s.SheetName)
                    While p.Workbook.Worksheets.Any(Function(w) w.Name = name)
                        name &= "_"
                    End While
                    Dim ws = p.Workbook.Worksheets.Add(name)
                    If s.DataTable IsNot Nothing Then ws.Cells(1, s.StartDataCol + 1).LoadFromDataTable(s.DataTable, True)
                Next
                If p.Workbook.Worksheets.Count = 0 Then p.Workbook.Worksheets.Add("Sheet1")
                Return p.GetAsByteArray()
            End Using
        End Function

        Public Sub SaveToStream(stream As Stream)
            Dim b = Build()
            stream.Write(b, 0, b.Length)
        End Sub

        ''' <summary>Writes the file; with ActionAfterExport OpenView it is then opened in its application.</summary>
        Public Sub SaveToFile(fileName As String)
            Me.FileName = fileName
            File.WriteAllBytes(fileName, Build())
            If ActionAfterExport = Common.ActionType.OpenView Then
                Try
                    Process.Start(fileName)
                Catch ex As Exception
                    ' no application to open it with
                End Try
            End If
        End Sub

        Public Sub SaveToFile()
            SaveToFile(FileName)
        End Sub
    End Class

End Namespace
