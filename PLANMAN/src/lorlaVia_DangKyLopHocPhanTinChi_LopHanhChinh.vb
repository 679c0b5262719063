' Lets staff enrol the students of one administrative class into credit-based course sections in
' bulk. Picking a class in the tree loads its curriculum subjects. Focusing a subject loads that
' subject's sections for the registration period chosen on the toolbar, with schedule, room and
' lecturer text added. Changing the section selection then loads the class's students not yet
' registered for the subject. The register command tries every checked student against the checked
' sections, places each in the first section that passes the checks, and exports the failures to
' Excel.
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports ESSUtility
Imports ESSConnect
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Public Class lorlaVia_DangKyLopHocPhanTinChi_LopHanhChinh
    ''' <summary>
    ''' Business object shared by the subject and section handlers to fetch sections, their
    ''' timetable and the unregistered students.
    ''' </summary>
    Dim clsDK As New ESS.Bussines.PortalDangKyLopTinChi_Bussines


    Private Sub lorlaVia_DangKyLopHocPhanTinChi_LopHanhChinh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the class tree; subjects appear only once a node is selected.
        trvLop.HienThi_ESSTreeView()
    End Sub

#Region "Hàm New"

    ''' <summary>
    ''' Loads subjects only when the node's class ID is numeric, using the curriculum ID from the
    ''' same node; the subject grid it fills supplies ID_mon to the handlers below.
    ''' </summary>
    Private Sub trvLop_TreeNodeSelected_() Handles trvLop.TreeNodeSelected_
        Try
            If IsNumeric(trvLop.ID_lop_list) Then
                Dim cls As New ESS.Bussines.ChuongTrinhDaoTao_Bussines(trvLop.ID_dt_list)
                cls.HienThi_ESSCTDTChiTiet(trvLop.ID_dt_list)
                Dim dt As DataTable
                dt = cls.DanhSachChuongTrinhDaoTaoChiTiet(trvLop.ID_dt_list)
                grcMonHoc.DataSource = dt

            End If
        Catch ex As Exception
            Thongbao("Thông tin lỗi: " + ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the display columns only if they are absent, so the same table can be processed again
    ''' without a duplicate-column error. Each section is filled from the timetable rows with a
    ''' matching ID_lop_tc. Chon is reset to False, so every section starts unchecked after a
    ''' reload.
    ''' </summary>
    Private Sub UpDateThoiGian(dtLop As DataTable, dtTKB As DataTable)
        Try

            Dim sNgay As String = ""

            If Not dtLop.Columns.Contains("Chon") Then
                dtLop.Columns.Add("Chon", GetType(System.Boolean))
            End If
            If Not dtLop.Columns.Contains("Thoi_gian") Then
                dtLop.Columns.Add("Thoi_gian", GetType(System.String))
            End If
            If Not dtLop.Columns.Contains("Ten_phong") Then
                dtLop.Columns.Add("Ten_phong", GetType(System.String))
            End If
            If Not dtLop.Columns.Contains("Ho_ten") Then
                dtLop.Columns.Add("Ho_ten", GetType(System.String))
            End If
            For i As Integer = 0 To dtLop.Rows.Count - 1
                dtLop.Rows(i)("Chon") = False
                If dtLop.Rows(i)("ID_lop_lt") = 0 Then

                Else

                End If
                ' Schedule text, room list and lecturer list are reset for each section, so values
                ' never carry over from one section to the next.
                sNgay = ""
                Dim listPhong As New List(Of String)
                Dim listGV As New List(Of String)
                For j As Integer = 0 To dtTKB.Rows.Count - 1
                    If dtLop.Rows(i)("ID_lop_tc") = dtTKB.Rows(j)("ID_lop_tc") Then
                        ' Only timetable rows with a non-negative period and two parseable dates
                        ' add schedule text; rooms and lecturers are collected from every matching
                        ' row.
                        If dtTKB.Rows(j)("tiet") >= 0 And IsDate(dtTKB.Rows(j)("Tu_ngay").ToString()) And IsDate(dtTKB.Rows(j)("Den_ngay").ToString()) Then
                            ' The date range comes from the first qualifying row alone, in the
                            ' form dd/MM/yy-dd/MM/yy-, and later rows only append day slots.
                            If sNgay = "" Then
                                sNgay = Format(dtTKB.Rows(j)("Tu_ngay"), "dd/MM/yy").ToString + "-" + Format(dtTKB.Rows(j)("Den_ngay"), "dd/MM/yy").ToString + "-"
                            End If
                            ' thu counts from zero, so thu 0 prints Thứ 2, thu 5 prints Thứ 7, and
                            ' anything above 5 prints Chủ nhật. tiet also counts from zero, so
                            ' tiet 0 with So_tiet 3 prints (T1-3).
                            If dtTKB.Rows(j)("thu") <= 5 Then
                                sNgay += "Thứ " + (dtTKB.Rows(j)("thu") + 2).ToString + "(T" + (dtTKB.Rows(j)("tiet") + 1).ToString + "-" + (dtTKB.Rows(j)("tiet") + dtTKB.Rows(j)("So_tiet")).ToString + ")"
                            Else
                                sNgay += "Chủ nhật" + "(T" + (dtTKB.Rows(j)("tiet") + 1).ToString + "-" + (dtTKB.Rows(j)("tiet") + dtTKB.Rows(j)("So_tiet")).ToString + ")"
                            End If
                        End If
                        If Not String.IsNullOrEmpty(dtTKB.Rows(j)("Ho_ten").ToString()) Then
                            ' Duplicates are skipped, so a lecturer teaching several slots of one
                            ' section appears once; rooms follow the same rule.
                            If Not listGV.Contains(dtTKB.Rows(j)("Ho_ten").ToString()) Then
                                listGV.Add(dtTKB.Rows(j)("Ho_ten").ToString())
                            End If
                        End If
                        If Not String.IsNullOrEmpty(dtTKB.Rows(j)("Ten_phong").ToString()) Then
                            If Not listPhong.Contains(dtTKB.Rows(j)("Ten_phong").ToString()) Then
                                listPhong.Add(dtTKB.Rows(j)("Ten_phong").ToString())
                            End If
                        End If
                    End If
                Next
                dtLop.Rows(i)("Thoi_gian") = sNgay
                ' Rooms and lecturers are joined with bare commas; a section with no matching
                ' timetable rows gets empty strings.
                dtLop.Rows(i)("Ten_phong") = String.Join(",", listPhong)
                dtLop.Rows(i)("Ho_ten") = String.Join(",", listGV)
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Reloads the sections of the focused subject for the registration period chosen on the
    ''' toolbar. An error clears the grid and shows a message.
    ''' </summary>
    Private Sub grvMonHoc_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvMonHoc.SelectionChanged
        Try
            ' The toolbar period is converted to Integer; a value of zero or less leaves the
            ' section grid unchanged.
            Dim ID_dk As Integer = EssToolBarTC1.cmbKy_dang_ky.ComboBox.SelectedValue
            If grvMonHoc.GetFocusedDataRow IsNot Nothing And ID_dk > 0 Then

                Dim ID_mon As Integer = grvMonHoc.GetFocusedRowCellValue("ID_mon")
                Dim dtLopTC As DataTable = clsDK.HienThi_ESSDanhSachLopHocPhanTheoMon(ID_dk, ID_mon)
                ' The list is seeded with 0 so it is never empty and each ID only needs a comma in
                ' front: sections with ID_mon_tc 15 and 22 give 0,15,22.
                Dim lstIDMonTC As String = "0"
                Dim dtTKB As DataTable
                For i As Integer = 0 To dtLopTC.Rows.Count - 1
                    lstIDMonTC &= "," & dtLopTC.Rows(i)("ID_mon_tc").ToString
                Next
                dtTKB = clsDK.TKBLopDuocDangKy(lstIDMonTC)
                ' Columns are added and filled before binding, so the grid receives the Chon and
                ' schedule columns.
                UpDateThoiGian(dtLopTC, dtTKB)
                grcHocPhan.DataSource = dtLopTC
                grvHocPhan.ViewCaption = "Học phần: " + grvMonHoc.GetFocusedRowCellValue("Ten_mon").ToString() + "(" + grvMonHoc.GetFocusedRowCellValue("Ky_hieu").ToString + ")"
            End If
        Catch ex As Exception
            ' Clearing the grid on error keeps sections of a previously focused subject from
            ' remaining on screen.
            grcHocPhan.DataSource = Nothing
            Thongbao("Thông tin lỗi: " + ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The student list depends on the focused subject, the period and the class in the tree, not
    ''' on which section rows are selected; the caption shows the row count.
    ''' </summary>
    Private Sub grvHocPhan_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvHocPhan.SelectionChanged
        Try
            Dim ID_dk As Integer = EssToolBarTC1.cmbKy_dang_ky.ComboBox.SelectedValue
            If grvMonHoc.FocusedRowHandle >= 0 And ID_dk > 0 Then
                Dim ID_mon As Integer = grvMonHoc.GetFocusedRowCellValue("ID_mon")

                Dim dtSV As DataTable = clsDK.HienThi_ESSDanhSachSinhVienChuaDangKyHocPhan(ID_dk, ID_mon, trvLop.ID_lop_list)
                grcDanhSachSinhVien.DataSource = dtSV
                grvDanhSachSinhVien.ViewCaption = "Danh sách sinh viên: " & dtSV.Rows.Count
            End If
        Catch ex As Exception
            grcDanhSachSinhVien.DataSource = Nothing
            Thongbao("Thông tin lỗi: " + ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvDanhSachSinhVien_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSachSinhVien.MouseUp
        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' A negative focused handle means no data row is focused, in which case the menu
                ' is hidden instead of shown.
                Dim Rng As Object = grvDanhSachSinhVien.FocusedRowHandle
                Dim a As Object 'dòng đầy của lưới
                a = CType(grvDanhSachSinhVien.GetFocusedRow, DataRowView)
                ' a is typed Object, so IsNew is resolved late-bound on the DataRowView.
                If a Is Nothing OrElse a.IsNew Then Exit Sub
                If Rng >= 0 Then
                    PopupMenu1.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
                Else
                    PopupMenu1.HidePopup()
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs two nested passes: each checked student not yet marked Da_dang_ky is tried against the
    ''' checked sections in grid order. Failures are collected into a result table.
    ''' </summary>
    Private Sub btnDangKy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDangKy.ItemClick
        Try
            Dim ID_dk As Integer = EssToolBarTC1.cmbKy_dang_ky.ComboBox.SelectedValue
            If grvMonHoc.FocusedRowHandle >= 0 And ID_dk > 0 Then
                ' The wait form is closed in Finally on every exit path.
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Đang nạp dữ liệu cần xử lý")
                Dim dtKetQua As New DataTable
                dtKetQua.Columns.Add("Ten_mon", GetType(String))
                dtKetQua.Columns.Add("Ten_lop_tc", GetType(String))
                dtKetQua.Columns.Add("Ho_ten", GetType(String))
                dtKetQua.Columns.Add("Ket_qua", GetType(String))


                For i As Integer = 0 To grvDanhSachSinhVien.RowCount - 1
                    Dim Ho_ten As String = grvDanhSachSinhVien.GetRowCellValue(i, "Ho_ten")
                    Dim ID_sv As String = grvDanhSachSinhVien.GetRowCellValue(i, "ID_sv")
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Đang đăng ký học phần cho sinh viên: " & i)
                    ' Cell values are compared as text, so a DBNull in Chon or Da_dang_ky counts
                    ' as unchecked.
                    If grvDanhSachSinhVien.GetRowCellValue(i, "Chon").ToString = "True" And grvDanhSachSinhVien.GetRowCellValue(i, "Da_dang_ky").ToString = "False" Then
                        Dim isSuccess As Boolean = False
                        Dim sLoi As String = ""
                        ' A student who fails the debt check gets that single reason, and no
                        ' section is tried for them.
                        If mdlCommon.CheckCongNoTaiChinhSinhVien(ID_sv, 0, "") Then
                            For j As Integer = 0 To grvHocPhan.RowCount - 1
                                If grvHocPhan.GetRowCellValue(j, "Chon").ToString = "True" Then
                                    Dim ID_lop_tc As Integer = grvHocPhan.GetRowCellValue(j, "ID_lop_tc")
                                    ' A non-numeric ID_lop_lt or Con_trong falls back to 0, so a
                                    ' section whose seat count cannot be read is reported as full.
                                    Dim ID_lop_lt As Integer = IIf(IsNumeric(grvHocPhan.GetRowCellValue(j, "ID_lop_lt")), grvHocPhan.GetRowCellValue(j, "ID_lop_lt"), 0)
                                    Dim Ten_lop_tc = grvHocPhan.GetRowCellValue(j, "Ten_lop_tc").ToString()
                                    Dim So_luong As Integer = IIf(IsNumeric(grvHocPhan.GetRowCellValue(j, "Con_trong")), grvHocPhan.GetRowCellValue(j, "Con_trong"), 0)
                                    Dim ID_mon As Integer = grvHocPhan.GetRowCellValue(j, "ID_mon")
                                    Dim Ten_mon As String = grvHocPhan.GetRowCellValue(j, "Ten_mon")
                                    If So_luong > 0 Then
                                        ' Each section is checked in order for free seats, an
                                        ' existing enrolment and a timetable clash. The first
                                        ' section that passes all three takes the student, and
                                        ' Exit For stops the search.
                                        If Not IsExisted(ID_sv, ID_lop_tc) Then
                                            'Kiểm tra trùng lịch
                                            If Not IsTrungLichSinhVien(ID_sv, ID_lop_tc, ID_dk) Then
                                                DangKy(ID_sv, ID_lop_tc)
                                                So_luong -= 1
                                                grvDanhSachSinhVien.SetRowCellValue(i, "Da_dang_ky", True)
                                                isSuccess = True
                                                ' Writing the reduced seat count back to the grid
                                                ' makes the next student see one fewer seat. With
                                                ' Con_trong 2, two students are placed and the third
                                                ' gets the no-seat reason.
                                                grvHocPhan.SetRowCellValue(j, "Con_trong", So_luong)
                                                Exit For
                                            End If
                                            ' Reached only on a clash, because a success leaves
                                            ' the loop; reasons from several sections are joined
                                            ' by line breaks.
                                            sLoi += IIf(sLoi <> "", vbCrLf, "") & Ten_lop_tc & "_" & "Trùng lịch học với các môn khác."
                                        Else
                                            sLoi += IIf(sLoi <> "", vbCrLf, "") & Ten_lop_tc & "_" & "Đã đăng ký lớp khác của môn này."
                                        End If
                                    Else
                                        sLoi += IIf(sLoi <> "", vbCrLf, "") & Ten_lop_tc & "_" & "Không còn chỗ trống."
                                    End If
                                End If
                            Next
                        Else
                            sLoi = "Công nợ học phí vượt ngưỡng được phép đăng ký."
                        End If
                        ' Each failed student becomes one result row, and its Ten_lop_tc column
                        ' holds the collected reasons rather than a section name.
                        If Not isSuccess Then
                            Dim dr As DataRow = dtKetQua.NewRow
                            dr("Ten_mon") = grvMonHoc.GetFocusedRowCellValue("Ten_mon").ToString()
                            dr("Ten_lop_tc") = sLoi
                            dr("Ho_ten") = grvDanhSachSinhVien.GetRowCellValue(i, "Ho_ten")
                            dr("Ket_qua") = "Đăng ký không thành công."
                            dtKetQua.Rows.Add(dr)
                        End If
                    End If
                Next
                ' An empty result table means every attempted student was placed; otherwise the
                ' failures are exported on A3 paper.
                If dtKetQua.Rows.Count = 0 Then
                    Thongbao("Hoàn tất đăng ký", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Có dữ liệu đăng ký thất bại, nhấn Ok để kết xuất dữ liệu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    mdlCommon.ExportToExcel(dtKetQua, Nothing, System.Drawing.Printing.PaperKind.A3, True)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the enrolment through a stored procedure, then has the shared module record the log
    ''' and update the price for the same student and section.
    ''' </summary>
    Private Sub DangKy(ID_sv As String, ID_lop_tc As Integer)
        Dim pr(1) As SqlParameter
        pr(0) = New SqlParameter("@ID_sv", ID_sv)
        pr(1) = New SqlParameter("@ID_lop_Tc", ID_lop_tc)
        Connect.ExecuteSP("STU_DanhSachLopTinChi_Insert_Auto", pr)

        mdlCommon.SaveLogDangKyAndUpdateDonGia(ID_sv, ID_lop_tc, True)
    End Sub

    ''' <summary>
    ''' Returns True when the check procedure returns any row for the student and section; an empty
    ''' table means not enrolled. A five-minute cache expiry is passed with the query.
    ''' </summary>
    Private Function IsExisted(ID_sv As String, ID_lop_tc As Integer) As Boolean
        Dim prc(1) As SqlParameter
        prc(0) = New SqlParameter("@ID_sv", ID_sv)
        prc(1) = New SqlParameter("@ID_lop_Tc", ID_lop_tc)
        Dim dt As DataTable = Connect.SelectTableSP("STU_DanhSachLopTinChi_CheckTonTai", prc, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Follows the same pattern as IsExisted, with the registration period added; any returned row
    ''' counts as a clash.
    ''' </summary>
    Private Function IsTrungLichSinhVien(ID_sv As String, ID_lop_tc As Integer, Ky_dang_ky As Integer) As Boolean
        Dim prc(2) As SqlParameter
        prc(0) = New SqlParameter("@ID_sv", ID_sv)
        prc(1) = New SqlParameter("@ID_lop_Tc", ID_lop_tc)
        prc(2) = New SqlParameter("@Ky_dang_ky", Ky_dang_ky)
        Dim dt As DataTable = Connect.SelectTableSP("STU_DanhSachLopTinChi_CheckTrungLich", prc, False, CacheConnect.CacheExpiryTime.FiveMinutes)

        If dt.Rows.Count > 0 Then
            Return True

        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Applies the checkbox state to Chon on every row of the section grid's view; errors, such as
    ''' an unbound grid, are silently ignored.
    ''' </summary>
    Private Sub chkChonAllLop_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonAllLop.CheckedChanged
        Try
            Dim dv As DataView = grvHocPhan.DataSource
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkChonAllLop.Checked
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same for the student grid, whose Chon values the register command reads row by row.
    ''' </summary>
    Private Sub chkChonSV_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonSV.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSachSinhVien.DataSource
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkChonSV.Checked
            Next

        Catch ex As Exception

        End Try
    End Sub
End Class
