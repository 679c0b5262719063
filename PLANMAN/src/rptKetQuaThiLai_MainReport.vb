' Prints one subreport per row: the Key label takes each row's Key column, and before the
' subreport prints, the dictionary table for that key is bound to the subreport already set as its
' ReportSource.
Imports DevExpress.XtraReports.UI

Public Class rptKetQuaThiLai_MainReport
    Dim dictData As Dictionary(Of String, DataTable)
    Public Sub New(dt As DataTable, dict As Dictionary(Of String, DataTable))
        InitializeComponent()
        Me.DataSource = dt
        dictData = dict
        Binding()
    End Sub

    Public Sub Binding()
        Key.DataBindings.Add("Text", Me.DataSource, "Key")
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim key_ As String
        Try
            If Key.Text.Length > 0 Then
                key_ = Key.Text
            End If
            Dim dt As DataTable = dictData(key_)
            ' The existing subreport instance is reused for every row, so each call rebinds it
            ' with the current key's table.
            Dim rp As rptKetQuaThiLai = XrSubreport1.ReportSource
            rp.Binding(dictData(key_))
        Catch ex As Exception
            ' Any failure, including a missing key, skips only this row's subreport without
            ' logging.
            e.Cancel = True
        End Try
    End Sub

End Class
