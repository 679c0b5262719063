' Prints one section per key row, feeding each section's subreport the dictionary table stored
' under that row's Key value.
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI

Public Class rptBienBanXacNhanCanBoCoiThi_MainReport
    Sub New(ByVal dt As DataTable, ByVal dict As Dictionary(Of String, DataTable))
        InitializeComponent()
        Me.DataSource = dt
        dictData = dict
        Call Binding()
    End Sub
    Dim dictData As Dictionary(Of String, DataTable)
    Sub Binding()
        With Me
            ' The Key label shows the current row's Key, which the subreport handler reads back.
            Key.DataBindings.Add("Text", .DataSource, "Key")
        End With
    End Sub
    Private Sub XrSubreport1_BeforePrint(sender As Object, e As PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim detailDt As DataTable
        Dim Key1 As String
        Try
            If Key.Text.Length > 0 Then
                Key1 = Key.Text
            End If
            ' An empty or absent key makes this lookup throw, so the catch cancels the subreport
            ' for that row.
            detailDt = dictData(Key1)
            Dim report As New rptBienBanXacNhanCanBoCoiThi()
            XrSubreport1.ReportSource = report
            report.Binding(dictData(Key1))
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub
End Class
