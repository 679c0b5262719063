' Builds two printed reports for the exam batch chosen in luDot: an invigilator confirmation
' record split into one sub-table per exam day, and a week-by-week exam schedule. Both handlers
' put the batch id from luDot.EditValue straight into their SQL, read semester and year from
' luHocKy and luNamHoc for the titles, add title columns with AddTieuDe and pass the result to
' PrintXtraReport. The confirmation handler also keeps only rooms present in the table taken from
' grvDanhSachPhong, works out each exam's length in minutes and fills a workload coefficient per
' staff row before grouping by date. Each shows a DevExpress wait form while loading, closes it
' before printing and closes it again in Finally.
Imports System.Globalization
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces the invigilator confirmation report: one row per staff member per room, each with a
    ''' coefficient and a Tong value, grouped into one titled table per exam date and handed to
    ''' rptBienBanXacNhanCanBoCoiThi_MainReport.
    ''' </summary>
    Private Sub btnBienBanXacNhanCoiThi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBienBanXacNhanCoiThi.ItemClick
        Try
            ' Leaving before ShowForm means no wait form is open on this early exit.
            If luDot.Text = "" Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")
            Dim sSQL As String
            ' Three UNION ALL branches share the same columns and differ only in which staff id is
            ' joined to PLAN_GiaoVien: invigilator 1, invigilator 2, then the support person,
            ' whose name gets ' - HT' appended. The inner JOIN drops a room from a branch when
            ' that staff id has no match. Tu_tiet is returned plus one, but the dmGioThi joins use
            ' the stored value, and the end period is Tu_tiet + So_tiet - 1. Example: Tu_tiet 2
            ' with So_tiet 3 looks up end period 4 and shows start period 3.
            sSQL = "( " & vbCrLf &
                   "Select DISTINCT Convert(bit, 0) As Chon, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.ID_thanh_phan_thi, a.[Group], isNull(e.ID_bm,0) As ID_bm, a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, " & vbCrLf &
                   "a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, CONCAT(c.So_phong,'/',a.Ten_phong) AS So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, e.Ten_mon, e.Ten_mon + N' -Mã đề ' + CONVERT(NVARCHAR(10),a.[Group]) As _Ten_mon, " & vbCrLf &
                   "e.Ky_hieu As Ky_hieu,  gv1.Ma_cb, gv1.Ho_ten," & vbCrLf &
                   "f.So_tin_chi, f.Pham_vi_mon,(SELECT COUNT(*) FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = a.ID_dot_thi_phong) AS Si_so_da_chia, " & vbCrLf &
                   "tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, dv.Ten_dv," & vbCrLf &
                   "CONCAT(tg.Gio_bat_dau,' - ',dg.Gio_ket_thuc) AS Thoi_gian, '' AS Thoi_gian_lam_bai " & vbCrLf &
                   "FROM TCT_DotThi_Phong a LEFT JOIN " & vbCrLf &
                   "dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN " & vbCrLf &
                   "dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc JOIN " & vbCrLf &
                   "PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN " & vbCrLf &
                   "dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN " & vbCrLf &
                   "TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND a.ID_thanh_phan_thi = f.ID_thanh_phan_thi AND a.[Group] = f.[Group] LEFT JOIN " & vbCrLf &
                   "dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN " & vbCrLf &
                   "TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND a.ID_thanh_phan_thi = h.ID_thanh_phan_thi AND a.[Group] = h.[Group] LEFT JOIN " & vbCrLf &
                   "dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN " & vbCrLf &
                   "dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 LEFT JOIN " & vbCrLf &
                   "dbo.HR_DM_DONVIQUANLY dv ON gv1.ID_dv = dv.ID_dv" & vbCrLf &
                   "WHERE a.ID_dot_thi = " & luDot.EditValue & vbCrLf &
                   ")" & vbCrLf &
                   "UNION ALL " & vbCrLf &
                   "(" & vbCrLf &
                   "SELECT DISTINCT Convert(bit,0) AS Chon, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.ID_thanh_phan_thi, a.[Group], isNull(e.ID_bm,0) as ID_bm, a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, " & vbCrLf &
                   "a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, CONCAT(c.So_phong,'/',a.Ten_phong) AS So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, e.Ten_mon As Ten_mon, e.Ten_mon + N' -Mã đề ' + CONVERT(NVARCHAR(10),a.[Group]) As _Ten_mon, " & vbCrLf &
                   "e.Ky_hieu As Ky_hieu,  gv2.Ma_cb, gv2.Ho_ten, " & vbCrLf &
                   "f.So_tin_chi, f.Pham_vi_mon,(SELECT COUNT(*) FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = a.ID_dot_thi_phong) AS Si_so_da_chia, " & vbCrLf &
                   "tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, dv.Ten_dv," & vbCrLf &
                   "CONCAT(tg.Gio_bat_dau,' - ',dg.Gio_ket_thuc) AS Thoi_gian, '' AS Thoi_gian_lam_bai " & vbCrLf &
                   "FROM TCT_DotThi_Phong a LEFT JOIN " & vbCrLf &
                   "dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN " & vbCrLf &
                   "dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc JOIN " & vbCrLf &
                   "PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN " & vbCrLf &
                   "dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN " & vbCrLf &
                   "TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND a.ID_thanh_phan_thi = f.ID_thanh_phan_thi AND a.[Group] = f.[Group] LEFT JOIN " & vbCrLf &
                   "dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN " & vbCrLf &
                   "TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND a.ID_thanh_phan_thi = h.ID_thanh_phan_thi AND a.[Group] = h.[Group] LEFT JOIN " & vbCrLf &
                   "dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN " & vbCrLf &
                   "dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 LEFT JOIN " & vbCrLf &
                   "dbo.HR_DM_DONVIQUANLY dv ON gv2.ID_dv = dv.ID_dv" & vbCrLf &
                   "WHERE a.ID_dot_thi = " & luDot.EditValue & vbCrLf &
                   ")" & vbCrLf &
                   "UNION ALL " & vbCrLf &
                   "(" & vbCrLf &
                   "SELECT DISTINCT Convert(bit,0) AS Chon, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.ID_thanh_phan_thi, a.[Group], isNull(e.ID_bm,0) as ID_bm, a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, " & vbCrLf &
                   "a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, CONCAT(c.So_phong,'/',a.Ten_phong) AS So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, e.Ten_mon As Ten_mon, e.Ten_mon + N' -Mã đề ' + CONVERT(NVARCHAR(10),a.[Group]) As _Ten_mon, " & vbCrLf &
                   "e.Ky_hieu As Ky_hieu,  gv3.Ma_cb, CONCAT(gv3.Ho_ten,' - HT') AS Ho_ten, " & vbCrLf &
                   "f.So_tin_chi, f.Pham_vi_mon,(SELECT COUNT(*) FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = a.ID_dot_thi_phong) AS Si_so_da_chia, " & vbCrLf &
                   "tg.Gio_bat_dau, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, dv.Ten_dv," & vbCrLf &
                   "CONCAT(tg.Gio_bat_dau,' - ',dg.Gio_ket_thuc) AS Thoi_gian, '' AS Thoi_gian_lam_bai " & vbCrLf &
                   "FROM TCT_DotThi_Phong a LEFT JOIN " & vbCrLf &
                   "dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN " & vbCrLf &
                   "dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc JOIN " & vbCrLf &
                   "PLAN_GiaoVien gv3 On a.ID_cb_ho_tro = gv3.ID_cb LEFT JOIN " & vbCrLf &
                   "dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN " & vbCrLf &
                   "TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND a.ID_thanh_phan_thi = f.ID_thanh_phan_thi AND a.[Group] = f.[Group] LEFT JOIN " & vbCrLf &
                   "dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN " & vbCrLf &
                   "TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND a.ID_thanh_phan_thi = h.ID_thanh_phan_thi AND a.[Group] = h.[Group] LEFT JOIN " & vbCrLf &
                   "dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN " & vbCrLf &
                   "dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) And a.Tu_tiet > -1 LEFT JOIN " & vbCrLf &
                   "dbo.HR_DM_DONVIQUANLY dv ON gv3.ID_dv = dv.ID_dv" & vbCrLf &
                   "WHERE a.ID_dot_thi = " & luDot.EditValue & vbCrLf &
                   ")" & vbCrLf &
                   "ORDER BY Ngay_thi, Tu_tiet, ID_mons, Ten_phong, Ho_ten "

            ' Duration per subject, group and exam component for the batch, used before falling
            ' back to start and end time codes.
            Dim dtMonThi As DataTable = Connect.SelectTable("SELECT DISTINCT a.ID_mon, a.[Group], a.ID_thanh_phan_thi, a.So_phut_thi FROM " & vbCrLf &
                                                            "TCT_DotThi_Mon a JOIN " & vbCrLf &
                                                            "TCT_DotThi b ON a.ID_dot_thi = b.ID_dot_thi " & vbCrLf &
                                                            String.Format("WHERE b.ID_dot_thi = {0}", luDot.EditValue), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim dtTmp As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Added without a type, so these are string columns that hold a mark such as "x" or a
            ' number as text. Only Tong is numeric.
            dtTmp.Columns.Add("He_so1")
            dtTmp.Columns.Add("He_so1_5")
            dtTmp.Columns.Add("He_so2")
            dtTmp.Columns.Add("He_so2_5")
            dtTmp.Columns.Add("He_so3")
            dtTmp.Columns.Add("He_so_khac")
            dtTmp.Columns.Add("Tong", GetType(Double))

            ' Rows of the query survive only if their ID_dot_thi_phong also appears in this table,
            ' so the report follows the rooms it holds rather than every room in the batch.
            Dim dtGVPhong As DataTable = GetFilteredGirdView(grvDanhSachPhong).ToTable

            ' Walks from the last row to the first, because removing a row shifts the indexes of
            ' the rows after it but not of those not yet visited.
            For i = dtTmp.Rows.Count - 1 To 0 Step -1
                Dim dr = dtTmp.Rows(i)
                Dim drGV() = dtGVPhong.Select("ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))
                If drGV.Length = 0 Then
                    dtTmp.Rows.Remove(dr)
                Else
                    Dim phutThi As Integer = 0
                    ' Looks up the duration with the same three keys as the SQL join to
                    ' TCT_DotThi_Mon.
                    Dim drMon() = dtMonThi.Select(String.Format("ID_mon = {0} AND Group = {1} AND ID_thanh_phan_thi = {2}", dr("ID_mons"), dr("Group"), dr("ID_thanh_phan_thi")))
                    ' Only a single, numeric match is used; no match or several matches leave
                    ' phutThi at 0 so the time-code fallback below applies.
                    If drMon.Length = 1 AndAlso IsNumeric(drMon(0)("So_phut_thi").ToString) Then
                        phutThi = CInt(drMon(0)("So_phut_thi").ToString)
                    End If
                    ' Fallback used only when no duration was found and the date and both time
                    ' codes look usable. A code of 0 comes from the ISNULL in the query and means
                    ' no matching dmGioThi row.
                    If phutThi = 0 And IsDate(dr("Ngay_thi").ToString()) And IsNumeric(dr("Gio_bat_dau_code").ToString()) And IsNumeric(dr("Gio_ket_thuc_code").ToString()) Then
                        If dr("Gio_bat_dau_code") > 0 And dr("Gio_ket_thuc_code") > 0 Then
                            ' The date becomes yyyyMMdd and each code is appended and read as
                            ' HHmmss, so the whole string must be exactly fourteen digits.
                            ' Example: codes 133000 and 150000 give 13:30 to 15:00, so phutThi is
                            ' 90.
                            Dim yyyyMMdd As Object = CDate(dr("Ngay_thi").ToString()).ToString("yyyyMMdd")
                            Dim tgBtDau As DateTime = DateTime.ParseExact(yyyyMMdd & dr("Gio_bat_dau_code"), "yyyyMMddHHmmss", CultureInfo.InvariantCulture)
                            Dim tgKetThuc As DateTime = DateTime.ParseExact(yyyyMMdd & dr("Gio_ket_thuc_code"), "yyyyMMddHHmmss", CultureInfo.InvariantCulture)
                            phutThi = CInt((tgKetThuc - tgBtDau).TotalMinutes)
                        End If
                    End If
                    ' With no duration from either source, Thoi_gian_lam_bai stays empty, no
                    ' coefficient column is marked and Tong stays DBNull.
                    If phutThi > 0 Then
                        dr("Thoi_gian_lam_bai") = phutThi & " phút"
                        ' For exam forms 3 and 13 the coefficient depends on the number of
                        ' candidates assigned to the room, not on duration. Example: 30 candidates
                        ' gives He_so1 and Tong 1, and 31 gives He_so2 and Tong 2.
                        If "3,13".Split(","c).Contains(CStr(dr("ID_hinh_thuc"))) Then
                            Select Case dr("Si_so_da_chia")
                                Case Is <= 30
                                    dr("He_so1") = "x"
                                    dr("Tong") = CDbl("1")
                                Case Else
                                    dr("He_so2") = "x"
                                    dr("Tong") = CDbl("2")
                            End Select
                        ElseIf "4".Split(","c).Contains(CStr(dr("ID_hinh_thuc"))) Then
                            Select Case phutThi
                                Case Is <= 60
                                    dr("He_so_khac") = "1"
                                    dr("Tong") = CDbl("1")
                                Case Is <= 120
                                    dr("He_so_khac") = "2"
                                    dr("Tong") = CDbl("2")
                                Case Is <= 180
                                    dr("He_so_khac") = "3"
                                    dr("Tong") = CDbl("3")
                                Case Is <= 240
                                    dr("He_so_khac") = "4"
                                    dr("Tong") = CDbl("4")
                                Case Else
                                    dr("He_so_khac") = "1"
                                    dr("Tong") = CDbl("1")
                            End Select
                        Else
                            ' Every other form, including 0 for rows without a form, uses
                            ' half-step bands. Example: 90 minutes gives He_so1_5 and Tong 1.5,
                            ' 100 minutes gives He_so2 and Tong 2, and anything over 150 gives 3.
                            Select Case phutThi
                                Case Is <= 60
                                    dr("He_so1") = "x"
                                    dr("Tong") = CDbl("1")
                                Case Is <= 90
                                    dr("He_so1_5") = "x"
                                    dr("Tong") = CDbl(1.5)
                                Case Is <= 120
                                    dr("He_so2") = "x"
                                    dr("Tong") = CDbl("2")
                                Case Is <= 150
                                    dr("He_so2_5") = "x"
                                    dr("Tong") = CDbl(2.5)
                                Case Else
                                    dr("He_so3") = "x"
                                    dr("Tong") = CDbl("3")
                            End Select
                        End If
                    End If
                End If
            Next

            ' Distinct exam dates of the filtered rows; each one becomes one section of the main
            ' report.
            Dim dtNgayThi = dtTmp.DefaultView.ToTable(True, "Ngay_thi")
            ' An empty result stops here; the wait form is closed by Finally.
            If dtNgayThi.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu cho báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Add tiêu đề và nhóm dữ liệu theo ngày thi
            AddTieuDe(dtTmp, "")
            Dim dic As New Dictionary(Of String, DataTable)
            Dim dtTmp2 As New DataTable
            dtTmp2.Columns.Add("Key")
            For Each dr As DataRow In dtNgayThi.Rows
                ' Copies that day's rows using a DataTable expression date literal, which is
                ' written month first between # signs.
                Dim dtin = SelectToTable(dtTmp, "Ngay_thi = #" & CDate(dr("Ngay_thi").ToString()).ToString("MM-dd-yyyy") & "# ")
                ' Adds the ID column through AddAutoIncrementColumn on each day's own table, so
                ' that column is set up separately for every date.
                AddAutoIncrementColumn(dtin, "ID")
                AddTieuDe(dtin, "Tieu_de1", "BIÊN BẢN XÁC NHẬN CÁN BỘ COI THI")
                AddTieuDe(dtin, "Tieu_de2", "BUỔI: " & CDate(dr("Ngay_thi").ToString()).ToString("dd/MM/yyyy"))
                AddTieuDe(dtin, "Tieu_de3", String.Format("HỌC KỲ: {0} - NĂM HỌC: {1}", ConvertToRoman(CInt(luHocKy.EditValue)), luNamHoc.Text))
                ' The same MM-dd-yyyy text is both the Key row and the dictionary key, which is
                ' how the report can find each day's table from its key list.
                dtTmp2.Rows.Add(CDate(dr("Ngay_thi").ToString()).ToString("MM-dd-yyyy"))
                dic.Add(CDate(dr("Ngay_thi").ToString()).ToString("MM-dd-yyyy"), dtin)
            Next

            ' Closed before printing so the wait form is not left over the report.
            SplashScreenManager.CloseForm(False)

            'Gọi báo cáo
            Dim rpt = New rptBienBanXacNhanCanBoCoiThi_MainReport(dtTmp2, dic)
            ' The report receives the ordered key table and the per-day tables; every rule above
            ' must be done before this point.
            PrintXtraReport(rpt)
        Catch ex As Exception
            ' Any failure while querying, computing or building the report ends here and its
            ' message is shown to the user.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every path, including the early exits and exceptions; passing False asks
            ' SplashScreenManager not to throw if the form is already closed.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the exam schedule of the batch as one flat table, grouped by teaching week and
    ''' ordered by date, period and room, for rptVELVORIA_LichThiKetThucHocPhan.
    ''' </summary>
    Private Sub btnInLichThiTheoTuan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInLichThiTheoTuan.ItemClick
        Try
            If luDot.Text = "" Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")
            Dim sSQL As String
            ' The inner JOIN to PLAN_KeHoachTuan keeps only exams whose date falls inside a week
            ' row, and the inner JOIN to TCT_DotThi_ThiSinh drops rooms with no candidates, whose
            ' count comes from COUNT(DISTINCT ts.ID_sv). The weekday name depends on DATEPART(dw),
            ' whose numbering follows the server's DATEFIRST setting. With the default US setting,
            ' 1 is Sunday. The line starting with -- is ended by its vbCrLf, so the JOIN before it
            ' applies to PLAN_KeHoachTuan. Tu_tiet is not shifted here, unlike the confirmation
            ' report.
            sSQL = "SELECT DISTINCT kht.Tuan_thu,kht.Tu_ngay, kht.Den_ngay, a.Ngay_thi, " & vbCrLf &
                    "CONCAT(N'Tuần ', kht.Tuan_thu, ' (', DAY(kht.Tu_ngay),' - ', CONVERT(NVARCHAR(10),kht.Den_ngay,103),')') AS Tuan," & vbCrLf &
                    "CASE " & vbCrLf &
                    "   WHEN DATEPART(dw, a.Ngay_thi) = 1 THEN N'Chủ Nhật'" & vbCrLf &
                    "   WHEN DATEPART(dw, a.Ngay_thi) = 2 THEN N'Hai'" & vbCrLf &
                    "   WHEN DATEPART(dw, a.Ngay_thi) = 3 THEN N'Ba'" & vbCrLf &
                    "   WHEN DATEPART(dw, a.Ngay_thi) = 4 THEN N'Tư'" & vbCrLf &
                    "   WHEN DATEPART(dw, a.Ngay_thi) = 5 THEN N'Năm'" & vbCrLf &
                    "   WHEN DATEPART(dw, a.Ngay_thi) = 6 THEN N'Sáu'" & vbCrLf &
                    "   WHEN DATEPART(dw, a.Ngay_thi) = 7 THEN N'Bảy'" & vbCrLf &
                    "END AS Thu, a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so," & vbCrLf &
                    "COUNT(DISTINCT ts.ID_sv) AS Si_so_da_chia, c.So_phong " & vbCrLf &
                    "FROM dbo.TCT_DotThi_Phong a LEFT JOIN " & vbCrLf &
                    "dbo.dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN " & vbCrLf &
                    "dbo.dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN " & vbCrLf &
                    "dbo.dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN " & vbCrLf &
                    "dbo.TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon AND a.[Group] = f.[Group] AND a.ID_thanh_phan_thi = f.ID_thanh_phan_thi LEFT JOIN " & vbCrLf &
                    "dbo.TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons AND a.[Group] = h.[Group] AND a.ID_thanh_phan_thi = h.ID_thanh_phan_thi LEFT JOIN " & vbCrLf &
                    "dbo.dmGioThi tg ON tg.Tiet = a.Tu_tiet JOIN " & vbCrLf &
                    "--dbo.PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = f.ID_lop_tc JOIN " & vbCrLf &
                    "dbo.PLAN_KeHoachTuan kht ON a.Ngay_thi BETWEEN kht.Tu_ngay AND kht.Den_ngay JOIN " & vbCrLf &
                    "dbo.TCT_DotThi_ThiSinh ts ON ts.ID_dot_thi_phong = a.ID_dot_thi_phong" & vbCrLf &
                    "WHERE a.ID_dot_thi = " & luDot.EditValue & " " & vbCrLf &
                    "GROUP BY kht.Tuan_thu,kht.Tu_ngay, kht.Den_ngay, a.Ngay_thi, a.Tu_tiet, tg.Gio_bat_dau, a.Ten_lops, a.Ten_lop_hps, e.Ky_hieu, e.Ten_mon, a.Si_so, c.So_phong" & vbCrLf &
                    "ORDER BY a.Ngay_thi, a.Tu_tiet, c.So_phong"

            ' No empty-result check follows, so the report gets whatever rows the query returned,
            ' even none.
            Dim dtTmp As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            AddTieuDe(dtTmp, "")
            ' The semester is shown in Roman numerals through ConvertToRoman, which requires
            ' luHocKy to hold an integer value.
            AddTieuDe(dtTmp, "Tieu_de1", String.Format("LỊCH THI KẾT THÚC HỌC PHẦN HỌC KỲ {0} - NĂM HỌC {1}", ConvertToRoman(CInt(luHocKy.EditValue)), luNamHoc.Text))
            ' The batch label comes from the Dot_thi column of the row selected in luDot, not from
            ' its display text.
            AddTieuDe(dtTmp, "Tieu_de2", String.Format("ĐỢT {0}", luDot.GetSelectedDataRow()("Dot_thi")))

            ' Closed before printing so the wait form does not stay over the report.
            SplashScreenManager.CloseForm(False)

            'Gọi báo cáo
            Dim rpt = New rptVELVORIA_LichThiKetThucHocPhan(dtTmp)
            PrintXtraReport(rpt)
        Catch ex As Exception
        Finally
            ' Closes the wait form on every path; the Catch above shows no message, so a failure
            ' simply produces no report.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
