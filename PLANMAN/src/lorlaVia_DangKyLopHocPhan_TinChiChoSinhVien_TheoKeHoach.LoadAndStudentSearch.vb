' Loads the lookup data for a credit-class registration form, finds a student by code, and builds
' the list of courses that student may register in the chosen registration period. Changing the
' year, semester or specialization refills the period list through FillDot. Choosing a period, or
' entering a student code, runs LoadMonDuocDangKy. That method fetches allowed courses, registered
' classes and timetables, and drops classes outside the student's scope. It then adds retake
' grades, on-schedule flags and registration status to a one-row-per-course table, in that order,
' before binding it. The shared mLoader flag silences cascading change events while lists are
' being refilled.
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraSplashScreen

Partial Public Class lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach
    Inherits System.Windows.Forms.Form

    'Đã đạng ký + Được đăng ký theo đợt

    Private Sub lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the semester and year combos first, because FillDot builds its query from their
        ' text.
        Call Add_Hocky(cmbHocKy)
        Call Add_Namhoc(cmbNamHoc)
        cmbChuyenNganh.SelectedIndex = 0
        ' FillDot returns at once unless mLoader is True, so it is set here before the first call.
        mLoader = True
        Call FillDot()

        'Load danh sách tình chất đăng kyws học phần
        mdtTinChatDangKy = ESSConnect.Connect.SelectTable("SELECT * FROM PLAN_TinhChatDangKy", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

        'Nạp sẵn bảng điểm quy đổi ra hệ số 10 của chương trình đào tạo
        mdtDiemQuyDoi = ESSConnect.Connect.SelectTable("SELECT * FROM dbo.dmDiemQuyDoi ORDER BY ThongTu_QuyChe, Tu_diem DESC", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

        'Danh sách môn tương đương
        mdtMonTuongDuong = ESSConnect.Connect.SelectTable("SELECT ID_mon1 , ID_mon2, ID_mon_tuong_duong1, ID_mon_tuong_duong2 FROM dmMonHocTuongDuong", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        ' The registration-nature table also drives the retake status lookup in
        ' UpdateHocPhanHocLai; all three lookups above are cached for five minutes.
        lueTinhChatDK.DataSource = mdtTinChatDangKy
    End Sub

    Private Sub FillDot()
        ' Works as a re-entry guard: while mLoader is False during the reset below, the combo and
        ' period handlers return early instead of reloading.
        If mLoader = False Then Return
        mLoader = False
        Dim sSQL As String
        'Load đợt theo kỳ
        sSQL = $" SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, " &
              $" CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), " &
              $" ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " &
              $" FROM PLAN_HocKyDangKy_TC a JOIN " &
              $" PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " &
              $" WHERE a.Nam_hoc = '{cmbNamHoc.Text.Replace("'", "''")}' AND a.Hoc_ky = {Val(cmbHocKy.Text)}"

        ' LEFT(Nam_hoc,4) orders by the starting-year text of the academic year, then by semester
        ' and period number.
        sSQL &= " ORDER BY LEFT(a.Nam_hoc,4), a.Hoc_ky, a.Dot"

        Dim dtDot = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        luDot.Properties.DataSource = dtDot
        ' Clearing the period raises luDot_EditValueChanged, which exits because mLoader is still
        ' False, so the grids are cleared directly here.
        luDot.EditValue = Nothing
        grcDanhSachMon.DataSource = Nothing
        grcDanhSach.DataSource = Nothing
        ' Re-enabled only after the reset, so later user choices trigger loads again.
        mLoader = True
    End Sub

    ''' <summary>
    ''' One handler serves the year, semester and specialization combos; each change refills the
    ''' period list.
    ''' </summary>
    Private Sub cmbHocKy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNamHoc.SelectedIndexChanged, cmbHocKy.SelectedIndexChanged, cmbChuyenNganh.SelectedIndexChanged
        If mLoader = False Then Return
        FillDot()
    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        If mLoader = False Then Return
        ' Both grids are cleared before reloading, so a period with no allowed courses leaves them
        ' empty rather than showing the previous result.
        grcDanhSachMon.DataSource = Nothing
        grcDanhSach.DataSource = Nothing
        Call LoadMonDuocDangKy()
    End Sub

    Private Sub LoadMonDuocDangKy()
        ' Loads only when a student has been found, a program id is set and a period is selected;
        ' otherwise the Else branch empties both grids.
        If mID_sv <> "" AndAlso mID_dt > 0 And luDot.EditValue > 0 Then
            Dim objBussines As New ESS.Bussines.PortalDangKyLopTinChi_Bussines()
            objBussines = New ESS.Bussines.PortalDangKyLopTinChi_Bussines(mID_sv, mID_dt, mobjSV.ID_he, mobjSV.ID_khoa, mobjSV.ID_nganh, mobjSV.ID_chuyen_nganh, mobjSV.Khoa_hoc)
            'Lay chuong trinh dao tao
            mdtCTDT = objBussines.ESSChuongTrinhDaotao()

            ' Rows come per class-course (ID_mon_tc), so a course can repeat; the distinct
            ' projection into dtMon collapses them to one row per course.
            Dim dtHPDuocDK = objBussines.DanhSachHocPhanDuocDangKy(CStr(luDot.EditValue)) 'mặc định lấy từ kỳ trước đến kỳ hiện tại
            If dtHPDuocDK.rows.count = 0 Then
                Call Thongbao("Không tìm thấy học phần sinh viên được đăng ký trong đợt này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            'Các học phần được đăng ký
            Dim dtMon As DataTable = dtHPDuocDK.DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "Ten_mon", "So_tin_chi", "Ky_thu", "Hoc_lai", "Diem_chu")

            '-LoadDanh sách đã đăng ký ('+ hiển thị số tiền)
            mdtLopDaDK = objBussines.DanhSachLopDaDangKy(mID_sv, CStr(luDot.EditValue), "") 'tính qua ID_Dot('+ số tín chỉ)


            ' List of ID_mon_tc values shared by the timetable query and DanhSachLopDuocDangKy.
            Dim sIDHocPhan_TCs As String = GetTableList(dtHPDuocDK, "ID_mon_tc")

            'Thời khóa biểu lớp được đăng ký/Đã đăng ký
            mdtTKBLopDuocDK = objBussines.TKBLopDuocDangKy(sIDHocPhan_TCs)

            'Lấy kỳ đăng ký
            Dim dtTKDK As DataTable = ESSConnect.Connect.SelectTable($"SELECT Ky_dang_ky FROM dbo.PLAN_HocKyDangKy_TC WHERE Tu_ngay BETWEEN '{CDate(luDot.GetSelectedDataRow("Tu_ngay")).ToString("yyyy-MM-dd")}' AND '{CDate(luDot.GetSelectedDataRow("Den_ngay")).ToString("yyyy-MM-dd")}' OR Den_ngay BETWEEN '{CDate(luDot.GetSelectedDataRow("Tu_ngay")).ToString("yyyy-MM-dd")}' AND '{CDate(luDot.GetSelectedDataRow("Den_ngay")).ToString("yyyy-MM-dd")}'", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The query above keeps registration periods whose start or end date falls inside the
            ' selected period's date range; their Ky_dang_ky values scope the student's existing
            ' timetable.
            Dim sTKDK = GetTableList(dtTKDK, "Ky_dang_ky")
            mdtTKBLopDaDK = objBussines.TKBLopDaDangKy(mID_sv, sTKDK, "")   'Thời khóa biểu của sinh viên trên portal


            '-Danh sách lớp được đăng ký
            mdtLopDuocDK = DanhSachLopDuocDangKy(sIDHocPhan_TCs)

            ' The scope filter applies only when the class list carries ID_lops and the scope
            ' checkbox is ticked.
            If mdtLopDuocDK.Columns.Contains("ID_lops") Then 'Lọc ra các lớp được phép đăng ký
                If chkHienThiDungPhamVi.Checked Then
                    ' Walks backwards so RemoveAt does not shift rows not yet visited.
                    For i = mdtLopDuocDK.Rows.Count - 1 To 0 Step -1
                        Dim row = mdtLopDuocDK.Rows(i)
                        If String.IsNullOrEmpty(row("ID_lops").ToString) Or row("ID_lops").ToString = "0" Then 'mở lớp đại trà
                            Continue For
                        Else
                            ' ID_lops is a comma list of class ids: "12,15" keeps the row for a
                            ' student whose mID_lop is 15 and removes it for mID_lop 7. Empty or
                            ' "0" marks an open class, which is kept.
                            If row("ID_lops").ToString.Split(",").Contains(CStr(mID_lop)) = False Then 'chặn lớp mở với phạm vi
                                mdtLopDuocDK.Rows.RemoveAt(i)
                            Else
                                'Mở lớp thỏa mãn phạm vi


                            End If

                        End If

                    Next
                End If
            End If

            ' Passes the filtered class list, both timetables and the registered list; the
            ' skip-overlap checkbox is forwarded as the last argument.
            Call UpDateThoiGian(mdtLopDuocDK, mdtTKBLopDuocDK, mdtTKBLopDaDK, mdtLopDaDK, chkBoQuaCheckTrung.Checked)


            ' Each update adds new columns to dtMon, which is rebuilt on every load, so the adds
            ' do not collide. UpdateMonDaDangKy runs last so the Hoc_lai of an actual registration
            ' overrides the one derived from grades.
            Call UpdateHocPhanHocLai(mdtDiem, dtMon)
            Call UpdateMonDungKy(dtMon)
            Dim So_tin_chi_da_dk As Double = 0
            Call UpdateMonDaDangKy(dtMon, mdtLopDaDK, So_tin_chi_da_dk)

            dtMon.DefaultView.Sort = "Ky_hieu,Ten_mon"
            ' Binds a sorted copy, not dtMon itself.
            grcDanhSachMon.DataSource = dtMon.DefaultView.ToTable

            ' Registered courses of 3 and 2 credits give the caption "Tổng số tín chỉ ĐK: 5". The
            ' checkbox handler is then called directly to reapply its hiding to the new data.
            grvDanhSachMon.ViewCaption = "Tổng số tín chỉ ĐK: " & So_tin_chi_da_dk

            'an các lớp đã đạt môn
            Call chkAnMonCoDiemTichLuy_CheckedChanged(Nothing, Nothing)

        Else
            grcDanhSachMon.DataSource = Nothing
            grcDanhSach.DataSource = Nothing
        End If
    End Sub

#Region "Tìm sinh viên"

    Private Sub txtMa_sv_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMa_sv.KeyDown
        Try
            ' Enter or Tab triggers the lookup; the grids are cleared even when the code box is
            ' empty.
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                grcDanhSachMon.DataSource = Nothing
                grcDanhSach.DataSource = Nothing
                If txtMa_sv.Text <> "" Then
                    ' The wait form is closed both on success and in Finally, so it also closes
                    ' when the lookup fails or throws.
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormCaption("Đang nạp dữ liệu ....")
                    Dim objBLL As New ESS.Bussines.HoSo_BLL()
                    mID_sv = objBLL.GetID_SV(txtMa_sv.Text)

                    If mID_sv <> "" Then
                        'Thông tin sinh viên

                        mobjSV = New ESS.Bussines.ThongTinSinhVien_BLL(mID_sv, False).ThongTinSinhVien
                        lblHo_ten.Text = "Họ tên: " & mobjSV.Ho_ten & " |   C.Ngành: " & mobjSV.Chuyen_nganh & " |   Lớp: " & mobjSV.Ten_lop & "|   Trạng thái: " & mobjSV.Trang_thai_hoc
                        ' Index 1 of the specialization combo selects the student's second program
                        ' (ID_dt2); any other index uses the main one.
                        If cmbChuyenNganh.SelectedIndex = 1 Then
                            mID_dt = mobjSV.ID_dt2
                        Else
                            mID_dt = mobjSV.ID_dt
                        End If
                        ' mID_lop is what the scope filter in LoadMonDuocDangKy matches against
                        ' ID_lops.
                        mID_lop = mobjSV.ID_lop

                        'Thông tin điểm
                        Dim objBDBLL As New ESS.Bussines.BangDiemCaNhan_Bussines("P1", mID_sv, mID_dt, 0, "", True)
                        ' mdtDiem is the transcript later matched against the allowed courses in
                        ' UpdateHocPhanHocLai.
                        mdtDiem = objBDBLL.BangDiem
                        lblHo_ten.Text &= " |   TBCTL: " & objBDBLL.TBC_tich_luy

                        'Cần lấy xếp loại học lực này để tìm được số tín chỉ đăng ký tối đa
                        mID_xep_hang_hoc_luc = objBDBLL.ID_xep_hang_hoc_luc
                        SplashScreenManager.Default.SetWaitFormCaption("Kiểm tra dữ liệu đăng ký ...")
                        ' Courses load immediately only if a period is already chosen; otherwise
                        ' picking a period later triggers the load.
                        If luDot.EditValue > 0 Then
                            Call LoadMonDuocDangKy()
                        End If
                        SplashScreenManager.CloseForm(False)



                    Else
                        Thongbao("Bạn chưa chọn kỳ hoặc Sinh viên bạn nhập không tồn tại hoặc đã ngừng học/Bảo lưu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception is shown as a message, and Finally still closes the wait form.
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    'Cập nhật trạng thái học lại vào môn được đăng ký đk
    Private Sub UpdateHocPhanHocLai(dtDiem As DataTable, dtHPDuocDK As DataTable)
        Try
            ' TBCMH receives the course average copied from a matching grade row.
            dtHPDuocDK.Columns.Add("TBCMH", GetType(Double))
            For i As Integer = 0 To dtDiem.Rows.Count - 1
                Dim Lst_mon_tuong_duong1 As List(Of Integer) = New List(Of Integer)
                Dim Lst_mon_tuong_duong2 As List(Of Integer) = New List(Of Integer)
                ' Collects the equivalent subject ids from every equivalence row where the graded
                ' subject is ID_mon1 or ID_mon2; ids that are not positive are skipped.
                Dim row_mon_tuong_duongs() As DataRow = mdtMonTuongDuong.Select($"ID_mon1 = {dtDiem.Rows(i)("ID_mon")} OR ID_mon2 = {dtDiem.Rows(i)("ID_mon")}")

                For j As Integer = 0 To row_mon_tuong_duongs.Length - 1
                    If row_mon_tuong_duongs(j)("ID_mon_tuong_duong1") > 0 Then
                        Lst_mon_tuong_duong1.Add(row_mon_tuong_duongs(j)("ID_mon_tuong_duong1"))
                    End If
                    If row_mon_tuong_duongs(j)("ID_mon_tuong_duong2") > 0 Then
                        Lst_mon_tuong_duong2.Add(row_mon_tuong_duongs(j)("ID_mon_tuong_duong2"))
                    End If
                Next
                For j = dtHPDuocDK.Rows.Count - 1 To 0 Step -1
                    'Chuyển điểm học lại cho môn
                    If dtDiem.Rows(i)("ID_mon") = dtHPDuocDK.Rows(j)("ID_mon") Or Lst_mon_tuong_duong1.Contains(CInt(dtHPDuocDK.Rows(j)("ID_mon"))) Or Lst_mon_tuong_duong2.Contains(CInt(dtHPDuocDK.Rows(j)("ID_mon"))) Then
                        Dim Diem_chu As String = dtDiem.Rows(i)("Diem_chu").ToString
                        ' An empty letter grade leaves the course's Diem_chu and TBCMH unchanged.
                        If Not Diem_chu = "" Then
                            dtHPDuocDK.Rows(j)("Diem_chu") = Diem_chu

                            dtHPDuocDK.Rows(j)("TBCMH") = dtDiem.Rows(i)("TBCMH")
                        End If
                        'Nạp trạng thái học lại
                        For Each row_TinhChatDangKy As DataRow In mdtTinChatDangKy.Rows
                            ' Hoc_lai takes the ID of the first registration nature whose comma
                            ' list Diem_chus contains the letter grade.
                            If row_TinhChatDangKy("Diem_chus").ToString.Split(",").Contains(Diem_chu) Then
                                dtHPDuocDK.Rows(j)("Hoc_lai") = row_TinhChatDangKy("ID")
                                Exit For
                            End If
                        Next
                    End If
                Next
            Next
            ' Courses that got no status from the grade pass default to 0.
            For j = dtHPDuocDK.Rows.Count - 1 To 0 Step -1
                'Xét trạng thái học lại cho môn
                If dtHPDuocDK.Rows(j)("Hoc_lai") = "" Then
                    dtHPDuocDK.Rows(j)("Hoc_lai") = 0

                End If
            Next
        Catch ex As Exception
            ' Errors are reported and swallowed, so LoadMonDuocDangKy goes on with the next
            ' update.
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub UpdateMonDungKy(dtHPDuocDK As DataTable)
        'Update môm dúng kỳ
        Try
            dtHPDuocDK.Columns.Add("isMon_dung_tien_do", GetType(Boolean))
            For j As Integer = dtHPDuocDK.Rows.Count - 1 To 0 Step -1
                ' A course is on schedule when its Ky_thu equals the semester index that Ky2to10
                ' computes from the chosen semester, the year and the student's cohort.
                If dtHPDuocDK.Rows(j)("Ky_thu") = Ky2to10(CByte(CInt(cmbHocKy.Text)), cmbNamHoc.Text, mobjSV.Nien_khoa) Then
                    dtHPDuocDK.Rows(j)("isMon_dung_tien_do") = True
                Else
                    dtHPDuocDK.Rows(j)("isMon_dung_tien_do") = False
                End If
            Next
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub UpdateMonDaDangKy(dtHPDuocDK As DataTable, dtLopDaDK As DataTable, ByRef So_tin_chi_da_dk As Double)
        'Update môn đã đăng ký
        Try
            dtHPDuocDK.Columns.Add("ID_lop_tc_dk", GetType(Integer))
            dtHPDuocDK.Columns.Add("isDa_dang_ky", GetType(Boolean))
            For j As Integer = dtHPDuocDK.Rows.Count - 1 To 0 Step -1
                ' Only registrations that are neither cancelled nor withdrawn count. If several
                ' exist for one course, the first row supplies the class id and Hoc_lai.
                Dim dr_lop_Da_DK() As DataRow = dtLopDaDK.Select($"ID_mon = {dtHPDuocDK.Rows(j)("ID_mon")} AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0")
                If dr_lop_Da_DK.Length > 0 Then
                    dtHPDuocDK.Rows(j)("ID_lop_tc_dk") = dr_lop_Da_DK(0)("ID_lop_tc")
                    dtHPDuocDK.Rows(j)("isDa_dang_ky") = True
                    dtHPDuocDK.Rows(j)("Hoc_lai") = dr_lop_Da_DK(0)("Hoc_lai")
                    ' Credits accumulate into the ByRef total, which the caller shows in the
                    ' course grid caption.
                    So_tin_chi_da_dk += dtHPDuocDK.Rows(j)("So_tin_chi")
                Else
                    dtHPDuocDK.Rows(j)("isDa_dang_ky") = False
                End If
            Next
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

#End Region

End Class
