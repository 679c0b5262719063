' Each row of dt binds its ID_bm value into the report; before the subreport prints, that value
' picks a table from dictBoMon, which goes with dtKeHoachTuan to the subreport's Binding.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports DevExpress.XtraReports.UI

Public Class rptTienDoDaoTao_TheoBoMon
    Dim dictBoMon As Dictionary(Of String, DataTable)
    Dim dtKeHoachTuan As DataTable
    Public Sub New(dt As DataTable, dict As Dictionary(Of String, DataTable), dtTuan As DataTable)
        InitializeComponent()
        Me.DataSource = dt
        dictBoMon = dict
        dtKeHoachTuan = dtTuan
        ' This must follow the DataSource assignment, because Binding binds ID_bm to
        ' Me.DataSource.
        Binding()
    End Sub
    Public Sub Binding()
        ID_bm.DataBindings.Add("Text", Me.DataSource, "ID_bm")

    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim idBoMon As Integer
        Try
            ' Empty text leaves idBoMon at 0; text "12" becomes 12, which the String-keyed lookup
            ' turns back into key "12".
            If ID_bm.Text.Length > 0 Then idBoMon = Convert.ToInt32(ID_bm.Text)
            Dim dt As DataTable = dictBoMon(idBoMon)
            Dim rpt As rptTienDoDaoTao_TheoBoMon_Sub = DirectCast(XrSubreport1.ReportSource, rptTienDoDaoTao_TheoBoMon_Sub)
            rpt.Binding(dt, dtKeHoachTuan)
        Catch ex As Exception

        End Try
    End Sub
End Class
