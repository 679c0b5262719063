''' <summary>
''' Builds a DevExpress report whose month columns are created at run time from a table of month and
''' year rows. The constructor sets the main table as data source, binds the fixed title, signature
''' and class labels, then extends the header and detail rows with one column per month. The last
''' month reuses the designer cells and earlier months are inserted before them. Each detail month
''' cell binds to a main-table column named "T.&lt;Thang&gt;.&lt;Nam&gt;", and a matching group cell
''' sums that column, so the main table needs one such column per month.
''' </summary>
Public Class rptIXLAVIO_ThongKeSoLuongSVTTBV
    Sub New(ByVal dt As DataTable, ByVal dtThang As DataTable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' DataSource must be assigned before Binding and DrawValue, because every binding they add
        ' reads from it.
        Me.DataSource = dt
        Binding()
        DrawHead(dtThang)
        DrawValue(dtThang)
    End Sub
    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")

        Noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")

        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")


        TenLop.DataBindings.Add("Text", DataSource, "Ten_lop_hp")
        SoLuongSv.DataBindings.Add("Text", DataSource, "Si_so")
        ThoiGianTT.DataBindings.Add("Text", DataSource, "Thoi_gian")
        NoiThucTap.DataBindings.Add("Text", DataSource, "So_phongs")
        GhiChu.DataBindings.Add("Text", DataSource, "Ten_cas")

    End Sub
    Private Sub DrawHead(ByVal dt As DataTable)
        Dim widthcell As Decimal = CDec(Me.Tieu_de_thang.WidthF)

        If dt.Rows.Count > 0 Then
            ' The last month row labels the designer cell, and the earlier rows get new cells
            ' placed in front of it, so the headers read in table order.
            Me.Tieu_de_thang.Text = "Tháng " & dt.Rows(dt.Rows.Count - 1)("Thang")
            Me.Tieu_de_so_luong.Text = "Số lượng"

            ' For example, a template width of 300 with 3 month rows gives 100 per cell. An empty
            ' month table keeps the template width and leaves the month label untouched.
            widthcell /= dt.Rows.Count
        End If

        If dt.Rows.Count > 1 Then
            ' Với mỗi cột (tháng only)

            For i As Integer = 0 To dt.Rows.Count - 2
                Dim xrCell1 As DevExpress.XtraReports.UI.XRTableCell
                Dim xrCell2 As DevExpress.XtraReports.UI.XRTableCell

                Dim cell1 As New DevExpress.XtraReports.UI.XRTableCell
                cell1.Text = "Tháng " & dt.Rows(i)("Thang")
                xrCell1 = cell1

                Dim cell2 As New DevExpress.XtraReports.UI.XRTableCell
                cell2.Text = "Số lượng"
                xrCell2 = cell2

                'Insert cell tai truong tiep theo trong tb header
                RowHeader.InsertCell(xrCell1, Tieu_de_thang.Index)
                ' Index is read again on each pass. Every insertion pushes the template cell one
                ' place right, so each new cell lands after the ones added before it.
                RowHeaderSoLuong.InsertCell(xrCell2, Tieu_de_so_luong.Index)
                xrCell1.WidthF = widthcell
                xrCell2.WidthF = widthcell ' Cai nay co the tinh phan tram doan nay k can cung dc
            Next
        End If

    End Sub
    Private Sub DrawValue(ByVal dt As DataTable)

        Dim widthcell As Decimal = Me.ThangDetail.WidthF

        If dt.Rows.Count > 0 Then
            ' The cell name also serves as the data column name. For example, Thang 5 and Nam 9
            ' give "T.5.9", which must exist as a column in the report's data source.
            Me.ThangDetail.Name = "T." & dt.Rows(dt.Rows.Count - 1)("Thang") & "." & dt.Rows(dt.Rows.Count - 1)("Nam")

            Me.ThangDetail.DataBindings().Add("Text", DataSource, Me.ThangDetail.Name)

            Me.SumThangDetail.Name = "ZT." & dt.Rows(dt.Rows.Count - 1)("Thang") & "." & dt.Rows(dt.Rows.Count - 1)("Nam")
            Dim sumSummary = New DevExpress.XtraReports.UI.XRSummary
            ' A group-running summary restarts at each group, so this cell shows the total for the
            ' current group only, not for the whole report.
            sumSummary.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
            Me.SumThangDetail.ExpressionBindings().AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", String.Format("sumSum([{0}])", "T." & dt.Rows(dt.Rows.Count - 1)("Thang") & "." & dt.Rows(dt.Rows.Count - 1)("Nam")))})

            CType(Me.SumThangDetail, DevExpress.XtraReports.UI.XRLabel).Summary = sumSummary

            widthcell /= dt.Rows.Count

        End If


        If dt.Rows.Count > 1 Then
            ' Với mỗi cột (tháng only)

            For i As Integer = 0 To dt.Rows.Count - 2
                Dim xrCell1 As DevExpress.XtraReports.UI.XRTableCell
                Dim xrCell2 As DevExpress.XtraReports.UI.XRTableCell

                Dim cell1 As New DevExpress.XtraReports.UI.XRTableCell
                ' This uses the same naming rule as the last month, so every row of the month
                ' table needs a matching column in the main table.
                cell1.Name = "T." & dt.Rows(i)("Thang") & "." & dt.Rows(i)("Nam")
                xrCell1 = cell1

                Dim cell2 As New DevExpress.XtraReports.UI.XRTableCell
                cell2.Name = "ZT." & dt.Rows(i)("Thang") & "." & dt.Rows(i)("Nam")
                xrCell2 = cell2

                RowDetail.InsertCell(xrCell1, ThangDetail.Index)
                RowGroupDetail.InsertCell(xrCell2, SumThangDetail.Index)

                ' The binding uses the cell's own name as its column, so it is added only after
                ' that name is set.
                xrCell1.DataBindings.Add("Text", DataSource, xrCell1.Name)
                Dim sumSummary = New DevExpress.XtraReports.UI.XRSummary

                sumSummary.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
                xrCell2.ExpressionBindings().AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", String.Format("sumSum([{0}])", "T." & dt.Rows(i)("Thang") & "." & dt.Rows(i)("Nam")))})

                ' XRTableCell derives from XRLabel, and the cast gives access to Summary so the
                ' sumSum expression sums per group.
                CType(xrCell2, DevExpress.XtraReports.UI.XRLabel).Summary = sumSummary

                xrCell1.WidthF = widthcell
                xrCell2.WidthF = widthcell ' Cai nay co the tinh phan tram doan nay k can cung dc

            Next

        End If
    End Sub

End Class
