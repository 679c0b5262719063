' Bulk-registers the students of chosen administrative classes into credit-class sections for one
' registration period, and exports a log of outcomes for each student. The form lists the classes
' planned for the semester. The user ticks them in the Chon column, and the Excel button hands
' that bound table to a BackgroundWorker. DoWork walks each ticked class, its students and its
' suggested sections, calls the check functions and DangKy, and appends a row to dtLyDo for every
' outcome. ProgressChanged shows progress, and RunWorkerCompleted binds dtLyDo to grcLyDo and
' exports it.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports ESSConnect

Public Class frmDangKyTuDong
    ''' <summary>
    ''' Semester, school year and registration period are set once in the constructor and read by
    ''' LoadLop and the worker; mKy_dang_ky scopes every period-specific query.
    ''' </summary>
    Private mHoc_ky As Integer
    Private mNam_hoc As String
    Private mKy_dang_ky As Integer
    ''' <summary>
    ''' Outcome log with seven text columns; each run starts from an empty copy of this schema and
    ''' the worker fills it.
    ''' </summary>
    Private dtLyDo As DataTable
    ''' <summary>
    ''' Shared between the UI and the worker: the click stores the grid's bound table here, and
    ''' DoWork replaces it with only the ticked rows. The constructor and LoadLop declare their own
    ''' local dt, which hides this field, so it stays Nothing until the first click.
    ''' </summary>
    Private dt As DataTable
    Public Sub New(Hoc_ky As Integer, Nam_hoc As String, Ky_dang_ky As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mKy_dang_ky = Ky_dang_ky
        ' Only the first matching row is used for the label; when the period has no row, the label
        ' asks the user to leave and choose again, but the form still opens.
        Dim dt = Connect.SelectTable("Select * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky=" & mKy_dang_ky)
        If dt.Rows.Count > 0 Then
            lbThongTin.Text = "Học kỳ " & mHoc_ky & " năm học " & mNam_hoc & " Đợt " & dt.Rows(0)("Dot").ToString & "(Từ ngày " & Convert.ToDateTime(dt.Rows(0)("Tu_ngay").ToString).ToString("dd/MM/yyy") & " Đến ngày " & Convert.ToDateTime(dt.Rows(0)("Den_ngay").ToString) & ")"
        Else
            lbThongTin.Text = "Vui lòng thoát và chọn lại thông tin"
        End If

        ' Columns added by name alone are string columns, so the worker stores every value through
        ' ToString.
        dtLyDo = New DataTable
        dtLyDo.Columns.Add("Ma_sv")
        dtLyDo.Columns.Add("Ho_ten")
        dtLyDo.Columns.Add("Ly_do")
        dtLyDo.Columns.Add("Ten_lop")
        dtLyDo.Columns.Add("Ten_mon")
        dtLyDo.Columns.Add("Ten_lop_tc")
        dtLyDo.Columns.Add("Thoi_diem")
        ' The log grid stays empty until RunWorkerCompleted binds dtLyDo.
        grcLyDo.DataSource = Nothing
    End Sub

    Private Sub frmDangKyTuDong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadLop()
    End Sub

    Private Sub LoadLop()
        ' Lists only classes that have a subject plan for this semester and year; the year is
        ' concatenated into the SQL with doubled apostrophes. Rows are ordered by program,
        ' faculty, intake and major.
        Dim str As String = "Select l.ID_lop,l.Ten_lop,h.Ten_he,ct.Chuyen_nganh,k.Ten_khoa,l.Khoa_hoc FROM STU_Lop l " & _
        " JOIN dmHe h ON l.ID_he = h.ID_he " & _
        " JOIN dmChuyenNganh ct ON ct.ID_chuyen_nganh = l.ID_chuyen_nganh " & _
        " JOIN dmKhoa k ON k.ID_khoa = l.ID_khoa " & _
        " WHERE l.ID_lop IN ( Select ID_lop FROM PLAN_KeHoachMon WHERE Hoc_ky=" & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "') " & _
        " ORDER BY h.Ten_he,k.Ten_khoa,l.Khoa_hoc,ct.Chuyen_nganh"
        Dim dt As DataTable = Connect.SelectTable(str)
        ' Chon is the tick column the user edits; starting every row at False means nothing is
        ' registered unless ticked, and DoWork filters on it.
        dt.Columns.Add("Chon", GetType(Boolean))
        For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i)("Chon") = False
        Next
        ' Binding the table itself lets grid edits, including those from ckAll, land in the same
        ' DataTable the button later hands to the worker.
        grcDanhSachLop.DataSource = dt
        grvDanhSachLop.BestFitColumns()
        grvDanhSachLop.ExpandAllGroups()
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Try
            ' IsBusy prevents a second concurrent run; after Huy the buttons re-enable before the
            ' worker has stopped, so a click in that gap does nothing.
            If Not BackgroundWorker.IsBusy Then
                dt = grcDanhSachLop.DataSource
                ' Clone copies the columns but no rows, so each run's log starts empty while the
                ' previous log stays bound to grcLyDo until completion rebinds it.
                dtLyDo = dtLyDo.Clone()
                BackgroundWorker.RunWorkerAsync()
                btnHuy.Enabled = True
                btnExcel.Enabled = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub DangKy(ID_sv As String, ID_lop_tc As Integer)
        Dim pas(1) As SqlClient.SqlParameter
        pas(0) = New SqlClient.SqlParameter("@ID_sv", ID_sv)
        pas(1) = New SqlClient.SqlParameter("@ID_lop_Tc", ID_lop_tc)
        ' Any value ExecuteSP returns is discarded, and the worker logs success right after this
        ' call.
        Connect.ExecuteSP("STU_DanhSachLopTinChi_Insert_Auto", pas)
    End Sub

    Private Function IsChuaHocOrTruot(ID_sv As String, ID_lop_Tc As Integer) As Boolean
        Dim pas(1) As SqlClient.SqlParameter
        pas(0) = New SqlClient.SqlParameter("@ID_sv", ID_sv)
        pas(1) = New SqlClient.SqlParameter("@ID_lop_Tc", ID_lop_Tc)
        Dim dt = Connect.SelectTableSP("STU_DanhSachLopTinChi_CheckDaHoc", pas)
        ' Any returned row makes this False, and the worker then logs "Đã có điểm." instead of
        ' registering; only the row count is read.
        If dt.Rows.Count > 0 Then
            Return False
        End If
        Return True
    End Function

    Private Function IsNotMonTuChon(ID_sv As String, ID_lop_Tc As Integer) As Boolean
        Dim pas(1) As SqlClient.SqlParameter
        pas(0) = New SqlClient.SqlParameter("@ID_sv", ID_sv)
        pas(1) = New SqlClient.SqlParameter("@ID_lop_Tc", ID_lop_Tc)
        Dim dt = Connect.SelectTableSP("PLAN_ChuongTrinhDaoTao_KiemTraTuChon", pas)
        ' True only when the procedure returns no rows; the row contents are not read.
        If dt.Rows.Count > 0 Then
            Return False
        End If
        Return True
    End Function

    Private Function IsNotTrungLichSinhVien(ID_sv As String, ID_lop_tc As Integer, Ky_dang_ky As Integer) As Boolean
        Dim pas(2) As SqlClient.SqlParameter
        pas(0) = New SqlClient.SqlParameter("@ID_sv", ID_sv)
        pas(1) = New SqlClient.SqlParameter("@ID_lop_Tc", ID_lop_tc)
        pas(2) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)

        Dim dt = Connect.SelectTableSP("STU_DanhSachLopTinChi_CheckTrungLich", pas)
        ' True when the clash procedure returns no rows for this student, section and period. The
        ' worker uses it both to pick a section and again before registering.
        If dt.Rows.Count > 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' True when the student already has a live row for this section's subject in its
    ''' registration period, whichever section it is.
    ''' </summary>
    Private Function IsExisted(ID_sv As String, ID_lop_tc As Integer) As Boolean
        Dim pas(1) As SqlClient.SqlParameter
        pas(0) = New SqlClient.SqlParameter("@ID_sv", ID_sv)
        pas(1) = New SqlClient.SqlParameter("@ID_lop_Tc", ID_lop_tc)
        Dim dt = Connect.SelectTableSP("STU_DanhSachLopTinChi_CheckTonTai", pas)
        ' Only the row count decides the result.
        If dt.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    Private Sub BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker.DoWork
        Try
            Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
            ' Filtering a copy leaves the grid's bound table untouched while the worker reads it;
            ' TotalLop is the number of ticked classes and feeds the progress denominator.
            Dim dv As DataView = dt.Copy.DefaultView
            dv.RowFilter = "Chon=True"
            Dim TotalLop As Integer = dv.Count
            dt = dv.ToTable

            ''Cac lop duoc chon
            For i As Integer = 0 To dv.ToTable.Rows.Count - 1
                ' After the filter every row has Chon True, so this test passes for each row; it
                ' compares text, so Boolean True reads as "true".
                If dt.Rows(i)("Chon").ToString.ToLower = "true" Then
                    Dim ID_lop As Integer = dt.Rows(i)("ID_lop")

                    ' Trang_thai=0 limits which students of the class are taken; ID_lop is an
                    ' Integer, so concatenating it only ever adds digits to the SQL.
                    Dim dtDanhSach As DataTable = Connect.SelectTable("Select hs.ID_sv,hs.Ho_ten,hs.Ma_sv,l.Ten_lop FROM STU_DanhSach ds JOIN STU_HoSoSinhVien hs On ds.ID_sv = hs.ID_sv JOIN STU_Lop l On l.ID_lop = ds.ID_lop WHERE Trang_thai=0 AND l.ID_lop=" & ID_lop)
                    Dim pas(1) As SqlClient.SqlParameter
                    pas(0) = New SqlClient.SqlParameter("@ID_lop", ID_lop)
                    pas(1) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)

                    'Kế hoạch môn thành phần lớp đào tạo
                    Dim dtGoiY As DataTable = Connect.SelectTableSP("PLAN_LopTinChi_TC_LoadTheoLopHanhChinh", pas)
                    ' Progress denominator. For example, 2 ticked classes, 30 students and 4
                    ' suggested sections give 2 × 30 × 4 = 240; the current class's counts are
                    ' used for every class. The inner loops run only when both tables have rows,
                    ' so it is never zero where it is divided.
                    Dim TotalSinhVien As Integer = TotalLop * dtDanhSach.Rows.Count * dtGoiY.Rows.Count
                    ''Đăng ký
                    For Each drSeleted As DataRow In dtDanhSach.Rows
                        Dim viTriSeleted As Integer = dtDanhSach.Rows.IndexOf(drSeleted)
                        For Each dr As DataRow In dtGoiY.Rows
                            Dim ID_lop_tc As Integer = dr("ID_lop_tc")
                            Dim ID_sv As String = drSeleted("ID_sv")
                            Dim ID_mon_tc As Integer = dr("ID_mon_tc")
                            ' A subject with more than one suggested row is not registered into
                            ' dr's section directly but into a section chosen below.
                            Dim rows As DataRow() = dtGoiY.Select("ID_mon_tc='" & ID_mon_tc & "'")
                            If rows.Length > 1 Then  ''Bắt buộc phải chọn
                                ''Kiểm tra đã đăng ký lớp nào của môn đó chưa
                                If IsExisted(ID_sv, ID_lop_tc) Then
                                    Continue For
                                Else
                                    ''Đăng ký
                                    ID_lop_tc = 0
                                    ' ID_lop_tc is reset to 0 so that, when no candidate passes
                                    ' the clash check, the zero reaches the "Không tìm được lớp."
                                    ' branch. Candidates are all sections of the subject for the
                                    ' class, and the first one without a clash wins.
                                    Dim chon(1) As SqlClient.SqlParameter
                                    chon(0) = New SqlClient.SqlParameter("@ID_lop", ID_lop)
                                    chon(1) = New SqlClient.SqlParameter("@ID_mon_tc", ID_mon_tc)
                                    Dim dtChon As DataTable = Connect.SelectTableSP("PLAN_LopTinChi_TC_LoadTheoMonTinChi", chon)
                                    ''Chọn lớp không trùng lịch với sinh viên
                                    For i1 As Integer = 0 To dtChon.Rows.Count - 1
                                        '' Kiểm tra 1 trong các lớp được đăng ký có lịch trùng với sinh viên hay ko?
                                        If IsNotTrungLichSinhVien(ID_sv, dtChon.Rows(i1)("ID_lop_tc"), mKy_dang_ky) = True Then
                                            ID_lop_tc = dtChon.Rows(i1)("ID_lop_tc")
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            ' j is the section's position and the last term of the progress value.
                            Dim j As Integer = dtGoiY.Rows.IndexOf(dr)
                            ' Cancellation is checked once per student and section. Return
                            ' ends the whole run.
                            If worker.CancellationPending Then
                                e.Cancel = True
                                Return
                            Else
                                ' With the numbers above, the second class (i=1), sixth student
                                ' (viTriSeleted=5) and third section (j=2) give 1×120 + 5×4 + 2 =
                                ' 142, and CInt(14200/240) = CInt(59.17) = 59. i indexes the
                                ' filtered dt, so it counts ticked classes only.
                                Dim value As Integer = i * dtDanhSach.Rows.Count * dtGoiY.Rows.Count + viTriSeleted * dtGoiY.Rows.Count + j
                                Dim percentage As Integer = CInt(value * 100 / TotalSinhVien)
                                ' Sleep(0) gives up the rest of the time slice so that other
                                ' threads can run between the many database calls.
                                System.Threading.Thread.Sleep(0)
                                ' ReportProgress throws unless WorkerReportsProgress is set on the
                                ' worker; the value reaches the UI through ProgressChanged.
                                worker.ReportProgress(percentage)
                                ' Zero means no clash-free section was found. Continue For moves on
                                ' to this student's next suggested section.
                                If ID_lop_tc = 0 Then
                                    'Không xác định được lớp đăng ký
                                    Dim drNew As DataRow = dtLyDo.NewRow
                                    ' For a subject with several suggested rows and no clash-free
                                    ' section, this row is written once for each of those rows,
                                    ' because IsExisted stays False each time.
                                    drNew("Ten_mon") = dr("Ten_mon").ToString
                                    drNew("Ten_lop_tc") = dr("Ten_lop_tc").ToString
                                    drNew("Ma_sv") = drSeleted("Ma_sv").ToString
                                    drNew("Ho_ten") = drSeleted("Ho_ten").ToString
                                    drNew("Ten_lop") = drSeleted("Ten_lop").ToString
                                    drNew("Ly_do") = "Không tìm được lớp."
                                    ' The timestamp is stored as sortable text because the column
                                    ' is a string.
                                    drNew("Thoi_diem") = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                                    dtLyDo.Rows.Add(drNew)
                                    Continue For
                                End If

                                ' On the multi-section path this checks the chosen section again;
                                ' for a single-section subject it is the only check. The order is
                                ' existing row, then clash, then past result, and the first check
                                ' that fails decides the logged reason.
                                If IsExisted(ID_sv, ID_lop_tc) = False Then
                                    If IsNotTrungLichSinhVien(ID_sv, ID_lop_tc, mKy_dang_ky) = True Then
                                        ' Kiểm tra sv đã học lớp này chưa hoặc là trượt
                                        If IsChuaHocOrTruot(ID_sv, ID_lop_tc) = True Then
                                            'Đăng ký
                                            DangKy(ID_sv, ID_lop_tc)
                                            ' In every log row, Ten_mon and Ten_lop_tc come from
                                            ' the suggested row dr, even when another section of
                                            ' the subject was chosen above.
                                            Dim drNew As DataRow = dtLyDo.NewRow
                                            drNew("Ten_mon") = dr("Ten_mon").ToString
                                            drNew("Ten_lop_tc") = dr("Ten_lop_tc").ToString
                                            drNew("Ma_sv") = drSeleted("Ma_sv").ToString
                                            drNew("Ho_ten") = drSeleted("Ho_ten").ToString
                                            drNew("Ten_lop") = drSeleted("Ten_lop").ToString
                                            drNew("Ly_do") = "Đăng ký thành công."
                                            drNew("Thoi_diem") = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                                            dtLyDo.Rows.Add(drNew)
                                        Else
                                            ''Đã có điểm
                                            Dim drNew As DataRow = dtLyDo.NewRow
                                            drNew("Ten_mon") = dr("Ten_mon").ToString
                                            drNew("Ten_lop_tc") = dr("Ten_lop_tc").ToString
                                            drNew("Ma_sv") = drSeleted("Ma_sv").ToString
                                            drNew("Ho_ten") = drSeleted("Ho_ten").ToString
                                            drNew("Ten_lop") = drSeleted("Ten_lop").ToString
                                            drNew("Ly_do") = "Đã có điểm."
                                            drNew("Thoi_diem") = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                                            dtLyDo.Rows.Add(drNew)
                                        End If

                                    Else
                                        'Trùng lịch với lớp khác
                                        Dim drNew As DataRow = dtLyDo.NewRow
                                        drNew("Ten_mon") = dr("Ten_mon").ToString
                                        drNew("Ten_lop_tc") = dr("Ten_lop_tc").ToString
                                        drNew("Ma_sv") = drSeleted("Ma_sv").ToString
                                        drNew("Ho_ten") = drSeleted("Ho_ten").ToString
                                        drNew("Ten_lop") = drSeleted("Ten_lop").ToString
                                        drNew("Ly_do") = "Trùng lịch với lớp khác."
                                        drNew("Thoi_diem") = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                                        dtLyDo.Rows.Add(drNew)
                                    End If
                                Else
                                    'Đã đăng ký 
                                    Dim drNew As DataRow = dtLyDo.NewRow
                                    drNew("Ten_mon") = dr("Ten_mon").ToString
                                    drNew("Ten_lop_tc") = dr("Ten_lop_tc").ToString
                                    drNew("Ma_sv") = drSeleted("Ma_sv").ToString
                                    drNew("Ho_ten") = drSeleted("Ho_ten").ToString
                                    drNew("Ten_lop") = drSeleted("Ten_lop").ToString
                                    drNew("Ly_do") = "Đã được đăng ký từ trước."
                                    drNew("Thoi_diem") = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                                    dtLyDo.Rows.Add(drNew)
                                End If
                            End If
                        Next
                    Next

                End If
            Next
        Catch ex As Exception
            ' The exception is caught inside DoWork, so RunWorkerCompleted sees neither an Error
            ' nor a cancellation for it and still binds and exports the rows logged so far.
            ' Thongbao runs on the worker thread here.
            Thongbao("BackgroundWorker_DoWork " & ex.Message)
        End Try
    End Sub

    Private Sub BackgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker.ProgressChanged
        Try
            ' The empty Catch discards any exception from updating the display, so the run
            ' continues and the last shown value remains.
            progressBar.Value = e.ProgressPercentage
            labelProcess.Text = e.ProgressPercentage.ToString() & "%"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker.RunWorkerCompleted
        Try
            ' e.Error is set only for exceptions that escape DoWork, and DoWork's own Try catches
            ' those thrown inside its body.
            If e.Cancelled = True Then
                MessageBox.Show("Dừng đăng ký", "Canceled")
            ElseIf Not IsNothing(e.[Error]) Then
                MessageBox.Show("Có lỗi: " & e.[Error].Message)
            End If
            btnExcel.Enabled = True
            btnHuy.Enabled = False
            ' dtLyDo is bound only after the worker has finished, so the grid never reads it while
            ' it is being filled.
            grcLyDo.DataSource = dtLyDo
        Catch ex As Exception
            Thongbao("BackgroundWorker_RunWorkerCompleted " & ex.Message)
        Finally
            ' Because this is in Finally, the export runs after a cancellation, after an error and
            ' even when binding failed, so a partial log is still exported.
            ExportToExcel(grcLyDo)
        End Try

    End Sub

    Private Sub btnHuy_Click(sender As Object, e As EventArgs) Handles btnHuy.Click
        Try
            ' When WorkerSupportsCancellation is False the click does nothing, since CancelAsync
            ' would throw.
            If Me.BackgroundWorker.WorkerSupportsCancellation Then
                ' CancelAsync only sets CancellationPending; the worker stops at its next check
                ' for each student and section, after the buttons below have already switched
                ' back.
                Me.BackgroundWorker.CancelAsync()
                btnExcel.Enabled = True
                btnHuy.Enabled = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub ckAll_CheckedChanged(sender As Object, e As EventArgs) Handles ckAll.CheckedChanged
        For i As Integer = 0 To grvDanhSachLop.RowCount - 1
            ' SetRowCellValue writes through the view into the bound table, so the worker's Chon
            ' filter sees these values.
            grvDanhSachLop.SetRowCellValue(i, "Chon", ckAll.Checked)
        Next
    End Sub
End Class
