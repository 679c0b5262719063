' Lays out and outputs the form's weekly teaching-plan grid fg. FormatFlexgrid and
' FormatFlexgrid_BoMon each bind a DataView to fg and build a four-row merged header. They label
' one column per planned week, named "T." plus that week's ID_kh_tuan, and copy hour figures into
' the fixed columns. FormatFlexgrid also appends a totals row and records the first and last week
' IDs. InKeHoachHocKy reloads the plan from the business layer, filters it by the form's combos
' and opens it in a report viewer, while Excel_Export writes whatever fg currently shows to Excel.
' The grid and report methods read shared form state such as mID_kh, mHoc_ky, Tu_tuan, Den_tuan,
' Hei and Wid, which must be set before they run.
Imports ESS.Bussines
Imports TorvoLor
Imports ESSUtility
Partial Public Class frmKeHoachThi_MILAREX
    Inherits System.Windows.Forms.Form

#Region "KHaibao"

#End Region
    ''' <summary>
    ''' Sends the current contents of fg to Excel through ExportCommon with an empty list, so the
    ''' output follows whichever layout FormatFlexgrid or FormatFlexgrid_BoMon applied last.
    ''' </summary>
    Private Sub Excel_Export()
        Dim excom As New ExportCommon
        Dim arrleft As New ArrayList
        excom.ExportFromC1flexgridToExcel(fg, arrleft, 3, 1, False, "Arial", 8)
    End Sub
    ''' <summary>
    ''' Builds the semester plan report. Any exception from the data load, the filter or the report
    ''' viewer is shown to the user as a message instead of being raised to the caller.
    ''' </summary>
    Private Sub InKeHoachHocKy()
        Try
            Dim frm As New frmReportView
            Dim khoahoc As Integer = 0
            If cmbKhoa_hoc.Text <> "" Then khoahoc = CInt(cmbKhoa_hoc.Text)
            ' The query uses the form fields, including mKhoa_hoc rather than the combo text
            ' parsed above, while the combos only narrow the result through the row filter built
            ' next.
            Dim dt As DataTable = mkhMonCT.Baocao_KehoachMon_Chitiet_Report(mID_kh, mHoc_ky, mNam_hoc, mID_lops, Tu_tuan, Den_tuan, mID_he, mKhoa_hoc)
            Dim sql_filter As String = "1=1"
            ' Each combo adds a clause only when its value is above zero. For example, he 2 and
            ' department 5 with no course year give "1=1 And ID_he=2 And ID_bo_mon=5". The "1=1"
            ' seed lets every clause start with " And".
            If cmbID_he.SelectedValue > 0 Then sql_filter += " And ID_he=" & cmbID_he.SelectedValue
            If cmbKhoa_hoc.SelectedValue > 0 Then sql_filter += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            If cmbID_bo_mon.SelectedValue > 0 Then sql_filter += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue
            dt.DefaultView.RowFilter = sql_filter
            Dim ketuan As New KeHoachLop_BLL
            ' The week list for the same plan and week range is passed to the viewer as its last
            ' argument.
            Dim dt_ketuan As DataTable = ketuan.Load_KeHoachTuan_List(mID_kh, Tu_tuan, Den_tuan)

            Dim tieu_de1 As String = "KẾ HOẠCH HỌC TẬP"
            Dim tieu_de2 As String = "Học kỳ " & mHoc_ky.ToString & " - Năm học " & mNam_hoc
            Dim tieu_de3 As String = ""
            If cmbID_bo_mon.Text.Trim <> "" Then tieu_de3 = "Đơn vị: " & cmbID_bo_mon.Text
            dt.DefaultView.Sort = "Ma_he,Khoa_hoc,Ten_lop"
            ' With no department chosen the whole-school template is used. Choosing one switches
            ' the template and adds a Tieu_de3 column that carries the unit name.
            Dim templ As String = "KEHOACH_DAOTAO_HOCKY_TOANTRUONG"
            If cmbID_bo_mon.Text.Trim <> "" Then
                templ = "KEHOACH_DAOTAO_HOCKY"
                dt.Columns.Add("Tieu_de3", GetType(String))
                ' Only rows visible through the filtered view receive the title, so rows that are
                ' filtered out keep a null Tieu_de3.
                For i = 0 To dt.DefaultView.Count - 1
                    dt.DefaultView(i)("Tieu_de3") = tieu_de3
                Next
            End If
            ' The view is handed over rather than the table, so the filter and the sort both apply
            ' in the report.
            frm.ShowDialog(templ, dt.DefaultView, tieu_de1, tieu_de2, "", Nothing, "", Nothing, "", Nothing, dt_ketuan)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

  
    ''' <summary>
    ''' Lays out fg for the per-department view with eight fixed columns. Column 0 holds the name,
    ''' columns 1 to 3 hold the planned LT, TH and group count, and columns 4 and 5 hold the
    ''' remaining LT and TH.
    ''' </summary>
    Private Sub FormatFlexgrid_BoMon(ByVal dv As DataView)
        Try
            fg.DataSource = dv
            ' The four fixed rows form the header. Row 0 is hidden with zero height, so the
            ' visible header is rows 1 to 3.
            fg.Rows.Fixed = 4
            fg.Cols.Fixed = 8

            fg.Rows.DefaultSize = Hei

            For I As Integer = 1 To 5
                fg.Cols(i).Width = 30
                fg.Cols(I).AllowMerging = True
            Next
            ' Columns 6 to 23 are hidden by zero width. A week column in this index range that is
            ' not labelled below stays hidden.
            For k = 6 To 23
                fg.Cols(k).Width = 0
            Next
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35

            ' Row 1 allows merging and the grid is set to FixedOnly merging below, so adjacent
            ' week headers holding the same "Tháng" text merge into one month cell.
            fg.Rows(1).AllowMerging = True
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns

            fg.Cols(0).Width = 200
            fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

            fg.Cols(0).AllowMerging = True

            'Merge header
            Dim rh As C1.Win.C1FlexGrid.CellRange
            Dim rh1 As C1.Win.C1FlexGrid.CellRange
            Dim rh2 As C1.Win.C1FlexGrid.CellRange
            Dim rh3 As C1.Win.C1FlexGrid.CellRange
            Dim rh4 As C1.Win.C1FlexGrid.CellRange
            Dim rh5 As C1.Win.C1FlexGrid.CellRange
            Dim rh6 As C1.Win.C1FlexGrid.CellRange
            Dim rh7 As C1.Win.C1FlexGrid.CellRange


            ' GetCellRange takes top row, left column, bottom row and right column, so this range
            ' spans rows 1 to 3 of column 0.
            rh = fg.GetCellRange(1, 0, 3, 0)
            rh.Data = "Tên lớp/Tên môn"
            rh.StyleDisplay.WordWrap = True

            rh1 = fg.GetCellRange(1, 1, 1, 3)
            rh1.Data = "Kế hoạch"
            rh1.StyleDisplay.WordWrap = True

            rh2 = fg.GetCellRange(1, 4, 1, 5)
            rh2.Data = "Còn lại"
            rh2.StyleDisplay.WordWrap = True

            rh3 = fg.GetCellRange(2, 1, 3, 1)
            rh3.Data = "LT"
            rh3.StyleDisplay.WordWrap = True

            rh4 = fg.GetCellRange(2, 2, 3, 2)
            rh4.Data = "TH"
            rh4.StyleDisplay.WordWrap = True
            rh5 = fg.GetCellRange(2, 3, 3, 3)
            rh5.Data = "Số Nhóm"
            rh5.StyleDisplay.WordWrap = True

            rh6 = fg.GetCellRange(2, 4, 3, 4)
            rh6.Data = "LT"
            rh6.StyleDisplay.WordWrap = True

            rh7 = fg.GetCellRange(2, 5, 3, 5)
            rh7.Data = "TH"
            rh7.StyleDisplay.WordWrap = True


            fg.Cols("ID_mon").Width = 0
            fg.Cols("ID_Bo_mon").Width = 0

            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly

            ' Week columns are found by the name "T." & ID_kh_tuan, so the DataView must already
            ' contain them; a missing name raises and ends in the Catch. Semester 1 labels weeks
            ' up to Den_tuan and semester 2 labels weeks from Tu_tuan. Any other mHoc_ky labels
            ' none.
            Dim ketuan As New KeHoachTuan_BLL(mID_kh, Tu_tuan, Den_tuan)
            For i As Integer = 0 To ketuan.Count - 1
                If mHoc_ky = 1 Then
                    If (ketuan.KeHoachTuan(i).Tuan_thu <= Den_tuan) Then
                        fg(1, "T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & ketuan.KeHoachTuan(i).Tu_ngay.Month
                        fg(2, "T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString) = ketuan.KeHoachTuan(i).Tuan_thu
                        ' Row 3 shows the start and end day, each padded to two digits. For
                        ' example, a week from the 3rd to the 9th gives "03 09".
                        fg(3, "T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString) = ketuan.KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & ketuan.KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                ElseIf mHoc_ky = 2 Then
                    If ketuan.KeHoachTuan(i).Tuan_thu >= Tu_tuan Then
                        fg(1, "T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & ketuan.KeHoachTuan(i).Tu_ngay.Month
                        fg(2, "T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString) = ketuan.KeHoachTuan(i).Tuan_thu
                        fg(3, "T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString) = ketuan.KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & ketuan.KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & ketuan.KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                End If
            Next i

            'Fill du lieu
            For I As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                ' Runs for each data row after the four header rows. A figure of "0" leaves its
                ' cell untouched. On odd grid rows the figure is stored as text followed by a line
                ' break, and on even rows the raw value is kept. For example, row 5 with Ly_thuyet
                ' 30 stores "30" plus CRLF, while row 4 stores 30.
                fg(I, 0) = fg(I, "Ten_mon")
                If fg(I, "Ly_thuyet").ToString <> "0" Then
                    If I Mod 2 <> 0 Then
                        fg(I, 1) = fg(I, "Ly_thuyet").ToString & vbCrLf
                    Else
                        fg(I, 1) = fg(I, "Ly_thuyet")
                    End If
                End If
                If fg(I, "Thuc_hanh").ToString <> "0" Then
                    If I Mod 2 <> 0 Then
                        fg(I, 2) = fg(I, "Thuc_hanh").ToString & vbCrLf
                    Else
                        fg(I, 2) = fg(I, "Thuc_hanh")
                    End If
                End If
                If fg(I, "So_top").ToString <> "0" Then
                    If I Mod 2 <> 0 Then
                        fg(I, 3) = fg(I, "So_top").ToString & vbCrLf
                    Else
                        fg(I, 3) = fg(I, "So_top")
                    End If
                End If
                If fg(I, "Ly_thuyet_con_lai").ToString <> "0" Then
                    If I Mod 2 <> 0 Then
                        fg(I, 4) = fg(I, "Ly_thuyet_con_lai").ToString & vbCrLf
                    Else
                        fg(I, 4) = fg(I, "Ly_thuyet_con_lai")
                    End If
                End If
                If fg(I, "Thuc_hanh_con_lai").ToString <> "0" Then
                    If I Mod 2 <> 0 Then
                        fg(I, 5) = fg(I, "Thuc_hanh_con_lai").ToString & vbCrLf
                    Else
                        fg(I, 5) = fg(I, "Thuc_hanh_con_lai")
                    End If
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out fg for the selection view: it adds a per-week totals row, six fixed columns, an
    ''' editable Boolean "Chon" column and the week headers.
    ''' </summary>
    Private Sub FormatFlexgrid(ByVal dv As DataView)
        Try


            ' Sorting the caller's view before ToTable puts dt in descending Khoa_hoc order. The
            ' total row is appended after this, so it stays last.
            dv.Sort = "Khoa_hoc DESC "
            Dim tuan_from_to As New KeHoachTuan_BLL(mID_kh, Tu_tuan, Den_tuan)
            Dim dt As DataTable = dv.ToTable
            'Tạo một dòng mới để tính tổng số tiết học
            Dim total_row As DataRow = dt.NewRow
            total_row("Ten_mon") = "Tổng số tiết học"
            ' If the last row already carries the total label, it is reused instead of adding
            ' another. An empty table gets no total row, and the sums below then go into a
            ' detached row that never reaches the grid.
            If dt.Rows.Count > 0 Then
                If dt.Rows(dt.Rows.Count - 1)("Ten_mon") <> "Tổng số tiết học" Then
                    dt.Rows.Add(total_row)
                Else
                    total_row = dt.Rows(dt.Rows.Count - 1)
                End If
            End If
            'Tính tổng
            For i As Integer = 0 To tuan_from_to.Count - 1
                Dim t As String = "T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString
                Dim tong As Integer = 0
                ' The loop stops before the last row, which is the total row whenever rows exist.
                ' Only rows with an empty ID_lop and a numeric value count. For example, two such
                ' rows holding 4 and 6 in T.12, plus a row with ID_lop set, give 10.
                For k = 0 To dt.Rows.Count - 2
                    If dt.Rows(k)("ID_lop").ToString = "" And IsNumeric(dt.Rows(k)(t)) Then
                        tong += dt.Rows(k)(t)
                    End If
                Next
                ' A zero sum writes nothing, so a reused total row keeps its earlier value for
                ' that week.
                If tong > 0 Then
                    total_row(t) = tong
                End If
            Next
            fg.DataSource = dt.DefaultView
            fg.AllowEditing = True

            fg.Rows.Fixed = 4
            ' The six fixed columns are the name, LT, TH and one unlabelled column under "Kế
            ' hoạch". Columns 4 to 25 are hidden and locked, but "Chon" gets its width and editing
            ' back afterwards even if its index falls in that range.
            fg.Cols.Fixed = 6


            fg.Rows.DefaultSize = Hei
            For I As Integer = 1 To 3
                fg.Cols(i).Width = 30
                fg.Cols(I).AllowMerging = True
            Next
            For k = 4 To 25
                fg.Cols(k).Width = 0
                fg.Cols(k).AllowEditing = False
            Next


            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35

            fg.Rows(1).AllowMerging = True
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns


            fg.Cols(0).Width = 200
            fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

            fg.Cols(0).AllowMerging = True

            'Merge header
            Dim rh As C1.Win.C1FlexGrid.CellRange
            Dim rh1 As C1.Win.C1FlexGrid.CellRange
            Dim rh3 As C1.Win.C1FlexGrid.CellRange
            Dim rh4 As C1.Win.C1FlexGrid.CellRange


            rh = fg.GetCellRange(1, 0, 3, 0)
            rh.Data = "Tên lớp/Tên môn"
            rh.StyleDisplay.WordWrap = True

            rh1 = fg.GetCellRange(1, 1, 1, 3)
            rh1.Data = "Kế hoạch"
            rh1.StyleDisplay.WordWrap = True


            rh3 = fg.GetCellRange(2, 1, 3, 1)
            rh3.Data = "LT"
            rh3.StyleDisplay.WordWrap = True

            rh4 = fg.GetCellRange(2, 2, 3, 2)
            rh4.Data = "TH"

            fg.Cols("Chon").Caption = "Chọn"
            fg.Cols("Chon").Width = 80
            fg.Cols("Chon").AllowEditing = True
            fg.Cols("Chon").DataType = GetType(Boolean)

            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly

            ' mID_kh_tuan_min and mID_kh_tuan_max take the IDs of the first and last weeks in list
            ' order, regardless of the semester filter. With no weeks, both keep their earlier
            ' values.
            For i As Integer = 0 To tuan_from_to.Count - 1
                If i = 0 Then
                    mID_kh_tuan_min = CInt(tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString)
                End If
                If i = tuan_from_to.Count - 1 Then
                    mID_kh_tuan_max = CInt(tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString)
                End If
                If mHoc_ky = 1 Then
                    If (tuan_from_to.KeHoachTuan(i).Tuan_thu <= Den_tuan) Then
                        fg(1, "T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & tuan_from_to.KeHoachTuan(i).Tu_ngay.Month
                        fg(2, "T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString) = tuan_from_to.KeHoachTuan(i).Tuan_thu
                        fg(3, "T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString) = tuan_from_to.KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & vbCrLf & tuan_from_to.KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                ElseIf mHoc_ky = 2 Then
                    ' In this layout semester 2 is bounded at both ends, from Tu_tuan to Den_tuan.
                    If tuan_from_to.KeHoachTuan(i).Tuan_thu >= Tu_tuan And tuan_from_to.KeHoachTuan(i).Tuan_thu <= Den_tuan Then
                        fg(1, "T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & tuan_from_to.KeHoachTuan(i).Tu_ngay.Month
                        fg(2, "T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString) = tuan_from_to.KeHoachTuan(i).Tuan_thu
                        ' Unlike the department layout, the start and end days are split by a line
                        ' break, so they show on two lines in the 35-pixel row 3.
                        fg(3, "T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString) = tuan_from_to.KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & vbCrLf & tuan_from_to.KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & tuan_from_to.KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                End If


            Next i

            'Fill du lieu
            For I As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                ' Uses the same fill rule as FormatFlexgrid_BoMon, but only for the LT and TH
                ' columns.
                fg(I, 0) = fg(I, "Ten_mon")
                If fg(I, "Ly_thuyet").ToString <> "0" Then
                    If I Mod 2 <> 0 Then
                        fg(I, 1) = fg(I, "Ly_thuyet").ToString & vbCrLf
                    Else
                        fg(I, 1) = fg(I, "Ly_thuyet")
                    End If
                End If
                If fg(I, "Thuc_hanh").ToString <> "0" Then
                    If I Mod 2 <> 0 Then
                        fg(I, 2) = fg(I, "Thuc_hanh").ToString & vbCrLf
                    Else
                        fg(I, 2) = fg(I, "Thuc_hanh")
                    End If
                End If
               
            Next
            ' These headers put one word on each header row. Only row 1 merges, so equal words on
            ' rows 2 and 3 stay in separate cells.
            fg(1, "So_tiet_thi") = "Số"
            fg(2, "So_tiet_thi") = "tiết"
            fg(3, "So_tiet_thi") = "thi"

            fg(1, "Hinh_thuc_thi") = "Hình"
            fg(2, "Hinh_thuc_thi") = "thức"
            fg(3, "Hinh_thuc_thi") = "thi"
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
