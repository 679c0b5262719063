''' <summary>
''' Binds the report's cells to course columns of its data source and groups rows by Ten_lop_ky, so
''' each term gets its own header.
''' </summary>
Public Class rpt_ChuongTrinhDaoTao_TheoKy_SubI
    Dim count As Integer = 0

    Sub binding()
        Me.TT.DataBindings.Add("Text", DataSource, "TT")
        Me.Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        Me.So_hoc_trinh.DataBindings.Add("Text", DataSource, "So_tin_chi")
        Me.LyThuyet.DataBindings.Add("Text", DataSource, "Ly_thuyet")
        Me.ThucHanh.DataBindings.Add("Text", DataSource, "Thuc_hanh")
        Me.Header_ky.DataBindings.Add("Text", DataSource, "Ten_lop_ky")
        Me.Tu_chon.DataBindings.Add("Text", DataSource, "Tu_chon")
        ' Header_ky shows this same column, so the header prints once for each distinct Ten_lop_ky
        ' value.
        Dim group As New DevExpress.XtraReports.UI.GroupField("Ten_lop_ky")
        Me.GroupHeader1.GroupFields.Add(group)
    End Sub
End Class
