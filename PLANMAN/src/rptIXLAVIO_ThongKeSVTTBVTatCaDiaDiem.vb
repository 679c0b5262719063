' Builds a DevExpress report that lists per-site statistics with one column for each month of two
' semesters. The constructor sets the DataSource, binds the fixed title, signature and total
' cells, and then widens each semester's header, detail and group rows from that semester's month
' table. Each month table supplies Thang and Nam per row, and its last row fills the designer's
' template cell while the earlier rows get new cells inserted before it.
Imports DevExpress.XtraReports.UI

Public Class rptIXLAVIO_ThongKeSVTTBVTatCaDiaDiem
    Sub New(ByVal dt As DataTable, ByVal dtHocKy1 As DataTable, ByVal dtHocKy2 As DataTable)
        InitializeComponent()
        ' This must come before Binding and DrawValue, because every binding they add takes
        ' Me.DataSource as its source.
        Me.DataSource = dt
        Binding()
        DrawHead(dtHocKy1, Me.rowHeaderHK1) 'Ve header hoc ky 1
        DrawHead(dtHocKy2, Me.rowHeaderHK2) 'Ve header hoc ky 2

        DrawValue(dtHocKy1, Me.rowDetailHK1, Me.rowGroupHK1) 'Ve hoc ky 1
        DrawValue(dtHocKy2, Me.rowDetailHK2, Me.rowGroupHK2) 'Ve hoc ky 2
    End Sub
    ''' <summary>
    ''' Binds the fixed cells to same-row columns of the main table; Noi_ky takes its text from the
    ''' Ngay_thang_nam column.
    ''' </summary>
    Private Sub Binding()
        Me.Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Me.Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
        Me.Noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")
        Me.Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        Me.Tieu_de_nguoi_ky2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky2")

        Me.Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Me.Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")

        Me.TenCoSo.DataBindings.Add("Text", Me.DataSource, "Ten_co_so")
        Me.TongKy1.DataBindings.Add("Text", Me.DataSource, "Tong_ky1")
        Me.TongKy2.DataBindings.Add("Text", Me.DataSource, "Tong_ky2")
        Me.CaNam.DataBindings.Add("Text", Me.DataSource, "Ca_nam")

    End Sub
    ''' <summary>
    ''' Replaces one template header cell with a labelled cell per month; with zero rows the
    ''' template keeps its designer text and width.
    ''' </summary>
    Private Sub DrawHead(ByVal dt As DataTable, ByVal Ten_Cot As XRTableCell)
        Dim _Wdith As Decimal = Ten_Cot.WidthF
        If dt.Rows.Count > 0 Then
            Ten_Cot.Text = "Tháng " & dt.Rows(dt.Rows.Count - 1)("Thang")
            ' The template width is shared among the months, e.g. 90 wide with 3 rows gives 30 per
            ' new cell.
            _Wdith = _Wdith / dt.Rows.Count
        End If

        If dt.Rows.Count > 1 Then
            For i = 0 To dt.Rows.Count - 2
                Dim cell As XRTableCell = New XRTableCell
                cell.Text = "Tháng " & dt.Rows(i)("Thang")
                ' Inserting at the template's current index pushes it right each time, so the
                ' months appear in row order with the last row's month in the template cell.
                Me.RowHeader.InsertCell(cell, Ten_Cot.Index)
                cell.WidthF = _Wdith
            Next
        End If
    End Sub

    ''' <summary>
    ''' Expands a detail cell and its group-footer cell into one pair per month, matching DrawHead's
    ''' layout.
    ''' </summary>
    Private Sub DrawValue(ByVal dt As DataTable, ByVal Ten_Cot As XRTableCell, ByVal grTen_Cot As XRTableCell)
        Dim _Wdith As Decimal = Ten_Cot.WidthF
        If dt.Rows.Count > 0 Then
            ' The name doubles as the bound column, so the main table needs a field such as
            ' "T.3.<Nam>" for Thang 3.
            Ten_Cot.Name = "T." & dt.Rows(dt.Rows.Count - 1)("Thang") & "." & dt.Rows(dt.Rows.Count - 1)("Nam")
            Ten_Cot.DataBindings.Add("Text", Me.DataSource, Ten_Cot.Name)

            grTen_Cot.Name = "ZT." & dt.Rows(dt.Rows.Count - 1)("Thang") & "." & dt.Rows(dt.Rows.Count - 1)("Nam")
            'Sum
            Dim strSumTAB As String = "T." & dt.Rows(dt.Rows.Count - 1)("Thang") & "." & dt.Rows(dt.Rows.Count - 1)("Nam")
            Dim xrSummary As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary
            ' A Group-running summary resets for each report group, so the footer shows that
            ' group's sum of the month column.
            xrSummary.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
            grTen_Cot.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() _
                                                  {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", String.Format("sumSum([{0}])", strSumTAB))})
            grTen_Cot.Summary = xrSummary

            _Wdith = _Wdith / dt.Rows.Count
        End If

        If dt.Rows.Count > 1 Then
            For i = 0 To dt.Rows.Count - 2
                Dim cell As XRTableCell = New XRTableCell
                cell.Name = "T." & dt.Rows(i)("Thang") & "." & dt.Rows(i)("Nam")
                Dim cellgr As XRTableCell = New XRTableCell
                cellgr.Name = "ZT." & dt.Rows(i)("Thang") & "." & dt.Rows(i)("Nam")
                ' Detail and group cells go in at matching indexes, which keeps each month's value
                ' and total in the same column.
                Me.RowDetail.InsertCell(cell, Ten_Cot.Index)
                Me.RowGroup.InsertCell(cellgr, grTen_Cot.Index)
                cell.DataBindings.Add("Text", Me.DataSource, cell.Name)

                'Sum
                Dim strSumTAB As String = "T." & dt.Rows(i)("Thang") & "." & dt.Rows(i)("Nam")
                Dim xrSummary As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary
                xrSummary.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
                cellgr.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() _
                                                   {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", String.Format("sumSum([{0}])", strSumTAB))})
                cellgr.Summary = xrSummary

                cell.WidthF = _Wdith
                cellgr.WidthF = _Wdith
            Next
        End If
    End Sub
End Class
