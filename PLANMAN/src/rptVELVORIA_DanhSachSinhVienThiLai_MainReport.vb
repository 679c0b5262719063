' Drives one subreport per row: the Key column of each main-report row selects a dictionary
' DataTable, which is bound to the subreport before it prints.
Imports DevExpress.XtraReports.UI

Public Class rptVELVORIA_DanhSachSinhVienThiLai_MainReport

    Dim dictData As Dictionary(Of String, DataTable)
    Public Sub New(ByVal dt As DataTable, ByVal dict As Dictionary(Of String, DataTable))
        ' This call is required by the designer.
        InitializeComponent()
        Me.DataSource = dt
        ' Add any initialization after the InitializeComponent() call.
        dictData = dict
        Binding()
    End Sub

    Public Sub Binding()
        Me.Key.DataBindings.Add("Text", Me.DataSource, "Key")
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim Key As String
        Try
            If Me.Key.Text.Length > 0 Then
                Key = Me.Key.Text
            End If
            Dim dt As DataTable

            dt = dictData(Key)

            ' The cast fails, and the subreport is cancelled, unless the subreport's source is
            ' this detail report type.
            Dim rpt As rptVELVORIA_DanhSachSinhVienThiLai = CType(XrSubreport1.ReportSource, rptVELVORIA_DanhSachSinhVienThiLai)
            rpt.Binding(dt)

        Catch ex As Exception
            ' Cancelling stops only this control, so the row prints without its subreport instead
            ' of ending the whole report.
            e.Cancel = True
        End Try
    End Sub
End Class
