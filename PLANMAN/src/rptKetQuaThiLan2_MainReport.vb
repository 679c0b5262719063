' Prints one band per row of the key table, and fills the embedded rptKetQuaThiLan2 subreport with
' the dictionary table stored under that row's "Key" value; the subreport is skipped when no table
' matches.
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Public Class rptKetQuaThiLan2_MainReport
    Private dictData As Dictionary(Of String, DataTable)

    Public Sub New(dt As DataTable, dict As Dictionary(Of String, DataTable))
        InitializeComponent()
        DataSource = dt
        dictData = dict
        ' Binding reads DataSource, so it must run after DataSource is assigned.
        Binding()
    End Sub

    Public Sub Binding()
        Key.DataBindings.Add("Text", DataSource, "Key")
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim strKey As String
        Try
            If Me.Key.Text.Length > 0 Then
                strKey = Me.Key.Text
            End If
            ' An empty Key leaves strKey Nothing, so this lookup throws and the catch cancels the
            ' subreport, as it does for an unknown key.
            Dim dt As DataTable = dictData(strKey)
            Dim subreport As rptKetQuaThiLan2 = DirectCast(XrSubreport1.ReportSource, rptKetQuaThiLan2)
            subreport.Binding(dictData(strKey))
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub
End Class
