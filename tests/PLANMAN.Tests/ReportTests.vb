Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The program's reports, built from rows made here and laid out on pages.
<Collection("Program")>
Public Class ReportTests
    <Fact>
    Public Sub KyHieu_LaysOutEachSymbolOnItsPages()
        Dim ids As New List(Of Integer)
        For i As Integer = 1 To 5
            ids.Add(CInt(Connect.ExecuteScalar("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'RT" & i & "', N'Ký hiệu thử " & i & "') SELECT @@IDENTITY")))
        Next
        Try
            Dim report As New rptKyHieu()
            report.CreateDocument()
            Dim texts = report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Select(Function(b) b.Text).ToList()
            For i As Integer = 1 To 5
                Assert.Contains("RT" & i & " : ", texts)
                Assert.Contains("Ký hiệu thử " & i, texts)
            Next
        Finally
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu IN (" & String.Join(",", ids) & ")")
        End Try
    End Sub
End Class
