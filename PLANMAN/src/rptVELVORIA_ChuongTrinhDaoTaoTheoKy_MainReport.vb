' Prints one subreport per main-table row: each row's Key fills a label, and that text picks the
' row's table from the dictionary, which is bound to the subreport before it prints.
Imports DevExpress.XtraReports.UI
Public Class rptVELVORIA_ChuongTrinhDaoTaoTheoKy_MainReport
    Private dictData As Dictionary(Of String, DataTable)
    Public Sub New(ByVal dt As DataTable, ByVal dict As Dictionary(Of String, DataTable))

        InitializeComponent()

        Me.DataSource = dt
        dictData = dict
        ' Must follow the DataSource assignment, since Binding reads DataSource when called.
        Binding()
    End Sub
    Public Sub Binding()
        Key.DataBindings.Add("Text", DataSource, "Key")
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Try
            Dim s As String
            ' An empty key leaves s as Nothing, so the dictionary lookup throws and the catch
            ' cancels printing.
            If Key.Text.Length > 0 Then
                s = Key.Text
            End If
            Dim dt As DataTable
            dt = dictData(s)
            Dim rpt As rptVELVORIA_ChuongTrinhDaoTaoTheoKy

            rpt = CType(XrSubreport1.ReportSource, rptVELVORIA_ChuongTrinhDaoTaoTheoKy)
            rpt.Binding(dt)
        Catch ex As Exception
            ' No table could be bound for this row; skip the subreport rather than reprint the previous row's data.
            e.Cancel = True
        End Try

    End Sub
End Class
