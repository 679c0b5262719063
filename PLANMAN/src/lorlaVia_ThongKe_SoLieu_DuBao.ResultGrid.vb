' Builds a forecast table of student counts per course and shows it in a C1FlexGrid with a
' three-level merged header. show_data copies the statistics table in Ten_mon order and adds three
' per-row totals summed over each cohort listed in dvKhoaHoc. It then binds the copy to fg and
' writes header captions. Captions for the fixed leading columns and for the summary columns are
' placed by position, and the per-cohort ones by column name. Finally it loads distinct course
' names and codes into txtSearch's autocomplete list. Any exception is caught and shown through
' Thongbao, and the form-level colWidth sets the width of every detail column.
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports C1.Win.C1Report
Imports C1.Win.C1FlexGrid

Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dtTK must already hold STT, So_lop_dukien_mo, So_lop_sinh_hoat, Hoc_ky_Nam_hoc and, for each
    ''' Khoa_hoc value in dvKhoaHoc, the "&lt;Khoa_hoc&gt;_so_sv_..." columns. A missing name throws
    ''' inside the Try, so the grid can be left half formatted.
    ''' </summary>
    Private Sub show_data(ByVal dtTK As DataTable,
                         ByVal dvKhoaHoc As DataView)
        Try
            ' colWidth 60 shows the per-cohort detail columns and So_sv_hoc_vuot, and 0 hides them
            ' while keeping them in the grid.
            If chHienThiChiTiet.Checked = True Then
                colWidth = 60
            Else
                colWidth = 0
            End If
            ' DefaultView is the table's shared view, so this Sort and RowFilter stay on dtTK
            ' after the call. That is why the filter is reset to an empty string when opt1 is off.
            Dim dv As DataView = dtTK.DefaultView
            dv.Sort = "Ten_mon"
            If opt1.Checked = True Then
                dv.RowFilter = "Hoc_ky_Nam_hoc='X'"
            Else
                dv.RowFilter = ""
            End If
            Dim dt As DataTable
            ' ToTable copies only the filtered rows, in sorted order, so STT numbering follows
            ' Ten_mon and the totals written below never touch dtTK.
            dt = dv.ToTable
            ' Columns added without a type are String columns, and each is added only once, so a
            ' table that already has them keeps its own type.
            If Not dt.Columns.Contains("Tong_so_hoc_lai") Then
                dt.Columns.Add("Tong_so_hoc_lai")
            End If
            If Not dt.Columns.Contains("Tong_so_hoc_ct") Then
                dt.Columns.Add("Tong_so_hoc_ct")
            End If
            If Not dt.Columns.Contains("Tong_so_du_dk") Then
                dt.Columns.Add("Tong_so_du_dk")
            End If
            ' STT is the 1-based position after sorting, so the third course alphabetically gets
            ' STT 3 whatever its old number was.
            For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                dt.Rows(i)("STT") = i + 1
                ' With optSoLop set, the planned class count is replaced by the homeroom class
                ' count for every row before display.
                If optSoLop.Checked Then
                    dt.Rows(i)("So_lop_dukien_mo") = dt.Rows(i)("So_lop_sinh_hoat")
                End If
                ' Totals restart at 0 on every call. Only the first-major columns (no "_n2_") are
                ' summed, and Tong_so_du_dk is built from the _so_sv_chua_dk columns.
                dt.Rows(i)("Tong_so_hoc_lai") = 0
                dt.Rows(i)("Tong_so_hoc_ct") = 0
                dt.Rows(i)("Tong_so_du_dk") = 0
                For k As Integer = 0 To dvKhoaHoc.Count - 1 Step 1
                    ' A DBNull cell gives "" from ToString, so empty cells are skipped. Example:
                    ' with cohorts K59 = 3 resits and K60 = null, Tong_so_hoc_lai ends at 3.
                    If dt.Rows(i)(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_hoc_lai").ToString <> "" Then
                        dt.Rows(i)("Tong_so_hoc_lai") += dt.Rows(i)(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_hoc_lai")
                    End If
                    If dt.Rows(i)(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_cai_thien").ToString <> "" Then
                        dt.Rows(i)("Tong_so_hoc_ct") += dt.Rows(i)(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_cai_thien")
                    End If
                    If dt.Rows(i)(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_chua_dk").ToString <> "" Then
                        dt.Rows(i)("Tong_so_du_dk") += dt.Rows(i)(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_chua_dk")
                    End If
                Next
            Next
            ' After binding, the grid's column names match dt's column names, which is what every
            ' fg.Cols("name") lookup below depends on.
            fg.DataSource = dt.DefaultView
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly

            ' Row 0 holds the bound column names and is hidden with height 0. Rows 1–3 form the
            ' visible header, where equal neighbouring captions merge. "Khóa X" spans a cohort's
            ' eight columns in row 1, and "Chuyên ngành 1/2" spans four columns each in row 2.
            fg.Rows.Fixed = 4
            fg.Rows.DefaultSize = 40
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 60
            fg.Rows(1).AllowMerging = True
            fg.Rows(2).AllowMerging = True
            ' Column 0 is the fixed row-header column and is hidden with width 0.
            fg.Cols.Fixed = 1
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
            fg.Cols(0).Width = 0
            fg.Cols("Id_mon").Width = 0
            fg.Cols("STT").Width = 30
            fg.Cols("Hoc_ky_Nam_hoc").Width = 50
            fg.Cols("Hoc_ky_Nam_hoc").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ky_hieu").Width = 60
            fg.Cols("Ky_hieu").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ten_mon").Width = 180
            fg.Cols("So_hoc_trinh").Width = 30
            fg.Cols("So_hoc_trinh").TextAlign = TextAlignEnum.CenterCenter
            ' Merging is allowed on columns 0–6 so the same caption written into rows 1–3 of one
            ' column shows as a single tall cell.
            For ii As Integer = 0 To 6 Step 1
                fg.Cols(ii).AllowMerging = True
            Next
            ' These captions go by position and assume the first data columns come in the order
            ' Id_mon, STT, Hoc_ky_Nam_hoc, Ky_hieu, Ten_mon, So_hoc_trinh. Setting Data on a
            ' CellRange writes the text into every cell of the range.
            Dim rag7 As CellRange = fg.GetCellRange(1, 1, 3, 1)
            rag7.Data = "Id_sv"
            rag7.StyleDisplay.WordWrap = True
            Dim rag8 As CellRange = fg.GetCellRange(1, 2, 3, 2)
            rag8.Data = "TT"
            rag8.StyleDisplay.WordWrap = True

            Dim rag9 As CellRange = fg.GetCellRange(1, 3, 3, 3)
            rag9.Data = "Đúng học kỳ"
            rag9.StyleDisplay.WordWrap = True

            Dim rag1 As CellRange = fg.GetCellRange(1, 4, 3, 4)
            rag1.Data = "Mã học phần"
            rag1.StyleDisplay.WordWrap = True
            Dim rag2 As CellRange = fg.GetCellRange(1, 5, 3, 5)
            rag2.Data = "Tên học phần"
            Dim rag3 As CellRange = fg.GetCellRange(1, 6, 3, 6)
            rag3.Data = "Số tín chỉ"
            rag3.StyleDisplay.WordWrap = True

            ' index tracks the grid column position reached so far. It starts at 6, the last
            ' leading column, and grows by 8 per cohort, so it assumes each cohort's eight columns
            ' sit together right after column 6, in dvKhoaHoc order. Example: two cohorts bring it
            ' to 22, and the first summary column is then 23.
            Dim index As Integer = 6
            For k As Integer = 0 To dvKhoaHoc.Count - 1 Step 1
                ' Indexing fg by row and column name writes header text straight into fixed rows
                ' 1–3. The row 1 and row 2 texts repeat across columns so the merge can join them.
                fg(1, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_ctdt") = "Khóa " + dvKhoaHoc(k)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_ctdt") = "Chuyên ngành 1"
                fg(3, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_ctdt") = "Số SV"
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_ctdt").Width = colWidth
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_ctdt").TextAlign = TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_chua_dk") = "Khóa " + dvKhoaHoc(k)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_chua_dk") = "Chuyên ngành 1"
                fg(3, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_chua_dk") = "Đủ điều kiện đăng ký"
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_chua_dk").Width = colWidth
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_chua_dk").TextAlign = TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_hoc_lai") = "Khóa " + dvKhoaHoc(k)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_hoc_lai") = "Chuyên ngành 1"
                fg(3, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_hoc_lai") = "Học lại"
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_hoc_lai").Width = colWidth
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_hoc_lai").TextAlign = TextAlignEnum.CenterCenter
                fg(1, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_cai_thien") = "Khóa " + dvKhoaHoc(k)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_cai_thien") = "Chuyên ngành 1"
                fg(3, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_cai_thien") = "Cải thiện"
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_cai_thien").Width = colWidth
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_cai_thien").TextAlign = TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_ctdt") = "Khóa " + dvKhoaHoc(k)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_ctdt") = "Chuyên ngành 2"
                fg(3, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_ctdt") = "Số SV"
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_ctdt").Width = colWidth
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_ctdt").TextAlign = TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk") = "Khóa " + dvKhoaHoc(k)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk") = "Chuyên ngành 2"
                fg(3, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk") = "Đủ điều kiện đăng ký"
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk").Width = colWidth
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_chua_dk").TextAlign = TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai") = "Khóa " + dvKhoaHoc(k)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai") = "Chuyên ngành 2"
                fg(3, dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai") = "Học lại"
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai").Width = colWidth
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai").TextAlign = TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(k)("Khoa_hoc").ToString & "so_sv_n2_cai_thien") = "Khóa " + dvKhoaHoc(k)("Khoa_hoc").ToString
                fg(2, dvKhoaHoc(k)("Khoa_hoc").ToString & "so_sv_n2_cai_thien") = "Chuyên ngành 2"
                fg(3, dvKhoaHoc(k)("Khoa_hoc").ToString & "so_sv_n2_cai_thien") = "Cải thiện"
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "so_sv_n2_cai_thien").Width = colWidth
                fg.Cols(dvKhoaHoc(k)("Khoa_hoc").ToString & "so_sv_n2_cai_thien").TextAlign = TextAlignEnum.CenterCenter
                index += 8
            Next
            ' Each summary caption lands at position index, while width and alignment are set by
            ' name. The two describe the same column only when the source columns follow the order
            ' Tong_so_du_dk, Tong_so_hoc_lai, Tong_so_hoc_ct, Tong_so.
            index += 1
            fg.Cols("Tong_so_du_dk").Width = 60
            fg.Cols("Tong_so_du_dk").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag4 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag4.Data = "Đủ điều kiện"
            rag4.StyleDisplay.WordWrap = True
            index += 1
            fg.Cols("Tong_so_hoc_lai").Width = 60
            fg.Cols("Tong_so_hoc_lai").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag5 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag5.Data = "Học lại"
            rag5.StyleDisplay.WordWrap = True
            index += 1
            fg.Cols("Tong_so_hoc_ct").Width = 60
            fg.Cols("Tong_so_hoc_ct").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag18 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag18.Data = "Học cải thiện"
            rag18.StyleDisplay.WordWrap = True
            index += 1
            fg.Cols("Tong_so").Width = 60
            fg.Cols("Tong_so").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag6 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag6.Data = "Tổng số"
            rag6.StyleDisplay.WordWrap = True
            ' So_lop_tc shows with a caption only when a registration period is chosen, else it is
            ' hidden. It sits near the end of the source, so it takes no index position.
            If cmbDot_dang_ky.Text <> "" Then
                fg.Cols("So_lop_tc").Width = 30
                fg.Cols("So_lop_tc").TextAlign = TextAlignEnum.CenterCenter
                fg.Cols("So_lop_tc").AllowMerging = True
                ' So_lop_tc gets its caption from its own Index rather than the running counter,
                ' so adding or hiding it never shifts the later captions.
                Dim rag20 As CellRange = fg.GetCellRange(1, fg.Cols("So_lop_tc").Index, 3, fg.Cols("So_lop_tc").Index)
                rag20.Data = "Số lớp TC"
                rag20.StyleDisplay.WordWrap = True
            Else
                fg.Cols("So_lop_tc").Width = 0
            End If

            ' Loc_cn is hidden by width and, like So_lop_tc, is not counted by index.
            fg.Cols("Loc_cn").Width = 0
            ' The counter resumes after Tong_so. From here, each summary caption again assumes its
            ' named column is the next one in source order.
            index += 1
            ' So_sv_hoc_vuot follows colWidth, so it is hidden together with the per-cohort detail
            ' whenever chHienThiChiTiet is unchecked.
            fg.Cols("So_sv_hoc_vuot").Width = colWidth
            fg.Cols("So_sv_hoc_vuot").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag20vuot As CellRange = fg.GetCellRange(1, index, 3, index)
            rag20vuot.Data = "Số học vượt"
            rag20vuot.StyleDisplay.WordWrap = True

            index += 1
            fg.Cols("So_lop_dukien_mo").Width = 60
            fg.Cols("So_lop_dukien_mo").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag21 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag21.Data = "Số lớp dự kiến mở"
            rag21.StyleDisplay.WordWrap = True

            index += 1
            fg.Cols("So_lop_tc_da_mo").Width = 60
            fg.Cols("So_lop_tc_da_mo").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag22 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag22.Data = "Số lớp đã mở"
            rag22.StyleDisplay.WordWrap = True

            index += 1
            fg.Cols("Mon_nganh").Width = 60
            fg.Cols("Mon_nganh").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag23 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag23.Data = "Môn chuyên ngành"
            rag23.StyleDisplay.WordWrap = True

            index += 1
            fg.Cols("So_lop_sinh_hoat").Width = 60
            fg.Cols("So_lop_sinh_hoat").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag24 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag24.Data = "Số lớp sinh hoạt"
            rag24.StyleDisplay.WordWrap = True

            index += 1
            fg.Cols("Ten_lop_sinh_hoat").Width = 200
            fg.Cols("Ten_lop_sinh_hoat").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag25 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag25.Data = "Lớp sinh hoạt"
            rag25.StyleDisplay.WordWrap = True

            index += 1
            fg.Cols("So_giang_vien").Width = 100
            fg.Cols("So_giang_vien").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols(index).AllowMerging = True
            Dim rag26 As CellRange = fg.GetCellRange(1, index, 3, index)
            rag26.Data = "Số giảng viên"
            rag26.StyleDisplay.WordWrap = True


            ' These columns stay bound for data but are hidden by width 0.
            fg.Cols("ID_dt").Width = 0
            fg.Cols("Ly_thuyet").Width = 0
            fg.Cols("Thuc_hanh").Width = 0
            ' dt's default view carries no filter, so the distinct lists below cover every row
            ' that was shown. ToTable(True, ...) drops duplicate names and codes.
            Dim dv1 As DataView = dt.DefaultView
            Dim dt1 As DataTable = dv1.ToTable(True, "Ten_mon")

            Dim dt2 As DataTable = dv1.ToTable(True, "Ky_hieu")
            ' Names and codes share one source, so typing either a course name or a course code in
            ' txtSearch brings up suggestions.
            Dim collection As New AutoCompleteStringCollection()
            For i As Integer = 0 To dt1.Rows.Count - 1
                Dim s1 As String = dt1.Rows(i)(0)
                collection.Add(s1)
            Next
            For i As Integer = 0 To dt2.Rows.Count - 1
                Dim s1 As String = dt2.Rows(i)(0)
                collection.Add(s1)
            Next
            ' The old list is cleared before the new collection is assigned, so suggestions from
            ' an earlier call do not remain.
            txtSearch.AutoCompleteCustomSource.Clear()
            txtSearch.AutoCompleteCustomSource = collection
        Catch ex As Exception
            ' Every failure from binding to formatting ends up here as an information box, and the
            ' method returns normally.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the given ID in a message box. It sets no return value, so by VB's rules it returns 0.
    ''' </summary>
    Private Function XemChiTiet(ID As Integer) As Integer
        MessageBox.Show(ID)
    End Function
    Private Sub fg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg.Click
        Try

        Catch ex As Exception
        End Try
    End Sub

End Class
