' Builds and prints three exam lists from the exams ticked in grvDanhSach: a candidate list in the
' VELVORIA layout, a candidate list in the RENLANOR layout, and a retake result list. Each handler
' follows the same path. In design mode it opens the empty report in the designer instead.
' Otherwise it reads the ticked exams, narrows them to the ticked rooms when exactly one exam is
' ticked, queries the database and builds one DataTable per exam room. Those tables go into a
' dictionary keyed by room ID, a one-column Key table lists the same IDs in print order, and both
' are handed to a main report. A wait form covers the loading.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESS.Business
Imports ESSConnect

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

#Region "In danh sách dự thi"
    ''' <summary>
    ''' Loads every student of the ticked exams with one query, then splits the result in memory
    ''' into one table per date, subject and room group. The other two handlers instead run a
    ''' separate query per room.
    ''' </summary>
    Private Sub btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA.ItemClick
        Try
            ' In design mode nothing is queried; the layout opens in the designer with no data,
            ' and the handler stops there.
            If gAllowDesign Then
                DesignXtraReport(New rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan)
                Exit Sub
            End If

            ' An empty selection skips straight to the "nothing chosen" message at the Else
            ' branch, and no wait form is shown.
            Dim lstChon As DataTable = GetChonGirdView(grvDanhSach)
            If lstChon.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim lstChonPhong = ""
                ' Rooms are narrowed only when a single exam is ticked. With two or more exams,
                ' every room of every ticked exam is printed. If the room list comes back empty,
                ' no room condition is added to the query.
                If lstChon.Rows.Count = 1 Then
                    ' Commits any pending edit in the room grid, so a check box the user has just
                    ' ticked counts in the selection read on the next line.
                    grvDanhSachPhong.CloseEditor()
                    lstChonPhong = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If

                ' The CTE collects distinct exam and student pairs. A student qualifies through
                ' enrolment in a credit class that has the exam's subject and registration period
                ' and that appears in the exam's comma-separated ID_lop_tcs list, split by
                ' dbo.SplitString. The outer query keeps only those students who also have a
                ' detail row in one of the exam's rooms. The inner joins to STU_DanhSach and
                ' STU_Lop drop any student with no class record. The left joins keep a row when
                ' the room, time slot or invigilators are missing. {0} receives the ticked exam
                ' IDs.
                Dim query As String = String.Format("WITH a AS " & vbCrLf _
                    & "(" & vbCrLf _
                    & "    SELECT DISTINCT d.ID_thi, d.Hoc_ky, d.Nam_hoc, d.ID_mon, c.ID_sv FROM dbo.PLAN_LopTinChi_TC a JOIN " & vbCrLf _
                    & "    dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " & vbCrLf _
                    & "    dbo.STU_DanhSachLopTinChi c ON c.ID_lop_tc = a.ID_lop_tc JOIN " & vbCrLf _
                    & "    dbo.MARK_TochucThi_TC d ON b.ID_mon = d.ID_mon AND b.Ky_dang_ky = d.Ky_dang_ky AND c.ID_lop_tc IN (SELECT * FROM dbo.SplitString(d.ID_lop_tcs,',')) " & vbCrLf _
                    & "    WHERE d.ID_thi IN ({0}) " & vbCrLf _
                    & ") " & vbCrLf _
                    & "SELECT c.ID_phong_thi, b.ID_mon, b.Ky_hieu, b.Ten_mon, c.Ngay_thi, g.Khoa_hoc, g.Nien_khoa, a.Hoc_ky, a.Nam_hoc," & vbCrLf _
                    & "e.Ma_sv, e.Ho_ten, dbo.getHODEM(e.Ho_ten) AS Ho_dem, dbo.getName(e.Ho_ten) AS Ten, d.Ghi_chu_thi," & vbCrLf _
                    & "gv1.Ho_ten AS Giao_vien1, gv2.Ho_ten AS Giao_vien2, c.Ten_phong, ph.So_phong, gt.Gio_bat_dau, g.Ten_lop " & vbCrLf _
                    & "FROM a JOIN " & vbCrLf _
                    & "dbo.dmMonHoc b ON b.ID_mon = a.ID_mon JOIN " & vbCrLf _
                    & "dbo.MARK_ToChucThiPhong_TC c ON a.ID_thi = c.ID_thi_main JOIN " & vbCrLf _
                    & "dbo.MARK_TochucThiChiTiet_TC d ON d.ID_phong_thi = c.ID_phong_thi AND d.ID_sv = a.ID_sv JOIN " & vbCrLf _
                    & "dbo.STU_HoSoSinhVien e ON e.ID_sv = d.ID_sv JOIN " & vbCrLf _
                    & "dbo.STU_DanhSach f ON f.ID_sv = e.ID_sv JOIN " & vbCrLf _
                    & "dbo.STU_Lop g ON g.ID_lop = f.ID_lop LEFT JOIN " & vbCrLf _
                    & "dmPhongHoc ph ON c.ID_phong = ph.ID_phong LEFT JOIN " & vbCrLf _
                    & "dmGioThi gt ON c.Tu_tiet = gt.Tiet  LEFT JOIN " & vbCrLf _
                    & "dbo.PLAN_GiaoVien gv1 ON gv1.ID_cb = c.ID_cb_coi_thi1 LEFT JOIN " & vbCrLf _
                    & "dbo.PLAN_GiaoVien gv2 ON gv2.ID_cb = c.ID_cb_coi_thi2 " _
                    & IIf(lstChonPhong <> "", " WHERE c.ID_phong_thi IN (" & lstChonPhong & ")", "") & vbCrLf _
                    & "ORDER BY c.Ngay_thi, b.Ten_mon, c.Ten_phong, g.Ten_lop, e.Ma_sv", GetTableList(lstChon, "ID_thi"))

                ' The list is loaded once here; every per-room table below is cut from this single
                ' result.
                Dim dt As DataTable = Connect.SelectTable(query, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                'Add tiêu đề
                AddTieuDe(dt, "")
                ' Titles added to dt before the split are inherited by every per-room copy. Titles
                ' that depend on a room's own rows are added after the split.
                AddTieuDe(dt, "Tieu_de1", "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN")

                ' Distinct date, subject and room combinations. For example, 40 rows spread over
                ' room 12 and room 13 of one subject on one day give two group rows.
                Dim dtGroup As DataTable = dt.DefaultView.ToTable(True, "Ngay_thi", "ID_mon", "ID_phong_thi")

                ' Maps each room ID, as a string, to the rows printed for that room.
                ' Dictionary.Add throws on a repeated key, and the Catch block then turns that
                ' into a message.
                Dim rpDichCT As Dictionary(Of String, DataTable) = New Dictionary(Of String, DataTable)
                ' Holds the room keys in the order the groups were found, which is the order the
                ' main report receives them.
                Dim dtSSRptMain As New DataTable : dtSSRptMain.Columns.Add("Key")
                For Each r As DataRow In dtGroup.Rows
                    ' The date is formatted as yyyy-MM-dd inside # delimiters so the DataTable
                    ' filter reads it the same way under any culture. A group whose filter matches
                    ' nothing is skipped by the check below.
                    Dim rows = SelectToTable(dt, String.Format("ID_phong_thi = {0} AND ID_mon = {1} AND Ngay_thi = #{2} #", r("ID_phong_thi"), r("ID_mon"), CDate(r("Ngay_thi").ToString()).ToString("yyyy-MM-dd")))
                    If rows.Rows.Count > 0 Then
                        ' The count comes from the filtered rows. A room with 28 matching students
                        ' reads "gồm có: 28 sinh viên".
                        AddTieuDe(rows, "Tieu_de2", String.Format("1/ Danh sách này gồm có: {0} sinh viên.", rows.Rows.Count))
                        AddTieuDe(rows, "Tieu_de3", "3/ Số sinh viên dự thi:……….......………………….")
                        ' Room number and start time are read from the first row, since every row
                        ' in the group belongs to the same room. When the room or time-slot lookup
                        ' found nothing, these values print empty.
                        AddTieuDe(rows, "Tieu_de_phong_thi", String.Format("Phòng thi: {0}, Giờ thi: {1}", rows.Rows(0).Item("So_phong").ToString(), rows.Rows(0).Item("Gio_bat_dau").ToString()))
                        ' The key row and the dictionary entry are added together, so every key
                        ' the main report reads has a matching table.
                        dtSSRptMain.Rows.Add(r("ID_phong_thi"))
                        rpDichCT.Add(r("ID_phong_thi"), rows)
                    End If
                Next

                ' Closes the wait form before the preview opens. The Finally block calls it again,
                ' which is harmless because CloseForm(False) does not throw when no form is open.
                SplashScreenManager.CloseForm(False)
                Dim rpChinh = New rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan_MainReport(dtSSRptMain, rpDichCT)
                PrintXtraReport(rpChinh)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any failure, whether a query error, a bad date or a duplicate key, ends the whole
            ' print and is shown as a message. Nothing is partly printed.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the rooms of the ticked exams first, then runs one detail query per room, using the
    ''' sort order the user chose and an optional filter that drops students with an exam note.
    ''' </summary>
    Private Sub btnInDanhSachDuThiKetThucHocPhan_RENLANOR_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInDanhSachDuThiKetThucHocPhan_RENLANOR.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptRENLANOR_DanhSachDuThiKetThucHocPhan)
                Exit Sub
            End If

            Dim lstChon As DataTable = GetChonGirdView(grvDanhSach)
            If lstChon.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim lstChonPhong = ""
                If lstChon.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    lstChonPhong = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If

                ' One row per exam room, ordered by exam date and then room date. This order
                ' becomes the print order of the room pages.
                Dim dt As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi FROM MARK_TochucThi_TC a JOIN " & vbCrLf _
                    & "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main " & vbCrLf _
                    & "WHERE a.ID_thi IN (" & GetTableList(lstChon, "ID_thi") & ") " _
                    & IIf(lstChonPhong <> "", " AND b.ID_phong_thi IN (" & lstChonPhong & ")", "") & vbCrLf _
                    & "ORDER BY a.Ngay_thi, b.Ngay_thi", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                Dim rpDichCT As Dictionary(Of String, DataTable) = New Dictionary(Of String, DataTable)
                Dim dtSSRptMain As New DataTable : dtSSRptMain.Columns.Add("Key")

                'Sắp xếp
                Dim sSort = " CONVERT(INT,c.So_bao_danh)"
                ' The chosen sort is found by the position of btnSapXepTheo's value in
                ' cmbSapXepTheo's items. If the value is not found, the index is -1, no case
                ' matches, and the default order by candidate number is kept.
                Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0 'Theo thứ tự SBD
                        ' Candidate numbers are converted to INT so that 9 sorts before 10. A
                        ' non-numeric value makes the query fail, and the Catch block reports it.
                        sSort = " CONVERT(INT,c.So_bao_danh)"
                    Case 1 'Theo thứ tự MSSV
                        sSort = " d.Ma_sv"
                    Case 2 'Theo lớp - tên - họ đệm
                        ' Sorts by class, then by the first letter of dbo.getName's result, then
                        ' by that whole result, then by the full name.
                        sSort = " l.Ten_lop, Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten "
                    Case 3 'Theo tên - họ đệm
                        sSort = " Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten"
                End Select

                For Each rMon As DataRow In dt.Rows
                    Dim ID_mon = CInt(rMon("ID_mon"))

                    ' Per-room detail. Left joins keep a student who has no class, room or
                    ' time-slot record. A missing invigilator prints as a dotted blank.
                    ' So_hoc_trinh takes the credits of one PLAN_MonTinChi_TC row with the same
                    ' subject and registration period, or 0 if there is none. So_phong joins room
                    ' number and room name with "/". When the note toggle is on, students with a
                    ' non-empty Ghi_chu_thi are left out. The sort text fills {1}.
                    Dim dtDetail As DataTable = Connect.SelectTable(String.Format("SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, e.Ten_mon, a.Lan_thi, a.Dot_thi, CONCAT(f.So_phong, '/' , b.Ten_phong) So_phong, b.Ngay_thi, b.Gio_thi, " & vbCrLf _
                                                & "c.So_bao_danh, c.So_phach, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh," & vbCrLf _
                                                & "ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, " & vbCrLf _
                                                & "ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, " & vbCrLf _
                                                & "ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, i.Ten_ca AS Ca_thi " & vbCrLf _
                                                & "FROM MARK_TochucThi_TC a JOIN " & vbCrLf _
                                                & "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN " & vbCrLf _
                                                & "MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi And a.ID_thi = c.ID_thi JOIN " & vbCrLf _
                                                & "STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN " & vbCrLf _
                                                & "dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN " & vbCrLf _
                                                & "dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN " & vbCrLf _
                                                & "PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN " & vbCrLf _
                                                & "PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN " & vbCrLf _
                                                & "STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN " & vbCrLf _
                                                & "STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN " & vbCrLf _
                                                & "dbo.dmGioThi h ON h.Tiet = b.Tu_tiet LEFT JOIN " & vbCrLf _
                                                & "dbo.dmCaHoc i ON h.Ca = i.Ca " & vbCrLf _
                                                & "WHERE b.ID_phong_thi = {0} " _
                                                & IIf(tgInLocBoSinhVienGhiChuThi.Checked, " AND ISNULL(c.Ghi_chu_thi,'') = ''", "") & vbCrLf _
                                                & "ORDER BY {1}", rMon("ID_phong_thi"), sSort), False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    'Add tiêu đề


                    AddTieuDe(dtDetail, "")
                    AddTieuDe(dtDetail, "Tieu_de1", "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN")
                    ' Term and year come from the form's lookup editors, not from the rows, so
                    ' they print even for an empty room.
                    AddTieuDe(dtDetail, "Tieu_de2", String.Format("Học kỳ: {0} Năm học: {1}", luHocKy.EditValue, luNamHoc.Text))
                    ' The exam line is built from the first student's row, since all rows share
                    ' the room. A room left empty by the note filter still gets a page, with blank
                    ' labels instead.
                    If dtDetail.Rows.Count > 0 Then
                        Dim dongDau = dtDetail.Rows(0)
                        ' CDate reads the room's exam date from its string form, and the date is
                        ' then printed as dd/MM/yyyy.
                        AddTieuDe(dtDetail, "Tieu_de_thi", String.Format("Ngày thi:{0}         Ca thi:{1}         Thời gian:{2}         Phòng thi:{3}         Đợt:{4}", CDate(dongDau("Ngay_thi").ToString()).ToString("dd/MM/yyyy"), dongDau("Ca_thi"), dongDau("Gio_thi"), dongDau("So_phong"), dongDau("Dot_thi")))
                    Else
                        AddTieuDe(dtDetail, "Tieu_de_thi", "Ngày thi:         Ca thi:         Thời gian:         Phòng thi:         Đợt:")
                    End If

                    ' The room is added whether or not it has students, so every room returned by
                    ' the first query appears in the report.
                    dtSSRptMain.Rows.Add(rMon("ID_phong_thi"))
                    rpDichCT.Add(rMon("ID_phong_thi"), dtDetail)


                Next

                SplashScreenManager.CloseForm(False)

                Dim rpChinh = New rptRENLANOR_DanhSachDuThiKetThucHocPhan_MainReport(dtSSRptMain, rpDichCT)
                PrintXtraReport(rpChinh)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Prints retake results one room at a time. Each page title carries the exam's attempt number
    ''' and the intake of the room's largest student group.
    ''' </summary>
    Private Sub btnInDanhSachKetQuaThiLai_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInDanhSachKetQuaThiLai.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptKetQuaThiLai)
                Exit Sub
            End If

            Dim lstChon As DataTable = GetChonGirdView(grvDanhSach)
            If lstChon.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim lstChonPhong = ""
                If lstChon.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    lstChonPhong = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If

                ' Same room list as the RENLANOR handler, plus the exam round and attempt number
                ' used in the titles, ordered by room name as well.
                Dim dt As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi, a.Dot_thi, a.Lan_thi FROM MARK_TochucThi_TC a JOIN " & vbCrLf _
                    & "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main " & vbCrLf _
                    & "WHERE a.ID_thi IN (" & GetTableList(lstChon, "ID_thi") & ") " _
                    & IIf(lstChonPhong <> "", " AND b.ID_phong_thi IN (" & lstChonPhong & ")", "") & vbCrLf & vbCrLf _
                    & "ORDER BY a.Ngay_thi, b.Ngay_thi, b.Ten_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                Dim rpDichCT As Dictionary(Of String, DataTable) = New Dictionary(Of String, DataTable)
                Dim dtSSRptMain As New DataTable : dtSSRptMain.Columns.Add("Key")

                'Sắp xếp
                Dim sSort = " CONVERT(INT,c.So_bao_danh)"
                ' Same sort choice as in the RENLANOR handler. An unmatched value keeps the order
                ' by candidate number.
                Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0 'Theo thứ tự SBD
                        sSort = " CONVERT(INT,c.So_bao_danh)"
                    Case 1 'Theo thứ tự MSSV
                        sSort = " d.Ma_sv"
                    Case 2 'Theo lớp - tên - họ đệm
                        sSort = " l.Ten_lop, Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten "
                    Case 3 'Theo tên - họ đệm
                        sSort = " Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten"
                End Select

                For Each r As DataRow In dt.Rows
                    Dim ID_mon = CInt(r("ID_mon"))

                    ' Groups the room's students by intake, system and specialisation, and keeps
                    ' the group with the most detail rows through TOP 1 after ordering the counts
                    ' in descending order. For example, 25 students of one intake and 5 of another
                    ' give the first intake. Students whose class has no matching system or
                    ' specialisation are not counted. Only Khoa_hoc is used below.
                    Dim dtHe As DataTable = Connect.SelectTable(String.Format("SELECT DISTINCT TOP 1 Khoa_hoc, he.Ten_he, cn.Chuyen_nganh, COUNT(tctct.ID_ds_thi) FROM STU_DanhSach ds " & vbCrLf _
                                              & "JOIN STU_Lop lop ON lop.ID_lop = ds.ID_lop " & vbCrLf _
                                              & "JOIN MARK_TochucThiChiTiet_TC tctct ON tctct.ID_sv = ds.ID_sv " & vbCrLf _
                                              & "JOIN dbo.dmHe he ON he.ID_he = lop.ID_he " & vbCrLf _
                                              & "JOIN dbo.dmChuyenNganh cn ON cn.ID_chuyen_nganh = lop.ID_chuyen_nganh " & vbCrLf _
                                              & "WHERE tctct.ID_phong_thi = {0} " & vbCrLf _
                                              & "GROUP BY Khoa_hoc, he.Ten_he, cn.Chuyen_nganh " & vbCrLf _
                                              & "ORDER BY COUNT(tctct.ID_ds_thi) DESC", r("ID_phong_thi")), False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' Same detail as the RENLANOR list, with two differences: So_phong is the room
                    ' number alone, and the row also carries the symbol of the student's exam
                    ' category.
                    Dim dtDetail As DataTable = Connect.SelectTable(String.Format("SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, e.Ten_mon, a.Lan_thi, a.Dot_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, " & vbCrLf _
                                              & "c.So_bao_danh, c.So_phach, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh," & vbCrLf _
                                              & "ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, " & vbCrLf _
                                              & "ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, " & vbCrLf _
                                              & "ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, i.Ten_ca AS Ca_thi, k.Ky_hieu AS Ten_loai_doi_tuong " & vbCrLf _
                                              & "FROM MARK_TochucThi_TC a JOIN " & vbCrLf _
                                              & "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN " & vbCrLf _
                                              & "MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi And a.ID_thi = c.ID_thi JOIN " & vbCrLf _
                                              & "STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN " & vbCrLf _
                                              & "dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN " & vbCrLf _
                                              & "dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN " & vbCrLf _
                                              & "PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN " & vbCrLf _
                                              & "PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN " & vbCrLf _
                                              & "STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN " & vbCrLf _
                                              & "STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN " & vbCrLf _
                                              & "dbo.dmGioThi h ON h.Tiet = b.Tu_tiet LEFT JOIN " & vbCrLf _
                                              & "dbo.dmCaHoc i ON h.Ca = i.Ca LEFT JOIN " & vbCrLf _
                                              & "dbo.TCT_PhanLoaiDoiTuongThi k ON k.ID_loai_doi_tuong_thi = c.ID_loai_doi_tuong_thi " & vbCrLf _
                                              & "WHERE b.ID_phong_thi = {0} " _
                                              & IIf(tgInLocBoSinhVienGhiChuThi.Checked, "AND ISNULL(c.Ghi_chu_thi,'') = ''", "") & vbCrLf _
                                              & "ORDER BY {1}", r("ID_phong_thi"), sSort), False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    'Add tiêu đề
                    AddTieuDe(dtDetail, "")
                    ' Real titles are used only when the intake lookup found a row. Otherwise
                    ' dotted placeholders fill all three titles.
                    If dtHe.Rows.Count > 0 Then
                        ' Attempt number from the exam row and intake from the largest group.
                        ' Attempt 2 with intake 15 reads "KẾT QUẢ THI LẦN 2 KHÓA 15".
                        Dim tieuDe1 As String = String.Format("KẾT QUẢ THI LẦN {0} KHÓA {1}", r("Lan_thi"), dtHe.Rows(0)("Khoa_hoc"))
                        Dim tieuDe2 As String = String.Format("Học kỳ: {0} Năm học: {1}", luHocKy.EditValue, luNamHoc.Text)
                        Dim tieuDe3 As String = String.Format("Môn thi: {0} ", dtDetail.Rows(0)("Ten_mon"))

                        ' Titles are upper-cased before they are stored, and ToUpper follows the
                        ' current culture's casing rules.
                        AddTieuDe(dtDetail, "Tieu_de1", tieuDe1.ToUpper())
                        AddTieuDe(dtDetail, "Tieu_de2", tieuDe2.ToUpper())
                        AddTieuDe(dtDetail, "Tieu_de3", tieuDe3.ToUpper())
                    Else
                        Dim tieuDe1 As String = String.Format("KẾT QUẢ THI LẦN {0} KHÓA {1}", "...", ".....")
                        Dim tieuDe2 As String = String.Format("Học kỳ: {0} Năm học: {1}", "...", ".....")
                        Dim tieuDe3 As String = String.Format("Môn thi: {0} ", "...")
                        AddTieuDe(dtDetail, "Tieu_de1", tieuDe1.ToUpper())
                        AddTieuDe(dtDetail, "Tieu_de2", tieuDe2.ToUpper())
                        AddTieuDe(dtDetail, "Tieu_de3", tieuDe3.ToUpper())
                    End If


                    ' Keys are converted to strings explicitly here, and both the Key table and
                    ' the dictionary receive the same text.
                    dtSSRptMain.Rows.Add(r("ID_phong_thi").ToString())
                    rpDichCT.Add(r("ID_phong_thi").ToString(), dtDetail)

                Next

                SplashScreenManager.CloseForm(False)
                ' The main report receives the ordered keys and the per-room tables; the wait form
                ' is already closed at this point.
                Dim rpChinh = New rptKetQuaThiLai_MainReport(dtSSRptMain, rpDichCT)
                PrintXtraReport(rpChinh)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


End Class
