''' <summary>
''' Shows a named report of a DataTable or DataView in the preview window. The titles are the table's ministry and school
''' (Tieu_de_ten_bo, Tieu_de_ten_truong), the strings given and the table's other title columns (Tieu_de, Tieu_de1...);
''' the other columns are the report's columns.
''' </summary>
Public Class frmReportView
    Public Overloads Function ShowDialog(ByVal reportName As String, ByVal data As Object,
                                         Optional ByVal title1 As String = "", Optional ByVal title2 As String = "",
                                         Optional ByVal title3 As String = "", Optional ByVal param1 As Object = Nothing,
                                         Optional ByVal title4 As String = "", Optional ByVal param2 As Object = Nothing,
                                         Optional ByVal title5 As String = "", Optional ByVal param3 As Object = Nothing,
                                         Optional ByVal param4 As Object = Nothing) As DialogResult
        Dim dt As DataTable = If(TypeOf data Is DataView, CType(data, DataView).ToTable(), CType(data, DataTable))
        Dim report As rptExcel = CreateReport(reportName, dt, {title1, title2, title3, title4, title5})
        Return report.ShowPreviewDialog()
    End Function

    Public Shared Function CreateReport(ByVal reportName As String, ByVal dt As DataTable, ByVal titles As String()) As rptExcel
        Dim data As DataTable = dt.Copy()
        Dim tableTitles As New List(Of String)
        ' The ministry and school first, then the titles given, then the table's own title columns.
        For Each name As String In {"Tieu_de_ten_bo", "Tieu_de_ten_truong", "Tieu_de", "Title", "Huy_rut_HP", "Tieu_de1", "Tieu_de2", "Tieu_de3"}
            If data.Columns.Contains(name) Then
                If data.Rows.Count > 0 Then tableTitles.Add(data.Rows(0)(name).ToString())
                data.Columns.Remove(name)
            End If
            If name = "Tieu_de_ten_truong" Then tableTitles.AddRange(titles)
        Next
        Dim report As New rptExcel(data, data.Columns.Cast(Of DataColumn).Select(Function(c) c.Caption).ToList(),
                                   Printing.PaperKind.A4, data.Columns.Count > 8, True, tableTitles.ToArray())
        report.DisplayName = reportName
        Return report
    End Function
End Class
