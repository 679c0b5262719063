' Handles the bar-button actions that work on the credit classes checked in bgrvDanhSach, plus the
' form's Load handler. Each action reads the checked rows through GetChonGirdView and stops with a
' message when none are checked. It then runs SQL to reset each class's lecturer, maximum size,
' room or registration scope from student lists and schedule events already stored. Most actions
' run their SQL once per class; the size update runs one statement for the whole set. The Load
' handler fills the form-level lookup tables, binds the grids, and then applies the 70103
' permission to the edit buttons.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports ESSConnect

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    Private Sub btnCapNhatGiaoVienChoSuKien_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles btnCapNhatGiaoVienChoSuKien.ItemClick
        Dim dtChon As DataTable
        Try
            dtChon = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count = 0 Then
                Thongbao("Chưa tích chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The count in the prompt is the number of checked rows, including rows whose ID_cb is
            ' empty. Those rows are skipped by the SQL below.
            Dim _mstr = $"Xác nhận. Bạn có muốn cật nhập lại các lịch học của {dtChon.Rows.Count} lớp này theo giáo viên của lớp tín chỉ?" + vbCrLf + "Nhấn Yes để update, sẽ tiến hành kiểm tra, nếu đã có lịch học sẽ update theo!"
            If MessageBox.Show(_mstr, "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                For Each item As DataRow In dtChon.Rows
                    ' Quotes are doubled so the lecturer id stays inside the SQL string literals
                    ' that follow.
                    Dim _ID_cb = item("ID_cb").ToString.Replace("'", "''")
                    ' The LEN guard makes the batch do nothing for a row with no lecturer, so
                    ' empty ids never overwrite existing ones. When it runs, the lecturer is
                    ' written to both the class's schedule events and the credit class itself.
                    Connect.Execute($" IF LEN('{_ID_cb}') > 0 " + vbCrLf +
                                    " BEGIN " + vbCrLf +
                                    "     UPDATE PLAN_SukiensTinChi_TC SET ID_cb = '" + _ID_cb + "' WHERE ID_lop_tc = " & item("ID_lop_tc") & vbCrLf &
                                     "     UPDATE PLAN_LopTinChi_TC SET ID_cb = '" & _ID_cb & "' WHERE ID_lop_tc = " & item("ID_lop_tc") & vbCrLf &
                                     " END ")
                    ' A log entry is written for every checked row, whether or not the guard let
                    ' the update run.
                    SaveLog(70103, LoaiSuKien.Sua, gobjUser.UserName & " cập nhật giáo viên sự kiện cho lớp tín chỉ " & item("Ten_lop_tc") & " ID_lop_tc: " & item("ID_lop_tc"))
                Next
                Thongbao("Hoàn thành", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    Private Sub btnCapNhatSiSoMaxTheoSiSoPhamVi_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles btnCapNhatSiSoMaxTheoSiSoPhamVi.ItemClick
        Try
            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtChon.Rows.Count = 0 Then
                Thongbao("Chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The list is placed inside the IN clauses below, so it must be text SQL accepts
            ' there.
            Dim mListLopTinChi As String = GetTableList(dtChon, "ID_lop_tc")
            ' Counts distinct students in status 0 or 4 across every administrative class named in
            ' the comma-separated ID_lops. A student listed in two of those classes counts once.
            ' Example: ID_lops "12,15" with 20 and 25 students, one shared, gives 44. A class with
            ' no such students has no row in dsSiSo, so the inner join leaves its So_sv_max
            ' unchanged.
            Dim _mQuery = "WITH dsSiSo AS ( " + vbCrLf +
                          "  Select a.ID_lop_tc, count(DISTINCT ds.ID_sv) As Si_so FROM PLAN_LopTinChi_TC a " + vbCrLf +
                          "  CROSS APPLY dbo.SplitString(a.ID_lops, ',') AS SplitID " + vbCrLf +
                          "  JOIN STU_Lop l ON SplitID.ID_ = l.ID_lop " + vbCrLf +
                          "  JOIN STU_DanhSach ds ON l.ID_lop = ds.ID_lop " + vbCrLf +
                          "  JOIN STU_HoSoSinhVien hs ON ds.ID_sv = hs.ID_sv " + vbCrLf +
                          $"  WHERE ds.Trang_thai IN (0,4) AND a.ID_lop_tc IN ({mListLopTinChi}) " + vbCrLf +
                          "  GROUP BY a.ID_lop_tc " + vbCrLf +
                          ")" + vbCrLf +
                          "UPDATE ltc SET ltc.So_sv_max = dsSiSo.Si_so" + vbCrLf +
                          "FROM PLAN_LopTinChi_TC ltc JOIN" + vbCrLf +
                          "dsSiSo ON ltc.ID_lop_tc = dsSiSo.ID_lop_tc" + vbCrLf +
                          $"WHERE ltc.ID_lop_tc IN ({mListLopTinChi})"
            Connect.Execute(_mQuery)
            ' Reloads the grid so the new sizes are shown.
            btnReload_Click(Nothing, Nothing)
            MessageBox.Show("Thành công!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnQuetUpdatePhongHocTheoLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnQuetUpdatePhongHocTheoLich.ItemClick
        Try
            Dim dtSource As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtSource.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                For i As Integer = 0 To dtSource.Rows.Count - 1
                    SplashScreenManager.SetWaitFormDescription("Tiến trình: " & (i + 1) & " / " & dtSource.Rows.Count)
                    Dim row = dtSource.Rows(i)
                    ' Picks a room only from events with a weekday, period, week range and room
                    ' all set. Among those, the one with the earliest Tu_tuan wins. When no event
                    ' qualifies, the IF skips the update and the class keeps its current room.
                    Connect.Execute(" IF EXISTS(SELECT TOP 1 ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & row("ID_lop_tc") &
                                    " AND Thu > -1 AND Tiet > -1 AND Tu_tuan > 0 AND Den_tuan > 0 AND ID_phong > 0 ORDER BY Tu_tuan ASC) " &
                                    " BEGIN " &
                                    "     UPDATE PLAN_LopTinChi_TC SET ID_phong = (SELECT TOP 1 ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & row("ID_lop_tc") &
                                        " AND Thu > -1 AND Tiet > -1 AND Tu_tuan > 0 AND Den_tuan > 0 AND ID_phong > 0 ORDER BY Tu_tuan ASC) WHERE ID_lop_tc = " & row("ID_lop_tc") &
                                    " END")
                Next
                SplashScreenManager.CloseForm(False)
                ' The grid is not reloaded here, so the user must reload to see the rooms.
                Thongbao("Hoàn thành, hãy tải lại dữ liệu để kiểm tra sự thay đổi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    Private Sub btnChuanHoaPhamViMonTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChuanHoaPhamViMonTinChi.ItemClick
        Try
            Dim dtSource As DataTable = GetChonGirdView(bgrvDanhSach)
            If dtSource.Rows.Count > 0 Then
                ' Only the listed user names, compared in lower case, may run this.
                If "hotro01,admin,quantri02".Split(",").Contains(gobjUser.UserName.ToLower) Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    For i As Integer = 0 To dtSource.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa: " & i + 1 & " / " & dtSource.Rows.Count)
                        Dim ID_lop_tc = dtSource.Rows(i)("ID_lop_tc")
                        ' Students of the credit class who are in status 0 or 4 in an
                        ' administrative class, each with that class's system, faculty, cohort and
                        ' major.
                        Dim dtThongTin As DataTable = Connect.SelectTable("SELECT a.ID_lop_tc, e.ID_mon_tc, a.ID_sv, d.ID_he, d.ID_khoa, d.Khoa_hoc, d.ID_chuyen_nganh " + vbCrLf +
                                                                    "FROM STU_DanhSachLopTinChi a JOIN " + vbCrLf +
                                                                    "STU_DanhSach b ON a.ID_sv = b.ID_sv JOIN " + vbCrLf +
                                                                    "STU_HoSoSinhVien c ON a.ID_sv = c.ID_sv JOIN " + vbCrLf +
                                                                    "STU_Lop d ON b.ID_lop = d.ID_lop JOIN " + vbCrLf +
                                                                    "PLAN_LopTinChi_TC e ON a.ID_lop_tc = e.ID_lop_tc " + vbCrLf +
                                                                    $"WHERE a.ID_lop_tc = {ID_lop_tc} AND b.Trang_thai IN (0,4)", False, 300)
                        ' A credit class with no such students is skipped and its scope is left
                        ' alone.
                        If dtThongTin.Rows.Count > 0 Then
                            Dim ID_mon_tc As Integer, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer
                            ' The scope is taken from row 0 of ToTableGroupCount's result over the
                            ' five columns, called with "DESC".
                            Dim dtGroup = ToTableGroupCount(dtThongTin, "DESC", {"ID_mon_tc", "ID_he", "ID_khoa", "Khoa_hoc", "ID_chuyen_nganh"})
                            ID_mon_tc = dtGroup.Rows(0)("ID_mon_tc")
                            ID_he = dtGroup.Rows(0)("ID_he")
                            ID_khoa = dtGroup.Rows(0)("ID_khoa")
                            Khoa_hoc = dtGroup.Rows(0)("Khoa_hoc")
                            ID_chuyen_nganh = dtGroup.Rows(0)("ID_chuyen_nganh")
                            Try
                                ' Upsert keyed on ID_mon_tc: it inserts one scope row when none
                                ' exists and otherwise overwrites every row for that credit
                                ' subject. ID_nganh is always written as 0.
                                Connect.Execute(String.Format("IF NOT EXISTS(SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = {0}) " + vbCrLf +
                                                "   BEGIN " + vbCrLf +
                                                "       INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc, ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) VALUES ({0},{1},{2},{3},{4},{5}) " + vbCrLf +
                                                "   END " + vbCrLf +
                                                "ELSE " + vbCrLf +
                                                "   BEGIN " + vbCrLf +
                                                "       UPDATE PLAN_PhamViDangKy_TC SET ID_he = {1}, ID_khoa = {2}, Khoa_hoc = {3}, ID_nganh = {4}, ID_chuyen_nganh = {5} WHERE ID_mon_tc = {0} " + vbCrLf +
                                                "   END", ID_mon_tc, ID_he, ID_khoa, Khoa_hoc, 0, 'ID_nganh đang thừa - Đã vô hiệu
                                                ID_chuyen_nganh))

                            Catch ex As Exception
                                ' The rethrow ends the loop at the outer Catch. Scopes already
                                ' written for earlier classes stay written.
                                Throw
                            End Try
                        End If
                    Next
                    Thongbao("Hoàn thành", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Chức năng này chỉ cho quản trị", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn chưa chọn lớp tín chỉ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Being Async Sub, the handler returns to the form at the Await below. The permission calls
    ''' after it run only once SetPermissBarManager completes.
    ''' </summary>
    Private Async Sub frmMoLopVaPhanPhong_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Add_Hocky(cmbHocKy)
        Call Add_Namhoc(cmbNamHoc)
        ' The teacher, teacher-subject and program tables pass through the LocTrangThai filters
        ' before they are stored in form-level fields.
        dtGiaoVienMain = LocTrangThaiGiaoVien(Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", True, 0))
        'Bo sung loc giao vien danh sach mon hoc
        dtGiaoVienMonHoc = LocTrangThaiGiaoVien(Connect.SelectTable("SELECT a.*, b.Active from PLAN_GiaoVienMonDay a JOIN " + vbCrLf +
                                                              "PLAN_GiaoVien b ON a.ID_cb = b.ID_cb" + vbCrLf +
                                                              "WHERE a.isDelete = 0", True, 300))
        dtPhongHoc = Connect.SelectTableSP("PLAN_PhongHoc_LoadALL", True, 0)
        dtDaoTao = LocTrangThaiLopHanhChinh(Connect.SelectTableSP("Plan_chuongtrinhdaotao_loadall_lop", True, 0))
        dtMon = Connect.SelectTable("Select * FROM dmMonHoc", True, 0)
        dtLopHanhChinh = LocTrangThaiLopHanhChinh(Connect.SelectTable("SELECT ID_lop,ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh,Ra_truong FROM STU_lop", False, 300))

        ' Both selection columns are added only when the loaded table lacks them. Only Chon is
        ' then reset to False for every row.
        If Not dtDaoTao.Columns.Contains("Chon") Then dtDaoTao.Columns.Add("Chon", GetType(Boolean))
        If Not dtDaoTao.Columns.Contains("Chon_1") Then dtDaoTao.Columns.Add("Chon_1", GetType(Boolean))
        For Each itemRow As DataRow In dtDaoTao.Rows
            itemRow("Chon") = False
        Next
        mdtCaHoc = Connect.SelectTable("SELECT Ca, Ten_ca FROM dmCaHoc", False, 300)
        mdtCoSoDaoTao = Connect.SelectTable("SELECT csdt.ID_co_so, csdt.Ma_co_so, csdt.Ten_co_so FROM dmCoSoDaoTao csdt", False, 300)

        Dim dtLoaiLop = Connect.SelectTable("SELECT * from dmLoaiLopTC WHERE isActive = 1", False, 300)
        ' A blank entry with ID_loai_lop 0 is put first, so the class-type lookup can show an
        ' empty choice.
        Dim newRow = dtLoaiLop.NewRow
        newRow("ID_loai_lop") = 0
        newRow("Ky_hieu") = String.Empty
        newRow("Ten_loai") = String.Empty
        dtLoaiLop.Rows.InsertAt(newRow, 0)
        luLoaiLop.DataSource = dtLoaiLop
        luCaHoc.DataSource = mdtCaHoc
        luCoSoDaoTao.DataSource = mdtCoSoDaoTao
        grcPhongHoc.DataSource = dtPhongHoc
        grcGiaoVien.DataSource = dtGiaoVienMain
        grcDaoTao.DataSource = dtDaoTao
        grvGiaoVien.ExpandAllGroups()
        grvPhongHoc.ExpandAllGroups()
        grvDaoTao.ExpandAllGroups()

        Call FormatGridControl(grcDanhSach, Nothing)
        Call FormatGridControl(grcGiaoVien, Nothing)
        Call FormatGridControl(grcPhongHoc, Nothing)
        Call FormatGridControl(grcDaoTao, Nothing)
        Call FillComboDaoTao()
        ' mLoader is set only after FillComboDaoTao has run.
        mLoader = True
        FillTuanThu()
        panelCaiDatHienThi.Visible = False
        ' btnKhoa is enabled for the same list of user names that the scope action checks.
        If "hotro01,admin,quantri02".Split(",").Contains(gobjUser.UserName.ToLower) Then
            btnKhoa.Enabled = True
        Else
            btnKhoa.Enabled = False
        End If

        SetColInGridView()
        Await mdlCommon.SetPermissBarManager(BarManager1)
        'SET QUYỀN THAO TÁC
        mQuyen = mdlCommon.CheckQuyen(70103)
        ' The 70103 permission is applied to the save button and the three class-creation items,
        ' each passed in its own argument slot.
        Call SetQuyenTruyCapByQuyen(mQuyen, btnSave, Nothing, Nothing, Nothing)
        Call SetQuyenTruyCapByQuyen(mQuyen, Nothing, mnThemLop, Nothing, Nothing)
        Call SetQuyenTruyCapByQuyen(mQuyen, Nothing, btnTaoLopTinChi, Nothing, Nothing)
        Call SetQuyenTruyCapByQuyen(mQuyen, Nothing, btnTaoLopTinChiPhiChinhQuy, Nothing, Nothing)

    End Sub
End Class
