' Two toolbar handlers for an exam-batch scheduling form. The first takes the rooms ticked in the
' room grid and checks each student seated in them. For each student it queries the database for
' class sessions, and for other exam rooms, that overlap the room's exam date and time window.
' Every hit becomes a row in a local DataTable, which is exported to Excel. The second loads every
' room of the selected batch, recomputes each exam's duration from its start and end time codes,
' and prints the result as a report.
Imports System.Globalization
Imports DevExpress.XtraSplashScreen

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    Private Sub btnQuetDanhSachThiSinhTrungLichHoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetDanhSachThiSinhTrungLichHoc.ItemClick
        Try
            ' Only ticked rows come back here. With none selected, the handler stops before the
            ' wait form opens, so there is nothing to close.
            Dim dtDanhSachPhong As DataTable = GetChonGirdView(grvDanhSachPhong)
            If dtDanhSachPhong.Rows.Count = 0 Then
                Thongbao("Chưa chọn phòng nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            ' From here on, the Finally block closes this wait form, whether the scan completes or
            ' throws.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' Every column is untyped (String), so exam-clash and class-clash rows share one
            ' layout. Fields that do not apply are left blank.
            Dim dt As New DataTable
            dt.Columns.Add("Ky_hieu")
            dt.Columns.Add("Ten_mon")
            dt.Columns.Add("Ten_phong")
            dt.Columns.Add("Ngay_thi")
            dt.Columns.Add("Tu_tiet")
            dt.Columns.Add("Loai_trung")
            dt.Columns.Add("Ma_sv")
            dt.Columns.Add("Ho_ten")
            dt.Columns.Add("Ten_lop_hp")
            dt.Columns.Add("Tu_ngay")
            dt.Columns.Add("Den_ngay")
            dt.Columns.Add("Ghi_chu")
            For i As Integer = 0 To dtDanhSachPhong.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormCaption("Phòng " & (i + 1) & " / " & dtDanhSachPhong.Rows.Count)
                Dim dr As DataRow = dtDanhSachPhong.Rows(i)
                ' Rooms without a parseable exam date or a numeric start period are skipped
                ' silently and produce no rows.
                If IsDate(dr("Ngay_thi").ToString) And IsNumeric(dr("Tu_tiet")) Then
                    ' The grid shows periods one higher than the stored value, as the print
                    ' query's (a.Tu_tiet + 1) does, so 1 is subtracted before looking up the start
                    ' time in mdtTiet. If that period is missing, the room is skipped.
                    Dim dtTietBatDau As DataRow() = mdtTiet.Select("Tiet = " & dr("Tu_tiet") - 1)
                    If dtTietBatDau.Length = 0 Then Continue For
                    ' Another event counts as a collision when its start is at or before the
                    ' exam's end and its end is at or after the exam's start.
                    Dim Gio_bat_dau_code As Integer = dtTietBatDau(0)("Gio_bat_dau_code")
                    ' The last period is (Tu_tiet - 1) + So_tiet - 1. For example, a displayed
                    ' start of 3 with So_tiet 2 gives periods 2 to 3. A blank or zero So_tiet is
                    ' raised to 1, so the window covers the start period only.
                    Dim dtTietKetThuc As DataRow() = mdtTiet.Select("Tiet = " & (dr("Tu_tiet") - 2 + Math.Max(Val(dr("So_tiet").ToString), 1)))
                    ' If the end period is not in mdtTiet, the window shrinks to the start time
                    ' code alone.
                    Dim Gio_ket_thuc_code As Integer = If(dtTietKetThuc.Length = 0, Gio_bat_dau_code, CInt(dtTietKetThuc(0)("Gio_ket_thuc_code")))
                    Dim ngay_thi As Date = CDate(dr("Ngay_thi").ToString)

                    ' The resulting integer is matched against the session's Thu column in the
                    ' class-clash query below.
                    Dim ngay_thi_code As Integer = ConvertDateToInteger(ngay_thi)

                    ' Each student seated in this room is checked on their own, so queries grow
                    ' with rooms times students.
                    Dim dtSinhVien As DataTable = ESSConnect.Connect.SelectTable("SELECT ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & dr("ID_dot_thi_phong"), False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
                    For sv_idx As Integer = 0 To dtSinhVien.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Sinh viên " & (sv_idx + 1) & " / " & dtSinhVien.Rows.Count)
                        ' The query finds sessions of the student's credit classes that fall on
                        ' the exam's weekday and whose date range contains the exam date. The tg
                        ' and dg time columns are tested in the WHERE clause, so sessions whose
                        ' periods have no dmGioHoc entry drop out despite the LEFT JOINs.
                        Dim dtTrungLichHoc As DataTable = ESSConnect.Connect.SelectTable(
                            " SELECT e.Ma_sv, e.Ho_ten, mh.Ten_mon, b.Ten_lop_hp, d.*, tg.Gio_bat_dau_code, tg.Gio_ket_thuc_code, dg.Gio_bat_dau_code, dg.Gio_ket_thuc_code " &
                            " FROM STU_DanhSachLopTinChi a JOIN " &
                            " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " &
                            " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " &
                            " dmMonHoc mh ON mh.ID_mon = c.ID_mon JOIN " &
                            " PLAN_SukiensTinChi_TC d ON d.ID_lop_tc = b.ID_lop_tc LEFT JOIN " &
                            " dmGioHoc tg ON tg.Tiet = d.Tiet LEFT JOIN " &
                            " dmGioHoc dg ON dg.Tiet = (d.Tiet + d.So_tiet -1) AND d.Tiet > -1 JOIN " &
                            " STU_HoSoSinhVien e ON e.ID_sv = a.ID_sv " &
                            " WHERE a.ID_sv = '" & dtSinhVien.Rows(sv_idx)("ID_sv") & "' AND d.Thu = " & ngay_thi_code & " AND d.Tu_ngay <= '" & ConvertDateToStringSql(ngay_thi) & "' AND d.Den_ngay >= '" & ConvertDateToStringSql(ngay_thi) & "' AND CONVERT(INT,tg.Gio_bat_dau_code) <= " & Gio_ket_thuc_code & " AND CONVERT(INT,dg.Gio_ket_thuc_code) >= " & Gio_bat_dau_code,
                            False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime)
                        )
                        'Kiểm tra trùng lịch học
                        For Each dtr As DataRow In dtTrungLichHoc.Rows
                            ' Exam details come from the scanned room, while student, class and
                            ' date-range fields come from the clashing session.
                            Dim dtr_new As DataRow = dt.NewRow
                            dtr_new("Loai_trung") = "Trùng lịch học"
                            dtr_new("Ky_hieu") = dr("Ky_hieu")
                            dtr_new("Ten_mon") = dr("_Ten_mon")
                            dtr_new("Ten_phong") = dr("Ten_phong")
                            dtr_new("Ngay_thi") = dr("Ngay_thi")
                            dtr_new("Tu_tiet") = dr("Tu_tiet")
                            dtr_new("Ma_sv") = dtr("Ma_sv")
                            dtr_new("Ho_ten") = dtr("Ho_ten")
                            dtr_new("Ten_lop_hp") = dtr("Ten_lop_hp")
                            dtr_new("Tu_ngay") = dtr("Tu_ngay")
                            dtr_new("Den_ngay") = dtr("Den_ngay")
                            dtr_new("Ghi_chu") = "Trùng lịch học lớp " & dtr("Ten_lop_hp") & " môn " & dtr("Ten_mon")
                            dt.Rows.Add(dtr_new)
                        Next

                        'Kiểm tra trùng lịch thi
                        Dim dtTrungLichThi As DataTable = ESSConnect.Connect.SelectTable(
                            " SELECT a.*, d.Ky_hieu, d.Ten_mon, c.Ma_sv, c.Ho_ten " &
                            " FROM TCT_DotThi_Phong a JOIN " &
                            " TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN " &
                            " dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN " &
                            " dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 JOIN " &
                            " STU_HoSoSinhVien c ON c.ID_sv = b.ID_sv JOIN " &
                            " dmMonHoc d ON a.ID_mons = d.ID_mon " &
                            " WHERE a.ID_dot_thi_phong <> " & dr("ID_dot_thi_phong") & " AND b.ID_sv = '" & dtSinhVien.Rows(sv_idx)("ID_sv") & "' AND " &
                            " CONVERT(DATE,a.Ngay_thi) = '" & ConvertDateToStringSql(ngay_thi) & "' AND " &
                            " CONVERT(INT,tg.Gio_bat_dau_code) <= " & Gio_ket_thuc_code & " AND " &
                            " CONVERT(INT,dg.Gio_ket_thuc_code) >= " & Gio_bat_dau_code,
                            False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime)
                        )
                        ' Exam-clash rows take the subject, room, date and period from the other
                        ' room, but Ky_hieu from the scanned one.
                        For Each dtr As DataRow In dtTrungLichThi.Rows
                            Dim dtr_new As DataRow = dt.NewRow
                            dtr_new("Loai_trung") = "Trùng lịch thi"
                            dtr_new("Ky_hieu") = dr("Ky_hieu")
                            dtr_new("Ten_mon") = dtr("Ten_mon")
                            dtr_new("Ten_phong") = dtr("Ten_phong")
                            dtr_new("Ngay_thi") = dtr("Ngay_thi")
                            ' Tu_tiet is stored here as the raw value, so 1 is added to match the
                            ' displayed numbering used for class-clash rows.
                            dtr_new("Tu_tiet") = dtr("Tu_tiet") + 1
                            dtr_new("Ma_sv") = dtr("Ma_sv")
                            dtr_new("Ho_ten") = dtr("Ho_ten")
                            dtr_new("Ten_lop_hp") = ""
                            dtr_new("Tu_ngay") = ""
                            dtr_new("Den_ngay") = ""
                            dtr_new("Ghi_chu") = "Trùng lịch thi môn " & dtr("Ten_mon")
                            dt.Rows.Add(dtr_new)
                        Next
                    Next

                End If
            Next

            ' The notice is shown before the export, so the export starts only after the user
            ' dismisses it. An empty result table is still exported.
            Thongbao("Hoàn thành, nhấn Ok để lưu dữ liệu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ExportDataTableToExcel(dt)

        Catch ex As Exception
            ' Any failure, including a bad cast or a query error, ends the whole scan. Rows
            ' gathered so far are not exported.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnInDanhSachLichPhanCongGiaoVien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachLichPhanCongGiaoVien.ItemClick
        Try
            ' With no batch chosen, nothing is loaded or printed.
            If luDot.Text = "" Then Return

            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")

            ' Tu_tiet is returned one higher than stored, for display. Thoi_gian_lam_bai starts as
            ' So_tiet * 30, and missing time codes become 0 so the loop below can recognise them.
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(
                " SELECT DISTINCT Convert(bit,0) AS Chon, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.[Group], isNull(e.ID_bm,0) as ID_bm, a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, 
 a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, c.So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, dbo.getListTenMon(a.ID_mons) As _Ten_mon, dbo.getListTenMon(a.ID_mons) + N' -Mã đề ' + CONVERT(NVARCHAR(10),a.[Group]) As Ten_mon, 
 dbo.getListKyHieuMon(a.ID_mons) As Ky_hieu,  gv1.Ma_cb As Ma_cb1, gv1.Ho_ten As Giao_vien1, gv2.Ma_cb As Ma_cb2, gv2.Ho_ten As Giao_vien2, 
 f.So_tin_chi, f.Pham_vi_mon,(SELECT COUNT(*) FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = a.ID_dot_thi_phong) AS Si_so_da_chia, 
 tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, i.Bo_mon, k.Ten_khoa, 
 CONCAT(tg.Gio_bat_dau,' - ',dg.Gio_ket_thuc) AS Thoi_gian, a.So_tiet * 30 AS Thoi_gian_lam_bai 
 FROM TCT_DotThi_Phong a LEFT JOIN 
 dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
 dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
 PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
 PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
 dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN 
 TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN 
 dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN 
 TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons LEFT JOIN 
 dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
 dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 LEFT JOIN 
 dmBoMon i ON e.ID_bm = i.ID_bm LEFT JOIN 
 dmKhoa k ON i.ID_khoa = k.ID_khoa 
 WHERE a.ID_dot_thi = " & luDot.EditValue & vbNewLine &
                " ORDER BY a.Ngay_thi, a.ID_mons, a.Ten_phong", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))

            ' Durations are recomputed in place on the loaded table before it is handed to the
            ' report.
            For Each dr As DataRow In dt.Rows
                If IsDate(dr("Ngay_thi").ToString) And IsNumeric(dr("Gio_bat_dau_code").ToString) And IsNumeric(dr("Gio_ket_thuc_code").ToString) Then
                    ' A code of 0 comes from the ISNULL defaults, which means the period has no
                    ' dmGioThi row. Those rooms keep the So_tiet * 30 value.
                    If dr("Gio_bat_dau_code") > 0 And dr("Gio_ket_thuc_code") > 0 Then
                        Dim yyyyMMdd As Object = CDate(dr("Ngay_thi").ToString).ToString("yyyyMMdd")
                        ' Each code is appended to the date and parsed as HHmmss, so it must have
                        ' exactly six digits. Otherwise ParseExact throws and the catch block
                        ' reports the error.
                        Dim bat_dau As DateTime = DateTime.ParseExact(yyyyMMdd & dr("Gio_bat_dau_code"), "yyyyMMddHHmmss", CultureInfo.InvariantCulture)
                        Dim ket_thuc As DateTime = DateTime.ParseExact(yyyyMMdd & dr("Gio_ket_thuc_code"), "yyyyMMddHHmmss", CultureInfo.InvariantCulture)
                        ' For example, codes 073000 and 090000 give 90 minutes. The Double result
                        ' is narrowed to Integer on assignment.
                        Dim so_phut As Integer = (ket_thuc - bat_dau).TotalMinutes
                        dr("Thoi_gian_lam_bai") = so_phut
                    End If
                End If
            Next
            ' The wait form is closed here, before the report is built and shown. The Finally
            ' block closes it again on both paths.
            SplashScreenManager.CloseForm(False)

            ' The title combines the semester's EditValue with the school-year text shown in its
            ' lookup.
            Dim rpt As New rptLichThiDuKien(dt, "LỊCH THI VÀ CBCT DỰ KIẾN HỌC KỲ " & luHocKy.EditValue & " NĂM HỌC " & luNamHoc.Text)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
