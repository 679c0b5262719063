' Lays out a grid of forecast statistics and composes report header text from the form's filter
' controls. show_data sorts the given table by Ten_mon, numbers its rows and binds it to fg. It
' then builds a three-row merged header, with eight columns for each cohort in dvKhoaHoc, and
' loads txtSearch's autocomplete list from the subject names and codes. Toggling opt1,
' chkLoai_bo_hoc_vuot or chHienThiChiTiet clears fg, so nothing is shown until show_data runs
' again with the new settings. The key-press handler keeps the last edited cell in _selectedRow
' and _selectedCol so that successive digits typed in columns 24 and 25 build one number, and
' every repaint of fg repositions the controls held in _al.
Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao_DanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the rows for the detailed report. With opt1 it filters mdtThongKe's default view to
    ''' Hoc_ky_Nam_hoc = 'X'. Otherwise it takes grdChiTiet's current source when
    ''' chkLoai_bo_hoc_vuot is ticked, or clears the filter when it is not. Because DefaultView is a
    ''' single shared object, the RowFilter set here also changes what any other user of
    ''' mdtThongKe.DefaultView sees.
    ''' </summary>
    Private Sub cmdPrint_chitiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dv As DataView = mdtThongKe.DefaultView
            If opt1.Checked = True Then
                dv.RowFilter = "Hoc_ky_Nam_hoc='X'"
            Else
                If chkLoai_bo_hoc_vuot.Checked = True Then
                    ' This is a late-bound conversion from the grid's DataSource, so a source that
                    ' is not a DataView raises an exception, which the Catch below reports through
                    ' Thongbao.
                    dv = grdChiTiet.DataSource
                Else
                    dv.RowFilter = ""
                End If

            End If
            Dim rptHeader As String = ""
            Dim rptTitleBottom As String = ""

            Dim rptTitleTop As String = ""
            Dim rptTitle As String = ""
            If opt1.Checked = True Then
                ' The semester and academic year are taken as shown text from the two combo boxes.
                ' opt1 selects the wording for the framework curriculum, and the other branch
                ' selects the wording for every subject that can be opened.
                rptHeader = "THỐNG KÊ DỰ BÁO SỐ LƯỢNG SINH VIÊN ĐĂNG KÝ HỌC KỲ " + cmbHoc_ky.Text + " NĂM HỌC " + cmbNam_hoc.Text + " THEO CHƯƠNG TRÌNH ĐÀO TẠO KHUNG"
            Else
                rptHeader = "THỐNG KÊ DỰ BÁO SỐ LƯỢNG SINH VIÊN ĐĂNG KÝ CỦA TẤT CẢ CÁC HỌC PHẦN CÓ THỂ MỞ TRONG HỌC KỲ " + cmbHoc_ky.Text + " NĂM HỌC " + cmbNam_hoc.Text + " THEO CHƯƠNG TRÌNH ĐÀO TẠO KHUNG"
            End If
            ' Now.ToString formats the timestamp with the current culture, so the printed time
            ' format follows the machine's regional settings.
            rptTitleBottom = "Thời gian thống kê: " + Now.ToString
            rptTitleTop = cmbID_he.Text
            rptTitle = ""
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Errors are shown to the user as an information message and are not rethrown, so the
            ' caller never sees the failure.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same set of header strings for the summary report. It selects no data view, and
    ''' its wording likewise depends only on opt1 and the two combo boxes.
    ''' </summary>
    Private Sub cmdPrint_tonghop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim rptHeader As String = ""
            Dim rptTitleBottom As String = ""

            Dim rptTitleTop As String = ""
            Dim rptTitle As String = ""
            If opt1.Checked = True Then
                rptHeader = "THỐNG KÊ DỰ BÁO SỐ LƯỢNG SINH VIÊN ĐĂNG KÝ CỦA CÁC HỌC PHẦN THEO CHƯƠNG TRÌNH ĐÀO TẠO KHUNG, " _
                    & "TRONG HỌC KỲ" + cmbHoc_ky.Text + " NĂM HỌC " + cmbNam_hoc.Text + " "
            Else
                rptHeader = "THỐNG KÊ DỰ BÁO SỐ LƯỢNG SINH VIÊN ĐĂNG KÝ CỦA TẤT CẢ CÁC HỌC PHẦN CÓ THỂ MỞ, " _
                   & "TRONG HỌC KỲ " + cmbHoc_ky.Text + " NĂM HỌC " + cmbNam_hoc.Text + " THEO CHƯƠNG TRÌNH ĐÀO TẠO KHUNG"
            End If
            rptTitleBottom = "Thời gian thống kê: " + Now.ToString
            rptTitleTop = cmbID_he.Text
            rptTitle = ""
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the grid's source prevents results built under the previous option from staying on
    ''' screen after the mode changes.
    ''' </summary>
    Private Sub opt1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt1.CheckedChanged
        fg.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' One handler serves both check boxes. chHienThiChiTiet decides colWidth inside show_data, so
    ''' the grid has to be rebuilt before a change in that box can take effect.
    ''' </summary>
    Private Sub chkLoai_bo_hoc_vuot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoai_bo_hoc_vuot.CheckedChanged, chHienThiChiTiet.CheckedChanged
        fg.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Requires dtTK to contain every column named in this method, including STT, and requires
    ''' dvKhoaHoc rows to have a Khoa_hoc value. Any missing column name throws, and the Catch then
    ''' reports it, leaving fg bound but only partly formatted.
    ''' </summary>
    Private Sub show_data(ByVal dtTK As DataTable, ByVal dvKhoaHoc As DataView)
        Try
            If chHienThiChiTiet.Checked = True Then
                ' A width of 60 shows the eight per-cohort columns, and a width of 0 hides them
                ' while keeping them bound.
                colWidth = 60
            Else
                colWidth = 0
            End If
            Dim dv As DataView = dtTK.DefaultView
            ' Sorting before numbering makes STT follow subject-name order; for example, three
            ' subjects sorted by name receive 1, 2 and 3. The numbers are written into the
            ' underlying rows, so the STT column must be writable.
            dv.Sort = "Ten_mon"
            Dim i As Int32
            'Đánh số thứ tự
            For i = 0 To dv.Count - 1
                dv(i)("STT") = i + 1
            Next

            fg.DataSource = dv

            ' FixedOnly lets only header cells merge, so equal values in data rows stay separate.
            ' Rows 1 and 2 also merge horizontally, so a repeated "Khóa k" or "Chuyên ngành n"
            ' label spans its group of columns.
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
            fg.Rows.Fixed = 4
            fg.Rows.DefaultSize = 40
            ' Row 0 is collapsed, so the visible header consists of rows 1 to 3, which are filled
            ' with text below.
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 60

            fg.Rows(1).AllowMerging = True
            fg.Rows(2).AllowMerging = True

            fg.Cols.Fixed = 1
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
            ' Column 0 is the fixed column and is hidden by zero width, so bound data starts at
            ' column 1.
            fg.Cols(0).Width = 0
            fg.Cols("Id_mon").Width = 0

            fg.Cols("STT").Width = 30
            fg.Cols("Ky_hieu").Width = 60
            fg.Cols("Ky_hieu").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            fg.Cols("Ten_mon").Width = 180
            fg.Cols("So_tin_chi").Width = 30
            fg.Cols("So_tin_chi").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            Dim rng As C1.Win.C1FlexGrid.CellRange
            ' Columns 0 to 6 allow vertical merging. Setting Data on a range from row 1 to row 3
            ' puts the same text in all three cells, so each of these headers appears as one tall
            ' cell.
            For i = 0 To 6
                fg.Cols(i).AllowMerging = True
            Next
            ' The header text is placed by position, which assumes that TT, Mã học phần, Tên học
            ' phần and Số tín chỉ land in grid columns 3 to 6 in dtTK's column order.
            rng = fg.GetCellRange(1, 3, 3, 3)
            rng.Data = "TT"
            rng.StyleDisplay.WordWrap = True
            Dim rng1 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 4, 3, 4)
            rng1.Data = "Mã học phần"
            rng1.StyleDisplay.WordWrap = True
            Dim rng2 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 5, 3, 5)
            rng2.Data = "Tên học phần"

            Dim rng3 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 6, 3, 6)
            rng3.Data = "Số tín chỉ"
            rng3.StyleDisplay.WordWrap = True

            fg.Cols("ID_mon").Width = 0
            fg.Cols("Ky_dang_ky").Width = 0
            ' idx tracks grid positions in step with the named columns. Width and alignment are
            ' set by name, but the merge and header text are set by idx, so Tong_so must be column
            ' 7, followed by So_lop_dukien_mo, So_giang_vien, So_giang_vien_dang_ky and
            ' Khoa_DuLieu at 8 to 11, or the headers land on the wrong columns.
            Dim idx = 6
            idx = idx + 1
            fg.Cols("Tong_so").Width = 60
            fg.Cols("Tong_so").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng4 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng4.Data = "Tổng số"
            rng4.StyleDisplay.WordWrap = True


            idx = idx + 1
            fg.Cols("So_lop_dukien_mo").Width = 60
            fg.Cols("So_lop_dukien_mo").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng5 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng5.Data = "Số lớp dự kiến mở"
            rng5.StyleDisplay.WordWrap = True

            idx = idx + 1
            fg.Cols("So_giang_vien").Width = 100
            fg.Cols("So_giang_vien").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng6 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng6.Data = "Số giảng viên"
            rng6.StyleDisplay.WordWrap = True

            idx = idx + 1
            fg.Cols("So_giang_vien_dang_ky").Width = 100
            fg.Cols("So_giang_vien_dang_ky").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng7 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng7.Data = "Số giảng viên đăng ký"
            rng7.StyleDisplay.WordWrap = True

            idx = idx + 1
            fg.Cols("Khoa_DuLieu").Width = 80
            fg.Cols("Khoa_DuLieu").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng8 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng8.Data = "Khóa dữ liệu"
            rng8.StyleDisplay.WordWrap = True

            Dim j As Integer
            ' Each cohort k gets eight columns found by name, such as "k_so_sv_ctdt". Rows 1 and 2
            ' repeat the same cohort and major label across them so the labels merge horizontally,
            ' and row 3 names the measure. The names must exist exactly as written, including the
            ' last one, "kso_sv_n2_cai_thien", which has no underscore after k.
            For j = 0 To dvKhoaHoc.Count - 1
                'CTDT 1
                fg(1, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_ctdt") = "Khóa " & dvKhoaHoc(j)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_ctdt") = "Chuyên ngành 1"
                fg(3, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_ctdt") = "Số SV"
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_ctdt").Width = colWidth
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_ctdt").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                'CTDT 1+ chưa đăng ký
                fg(1, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_chua_dk") = "Khóa " & dvKhoaHoc(j)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_chua_dk") = "Chuyên ngành 1"
                fg(3, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_chua_dk") = "Đủ điều kiện đăng ký"
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_chua_dk").Width = colWidth
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_chua_dk").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_hoc_lai") = "Khóa " & dvKhoaHoc(j)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_hoc_lai") = "Chuyên ngành 1"
                fg(3, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_hoc_lai") = "Học lại"
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_hoc_lai").Width = colWidth
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_hoc_lai").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_cai_thien") = "Khóa " & dvKhoaHoc(j)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_cai_thien") = "Chuyên ngành 1"
                fg(3, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_cai_thien") = "Cải thiện"
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_cai_thien").Width = colWidth
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_cai_thien").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter


                'CTDT 2
                fg(1, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_ctdt") = "Khóa " & dvKhoaHoc(j)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_ctdt") = "Chuyên ngành 2"
                fg(3, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_ctdt") = "Số SV"
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_ctdt").Width = colWidth
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_ctdt").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

                'CTDT 2 + chưa đăng ký
                fg(1, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk") = "Khóa " & dvKhoaHoc(j)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk") = "Chuyên ngành 2"
                fg(3, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk") = "Đủ điều kiện đăng ký"
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk").Width = colWidth
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai") = "Khóa " & dvKhoaHoc(j)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai") = "Chuyên ngành 2"
                fg(3, dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai") = "Học lại"
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai").Width = colWidth
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(j)("Khoa_hoc").ToString & "so_sv_n2_cai_thien") = "Khóa " & dvKhoaHoc(j)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(j)("Khoa_hoc").ToString & "so_sv_n2_cai_thien") = "Chuyên ngành 2"
                fg(3, dvKhoaHoc(j)("Khoa_hoc").ToString & "so_sv_n2_cai_thien") = "Cải thiện"
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "so_sv_n2_cai_thien").Width = colWidth
                fg.Cols(dvKhoaHoc(j)("Khoa_hoc").ToString & "so_sv_n2_cai_thien").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter


                ' This assumes the eight cohort columns sit next to each other after Khoa_DuLieu.
                ' With cohorts 2020 and 2021, idx goes from 11 to 19 and then to 27.
                idx = idx + 8
            Next
            ' The three totals come right after the last cohort block. With one cohort they are at
            ' 20, 21 and 22, and their zero width hides them even though their headers are set.
            idx = idx + 1
            fg.Cols("Tong_so_du_dk").Width = 0
            fg.Cols("Tong_so_du_dk").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng11 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng11.Data = "Đủ điều kiện"
            rng11.StyleDisplay.WordWrap = True

            idx = idx + 1
            fg.Cols("Tong_so_hoc_lai").Width = 0
            fg.Cols("Tong_so_hoc_lai").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng12 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng12.Data = "Học lại"
            rng12.StyleDisplay.WordWrap = True

            idx = idx + 1
            fg.Cols("Tong_so_hoc_ct").Width = 0
            fg.Cols("Tong_so_hoc_ct").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng13 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng13.Data = "Học cải thiện"
            rng13.StyleDisplay.WordWrap = True

            idx = idx + 1
            fg.Cols("So_lop_sinh_hoat").Width = 60
            fg.Cols("So_lop_sinh_hoat").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng14 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng14.Data = "Số lớp sinh hoạt"
            rng14.StyleDisplay.WordWrap = True

            idx = idx + 1
            fg.Cols("Ten_lop_sinh_hoat").Width = 200
            fg.Cols("Ten_lop_sinh_hoat").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols(idx).AllowMerging = True
            Dim rng15 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, idx, 3, idx)
            rng15.Data = "Lớp sinh hoạt"
            rng15.StyleDisplay.WordWrap = True
            ' Ly_thuyet and Thuc_hanh are hidden. idx is still advanced for them but is not read
            ' again after this point.
            idx = idx + 1
            fg.Cols("Ly_thuyet").Width = 0
            idx = idx + 1
            fg.Cols("Thuc_hanh").Width = 0

            'autocomplete
            Dim dt As DataTable
            Dim dt2 As DataTable
            Dim dv1 As DataView
            dv1 = dv
            ' ToTable(True, ...) returns distinct values taken from the sorted view, so each
            ' subject name and each code is offered once in autocomplete. A null value in either
            ' column would fail the String assignment and be reported by the Catch.
            dt = dv1.ToTable(True, "Ten_mon")
            dt2 = dv1.ToTable(True, "Ky_hieu")
            Dim recs As AutoCompleteStringCollection = New AutoCompleteStringCollection()

            Dim ii As Integer
            Dim SearchPlan As String
            For ii = 0 To dt.Rows.Count - 1
                SearchPlan = dt.Rows(ii).Item(0)
                recs.Add(SearchPlan)

            Next

            For ii = 0 To dt2.Rows.Count - 1
                SearchPlan = dt2.Rows(ii).Item(0)
                recs.Add(SearchPlan)

            Next
            ' The previous suggestions are cleared and then replaced entirely by the list built
            ' here.
            txtSearch.AutoCompleteCustomSource.Clear()
            txtSearch.AutoCompleteCustomSource = recs
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Shows the given ID in a message box and always returns 0.
    ''' </summary>
    Private Function XemChiTiet(ByVal ID As Integer) As Integer
        MessageBox.Show(ID)
        Return 0
    End Function
    Private Sub fg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.Click
        Try

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Only grid columns 24 and 25 accept typed digits, and these fixed indices do not move with
    ''' the number of cohort columns. The first digit in a new cell replaces its value, and later
    ''' digits in the same cell are appended, so typing 1 and then 2 gives 1 and then 12.
    ''' </summary>
    Private Sub fg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fg.KeyPress
        Try
            Dim SelectedRow As Integer = fg.RowSel
            Dim SelectedCol As Integer = fg.ColSel

            ' It's Text Box column
            If fg.ColSel = 24 Or fg.ColSel = 25 Then
                If Char.IsNumber(e.KeyChar) Then
                    ' _selectedCol and _selectedRow keep their values between key presses and
                    ' identify the cell where the digits typed so far went.
                    If (SelectedCol <> _selectedCol) Or (SelectedRow <> _selectedRow) Then
                        fg.SetData(SelectedRow, SelectedCol, Integer.Parse(e.KeyChar.ToString))
                    Else
                        Dim s As String = fg.GetData(SelectedRow, SelectedCol)
                        s += e.KeyChar.ToString
                        ' Integer.Parse overflows once the digits exceed the Integer range. The
                        ' empty Catch swallows that error, leaving the cell at its last value.
                        fg.SetData(SelectedRow, SelectedCol, Integer.Parse(s))
                    End If
                Else
                    ' If the value entered is not Numeric, reset selected row and column.

                    _selectedCol = -1
                    _selectedRow = -1
                    ' Leaving here skips the tracking update below, so both markers stay at -1 and
                    ' the next digit starts a new number.
                    Exit Sub ' Exit from Sub
                End If

                'We set selected column and row here
                _selectedCol = SelectedCol
                _selectedRow = SelectedRow
            End If
        Catch ex As Exception
        End Try
    End Sub
    ' This statement is used to reset selected 
    ' Column and Row.

    Private Sub fg_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles fg.Paint
        ' Every repaint of fg calls UpdatePosition on each entry in _al, so the hosted controls
        ' are repositioned after any scroll or resize that makes the grid repaint.
        For Each hc As HostedControl In _al
            hc.UpdatePosition()
        Next hc
    End Sub
End Class
