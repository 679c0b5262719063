' Event handlers for the credit-class grid `bgrvDanhSach` and its report buttons. The lock and
' unlock handlers copy the grid's current view and keep the rows whose `Chon` value is true. They
' then write `Lock_lop_tc` for each kept class and call `btnReload_Click` so the grid shows the
' new flag. The grouping buttons rebuild the grid's sort and grouping, and one of them first adds
' a joined-names column to the bound table. The two report handlers query the database for
' `mKy_dang_ky` or `luDot.EditValue`: one merges one exported sheet per class into a Spire
' workbook, the other builds a per-month table for a printed report. Every write path first checks
' `GetLockKyDangKy` and stops when it returns True.
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Imports Spire.Xls
Imports System.IO

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

#Region "Events"
    ''' <summary>
    ''' Sets `Lock_lop_tc = 1` for every row whose `Chon` is true, after a Yes/No confirmation, with
    ''' one UPDATE per class ID. Errors from any step surface through `Thongbao` in the Catch block.
    ''' </summary>
    Private Sub btnKhoaLopTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKhoaLopTinChi.ItemClick
        Try
            If GetLockKyDangKy(mKy_dang_ky) = True Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' `ToTable` makes a separate copy of the view with its current filter and sort
            ' applied, so the removals below never touch the grid's bound rows.
            Dim dtLopTinChi As DataTable = CType(bgrvDanhSach.DataSource, DataView).ToTable

            ' The loop walks backwards so removing a row does not shift rows not yet visited; with
            ' rows 0..2, removing index 2 first leaves indexes 0 and 1 unchanged.
            For i As Integer = dtLopTinChi.Rows.Count - 1 To 0 Step -1
                If Not dtLopTinChi.Rows(i)("Chon") Then
                    dtLopTinChi.Rows.Remove(dtLopTinChi.Rows(i))
                End If
            Next

            If dtLopTinChi.Rows.Count > 0 Then
                If DialogResult.Yes = MessageBox.Show("Xác nhận thao tác này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    For i As Integer = 0 To dtLopTinChi.Rows.Count - 1
                        Dim ID_lop_tc As Integer = dtLopTinChi.Rows(i)("ID_lop_tc")
                        ' Each class is updated by its own statement with no surrounding
                        ' transaction, so an exception partway through leaves the earlier classes
                        ' already updated.
                        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Lock_lop_tc = 1 WHERE ID_lop_tc = " & ID_lop_tc)
                    Next
                    ' The grid is reloaded so the locked state read back from the database
                    ' replaces the stale grid data.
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
    ''' Mirror of the lock handler: same lock check, `Chon` filtering and confirmation, but it
    ''' writes `Lock_lop_tc = 0`.
    ''' </summary>
    Private Sub btnMoKhoaLopTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMoKhoaLopTinChi.ItemClick
        Try
            If GetLockKyDangKy(mKy_dang_ky) = True Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim dtLopTinChi As DataTable = CType(bgrvDanhSach.DataSource, DataView).ToTable

            For i As Integer = dtLopTinChi.Rows.Count - 1 To 0 Step -1
                If Not dtLopTinChi.Rows(i)("Chon") Then
                    dtLopTinChi.Rows.Remove(dtLopTinChi.Rows(i))
                End If
            Next

            If dtLopTinChi.Rows.Count > 0 Then
                If DialogResult.Yes = MessageBox.Show("Xác nhận thao tác này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    For i As Integer = 0 To dtLopTinChi.Rows.Count - 1
                        Dim ID_lop_tc As Integer = dtLopTinChi.Rows(i)("ID_lop_tc")
                        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Lock_lop_tc = 0 WHERE ID_lop_tc = " & ID_lop_tc)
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

    Private Sub btnGroupTheoHocPhan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGroupTheoHocPhan.ItemClick
        Try
            ' Replaces all sorting with one merged sort over `colKyHieu` and `colTenMon`, reusing
            ' `colTenMon`'s current sort direction. The group count of 2 covers both merged
            ' columns, so rows are grouped by the pair together.
            bgrvDanhSach.SortInfo.ClearAndAddRange(New GridColumnSortInfo() {New GridMergedColumnSortInfo(New GridColumn() {colKyHieu, colTenMon}, New ColumnSortOrder() {colTenMon.SortOrder})}, 2)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnGroupTheoGiangVien_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGroupTheoGiangVien.ItemClick
        ' Existing grouping is cleared first so grouping by `Ho_ten` replaces the old groups
        ' instead of nesting under them. This handler has no Try, so an exception here is not
        ' caught.
        bgrvDanhSach.ClearGrouping()
        bgrvDanhSach.Columns("Ho_ten").Group()
    End Sub

    Private Sub btnGroupTheoLopHanhChinh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGroupTheoLopHanhChinh.ItemClick
        Try
            ' The grid's `DataSource` is used directly as a `DataView`, so the column added below
            ' goes on the view's underlying table.
            Dim dv As DataView = bgrvDanhSach.DataSource
            Dim counter As Integer = 0

            ' `Ten_lops` is built only when the table lacks it, so repeated clicks on the same
            ' table reuse the names computed the first time.
            If Not dv.Table.Columns.Contains("Ten_lops") Then
                dv.Table.Columns.Add("Ten_lops")
                For i As Integer = 0 To dv.Count - 1
                    ' `ID_lops` is placed inside an `IN (...)` filter on `dtDaoTao`; empty values
                    ' are skipped because they would produce an empty `IN ()` expression.
                    If Not dv(i)("ID_lops").ToString = "" Then
                        Dim drLops As DataRow() = dtDaoTao.Select("ID_lop IN (" & dv(i)("ID_lops").ToString & ")")

                        For j As Integer = 0 To drLops.Length - 1
                            ' Each matching `Ten_lop` is appended with a ", " separator only after
                            ' the first one; names A then B give "A" and then "A, B".
                            dv(i)("Ten_lops") = IIf(dv(i)("Ten_lops").ToString <> "", dv(i)("Ten_lops") & ", ", "") & drLops(j)("Ten_lop")
                        Next
                    End If
                Next
            End If

            bgrvDanhSach.ClearGrouping()
            ' Grouping is on the joined string, so a class linked to A and B forms a group "A, B"
            ' separate from the group for A alone.
            bgrvDanhSach.Columns("Ten_lops").Group()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    ''' <summary>
    ''' Builds one Excel workbook with one sheet per credit class, each sheet exported from the
    ''' `rptDanhSachDiemDanhLopTinChiSDH_PELRINO` report. It returns silently when `mKy_dang_ky` is
    ''' 0.
    ''' </summary>
    Private Sub btnDanhSachDiemDanhVALLALIN_Click(sender As Object, e As EventArgs) Handles btnDanhSachDiemDanhVALLALIN.Click
        Try

            If mKy_dang_ky = 0 Then Exit Sub

            Dim dtLTC As DataTable = GetChonGirdView(bgrvDanhSach)

            ' When `mID_khoa` is nonzero an empty selection is allowed and every class matching
            ' that `mID_khoa` is exported; when it is zero, at least one selected row is required.
            If mID_khoa = 0 And dtLTC.Rows.Count = 0 Then
                Thongbao("Bạn chưa chọn lớp tín chỉ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim strSQL As String

            strSQL = String.Format("SELECT DISTINCT b.ID_lop_tc, b.Ten_lop_hp AS Ten_lop_tc " & vbCrLf &
                "FROM dbo.PLAN_MonTinChi_TC a JOIN " & vbCrLf &
                "dbo.PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " & vbCrLf &
                "dbo.dmMonHoc c ON a.ID_mon = c.ID_mon LEFT JOIN " & vbCrLf &
                "dbo.dmBoMon d ON d.ID_bm = c.ID_bm " & vbCrLf &
                "WHERE a.Ky_dang_ky = {0} AND b.Huy_lop = 0", mKy_dang_ky)

            ' `d.ID_khoa` comes from a LEFT JOIN, but testing it in WHERE drops classes whose
            ' subject has no `dmBoMon` row.
            If mID_khoa > 0 Then strSQL = strSQL & " AND d.ID_khoa = " & mID_khoa

            If dtLTC.Rows.Count > 0 Then
                strSQL = strSQL & String.Format(" AND b.ID_lop_tc IN ({0})", GetTableList(dtLTC, "ID_lop_tc"))
            End If

            Dim ldtLTC As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' The InputBox text is converted implicitly to Integer with a default of 15; Cancel
            ' returns an empty string, whose conversion throws and ends the handler through the
            ' Catch block.
            Dim SO_COT As Integer = InputBox("Nhập số cột cần chia", "Nhập", 15)

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            Dim workbook As New Workbook
            workbook.Version = ExcelVersion.Version2013
            ' The new workbook's default sheets are removed so the saved file holds only the
            ' copied class sheets.
            workbook.Worksheets.Clear()

            ' `workbookOld` is a scratch workbook; each `LoadFromStream` replaces its contents
            ' with the current class's export.
            Dim workbookOld As New Spire.Xls.Workbook

            For i As Integer = 0 To ldtLTC.Rows.Count - 1

                SplashScreenManager.Default.SetWaitFormDescription("Khởi tạo lớp: " & i + 1 & " / " & ldtLTC.Rows.Count)

                Dim ID_lop_tc As Object = ldtLTC.Rows(i)("ID_lop_tc")

                ' Lists the students of one class where `Duyet = 1` and `Huy_dang_ky = 0`, ordered
                ' by the value `dbo.getName` returns for `Ho_ten`.
                strSQL = String.Format("SELECT d.Ma_sv, dbo.getHODEM(d.Ho_ten) AS Ho_dem, dbo.getName(d.Ho_ten) AS Ten, d.Ngay_sinh, d.Email, f.Ten_lop, CONCAT(g.Ho_ten,' (', g.Ma_cb,')') AS Ho_ten_gv, " & vbCrLf &
                "h.Ten_mon, b.Ten_lop_hp, h.So_hoc_trinh, i.Ten_he AS Ten_he_khac, k.Ten_nganh AS Ten_nganh_khac" & vbCrLf &
                "FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf &
                "PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbCrLf &
                "PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " & vbCrLf &
                "STU_HoSoSinhVien d ON d.ID_sv = a.ID_sv JOIN " & vbCrLf &
                "STU_DanhSach e ON e.ID_sv = d.ID_sv JOIN " & vbCrLf &
                "STU_Lop f ON f.ID_lop = e.ID_lop LEFT JOIN " & vbCrLf &
                "Plan_GiaoVien g ON b.ID_cb = CONVERT(NVARCHAR(36),g.ID_cb) JOIN " & vbCrLf &
                "dmMonHoc h ON c.ID_mon = h.ID_mon  LEFT JOIN " & vbCrLf &
                "dmHeKhac i ON d.ID_he_khac = i.ID_he_khac LEFT JOIN " & vbCrLf &
                "dmNganhKhac k ON d.ID_nganh_khac = k.Id_nganh_khac " & vbCrLf &
                "WHERE a.ID_lop_tc = {0} AND a.Duyet = 1 AND a.Huy_dang_ky = 0 " & vbCrLf &
                "ORDER BY dbo.getName(d.Ho_ten)", ID_lop_tc)
                Dim dtReport As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' These `AddTieuDe` calls pass the term, class name and the user's column count
                ' (`So_cot`) to the report along with the student rows.
                AddTieuDe(dtReport, "")
                AddTieuDe(dtReport, "Tieu_de1", "HỌC KỲ: " & ConvertToRoman(cmbHocKy.SelectedValue) & " - NĂM HỌC: " & cmbNamHoc.Text)
                AddTieuDe(dtReport, "Tieu_de2", "Lớp học phần: " & ldtLTC.Rows(i)("Ten_lop_tc"))
                AddTieuDe(dtReport, "So_cot", SO_COT)

                Dim reportTemp As New rptDanhSachDiemDanhLopTinChiSDH_PELRINO(dtReport)

                Dim xo As New DevExpress.XtraPrinting.XlsxExportOptionsEx

                Dim memoryStream As MemoryStream = New MemoryStream
                ' The report is rendered to XLSX in memory so Spire can read it back without a
                ' temporary file.
                reportTemp.ExportToXlsx(memoryStream, xo)

                workbookOld.LoadFromStream(memoryStream)

                Dim sheetTemp As Worksheet = workbookOld.Worksheets(0)

                ' The sheet name comes from `TenSheetHopLe`, which receives the class name and the
                ' target workbook. It is set before copying so the copy carries that name.
                sheetTemp.Name = TenSheetHopLe(ldtLTC.Rows(i)("Ten_lop_tc").ToString, workbook)

                ' `AddCopy` copies the sheet into the target workbook, so `workbookOld` can be
                ' overwritten on the next pass.
                workbook.Worksheets.AddCopy(sheetTemp)

                memoryStream.Close()

            Next

            Dim sfd As New SaveFileDialog
            sfd.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            sfd.FileName = "Danh sách"
            ' If the dialog is cancelled, the generated workbook is dropped without saving.
            If sfd.ShowDialog = DialogResult.OK Then
                workbook.SaveToFile(sfd.FileName, ExcelVersion.Version2013)
                ' Opens the saved file with the program Windows associates with its extension.
                Process.Start(sfd.FileName)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every path, including the early exits taken before the wait form was shown.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds and prints a report of class sizes per month for classes with `Loai_lop = 1` in the
    ''' term chosen in `luDot`, not `mKy_dang_ky`.
    ''' </summary>
    Private Sub btnMauDangKySinhVienTTBV_Click(sender As Object, e As EventArgs) Handles btnMauDangKySinhVienTTBV.Click
        Try

            If mKy_dang_ky = 0 Then Exit Sub

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            Dim strSQL As String
            ' The query returns one row per session in `PLAN_SukiensTinChi_TC`, so a class can
            ' appear several times. `Si_so` comes from a subquery that counts enrolled students
            ' per class and falls back to 0.
            strSQL = String.Format("SELECT d.Ten_co_so, a.ID_lop_tc, a.Ten_lop_hp, f.Ky_hieu, f.Ten_mon, ISNULL(sv.Si_so,0) Si_so, h.Ten_ca, c.So_phong, b.* " & vbCrLf &
            "FROM PLAN_LopTinChi_TC a JOIN " & vbCrLf &
            "PLAN_SukiensTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc LEFT JOIN " & vbCrLf &
            "PLAN_MonTinChi_TC e ON a.ID_mon_tc = e.ID_mon_tc LEFT JOIN " & vbCrLf &
            "dmPhongHoc c ON b.ID_phong = c.ID_phong LEFT JOIN " & vbCrLf &
            "dmCoSoDaoTao d ON c.ID_co_so = d.ID_co_so LEFT JOIN " & vbCrLf &
            "dmMonHoc f ON e.ID_mon = f.ID_mon LEFT JOIN " & vbCrLf &
            "dmGioHoc g ON b.Tiet = g.Tiet LEFT JOIN " & vbCrLf &
            "dmCaHoc h ON g.Ca = h.Ca LEFT JOIN " & vbCrLf &
            "( " & vbCrLf &
            "  SELECT dsltc.ID_lop_tc, COUNT(dsltc.ID_sv) AS Si_so FROM STU_DanhSachLopTinChi dsltc JOIN " & vbCrLf &
            "  PLAN_LopTinChi_TC ltc ON dsltc.ID_lop_tc = ltc.ID_lop_tc JOIN " & vbCrLf &
            "  PLAN_MonTinChi_TC mtc ON ltc.ID_mon_tc = mtc.ID_mon_tc JOIN " & vbCrLf &
            "  STU_DanhSach ds ON dsltc.ID_sv = ds.ID_sv JOIN " & vbCrLf &
            "  STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv" & vbCrLf &
            "  WHERE ltc.Loai_lop = {0} AND mtc.Ky_dang_ky = {1}" & vbCrLf &
            "  GROUP BY dsltc.ID_lop_tc" & vbCrLf &
            ") sv ON a.ID_lop_tc = sv.ID_lop_tc" & vbCrLf &
            "WHERE a.Loai_lop = {0} AND e.Ky_dang_ky = {1}" & vbCrLf &
            "ORDER BY d.Ten_co_so, a.Ten_lop_hp, f.Ten_mon", 1, luDot.EditValue)
            Dim dtData As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            If dtData.Rows.Count = 0 Then
                MessageBox.Show("Không có dữ liệu báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' This exit is inside the Try, so the Finally block still closes the wait form.
                Exit Sub
            End If

            ' The distinct projection over five columns collapses the session rows into one report
            ' row per class.
            Dim dtReport As DataTable = dtData.DefaultView.ToTable(True, "Ten_co_so", "ID_lop_tc", "Ten_lop_hp", "Si_so", "Ten_mon")
            Dim tu_ngay As Date = getMinFilter(dtData, "Tu_ngay")
            Dim den_ngay As Date = getMaxFilter(dtData, "Den_ngay")
            ' The month list spans the earliest `Tu_ngay` and latest `Den_ngay` over all sessions,
            ' and each month becomes a `T.<Thang>.<Nam>` column.
            Dim dThangs As DataTable = GetDanhSachThang(tu_ngay, den_ngay)
            dtReport.Columns.Add("Thoi_gian")
            dtReport.Columns.Add("Ten_cas")
            dtReport.Columns.Add("So_phongs")
            For Each dr As DataRow In dThangs.Rows
                dtReport.Columns.Add("T." & dr("Thang") & "." & dr("Nam"))
            Next
            For Each dr As DataRow In dtReport.Rows
                Dim result() As DataRow = dtData.Select("ID_lop_tc = " & dr("ID_lop_tc"))
                If result.Length > 0 Then
                    ' The class's own date range, shift names and room numbers are taken only from
                    ' that class's session rows.
                    tu_ngay = getMinFilter(result, "Tu_ngay")
                    den_ngay = getMaxFilter(result, "Den_ngay")
                    dr("Ten_cas") = GetRowList(result, "Ten_ca")
                    dr("So_phongs") = GetRowList(result, "So_phong")
                    dr("Thoi_gian") = String.Format("{0} tuần, từ ngày {1} đến ngày {2}", TinhSoTuan(tu_ngay, den_ngay), tu_ngay.ToString("dd/MM"), den_ngay.ToString("dd/MM"))
                    ' Both ends are moved to the first day of their month so every month the class
                    ' touches is counted. A class running from mid-month 3 to mid-month 5
                    ' therefore fills months 3, 4 and 5 with `Si_so` and leaves the other month
                    ' columns empty.
                    tu_ngay = GetNgayDauThang(tu_ngay)
                    den_ngay = GetNgayDauThang(den_ngay)
                    For Each rThang As DataRow In dThangs.Rows
                        Dim thang As New Date(rThang("Nam"), rThang("Thang"), 1)
                        If tu_ngay <= thang And thang <= den_ngay Then
                            dr("T." & rThang("Thang") & "." & rThang("Nam")) = dr("Si_so")
                        End If
                    Next
                End If
            Next

            AddTieuDe(dtReport, "")
            AddTieuDe(dtReport, "Tieu_de1", "SỐ LƯỢNG SINH VIÊN THỰC TẬP  TẠI CÁC KHOA/PHÒNG CỦA CÁC BỆNH VIỆN")
            AddTieuDe(dtReport, "Tieu_de2", String.Format("HỌC KỲ {0} NĂM HỌC {1}", ConvertToRoman(cmbHocKy.Text), cmbNamHoc.Text))

            ' The wait form is closed before the report is shown so it does not stay over the
            ' preview; the later Finally call repeats this close.
            SplashScreenManager.CloseForm(False)
            ' The report receives `dThangs` along with the table, since the month columns differ
            ' from run to run.
            Dim rpt As New rptIXLAVIO_DangKySinhVienTTBV(dtReport, dThangs)
            PrintXtraReport(rpt)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
#End Region

End Class
