''' <summary>
''' For each row of the main table, feeds the subreport that row's table from the dictionary plus
''' the shared weekly-plan table; the constructor stores both and binds the key field that
''' BeforePrint reads.
''' </summary>
Public Class rptTienDoDaoTao_TheoBoMonChieuGiaoVien

    Dim dictBoMon As Dictionary(Of String, DataTable)
    Dim dtKeHoachTuan As DataTable
    Public Sub New(dt As DataTable, dict As Dictionary(Of String, DataTable), dtTuan As DataTable)
        InitializeComponent()
        Me.DataSource = dt
        dictBoMon = dict
        dtKeHoachTuan = dtTuan
        ' Runs after DataSource is set, since the binding targets it.
        Call Binding()
    End Sub
    Public Sub Binding()
        ID_bm.DataBindings.Add("Text", Me.DataSource, "ID_bm")
    End Sub
    Private Sub XrSubreport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim id_pb As Integer
        Try
            If ID_bm.Text.Length > 0 Then
                id_pb = Convert.ToInt32(ID_bm.Text)
            End If
            ' Empty text leaves id_pb at 0; the Integer becomes the String dictionary key, e.g. 7
            ' to "7".
            Dim dt = dictBoMon(id_pb)
            Dim rpt As rptTienDoDaoTao_TheoBoMonChieuGiaoVien_Sub
            rpt = XrSubreport1.ReportSource
            rpt.Binding(dt, dtKeHoachTuan)
        Catch ex As Exception
        End Try
    End Sub
End Class
