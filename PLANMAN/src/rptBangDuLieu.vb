Imports System.Drawing.Printing
''' <summary>
''' A tabular report (rptExcel) of the chosen fields of a table, in the given order and with the
''' given captions ("Field:Caption;..."); fields the table lacks are left out, and "+Name" is an
''' empty column to fill in by hand. The titles are the strings given, or else the table's
''' Tieu_de1..Tieu_de5 of its first row. Base of the list reports whose own layout is missing.
''' </summary>
Public Class rptBangDuLieu
    Inherits rptExcel

    Public Sub New(ByVal dt As DataTable, ByVal fields As String, Optional ByVal titles As String() = Nothing, Optional ByVal isLandscape As Boolean = True)
        MyBase.New(Pick(dt, fields), Captions(dt, fields), PaperKind.A4, isLandscape, True, If(titles, TitlesOf(dt)))
    End Sub

    Friend Shared Function TitlesOf(ByVal dt As DataTable) As String()
        Return Enumerable.Range(1, 5).Select(Function(i) "Tieu_de" & i).
            Where(Function(c) dt.Columns.Contains(c) AndAlso dt.Rows.Count > 0).Select(Function(c) dt.Rows(0)(c).ToString()).ToArray()
    End Function

    Private Shared Function Present(ByVal dt As DataTable, ByVal fields As String) As String()()
        Return fields.Split(";"c).Select(Function(f) f.Split(":"c)).Where(Function(p) p(0).StartsWith("+") OrElse dt.Columns.Contains(p(0))).ToArray()
    End Function

    Private Shared Function Pick(ByVal dt As DataTable, ByVal fields As String) As DataTable
        Dim names As String() = Present(dt, fields).Select(Function(p) p(0)).ToArray()
        Dim result As DataTable = dt.DefaultView.ToTable(False, names.Where(Function(n) Not n.StartsWith("+")).ToArray())
        For i As Integer = 0 To names.Length - 1
            If names(i).StartsWith("+") Then result.Columns.Add(names(i).Substring(1)).SetOrdinal(i)
        Next
        Return result
    End Function

    Private Shared Function Captions(ByVal dt As DataTable, ByVal fields As String) As List(Of String)
        Return Present(dt, fields).Select(Function(p) p(p.Length - 1)).ToList()
    End Function
End Class
