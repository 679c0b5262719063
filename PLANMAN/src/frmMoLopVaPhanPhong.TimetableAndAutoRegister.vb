' Event handlers on the class-opening form that act on the credit classes ticked in bgrvDanhSach.
' Most handlers take the rows from GetChonGirdView, turn them into an ID_lop_tc list with
' GetTableList and splice that list into SQL IN clauses, so the list must be comma-separated
' numeric IDs. Two handlers write data: one fills the lecturer of a class from its schedule, and
' one auto-registers students into classes. The others build a printed timetable, open review
' forms or export Excel lists. Long loops show waitForm, and their Finally blocks close it again
' if an exception is thrown.
Imports ESSConnect
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints one timetable row per ticked credit class. It merges all schedule events of a class
    ''' into single lecturer, room, day and date cells.
    ''' </summary>
    Private Sub btnThoiKhoaBieuLopTinChi_Click(sender As Object, e As EventArgs) Handles btnThoiKhoaBieuLopTinChi.Click
        Try

            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count = 0 Then
                Thongbao("Bạn chưa tích chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim listLop As String = GetTableList(dtChon, "ID_lop_tc")
            ' The LEFT JOINs keep classes that have no events yet, with NULL schedule fields. Thu
            ' is 0-based from Monday and Tiet is 0-based. For example, Thu=0, Tiet=0, So_tiet=3
            ' gives "Thứ 2(T1-3)", and Thu=6 gives "Chủ nhật(T…)". Thu=-1 marks an unscheduled
            ' event and shows an empty string. Style 103 formats the dates as dd/mm/yyyy.
            Dim dt As DataTable = Connect.SelectTable("SELECT c.ID_mon, c.Ky_hieu, c.Ten_mon, b.So_tin_chi, a.ID_lop_tc, a.Ten_lop_hp, e.Ho_ten, f.So_phong, 
CASE d.Thu 
    WHEN -1 THEN ''  
    WHEN 6 THEN CONCAT(N'Chủ nhật', '(T',d.Tiet +1, '-',d.Tiet + d.So_tiet,')')  
    ELSE CONCAT(N'Thứ ', d.Thu +2, '(T',d.Tiet +1, '-',d.Tiet + d.So_tiet,')') 
END AS Thu, d.Tiet, d.So_tiet, 
CONCAT(CONVERT(NVARCHAR(10),d.Tu_ngay,103), ' - ',  CONVERT(NVARCHAR(10),d.Den_ngay,103)) AS Ngay 
FROM dbo.PLAN_LopTinChi_TC a JOIN  
dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN  
dbo.dmMonHoc c ON c.ID_mon = b.ID_mon LEFT JOIN  
dbo.PLAN_SukiensTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc LEFT JOIN  
dbo.PLAN_GiaoVien e ON d.ID_cb = e.ID_cb LEFT JOIN  
dbo.dmPhongHoc f ON d.ID_phong = f.ID_phong 
WHERE a.ID_lop_tc IN (" + listLop + ") 
ORDER BY c.Ten_mon, a.Ten_lop_hp, d.Tu_ngay, d.Thu", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Taking distinct values over these four columns gives one row per class. Ten_mon and
            ' So_tin_chi come through the single ID_mon_tc of the class, so the extra events of a
            ' class do not add rows.
            Dim dtGroup As DataTable = dt.DefaultView.ToTable(True, "Ten_mon", "ID_lop_tc", "Ten_lop_hp", "So_tin_chi")
            dtGroup.Columns.Add("Ho_ten_gvs")
            dtGroup.Columns.Add("So_phongs")
            dtGroup.Columns.Add("Thus")
            dtGroup.Columns.Add("Ngays")
            For Each row As DataRow In dtGroup.Rows
                ' ID_lop_tc is numeric, so it is concatenated into the filter without quotes.
                ' rowSubs holds every event row of this class from the query above.
                Dim rowSubs As DataRow() = dt.Select("ID_lop_tc = " & row("ID_lop_tc"))
                If rowSubs.Length > 0 Then
                    row("Ho_ten_gvs") = GetRowListNewLine(rowSubs, "Ho_ten")
                    row("So_phongs") = GetRowListNewLine(rowSubs, "So_phong")
                    row("Thus") = GetRowListNewLine(rowSubs, "Thu")
                    row("Ngays") = GetRowListNewLine(rowSubs, "Ngay")
                End If
            Next
            ' The document number line depends on the school code. Any code not listed leaves it
            ' empty.
            Dim so As String = ""
            Select Case gMa_truong
                Case "BELTAREX"
                    so = "Số:            /TKB-XYZ"
                Case "HNMU"
                    so = "Số:            /TB-ABC"
            End Select
            Dim rpt As New rptThoiKhoaBieuTheoLopTinChi_ThuDo(dtGroup, "LỊCH GIẢNG DẠY HỌC KỲ " + cmbHocKy.Text + " NĂM HỌC " + cmbNamHoc.Text, so)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For each ticked class, copies a lecturer from its schedule into PLAN_LopTinChi_TC.ID_cb.
    ''' Each class is updated by its own statement, so an exception stops the loop but keeps the
    ''' classes already done.
    ''' </summary>
    Private Sub btnQuetUpdateGiaoVienGiangDayTheoLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnQuetUpdateGiaoVienGiangDayTheoLich.ItemClick
        Try
            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                For i = 0 To dtChon.Rows.Count - 1
                    SplashScreenManager.SetWaitFormDescription("Tiến trình: " & i + 1 & " / " & dtChon.Rows.Count)
                    Dim row As DataRow = dtChon.Rows(i)

                    ' Only events with a real day, period and week range and a non-null ID_cb are
                    ' used, and the one with the lowest Tu_tuan wins. The IF EXISTS guard leaves
                    ' ID_cb unchanged when no such event exists, instead of setting it to NULL.
                    Connect.Execute(" IF EXISTS(SELECT TOP 1 ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & row("ID_lop_tc") & " AND Thu > -1 AND Tiet > -1 AND Tu_tuan > 0 AND Den_tuan > 0 AND ID_cb IS NOT NULL ORDER BY Tu_tuan ASC) " &
                                    " BEGIN " &
                                    "     UPDATE PLAN_LopTinChi_TC SET ID_cb = (SELECT TOP 1 ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & row("ID_lop_tc") & " AND Thu > -1 AND Tiet > -1 AND Tu_tuan > 0 AND Den_tuan > 0 AND ID_cb IS NOT NULL ORDER BY Tu_tuan ASC) WHERE ID_lop_tc = " & row("ID_lop_tc") &
                                    " END")

                Next
                SplashScreenManager.CloseForm(False)
                ' The grid is not refreshed here, so the user must reload to see the new
                ' lecturers.
                Thongbao("Hoàn thành, hãy tải lại dữ liệu để kiểm tra sự thay đổi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' 70103 is the same event code the auto-registration writes with SaveLog, so this log view
    ''' covers those runs.
    ''' </summary>
    Private Sub mnTraLog_Click(sender As Object, e As EventArgs) Handles mnTraLog.Click
        Try
            Dim frm As New lorlaVia_TraLog(70103)
            frm.Show()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Auto-registers the students of each class's administrative classes (ID_lops) into that
    ''' credit class. Each student who is skipped or fails gets a row in dtFail with the reason, and
    ''' these rows are exported to Excel at the end.
    ''' </summary>
    Private Sub btnDangKyTuDongChoSinhVien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDangKyTuDongChoSinhVien.ItemClick
        Try
            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                Dim dtFail As New DataTable
                dtFail.Columns.Add("Ten_lop_tc")
                dtFail.Columns.Add("Ma_sv")
                dtFail.Columns.Add("Ho_ten")
                dtFail.Columns.Add("Ten_lop")
                dtFail.Columns.Add("Trang_thai")

                For i = 0 To dtChon.Rows.Count - 1
                    Dim row As DataRow = dtChon.Rows(i)
                    ' ToString also turns DBNull into an empty string, so both a NULL and an empty
                    ' ID_lops count as a class without scope.
                    If row("ID_lops").ToString <> "" Then
                        ' ID_lops is spliced into IN, so it must be a comma-separated list of
                        ' ID_lop values. Each student row carries a status code (ID_tt) and its
                        ' label.
                        Dim dt As DataTable = Connect.SelectTable(String.Format("SELECT a.ID_sv, a.Ma_sv, a.Ho_ten, c.Ten_lop, d.ID_tt, d.Trang_thai 
FROM dbo.STU_HoSoSinhVien a JOIN 
STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN 
STU_Lop c ON c.ID_lop = b.ID_lop JOIN 
dbo.dmTrangThaiHoc d ON d.ID_tt = b.Trang_thai 
WHERE c.ID_lop IN ({0})", row("ID_lops")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        For j = 0 To dt.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription(String.Format("Lớp: {0}/{1} - Sinh viên: {2}/{3}", {i + 1, dtChon.Rows.Count, j + 1, dt.Rows.Count}))
                            Dim rowSV As DataRow = dt.Rows(j)
                            ' This Try covers the status and debt checks for one student. Any
                            ' exception is recorded against that student, and the loop moves on to
                            ' the next student.
                            Try
                                ' Only status 0 may be registered. Any other status is recorded
                                ' with its label from dmTrangThaiHoc.
                                If rowSV("ID_tt") = 0 Then
                                    ' A False result means the student's debt is over the allowed
                                    ' limit, and they are recorded as such.
                                    If mdlCommon.CheckCongNoTaiChinhSinhVien(rowSV("ID_sv").ToString, 0, "") Then
                                        Try
                                            ' Trang_thai = 0 is checked again inside the database.
                                            ' NOT EXISTS skips a student who is already in this
                                            ' credit class, so running it again adds no
                                            ' duplicates. Duyet = 1 inserts the registration as
                                            ' approved. ID_sv is quoted with its single quotes
                                            ' doubled.
                                            Connect.Execute(" INSERT INTO STU_DanhSachLopTinChi(ID_lop_tc, ID_sv, Duyet) 
 SELECT " & row("ID_lop_tc") & " AS ID_lop_tc, ds.ID_sv, 1 FROM STU_DANHSACH ds WHERE ds.ID_sv = '" & rowSV("ID_sv").ToString.Replace("'", "''") & "' AND Trang_thai = 0 AND " & vbCrLf & " NOT EXISTS " & vbCrLf & " (SELECT a.ID_sv FROM STU_DanhSachLopTinChi a JOIN STU_DanhSach b ON b.ID_sv = a.ID_sv WHERE b.ID_sv = ds.ID_sv AND a.ID_lop_tc = " & row("ID_lop_tc") & " AND b.ID_lop IN (" & row("ID_lops") & "))")

                                            ' Runs after the insert for each student who passes
                                            ' both checks. If either the insert or this call
                                            ' throws, the inner Catch records the full exception
                                            ' text.
                                            mdlCommon.SaveLogDangKyAndUpdateDonGia(rowSV("ID_sv"), row("ID_lop_tc"), True)

                                        Catch ex As Exception
                                            Dim rowNewFail As DataRow = dtFail.NewRow
                                            rowNewFail("Ten_lop_tc") = row("Ten_lop_tc")
                                            rowNewFail("Ma_sv") = rowSV("Ma_sv")
                                            rowNewFail("Ho_ten") = rowSV("Ho_ten")
                                            rowNewFail("Ten_lop") = rowSV("Ten_lop")
                                            rowNewFail("Trang_thai") = ex.ToString

                                            dtFail.Rows.Add(rowNewFail)
                                        End Try
                                    Else
                                        Dim rowNewFail As DataRow = dtFail.NewRow
                                        rowNewFail("Ten_lop_tc") = row("Ten_lop_tc")
                                        rowNewFail("Ma_sv") = rowSV("Ma_sv")
                                        rowNewFail("Ho_ten") = rowSV("Ho_ten")
                                        rowNewFail("Ten_lop") = rowSV("Ten_lop")
                                        rowNewFail("Trang_thai") = "Công nợ vượt ngưỡng được đăng ký"

                                        dtFail.Rows.Add(rowNewFail)
                                    End If
                                Else
                                    Dim rowNewFail As DataRow = dtFail.NewRow
                                    rowNewFail("Ten_lop_tc") = row("Ten_lop_tc")
                                    rowNewFail("Ma_sv") = rowSV("Ma_sv")
                                    rowNewFail("Ho_ten") = rowSV("Ho_ten")
                                    rowNewFail("Ten_lop") = rowSV("Ten_lop")
                                    rowNewFail("Trang_thai") = String.Format("Sinh viên trạng thái {0}", rowSV("Trang_thai"))

                                    dtFail.Rows.Add(rowNewFail)
                                End If
                            Catch ex As Exception
                                Dim rowNewFail As DataRow = dtFail.NewRow
                                rowNewFail("Ten_lop_tc") = row("Ten_lop_tc")
                                rowNewFail("Ma_sv") = rowSV("Ma_sv")
                                rowNewFail("Ho_ten") = rowSV("Ho_ten")
                                rowNewFail("Ten_lop") = rowSV("Ten_lop")
                                rowNewFail("Trang_thai") = ex.ToString

                                dtFail.Rows.Add(rowNewFail)
                            End Try

                        Next
                        ' One log entry per class is written after all its students are processed,
                        ' whether or not some of them failed.
                        SaveLog(70103, LoaiSuKien.Sua, gobjUser.UserName + " chạy tự động đăng ký sinh viên  vào lớp " & row("Ten_lop_tc") & " ID_lop_tc: " & row("ID_lop_tc"))
                    Else
                        ' A class without scope is skipped as a whole and gets a single
                        ' placeholder row.
                        Dim rowNewFail As DataRow = dtFail.NewRow
                        rowNewFail("Ten_lop_tc") = row("Ten_lop_tc")
                        rowNewFail("Ma_sv") = "None"
                        rowNewFail("Ho_ten") = "None"
                        rowNewFail("Ten_lop") = "None"
                        rowNewFail("Trang_thai") = "Lớp tín chỉ không có phạm vi"

                        dtFail.Rows.Add(rowNewFail)
                    End If
                Next
                SplashScreenManager.CloseForm(False)

                ' An empty dtFail means every student of every ticked class passed, so no file is
                ' written.
                If dtFail.Rows.Count = 0 Then
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Có đăng ký thất bại, nhấn Ok để lưu kết quả ./.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ExportDataTableToExcel(dtFail)
                End If

            Else
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
    ''' <summary>
    ''' Lists registrations in the ticked classes whose student's administrative class is not among
    ''' the class's ID_lops. Classes with an empty ID_lops are left out, so they never report
    ''' anyone.
    ''' </summary>
    Private Sub btnQuetDanhSachDangKyNgoaiPhamVi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnQuetDanhSachDangKyNgoaiPhamVi.ItemClick
        Try
            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                Dim listLop As String = GetTableList(dtChon, "ID_lop_tc")
                ' dbo.SplitString breaks the comma list in ID_lops into rows for the NOT IN test.
                ' Chon starts as a false BIT, giving the review form a tick column. Pham_vi shows
                ' the scope names from dbo.getListTenLopHC.
                Dim sql As String = "SELECT CONVERT(BIT,0) AS Chon, a.ID_sv, e.ID_lop_tc, e.ID_lops, b.ID_lop, g.Ky_hieu, g.Ten_mon, f.So_tin_chi, e.Ten_lop_hp, dbo.getListTenLopHC(e.ID_lop_tc) AS Pham_vi, c.Ma_sv, c.Ho_ten, c.Ngay_sinh, d.Ten_lop FROM STU_DanhSachLopTinChi a JOIN STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN STU_HoSoSinhVien c ON c.ID_sv = b.ID_sv JOIN STU_Lop d ON d.ID_lop = b.ID_lop JOIN PLAN_LopTinChi_TC e ON e.ID_lop_tc = a.ID_lop_tc JOIN PLAN_MonTinChi_TC f ON f.ID_mon_tc = e.ID_mon_tc JOIN dmMonHoc g ON g.ID_mon = f.ID_mon WHERE e.ID_lops <> '' AND e.ID_lop_tc IN (" + listLop + ") AND b.ID_lop NOT IN (SELECT ID_ FROM dbo.SplitString(e.ID_lops,',')) ORDER BY g.ID_mon, e.ID_lop_tc, c.Ma_sv"
                Dim dt As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                SplashScreenManager.CloseForm(False)
                ' The wait form is closed before the modal dialog opens, so the two do not
                ' overlap.
                Dim frm As New lorlaVia_DanhSachDangKyNgoaiPhamVi(dt)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
            Else
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the schedule scan results stored in Plan_QuetLichSinhVien for the ticked classes. The
    ''' form is opened without blocking.
    ''' </summary>
    Private Sub btnXemDanhSachSinhVienDuBaoTrung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXemDanhSachSinhVienDuBaoTrung.ItemClick
        Try
            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count = 0 Then
                Thongbao("Bạn chưa chọn lớp nào!! Vui lòng thử lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim listLop As String = GetTableList(dtChon, "ID_lop_tc")
            ' Inner joins limit the result to scanned students who still have a row in
            ' STU_DanhSachLopTinChi for that class and who belong to an administrative class.
            ' Hoc_lai is converted to Bit so it can show as a check value.
            Dim sql As String = "SELECT a.ID_sv, a.ID_lop_tc, e.Ma_sv, e.Ho_ten, e.Ngay_sinh, h.Ten_lop, d.Ky_hieu, d.Ten_mon, c.So_tin_chi, b.Ten_lop_hp, f.Duyet, f.Huy_dang_ky, CONVERT(Bit,f.Hoc_lai) AS Hoc_lai, f.Chuyen_nganh2,a.Ngay_quet, a.Ket_qua FROM Plan_QuetLichSinhVien a JOIN PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN dmMonHoc d ON d.ID_mon = c.ID_mon JOIN STU_HoSoSinhVien e ON e.ID_sv = a.ID_sv JOIN STU_DanhSachLopTinChi f ON a.ID_sv = f.ID_sv AND a.ID_lop_tc = f.ID_lop_tc JOIN STU_DanhSach g ON e.ID_sv = g.ID_sv JOIN STU_Lop h ON g.ID_lop = h.ID_lop WHERE a.ID_lop_tc IN (" + listLop + ") ORDER BY h.Ten_lop, e.Ma_sv"
            Dim dt As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim frm As New lorlaVia_DanhSachSinhVienDuBaoTrung(dt)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.Show()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the focused row rather than the ticked rows. The Integer assignments throw when ID_mon
    ''' or ID_lop_tc is DBNull, and the Catch reports that.
    ''' </summary>
    Private Sub btnTaoLopTinChiMonCon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnTaoLopTinChiMonCon.ItemClick
        Try
            Dim rowSelect As DataRow = bgrvDanhSach.GetFocusedDataRow
            If IsNothing(rowSelect) Then Exit Sub
            Dim ID_mon As Integer = rowSelect("ID_mon")
            Dim ID_lop_tc As Integer = rowSelect("ID_lop_tc")
            Dim frm As New lorlaVia_TaoLopTinChiMonCon(ID_mon, ID_lop_tc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The dialog signals a change through Tag. A Tag left as Nothing converts to False, so
            ' the grid is reloaded only when the dialog set it to True.
            If frm.Tag Then
                btnReload_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Ignores the grid selection and covers the whole registration term in mKy_dang_ky. It lists
    ''' students of cancelled classes who have a receipt detail for the same subject offering
    ''' (ID_mon_tc).
    ''' </summary>
    Private Sub btnXuatExcelDanhSachHuyLopDaNopTien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatExcelDanhSachHuyLopDaNopTien.ItemClick
        Try
            Dim dt As DataTable = Connect.SelectTable("SELECT a.Ten_lop_hp, d.Ky_hieu, d.Ten_mon, b.So_tin_chi, e.Ma_sv, e.Ho_ten FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN STU_DanhSachLopTinChi c ON a.ID_lop_tc = c.ID_lop_tc JOIN dmMonHoc d ON d.ID_mon = b.ID_mon JOIN STU_HoSoSinhVien e ON e.ID_sv = c.ID_sv WHERE b.Ky_dang_ky = " & mKy_dang_ky & " AND a.Huy_lop = 1 AND EXISTS ( " & _
    "    SELECT * FROM ACC_BienLaiThu blt JOIN " & _
    "    ACC_BienLaiThuChiTiet bltct ON bltct.ID_bien_lai = blt.ID_bien_lai " & _
    "    WHERE blt.ID_sv = c.ID_sv AND bltct.ID_mon_tc = b.ID_mon_tc ) ORDER BY a.ID_lop_tc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ExportDataTableToExcel(dt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same receipt test as the cancelled-class export, but for classes with isHien_thi_tren_cong =
    ''' 0 instead of cancelled ones.
    ''' </summary>
    Private Sub btnXuatDanhSachNopTienLopChuaHienThiTrenCong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatDanhSachNopTienLopChuaHienThiTrenCong.ItemClick
        Try
            Dim dt As DataTable = Connect.SelectTable("SELECT a.Ten_lop_hp, d.Ky_hieu, d.Ten_mon, b.So_tin_chi, e.Ma_sv, e.Ho_ten FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN STU_DanhSachLopTinChi c ON a.ID_lop_tc = c.ID_lop_tc JOIN dmMonHoc d ON d.ID_mon = b.ID_mon JOIN STU_HoSoSinhVien e ON e.ID_sv = c.ID_sv WHERE b.Ky_dang_ky = " & mKy_dang_ky & " AND a.isHien_thi_tren_cong = 0 AND EXISTS ( " &
    "    SELECT * FROM ACC_BienLaiThu blt JOIN " &
    "    ACC_BienLaiThuChiTiet bltct ON bltct.ID_bien_lai = blt.ID_bien_lai " &
    "    WHERE blt.ID_sv = c.ID_sv AND bltct.ID_mon_tc = b.ID_mon_tc ) ORDER BY a.ID_lop_tc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ExportDataTableToExcel(dt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
