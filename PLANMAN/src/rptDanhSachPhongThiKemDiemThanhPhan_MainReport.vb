' Before each master-table row's subreport prints, looks up that row's key in both dictionaries
' given to the constructor and passes the two tables to the subreport's Binding.
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing

Partial Public Class rptDanhSachPhongThiKemDiemThanhPhan_MainReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private dictData As Dictionary(Of String, DataTable)
    Private dictDataTP As Dictionary(Of String, DataTable)
    Public Sub New(ByVal dt As DataTable, ByVal dict As Dictionary(Of String, DataTable), ByVal dictTP As Dictionary(Of String, DataTable))
        InitializeComponent()
        Me.DataSource = dt
        dictData = dict
        dictDataTP = dictTP
        Binding()
    End Sub

    Sub Binding()
        ' Binding this label to the Key column makes Me.Key.Text hold the current row's key when
        ' the subreport's BeforePrint runs.
        Me.Key.DataBindings.Add("Text", Me.DataSource, "Key")
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim keyValue As String
        Try
            If Me.Key.Text.Length > 0 Then
                keyValue = Me.Key.Text
            End If

            ' An empty key leaves keyValue Nothing, so this lookup throws, as does a key missing
            ' from either dictionary.
            Dim dt As DataTable = dictData.Item(keyValue)
            Dim rpt As rptDanhSachPhongThiKemDiemThanhPhan = XrSubreport1.ReportSource
            rpt.Binding(dictData.Item(keyValue), dictDataTP.Item(keyValue))
        Catch ex As Exception
            ' Cancelling skips the subreport for this row only.
            e.Cancel = True
        End Try

    End Sub
End Class
