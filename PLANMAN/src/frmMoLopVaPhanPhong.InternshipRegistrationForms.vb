' Four click handlers that each build and print a registration or statistics report for the
' registration period selected in luDot. They share one pattern. Each returns at once when
' mKy_dang_ky is 0, shows a wait form, and runs a schedule query for certain Loai_lop values. It
' then collapses the event rows into one print row per class (or per lecturer and class) and fills
' the derived columns from that class's raw rows. Finally it adds title columns with AddTieuDe and
' closes the wait form before previewing through PrintXtraReport. The Finally blocks call
' SplashScreenManager.CloseForm again, so the wait form is closed on every exit path, including
' the early empty-data exit and exceptions.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports TorvoLor
Imports ESSConnect
Imports C1.Win.C1Report.FieldCollection
Imports DevExpress.XtraReports.UI

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a per-class report for Loai_lop 3 with student count, shifts, rooms and a week-count
    ''' date span for each class.
    ''' </summary>
    Private Sub btnMauDangKySinhVienTTCD_Click(sender As Object, e As EventArgs) Handles btnMauDangKySinhVienTTCD.Click
        Try
            ' Nothing is queried and no message appears when mKy_dang_ky is 0.
            If mKy_dang_ky = 0 Then
                Return
            End If

            ' From here on, every exit must close this wait form. The Finally block guarantees it,
            ' even on Exit Sub or an exception.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            ' Returns one row per scheduled event (b.*), so a class with three events appears
            ' three times. {0} filters Loai_lop in both the outer query and the student-count
            ' subquery, and {1} is luDot.EditValue. The subquery counts only students that also
            ' have rows in STU_DanhSach and STU_HoSoSinhVien. The ISNULL turns a class with no
            ' counted students into Si_so 0 instead of NULL.
            Dim sSQL As String = String.Format("SELECT d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.So_phong, b.* " +
                                               "FROM PLAN_LopTinChi_TC a JOIN " +
                                               "PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN " +
                                               "PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN " +
                                               "dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN " +
                                               "dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN " +
                                               "dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN " +
                                               "dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN " +
                                               "dmCaHoc h ON g.Ca = h.Ca LEFT JOIN " +
                                               "( " +
                                               "  SELECT dsltc.ID_lop_tc, COUNT(dsltc.ID_sv) AS Si_so FROM STU_DanhSachLopTinChi dsltc JOIN " +
                                               "  PLAN_LopTinChi_TC ltc ON dsltc.ID_lop_tc = ltc.ID_lop_tc JOIN " +
                                               "  PLAN_MonTinChi_TC mtc ON ltc.ID_mon_tc = mtc.ID_mon_tc JOIN " +
                                               "  STU_DanhSach ds ON dsltc.ID_sv = ds.ID_sv JOIN " +
                                               "  STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv" +
                                               "  WHERE ltc.Loai_lop = {0} AND mtc.Ky_dang_ky = {1}" +
                                               "  GROUP BY dsltc.ID_lop_tc" +
                                               ") sv ON a.ID_lop_tc = sv.ID_lop_tc " +
                                               "WHERE a.Loai_lop = {0} AND e.Ky_dang_ky = {1} " +
                                               "ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", 3, luDot.EditValue)
            ' The result is requested with a five-minute cache expiry, so clicks repeated within
            ' that window may be served the same rows.
            Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Exit Sub still runs the Finally block, which closes the wait form opened above.
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The distinct projection collapses event rows into one row per combination of the
            ' listed columns. If a class has events in rooms at two different Ten_co_so values, it
            ' yields two print rows, and each is filled from all of that class's events.
            Dim dtPrint As DataTable = dt.DefaultView.ToTable(True, "Ten_co_so", "ID_lop_tc", "Ten_lop_hp", "Si_so", "Ten_mon")
            dtPrint.Columns.Add("Thoi_gian")
            dtPrint.Columns.Add("Ten_cas")
            dtPrint.Columns.Add("So_phongs")
            Dim tu_ngay As Date = getMinFilter(dt, "Tu_ngay")
            Dim den_ngay As Date = getMaxFilter(dt, "Den_ngay")
            For Each drPrint As DataRow In dtPrint.Rows
                ' Picks every event row of the class regardless of Ten_co_so. ID_lop_tc is put
                ' into the filter unquoted as a number.
                Dim drs As DataRow() = dt.Select("ID_lop_tc = " & drPrint("ID_lop_tc"))
                If drs.Length > 0 Then
                    tu_ngay = getMinFilter(drs, "Tu_ngay")
                    den_ngay = getMaxFilter(drs, "Den_ngay")
                    drPrint("Ten_cas") = GetRowList(drs, "Ten_ca")
                    drPrint("So_phongs") = GetRowList(drs, "So_phong")
                    ' The span runs from the earliest Tu_ngay to the latest Den_ngay across the
                    ' class's events. For example, events from 05/09 to 16/09 and from 19/09 to
                    ' 30/09 print as "<TinhSoTuan result> tuần, từ ngày 05/09 đến ngày 30/09".
                    drPrint("Thoi_gian") = String.Format("{0} tuần, từ ngày {1} đến ngày {2}", TinhSoTuan(tu_ngay, den_ngay), tu_ngay.ToString("dd/MM"), den_ngay.ToString("dd/MM"))
                End If
            Next

            ' The title values are attached to dtPrint as columns here, so the report reads its
            ' headings from the same table as its data.
            AddTieuDe(dtPrint, "")
            AddTieuDe(dtPrint, "Tieu_de1", "SỐ LƯỢNG SINH VIÊN THỰC TẬP CỘNG ĐỒNG ")
            AddTieuDe(dtPrint, "Tieu_de2", "TẠI CÁC TRẠM Y TẾ THUỘC CÁC TRUNG TÂM Y TẾ TP ĐÀ NẴNG")
            ' The semester text from cmbHocKy is passed through ConvertToRoman before being placed
            ' in the heading.
            AddTieuDe(dtPrint, "Tieu_de3", String.Format("HỌC KỲ {0} NĂM HỌC {1}", ConvertToRoman(cmbHocKy.Text), cmbNamHoc.Text))

            ' Closed before the preview opens so the wait form does not sit over the report. The
            ' second close in Finally covers the paths that never reach this line.
            SplashScreenManager.CloseForm(False)
            Dim rpt As New rptIXLAVIO_DangKySinhVienTTCD(dtPrint)
            PrintXtraReport(rpt)
        Catch ex As Exception
            ' Any failure in the query, the row processing or the report is shown as a message and
            ' not rethrown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the Loai_lop 3 report, but for Loai_lop 2. Each class row also carries a
    ''' room-location label, and no shift or room lists are built.
    ''' </summary>
    Private Sub btnMauDangKySinhVienTTTN_Click(sender As Object, e As EventArgs) Handles btnMauDangKySinhVienTTTN.Click
        Try
            If mKy_dang_ky = 0 Then
                Return
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            ' Identical to the previous query except that Loai_lop is 2 and c.isNgoai_tinh is also
            ' selected for the location label.
            Dim sSQL As String = String.Format("SELECT d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.isNgoai_tinh, c.So_phong, b.* " +
                                               "FROM PLAN_LopTinChi_TC a JOIN " +
                                               "PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN " +
                                               "PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN " +
                                               "dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN " +
                                               "dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN " +
                                               "dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN " +
                                               "dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN " +
                                               "dmCaHoc h ON g.Ca = h.Ca LEFT JOIN " +
                                               "( " +
                                               "  SELECT dsltc.ID_lop_tc, COUNT(dsltc.ID_sv) AS Si_so FROM STU_DanhSachLopTinChi dsltc JOIN " +
                                               "  PLAN_LopTinChi_TC ltc ON dsltc.ID_lop_tc = ltc.ID_lop_tc JOIN " +
                                               "  PLAN_MonTinChi_TC mtc ON ltc.ID_mon_tc = mtc.ID_mon_tc JOIN " +
                                               "  STU_DanhSach ds ON dsltc.ID_sv = ds.ID_sv JOIN " +
                                               "  STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv" +
                                               "  WHERE ltc.Loai_lop = {0} AND mtc.Ky_dang_ky = {1}" +
                                               "  GROUP BY dsltc.ID_lop_tc" +
                                               ") sv ON a.ID_lop_tc = sv.ID_lop_tc " +
                                               "WHERE a.Loai_lop = {0} AND e.Ky_dang_ky = {1} " +
                                               "ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", 2, luDot.EditValue)
            Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Including isNgoai_tinh in the distinct columns means a class with events in both
            ' kinds of room yields one print row per flag value.
            Dim dtPrint As DataTable = dt.DefaultView.ToTable(True, "isNgoai_tinh", "Ten_co_so", "ID_lop_tc", "Ten_lop_hp", "Si_so", "Ten_mon")
            dtPrint.Columns.Add("Ten_loai_phong")
            dtPrint.Columns.Add("Thoi_gian")
            Dim tu_ngay As Date = getMinFilter(dt, "Tu_ngay")
            Dim den_ngay As Date = getMaxFilter(dt, "Den_ngay")
            For Each drPrint As DataRow In dtPrint.Rows
                ' The flag is read as a Boolean. A room row missing through the LEFT JOIN leaves
                ' DBNull here, which counts as a local room.
                If Not IsDBNull(drPrint("isNgoai_tinh")) AndAlso drPrint("isNgoai_tinh") Then
                    ' gTieu_de_noi_ky supplies the rest of the label. Only the prefix differs
                    ' between the two branches.
                    drPrint("Ten_loai_phong") = "* Ngoài " + gTieu_de_noi_ky
                Else
                    drPrint("Ten_loai_phong") = "* Tại " + gTieu_de_noi_ky
                End If
                ' The date span below uses all of the class's events, so both location rows of a
                ' split class show the same Thoi_gian.
                Dim drs As DataRow() = dt.Select("ID_lop_tc = " & drPrint("ID_lop_tc"))
                If drs.Length > 0 Then
                    tu_ngay = getMinFilter(drs, "Tu_ngay")
                    den_ngay = getMaxFilter(drs, "Den_ngay")
                    drPrint("Thoi_gian") = String.Format("{0} tuần, từ ngày {1} đến ngày {2}", TinhSoTuan(tu_ngay, den_ngay), tu_ngay.ToString("dd/MM"), den_ngay.ToString("dd/MM"))
                End If
            Next

            AddTieuDe(dtPrint, "")
            AddTieuDe(dtPrint, "Tieu_de1", "SỐ LƯỢNG SINH VIÊN THỰC TẾ TỐT NGHIỆP TẠI CÁC BỆNH VIỆN")
            AddTieuDe(dtPrint, "Tieu_de2", String.Format("HỌC KỲ {0} NĂM HỌC {1}", ConvertToRoman(cmbHocKy.Text), cmbNamHoc.Text))

            SplashScreenManager.CloseForm(False)
            Dim rpt As New rptIXLAVIO_DangKySinhVienTTTN(dtPrint)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one row per lecturer and class for Loai_lop 1 and 3. Each row gets a full-date span,
    ''' the shift list and a So_buoi total summed from TinhSoTuan over that lecturer's events.
    ''' </summary>
    Private Sub btnMauDangKyGiangVienHDLS_Click(sender As Object, e As EventArgs) Handles btnMauDangKyGiangVienHDLS.Click
        Try
            If mKy_dang_ky = 0 Then
                Return
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            ' "1,3" is inserted literally into both IN lists. The inner JOIN to Plan_GiaoVien
            ' drops any event whose ID_cb has no matching lecturer row, while the faculty lookups
            ' through dmBoMon and dmKhoa stay optional.
            Dim sSQL As String = String.Format("SELECT d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.isNgoai_tinh, c.So_phong, b.*, " +
                                               "i.ID_cb, i.Ho_ten, i.Dien_thoai, l.Ten_khoa " +
                                               "FROM PLAN_LopTinChi_TC a JOIN " +
                                               "PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN " +
                                               "PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN " +
                                               "dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN " +
                                               "dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN " +
                                               "dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN " +
                                               "dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN " +
                                               "dmCaHoc h ON g.Ca = h.Ca LEFT JOIN " +
                                               "( " +
                                               "  SELECT dsltc.ID_lop_tc, COUNT(dsltc.ID_sv) AS Si_so FROM STU_DanhSachLopTinChi dsltc JOIN " +
                                               "  PLAN_LopTinChi_TC ltc ON dsltc.ID_lop_tc = ltc.ID_lop_tc JOIN " +
                                               "  PLAN_MonTinChi_TC mtc ON ltc.ID_mon_tc = mtc.ID_mon_tc JOIN " +
                                               "  STU_DanhSach ds ON dsltc.ID_sv = ds.ID_sv JOIN " +
                                               "  STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv" +
                                               "  WHERE ltc.Loai_lop IN ({0}) AND mtc.Ky_dang_ky = {1}" +
                                               "  GROUP BY dsltc.ID_lop_tc" +
                                               ") sv ON a.ID_lop_tc = sv.ID_lop_tc JOIN " +
                                               "Plan_GiaoVien i ON b.ID_cb = i.ID_cb LEFT JOIN " +
                                               "dmBoMon k ON i.ID_bm = k.ID_bm LEFT JOIN " +
                                               "dmKhoa l ON k.ID_khoa = l.ID_khoa " +
                                               "WHERE a.Loai_lop IN ({0}) AND e.Ky_dang_ky = {1} " +
                                               "ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", "1,3", luDot.EditValue)
            Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Distinct on lecturer and class columns together, so a class taught by two lecturers
            ' produces two rows, each filled only from that lecturer's events.
            Dim dtPrint As DataTable = dt.DefaultView.ToTable(True, "Ten_co_so", "ID_cb", "Ho_ten", "Ten_khoa", "ID_lop_tc", "Ten_lop_hp", "Si_so", "Ten_mon", "Dien_thoai")
            dtPrint.Columns.Add("Ten_cas")
            dtPrint.Columns.Add("Thoi_gian")
            dtPrint.Columns.Add("So_buoi")
            Dim tu_ngay As Date = getMinFilter(dt, "Tu_ngay")
            Dim den_ngay As Date = getMaxFilter(dt, "Den_ngay")
            For Each drPrint As DataRow In dtPrint.Rows
                ' Rows whose ID_cb text is not a GUID keep empty Thoi_gian, Ten_cas and So_buoi.
                ' The ID_cb value is quoted in the filter below, so it must be valid text for the
                ' Select expression.
                If IsGuid(drPrint("ID_cb").ToString) Then
                    Dim drs As DataRow() = dt.Select($"ID_cb = '{drPrint("ID_cb")}' AND ID_lop_tc = " & drPrint("ID_lop_tc"))
                    If drs.Length > 0 Then
                        Dim tongbuoi As Integer = 0
                        tu_ngay = getMinFilter(drs, "Tu_ngay")
                        den_ngay = getMaxFilter(drs, "Den_ngay")
                        ' Unlike the other reports, this span prints full day/month/year dates and
                        ' no week count.
                        drPrint("Thoi_gian") = String.Format("Từ {0} đến {1}", tu_ngay.ToString("dd/MM/yyyy"), den_ngay.ToString("dd/MM/yyyy"))
                        drPrint("Ten_cas") = GetRowList(drs, "Ten_ca")
                        ' So_buoi adds TinhSoTuan separately for each event, rather than over the
                        ' overall span. For example, two events for which TinhSoTuan returns 4 and
                        ' 2 give So_buoi 6.
                        For Each dr In drs
                            ' A DBNull date becomes an empty string, which IsDate rejects, so
                            ' events missing either date add nothing to the total.
                            If IsDate(dr("Tu_ngay").ToString) And IsDate(dr("Den_ngay").ToString) Then
                                tongbuoi += TinhSoTuan(CDate(dr("Tu_ngay")), CDate(dr("Den_ngay")))
                            End If
                        Next
                        drPrint("So_buoi") = tongbuoi
                    End If
                End If
            Next

            AddTieuDe(dtPrint, "")
            AddTieuDe(dtPrint, "Tieu_de1", "DANH SÁCH GIẢNG VIÊN HƯỚNG DẪN LÂM SÀNG TẠI CƠ SỞ THỰC TẬP")
            AddTieuDe(dtPrint, "Tieu_de2", String.Format("HỌC KỲ {0} NĂM HỌC {1}", ConvertToRoman(cmbHocKy.Text), cmbNamHoc.Text))

            SplashScreenManager.CloseForm(False)
            Dim rpt As New rptIXLAVIO_DangKyGiangVienHDLS(dtPrint)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a per-base statistics report for Loai_lop 1 with one column per month. Each base gets
    ''' its own sub-report, and all their pages are merged into one document.
    ''' </summary>
    Private Sub btnSoLuongSinhVienTTBVTaiMoiCS_Click(sender As Object, e As EventArgs) Handles btnSoLuongSinhVienTTBVTaiMoiCS.Click
        Try
            If mKy_dang_ky = 0 Then
                Return
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            ' Same event query as the first report with Loai_lop 1, plus d.ID_co_so, which is used
            ' below to split the output by base.
            Dim sSQL As String = String.Format("SELECT d.ID_co_so, d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.So_phong, b.* " +
                                               "FROM PLAN_LopTinChi_TC a JOIN " +
                                               "PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN " +
                                               "PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN " +
                                               "dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN " +
                                               "dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN " +
                                               "dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN " +
                                               "dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN " +
                                               "dmCaHoc h ON g.Ca = h.Ca LEFT JOIN " +
                                               "( " +
                                               "  SELECT dsltc.ID_lop_tc, COUNT(dsltc.ID_sv) AS Si_so FROM STU_DanhSachLopTinChi dsltc JOIN " +
                                               "  PLAN_LopTinChi_TC ltc ON dsltc.ID_lop_tc = ltc.ID_lop_tc JOIN " +
                                               "  PLAN_MonTinChi_TC mtc ON ltc.ID_mon_tc = mtc.ID_mon_tc JOIN " +
                                               "  STU_DanhSach ds ON dsltc.ID_sv = ds.ID_sv JOIN " +
                                               "  STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv" +
                                               "  WHERE ltc.Loai_lop = {0} AND mtc.Ky_dang_ky = {1}" +
                                               "  GROUP BY dsltc.ID_lop_tc" +
                                               ") sv ON a.ID_lop_tc = sv.ID_lop_tc " +
                                               "WHERE a.Loai_lop = {0} AND e.Ky_dang_ky = {1} " +
                                               "ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", 1, luDot.EditValue)
            Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' ID_co_so is part of the distinct key so each print row belongs to exactly one base,
            ' or to none when the room has no base.
            Dim dtPrint As DataTable = dt.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so", "ID_lop_tc", "Ten_lop_hp", "Si_so", "Ten_mon")
            Dim tu_ngay As Date = getMinFilter(dt, "Tu_ngay")
            Dim den_ngay As Date = getMaxFilter(dt, "Den_ngay")
            ' The month list spans the earliest Tu_ngay and the latest Den_ngay over every
            ' returned event. Every base therefore shares the same set of month columns.
            Dim dtThang As DataTable = GetDanhSachThang(tu_ngay, den_ngay)

            dtPrint.Columns.Add("Thoi_gian")
            dtPrint.Columns.Add("Ten_cas")
            dtPrint.Columns.Add("So_phongs")
            For Each dr As DataRow In dtThang.Rows
                ' Each month becomes a string column named "T." + Thang + "." + Nam. The per-class
                ' loop and, presumably, the sub-report look it up by this same name.
                dtPrint.Columns.Add("T." & dr("Thang") & "." & dr("Nam"))
            Next
            For Each drPrint As DataRow In dtPrint.Rows
                Dim drs As DataRow() = dt.Select("ID_lop_tc = " & drPrint("ID_lop_tc"))
                If drs.Length > 0 Then
                    tu_ngay = getMinFilter(drs, "Tu_ngay")
                    den_ngay = getMaxFilter(drs, "Den_ngay")
                    drPrint("Ten_cas") = GetRowList(drs, "Ten_ca")
                    drPrint("So_phongs") = GetRowList(drs, "So_phong")
                    drPrint("Thoi_gian") = String.Format("{0} tuần, từ ngày {1} đến ngày {2}", TinhSoTuan(tu_ngay, den_ngay), tu_ngay.ToString("dd/MM"), den_ngay.ToString("dd/MM"))
                    ' Both ends are moved to the first day of their month so that partly covered
                    ' months still match in the comparison below.
                    tu_ngay = GetNgayDauThang(tu_ngay)
                    den_ngay = GetNgayDauThang(den_ngay)
                    For Each dr As DataRow In dtThang.Rows
                        Dim currentDate As New Date(dr("Nam"), dr("Thang"), 1)
                        ' A month is filled with Si_so when its first day lies between the
                        ' normalized ends, inclusive. For a class running from the 20th of month 9
                        ' to the 5th of month 11 in the same year, months 9, 10 and 11 get Si_so
                        ' and the other month columns stay empty.
                        If tu_ngay <= currentDate And currentDate <= den_ngay Then
                            drPrint("T." & dr("Thang") & "." & dr("Nam")) = drPrint("Si_so")
                        End If
                    Next
                End If
            Next

            AddTieuDe(dtPrint, "")

            Dim xrpMain As New DevExpress.XtraReports.UI.XtraReport
            ' The empty main report is rendered first so its Pages collection can receive the
            ' pages of each sub-report.
            xrpMain.CreateDocument()

            ' One entry per base, taken from the print rows rather than the raw events.
            Dim dtDistinct As DataTable = dtPrint.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so")
            For Each dr As DataRow In dtDistinct.Rows
                ' Rows with no ID_co_so come from events whose room has no base through the LEFT
                ' JOINs. They are left out of every sub-report.
                If Not String.IsNullOrEmpty(dr("ID_co_so").ToString()) Then
                    ' ID_co_so is placed in the filter unquoted, so this relies on it being
                    ' numeric.
                    Dim dtSub As DataTable = SelectToTable(dtPrint, "ID_co_so = " & dr("ID_co_so"))
                    AddTieuDe(dtSub, "Tieu_de1", "SỐ LƯỢNG SINH VIÊN THỰC TẬP TẠI " & dr("Ten_co_so").ToString().ToUpper())
                    AddTieuDe(dtSub, "Tieu_de2", String.Format("HỌC KỲ {0} NĂM HỌC {1}", ConvertToRoman(cmbHocKy.Text), cmbNamHoc.Text))
                    ' Each sub-report gets only its base's rows plus the shared month table, which
                    ' tells it which month columns exist.
                    Dim rptSub As New rptIXLAVIO_ThongKeSoLuongSVTTBV(dtSub, dtThang)
                    rptSub.CreateDocument()
                    ' The sub-report is rendered before its pages are copied, since Pages is empty
                    ' until CreateDocument runs.
                    xrpMain.Pages.AddRange(rptSub.Pages)
                End If
            Next

            SplashScreenManager.CloseForm(False)
            ' Page numbers run on across the merged sub-report pages instead of restarting for
            ' each base.
            xrpMain.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(xrpMain)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
