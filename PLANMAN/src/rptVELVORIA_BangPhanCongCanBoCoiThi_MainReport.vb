' Prints one master row per Key, each with a subreport of its own rows. Before each subreport
' prints, the row's Key text selects a DataTable from the dictionary given to the constructor, and
' that table is bound into the subreport.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing

Public Class rptVELVORIA_BangPhanCongCanBoCoiThi_MainReport
    Dim dictData As Dictionary(Of String, DataTable)
    Public Sub New(ByVal dt As DataTable, dict As Dictionary(Of String, DataTable))
        InitializeComponent()
        Me.DataSource = dt
        dictData = dict
        Binding()
    End Sub
    Sub Binding()
        Key.DataBindings.Add("Text", Me.DataSource, "Key")
    End Sub
    Private Sub XrSubreport1_BeforePrint(sender As Object, e As PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim strKey As String
        Try
            ' When Key is empty, strKey stays Nothing and the lookup throws; a missing key throws
            ' too.
            If Me.Key.Text.Length > 0 Then strKey = Me.Key.Text
            Dim dtData As DataTable = dictData(strKey)
            Dim rpt As rptVELVORIA_BangPhanCongCanBoCoiThi = XrSubreport1.ReportSource
            rpt.Binding(dtData)
        Catch ex As Exception
            ' Any failure, such as a bad key or a ReportSource of another type, skips this row's
            ' subreport instead of ending the print.
            e.Cancel = True
        End Try


    End Sub
End Class
