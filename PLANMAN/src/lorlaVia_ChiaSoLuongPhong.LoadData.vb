' Builds the room-allocation overview for the exam period selected in luDot. It first reconciles
' the planning rows in TCT_DotThi_DuKienMoPhong with TCT_DotThi_Mon, then loads several DataTables
' and fills in per-row counts in memory before binding the result to grcDanhSach. Form state
' shared with other code includes mLoadDot (gates loading), mDanhSachKeHoachThiKhoa and mdtMonThi
' (set here), and previousCellValue with isUpdatingCellValue, which let the room grid's note edit
' be confirmed or reverted. A separate button opens a dialog for the focused row's exam period and
' subject.
Imports API.Common
Imports ESSConnect
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports ESSUtility
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reconciliation runs before any data is read, so the counts below are computed against the
    ''' inserted or deleted planning rows.
    ''' </summary>
    Private Sub LoadDuLieu()
        Try

            ' Both early exits happen inside the Try, so the Finally's CloseForm still runs even
            ' though no wait form was shown.
            If Not mLoadDot Then
                Exit Sub
            End If
            If Not IsNumeric(luDot.EditValue) Then Exit Sub
            ' The focused row handle is saved here and restored after the grid is rebound, so the
            ' user's position survives a reload.
            Dim _FocusRow = grvDanhSach.FocusedRowHandle
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa dữ liệu môn thi...")
            ChuanHoaTCTDuKien()
            XoaDanhSachThiGenHoacThuHoiSai()
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' CInt on cmbHoc_ky.Text throws for non-numeric text; that exception is caught below
            ' and shown as a message.
            mDanhSachKeHoachThiKhoa = DanhSachKeHoachThiKhoa(CInt(cmbHoc_ky.Text), cmbNam_hoc.Text, CInt(luDot.EditValue))
            Dim _Loc As String = ""
            ' The filter applies only when the checkbox is on and the limit is positive. It keeps
            ' planning rows that have at least one room with Si_so below the limit; with a limit
            ' of 40, a row is kept if any of its rooms holds 35.
            If chkLocSiSoDuKienToiDa.Checked And nrSiSoDuKienToiDaTrongPhongThi.Value > 0 Then
                _Loc = String.Format(" AND EXISTS (SELECT * FROM TCT_DotThi_Phong tdtp WHERE tdtp.ID_dot_thi = x.ID_dot_thi AND tdtp.ID_mons = x.ID_mons AND tdtp.[Group] = x.[Group] AND tdtp.ID_thanh_phan_thi = x.ID_thanh_phan_thi AND tdtp.Si_so < {0})", nrSiSoDuKienToiDaTrongPhongThi.Value)
            End If
            ' Chon, TT, Ten_lop_hps, Khoa_hocs and the four count columns are placeholders that
            ' the loop below fills in. Ten_hinh_thuc splits ID_mons on commas, while the two other
            ' subqueries compare ID_mons to a single ID_mon.
            Dim _dt = Connect.SelectTable("SELECT Convert(bit,0) AS Chon, '' TT, '' Ten_lop_hps, '' Khoa_hocs, tpthi.Ten_thanh_phan, x.*, mh.Ten_mon, mh.Ky_hieu, k.Ten_khoa, " & vbCrLf &
                                          "0 As Tong_so, 0 As So_luong_sv_da_chia_phong, 0 As So_luong_sv_chua_chia_phong, 0 As So_luong_sv_chua_lap_sbd, " & vbCrLf &
                                          "(SELECT TOP 1 b.Ten_hinh_thuc FROM TCT_DotThi_Mon a JOIN " & vbCrLf &
                                          "dmHinhThucThi b ON b.ID_hinh_thuc = a.ID_hinh_thuc " & vbCrLf &
                                          "WHERE a.ID_mon IN (SELECT ID_ FROM dbo.SplitString(x.ID_mons,',')) AND a.ID_dot_thi = x.ID_dot_thi AND a.ID_thanh_phan_thi = x.ID_thanh_phan_thi AND a.[Group] = x.[Group]) AS Ten_hinh_thuc, " & vbCrLf &
                                         "(SELECT COUNT(DISTINCT a.ID_lop_tc) FROM TCT_DotThi_Mon a  WHERE a.ID_dot_thi = x.ID_dot_thi And a.ID_mon = x.ID_mons And a.ID_thanh_phan_thi = x.ID_thanh_phan_thi And a.[Group] = x.[Group] ) AS Tong_so_lop_hp, " & vbCrLf &
                                         "(SELECT TOP 1 a.ID_nguon_du_lieu FROM TCT_DotThi_Mon a  WHERE a.ID_dot_thi = x.ID_dot_thi And a.ID_mon = x.ID_mons AND a.ID_thanh_phan_thi = x.ID_thanh_phan_thi AND a.[Group] = x.[Group]) AS TCTMon_ID_nguon_du_lieu " & vbCrLf &
                                          "FROM TCT_DotThi_DuKienMoPhong x LEFT JOIN " & vbCrLf &
                                          "dbo.dmThanhPhanThi tpthi ON tpthi.ID_thanh_phan_thi = x.ID_thanh_phan_thi LEFT JOIN " & vbCrLf &
                                          "dbo.dmMonHoc mh ON x.ID_mons = mh.ID_mon LEFT JOIN " & vbCrLf &
                                          "dbo.dmBoMon bm ON mh.ID_bm = bm.ID_bm LEFT JOIN " & vbCrLf &
                                          "dbo.dmKhoa k ON bm.ID_khoa = k.ID_khoa" & vbCrLf &
                                          "WHERE x.ID_dot_thi = " & luDot.EditValue & _Loc & vbCrLf &
                                          "ORDER BY x.ID_mons", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim _dtTCT = Connect.SelectTable("SELECT DISTINCT 0 AS ID_dot_thi_du_kien, b.ID_dot_thi, b.ID_mon AS ID_mons,b.ID_thanh_phan_thi, b.ID_thanh_phan_thi, b.[Group], " & vbCrLf &
                                             "dbo.getListTenMon(b.ID_mon) AS Ten_mon, dbo.getListKyHieuMon(b.ID_mon) AS Ky_hieu, " & vbCrLf &
                                             "SUM(b.So_luong) AS Tong_so, COUNT(ID_lop_tc) AS So_luong_lop, 0 AS Si_so_max, 0 AS So_luong_phong " & vbCrLf &
                                             "FROM ( " & vbCrLf &
                                             "SELECT *,(SELECT COUNT(DISTINCT ID_sv) FROM STU_DanhSachLopTinChi WHERE Duyet = 1 AND Huy_dang_ky = 0 AND ID_lop_tc = a.ID_lop_tc) AS So_luong FROM TCT_DotThi_Mon a WHERE a.ID_dot_thi = " & luDot.EditValue & " ) b " & vbCrLf &
                                             "GROUP BY  b.ID_dot_thi, b.ID_mon, b.ID_thanh_phan_thi, b.ID_thanh_phan_thi, b.[Group]", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Each exam-subject row is joined with its class section name; rows are later picked
            ' per subject, component and group to build the section and Khoa_hocs lists.
            Dim _dtLopTinChi = Connect.SelectTable(String.Format("SELECT a.*, b.Ten_lop_hp FROM TCT_DotThi_Mon a JOIN " & vbCrLf &
                                                                 "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc " & vbCrLf &
                                                                 "WHERE a.ID_dot_thi = {0}", luDot.EditValue), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Returns one row per student already placed in a room. A NULL SBD becomes an empty
            ' string so that the SBD = '' filter in the loop counts both missing and blank
            ' numbers.
            Dim _dtDsChiaPhong = Connect.SelectTable(String.Format("SELECT ts.ID_sv, isnull(ts.SBD,'') SBD, tctPhong.ID_mons, tctPhong.ID_thanh_phan_thi, tctPhong.[Group] " & vbCrLf &
                                                                   "FROM TCT_DotThi_ThiSinh ts JOIN " & vbCrLf &
                                                                   "TCT_DotThi_Phong tctPhong ON ts.ID_dot_thi_phong = tctPhong.ID_dot_thi_phong " & vbCrLf &
                                                                   "WHERE tctPhong.ID_dot_thi = {0}", luDot.EditValue), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim _KhongLocTTCT As String = ""
            If chkLocSinhVienKhongDuDieuKienDuThi.Checked Then
                ' Excludes students listed in STU_DanhSachKhongThi for the same term, year and
                ' subject. Single quotes in the year text are doubled before being embedded.
                _KhongLocTTCT = String.Format("AND NOT EXISTS ( SELECT * FROM STU_DanhSachKhongThi dsKhongThi WHERE dsKhongThi.Hoc_ky = {0} AND dsKhongThi.Nam_hoc = '{1}' AND dsKhongThi.ID_mon = b.ID_mon AND c.ID_sv = dsKhongThi.ID_sv)", cmbHoc_ky.Text, cmbNam_hoc.Text.Replace("'", "''"))
            End If
            ' DISTINCT gives one row per student, subject, component and group, limited to student
            ' status 0 or 4. Counting matching rows therefore gives a head count: a student
            ' enrolled in two sections of the same subject still counts once.
            Dim _dtTinhTCTDuKien = Connect.SelectTable(String.Format("SELECT DISTINCT a.ID_sv, b.ID_mon, b.ID_thanh_phan_thi, b.[Group] FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf &
                                                                     "TCT_DotThi_Mon b ON b.ID_lop_tc = a.ID_lop_tc And a.Huy_dang_ky = 0 JOIN " & vbCrLf &
                                                                     "STU_DanhSach c ON a.ID_sv = c.ID_sv JOIN " & vbCrLf &
                                                                     "STU_HoSoSinhVien d on c.ID_sv = d.ID_sv JOIN " & vbCrLf &
                                                                     "STU_Lop e on c.ID_lop = e.ID_lop " & vbCrLf &
                                                                     "WHERE c.Trang_thai IN (0,4) AND ID_dot_thi = {0} {1}",
                                                                     luDot.EditValue, _KhongLocTTCT), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Pre-aggregated head counts from the approved candidate list, grouped by subject,
            ' component and group. These are used for rows whose data source is not 0.
            Dim _dtDoiTuongDuThi = Connect.SelectTable(String.Format("SELECT a.ID_mon, b.ID_thanh_phan_thi, b.[Group], COUNT(DISTINCT a.ID_sv) AS Tong_so " & vbCrLf &
                                                                     "FROM dbo.TCT_DsDoiTuongDuThi a JOIN " & vbCrLf &
                                                                     "dbo.STU_DanhSach c ON c.ID_sv = a.ID_sv JOIN " & vbCrLf &
                                                                     "TCT_DotThi_Mon b ON a.ID_dot_thi = b.ID_dot_thi And a.ID_mon = b.ID_mon And a.ID_lop_tc = b.ID_lop_tc " & vbCrLf &
                                                                     "WHERE c.Trang_thai IN (0,4) AND a.ID_dot_thi = {0} AND Duyet = 1 GROUP BY a.ID_mon,b.ID_thanh_phan_thi, b.[Group]", luDot.EditValue), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            For i = 0 To _dt.Rows.Count - 1
                ' TT is a 1-based display sequence that follows the row order of the query, which
                ' is ordered by ID_mons.
                _dt.Rows(i)("TT") = i + 1
                ' Source 0 means the total is counted from enrollments. For example, three
                ' matching rows in _dtTinhTCTDuKien give Tong_so = 3.
                If _dt.Rows(i)("TCTMon_ID_nguon_du_lieu") = 0 Then
                    _dt.Rows(i)("Tong_so") = _dtTinhTCTDuKien.Select(String.Format("ID_mon = {0} AND ID_thanh_phan_thi = {1} AND Group = {2}", _dt.Rows(i)("ID_mons"), _dt.Rows(i)("ID_thanh_phan_thi"), _dt.Rows(i)("Group"))).Length
                Else
                    Dim _Rows = _dtDoiTuongDuThi.Select(String.Format("ID_mon = {0} AND ID_thanh_phan_thi = {1} AND Group = {2}", _dt.Rows(i)("ID_mons"), _dt.Rows(i)("ID_thanh_phan_thi"), _dt.Rows(i)("Group")))
                    ' The total is copied only when exactly one aggregated row matches; otherwise
                    ' Tong_so stays at 0 from the query.
                    If _Rows.Length = 1 Then
                        _dt.Rows(i)("Tong_so") = _Rows(0)("Tong_so")
                        _dt.Rows(i)("ID_nguon_du_lieu") = 1
                        ' Each copied row is also persisted with ID_nguon_du_lieu = 1, one UPDATE
                        ' per row, so the database and the grid agree.
                        Connect.Execute(String.Format("UPDATE TCT_DotThi_DuKienMoPhong SET ID_nguon_du_lieu = 1 WHERE ID_dot_thi_du_kien = {0}", _dt.Rows(i)("ID_dot_thi_du_kien")))
                    End If
                End If
                ' Here ID_mons is compared as a quoted string, unlike the numeric comparisons used
                ' for the other tables.
                _dt.Rows(i)("So_luong_sv_da_chia_phong") = _dtDsChiaPhong.Select(String.Format("ID_mons = '{0}' AND ID_thanh_phan_thi = {1} AND Group = {2}", _dt.Rows(i)("ID_mons"), _dt.Rows(i)("ID_thanh_phan_thi"), _dt.Rows(i)("Group"))).Length
                ' Unallocated equals total minus allocated, e.g. 120 − 90 = 30. If more students
                ' are placed than the total, the result is negative.
                _dt.Rows(i)("So_luong_sv_chua_chia_phong") = CInt(_dt.Rows(i)("Tong_so")) - CInt(_dt.Rows(i)("So_luong_sv_da_chia_phong"))
                _dt.Rows(i)("So_luong_sv_chua_lap_sbd") = _dtDsChiaPhong.Select(String.Format("ID_mons = '{0}' AND ID_thanh_phan_thi = {1} AND Group = {2} AND SBD = ''", _dt.Rows(i)("ID_mons"), _dt.Rows(i)("ID_thanh_phan_thi"), _dt.Rows(i)("Group"))).Length
                Dim _ArrLopTinChi = _dtLopTinChi.Select(String.Format("ID_mon = '{0}' AND ID_thanh_phan_thi = {1} AND Group = {2}", _dt.Rows(i)("ID_mons"), _dt.Rows(i)("ID_thanh_phan_thi"), _dt.Rows(i)("Group")))
                ' GetRowList joins the chosen column across every matching section row into one
                ' display value for the cell.
                _dt.Rows(i)("Ten_lop_hps") = GetRowList(_ArrLopTinChi, "Ten_lop_hp")
                _dt.Rows(i)("Khoa_hocs") = GetRowList(_ArrLopTinChi, "Khoa_hocs")
            Next
            grcDanhSach.DataSource = _dt
            grvDanhSach.FocusedRowHandle = _FocusRow
            ' The exam-component column is shown only if at least one row resolved a component
            ' name through the left join.
            Dim _dtKtraThanhPhanThi = _dt.Select("Ten_thanh_phan IS NOT NULL")
            If _dtKtraThanhPhanThi.Length > 0 Then
                colThanhPhanThi.Visible = True
            Else
                colThanhPhanThi.Visible = False
            End If
            ' Skipping an empty result avoids building an IN () list with nothing in it.
            If _dt.Rows.Count > 0 Then
                ' mdtMonThi starts with each subject's default exam minutes, with NULL read as 0.
                ' The loop then overrides these with any positive duration set for this exam
                ' period.
                mdtMonThi = Connect.SelectTable(String.Format("SELECT ID_mon, ISNULL(So_phut_thi,0) So_phut_thi FROM dbo.dmMonHoc WHERE ID_mon IN ({0})", GetTableList(_dt, "ID_mons")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' -- Get thoi gian thi
                Dim _dtThoiGianThi = Connect.SelectTable("SELECT DISTINCT ID_mon, ISNULL(So_phut_thi,0) AS So_phut_thi FROM TCT_DotThi_Mon WHERE So_phut_thi > 0 AND ID_dot_thi = " & luDot.EditValue, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                For Each _row As DataRow In mdtMonThi.Rows
                    ' If several period rows match a subject, the first one returned supplies the
                    ' duration.
                    Dim _DuocCapNhatThoiGian = _dtThoiGianThi.Select(String.Format("ID_mon = {0}", _row("ID_mon")))
                    If _DuocCapNhatThoiGian.Length > 0 Then
                        _row("So_phut_thi") = _DuocCapNhatThoiGian(0)("So_phut_thi")
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any failure in the steps above stops loading and shows only the exception message;
            ' the grid keeps whatever it was last bound to.
            MessageBox.Show(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    Private Sub ChuanHoaTCTDuKien()
        ' Nothing is reconciled unless a positive exam period is selected.
        If luDot.EditValue > 0 Then
            ' The first step finds organization records whose exam period no longer exists in
            ' TCT_DotThi. The parent is deleted first, and the room and detail rows are then
            ' removed because their parent is gone, so this order is required.
            Dim _dtTochucThi_TC = Connect.SelectTable("SELECT * FROM dbo.MARK_TochucThi_TC WHERE ID_dot_thi > 0 AND NOT EXISTS " & vbCrLf &
                                                      "(SELECT * FROM dbo.TCT_DotThi WHERE ID_dot_thi = MARK_TochucThi_TC.ID_dot_thi)", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If _dtTochucThi_TC.Rows.Count > 0 Then
                Connect.Execute("DELETE FROM dbo.MARK_TochucThi_TC WHERE ID_dot_thi > 0 AND NOT EXISTS " & vbCrLf &
                                "(SELECT * FROM dbo.TCT_DotThi WHERE ID_dot_thi = MARK_TochucThi_TC.ID_dot_thi)")
                Connect.Execute("DELETE FROM dbo.MARK_TochucThiPhong_TC WHERE NOT EXISTS " & vbCrLf &
                                "(SELECT * FROM dbo.MARK_TochucThi_TC WHERE ID_thi = MARK_TochucThiPhong_TC.ID_thi_main)")
                Connect.Execute("DELETE FROM dbo.MARK_TochucThiChiTiet_TC WHERE NOT EXISTS " & vbCrLf &
                                "(SELECT * FROM dbo.MARK_TochucThi_TC WHERE ID_thi = MARK_TochucThiChiTiet_TC.ID_thi)")
            End If
            '-- Delete TochucThiPhong not exists in DuKienMoPhong
            _dtTochucThi_TC = Connect.SelectTable("SELECT * FROM MARK_TochucThi_TC a JOIN " & vbCrLf &
                                                  "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main " & vbCrLf &
                                                  "where a.ID_dot_thi > 0 AND b.ID_dot_thi_phong > 0 AND " & vbCrLf &
                                                  "(EXISTS " & vbCrLf &
                                                  "(SELECT * FROM TCT_DotThi_DuKienMoPhong c JOIN " & vbCrLf &
                                                  "TCT_DotThi_Phong d ON c.ID_dot_thi = d.ID_dot_thi And c.ID_mons = d.ID_mons And c.[Group] = d.[Group] And c.ID_thanh_phan_thi = d.ID_thanh_phan_thi " & vbCrLf &
                                                  "WHERE d.ID_dot_thi_phong = b.ID_dot_thi_phong AND c.isGen = 0) " & vbCrLf &
                                                      "Or NOT EXISTS " & vbCrLf &
                                                      "(SELECT * FROM TCT_DotThi_DuKienMoPhong c JOIN " & vbCrLf &
                                                      "TCT_DotThi_Phong d ON c.ID_dot_thi = d.ID_dot_thi And c.ID_mons = d.ID_mons And c.[Group] = d.[Group] And c.ID_thanh_phan_thi = d.ID_thanh_phan_thi " & vbCrLf &
                                                      "WHERE d.ID_dot_thi_phong = b.ID_dot_thi_phong))", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The second step removes organization records whose room maps to a planning row with
            ' isGen = 0, or to no planning row at all. Detail, room and main rows are deleted in
            ' that order in one batch, keyed by the same ID_thi list.
            If _dtTochucThi_TC.Rows.Count > 0 Then
                Connect.Execute(String.Format("DELETE FROM MARK_TochucThiChiTiet_TC WHERE ID_thi IN ({0}) " & vbCrLf &
                                        "DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main In ({0}) " & vbCrLf &
                                        "DELETE FROM MARK_TochucThi_TC WHERE ID_thi IN ({0})", GetTableList(_dtTochucThi_TC, "ID_thi")))
            End If

            ' -- Delete DuKienMoPhong not exists in TCT_DotThi_Mon
            Dim _dtDuKienMoPhong = Connect.SelectTable("SELECT x.* " & vbCrLf &
                                                       "FROM TCT_DotThi_DuKienMoPhong x " & vbCrLf &
                                                       "WHERE x.ID_dot_thi = " & luDot.EditValue & vbCrLf &
                                                       "ORDER BY x.ID_mons", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' This builds the same grouping as in LoadDuLieu: one row per subject, component and
            ' group in TCT_DotThi_Mon for the period, with Si_so_max and So_luong_phong fixed at
            ' 0.
            Dim _dtTinhTCTDuKien = Connect.SelectTable("SELECT DISTINCT 0 AS ID_dot_thi_du_kien, b.ID_dot_thi, b.ID_mon AS ID_mons,b.ID_thanh_phan_thi, b.ID_thanh_phan_thi, b.[Group], " & vbCrLf &
                                                       "dbo.getListTenMon(b.ID_mon) AS Ten_mon, dbo.getListKyHieuMon(b.ID_mon) AS Ky_hieu, " & vbCrLf &
                                                       "SUM(b.So_luong) AS Tong_so, COUNT(ID_lop_tc) AS So_luong_lop, 0 AS Si_so_max, 0 AS So_luong_phong " & vbCrLf &
                                                       "FROM ( " & vbCrLf &
                                                      "SELECT *,(SELECT COUNT(DISTINCT ID_sv) FROM STU_DanhSachLopTinChi WHERE Duyet = 1 AND Huy_dang_ky = 0 AND ID_lop_tc = a.ID_lop_tc) AS So_luong FROM TCT_DotThi_Mon a WHERE a.ID_dot_thi = " & luDot.EditValue & " ) b " & vbCrLf &
                                                      "GROUP BY  b.ID_dot_thi, b.ID_mon, b.ID_thanh_phan_thi, b.ID_thanh_phan_thi, b.[Group]", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each _row As DataRow In _dtTinhTCTDuKien.Rows
                ' Matching uses quoted string comparisons on all three keys, which
                ' DataTable.Select converts to the column types.
                Dim _arr = _dtDuKienMoPhong.Select("ID_mons = '" & _row("ID_mons") & "' AND ID_thanh_phan_thi = '" & _row("ID_thanh_phan_thi") & "' AND Group = '" & _row("Group") & "'")
                If _arr.Length = 0 Then
                    ' A group present in the exam subjects but missing from planning is inserted
                    ' with zero room size and zero room count.
                    Connect.Execute("INSERT INTO TCT_DotThi_DuKienMoPhong(ID_dot_thi,ID_mons,Si_so_max,So_luong_phong, ID_thanh_phan_thi, [Group]) VALUES (" & luDot.EditValue & ",'" & _row("ID_mons") & "', " & _row("Si_so_max") & "," & _row("So_luong_phong") & ", " & _row("ID_thanh_phan_thi") & "," & _row("Group") & ")")
                End If
            Next
            For Each _rowDuKienMoPhong As DataRow In _dtDuKienMoPhong.Rows
                Dim _arr = _dtTinhTCTDuKien.Select("ID_mons = '" & _rowDuKienMoPhong("ID_mons") & "' AND ID_thanh_phan_thi = '" & _rowDuKienMoPhong("ID_thanh_phan_thi") & "' AND Group = '" & _rowDuKienMoPhong("Group") & "'")
                ' A planning row whose key no longer appears among the exam-subject groups is
                ' deleted.
                If _arr.Length = 0 Then
                    Connect.Execute("DELETE TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi_du_kien = " & _rowDuKienMoPhong("ID_dot_thi_du_kien"))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only edits to Ghi_chu are handled. Changes that this handler makes itself while reverting
    ''' are ignored through isUpdatingCellValue.
    ''' </summary>
    Private Sub grvDanhSachPhong_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvDanhSachPhong.CellValueChanged
        If e.Column.FieldName = "Ghi_chu" Then
            If Not isUpdatingCellValue Then
                Dim _handleSelectedIndex As Integer = e.RowHandle
                Dim _FieldName As String = e.Column.FieldName

                If MessageBox.Show("Xác nhận cập nhật ghi chú cho phòng thi này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim _ID_dot_thi_phong As Integer = grvDanhSachPhong.GetDataRow(_handleSelectedIndex)("ID_dot_thi_phong")
                    Dim _ghi_chu As String = grvDanhSachPhong.GetDataRow(_handleSelectedIndex)("Ghi_chu").ToString()
                    Dim _arrSqlParamter(0) As SqlClient.SqlParameter
                    _arrSqlParamter(0) = New SqlClient.SqlParameter("@Ghi_chu", _ghi_chu)
                    ' The note text is passed as a SQL parameter, and the integer room ID is
                    ' concatenated into the statement.
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ghi_chu = @Ghi_chu WHERE ID_dot_thi_phong = " & _ID_dot_thi_phong, _arrSqlParamter)
                Else
                    ' The flag is set around SetRowCellValue because that call raises
                    ' CellValueChanged again; without the flag, the revert would prompt a second
                    ' time.
                    isUpdatingCellValue = True
                    grvDanhSachPhong.SetRowCellValue(_handleSelectedIndex, _FieldName, previousCellValue)
                    isUpdatingCellValue = False
                End If
            End If
        End If
    End Sub

    Private Sub grvDanhSachPhong_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvDanhSachPhong.ShowingEditor
        Dim _gridview = CType(sender, GridView)
        ' The value is captured for every column, but only the Ghi_chu revert above reads it.
        previousCellValue = _gridview.GetFocusedValue() ' Lưu trữ giá trị của ô trước khi thay đổi
    End Sub

    Private Sub btnDuyetSinhVienCaiThien_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnDuyetSinhVienCaiThien.ButtonClick
        Try
            ' Any exception here, such as when no row is focused, is caught and its message is
            ' shown, and the dialog is not opened.
            Dim _ID_dot_thi As Integer = grvDanhSach.GetFocusedDataRow()("ID_dot_thi")
            Dim _ID_mon As Integer = grvDanhSach.GetFocusedDataRow()("ID_mons")
            ' The dialog opens only when both the period ID and the subject ID are positive.
            If _ID_dot_thi > 0 And _ID_mon > 0 Then
                Dim _frm As New lorlaVia_DanhSachSinhVienCaiThien(_ID_dot_thi, _ID_mon, cmbHoc_ky.SelectedValue, cmbNam_hoc.Text)
                _frm.ShowDialog()
                ' The modal form is disposed as soon as ShowDialog returns, because a form shown
                ' with ShowDialog is not disposed when it closes.
                _frm.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
End Class
