' Fills a DevExpress report of teaching progress for each lecturer. Binding first sets the title,
' signer and dated place line from global settings and binds each data column to its cell. It then
' extends five table rows with one column for each row of the weekly plan table. Each plan row
' adds a footer total cell, a detail cell bound to the column named T_ plus its ID_kh_tuan, a
' week-number cell and a start-day cell. CountSoTuanLienTiep sizes one month header cell over each
' run of weeks in the same month, and isCheckDraw lets only the first call insert cells into the
' layout.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Public Class rptTienDoDaoTao_TheoBoMonChieuGiaoVien_Sub

    ''' <summary>
    ''' Cleared at the end of Binding, so later calls still build and bind new cells but never
    ''' insert them into the rows, and the grid is laid out once.
    ''' </summary>
    Dim isCheckDraw As Boolean = True
    Public Sub Binding(ByVal dt As DataTable, ByVal dtKeHoachTuan As DataTable)
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Tieu_de_chuc_danh_1.Text = gTieu_de_chuc_danh1
        Tieu_de_nguoi_ky_1.Text = gTieu_de_nguoi_ky3
        ' Day and month below 10 get a leading zero, so the 5th of March reads "ngày 05 tháng 03".
        Ngay_thang_nam.Text = gTieu_de_noi_ky & ", ngày " & IIf(DateTime.Now.Day < 10, "0" & DateTime.Now.Day, DateTime.Now.Day) & " tháng " & IIf(DateTime.Now.Month < 10, "0" & DateTime.Now.Month, DateTime.Now.Month) & " năm " & DateTime.Now.Year


        Me.DataSource = dt
        Khoa_hoc.DataBindings.Add("Text", Me.DataSource, "Khoa_hoc")
        ChuyenNganh.DataBindings.Add("Text", Me.DataSource, "Chuyen_nganh")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Tin_chi.DataBindings.Add("Text", Me.DataSource, "Tin_chi")
        Tong_tiet.DataBindings.Add("Text", Me.DataSource, "Tong_tiet")
        ' Tong_tiet is bound twice, once to the detail cell and once to the Sum_Tong cell.
        Sum_Tong.DataBindings.Add("Text", Me.DataSource, "Tong_tiet")
        ghiChu4.DataBindings.Add("Text", Me.DataSource, "So_lop")
        Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Si_so.DataBindings.Add("Text", Me.DataSource, "Si_so")
        Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ma_cb")
        Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Ho_ten_group.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Tieu_de_hoc_ky.DataBindings.Add("Text", Me.DataSource, "Tieu_de_hoc_ky")
        Tieu_de_bo_mon.DataBindings.Add("Text", Me.DataSource, "Tieu_de_bo_mon")
        Ca_hoc.DataBindings.Add("Text", Me.DataSource, "Ca_hoc")
        Co_so.DataBindings.Add("Text", Me.DataSource, "Co_so")

        ' Thirty units of the note cell's width are held back, and the rest is split evenly among
        ' the weeks; a width of 330 with four weeks gives each week column 75. With no weeks the
        ' division is skipped and the loop adds nothing.
        Dim WidthTotal As Decimal = ghiChu1.WidthF - 30
        If (dtKeHoachTuan.Rows.Count > 0) Then
            WidthTotal = WidthTotal / dtKeHoachTuan.Rows.Count
        End If
        ' Holds the month of the last header cell drawn, so a new month cell starts only when a
        ' row's month differs from that month.
        Dim strMonth As String = String.Empty
        For i As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
            Dim ghiChuItem As New XRTableCell
            ghiChuItem.Name = "T_" & dtKeHoachTuan.Rows(i)("ID_kh_tuan")
            ghiChuItem.DataBindings.Add("Text", Me.DataSource, "T_" & dtKeHoachTuan.Rows(i)("ID_kh_tuan"))
            If isCheckDraw Then
                ' Inserting at the current index of the fixed note cell pushes that cell right, so
                ' week cells stay in plan order ahead of it; rows 4 to 1 work the same way. This
                ' footer cell keeps a running sum of its week column over the whole report.
                row5.InsertCell(ghiChuItem, ghi_chu5.Index)
                ghiChuItem.Summary.Func = SummaryFunc.Sum
                ghiChuItem.Summary.Running = SummaryRunning.Report

                ghiChuItem.WidthF = WidthTotal
                ghiChuItem.Borders = BorderSide.Left Or BorderSide.Bottom
                ghiChuItem.TextAlignment = TextAlignment.MiddleCenter
                ghiChuItem.Font = New Font("Times New Roman", 10)
            End If

            Dim sangItem As New XRTableCell
            sangItem.Name = "T_" & dtKeHoachTuan.Rows(i)("ID_kh_tuan")
            sangItem.DataBindings.Add("Text", Me.DataSource, "T_" & dtKeHoachTuan.Rows(i)("ID_kh_tuan"))
            If isCheckDraw Then
                row4.InsertCell(sangItem, ghiChu4.Index)
                sangItem.WidthF = WidthTotal
                sangItem.Borders = BorderSide.Left Or BorderSide.Bottom
                sangItem.TextAlignment = TextAlignment.MiddleCenter
                sangItem.Font = New Font("Times New Roman", 10)
            End If

            Dim tuannamItem As New XRTableCell
            tuannamItem.Name = dtKeHoachTuan.Rows(i)("Tuan_thu_trong_dot").ToString
            tuannamItem.Text = dtKeHoachTuan.Rows(i)("Tuan_thu_trong_dot").ToString
            If isCheckDraw Then
                row3.InsertCell(tuannamItem, ghiChu3.Index)
                tuannamItem.WidthF = WidthTotal
                tuannamItem.Borders = BorderSide.Left Or BorderSide.Bottom
                tuannamItem.TextAlignment = TextAlignment.MiddleCenter
                tuannamItem.Font = New Font("Times New Roman", 10)
            End If

            Dim uItem As New XRTableCell
            ' The name keeps the full start date, while the text shows only the day of the month.
            uItem.Name = Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("dd/MM/yyyy")
            uItem.Text = Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("dd")
            If isCheckDraw Then
                row2.InsertCell(uItem, ghiChu2.Index)
                uItem.WidthF = WidthTotal
                uItem.Borders = BorderSide.Left Or BorderSide.Bottom
                uItem.TextAlignment = TextAlignment.MiddleCenter
                uItem.Font = New Font("Times New Roman", 9.5)
            End If

            If strMonth <> Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("MM/yyyy") Then
                Dim vItem As New XRTableCell
                vItem.Name = Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("MM/yyyy")
                vItem.Text = Convert.ToDateTime(dtKeHoachTuan.Rows(i)("Tu_ngay").ToString).ToString("MM/yyyy")

                If isCheckDraw Then
                    row1.InsertCell(vItem, ghiChu1.Index)
                    strMonth = vItem.Text
                    ' The month cell spans one week width per consecutive row in that month. With
                    ' weeks starting 28/01, 04/02, 11/02 and 03/03, the February cell is two
                    ' widths wide, which is 150 with the widths above.
                    vItem.WidthF = WidthTotal * CountSoTuanLienTiep(dtKeHoachTuan, i)
                    vItem.Borders = BorderSide.Left Or BorderSide.Top Or BorderSide.Bottom
                    vItem.TextAlignment = TextAlignment.MiddleCenter
                End If
            End If


        Next

        isCheckDraw = False

        ' Detail rows are grouped by lecturer code.
        Me.GroupHeader1.GroupFields.Add(New GroupField("Ma_cb"))
    End Sub

    ''' <summary>
    ''' Counts the consecutive rows from startIndex whose Tu_ngay has the same month and year.
    ''' </summary>
    Private Function CountSoTuanLienTiep(ByVal dtKeHoachTuan As DataTable, ByVal startIndex As Integer) As Integer
        Dim thang As String = Convert.ToDateTime(dtKeHoachTuan.Rows(startIndex)("Tu_ngay").ToString).ToString("MM/yyyy")
        Dim itemCount As Integer = 0

        For j As Integer = startIndex To dtKeHoachTuan.Rows.Count - 1
            ' Counting stops at the first row of another month, so a month that reappears after a
            ' gap starts a fresh run. A valid startIndex always counts at least its own row.
            If Convert.ToDateTime(dtKeHoachTuan.Rows(j)("Tu_ngay").ToString).ToString("MM/yyyy") <> thang Then Exit For
            itemCount = itemCount + 1
        Next

        Return itemCount
    End Function

End Class
