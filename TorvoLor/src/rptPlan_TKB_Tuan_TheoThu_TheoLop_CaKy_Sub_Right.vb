Public Class rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right
    ''' <summary>
    ''' Running row number, shared by both print handlers, counting the detail rows printed so far
    ''' in the current print pass.
    ''' </summary>
    Dim i As Integer = 0
    Private Sub Report_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        i = 0
    End Sub
    Private Sub Detail_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        ' Reset each time the report starts printing, so the first detail row shows 1.
        i += 1
        ' The Integer is converted to its string form, so the third detail row prints "3".
        STT.Text = i
    End Sub

    ''' <summary>
    ''' Call this only after DataSource is assigned, because each binding receives the DataSource
    ''' value at the moment of the call.
    ''' </summary>
    Public Sub binding()
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        So_tiet_mon.DataBindings.Add("Text", Me.DataSource, "So_tiet")
        Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
    End Sub

End Class
