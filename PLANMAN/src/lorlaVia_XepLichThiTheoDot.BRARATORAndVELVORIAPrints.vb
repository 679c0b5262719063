' Four ribbon-button handlers on the exam-scheduling form, plus one helper, build and print
' exam-period reports. Each handler has the same flow: it checks the selected period or a dialog's
' result, shows a wait form, builds a SQL string, loads it with Connect.SelectTable, adds title
' columns with AddTieuDe and passes the table to an XtraReport through PrintXtraReport. The wait
' form is closed before the report opens and again in each Finally, so an error path also
' dismisses it. Several handlers read the shared lookups luDot, luHocKy and luNamHoc for filters
' and titles. The comma-separated lists returned by the option dialogs go through ToIntegerList
' before they are put into IN clauses.
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    Private Sub btnBRARATOR_InLichKiemTraKetThucDuKien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBRARATOR_InLichKiemTraKetThucDuKien.ItemClick
        Try
            ' Only a numeric period id continues, because the value is joined straight into the
            ' WHERE clause below.
            If Not IsNumeric(luDot.EditValue) Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu lịch thi ...")

            Dim sSQL_lich_thi As String = ""
            ' Thoi_gian_lam_bai is the minutes from the start of the first period (tg) to the end
            ' of the last period (dg) of the sitting.
            sSQL_lich_thi += "SELECT DISTINCT a.Ngay_thi, tg.Gio_bat_dau, e.Ten_mon, DATEDIFF( MINUTE , tg.TimeStart , dg.TimeEnd ) Thoi_gian_lam_bai, g.Ten_hinh_thuc, a.Ten_lops, c.So_phong, " & vbCrLf
            sSQL_lich_thi += "gv1.Ho_ten AS Giao_vien1, gv2.Ho_ten AS Giao_vien2 " & vbCrLf
            sSQL_lich_thi += "FROM TCT_DotThi_Phong a LEFT JOIN " & vbCrLf
            sSQL_lich_thi += "dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN " & vbCrLf
            sSQL_lich_thi += "dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN " & vbCrLf
            sSQL_lich_thi += "PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN " & vbCrLf
            sSQL_lich_thi += "PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN " & vbCrLf
            sSQL_lich_thi += "dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN " & vbCrLf
            sSQL_lich_thi += "TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN " & vbCrLf
            sSQL_lich_thi += "dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN " & vbCrLf
            ' This is the only inner join here, so only subjects that have a row in
            ' TCT_DotThi_DuKienMoPhong for this period are printed; all other lookups are LEFT
            ' joins and may be NULL.
            sSQL_lich_thi += "TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons LEFT JOIN " & vbCrLf
            sSQL_lich_thi += "dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN " & vbCrLf
            ' The last period is Tu_tiet + So_tiet - 1: Tu_tiet 3 with So_tiet 2 looks up period
            ' 4. Rows with a negative Tu_tiet get no end row, so their duration comes out NULL.
            sSQL_lich_thi += "dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 LEFT JOIN " & vbCrLf
            sSQL_lich_thi += "dmCaHoc ct ON tg.Ca = ct.Ca " & vbCrLf
            sSQL_lich_thi += "WHERE a.ID_dot_thi = " & luDot.EditValue & vbCrLf
            sSQL_lich_thi += "ORDER BY a.Ngay_thi, tg.Gio_bat_dau"
            Dim tblLichThi As DataTable = Connect.SelectTable(sSQL_lich_thi)
            ' This is an untyped text column that the loop below fills with the weekday and date
            ' label for the report.
            tblLichThi.Columns.Add("Ngay_thi_info")

            AddTieuDe(tblLichThi)
            ' The title reads Dot_thi and Tu_ngay from the row currently selected in luDot;
            ' Tu_ngay gives the month shown in Tieu_de2.
            AddTieuDe(tblLichThi, "Tieu_de1", "LỊCH KIỂM TRA DỰ KIẾN KẾT THÚC MĐ/MH LẦN" & luDot.GetSelectedDataRow()("Dot_thi"))
            AddTieuDe(tblLichThi, "Tieu_de2", String.Format("(Tháng {0})", CDate(luDot.GetSelectedDataRow()("Tu_ngay")).ToString("MM/yyyy")))

            For Each Row As DataRow In tblLichThi.Rows
                ' Rows without an exam date keep an empty label instead of failing in CDate.
                If Not String.IsNullOrEmpty(Row("Ngay_thi").ToString) Then
                    Dim iRow As Integer = ConvertDateToInteger(CDate(Row("Ngay_thi").ToString))
                    ' ConvertDateToInteger's value 6 maps to "Chủ nhật"; any other value n becomes
                    ' "Thứ n+2", so 0 gives "Thứ 2". The label is two lines: weekday, then "Ngày
                    ' dd/MM/yyyy".
                    Row("Ngay_thi_info") = IIf(iRow = 6, "Chủ nhật", "Thứ " & CInt(iRow + 2)) & vbCrLf & "Ngày " & CDate(Row("Ngay_thi").ToString).ToString("dd/MM/yyyy")
                End If
            Next

            SplashScreenManager.CloseForm(False)

            Dim rpt As New rptLichKiemTraDuKienKetThucHocPhan(tblLichThi)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnVELVORIA_TongHopGioCoiThiChiTiet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnVELVORIA_TongHopGioCoiThiChiTiet.ItemClick
        Try
            ' The options dialog supplies term, school year, period, period name and staff id; its
            ' Tag is read as a Boolean to tell whether the user confirmed.
            Dim frmTuyChonIn As New frmTuyChonDotThi
            frmTuyChonIn.ShowDialog()

            If frmTuyChonIn.Tag Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu lịch thi ...")

                ' The Thu column gives 'CN' when SQL Server's WEEKDAY is 1 and the bare number
                ' otherwise, so it follows the server's DATEFIRST setting. The derived table x
                ' counts distinct candidates per room, and its LEFT JOIN leaves So_luong NULL for
                ' empty rooms. The inner joins to dmGioThi and dmPhongHoc drop rooms that have no
                ' matching period or room row.
                Dim sSQL As String = "SELECT DISTINCT tdtp.ID_dot_thi_phong, mh.Ky_hieu, mh.Ten_mon, tdtm.So_tin_chi, tdtp.Ten_lops, tdtp.Ten_lop_hps, " & vbCrLf &
                                     "CASE WHEN DATEPART(WEEKDAY, tdtp.Ngay_thi) = 1 Then N'CN' ELSE CAST(DATEPART(WEEKDAY, tdtp.Ngay_thi) AS NVARCHAR(2)) END AS Thu, tdtp.Ngay_thi, tdtp.Tu_tiet, " & vbCrLf &
                                     "x.So_luong, tgt.Gio_bat_dau, ph.So_phong, tdtm.So_phut_thi, gv1.Ho_ten AS Ho_ten_cb1, gv2.Ho_ten AS Ho_ten_cb2 " & vbCrLf &
                                     "FROM TCT_DotThi_Phong tdtp JOIN " & vbCrLf &
                                     "TCT_DotThi_Mon tdtm ON tdtp.ID_dot_thi = tdtm.ID_dot_thi AND tdtp.ID_mons = tdtm.ID_mon AND tdtp.[Group] = tdtm.[Group] AND tdtp.ID_thanh_phan_thi = tdtm.ID_thanh_phan_thi JOIN " & vbCrLf &
                                     "TCT_DotThi tdt ON tdtp.ID_dot_thi = tdt.ID_dot_thi JOIN " & vbCrLf &
                                     "dmMonHoc mh ON tdtm.ID_mon = mh.ID_mon JOIN " & vbCrLf &
                                     "dmGioThi tgt ON tdtp.Tu_tiet = tgt.Tiet JOIN " & vbCrLf &
                                     "dmPhongHoc ph ON tdtp.ID_phong = ph.ID_phong LEFT JOIN " & vbCrLf &
                                     "PLAN_GiaoVien gv1 ON tdtp.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN " & vbCrLf &
                                     "PLAN_GiaoVien gv2 ON tdtp.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN " & vbCrLf &
                                     "( " & vbCrLf &
                                     "SELECT DISTINCT tdtts.ID_dot_thi_phong, COUNT(DISTINCT tdtts.ID_sv) AS So_luong " & vbCrLf &
                                     "FROM TCT_DotThi_ThiSinh tdtts " & vbCrLf &
                                     "GROUP BY tdtts.ID_dot_thi_phong " & vbCrLf &
                                     ") x ON tdtp.ID_dot_thi_phong = x.ID_dot_thi_phong " & vbCrLf &
                                     "WHERE 1=1"

                ' "WHERE 1=1" above lets every optional filter start with AND. Each filter that
                ' applies also extends this subtitle, so the heading lists only the criteria
                ' actually used.
                Dim sKetThuc As String = "KỲ KẾT THÚC HỌC PHẦN"
                ' On a single-line If, the statements after the colon belong to the If, so the
                ' filter and the subtitle text are added together or not at all.
                If frmTuyChonIn.Hoc_ky > 0 Then sSQL += " AND tdt.Hoc_ky = " & frmTuyChonIn.Hoc_ky : sKetThuc += " HỌC KỲ " & ConvertToRoman(frmTuyChonIn.Hoc_ky)
                ' Single quotes in the school year are doubled, because it is embedded as a SQL
                ' string literal.
                If Not String.IsNullOrEmpty(frmTuyChonIn.Nam_hoc) Then sSQL += String.Format(" AND tdt.Nam_hoc = '{0}'", frmTuyChonIn.Nam_hoc.Replace("'", "''")) : sKetThuc += " NĂM HỌC " & frmTuyChonIn.Nam_hoc
                If frmTuyChonIn.ID_dot_thi > 0 Then sSQL += " AND tdt.ID_dot_thi = " & frmTuyChonIn.ID_dot_thi : sKetThuc += " - ĐỢT " & frmTuyChonIn.Ten_dot_thi
                ' The same staff id fills both placeholders, so a room matches when that person is
                ' either the first or the second invigilator.
                If IsGuid(frmTuyChonIn.ID_cb) Then sSQL += String.Format(" AND (gv1.ID_cb = '{0}' OR gv2.ID_cb = '{1}')", frmTuyChonIn.ID_cb, frmTuyChonIn.ID_cb)
                sSQL += vbCrLf & "ORDER BY tdtp.Ngay_thi, tdtp.Tu_tiet, mh.Ten_mon, tdtp.Ten_lops, ph.So_phong"

                Dim tblTongHopGioCoiThi As DataTable = Connect.SelectTable(sSQL)

                AddTieuDe(tblTongHopGioCoiThi)
                AddTieuDe(tblTongHopGioCoiThi, "Tieu_de1", "BẢNG TỔNG HỢP GIỜ COI THI")
                ' Tieu_de2 uses Nam_hoc even when no year was chosen, which leaves just "Năm học
                ' ".
                AddTieuDe(tblTongHopGioCoiThi, "Tieu_de2", "Năm học " & frmTuyChonIn.Nam_hoc)
                AddTieuDe(tblTongHopGioCoiThi, "Tieu_de3", "BẢNG TỔNG HỢP GIỜ COI THI")
                AddTieuDe(tblTongHopGioCoiThi, "Tieu_de4", sKetThuc)

                SplashScreenManager.CloseForm(False)

                Dim rpt As New rptVELVORIA_BangTongHopGioCoiThiChiTiet(tblTongHopGioCoiThi)
                PrintXtraReport(rpt)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnVELVORIA_DanhSachCanBoCoiThiDuKien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnVELVORIA_DanhSachCanBoCoiThiDuKien.ItemClick
        Try
            ' An empty period text stops the handler before any query runs.
            If luDot.Text = "" Then Exit Sub

            ' The distinct non-null exam dates of the period are loaded so the options dialog can
            ' offer them for selection.
            Dim tblDotThi = Connect.SelectTable(String.Format("SELECT DISTINCT Ngay_thi FROM TCT_DotThi_Phong WHERE ID_dot_thi = {0} AND Ngay_thi IS NOT NULL ORDER BY Ngay_thi", luDot.EditValue))

            Dim frmTuyChon As New frmTuyChonInTCT(tblDotThi)
            frmTuyChon.ShowDialog()
            If frmTuyChon.Tag Then

                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")

                ' Tuan labels each row with its planning week, found by the date falling between
                ' Tu_ngay and Den_ngay. For example, week 5 becomes "Tuần 5 (d - dd/MM/yyyy)",
                ' with only the day number for the start. The inner join to TCT_DotThi_ThiSinh
                ' drops rooms with no candidates, and Si_so_da_chia counts the candidate rows per
                ' group. Bo_mon and Ten_khoa are returned as empty columns beside the
                ' per-invigilator values. Rows with a negative Tu_tiet are excluded.
                Dim sSQL As String = String.Format("SELECT DISTINCT CONCAT(N'Tuần ', kht.Tuan_thu, ' (', DAY(kht.Tu_ngay),' - ', CONVERT(NVARCHAR(10),kht.Den_ngay,103),')') AS Tuan, a.Ngay_thi, " & vbCrLf &
                                                   "CASE " & vbCrLf &
                                                   "   WHEN DATEPART(dw, a.Ngay_thi) = 1 THEN N'Chủ nhật'" & vbCrLf &
                                                   "   WHEN DATEPART(dw, a.Ngay_thi) = 2 THEN N'Thứ hai'" & vbCrLf &
                                                   "   WHEN DATEPART(dw, a.Ngay_thi) = 3 THEN N'Thứ ba'" & vbCrLf &
                                                   "   WHEN DATEPART(dw, a.Ngay_thi) = 4 THEN N'Thứ tư'" & vbCrLf &
                                                   "   WHEN DATEPART(dw, a.Ngay_thi) = 5 THEN N'Thứ năm'" & vbCrLf &
                                                   "   WHEN DATEPART(dw, a.Ngay_thi) = 6 THEN N'Thứ sáu'" & vbCrLf &
                                                   "   WHEN DATEPART(dw, a.Ngay_thi) = 7 THEN N'Thứ bảy'" & vbCrLf &
                                                   "END AS Thu, tg.Ca, a.Tu_tiet, tg.Gio_bat_dau, e.Ky_hieu, e.Ten_mon, a.Si_so, c.So_phong, c.ID_loai_phong, " & vbCrLf &
                                                   "count(ts.ID_sv) AS Si_so_da_chia, gv1.Ho_ten AS Giao_vien1, bm1.Bo_mon AS Bo_mon1, gv2.Ho_ten AS Giao_vien2, bm2.Bo_mon AS Bo_mon2, '' AS Bo_mon," & vbCrLf &
                                                   "k1.Ten_khoa AS Ten_khoa1, k2.Ten_khoa AS Ten_khoa2, '' AS Ten_khoa " & vbCrLf &
                                                   "FROM dbo.TCT_DotThi_Phong a LEFT JOIN " & vbCrLf &
                                                   "dbo.dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN " & vbCrLf &
                                                   "dbo.dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN " & vbCrLf &
                                                   "dbo.dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN " & vbCrLf &
                                                   "dbo.dmGioThi tg ON tg.Tiet = a.Tu_tiet JOIN " & vbCrLf &
                                                   "dbo.PLAN_KeHoachTuan kht ON a.Ngay_thi BETWEEN kht.Tu_ngay And kht.Den_ngay JOIN " & vbCrLf &
                                                   "dbo.TCT_DotThi_ThiSinh ts ON ts.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN " & vbCrLf &
                                                   "dbo.PLAN_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1 LEFT JOIN " & vbCrLf &
                                                   "dbo.dmBoMon bm1 ON bm1.ID_bm = gv1.ID_bm LEFT JOIN " & vbCrLf &
                                                   "dbo.dmKhoa k1 ON k1.ID_khoa = bm1.ID_khoa LEFT JOIN " & vbCrLf &
                                                   "dbo.PLAN_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2 LEFT JOIN " & vbCrLf &
                                                   "dbo.dmBoMon bm2 ON bm2.ID_bm = gv2.ID_bm LEFT JOIN " & vbCrLf &
                                                   "dbo.dmKhoa k2 ON k2.ID_khoa = bm2.ID_khoa " & vbCrLf &
                                                   "WHERE a.Tu_tiet >=0 AND a.ID_dot_thi = {0}", luDot.EditValue)


                ' Ngay_this is a comma-separated list of dates, and ", " is treated as no
                ' selection. Each item is parsed with CDate in the current culture and written
                ' back as 'yyyy-MM-dd' for SQL. An item that does not parse throws, and the Catch
                ' reports it.
                If Not String.IsNullOrEmpty(frmTuyChon.Ngay_this) Then
                    If frmTuyChon.Ngay_this <> ", " Then
                        Dim ngays As List(Of String) = frmTuyChon.Ngay_this.Split(",").ToList
                        Dim temp As New List(Of String)
                        For Each item As String In ngays
                            temp.Add("'" & CDate(item).ToString("yyyy-MM-dd") & "'")
                        Next
                        sSQL += String.Format(" AND a.Ngay_thi IN ({0})", String.Join(",", temp))
                    End If
                End If

                If Not String.IsNullOrEmpty(frmTuyChon.Cas) Then
                    ' Ca and Tiet ids go through ToIntegerList, so only integers reach the IN
                    ' clause.
                    If frmTuyChon.Cas <> ", " Then sSQL += String.Format(" AND tg.Ca IN ({0})", ToIntegerList(frmTuyChon.Cas))
                End If

                If Not String.IsNullOrEmpty(frmTuyChon.Tiets) Then
                    If frmTuyChon.Tiets <> ", " Then sSQL += String.Format(" AND tg.Tiet IN ({0})", ToIntegerList(frmTuyChon.Tiets))
                End If

                ' The GROUP BY is needed for count(ts.ID_sv) and must list every non-aggregate
                ' column the SELECT uses, so a new selected column must be added here too.
                sSQL += vbCrLf & "GROUP BY kht.Tuan_thu, tg.Ca, c.ID_loai_phong, kht.Tu_ngay, kht.Den_ngay, a.Ngay_thi, a.Tu_tiet, tg.Gio_bat_dau, e.Ky_hieu, e.Ten_mon, a.Si_so, c.So_phong, gv1.Ho_ten, bm1.Bo_mon, gv2.Ho_ten, bm2.Bo_mon, k1.Ten_khoa, k2.Ten_khoa " & vbCrLf &
                        "ORDER BY a.Ngay_thi, tg.Ca, c.ID_loai_phong, a.Tu_tiet, c.So_phong"

                Dim tblDanhSach As DataTable = Connect.SelectTable(sSQL)
                ' Exit Sub inside Try still runs Finally, so the wait form is closed on this path
                ' as well.
                If tblDanhSach.Rows.Count = 0 Then
                    MessageBox.Show("Không có dữ liệu cho báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                AddTieuDe(tblDanhSach)
                AddTieuDe(tblDanhSach, "Tieu_de1", String.Format("BẢNG PHÂN CÔNG CBCT KỲ THI KTHP. HỌC KỲ {0} NĂM HỌC {1}",
                                                                 ConvertToRoman(luHocKy.EditValue), luNamHoc.Text))
                ' The period number, start and end dates come from luDot's selected row, shown as
                ' dd/MM.
                AddTieuDe(tblDanhSach, "Tieu_de2", String.Format("(ĐỢT {0}: TỪ {1} ĐẾN {2})",
                                                                 ConvertToRoman(luDot.GetSelectedDataRow()("Dot_thi")), CDate(luDot.GetSelectedDataRow()("Tu_ngay")).ToString("dd/MM"), CDate(luDot.GetSelectedDataRow()("Den_ngay")).ToString("dd/MM")))

                Dim rpt As New rptVELVORIA_DanhSachCanBoCoiThiDuKien(tblDanhSach)
                PrintXtraReport(rpt)
            End If

        Catch ex As Exception
            Thongbao("Lỗi: " & ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnVELVORIA_InDanhSachThiLai_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnVELVORIA_InDanhSachThiLai.ItemClick
        Try
            If Not IsNumeric(luDot.EditValue) Then Exit Sub
            ' The dialog is built from the grid's current room list, so the rooms it offers match
            ' what the form displays.
            Dim tldgDanhSachPhong As New frmTuyChonIn_NgayCaTietPhong_TCT(grcDanhSachPhong.DataSource)
            tldgDanhSachPhong.ShowDialog()
            If tldgDanhSachPhong.Tag Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu lịch thi ...")


                ' Inner joins through STU_DanhSach produce one row per class a candidate belongs
                ' to. Candidates without a class, room, subject or period row are left out.
                Dim sSQL As String = "SELECT c.Ma_sv, c.Ho_ten, dbo.getHODEM(c.Ho_ten) Ho_dem, dbo.getName(c.Ho_ten) Ten, e.Ten_lop, " & vbCrLf &
                                     "mh.Ky_hieu, mh.Ten_mon, gt.Gio_bat_dau, a.Ngay_thi, a.ID_phong, ph.So_phong" & vbCrLf &
                                     "FROM TCT_DotThi_Phong a JOIN " & vbCrLf &
                                     "TCT_DotThi_ThiSinh b ON a.ID_dot_thi_phong = b.ID_dot_thi_phong JOIN " & vbCrLf &
                                     "STU_HoSoSinhVien c ON b.ID_sv = c.ID_sv JOIN " & vbCrLf &
                                     "STU_DanhSach d ON c.ID_sv = d.ID_sv JOIN " & vbCrLf &
                                     "STU_Lop e ON d.ID_lop = e.ID_lop JOIN " & vbCrLf &
                                     "dmMonHoc mh ON a.ID_mons = mh.ID_mon JOIN " & vbCrLf &
                                     "dmPhongHoc ph ON a.ID_phong = ph.ID_phong JOIN " & vbCrLf &
                                     "dmGioThi gt ON gt.Tiet = a.Tu_tiet " & vbCrLf &
                                     "WHERE a.ID_dot_thi = " & luDot.EditValue

                ' And evaluates both sides. A Nothing value still compares as an empty string in
                ' VB, so it simply fails the IsNullOrEmpty test without raising an error.
                If Not String.IsNullOrEmpty(tldgDanhSachPhong.Ngay_this) And tldgDanhSachPhong.Ngay_this <> ", " Then
                    Dim ngays As List(Of String) = tldgDanhSachPhong.Ngay_this.Split(",").ToList
                    Dim temp As New List(Of String)
                    For Each item As String In ngays
                        temp.Add("'" & CDate(item).ToString("yyyy-MM-dd") & "'")
                    Next
                    sSQL += String.Format(" AND a.Ngay_thi IN ({0})", String.Join(",", temp))
                End If

                If Not String.IsNullOrEmpty(tldgDanhSachPhong.Cas) And tldgDanhSachPhong.Cas <> ", " Then
                    sSQL += String.Format(" AND gt.Ca IN ({0})", ToIntegerList(tldgDanhSachPhong.Cas))
                End If

                If Not String.IsNullOrEmpty(tldgDanhSachPhong.Tiets) And tldgDanhSachPhong.Tiets <> ", " Then
                    sSQL += String.Format(" AND gt.Tiet IN ({0})", ToIntegerList(tldgDanhSachPhong.Tiets))
                End If

                ' Room ids are filtered the same way as Ca and Tiet, through ToIntegerList.
                If Not String.IsNullOrEmpty(tldgDanhSachPhong.ID_phongs) And tldgDanhSachPhong.ID_phongs <> ", " Then
                    sSQL += String.Format(" AND a.ID_phong IN ({0})", ToIntegerList(tldgDanhSachPhong.ID_phongs))
                End If

                sSQL += vbCrLf & "ORDER BY a.Ngay_thi, gt.Gio_bat_dau, ph.So_phong, mh.Ten_mon, e.Ten_lop, c.Ma_sv"

                Dim tblDSPhong As DataTable = Connect.SelectTable(sSQL)

                ' Each distinct (date, start time, room) combination becomes one sitting. The flat
                ' result is split into one detail table per sitting.
                Dim tblDistinct As DataTable = tblDSPhong.DefaultView.ToTable(True, "Ngay_thi", "Gio_bat_dau", "ID_phong", "So_phong")
                Dim _Dictionary As New Dictionary(Of String, DataTable)
                Dim tblMaster As New DataTable
                tblMaster.Columns.Add("Key")

                For Each Row As DataRow In tblDistinct.Rows
                    ' DataTable filter expressions take dates in #MM-dd-yyyy# form, independent of
                    ' the UI culture, while Gio_bat_dau is compared as quoted text.
                    Dim tbl As DataTable = SelectToTable(tblDSPhong, String.Format("Ngay_thi = #{0}# AND Gio_bat_dau = '{1}' AND ID_phong = {2} ", CDate(Row("Ngay_thi").ToString).ToString("MM-dd-yyyy"), Row("Gio_bat_dau").ToString, Row("ID_phong").ToString))

                    ' This fallback heading keeps the labels with blank values in case the filter
                    ' matches no rows.
                    Dim sGio_thi As String = "Thời gian: , ngày  tháng  năm ; Giảng đường: "
                    ' The heading uses the first row of the sitting. All of its rows share the
                    ' date, time and room, so any row would give the same values.
                    If tbl.Rows.Count > 0 Then sGio_thi = String.Format("Thời gian: {0}, ngày {1} tháng {2} năm {3} ; Giảng đường: {4}", tbl.Rows(0)("Gio_bat_dau"), CDate(tbl.Rows(0)("Ngay_thi").ToString).ToString("dd"), CDate(tbl.Rows(0)("Ngay_thi").ToString).ToString("MM"), CDate(tbl.Rows(0)("Ngay_thi").ToString).ToString("yyyy"), tbl.Rows(0)("So_phong"))
                    AddTieuDe(tbl)
                    AddTieuDe(tbl, "Tieu_de1", "DANH SÁCH SINH VIÊN THI LẠI KỲ THI CHÍNH SAU HỌC LẠI, HỌC CẢI THIỆN ĐIỂM")
                    AddTieuDe(tbl, "Tieu_de2", String.Format("HỌC KỲ {0}, NĂM HỌC {1} VÀ HỌC LẠI CỦA CÁC NĂM HỌC TRƯỚC", ConvertToRoman(luHocKy.EditValue), luNamHoc.Text))
                    AddTieuDe(tbl, "Tieu_de3", sGio_thi)

                    ' A fresh GUID links each master row to its detail table in the dictionary;
                    ' the main report receives both and looks up each sitting's table by this key.
                    Dim _Key As String = Guid.NewGuid.ToString
                    tblMaster.Rows.Add(_Key)
                    _Dictionary.Add(_Key, tbl)
                Next

                Dim rptMain As New rptVELVORIA_DanhSachSinhVienThiLai_MainReport(tblMaster, _Dictionary)
                PrintXtraReport(rptMain)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Normalises a comma-separated id list for SQL IN clauses: items that are blank after trimming
    ''' are skipped, and each remaining item is parsed as a Long and re-emitted in invariant
    ''' culture. For example, "3, 5, ," becomes "3,5". A non-numeric item throws FormatException,
    ''' which the calling handler's Catch reports. Input with no numbers returns an empty string.
    ''' </summary>
    Private Shared Function ToIntegerList(ByVal sList As String) As String
        Dim items As New List(Of String)
        For Each item As String In sList.Split(","c)
            If item.Trim() = "" Then Continue For
            items.Add(Long.Parse(item.Trim(), Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", items)
    End Function

End Class
