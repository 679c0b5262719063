' A DevExpress master report that binds each row's Key field, then, before the subreport prints,
' uses that key to pick a DataTable from the constructor's dictionary and passes it with the
' essay-exam flag to the subreport's Binding; any lookup or cast failure cancels that row's
' subreport.
Imports DevExpress.XtraReports.UI

Public Class rptBRILERIX_DanhSachDuThiKetThucHocPhan_MainReport
    Dim dictData As Dictionary(Of String, DataTable)
    Dim isThi_tu_luan As Boolean
    Public Sub New(ByVal dt As DataTable, ByVal dict As Dictionary(Of String, DataTable), ByVal isThi_tu_luan As Boolean)
        InitializeComponent()
        Me.DataSource = dt
        dictData = dict
        Me.isThi_tu_luan = isThi_tu_luan
        ' Binding reads Me.DataSource, so it must run after the DataSource assignment above.
        Binding()
    End Sub
    Sub Binding()
        Me.Key.DataBindings.Add("Text", Me.DataSource, "Key")
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim keyValue As String
        Try
            If Me.Key.Text.Length > 0 Then
                keyValue = Me.Key.Text
            End If
            ' An empty or unknown key throws here, and the catch skips this row's subreport.
            Dim dt = dictData(keyValue)

            Dim f As rptBRILERIX_DanhSachDuThiKetThucHocPhan
            f = DirectCast(XrSubreport1.ReportSource, rptBRILERIX_DanhSachDuThiKetThucHocPhan)
            f.Binding(dt, isThi_tu_luan)
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub
End Class
