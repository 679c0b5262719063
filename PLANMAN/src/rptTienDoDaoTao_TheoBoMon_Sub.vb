' Fills a subject-based training-progress report. The header labels come from global title
' strings, and the detail fields are bound to columns of dt. A second table of planned weeks adds
' one column per week across five table rows: a month row, a day row, a week-number row, a detail
' row and a totals row. The space of ghiChu1, minus 30, is split evenly among the weeks, and each
' month cell spans as many week widths as that month has weeks. Cells are inserted and styled only
' on the first Binding call for an instance.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Public Class rptTienDoDaoTao_TheoBoMon_Sub
    ''' <summary>
    ''' Cleared at the end of Binding, so a later call still builds cells but never inserts or
    ''' styles them.
    ''' </summary>
    Dim isCheckDraw As Boolean = True
    Public Sub Binding(ByVal dt As DataTable, dtKeHoachTuan As DataTable)
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Tieu_de_chuc_danh_1.Text = gTieu_de_chuc_danh1
        Tieu_de_chuc_danh_2.Text = gTieu_de_chuc_danh2
        Tieu_de_nguoi_ky_1.Text = gTieu_de_nguoi_ky1
        Tieu_de_nguoi_ky_2.Text = gTieu_de_nguoi_ky2
        ' Pads day and month to two digits, so day 5 becomes "05" while day 12 stays "12".
        Ngay_thang_nam.Text = gTieu_de_noi_ky + ", ngày " & IIf(DateTime.Now.Day < 10, "0" & DateTime.Now.Day, DateTime.Now.Day) & " tháng " & IIf(DateTime.Now.Month < 10, "0" & DateTime.Now.Month, DateTime.Now.Month) & " năm " & DateTime.Now.Year

        Me.DataSource = dt
        Khoa_hoc.DataBindings.Add("Text", Me.DataSource, "Khoa_hoc")
        ChuyenNganh.DataBindings.Add("Text", Me.DataSource, "Chuyen_nganh")
        Co_so.DataBindings.Add("Text", Me.DataSource, "Co_so")
        Ca_hoc.DataBindings.Add("Text", Me.DataSource, "Ca_hoc")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Ten_mon_group.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Tin_chi.DataBindings.Add("Text", Me.DataSource, "Tin_chi")
        Tong_tiet.DataBindings.Add("Text", Me.DataSource, "Tong_tiet")
        Sum_Tong.DataBindings.Add("Text", Me.DataSource, "Tong_tiet")
        ghiChu4.DataBindings.Add("Text", Me.DataSource, "So_lop")
        Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Ten_lop_ghep.DataBindings.Add("Text", Me.DataSource, "Ten_lop_ghep")
        Si_so.DataBindings.Add("Text", Me.DataSource, "Si_so")
        Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ma_cb")
        Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Tieu_de_hoc_ky.DataBindings.Add("Text", Me.DataSource, "Tieu_de_hoc_ky")
        Tieu_de_bo_mon.DataBindings.Add("Text", Me.DataSource, "Tieu_de_bo_mon")

        ' With ghiChu1 at 330 wide and 10 weeks, each week column is 30 wide. With no weeks, the
        ' loop below does nothing.
        Dim WithTuan As Decimal = ghiChu1.WidthF - 30
        If dtKeHoachTuan.Rows.Count > 0 Then
            WithTuan = WithTuan / dtKeHoachTuan.Rows.Count
        End If

        Dim month As String = String.Empty
        For i As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
            Dim Sum_U As New XRTableCell
            Sum_U.Name = "T_" & dtKeHoachTuan.Rows(i)("ID_kh_tuan")
            ' Each week binds to the field "T_" plus its ID_kh_tuan, so dt needs a column of that
            ' name for every week row.
            Sum_U.DataBindings.Add("Text", Me.DataSource, "T_" & dtKeHoachTuan.Rows(i)("ID_kh_tuan"))
            If isCheckDraw Then
                ' Each cell is inserted just before ghi_chu5, so the week cells keep plan order to
                ' the left of the note cell. The report-wide running sum gives the grand total per
                ' week.
                row5.InsertCell(Sum_U, ghi_chu5.Index)
                Sum_U.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
                Sum_U.Summary.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
                Sum_U.WidthF = WithTuan
                Sum_U.Borders = BorderSide.Left Or BorderSide.Bottom
                Sum_U.TextAlignment = TextAlignment.MiddleCenter
                Sum_U.Font = New Font("Times New Roman", 10)
            End If

            Dim Ten_mon As New XRTableCell
            Ten_mon.Name = "T_" & dtKeHoachTuan.Rows(i)("ID_kh_tuan")
            Ten_mon.DataBindings.Add("Text", Me.DataSource, "T_" & dtKeHoachTuan.Rows(i)("ID_kh_tuan"))
            If isCheckDraw Then
                ' The detail cell shows this row's value for the same week field that row5 sums.
                row4.InsertCell(Ten_mon, ghiChu4.Index)
                Ten_mon.WidthF = WithTuan
                Ten_mon.Borders = BorderSide.Left Or BorderSide.Bottom

                Ten_mon.TextAlignment = TextAlignment.MiddleCenter
                Ten_mon.Font = New Font("Times New Roman", 10)
            End If

            Dim so_tuan_thu As New XRTableCell
            ' This cell has static text rather than a binding, so it shows the plan's week number
            ' once per header.
            so_tuan_thu.Name = dtKeHoachTuan.Rows(i)("Tuan_thu_trong_dot").ToString
            so_tuan_thu.Text = dtKeHoachTuan.Rows(i)("Tuan_thu_trong_dot").ToString
            If isCheckDraw Then
                row3.InsertCell(so_tuan_thu, ghiChu3.Index)
                so_tuan_thu.WidthF = WithTuan
                so_tuan_thu.Borders = BorderSide.Left Or BorderSide.Bottom
                so_tuan_thu.TextAlignment = TextAlignment.MiddleCenter
                so_tuan_thu.Font = New Font("Times New Roman", 10)
            End If

            Dim ngay As New XRTableCell
            ' Tu_ngay goes through its string form, so Convert.ToDateTime parses it by the current
            ' culture's date rules.
            ngay.Name = Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("dd/MM/yyyy")
            ngay.Text = Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("dd")
            If isCheckDraw Then
                row2.InsertCell(ngay, ghiChu2.Index)
                ngay.WidthF = WithTuan
                ngay.Borders = BorderSide.Left Or BorderSide.Bottom
                ngay.TextAlignment = TextAlignment.MiddleCenter
                ngay.Font = New Font("Times New Roman", 9.5)
            End If

            ' A month cell is added only when a week's month differs from the previous week's.
            ' This groups correctly when the weeks are sorted by date. Four weeks of 30 each give
            ' a month cell 120 wide.
            If month <> Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("MM/yyyy") Then
                Dim monthCell As New XRTableCell
                monthCell.Name = Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("MM/yyyy")
                monthCell.Text = Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("MM/yyyy")
                If isCheckDraw Then
                    row1.InsertCell(monthCell, ghiChu1.Index)
                    month = monthCell.Text
                    monthCell.WidthF = WithTuan * CountSoThang(dtKeHoachTuan, Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString))
                    monthCell.Borders = BorderSide.Left Or BorderSide.Top Or BorderSide.Bottom
                    monthCell.TextAlignment = TextAlignment.MiddleCenter
                End If
            End If
        Next
        isCheckDraw = False
        ' Detail rows are grouped by Ky_hieu. GroupHeader1 carries Ten_mon_group, which is bound
        ' to the same Ten_mon field.
        GroupHeader1.GroupFields.Add(New GroupField("Ky_hieu"))

    End Sub
    ''' <summary>
    ''' Counts the week rows whose Tu_ngay has the same month and year as Tu_ngay.
    ''' </summary>
    Private Function CountSoThang(dtKeHoachTuan As DataTable, Tu_ngay As Date) As Integer
        ' Both month and year are compared, so the same month in two years is counted separately.
        Dim count As Integer = 0
        For i As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
            If Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).Month = Tu_ngay.Month AndAlso Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).Year = Tu_ngay.Year Then
                count += 1
            End If
        Next
        Return count
    End Function
End Class
