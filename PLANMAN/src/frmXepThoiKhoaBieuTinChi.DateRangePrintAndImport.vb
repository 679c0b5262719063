' Prints a timetable for a date range the user types in, and bulk-imports student registrations
' from an Excel sheet; both are button handlers on the credit-timetable form. The print handler
' loads period and week lookups and finds the semester weeks that overlap the range. It labels
' each such week with its weekdays that fall inside the range, then fetches the registration
' period's sessions, drops those whose weekday never lands in the range, merges duplicates and
' hands the rows with period and week lists to a report. The import handler matches each sheet row
' to exactly one student and one class section, upserts the enrolment with a chosen approval flag,
' writes a status per row and exports the sheet. Both read the form's Ky_dang_ky, semester and
' year selections, and both show any error through Thongbao.
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESS.Objects
Imports ESSConnect '-> Dll kết nối đến API
Imports ESSUtility
Imports PLANMAN.My.Resources
Imports Spire.Xls


Partial Public Class frmXepThoiKhoaBieuTinChi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only runs when a registration period is picked in luDot. The two dates come from free-text
    ''' InputBoxes, and IsDate decides whether the rest runs. The other inputs are cmbHocKy,
    ''' cmbNamHoc and the form's Ky_dang_ky.
    ''' </summary>
    Private Sub btnInLichTuNgayDenNgay_Click(sender As Object, e As EventArgs) Handles btnInLichTuNgayDenNgay.Click
        Try
            If (luDot.EditValue > 0) Then
                Dim tu_ngay As String = InputBox("Nhập từ ngày/ tháng/ năm", "Nhập từ ngày", "")
                Dim den_ngay As String = InputBox("Nhập đến ngày/ tháng/ năm", "Nhập đến ngày", "")
                If IsDate(tu_ngay) And IsDate(den_ngay) Then
                    ' Period lookup: VALUE shifts the stored zero-based Tiet to one-based, and
                    ' NAME keeps only its last digit. It is passed to GetListTiet for each row and
                    ' turned into a header string by GetChuoi.
                    Dim dtGioHoc As DataTable = Connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc", False, CacheConnect.CacheExpiryTime.VeryShort)
                    ' Every week of the selected semester, bounded by the semester's
                    ' Tu_tuan..Den_tuan in the year plan. It feeds GetListTuan and GetChuoi, and
                    ' its first row supplies the report's start-week caption.
                    Dim dtHKDotDangKy As DataTable = Connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay FROM PLAN_KeHoachNam a JOIN " & _
                                                                             " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & Me.cmbHocKy.SelectedValue & " And b.Nam_hoc = '" & Me.cmbNamHoc.Text.Replace("'", "''") & "' JOIN " & _
                                                                             " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ", False, CacheConnect.CacheExpiryTime.VeryShort)

                    ' Same semester weeks, kept only when they overlap the typed range. The four
                    ' OR cases are: the week holds the start date, holds the end date, lies inside
                    ' the range, or covers the whole range. Thus starts empty and is filled in
                    ' below.
                    Dim dtTuanChinh As DataTable = Connect.SelectTable(" SELECT c.Tuan_thu, '' AS Thus, c.Tu_ngay, c.Den_ngay FROM PLAN_KeHoachNam a JOIN " & _
                                                                             " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc And b.Hoc_ky = " & Me.cmbHocKy.SelectedValue & " And b.Nam_hoc = '" & Me.cmbNamHoc.Text.Replace("'", "''") & "' JOIN " & _
                                                                             " PLAN_KeHoachTuan c ON c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan " & _
                                                                             " WHERE " & _
                                                                             " ( " & _
                                                                                " (c.Tu_ngay <= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And c.Den_ngay >= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "') OR " & _
                                                                                " (c.Tu_ngay <= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "' And c.Den_ngay >= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') Or " & _
                                                                                " (c.Tu_ngay >= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And c.Den_ngay <= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') OR " & _
                                                                                " (c.Tu_ngay <= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And c.Den_ngay >= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') " & _
                                                                             " )", False, CacheConnect.CacheExpiryTime.VeryShort)
                    ' For each overlapping week, walk its days and collect the weekday labels of
                    ' days inside the typed range. Sunday becomes "CN"; any other day becomes
                    ' DayOfWeek + 1, so Monday (1) becomes "2" and Saturday (6) becomes "7". For a
                    ' Monday–Sunday week where the range ends on Wednesday, Thus becomes "2,3,4".
                    For Each dr As DataRow In dtTuanChinh.Rows
                        Dim tu_ngay_tuan As Date = CDate(dr("Tu_ngay"))
                        Dim den_ngay_tuan As Date = CDate(dr("Den_ngay"))
                        Dim chuoi As String = ""
                        ' Inclusive loop, so both the week's first and last day are tested.
                        Do Until tu_ngay_tuan > den_ngay_tuan
                            If (CDate(tu_ngay) <= tu_ngay_tuan And tu_ngay_tuan <= CDate(den_ngay)) Then
                                Dim thu_trong_TKT As String = "CN"
                                If Integer.Parse(tu_ngay_tuan.DayOfWeek) > 0 Then
                                    thu_trong_TKT = Integer.Parse(tu_ngay_tuan.DayOfWeek) + 1
                                End If
                                chuoi &= thu_trong_TKT & ","
                            End If
                            tu_ngay_tuan = tu_ngay_tuan.AddDays(1)
                        Loop
                        ' Drops the trailing comma. A week with no day in range keeps an empty Thu
                        ' list.
                        If chuoi.Contains(",") Then chuoi = chuoi.Substring(0, chuoi.Length - 1)
                        dr("Thus") = chuoi
                    Next

                    ' Sessions of non-cancelled sections in the current Ky_dang_ky whose span
                    ' (start date of Tu_tuan to end date of Den_tuan) overlaps the range, using
                    ' the same four cases as the week query. Thu is labelled as Thu + 2 with 8
                    ' shown as "CN", matching the labels built above; negative Thu or Tiet values
                    ' and a zero So_tiet become empty strings. INDEX pushes negative Thu to the
                    ' end of the sort. Ten_lop and Ma_co_so join the section's class names and
                    ' distinct campus codes with commas, and Si_so counts students who neither
                    ' cancelled nor withdrew.
                    Dim dtTKT As DataTable = Connect.SelectTable(" SELECT a.ID, b.ID_lops, (SELECT STUFF((SELECT ',' +Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lop, " & _
                                                    " d.Ky_hieu, d.Ten_mon, ISNULL(e.Ma_cb,'') AS Ma_cb, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, ISNULL(f.So_phong,'') AS So_phong," & _
                                                    " CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE CONVERT(NVARCHAR(50),(a.Thu +2)) END AS Thu, " & _
                                                    " CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, IIF(CONVERT(NVARCHAR(50),a.So_tiet) = '0','',CONVERT(NVARCHAR(50),a.So_tiet)) AS So_tiet, " & _
                                                    " tt.Tu_ngay, dt.Den_ngay, a.Tu_tuan, a.Den_tuan, b.Ten_lop_hp, (SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so, " & _
                                                    " CASE WHEN a.Thu < 0 THEN 999 ELSE a.Thu END AS [INDEX], " & _
                                                    " CASE WHEN b.isThuc_hanh = 1 Then CONCAT('TH ', '') ELSE CONCAT('LT ', '') END as Tinh_chat, (SELECT STUFF((SELECT ',' + Ma_co_so FROM  ( " & _
                                                    "     SELECT DISTINCT cs.Ma_co_so FROM STU_Lop lop JOIN " & _
                                                    "     dmCoSoDaoTao cs ON lop.ID_co_so_dt = cs.ID_co_so WHERE ID_lop IN (SELECT * FROM dbo.SplitString(b.ID_lops,',')) " & _
                                                    " ) tbCoSo  FOR XML PATH('')),1,1,'')) as Ma_co_so FROM PLAN_SukiensTinChi_TC a JOIN " & _
                                                    " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & _
                                                    " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " & _
                                                    " dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN " & _
                                                    " PLAN_GiaoVien e ON e.ID_cb = a.ID_cb LEFT JOIN " & _
                                                    " dmPhongHoc f ON f.ID_phong = a.ID_phong JOIN " & _
                                                    " PLAN_HocKyDangKy_TC g ON g.Ky_dang_ky = c.Ky_dang_ky JOIN " & _
                                                    " PLAN_KeHoachNam h ON h.Nam_hoc = g.Nam_hoc JOIN " & _
                                                    " PLAN_KeHoachTuan tt ON tt.ID_kh = h.ID_kh AND a.Tu_tuan = tt.Tuan_thu JOIN " & _
                                                    " PLAN_KeHoachTuan dt ON dt.ID_kh = h.ID_kh And a.Den_tuan = dt.Tuan_thu " & _
                                                    " WHERE b.Huy_lop = 0 AND c.Ky_dang_ky = " & Ky_dang_ky & " AND " & _
                                                    " ( " & _
                                                    " (tt.Tu_ngay <= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And dt.Den_ngay >= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "') OR " & _
                                                    " (tt.Tu_ngay <= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "' And dt.Den_ngay >= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') Or " & _
                                                    " (tt.Tu_ngay >= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And dt.Den_ngay <= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') OR " & _
                                                    " (tt.Tu_ngay <= '" & CDate(tu_ngay).ToString("yyyy-MM-dd") & "' And dt.Den_ngay >= '" & CDate(den_ngay).ToString("yyyy-MM-dd") & "') " & _
                                                    " ) ORDER BY [INDEX], a.Thu, a.Tiet", False, CacheConnect.CacheExpiryTime.VeryShort)
                    ' Walks backwards so removing row i never shifts a row that is still to be
                    ' visited.
                    For i As Integer = dtTKT.Rows.Count - 1 To 0 Step -1
                        Dim dr As DataRow = dtTKT.Rows(i)
                        If Not String.IsNullOrEmpty(dr("Thu")) Then
                            ' co_tuan records that the session spans at least one overlapping
                            ' week; co_thu records that one of those weeks holds the session's
                            ' weekday inside the range.
                            Dim co_tuan As Boolean = False
                            Dim co_thu As Boolean = False
                            For Each drv As DataRow In dtTuanChinh.Rows
                                If dr("Tu_tuan") <= drv("Tuan_thu") And dr("Den_tuan") >= drv("Tuan_thu") Then
                                    co_tuan = True
                                    If drv("Thus").ToString.Split(",").Contains(dr("Thu")) Then
                                        ' A session with a weekday is kept when any week it spans
                                        ' has that weekday within the range. Sessions with an
                                        ' empty Thu are always kept.
                                        co_thu = True
                                        ' Leaves only the inner week loop; one matching week is
                                        ' enough to keep the session.
                                        Exit For
                                    End If
                                End If
                            Next
                            ' Removal needs both flags. A session touching none of the overlapping
                            ' weeks has co_tuan False and stays. One whose weeks overlap but whose
                            ' weekday always falls outside the range is dropped, for example a
                            ' Friday class when the range covers only Monday to Wednesday.
                            If co_tuan And Not co_thu Then
                                dtTKT.Rows.Remove(dtTKT.Rows(i))
                            End If
                        End If

                    Next
                    ' Distinct projection over the display columns. Sessions that differ only in
                    ' ID, ID_lops or week span collapse into one printed row.
                    Dim dtResult As DataTable = dtTKT.DefaultView.ToTable(True, "Ky_hieu", "Ten_mon", "Ten_lop", "Ma_cb", "Ho_ten", "Ten", "Thu", "Tiet", "So_tiet", "So_phong", "Tinh_chat", "Ma_co_so", "Ten_lop_hp", "Si_so")
                    ' Filled per merged row with that row's periods and weeks.
                    dtResult.Columns.Add("Tiets")
                    dtResult.Columns.Add("Tuans")

                    ' Xử lý cột Tiết
                    For Each dr As DataRow In dtResult.Rows
                        If dr("Ky_hieu") = "361162" Then
                            dr("Ky_hieu") = "361162"
                        End If
                        ' Finds every remaining session behind this merged row, matching on
                        ' section, subject, weekday, room, period count, start period and
                        ' lecturer. The text values have single quotes doubled for the filter
                        ' expression.
                        Dim drv() As DataRow = dtTKT.Select("Ten_lop_hp = '" & dr("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & dr("Ky_hieu").ToString.Replace("'", "''") & "' AND Thu = '" & dr("Thu") & "' AND So_phong = '" & dr("So_phong").ToString.Replace("'", "''") & "' AND So_tiet = '" & dr("So_tiet") & "' AND Tiet = '" & dr("Tiet") & "' AND Ma_cb = '" & dr("Ma_cb").ToString().Replace("'", "''") & "'")
                        If drv.Length > 0 Then
                            ' Each helper gets a fresh copy of its lookup, so nothing it does to
                            ' that table carries into the next row or into the GetChuoi calls at
                            ' the end.
                            dr("Tiets") = GetListTiet(drv, dtGioHoc.Copy)
                            dr("Tuans") = GetListTuan(drv, dtHKDotDangKy.Copy())
                        End If
                    Next
                    Dim tieu_de As String = "Từ ngày: " & tu_ngay & " đến ngày: " & den_ngay

                    ' The report receives the merged rows, the semester/year heading, the range
                    ' caption and header strings for periods and weeks. Its last argument reads
                    ' row 0 of the semester weeks; if the semester has no weeks, that index throws
                    ' and the Catch below shows the message.
                    Dim rptTKT As New rptThoiKhoaBieuTuNgayDenNgay(dtResult, "HỌC KỲ: " & cmbHocKy.SelectedValue & " - NĂM HỌC: " & cmbNamHoc.Text, tieu_de, GetChuoi(dtGioHoc), GetChuoi(dtHKDotDangKy), "Tuần " & dtHKDotDangKy.Rows(0)("VALUE") & " - ngày " & CDate(dtHKDotDangKy.Rows(0)("Tu_ngay")).ToString("dd/MM/yyyy"))
                    PrintXtraReport(rptTKT)
                Else
                    Thongbao("Chưa chọn lớp, hoặc chỉ được phép chọn từng lớp một", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' Any failure, including a bad lookup or a SQL error, is only shown to the user;
            ' nothing is printed.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnImportDangKyExcel_Click(sender As Object, e As EventArgs) Handles btnImportDangKyExcel.Click
        Try
            ' Only the listed account names, compared in lower case, may run the import; everyone
            ' else gets a message and the handler returns.
            If Not "quaverex,admin,admindnu".Split(",").Contains(gobjUser.UserName.ToLower) Then
                Thongbao("Tài khoản của bạn không có quyền truy cập chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Ky_dang_ky = 0 Then
                Thongbao("Chưa chọn đợt đăng ký", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The import dialog is modal. When its dt is Nothing after closing, the handler does
            ' nothing more.
            Dim frm As frmImport = New frmImport
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If Not IsNothing(frm.dt) Then

                Dim data As DataTable = frm.dt
                ' The sheet must have both Ma_sv and Ten_lop_hp. Trang_thai is added if absent so
                ' every row can carry its outcome back to the exported file.
                If Not data.Columns.Contains("Ma_sv") Or Not data.Columns.Contains("Ten_lop_hp") Then
                    Thongbao("File excel không chứa cột Ten_lop_hp, Ma_sv", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                If Not data.Columns.Contains("Trang_thai") Then data.Columns.Add("Trang_thai")
                ' The answer is converted to Integer and written as Duyet on every row.
                ' Non-numeric input raises an exception that the outer Catch reports before any
                ' row is touched.
                Dim duyet As Integer = InputBox("Nhập trạng thái duyệt của sinh viên sau khi quá trình Import hoàn tất", "Nhập 0 hoặc 1", 0)
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")

                ' Students whose list status is 0 or 4, with codes trimmed so they match the
                ' trimmed sheet values. A student listed more than once appears in several rows
                ' here.
                Dim dtSV As DataTable = Connect.SelectTable("SELECT a.ID_sv,RTRIM(LTRIM(b.Ma_sv)) AS Ma_sv, c.ID_lop, RTRIM(LTRIM(c.Ten_lop)) AS Ten_lop FROM STU_DanhSach a JOIN STU_HoSoSinhVien b ON b.ID_sv = a.ID_sv JOIN STU_Lop c ON c.ID_lop = a.ID_lop WHERE a.Trang_thai = 0 OR a.Trang_thai = 4", False, CacheConnect.CacheExpiryTime.VeryShort)
                Dim dtLop As DataTable = dtSV.DefaultView.ToTable(True, {"ID_lop", "Ten_lop"})
                ' Non-cancelled sections of the current registration period with trimmed names;
                ' section names are matched against this table.
                Dim dtLopTC As DataTable = Connect.SelectTable("SELECT a.ID_lop_tc,RTRIM(LTRIM(a.Ten_lop_hp)) AS Ten_lop_hp FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.Huy_lop = 0 AND b.Ky_dang_ky = " & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.VeryShort)

                ' Each failed check writes a message to Trang_thai and skips to the next row. Only
                ' a row that resolves to exactly one student and exactly one section reaches the
                ' database.
                For index As Integer = 0 To data.Rows.Count - 1
                    Dim dr As DataRow = data.Rows(index)
                    Dim id_sv As String = 0
                    Dim id_lop_tc As Integer = 0
                    '' Check
                    If String.IsNullOrEmpty(dr("Ma_sv").ToString) Then
                        dr("Trang_thai") = "Mã sinh viên không được trống"
                        Continue For
                    Else
                        Dim dtFind() As DataRow = dtSV.Select("Ma_sv = '" & dr("Ma_sv").ToString.Trim().Replace("'", "''") & "'")
                        If dtFind.Length = 0 Then
                            dr("Trang_thai") = "Mã sinh viên không có trong hệ thống, kiểm tra lại dữ liệu sv đã phân lớp"
                            Continue For
                        ElseIf dtFind.Length > 1 Then
                            dr("Trang_thai") = "Có " & dtFind.Length & " kết quả sinh viên này, ko định danh được duy nhất"
                            Continue For
                        Else
                            If dtFind.Length = 1 Then
                                id_sv = dtFind(0)("ID_sv")
                            End If
                        End If
                    End If
                    If String.IsNullOrEmpty(dr("Ten_lop_hp").ToString) Then
                        dr("Trang_thai") = "Tên lớp học phần không được trống"
                        Continue For
                    Else
                        Dim dtFind() As DataRow = dtLopTC.Select("Ten_lop_hp = '" & dr("Ten_lop_hp").ToString.Trim().Replace("'", "''") & "'")
                        If dtFind.Length = 0 Then
                            dr("Trang_thai") = "Lớp học phần không có trong hệ thống, kiểm tra lại dữ liệu sv đã phân lớp"
                            Continue For
                        ElseIf dtFind.Length > 1 Then
                            dr("Trang_thai") = "Có " & dtFind.Length & " kết quả lớp học phần này, ko định danh được duy nhất"
                            Continue For
                        Else
                            If dtFind.Length = 1 Then
                                id_lop_tc = dtFind(0)("ID_lop_tc")
                            End If
                        End If
                    End If
                    '' Kiểm tra xong thực hiện transaction vào DB
                    Try
                        ' Upsert keyed on section and student: an existing enrolment only has
                        ' Duyet overwritten, and otherwise a new row is inserted with that Duyet.
                        Connect.Execute("IF EXISTS(SELECT * FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & id_lop_tc & " AND ID_sv= " & id_sv & ") " & _
                                        "    BEGIN " & _
                                        "        UPDATE STU_DanhSachLopTinChi SET Duyet = " & duyet & " WHERE ID_lop_tc = " & id_lop_tc & " AND ID_sv= " & id_sv & "   " & _
                                        " END " & _
                                        "ELSE " & _
                                        "    BEGIN " & _
                                        "        INSERT INTO STU_DanhSachLopTinChi(ID_lop_tc,ID_sv,Duyet) VALUES (" & id_lop_tc & "," & id_sv & "," & duyet & ")  " & _
                                        "  END")

                        dr("Trang_thai") = "Thành công"
                    Catch ex As Exception
                        dr("Trang_thai") = "Lỗi insert: " & ex.Message
                        Continue For
                    End Try
                Next
                SplashScreenManager.CloseForm(False)
                Thongbao("Hoàn thành, nhấn Ok để tải file kết quả Import", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' The exported sheet is the imported data plus the Trang_thai column, giving the
                ' per-row result of the import.
                ExportDataTableToExcel(data)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closes the wait form again when an exception ends the handler partway through the
            ' rows.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
