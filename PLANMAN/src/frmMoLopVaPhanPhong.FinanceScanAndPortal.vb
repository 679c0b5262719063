' Toolbar handlers that act on the credit classes ticked in bgrvDanhSach: fixing fee receipt lines
' so they point at a class's subject record, copying lecture and practice hours from the subject
' plan, switching the portal visibility flags, and exporting attendance sheets into one Excel
' workbook. Each handler first narrows the grid data to the ticked rows, then loops over them and
' sends one SQL statement at a time through Connect.SelectTable and Connect.Execute. Long loops
' show a DevExpress wait form whose caption and description report progress, and the Finally
' blocks close it. The three visibility handlers refuse to run while GetLockKyDangKy reports
' mKy_dang_ky as locked, and they reload the grid afterwards through btnReload_Click.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports Spire.Xls

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each ticked class, finds its students whose receipt lines are not filed under the
    ''' class's own ID_mon_tc. Any of their lines filed under a sibling record (same ID_mon,
    ''' So_tin_chi and Ky_dang_ky) are moved over to it. Lines already filed under the right record
    ''' are never touched.
    ''' </summary>
    Private Sub btnQuetTaiChinh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetTaiChinh.ItemClick
        Try
            ' ToTable gives a separate copy, so removing the unticked rows below leaves the grid's
            ' own data unchanged.
            Dim table As DataTable = DirectCast(Me.bgrvDanhSach.DataSource, DataView).ToTable

            ' Walks backwards so a removal only shifts rows already visited: with five rows,
            ' removing row 2 moves rows 3 and 4 down, but the loop goes on to row 1, which has not
            ' moved.
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                If Not table.Rows(i)("Chon") Then
                    table.Rows.Remove(table.Rows(i))
                End If
            Next

            If table.Rows.Count > 0 Then
                ' Only three fixed account names may run the scan. The user name is lower-cased
                ' before the check, so the stored name's casing does not matter.
                If "user01,admin,admin02".Split(",").Contains(gobjUser.UserName.ToLower) Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    For i As Integer = 0 To table.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormCaption("Lớp: " & i + 1 & " / " & table.Rows.Count)
                        Dim temp5 = table.Rows(i)("ID_lop_tc")
                        Dim table5 As DataTable
                        ' Joins the class to its subject record. Unless exactly one row comes
                        ' back, the class is skipped with no message and no log entry.
                        table5 = Connect.SelectTable(" SELECT b.* FROM PLAN_LopTinChi_TC a JOIN " &
                                                         " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc  WHERE a.ID_lop_tc = " & temp5, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        If table5.Rows.Count = 1 Then
                            ' Each value is read through ToString and converted implicitly to
                            ' Integer, so a non-numeric value throws and ends the whole scan in
                            ' the Catch below.
                            Dim ID_mon_tc As Integer = table5.Rows(0)("ID_mon_tc").ToString
                            Dim Ky_dang_ky As Integer = table5.Rows(0)("Ky_dang_ky").ToString
                            Dim ID_mon As Integer = table5.Rows(0)("ID_mon").ToString
                            Dim So_tin_chi As Integer = table5.Rows(0)("So_tin_chi").ToString
                            Dim tableSv As DataTable = Connect.SelectTable("SELECT ID_sv, Hoc_phi_theo_hoc_phan FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & temp5, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                            For j As Integer = 0 To tableSv.Rows.Count - 1
                                SplashScreenManager.Default.SetWaitFormDescription("Sinh viên: " & j + 1 & " / " & tableSv.Rows.Count)
                                Dim ID_sv As String = tableSv.Rows(j)("ID_sv")
                                ' Looks for receipt detail lines of this student that are already
                                ' filed under the class's ID_mon_tc. The b.ID_mon_tc > 0 condition
                                ' leaves out lines not tied to any subject record.
                                Dim table2 As DataTable = Connect.SelectTable(" SELECT a.*, b.ID_mon_tc, b.So_tien " &
                                                                        " FROM ACC_BienLaiThu a JOIN " &
                                                                        " ACC_BienLaiThuChiTiet b ON b.ID_bien_lai = a.ID_bien_lai AND b.ID_mon_tc > 0 " &
                                                                        " AND a.ID_sv = " & ID_sv & " AND b.ID_mon_tc = " & ID_mon_tc, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                                ' Only students with no such line go on to the sibling search, so
                                ' running the scan twice changes nothing the second time.
                                If table2.Rows.Count = 0 Then
                                    'Nếu không thu được theo ID_mon_tc
                                    'Tìm xem có bản ghi nào cùng môn, cùng số tín chỉ trong kỳ không
                                    Dim table3 = Connect.SelectTable("SELECT * FROM PLAN_MonTinChi_TC" &
                                                                         " WHERE ID_mon = " & ID_mon & " AND So_tin_chi = " & So_tin_chi &
                                                                         " AND Ky_dang_ky = " & Ky_dang_ky & " AND ID_mon_tc <> " & ID_mon_tc, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                                    ' temp4 goes inside an IN (...) list, so it is expected to be
                                    ' a comma-separated list of the sibling ID_mon_tc values. When
                                    ' it is empty, there is no sibling record to take lines from.
                                    Dim temp4 = mdlCommon.GetTableList(table3, "ID_mon_tc")
                                    If Not String.IsNullOrEmpty(temp4) Then
                                        Dim table4 = Connect.SelectTable(" SELECT * " &
                                                                         " FROM ACC_BienLaiThu a JOIN " &
                                                                         " ACC_BienLaiThuChiTiet b ON b.ID_bien_lai = a.ID_bien_lai AND b.ID_mon_tc > 0 " &
                                                                         " AND a.ID_sv = " & ID_sv & " AND b.ID_mon_tc IN (" & temp4 & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                                        ' Example: a student paid under record 501, which has the
                                        ' same subject, credits and term as the class's record
                                        ' 507. That receipt line is rewritten to 507, found by its
                                        ' ID_bien_lai_sub, and the next scan then finds it in
                                        ' table2.
                                        For k As Integer = 0 To table4.Rows.Count - 1
                                            Dim mSQL As String = "UPDATE ACC_BienLaiThuChiTiet SET ID_mon_tc = " & ID_mon_tc & " WHERE ID_bien_lai_sub = " & table4.Rows(k)("ID_bien_lai_sub")
                                            Connect.Execute(mSQL)
                                        Next
                                    End If
                                End If
                            Next
                            ' One log entry per class whose subject record was found, written
                            ' whether or not any line was changed.
                            SaveLog(70103, LoaiSuKien.Sua, gobjUser.UserName & " chạy chức năng quét tài chính cho lớp tín chỉ cho " & table.Rows(i)("Ten_lop_tc") & " ID_lop_tc: " & temp5)
                        End If
                    Next
                    MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Thongbao("Chức năng này chỉ cho quản trị", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn chưa chọn lớp tín chỉ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every path, including the non-admin and empty-selection paths where no wait
            ' form was shown. The False argument stops CloseForm from throwing in that case.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' For each ticked class, sets Ly_thuyet and Thuc_hanh on its subject record from the class
    ''' plan. This only happens when the plans of every administrative class involved agree on a
    ''' single pair of values.
    ''' </summary>
    Private Sub btnKiemTraSoTietVoiKeHoachMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKiemTraSoTietVoiKeHoachMon.ItemClick
        Try
            Dim table As DataTable = GetChonGirdView(Me.bgrvDanhSach)

            ' An empty result is reported as nothing ticked, so GetChonGirdView is expected to
            ' return only the ticked rows.
            If table.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa tích chọn lớp nào!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            If MessageBox.Show(String.Format("Thao tác này sẽ quét {0} lớp đang chọn và cập nhật lại tổng tiết của môn so với môn trong kế hoạch môn chi tiết", table.Rows.Count), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Return
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang xử lý ....")
            ' Counts are per ticked row. Several ticked classes of the same subject record each
            ' update it again and are each counted.
            Dim thanhCong = 0
            Dim thatbai = 0
            For Each row As DataRow In table.Rows
                Dim tinChi As Double = IIf(IsNumeric(row("So_hoc_trinh")), row("So_hoc_trinh"), 1)
                Dim monTinChiId = CInt(row("ID_mon_tc"))
                Dim lopTinChiId = CInt(row("ID_lop_tc"))
                Dim lops As String = ""
                ' Collects the distinct ID_lops of every credit class under this subject record
                ' into one string. FOR XML PATH('') yields for example ",12,15", and
                ' STUFF(...,1,1,'') drops the first character to give "12,15".
                Dim table5 = Connect.SelectTable("SELECT STUFF((SELECT ','+ a.ID_lops" &
                                                 " FROM (     SELECT DISTINCT b.ID_lops" &
                                                 " FROM PLAN_MonTinChi_TC a JOIN    " &
                                                 " PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc    " &
                                                 " WHERE a.ID_mon_tc = " & monTinChiId & " AND b.ID_lops <> '' ) a" &
                                                 " FOR XML PATH('')),1,1,'') AS Full__", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The outer SELECT has no FROM, so it always returns exactly one row. When nothing
                ' matches, the value is NULL, and ToString on DBNull gives "", which sends control
                ' to the fallback.
                If table5.Rows(0)(0).ToString <> "" Then
                    lops = table5.Rows(0)(0).ToString
                Else
                    ' Fallback: builds the list from the home class (STU_Lop) of every student
                    ' enrolled in any credit class of this subject record, using the same STUFF
                    ' trick.
                    table5 = Connect.SelectTable(" SELECT STUFF((SELECT ',' + CONVERT(NVARCHAR(50), a.ID_lop)" &
                                                " FROM  (      SELECT DISTINCT c.ID_lop" &
                                                " FROM STU_DanhSachLopTinChi a JOIN     " &
                                                " STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN     " &
                                                " STU_Lop c ON c.ID_lop = b.ID_lop JOIN     " &
                                                " PLAN_LopTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc JOIN     " &
                                                " PLAN_MonTinChi_TC e ON e.ID_mon_tc = d.ID_mon_tc     " &
                                                " WHERE e.ID_mon_tc = " & monTinChiId & " ) a " &
                                                " FOR XML PATH('')),1,1,'') AS Full__  ", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    If table5.Rows(0)(0).ToString <> "" Then
                        lops = table5.Rows(0)(0).ToString
                    End If
                End If

                ' With no classes found, the row is skipped and counted neither as a success nor
                ' as a failure.
                If lops.Length > 0 Then
                    ' DISTINCT collapses plans that agree. Two classes both planned at 30 theory
                    ' and 15 practice give one row, while 30/15 and 45/0 give two rows.
                    Dim tableKeHoach = Connect.SelectTable("SELECT DISTINCT ISNULL(a.Ly_thuyet,0) AS Ly_thuyet, ISNULL(a.Thuc_hanh,0) AS Thuc_hanh FROM PLAN_KeHoachMon a JOIN STU_Lop b ON b.ID_lop = a.ID_lop WHERE b.ID_lop IN (" & lops & ") AND a.ID_mon = (SELECT ID_mon FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTinChiId & " )", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' Zero or several differing pairs leave the record unchanged and uncounted.
                    ' Only a single agreed pair is written.
                    If tableKeHoach.Rows.Count = 1 Then
                        ' The inner Try turns a conversion or update error into a failure count,
                        ' so the loop goes on to the next row.
                        Try
                            Dim lyThuyet = CInt(tableKeHoach.Rows(0)("Ly_thuyet"))
                            Dim thucHanh = CInt(tableKeHoach.Rows(0)("Thuc_hanh"))
                            Connect.Execute("UPDATE PLAN_MonTinChi_TC SET Ly_thuyet = " & lyThuyet & ", Thuc_hanh = " & thucHanh & " WHERE ID_mon_tc =" & monTinChiId)
                            thanhCong += 1
                        Catch ex As Exception
                            thatbai += 1
                        End Try
                    End If
                End If
            Next
            ' Rows skipped above are not included in either count, so the two numbers may add up
            ' to less than the number ticked.
            MessageBox.Show("Thành công: " & thanhCong & vbCrLf & "Thất bại: " & thatbai & vbCrLf & "Vui lòng load lại để kiểm tra!!", "Thông báo", MessageBoxButtons.OK)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets isHien_thi_tren_cong to 1 for every ticked class, after a lock check and a
    ''' confirmation.
    ''' </summary>
    Private Sub btnChoPhepHienThiTrenCong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChoPhepHienThiTrenCong.ItemClick
        Try
            ' A locked registration term blocks the change before anything is read or written.
            If GetLockKyDangKy(mKy_dang_ky) Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim table As DataTable = DirectCast(Me.bgrvDanhSach.DataSource, DataView).ToTable

            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                If Not table.Rows(i)("Chon") Then
                    table.Rows.Remove(table.Rows(i))
                End If
            Next
            If table.Rows.Count > 0 Then
                If DialogResult.Yes = MessageBox.Show("Xác nhận thao tác này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    For i As Integer = 0 To table.Rows.Count - 1
                        Dim ID_lop_tc As Integer = table.Rows(i)("ID_lop_tc")
                        Dim mSQL As String = "UPDATE PLAN_LopTinChi_TC SET isHien_thi_tren_cong = 1 WHERE ID_lop_tc = " & ID_lop_tc
                        Connect.Execute(mSQL)
                    Next
                    ' Reloads after all updates, so the grid shows the new flag values and the
                    ' ticks are refreshed.
                    btnReload_Click(Nothing, Nothing)
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the handler above, but sets isHien_thi_tren_cong to 0.
    ''' </summary>
    Private Sub btnAnLopTrenCong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAnLopTrenCong.ItemClick
        Try
            If GetLockKyDangKy(mKy_dang_ky) Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim table As DataTable = DirectCast(Me.bgrvDanhSach.DataSource, DataView).ToTable

            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                If Not table.Rows(i)("Chon") Then
                    table.Rows.Remove(table.Rows(i))
                End If
            Next
            If table.Rows.Count > 0 Then
                If DialogResult.Yes = MessageBox.Show("Xác nhận thao tác này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    For i As Integer = 0 To table.Rows.Count - 1
                        Dim ID_lop_tc As Integer = table.Rows(i)("ID_lop_tc")
                        Dim mSQL As String = "UPDATE PLAN_LopTinChi_TC SET isHien_thi_tren_cong = 0 WHERE ID_lop_tc = " & ID_lop_tc
                        Connect.Execute(mSQL)
                    Next
                    btnReload_Click(Nothing, Nothing)
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow again, but sets the separate isHien_thi_tren_cong_sv column to 0.
    ''' </summary>
    Private Sub btnAnLopTrenCongSV_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAnLopTrenCongSV.ItemClick
        Try
            If GetLockKyDangKy(mKy_dang_ky) Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim table As DataTable = DirectCast(Me.bgrvDanhSach.DataSource, DataView).ToTable

            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                If Not table.Rows(i)("Chon") Then
                    table.Rows.Remove(table.Rows(i))
                End If
            Next
            If table.Rows.Count > 0 Then
                If DialogResult.Yes = MessageBox.Show("Xác nhận thao tác này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    For i As Integer = 0 To table.Rows.Count - 1
                        Dim ID_lop_tc As Integer = table.Rows(i)("ID_lop_tc")
                        Dim mSQL As String = "UPDATE PLAN_LopTinChi_TC SET isHien_thi_tren_cong_sv = 0 WHERE ID_lop_tc = " & ID_lop_tc
                        Connect.Execute(mSQL)
                    Next
                    btnReload_Click(Nothing, Nothing)
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one attendance sheet per credit class and puts them into a single .xlsx file chosen
    ''' by the user, then opens that file.
    ''' </summary>
    Private Sub btnDanhSachDiemDanh_Click(sender As System.Object, e As System.EventArgs) Handles btnDanhSachDiemDanh.Click
        Try
            ' With no registration term chosen, returns with no message.
            If mKy_dang_ky = 0 Then Return

            Dim table As DataTable = GetChonGirdView(Me.bgrvDanhSach)

            ' Ticked classes are required only when mID_khoa is 0. When a faculty is set and
            ' nothing is ticked, every non-cancelled class of that faculty in the term is
            ' exported.
            If mID_khoa = 0 And table.Rows.Count = 0 Then
                Thongbao("Bạn chưa chọn lớp tín chỉ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

#Region "Table list"
            ' Base list: classes of the current term that are not cancelled. The faculty is
            ' reached through the subject's department (dmBoMon).
            Dim select_sql As String = String.Format("SELECT DISTINCT b.ID_lop_tc, b.Ten_lop_hp AS Ten_lop_tc 
FROM dbo.PLAN_MonTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN 
dbo.dmMonHoc c ON a.ID_mon = c.ID_mon JOIN 
dbo.dmBoMon d ON d.ID_bm = c.ID_bm 
WHERE a.Ky_dang_ky = {0} AND b.Huy_lop = 0", mKy_dang_ky)
            If mID_khoa > 0 Then
                select_sql &= " AND d.ID_khoa = " & mID_khoa
            End If

            ' When classes are ticked, the list is limited to them on top of the term and faculty
            ' filters.
            If table.Rows.Count > 0 Then
                select_sql &= String.Format(" AND b.ID_lop_tc IN ({0})", GetTableList(table, "ID_lop_tc"))
            End If

            Dim table_lops As DataTable = Connect.SelectTable(select_sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)

#End Region

            Dim Cot_chia As Integer
            ' The entered text is converted implicitly to Integer, so a cancelled or non-numeric
            ' entry throws and is shown by the Catch before any work starts.
            Cot_chia = InputBox("Nhập số cột cần chia", "Nhập", 16)

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            Dim TemExcelDoc As New Spire.Xls.Workbook()
            TemExcelDoc.Version = ExcelVersion.Version2013
            ' Removes the default sheets so the output holds only the class sheets added below.
            TemExcelDoc.Worksheets.Clear()
            ' One template workbook is reused, and each pass reloads it from that class's exported
            ' report.
            Dim TemExcelTemplateDoc As New Spire.Xls.Workbook()
            For i As Integer = 0 To table_lops.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormDescription("Khởi tạo lớp: " & i + 1 & " / " & table_lops.Rows.Count)
                Dim ID_lop_tc = table_lops.Rows(i)("ID_lop_tc")
                ' Only approved, non-cancelled registrations, ordered by the given name from
                ' dbo.getName. The LEFT JOIN keeps students of classes with no lecturer. Since
                ' CONCAT treats NULL as empty, Ho_ten_gv is then just " ()".
                Dim table_hocse As DataTable = Connect.SelectTable("SELECT d.Ma_sv, dbo.getHODEM(d.Ho_ten) AS Ho_dem, dbo.getName(d.Ho_ten) AS Ten, d.Ngay_sinh, f.Ten_lop, CONCAT(g.Ho_ten,' (', g.Ma_cb,')') AS Ho_ten_gv, 
h.Ten_mon, b.Ten_lop_hp, h.So_hoc_trinh 
FROM STU_DanhSachLopTinChi a JOIN 
PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN 
PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
STU_HoSoSinhVien d ON d.ID_sv = a.ID_sv JOIN 
STU_DanhSach e ON e.ID_sv = d.ID_sv JOIN 
STU_Lop f ON f.ID_lop = e.ID_lop LEFT JOIN 
Plan_GiaoVien g ON b.ID_cb = CONVERT(NVARCHAR(36),g.ID_cb) JOIN 
dmMonHoc h ON c.ID_mon = h.ID_mon 
WHERE a.ID_lop_tc = " & ID_lop_tc & " AND a.Duyet = 1 AND a.Huy_dang_ky = 0 " & vbCrLf &
 "ORDER BY dbo.getName(d.Ho_ten)", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The title is built from cmbHocKy, passed through ConvertToRoman, and cmbNamHoc.
                ' Cot_chia is handed to the report as entered.
                Dim Xrp As New rptDanhSachDiemDanhLopTinChi(table_hocse, "HỌC KỲ: " & mdlCommon.ConvertToRoman(cmbHocKy.SelectedValue) & " - NĂM HỌC: " & cmbNamHoc.Text, Cot_chia)
                Dim optionsEx As DevExpress.XtraPrinting.XlsxExportOptionsEx = New DevExpress.XtraPrinting.XlsxExportOptionsEx()
                Dim streams As New System.IO.MemoryStream()
                ' The report is exported to an in-memory .xlsx and loaded back with Spire.Xls, and
                ' its first sheet is taken as this class's sheet.
                Xrp.ExportToXlsx(streams, optionsEx)
                TemExcelTemplateDoc.LoadFromStream(streams)
                Dim TemExcelSheet As Worksheet = TemExcelTemplateDoc.Worksheets(0)
                ' TenSheetHopLe is given the output workbook along with the class name, and the
                ' sheet is renamed before being copied in.
                TemExcelSheet.Name = TenSheetHopLe(table_lops.Rows(i)("Ten_lop_tc").ToString, TemExcelDoc)
                TemExcelDoc.Worksheets.AddCopy(TemExcelSheet)
                streams.Close()
            Next
            Dim saveFileDialog As New System.Windows.Forms.SaveFileDialog()
            saveFileDialog.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            saveFileDialog.FileName = "Danh sách"
            ' If the dialog is cancelled, the built workbook is discarded and nothing is written.
            If (saveFileDialog.ShowDialog() = DialogResult.OK) Then
                TemExcelDoc.SaveToFile(saveFileDialog.FileName, ExcelVersion.Version2013)
                ' Opens the saved file with the program the system associates with .xlsx files.
                System.Diagnostics.Process.Start(saveFileDialog.FileName)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
