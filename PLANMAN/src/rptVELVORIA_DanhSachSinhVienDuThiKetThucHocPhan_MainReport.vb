' Prints the main DataTable row by row and, for each row, fills the subreport with the dictionary
' table keyed by that row's Key column.
Imports DevExpress.XtraReports.UI

Public Class rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan_MainReport

    Dim dictData As Dictionary(Of String, DataTable)
    Public Sub New(ByVal dt As DataTable, ByVal dict As Dictionary(Of String, DataTable))
        ' This call is required by the designer.
        InitializeComponent()
        Me.DataSource = dt
        ' Add any initialization after the InitializeComponent() call.
        dictData = dict
        ' Runs after the DataSource assignment because it binds the Key label to that source.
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
            ' An empty Key leaves Key as Nothing; that or an absent key makes this lookup throw,
            ' and the Catch then skips the subreport.
            dt = dictData(Key)

            Dim rpt As rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan = CType(XrSubreport1.ReportSource, rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan)
            rpt.Binding(dt)

        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub
End Class
