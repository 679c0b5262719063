' Prints a main report over the given table, binding each row's Key to a label; before each row's
' subreport prints, that key selects the matching table from the dictionary for the subreport.
Imports DevExpress.Spreadsheet.Charts
Imports DevExpress.XtraPrinting.Selection
Imports DevExpress.XtraReports.UI

Public Class rptRENLANOR_DanhSachDuThiKetThucHocPhan_MainReport
    Dim dictData As Dictionary(Of String, DataTable)
    Public Sub New(dt As DataTable, ByVal dict As Dictionary(Of String, DataTable))
        InitializeComponent()
        Me.DataSource = dt
        dictData = dict
        ' Binding must run after DataSource is set, because it binds the Key label to that source.
        Binding()
    End Sub
    Public Sub Binding()
        Me.Key.DataBindings.Add("Text", Me.DataSource, "Key")
    End Sub
    Private Sub XrSubreport1_BeforePrint(sender As Object, e As Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Try
            Dim strKey As String
            ' An empty key leaves strKey as Nothing, which the check below treats as a missing
            ' key.
            If Me.Key.Text.Length > 0 Then
                strKey = Me.Key.Text
            End If
            ' The hidden Key label holds the current row's key; a row without a matching
            ' table prints no subreport.
            Dim dt As DataTable = Nothing
            If strKey Is Nothing OrElse Not dictData.TryGetValue(strKey, dt) Then
                e.Cancel = True
                Return
            End If
            Dim subR = CType(XrSubreport1.ReportSource, rptRENLANOR_DanhSachDuThiKetThucHocPhan)
            subR.Binding(dt)
        Catch ex As Exception

        End Try
    End Sub
End Class
