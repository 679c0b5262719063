' A form that reports how student course registrations went through advisor approval for a chosen
' semester and school year, shows the result in the grid fg, and exports or prints it. Selecting a
' node in the class tree stores two pieces of shared state: a faculty id used by the advisor
' summary, and a query text selecting matching class ids, which the three student-list menus pass
' to the business layer. Each menu replaces fg's data source and then applies the column layout
' for that result, so the layout methods depend on the column names each query returns. The export
' and print buttons work on whatever table is currently bound to fg.
Imports ESS
Public Class lorlaVia_ThongKeDangKy_CoVanHocTap

    ''' <summary>
    ''' Set only at the end of Load. Until then trvLop_Select does nothing, so a node-selection
    ''' event raised while the combos, tree and grid are being prepared leaves the filter state
    ''' untouched.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Faculty id copied from the tree on each handled selection. It stays 0 until a node is
    ''' selected, and it is passed unchecked to the advisor summary.
    ''' </summary>
    Dim mID_khoa As Integer = 0
    ''' <summary>
    ''' Holds the whole SELECT text built in trvLop_Select, not a list of ids. Empty means no
    ''' selection has been handled yet; nothing shown clears it again, so after the first selection
    ''' the empty check in the list menus always passes.
    ''' </summary>
    Dim mdsID_lop As String = ""
    Private Sub lorlaVia_ThongkeCovanHoctap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The order of the semester combo matters, because the menu handlers turn SelectedIndex
        ' into a semester number by adding 1.
        FillComboNamhoc(cmbNam_hoc)
        FillComboHocky(cmbHoc_ky)
        trvLop.HienThi_ESSTreeView()
        Format_fix_region(fg)
        Loader = True
    End Sub
    Private Sub lorlaVia_ThongkeCovanHoctap_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim br As Brush

        ' A new brush is built for every paint, sized to the current Width and Height. The angle
        ' of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom, and the
        ' brush is disposed right after the fill.
        br = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90)

        e.Graphics.FillRectangle(br, 0, 0, Width, Height)
        br.Dispose()

    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader = True Then
                ' WHERE 1=1 lets every filter be appended with the same AND prefix. A tree value
                ' counts only when it is above 0. For example, ID_he 2, Khoa_hoc 0,
                ' ID_chuyen_nganh 5 and ID_lop_list 0 give SELECT ID_LOP FROM STU_LOP WHERE 1=1
                ' AND ID_he=2 AND ID_chuyen_nganh=5. With all four at 0, the text selects every
                ' class.
                Dim strSQL As String = "SELECT ID_LOP FROM STU_LOP WHERE 1=1"
                If trvLop.ID_he > 0 Then strSQL += " AND ID_he=" & trvLop.ID_he
                If trvLop.Khoa_hoc > 0 Then strSQL += " AND Khoa_hoc=" & trvLop.Khoa_hoc
                If trvLop.ID_chuyen_nganh > 0 Then strSQL += " AND ID_chuyen_nganh=" & trvLop.ID_chuyen_nganh
                If trvLop.ID_lop_list > 0 Then strSQL += " AND ID_lop=" & trvLop.ID_lop_list
                ' Both fields are overwritten together on each handled selection, so they reflect
                ' the most recent node.
                mID_khoa = trvLop.ID_khoa
                mdsID_lop = strSQL
            End If

        Catch ex As Exception
            Thongbao(ex.Message())
        End Try
    End Sub
    Private Sub mnuCovanPheduyet_Click(sender As Object, e As EventArgs) Handles mnuCovanPheduyet.Click
        Try

            Dim objBLL As New ESS.Bussines.DuyetDangKySinhVien_Bussines
            ' The semester number is SelectedIndex + 1, so the first item sends 1 and no selection
            ' sends 0. The school year is sent as the combo's display text. This menu has no
            ' selection check, so before any node is chosen it runs with faculty 0.
            fg.DataSource = objBLL.ThongKe_DuyetDangKySinhVien(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, mID_khoa)

            FormatFlexgridThongkePheduyetCovanHoctap()
        Catch ex As Exception
            Thongbao(ex.Message())
        End Try
    End Sub

    Private Sub mnuSinhvienDaPheduyet_Click(sender As Object, e As EventArgs) Handles mnuSinhvienDaPheduyet.Click
        Try
            ' Stops the query from running before the tree has produced one. The same check and
            ' message appear in the other two student-list menus.
            If mdsID_lop <> "" Then
                Dim objBLL As New ESS.Bussines.DuyetDangKySinhVien_Bussines
                ' The stored query text is passed as the class filter argument, alongside the same
                ' semester and year values as the summary.
                fg.DataSource = objBLL.ThongKe_SinhVienDaDuocPheDuyet(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, mdsID_lop)
                FormatFlexgridThongkeSinhvienDaPheduyet()
            Else
                Thongbao("Bạn hãy chọn Hệ, ESSKhoa, khóa, chuyên ngành, lớp để thống kê ")

            End If
        Catch ex As Exception
            Thongbao(ex.Message())
        End Try
    End Sub

    Private Sub mnuSinhvienKhongduocPheduyet_Click(sender As Object, e As EventArgs) Handles mnuSinhvienKhongduocPheduyet.Click
        Try
            If mdsID_lop <> "" Then
                Dim objBLL As New ESS.Bussines.DuyetDangKySinhVien_Bussines
                ' Same flow as the approved list, but the layout applied afterwards adds the Ly_do
                ' reason column.
                fg.DataSource = objBLL.ThongKe_SinhVienKhongDuocPheDuyet(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, mdsID_lop)
                FormatFlexgridThongkeSinhvienKhongPheduyet()
            Else
                Thongbao("Bạn hãy chọn Hệ, ESSKhoa, khóa, chuyên ngành, lớp để thống kê ")

            End If
        Catch ex As Exception
            Thongbao(ex.Message())
        End Try
    End Sub

    Private Sub mnuSinhvienChuaPheduyet_Click(sender As Object, e As EventArgs) Handles mnuSinhvienChuaPheduyet.Click
        Try
            If mdsID_lop <> "" Then
                Dim objBLL As New ESS.Bussines.DuyetDangKySinhVien_Bussines
                ' Same flow again, and its layout has neither signature nor reason columns.
                fg.DataSource = objBLL.ThongKe_SinhVienChuaDuocPheDuyet(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, mdsID_lop)
                FormatFlexgridThongkeSinhvienChuaPheduyet()
            Else
                Thongbao("Bạn hãy chọn Hệ, ESSKhoa, khóa, chuyên ngành, lớp để thống kê ")

            End If
        Catch ex As Exception
            Thongbao(ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Column keys must match the names in the table returned by ThongKe_DuyetDangKySinhVien.
    ''' AllowMerging is not set here, so a Free merge mode left on fg by one of the student-list
    ''' layouts stays in effect for this summary.
    ''' </summary>
    Private Sub FormatFlexgridThongkePheduyetCovanHoctap()
        fg.Rows(0).Height = 50
        fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Styles.Fixed.WordWrap = True
        fg.Cols("FullName").Width = 200
        fg.Cols("FullName").Caption = "Họ và tên"
        fg.Cols("Ten_lop_hc").Width = 300
        fg.Cols("Ten_lop_hc").Caption = "Lớp hành chính"
        fg.Cols("So_sv_covan").Width = 100
        fg.Cols("So_sv_covan").Caption = "Số sinh viên cố vấn"
        fg.Cols("So_sv_covan").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols("So_sv_duyet").Width = 100
        fg.Cols("So_sv_duyet").Caption = "Số sinh viên đã được phê duyệt"
        fg.Cols("So_sv_duyet").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols("So_sv_khong_duyet").Width = 100
        fg.Cols("So_sv_khong_duyet").Caption = "Số sinh viên không được phê duyệt"
        fg.Cols("So_sv_khong_duyet").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols("So_sv_chua_duyet").Width = 100
        fg.Cols("So_sv_chua_duyet").Caption = "Số sinh viên chưa phê duyệt"
        fg.Cols("So_sv_chua_duyet").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' With AllowMergingEnum.Free, neighbouring cells holding equal values merge in columns flagged
    ''' AllowMerging. A student's code, name, class and signature cells therefore span that
    ''' student's course rows, while the course-class, course and credit columns stay one row per
    ''' course.
    ''' </summary>
    Private Sub FormatFlexgridThongkeSinhvienDaPheduyet()
        fg.Rows(0).Height = 50
        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Styles.Fixed.WordWrap = True
        fg.Cols("Ma_sv").Width = 100
        fg.Cols("Ma_sv").Caption = "Mã sinh viên"
        fg.Cols("Ma_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols("Ma_sv").AllowMerging = True

        fg.Cols("Ho_ten").Width = 200
        fg.Cols("Ho_ten").Caption = "Họ và tên"
        fg.Cols("Ho_ten").AllowMerging = True


        fg.Cols("Ten_lop").Width = 80
        fg.Cols("Ten_lop").Caption = "Tên lớp"
        fg.Cols("Ten_lop").AllowMerging = True
        fg.Cols("Ten_lop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        fg.Cols("Lop_tin_chi").Width = 100
        fg.Cols("Lop_tin_chi").Caption = "Tên lớp tín chỉ"

        fg.Cols("Ten_mon").Width = 200
        fg.Cols("Ten_mon").Caption = "Học phần"

        fg.Cols("So_tin_chi").Width = 80
        fg.Cols("So_tin_chi").Caption = "Số tín chỉ"
        fg.Cols("So_tin_chi").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        fg.Cols("Ky_sinh_vien").Width = 100
        fg.Cols("Ky_sinh_vien").Caption = "Chữ ký sinh viên"
        fg.Cols("Ky_sinh_vien").AllowMerging = True

        fg.Cols("Ky_co_van").Width = 100
        fg.Cols("Ky_co_van").Caption = "Chữ ký cố vấn học tập"
        fg.Cols("Ky_co_van").AllowMerging = True
    End Sub
    ''' <summary>
    ''' Same merged layout as the approved list, except the signature columns are replaced by a
    ''' merged reason column whose own style wraps long text inside the cell.
    ''' </summary>
    Private Sub FormatFlexgridThongkeSinhvienKhongPheduyet()
        fg.Rows(0).Height = 50
        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Styles.Fixed.WordWrap = True
        fg.Cols("Ma_sv").Width = 100
        fg.Cols("Ma_sv").Caption = "Mã sinh viên"
        fg.Cols("Ma_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols("Ma_sv").AllowMerging = True

        fg.Cols("Ho_ten").Width = 200
        fg.Cols("Ho_ten").Caption = "Họ và tên"
        fg.Cols("Ho_ten").AllowMerging = True

        fg.Cols("Ten_lop").Width = 80
        fg.Cols("Ten_lop").Caption = "Tên lớp"
        fg.Cols("Ten_lop").AllowMerging = True
        fg.Cols("Ten_lop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter


        fg.Cols("Lop_tin_chi").Width = 100
        fg.Cols("Lop_tin_chi").Caption = "Tên lớp tín chỉ"
        fg.Cols("Ten_mon").Width = 200
        fg.Cols("Ten_mon").Caption = "Học phần"

        fg.Cols("So_tin_chi").Width = 80
        fg.Cols("So_tin_chi").Caption = "Số tín chỉ"
        fg.Cols("So_tin_chi").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter


        fg.Cols("Ly_do").Width = 100
        fg.Cols("Ly_do").Caption = "Lý do không phê duyệt"
        fg.Cols("Ly_do").AllowMerging = True
        fg.Cols("Ly_do").Style.WordWrap = True
    End Sub
    ''' <summary>
    ''' Merged layout with only the identity and course columns. The column keys must exist in the
    ''' table returned by ThongKe_SinhVienChuaDuocPheDuyet.
    ''' </summary>
    Private Sub FormatFlexgridThongkeSinhvienChuaPheduyet()
        fg.Rows(0).Height = 50
        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Styles.Fixed.WordWrap = True
        fg.Cols("Ma_sv").Width = 100
        fg.Cols("Ma_sv").Caption = "Mã sinh viên"
        fg.Cols("Ma_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols("Ma_sv").AllowMerging = True
        fg.Cols("Ho_ten").Width = 200
        fg.Cols("Ho_ten").Caption = "Họ và tên"
        fg.Cols("Ho_ten").AllowMerging = True

        fg.Cols("Ten_lop").Width = 80
        fg.Cols("Ten_lop").Caption = "Tên lớp"
        fg.Cols("Ten_lop").AllowMerging = True
        fg.Cols("Ten_lop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter


        fg.Cols("Lop_tin_chi").Width = 100
        fg.Cols("Lop_tin_chi").Caption = "Tên lớp tín chỉ"
        fg.Cols("Ten_mon").Width = 200
        fg.Cols("Ten_mon").Caption = "Học phần"

        fg.Cols("So_tin_chi").Width = 80
        fg.Cols("So_tin_chi").Caption = "Số tín chỉ"
        fg.Cols("So_tin_chi").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

    End Sub
    Private Sub cmdExportExcel_Click(sender As Object, e As EventArgs) Handles cmdExportExcel.Click

        ' The cursor is reset after the Try block, so it returns to normal even when an exception
        ' is caught and shown.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Checks only that something is bound, so an empty result table is still exported.
            If fg.DataSource IsNot Nothing Then

                Dim objExcel As ESSUtility.ExportCommon
                objExcel = New ESSUtility.ExportCommon
                objExcel.ExportFromC1flexgridToExcel(fg, Nothing, 1, 1, False, "Arial", 8)
            Else
                Thongbao("Bạn phải thống kê số liệu trước khi xuất ra Excel")
            End If

        Catch ex As Exception
            Thongbao(ex.Message())
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_da_Click(sender As Object, e As EventArgs) Handles cmdPrint_da.Click
        Me.Cursor = Cursors.WaitCursor
        Dim tblData As DataTable
        Dim objFrm As frmReportView

        Try
            ' Prints the table currently bound to fg under this report's name, so the matching
            ' list should be loaded first. Any exception in this block is shown to the user, and the
            ' cursor reset below still runs.
            tblData = CType(fg.DataSource, DataTable)
            If tblData.Rows.Count > 0 Then
                ' Works on a copy, so the four header columns are added only to the report table
                ' and not to the table bound to fg.
                Dim dt As DataTable = tblData.Copy
                dt.Columns.Add("Tieu_de_ten_bo")
                dt.Columns.Add("Tieu_de_Ten_truong")
                dt.Columns.Add("Tieu_de1")
                dt.Columns.Add("Tieu_de2")
                ' The header source is built from the current user's unit id and user id.
                ' get_BaoCaoTieuDe(0) is called again for each row and for each of the two fields.
                Dim objTile As New ESS.Bussines.BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                Dim Tieu_de2 As String = ""
                ' The class title from the tree takes precedence and is upper-cased; otherwise the
                ' tree's general title is used as it is.
                If trvLop.Tieu_de_Lop <> "" Then
                    Tieu_de2 = trvLop.Tieu_de_Lop.ToUpper
                Else
                    Tieu_de2 = trvLop.Tieu_de
                End If
                ' Every row gets the same four header values. Tieu_de1 joins the trimmed combo
                ' texts; for example, semester text "2" gives "Học kỳ 2 Năm học " followed by the
                ' year text.
                For i As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(i)("Tieu_de_ten_bo") = objTile.get_BaoCaoTieuDe(0).Tieu_de_ten_bo
                    dt.Rows(i)("Tieu_de_Ten_truong") = objTile.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    dt.Rows(i)("Tieu_de1") = "Học kỳ " & cmbHoc_ky.Text.Trim & " Năm học " & cmbNam_hoc.Text.Trim
                    dt.Rows(i)("Tieu_de2") = Tieu_de2
                Next
                objFrm = New frmReportView
                ' The report name selects the approved-list layout, and the remaining arguments
                ' are left empty or Nothing.
                objFrm.ShowDialog("DSDaPheDuyetSinhVienDangKy", dt, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message())
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrint_Chua_Click(sender As Object, e As EventArgs) Handles cmdPrint_Chua.Click
        Me.Cursor = Cursors.WaitCursor
        Dim tblData As DataTable
        Dim objFrm As frmReportView

        Try
            tblData = CType(fg.DataSource, DataTable)
            ' If nothing is bound, tblData is Nothing and reading Rows throws, which the Catch
            ' reports. An empty table returns with no message and no report.
            If tblData.Rows.Count > 0 Then
                Dim dt As DataTable = tblData.Copy
                dt.Columns.Add("Tieu_de_ten_bo")
                dt.Columns.Add("Tieu_de_Ten_truong")
                dt.Columns.Add("Tieu_de1")
                dt.Columns.Add("Tieu_de2")
                Dim objTile As New ESS.Bussines.BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                Dim Tieu_de2 As String = ""
                If trvLop.Tieu_de_Lop <> "" Then
                    Tieu_de2 = trvLop.Tieu_de_Lop.ToUpper
                Else
                    Tieu_de2 = trvLop.Tieu_de
                End If
                For i As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(i)("Tieu_de_ten_bo") = objTile.get_BaoCaoTieuDe(0).Tieu_de_ten_bo
                    dt.Rows(i)("Tieu_de_Ten_truong") = objTile.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    dt.Rows(i)("Tieu_de1") = "Học kỳ " & cmbHoc_ky.Text.Trim & " Năm học " & cmbNam_hoc.Text.Trim
                    dt.Rows(i)("Tieu_de2") = Tieu_de2
                Next
                objFrm = New frmReportView
                ' Same preparation as the approved-list print, sent under the not-yet-approved
                ' report name.
                objFrm.ShowDialog("DSChuaPheDuyetSinhVienDangKy", dt, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message())
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrint_khong_Click(sender As Object, e As EventArgs) Handles cmdPrint_khong.Click

        Me.Cursor = Cursors.WaitCursor
        Dim tblData As DataTable
        Dim objFrm As frmReportView

        Try
            tblData = CType(fg.DataSource, DataTable)
            ' Identical preparation of the copied table; only the report name passed below
            ' differs.
            If tblData.Rows.Count > 0 Then
                Dim dt As DataTable = tblData.Copy
                dt.Columns.Add("Tieu_de_ten_bo")
                dt.Columns.Add("Tieu_de_Ten_truong")
                dt.Columns.Add("Tieu_de1")
                dt.Columns.Add("Tieu_de2")
                Dim objTile As New ESS.Bussines.BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                Dim Tieu_de2 As String = ""
                If trvLop.Tieu_de_Lop <> "" Then
                    Tieu_de2 = trvLop.Tieu_de_Lop.ToUpper
                Else
                    Tieu_de2 = trvLop.Tieu_de
                End If
                For i As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(i)("Tieu_de_ten_bo") = objTile.get_BaoCaoTieuDe(0).Tieu_de_ten_bo
                    dt.Rows(i)("Tieu_de_Ten_truong") = objTile.get_BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    dt.Rows(i)("Tieu_de1") = "Học kỳ " & cmbHoc_ky.Text.Trim & " Năm học " & cmbNam_hoc.Text.Trim
                    dt.Rows(i)("Tieu_de2") = Tieu_de2
                Next
                objFrm = New frmReportView
                ' Prints the copy under the not-approved report name, whichever list is currently
                ' bound to fg.
                objFrm.ShowDialog("DSKhongPheDuyetSinhVienDangKy", dt, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message())
        End Try

        Me.Cursor = Cursors.Default

    End Sub
End Class
