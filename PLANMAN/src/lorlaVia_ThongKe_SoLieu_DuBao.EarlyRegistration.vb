' Builds and shows an early-registration forecast table in the grid, with one row per course and a
' pair of count columns for each cohort. The click handler checks the filters, loads three result
' sets from the business layer and adds cohort columns to the summary table. It then fills each
' cell by counting matching detail rows, numbers rows alphabetically and passes the table and the
' cohort list to the display method. The display method lays out a three-row header whose merged
' cells group each cohort's pair of columns.
Imports C1.Win.C1FlexGrid
Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits System.Windows.Forms.Form

#Region "Khai báo"
    'Thiết lập check load
#End Region

#Region "Đăng ký sớm"
    Private Sub cmdThongKe_DangKy_som_Click(sender As Object, e As EventArgs) Handles cmdThongKe_DangKy_som.Click
        Try
            ' All four filters must be chosen. Only the specialization combo may be left empty.
            If cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text = "" Or cmbDen_khoa.Text = "" Or cmbDot_dang_ky.Text.Trim = "" Then
                Thongbao("Phải chọn hệ đào tạo, từ khóa, đến khóa học, đợt đăng ký sớm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' When Loader is False the click does nothing and shows no message.
            If Loader = True Then
                Dim dbInterface = New ESS.Bussines.ThongKeSoLieuDuBao_Bussines
                mdtThongKe = dbInterface.ThongKeSoLieuDuBao_DangKySom(cmbID_he.SelectedValue, cmbTu_khoa.Text, cmbDen_khoa.Text, cmbID_chuyen_nganh.SelectedValue, cmbDot_dang_ky.SelectedValue)

                Dim mdtThongKe_ChiTiet As DataTable = dbInterface.ThongKeSoLieuDuBao_DangKySom_ChiTiet(cmbID_he.SelectedValue, cmbTu_khoa.Text, cmbDen_khoa.Text, cmbID_chuyen_nganh.SelectedValue, cmbDot_dang_ky.SelectedValue)
                ' The cohort list drives both the columns added here and the headers drawn later,
                ' so both methods must receive the same view.
                Dim dvKhoaHoc As DataView = dbInterface.ThongKeSoLieuDuBao_DangKySom_KhoaHoc(cmbID_he.SelectedValue, cmbTu_khoa.Text, cmbDen_khoa.Text, cmbID_chuyen_nganh.SelectedValue).DefaultView

                Dim i As Integer
                Dim k As Integer
                'Thêm cột vào bản thống kê số liệu
                For k = 0 To dvKhoaHoc.Count - 1
                    ' Column names are the cohort value plus a suffix. For example, cohort 15
                    ' gives "15_so_sv_theo_lop" and "15_so_sv_dang_ky"; the display method finds
                    ' its columns by the same names.
                    mdtThongKe.Columns.Add(dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_theo_lop", GetType(System.Int32))
                    mdtThongKe.Columns.Add(dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_dang_ky", GetType(System.Int32))
                Next
                mdtThongKe.Columns.Add("Tong_so", GetType(System.Int32))

                Dim Tong_so As Integer = 0
                For i = 0 To mdtThongKe.Rows.Count - 1
                    Tong_so = 0
                    For k = 0 To dvKhoaHoc.Count - 1
                        ' Narrows the detail rows to one cohort and one course row, matched on
                        ' ID_mon and So_hoc_trinh together. The filter's row count is the number
                        ' of registrations for that cell.
                        mdtThongKe_ChiTiet.DefaultView.RowFilter = "ID_he=" & cmbID_he.SelectedValue & " AND Khoa_hoc=" & dvKhoaHoc(k).Item("Khoa_hoc") & " AND ID_mon=" & mdtThongKe.Rows(i).Item("ID_mon") & " AND So_hoc_trinh=" & mdtThongKe.Rows(i).Item("So_hoc_trinh")
                        Tong_so = Tong_so + mdtThongKe_ChiTiet.DefaultView.Count

                        ' The class-size column gets the cohort's So_SV. That value is the same on
                        ' every course row, since it comes from the cohort list and not from the
                        ' detail rows.
                        mdtThongKe.Rows(i).Item(dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_theo_lop") = dvKhoaHoc(k).Item("So_SV")
                        mdtThongKe.Rows(i).Item(dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_dang_ky") = mdtThongKe_ChiTiet.DefaultView.Count
                    Next
                    ' Tong_so adds up only the registered counts. For example, 3 in one cohort and
                    ' 5 in another give 8; class sizes are not included.
                    mdtThongKe.Rows(i).Item("Tong_so") = Tong_so
                Next
                mdtThongKe.DefaultView.Sort = "Ten_mon"
                For i = 0 To mdtThongKe.DefaultView.Count - 1
                    ' Setting STT through the sorted view numbers the rows in course-name order,
                    ' starting at 1.
                    mdtThongKe.DefaultView(i).Item("STT") = i + 1
                Next

                'Hiển thị dữ liệu
                Call show_data_dangkySom(mdtThongKe, dvKhoaHoc)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the table to the grid and replaces the bound header with a three-level caption in
    ''' fixed rows 1 to 3.
    ''' </summary>
    Private Sub show_data_dangkySom(ByVal dtTK As DataTable, ByVal dvKhoaHoc As DataView)
        Try
            Dim dv = dtTK.DefaultView
            dv.Sort = "Ten_mon"
            fg.DataSource = dv
            ' With FixedOnly, only header cells merge. Adjacent header cells with equal text, in
            ' rows or columns that allow merging, become one cell.
            fg.AllowMerging = AllowMergingEnum.FixedOnly
            fg.Rows.Fixed = 4
            fg.Rows.DefaultSize = 40
            ' Hiding row 0 hides the raw column names, so only the custom captions in rows 1 to 3
            ' show.
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 60

            fg.Rows(1).AllowMerging = True
            fg.Rows(2).AllowMerging = True
            fg.Cols.Fixed = 0
            fg.AllowResizing = AllowResizingEnum.Columns
            fg.Cols("ID_dt").Width = 0
            fg.Cols("Id_mon").Width = 0

            fg.Cols("STT").Width = 50
            fg.Cols("Ky_hieu").Width = 90
            fg.Cols("Ky_hieu").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ten_mon").Width = 180
            fg.Cols("So_hoc_trinh").Width = 40
            fg.Cols("So_hoc_trinh").TextAlign = TextAlignEnum.CenterCenter

            'Merger column
            For i As Integer = 0 To 5
                fg.Cols(i).AllowMerging = True
            Next

            ' Writing the same caption to all three header rows of a column makes them merge
            ' vertically into one tall cell.
            Dim rng As CellRange = fg.GetCellRange(1, 1, 3, 1)
            rng.Data = "STT"
            rng.StyleDisplay.WordWrap = True
            Dim rngsub1 As CellRange = fg.GetCellRange(1, 2, 3, 2)
            rngsub1.Data = "Mã học phần"
            rngsub1.StyleDisplay.WordWrap = True

            Dim rngsub2 As CellRange = fg.GetCellRange(1, 3, 3, 3)
            rngsub2.Data = "Tên học phần"
            Dim rngsub6 As CellRange = fg.GetCellRange(1, 4, 3, 4)
            rngsub6.Data = "Số tín chỉ"
            rngsub6.StyleDisplay.WordWrap = True

            Dim k As Integer
            Dim Chi_so As Integer
            ' This index moves by 2 for each cohort. Chi_so + 1 is the column after the last pair;
            ' for example, 3 cohorts give Chi_so = 11 and the total at column 12.
            Chi_so = 5
            For k = 0 To dvKhoaHoc.Count - 1
                ' Row 1 holds the same "Khóa" text for both columns of a cohort, so they merge
                ' sideways. Row 2 repeats "Chuyên ngành" over every pair, so adjacent pairs join
                ' into one span.
                fg(1, dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_theo_lop") = "Khóa " + dvKhoaHoc(k).Item("Khoa_hoc").ToString()
                fg(2, dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_theo_lop") = "Chuyên ngành"
                fg(3, dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_theo_lop") = "Số sinh viên"
                fg.Cols(dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_theo_lop").Width = colWidth
                fg.Cols(dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_theo_lop").TextAlign = TextAlignEnum.CenterCenter

                fg(1, dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_dang_ky") = "Khóa " + dvKhoaHoc(k).Item("Khoa_hoc").ToString()
                fg(2, dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_dang_ky") = "Chuyên ngành"
                ' Row 3 is left different in each pair, so the two leaf captions stay separate.
                fg(3, dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_dang_ky") = "Đã đăng ký"
                fg.Cols(dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_dang_ky").Width = colWidth
                fg.Cols(dvKhoaHoc(k).Item("Khoa_hoc").ToString() + "_so_sv_dang_ky").TextAlign = TextAlignEnum.CenterCenter

                Chi_so = Chi_so + 2
            Next

            fg.Cols("Tong_so").Width = 60
            fg.Cols("Tong_so").TextAlign = TextAlignEnum.CenterCenter

            'Merger column Tong_so
            fg.Cols(Chi_so + 1).AllowMerging = True
            ' The total column sits right after the last cohort pair, and its three header rows
            ' merge like the fixed columns on the left.
            Dim rngsub_totalStudent As CellRange = fg.GetCellRange(1, Chi_so + 1, 3, Chi_so + 1)
            rngsub_totalStudent.Data = "Tổng số"
            rngsub_totalStudent.StyleDisplay.WordWrap = True

        Catch ex As Exception
            ' Layout errors are shown as a message box, and any settings already applied before
            ' the error stay in place.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
End Class
