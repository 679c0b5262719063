' Prints three reports for the chosen exam round's computer-lab rooms: a record of supervision
' while exam papers are prepared, a list for invigilators to sign, and a lab exam timetable. Each
' button handler follows the same path. In design mode it opens the empty report layout. Otherwise
' it asks frmTuyChonInTCT for optional date, shift and period filters, builds one SQL query over
' the round's rooms, loads it through Connect.SelectTable, adds title columns and passes the table
' to mdlCommon.PrintXtraReport. The handlers share only form state (luDot, luHocKy, luNamHoc and
' the room grid's data source), and only the report class and title text differ between them.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and prints the supervision record for lab rooms in the selected round, after the user
    ''' picks filters in the options dialog.
    ''' </summary>
    Private Sub btnBienBanGiamSatLamDePhongMay_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBienBanGiamSatLamDePhongMay.ItemClick
        Try
            ' In design mode the button opens the report layout with no data instead of printing,
            ' and the rest of the handler is skipped.
            If gAllowDesign Then
                mdlCommon.DesignXtraReport(New rptVELVORIA_BienBanGiamSatLamDeKetThucHocPhan(Nothing))
                Return
            End If

            ' Nothing is printed until a round is chosen in luDot, because its EditValue becomes
            ' the ID_dot_thi the query filters on.
            If luDot.Text = "" Then Exit Sub
            ' The options dialog is seeded with the room grid's current data source and stays
            ' alive until the report has been printed, because the Using block spans the whole
            ' report branch.
            Using check As New frmTuyChonInTCT(grcDanhSachPhong.DataSource)
            check.ShowDialog()
            ' The report is built only when the dialog leaves a true value in its Tag; any other
            ' close skips to disposal and the Finally block.
            If check.Tag Then
                ' The wait form is shown only after the modal options dialog has closed, so it
                ' never sits over that dialog.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")
                ' Selects one row per room session of the round. The room join chain keeps only
                ' rooms whose dmLoaiPhong type has Thuc_hanh = 1. The inner joins to
                ' PLAN_KeHoachTuan and TCT_DotThi_ThiSinh drop any session whose date falls in no
                ' planned week or that has no candidates. Si_so_da_chia counts distinct students
                ' placed in the room, beside the planned a.Si_so. Tuan reads like "Tuần 3 (10 - "
                ' plus Den_ngay in style 103 (dd/mm/yyyy). Thu maps DATEPART(dw) 1 to Sunday,
                ' which depends on the server's DATEFIRST setting. Bo_mon and Ten_khoa come back
                ' as empty strings.
                Dim sql = String.Format("SELECT DISTINCT CONCAT(N'Tuần ', kht.Tuan_thu, ' (', DAY(kht.Tu_ngay),' - ', CONVERT(NVARCHAR(10),kht.Den_ngay,103),')') AS Tuan, a.Ngay_thi, 
CASE 
   WHEN DATEPART(dw, a.Ngay_thi) = 1 THEN N'Chủ nhật'
   WHEN DATEPART(dw, a.Ngay_thi) = 2 THEN N'Thứ hai'
   WHEN DATEPART(dw, a.Ngay_thi) = 3 THEN N'Thứ ba'
   WHEN DATEPART(dw, a.Ngay_thi) = 4 THEN N'Thứ tư'
   WHEN DATEPART(dw, a.Ngay_thi) = 5 THEN N'Thứ năm'
   WHEN DATEPART(dw, a.Ngay_thi) = 6 THEN N'Thứ sáu'
   WHEN DATEPART(dw, a.Ngay_thi) = 7 THEN N'Thứ bảy'
END AS Thu,a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so, a.Ten_phong, c.So_phong, 
COUNT(DISTINCT ts.ID_sv) AS Si_so_da_chia, gv1.Ho_ten AS Giao_vien1, bm1.Bo_mon AS Bo_mon1, gv2.Ho_ten AS Giao_vien2, bm2.Bo_mon AS Bo_mon2, '' AS Bo_mon,
k1.Ten_khoa AS Ten_khoa1, k2.Ten_khoa AS Ten_khoa2, '' AS Ten_khoa 
FROM dbo.TCT_DotThi_Phong a LEFT JOIN
dbo.dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
dbo.dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
dbo.dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN
dbo.TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND a.[Group] = f.[Group] AND a.ID_thanh_phan_thi = f.ID_thanh_phan_thi LEFT JOIN 
dbo.TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND a.[Group] = h.[Group] AND a.ID_thanh_phan_thi = h.ID_thanh_phan_thi LEFT JOIN 
dbo.dmGioThi tg ON tg.Tiet = a.Tu_tiet JOIN 
--dbo.PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = f.ID_lop_tc JOIN 
dbo.PLAN_KeHoachTuan kht ON a.Ngay_thi BETWEEN kht.Tu_ngay AND kht.Den_ngay JOIN 
dbo.TCT_DotThi_ThiSinh ts ON ts.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN 
dbo.PLAN_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1 LEFT JOIN 
dbo.dmBoMon bm1 ON bm1.ID_bm = gv1.ID_bm LEFT JOIN 
dbo.dmKhoa k1 ON k1.ID_khoa = bm1.ID_khoa LEFT JOIN 
dbo.PLAN_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2 LEFT JOIN 
dbo.dmBoMon bm2 ON bm2.ID_bm = gv2.ID_bm LEFT JOIN 
dbo.dmKhoa k2 ON k2.ID_khoa = bm2.ID_khoa LEFT JOIN 
dbo.dmLoaiPhong lp ON lp.ID_loai_phong = c.ID_loai_phong 
WHERE lp.Thuc_hanh = 1 AND a.Tu_tiet >=0 AND a.ID_dot_thi = {0}", luDot.EditValue)

                ' Each dialog filter is a comma-separated string. A filter is added only when its
                ' string is non-empty and not exactly ", ". All filters are appended with AND, so
                ' they must come before the GROUP BY text added below.
                If Not String.IsNullOrEmpty(check.Ngay_this) And Not check.Ngay_this = ", " Then
                    ' Splitting on the comma alone leaves any space after it in each piece, and
                    ' every piece must then be readable by CDate.
                    Dim dates As List(Of String) = check.Ngay_this.Split(","c).ToList()
                    Dim formattedDates As New List(Of String)()
                    For Each dateStr As String In dates
                        ' Each picked date is parsed with CDate under the current culture and
                        ' rewritten as a quoted yyyy-MM-dd literal. Picking two dates therefore
                        ' gives an IN list of two quoted literals.
                        formattedDates.Add("'" & CDate(dateStr).ToString("yyyy-MM-dd") & "'")
                    Next
                    sql &= String.Format(" AND a.Ngay_thi IN ({0})", String.Join(",", formattedDates))
                End If
                If Not String.IsNullOrEmpty(check.Cas) And Not check.Cas = ", " Then
                    ' Shift numbers go through ToIntegerList and are matched against dmGioThi.Ca,
                    ' the exam-time row joined on the session's starting period.
                    sql &= String.Format(" AND tg.Ca IN ({0})", ToIntegerList(check.Cas))
                End If
                If Not String.IsNullOrEmpty(check.Tiets) And Not check.Tiets = ", " Then
                    ' tg.Tiet equals a.Tu_tiet through the join, so this filter picks sessions by
                    ' their starting period.
                    sql &= String.Format(" AND tg.Tiet IN ({0})", ToIntegerList(check.Tiets))
                End If
                ' The GROUP BY lists every column that is not aggregated, so COUNT(DISTINCT
                ' ts.ID_sv) is per session and room. Rows come out ordered by date, start period,
                ' subject name and room name.
                sql &= "
GROUP BY kht.Tuan_thu, kht.Tu_ngay, kht.Den_ngay, a.Ngay_thi, a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so, a.Ten_phong, c.So_phong, gv1.Ho_ten, bm1.Bo_mon, gv2.Ho_ten, bm2.Bo_mon, k1.Ten_khoa, k2.Ten_khoa
ORDER BY a.Ngay_thi, a.Tu_tiet, e.Ten_mon, a.Ten_phong"

                Dim dt = Connect.SelectTable(sql, False, 300)

                ' An empty result stops here with a notice. The Using block still disposes the
                ' dialog and the Finally block closes the wait form, so no report is built.
                If dt.Rows.Count = 0 Then
                    MessageBox.Show("Không có dữ liệu cho báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' Title columns are added to the result table itself, so the report reads them
                ' from the same rows as the data. The first call passes an empty title before the
                ' two named ones.
                mdlCommon.AddTieuDe(dt, "")
                mdlCommon.AddTieuDe(dt, "Tieu_de1", "BIÊN BẢN GIÁM SÁT LÀM ĐỀ THI KẾT THÚC HỌC PHẦN")
                ' Tieu_de2 combines the semester, school year and round number, both numbers
                ' passed through mdlCommon.ConvertToRoman, with the round's start and end as
                ' dd/MM. These values come from the selected luDot row, so a missing or
                ' non-convertible Dot_thi, Tu_ngay or Den_ngay throws into the Catch block.
                mdlCommon.AddTieuDe(dt, "Tieu_de2", String.Format("HỌC KỲ {0} - NĂM HỌC {1} (ĐỢT {2}: TỪ {3} ĐẾN {4})",
                                                      mdlCommon.ConvertToRoman(CInt(luHocKy.EditValue)), luNamHoc.Text, mdlCommon.ConvertToRoman(CInt(luDot.GetSelectedDataRow()("Dot_thi"))), CDate(luDot.GetSelectedDataRow()("Tu_ngay")).ToString("dd/MM"), CDate(luDot.GetSelectedDataRow()("Den_ngay")).ToString("dd/MM")))

                ' The same report class is built with Nothing in design mode and with the filled
                ' table here.
                Dim rpt As New rptVELVORIA_BienBanGiamSatLamDeKetThucHocPhan(dt)
                mdlCommon.PrintXtraReport(rpt)
            End If
            End Using
        Catch ex As Exception
            ' Any failure, including a query error or a date from the dialog that CDate cannot
            ' read, is shown as a message rather than rethrown.
            Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every exit path, including the design-mode return and the early exits, so
            ' the wait form is closed whenever it was opened.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the invigilator sign-off list from the same query and filters as the supervision
    ''' record above. Only the report class and the Tieu_de1 text change, so a change to the query
    ''' or filters has to be repeated in all three handlers.
    ''' </summary>
    Private Sub btnBienBanCoiThiPhongMay_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBienBanCoiThiPhongMay.ItemClick
        Try
            If gAllowDesign Then
                mdlCommon.DesignXtraReport(New rptVELVORIA_DanhSachCanBoCoiThiKyTenGiamSat(Nothing))
                Return
            End If

            If luDot.Text = "" Then Exit Sub
            Using check As New frmTuyChonInTCT(grcDanhSachPhong.DataSource)
            check.ShowDialog()
            ' As in the first handler, the Tag set by the dialog decides whether anything is
            ' queried.
            If check.Tag Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")
                Dim sql = String.Format("SELECT DISTINCT CONCAT(N'Tuần ', kht.Tuan_thu, ' (', DAY(kht.Tu_ngay),' - ', CONVERT(NVARCHAR(10),kht.Den_ngay,103),')') AS Tuan, a.Ngay_thi, 
CASE 
   WHEN DATEPART(dw, a.Ngay_thi) = 1 THEN N'Chủ nhật'
   WHEN DATEPART(dw, a.Ngay_thi) = 2 THEN N'Thứ hai'
   WHEN DATEPART(dw, a.Ngay_thi) = 3 THEN N'Thứ ba'
   WHEN DATEPART(dw, a.Ngay_thi) = 4 THEN N'Thứ tư'
   WHEN DATEPART(dw, a.Ngay_thi) = 5 THEN N'Thứ năm'
   WHEN DATEPART(dw, a.Ngay_thi) = 6 THEN N'Thứ sáu'
   WHEN DATEPART(dw, a.Ngay_thi) = 7 THEN N'Thứ bảy'
END AS Thu,a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so, a.Ten_phong, c.So_phong, 
COUNT(DISTINCT ts.ID_sv) AS Si_so_da_chia, gv1.Ho_ten AS Giao_vien1, bm1.Bo_mon AS Bo_mon1, gv2.Ho_ten AS Giao_vien2, bm2.Bo_mon AS Bo_mon2, '' AS Bo_mon,
k1.Ten_khoa AS Ten_khoa1, k2.Ten_khoa AS Ten_khoa2, '' AS Ten_khoa 
FROM dbo.TCT_DotThi_Phong a LEFT JOIN
dbo.dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
dbo.dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
dbo.dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN
dbo.TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND a.[Group] = f.[Group] AND a.ID_thanh_phan_thi = f.ID_thanh_phan_thi LEFT JOIN 
dbo.TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND a.[Group] = h.[Group] AND a.ID_thanh_phan_thi = h.ID_thanh_phan_thi LEFT JOIN 
dbo.dmGioThi tg ON tg.Tiet = a.Tu_tiet JOIN 
--dbo.PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = f.ID_lop_tc JOIN 
dbo.PLAN_KeHoachTuan kht ON a.Ngay_thi BETWEEN kht.Tu_ngay AND kht.Den_ngay JOIN 
dbo.TCT_DotThi_ThiSinh ts ON ts.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN 
dbo.PLAN_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1 LEFT JOIN 
dbo.dmBoMon bm1 ON bm1.ID_bm = gv1.ID_bm LEFT JOIN 
dbo.dmKhoa k1 ON k1.ID_khoa = bm1.ID_khoa LEFT JOIN 
dbo.PLAN_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2 LEFT JOIN 
dbo.dmBoMon bm2 ON bm2.ID_bm = gv2.ID_bm LEFT JOIN 
dbo.dmKhoa k2 ON k2.ID_khoa = bm2.ID_khoa LEFT JOIN 
dbo.dmLoaiPhong lp ON lp.ID_loai_phong = c.ID_loai_phong 
WHERE lp.Thuc_hanh = 1 AND a.Tu_tiet >=0 AND a.ID_dot_thi = {0}", luDot.EditValue)

                ' Same filter rules as above: each filter is added only when its string is
                ' non-empty and not ", ", and each picked date becomes a quoted yyyy-MM-dd
                ' literal.
                If Not String.IsNullOrEmpty(check.Ngay_this) And Not check.Ngay_this = ", " Then
                    Dim dates As List(Of String) = check.Ngay_this.Split(","c).ToList()
                    Dim formattedDates As New List(Of String)()
                    For Each dateStr As String In dates
                        formattedDates.Add("'" & CDate(dateStr).ToString("yyyy-MM-dd") & "'")
                    Next
                    sql &= String.Format(" AND a.Ngay_thi IN ({0})", String.Join(",", formattedDates))
                End If
                If Not String.IsNullOrEmpty(check.Cas) And Not check.Cas = ", " Then
                    sql &= String.Format(" AND tg.Ca IN ({0})", ToIntegerList(check.Cas))
                End If
                If Not String.IsNullOrEmpty(check.Tiets) And Not check.Tiets = ", " Then
                    sql &= String.Format(" AND tg.Tiet IN ({0})", ToIntegerList(check.Tiets))
                End If
                sql &= "
GROUP BY kht.Tuan_thu, kht.Tu_ngay, kht.Den_ngay, a.Ngay_thi, a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so, a.Ten_phong, c.So_phong, gv1.Ho_ten, bm1.Bo_mon, gv2.Ho_ten, bm2.Bo_mon, k1.Ten_khoa, k2.Ten_khoa
ORDER BY a.Ngay_thi, a.Tu_tiet, e.Ten_mon, a.Ten_phong"

                Dim dt = Connect.SelectTable(sql, False, 300)

                ' An empty result ends the handler with a notice. The Finally block still closes
                ' the wait form.
                If dt.Rows.Count = 0 Then
                    MessageBox.Show("Không có dữ liệu cho báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                mdlCommon.AddTieuDe(dt, "")
                mdlCommon.AddTieuDe(dt, "Tieu_de1", "DANH SÁCH CÁN BỘ COI THI KÝ TÊN THI KẾT THÚC HỌC PHẦN")
                ' Tieu_de2 follows the same layout as the supervision record: semester, year,
                ' round and day/month range in one line.
                mdlCommon.AddTieuDe(dt, "Tieu_de2", String.Format("HỌC KỲ {0} - NĂM HỌC {1} (ĐỢT {2}: TỪ {3} ĐẾN {4})",
                                                      mdlCommon.ConvertToRoman(CInt(luHocKy.EditValue)), luNamHoc.Text, mdlCommon.ConvertToRoman(CInt(luDot.GetSelectedDataRow()("Dot_thi"))), CDate(luDot.GetSelectedDataRow()("Tu_ngay")).ToString("dd/MM"), CDate(luDot.GetSelectedDataRow()("Den_ngay")).ToString("dd/MM")))

                ' The report receives the table with its Tieu_de columns already added.
                Dim rpt As New rptVELVORIA_DanhSachCanBoCoiThiKyTenGiamSat(dt)
                mdlCommon.PrintXtraReport(rpt)
            End If
            End Using
        Catch ex As Exception
            Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the lab exam timetable. The query and filtering match the two handlers above, and the
    ''' titles are split across the two lines differently.
    ''' </summary>
    Private Sub btnLichThiPhongMay_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLichThiPhongMay.ItemClick
        Try
            If gAllowDesign Then
                mdlCommon.DesignXtraReport(New rptVELVORIA_LichThiKetThucHocPhanPhongMay(Nothing))
                Return
            End If

            If luDot.Text = "" Then Exit Sub
            Using check As New frmTuyChonInTCT(grcDanhSachPhong.DataSource)
            check.ShowDialog()
            If check.Tag Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")
                Dim sql = String.Format("SELECT DISTINCT CONCAT(N'Tuần ', kht.Tuan_thu, ' (', DAY(kht.Tu_ngay),' - ', CONVERT(NVARCHAR(10),kht.Den_ngay,103),')') AS Tuan, a.Ngay_thi, 
CASE 
   WHEN DATEPART(dw, a.Ngay_thi) = 1 THEN N'Chủ nhật'
   WHEN DATEPART(dw, a.Ngay_thi) = 2 THEN N'Thứ hai'
   WHEN DATEPART(dw, a.Ngay_thi) = 3 THEN N'Thứ ba'
   WHEN DATEPART(dw, a.Ngay_thi) = 4 THEN N'Thứ tư'
   WHEN DATEPART(dw, a.Ngay_thi) = 5 THEN N'Thứ năm'
   WHEN DATEPART(dw, a.Ngay_thi) = 6 THEN N'Thứ sáu'
   WHEN DATEPART(dw, a.Ngay_thi) = 7 THEN N'Thứ bảy'
END AS Thu,a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so, a.Ten_phong, c.So_phong, 
COUNT(DISTINCT ts.ID_sv) AS Si_so_da_chia, gv1.Ho_ten AS Giao_vien1, bm1.Bo_mon AS Bo_mon1, gv2.Ho_ten AS Giao_vien2, bm2.Bo_mon AS Bo_mon2, '' AS Bo_mon,
k1.Ten_khoa AS Ten_khoa1, k2.Ten_khoa AS Ten_khoa2, '' AS Ten_khoa 
FROM dbo.TCT_DotThi_Phong a LEFT JOIN
dbo.dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
dbo.dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
dbo.dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN
dbo.TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND a.[Group] = f.[Group] AND a.ID_thanh_phan_thi = f.ID_thanh_phan_thi LEFT JOIN 
dbo.TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND a.[Group] = h.[Group] AND a.ID_thanh_phan_thi = h.ID_thanh_phan_thi LEFT JOIN 
dbo.dmGioThi tg ON tg.Tiet = a.Tu_tiet JOIN 
--dbo.PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = f.ID_lop_tc JOIN 
dbo.PLAN_KeHoachTuan kht ON a.Ngay_thi BETWEEN kht.Tu_ngay AND kht.Den_ngay JOIN 
dbo.TCT_DotThi_ThiSinh ts ON ts.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN 
dbo.PLAN_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1 LEFT JOIN 
dbo.dmBoMon bm1 ON bm1.ID_bm = gv1.ID_bm LEFT JOIN 
dbo.dmKhoa k1 ON k1.ID_khoa = bm1.ID_khoa LEFT JOIN 
dbo.PLAN_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2 LEFT JOIN 
dbo.dmBoMon bm2 ON bm2.ID_bm = gv2.ID_bm LEFT JOIN 
dbo.dmKhoa k2 ON k2.ID_khoa = bm2.ID_khoa LEFT JOIN 
dbo.dmLoaiPhong lp ON lp.ID_loai_phong = c.ID_loai_phong 
WHERE lp.Thuc_hanh = 1 AND a.Tu_tiet >=0 AND a.ID_dot_thi = {0}", luDot.EditValue)

                ' Date, shift and period filters follow the same rules as in the other two
                ' handlers.
                If Not String.IsNullOrEmpty(check.Ngay_this) And Not check.Ngay_this = ", " Then
                    Dim dates As List(Of String) = check.Ngay_this.Split(","c).ToList()
                    Dim formattedDates As New List(Of String)()
                    For Each dateStr As String In dates
                        formattedDates.Add("'" & CDate(dateStr).ToString("yyyy-MM-dd") & "'")
                    Next
                    sql &= String.Format(" AND a.Ngay_thi IN ({0})", String.Join(",", formattedDates))
                End If
                If Not String.IsNullOrEmpty(check.Cas) And Not check.Cas = ", " Then
                    sql &= String.Format(" AND tg.Ca IN ({0})", ToIntegerList(check.Cas))
                End If
                If Not String.IsNullOrEmpty(check.Tiets) And Not check.Tiets = ", " Then
                    sql &= String.Format(" AND tg.Tiet IN ({0})", ToIntegerList(check.Tiets))
                End If
                sql &= "
GROUP BY kht.Tuan_thu, kht.Tu_ngay, kht.Den_ngay, a.Ngay_thi, a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so, a.Ten_phong, c.So_phong, gv1.Ho_ten, bm1.Bo_mon, gv2.Ho_ten, bm2.Bo_mon, k1.Ten_khoa, k2.Ten_khoa
ORDER BY a.Ngay_thi, a.Tu_tiet, e.Ten_mon, a.Ten_phong"

                ' The timetable is built from the same ordering by date, start period, subject and
                ' room as the other reports.
                Dim dt = Connect.SelectTable(sql, False, 300)

                If dt.Rows.Count = 0 Then
                    MessageBox.Show("Không có dữ liệu cho báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                mdlCommon.AddTieuDe(dt, "")
                ' Here Tieu_de1 carries the semester and school year and Tieu_de2 only the round
                ' and its range. In the other two reports both go into Tieu_de2.
                mdlCommon.AddTieuDe(dt, "Tieu_de1", String.Format("LỊCH THI KẾT THÚC HỌC PHẦN HỌC KỲ {0} - NĂM HỌC {1} ", mdlCommon.ConvertToRoman(CInt(luHocKy.EditValue)), luNamHoc.Text))
                mdlCommon.AddTieuDe(dt, "Tieu_de2", String.Format("(ĐỢT {0}: TỪ {1} ĐẾN {2})", mdlCommon.ConvertToRoman(CInt(luDot.GetSelectedDataRow()("Dot_thi"))), CDate(luDot.GetSelectedDataRow()("Tu_ngay")).ToString("dd/MM"), CDate(luDot.GetSelectedDataRow()("Den_ngay")).ToString("dd/MM")))

                ' rptVELVORIA_LichThiKetThucHocPhanPhongMay gets the table only after both title
                ' lines are set, matching what the design-mode branch opens with Nothing.
                Dim rpt As New rptVELVORIA_LichThiKetThucHocPhanPhongMay(dt)
                mdlCommon.PrintXtraReport(rpt)
            End If
            End Using
        Catch ex As Exception
            Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closes the wait form on every path, as in the other two handlers.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
