' Builds a report whose site columns are laid out at run time: the constructor binds the report to
' the main table, binds fixed header and row fields, then adds one header cell, one detail cell
' and one group-total cell per row of the site table. Each site's detail cell binds to a
' main-table column named "CS." plus that site's ID_co_so, so the main table must hold such a
' column for every site.
Imports DevExpress.XtraReports.UI

Public Class rptIXLAVIO_ThongKeSVTTTNTatCaDiaDiem

    Public Sub New(ByVal dt As DataTable, ByVal dtCoSo As DataTable)
        Me.InitializeComponent()
        DataSource = dt
        ' Binding must run after DataSource is set, because every binding reads it.
        Binding()
        DrawHead(dtCoSo)
        DrawValue(dtCoSo)
    End Sub
    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        Noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")

        TenNganh.DataBindings.Add("Text", DataSource, "Chuyen_nganh")

        Lop.DataBindings.Add("Text", DataSource, "Ten_lop")

        TongSV.DataBindings.Add("Text", DataSource, "Tong_cong")

    End Sub

    Private Sub DrawHead(ByVal dt As DataTable)
        ' The designer's cell is reused for the last site, and the others get an equal share of
        ' its width: a 300-wide cell with three sites gives 100 each.
        Dim _width As Decimal = rowHeaderDiaDiem.WidthF
        If dt.Rows.Count > 0 Then
            rowHeaderDiaDiem.Text = dt.Rows(dt.Rows.Count - 1)("Ten_co_so")
            _width = _width / dt.Rows.Count
        End If
        ' With one site the loop is skipped and the designer cell alone shows it; with none,
        ' nothing is added.
        If dt.Rows.Count > 1 Then
            For i As Integer = 0 To dt.Rows.Count - 2
                Dim rowHeader As New XRTableCell With {.Text = dt.Rows(i)("Ten_co_so")}
                ' Inserting at the designer cell's current index shifts it right, so earlier sites
                ' keep their table order and the last site stays rightmost.
                XrTableRow2.InsertCell(rowHeader, rowHeaderDiaDiem.Index)
                rowHeader.WidthF = _width
            Next
        End If
    End Sub
    Private Sub DrawValue(ByVal dt As DataTable)
        Dim _width As Decimal = rowDetailDiaDiem.WidthF
        If dt.Rows.Count > 0 Then
            rowDetailDiaDiem.Name = "CS." & dt.Rows(dt.Rows.Count - 1)("ID_co_so")
            rowDetailDiaDiem.DataBindings.Add("Text", DataSource, rowDetailDiaDiem.Name)

            rowGroupDiaDiem.Name = "ZCS." & dt.Rows(dt.Rows.Count - 1)("ID_co_so")
            Dim summTC As New XRSummary With {.Running = SummaryRunning.Group}
            ' A group-running summary makes each site total restart for every report group.
            rowGroupDiaDiem.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", String.Format("sumSum([{0}])", "CS." & dt.Rows(dt.Rows.Count - 1)("ID_co_so")))})
            rowGroupDiaDiem.Summary = summTC

            _width = _width / dt.Rows.Count
        End If
        If dt.Rows.Count > 1 Then
            For i As Integer = 0 To dt.Rows.Count - 2
                Dim rowDetail As New XRTableCell With {.Name = "CS." & dt.Rows(i)("ID_co_so")}
                Dim groupDetail As New XRTableCell With {.Name = "ZCS." & dt.Rows(i)("ID_co_so")}
                XrTableRow4.InsertCell(rowDetail, rowDetailDiaDiem.Index)
                XrTableRow3.InsertCell(groupDetail, rowGroupDiaDiem.Index)
                rowDetail.DataBindings.Add("Text", DataSource, rowDetail.Name)
                Dim summTC As New XRSummary With {.Running = SummaryRunning.Group}
                groupDetail.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", String.Format("sumSum([{0}])", "CS." & dt.Rows(i)("ID_co_so")))})
                groupDetail.Summary = summTC
                rowDetail.WidthF = _width
                groupDetail.WidthF = _width
            Next
        End If
    End Sub
End Class
