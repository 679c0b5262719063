' Lays out a DevExpress table report whose fixed cells are bound to columns of the source table
' and whose week columns are generated at run time from a second table of weeks. The constructor
' binds the fixed cells first. It then walks the week rows once, adding one cell per week to Row4,
' Row3 and Row2. It adds one month cell to Row1 each time the month/year of Tu_ngay changes, and
' CountSoThang gives that month's week count so the month cell spans its week columns.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Public Class rptThoiKhoaBieu_KhaoThi

    Public Sub New(ByVal dtSource As DataTable, ByVal dtKehoachTuan As DataTable)
        InitializeComponent()
        Me.DataSource = dtSource
        ' Each fixed cell is bound by column name to the same DataSource, so the source table must
        ' hold every named column.
        Ma_mon.DataBindings.Add("Text", Me.DataSource, "Ky_hieu") 'Ký hiệu = Mã môn học 
        Ten_lop_tc.DataBindings.Add("Text", Me.DataSource, "Ten_lop_tc")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        SoPhong.DataBindings.Add("Text", Me.DataSource, "So_phong") 'Tạm tạm là Số phòng 
        So_tc.DataBindings.Add("Text", Me.DataSource, "So_tc")
        So_sv_tt.DataBindings.Add("Text", Me.DataSource, "So_sv_min")
        So_sv_td.DataBindings.Add("Text", Me.DataSource, "So_sv_max")
        ThoiGian.DataBindings.Add("Text", Me.DataSource, "Thoi_gian")
        Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Ly_thuyet.DataBindings.Add("Text", Me.DataSource, "Ly_thuyet")
        Thuc_hanh.DataBindings.Add("Text", Me.DataSource, "Thuc_hanh")
        Ca_hoc.DataBindings.Add("Text", Me.DataSource, "Ca_hoc")
        So_tiet.DataBindings.Add("Text", Me.DataSource, "So_tiet")
        Tu_ngay.DataBindings.Add("Text", Me.DataSource, "Tu_ngay", "{0:dd/MM/yyyy}")
        Den_ngay.DataBindings.Add("Text", Me.DataSource, "Den_ngay", "{0:dd/MM/yyyy}")

        ' The week area is ghiChu1's width less 30, shared evenly by the weeks; e.g. a width of
        ' 330 with 6 weeks gives 50 per column. With no week rows the division is skipped and no
        ' cells are added.
        Dim tuanWidth As Decimal = CType(Me.ghiChu1.WidthF - 30, Decimal)
        If dtKehoachTuan.Rows.Count > 0 Then
            tuanWidth /= dtKehoachTuan.Rows.Count
        End If

        Dim sNgay_Cu As String = String.Empty
        For idx As Integer = 0 To dtKehoachTuan.Rows.Count - 1 Step 1
            Dim tuan_moi As New DevExpress.XtraReports.UI.XRTableCell
            ' Each week cell shows the source column named T_ plus that row's Tuan_thu, e.g. T_12,
            ' so the source table needs one such column per week row.
            tuan_moi.DataBindings.Add("Text", Me.DataSource, "T_" & dtKehoachTuan.Rows(idx).Item("Tuan_thu"))
            ' Inserting at the ghiChu cell's current index puts the new cell just before it, so
            ' weeks run left to right in table order and the ghiChu cell stays last.
            Me.Row4.InsertCell(tuan_moi, Me.ghiChu4.Index)
            tuan_moi.WidthF = Convert.ToSingle(tuanWidth)
            tuan_moi.Borders = BorderSide.Left Or BorderSide.Bottom
            tuan_moi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            tuan_moi.Font = New System.Drawing.Font("Times New Roman", 10.0!)

            Dim thuTuan_moi As New DevExpress.XtraReports.UI.XRTableCell
            thuTuan_moi.Text = dtKehoachTuan.Rows(idx).Item("Tuan_thu_trong_dot").ToString
            Me.Row3.InsertCell(thuTuan_moi, Me.ghiChu3.Index)
            thuTuan_moi.WidthF = Convert.ToSingle(tuanWidth)
            thuTuan_moi.Borders = BorderSide.Left Or BorderSide.Bottom
            thuTuan_moi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            thuTuan_moi.Font = New System.Drawing.Font("Times New Roman", 10.0!)

            Dim ngayTuan_moi As New DevExpress.XtraReports.UI.XRTableCell
            ngayTuan_moi.Text = Convert.ToDateTime(dtKehoachTuan.Rows(idx).Item("Tu_ngay").ToString()).ToString("dd")
            Me.Row2.InsertCell(ngayTuan_moi, Me.ghiChu2.Index)
            ngayTuan_moi.WidthF = Convert.ToSingle(tuanWidth)
            ngayTuan_moi.Borders = BorderSide.Left Or BorderSide.Bottom
            ngayTuan_moi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            ngayTuan_moi.Font = New System.Drawing.Font("Times New Roman", 9.5!)


            ' A month cell is added only when the month/year differs from the previous row's, so
            ' weeks of one month must be consecutive to share one cell.
            If sNgay_Cu <> Convert.ToDateTime(dtKehoachTuan.Rows(idx).Item("Tu_ngay").ToString()).ToString("MM/yyyy") Then
                '1 tuan chi hien thi 1 lan thang
                Dim thang_moi As New DevExpress.XtraReports.UI.XRTableCell
                thang_moi.Text = Convert.ToDateTime(dtKehoachTuan.Rows(idx).Item("Tu_ngay").ToString()).ToString("MM/yyyy")
                Me.Row1.InsertCell(thang_moi, Me.ghiChu1.Index)
                sNgay_Cu = thang_moi.Text
                ' Width is tuanWidth times the month's week count; e.g. three March weeks at 50
                ' each give a 150-wide cell above their three week columns.
                thang_moi.WidthF = Convert.ToSingle(tuanWidth * CountSoThang(dtKehoachTuan, Convert.ToDateTime(dtKehoachTuan.Rows(idx).Item("Tu_ngay").ToString())))
                thang_moi.Borders = BorderSide.Left Or BorderSide.Top Or BorderSide.Bottom
                thang_moi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            End If
        Next
    End Sub

    ''' <summary>
    ''' Weeks are matched on month and year. The count is at least 1 for a date taken from the
    ''' table itself.
    ''' </summary>
    Private Function CountSoThang(ByVal dtKeHoachTuan As DataTable, ByVal Tu_ngay As Date) As Integer
        'Đếm số tuần có trong 1 tháng
        Dim rt As Integer = 0
        For idx As Integer = 0 To dtKeHoachTuan.Rows.Count - 1 Step 1
            ' Matching on formatted month/year strings ignores the day, and keeps the same month
            ' of different years apart.
            If Convert.ToDateTime(dtKeHoachTuan.Rows(idx).Item("Tu_ngay").ToString()).ToString("MM/yyyy") = Tu_ngay.ToString("MM/yyyy") Then
                rt += 1
            End If
        Next
        Return rt
    End Function

End Class
