' Handles the filter, student-list and exam-subject panels of this form. Changing a filter lookup
' reloads one of two lists through LoadDaChon or LoadChon. Pressing Delete clears a lookup, which
' changes its value and so fires the same reload. Focusing a credit class in either grid loads its
' enrolled students into the detail grid, but only while mLoad is set and the detail panel is
' visible. The subject tab shows two complementary lists for exam round mID_dot_thi: approved
' (subject, credit class) pairs already registered in TCT_DotThi_Mon with source 1, and pairs not
' yet registered. Adding inserts registration rows and removing deletes them together with room
' data, and both lists are then reloaded so each pair moves to the other side.
Imports ESS
Imports ESSConnect
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSplashScreen
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports DevExpress.Data.Filtering

Partial Public Class lorlaVia_ChonDoiTuongThi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Pham_vi for each checked credit class by calling dbo.getTenLopHanhChinhByLopTinChi on
    ''' the server. The loop walks every row of the bound view in its current sort and filter order.
    ''' Only rows whose ID_lop_tc appears among the checked rows are queried; the others keep their
    ''' value.
    ''' </summary>
    Private Sub btnLoadPhamViLop__ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnLoadPhamViLop_.ItemClick
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            Dim dtChon As DataTable = GetChonGirdView(grvDanhSach)
            ' With nothing checked the method stops before the wait form is shown, and the Finally
            ' block still runs on this exit.
            If dtChon.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa tích chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            For i = 0 To dv.Count - 1
                ' Progress counts all rows of the view, not only the checked ones: with 40 visible
                ' rows and 3 checked, the text runs from 1 / 40 to 40 / 40.
                SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & dv.Count)
                ' ID_lop_tc is numeric, so it is concatenated into the filter expression without
                ' quotes.
                Dim rows As DataRow() = dtChon.Select("ID_lop_tc = " & dv(i)("ID_lop_tc"))
                If rows.Length > 0 Then
                    ' The result is written into the bound row's Pham_vi column only; the
                    ' function is called afresh for each row (the cache flag is False).
                    dv(i)("Pham_vi") = Connect.SelectTable("SELECT dbo.getTenLopHanhChinhByLopTinChi(" & dv(i)("ID_lop_tc") & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Closing the wait form in Finally removes it whether the loop ends normally or by an
            ' exception.
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps both split containers divided at half the form width. The division gives a Double,
    ''' which VB rounds to the nearest even integer when it is assigned to the Integer splitter
    ''' position, so a width of 1001 gives 500.5 and then 500.
    ''' </summary>
    Private Sub lorlaVia_SizeChanged(sender As Object, e As EventArgs)
        Try
            Dim tab As Double = Me.Width
            splitLopTinChi.SplitterPosition = tab / 2
            splitNguonKhac.SplitterPosition = Me.Width / 2
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A change to the round or campus filter of the first list reloads it through LoadDaChon, and
    ''' any error from the reload is discarded without a message.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luID_co_so.EditValueChanged, luDot.EditValueChanged
        Try
            LoadDaChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart for the second list's round and campus filters, which reloads through LoadChon
    ''' and also discards errors.
    ''' </summary>
    Private Sub luDot_chon_EditValueChanged(sender As Object, e As EventArgs) Handles luDot_chon.EditValueChanged, luID_co_so_chon.EditValueChanged
        Try
            LoadChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Delete clears the lookup; if it held a value, the change fires its EditValueChanged
    ''' handler and the list reloads without that filter.
    ''' </summary>
    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        If e.KeyCode = Keys.Delete Then
            luDot.EditValue = Nothing
        End If
    End Sub
    Private Sub luDot_chon_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot_chon.KeyDown
        If e.KeyCode = Keys.Delete Then
            luDot_chon.EditValue = Nothing
        End If
    End Sub
    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_co_so.EditValue = Nothing
        End If
    End Sub
    Private Sub luID_co_so_chon_chon_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so_chon.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_co_so_chon.EditValue = Nothing
        End If
    End Sub
    ''' <summary>
    ''' A change to luID_khoa reloads the first list in the same way as the round filter.
    ''' </summary>
    Private Sub luID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa.EditValueChanged
        Try
            LoadDaChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A change to luID_bm also reloads the first list through LoadDaChon.
    ''' </summary>
    Private Sub luID_bm_EditValueChanged(sender As Object, e As EventArgs) Handles luID_bm.EditValueChanged
        Try
            LoadDaChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' luID_bm_chon belongs to the second list's filters, so it reloads through LoadChon.
    ''' </summary>
    Private Sub luID_bm_chon_EditValueChanged(sender As Object, e As EventArgs) Handles luID_bm_chon.EditValueChanged
        Try
            LoadChon()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_khoa.EditValue = Nothing
        End If
    End Sub
    Private Sub luID_bm_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_bm.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_bm.EditValue = Nothing
        End If
    End Sub
    Private Sub luID_khoa_chon_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa_chon.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_khoa_chon.EditValue = Nothing
        End If
    End Sub
    Private Sub luID_bm_chon_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_bm_chon.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_bm_chon.EditValue = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Collapsing to Panel1 hides the student detail grid, and LoadDanhSachSinhVien stops querying
    ''' while the panel visibility is not Both.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        splitDanhSachChiTiet.PanelVisibility = SplitPanelVisibility.Panel1
    End Sub

    ''' <summary>
    ''' Showing both panels again resets the divider to half the container height; the detail grid
    ''' is refreshed only on the next focus change.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        splitDanhSachChiTiet.PanelVisibility = SplitPanelVisibility.Both
        splitDanhSachChiTiet.SplitterPosition = splitDanhSachChiTiet.Height / 2
    End Sub

    ''' <summary>
    ''' Loads the students of one credit class into the detail grid. It returns only students with
    ''' Trang_thai 0 or 4 whose enrolment is approved, not withdrawn and not cancelled. Rows are
    ''' ordered by e.Ten_lop, then by the first character of dbo.getName(Ho_ten), then by that value
    ''' itself, then by the full name, with Ma_sv as the final tie-breaker.
    ''' </summary>
    Private Sub LoadDanhSachSinhVien(ByVal ID_lop_tc As Integer)
        Try
            ' Or evaluates both sides; either an unfinished load (mLoad False) or a hidden detail
            ' panel skips the query.
            If mLoad = False Or splitDanhSachChiTiet.PanelVisibility <> SplitPanelVisibility.Both Then Exit Sub
            Dim sSql As String
            sSql = "SELECT c.Ma_sv, c.Ho_ten, c.Ngay_sinh, e.Ten_lop
FROM PLAN_LopTinChi_TC a JOIN  
STU_DanhSachLopTinChi b On b.ID_lop_tc = a.ID_lop_tc JOIN  
STU_HoSoSinhVien c On c.ID_sv = b.ID_sv JOIN  
STU_DanhSach d On d.ID_sv = b.ID_sv JOIN  
STU_Lop e ON e.ID_lop  = d.ID_lop  
WHERE d.Trang_thai IN (0,4) AND b.Rut_bot_hoc_phan = 0 AND b.Huy_dang_ky = 0 AND b.Duyet = 1 AND a.ID_lop_tc = " & CStr(ID_lop_tc) & "
ORDER BY e.Ten_lop, LEFT(dbo.getName(c.Ho_ten),1),dbo.getName(c.Ho_ten), c.Ho_ten, c.Ma_sv "

            ' The new table replaces the detail grid's source on every call, so the grid shows one
            ' class at a time.
            Dim dtdanhsach As DataTable = Connect.SelectTable(sSql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            grcDanhSachChiTiet.DataSource = dtdanhsach
            grvDanhSachChiTiet.ViewCaption = "DANH SÁCH SINH VIÊN LỚP TÍN CHỈ"
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Besides loading the focused class's students, this shows in the Chọn column header the total
    ''' Si_so of the checked rows, in red. For example, checked rows with Si_so 30 and 45 give the
    ''' caption 75. With no rows checked, the header goes back to Chọn in the default color.
    ''' </summary>
    Private Sub grvDanhSachChon_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvDanhSachChon.FocusedRowChanged
        ' With no focused row the cell value is Nothing, which converts to 0.
        Dim ID_lop_tc As Integer = grvDanhSachChon.GetFocusedRowCellValue("ID_lop_tc")
        LoadDanhSachSinhVien(ID_lop_tc)
        Dim dtChon As DataTable = GetChonGirdView(grvDanhSachChon)
        If dtChon.Rows.Count > 0 Then
            colChon.AppearanceHeader.ForeColor = Color.Red
            colChon.Caption = Convert.ToInt32(dtChon.Compute("SUM(Si_so)", String.Empty))
        Else
            colChon.AppearanceHeader.ForeColor = Control.DefaultForeColor
            colChon.Caption = "Chọn"
        End If
    End Sub

    ''' <summary>
    ''' The first grid only loads students here and does not update any header total.
    ''' </summary>
    Private Sub grvDanhSach_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvDanhSach.FocusedRowChanged
        Dim ID_lop_tc As Integer = grvDanhSach.GetFocusedRowCellValue("ID_lop_tc")
        LoadDanhSachSinhVien(ID_lop_tc)
    End Sub

    ''' <summary>
    ''' Each settings button passes its own grid with its own file name and list of non-editable
    ''' columns, so the column choices of the two grids are kept apart.
    ''' </summary>
    Private Sub btnCaiDatTruongDuLieuSuDung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCaiDatTruongDuLieuSuDung.ItemClick
        SettingGirdViewColumnUsed(grvDanhSach, mTableFileName_MonChon, mliColNotEdit_MonChon)
    End Sub

    Private Sub btnCaiDatTruongDuLieuSuDung_MonChuaChon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCaiDatTruongDuLieuSuDung_MonChuaChon.ItemClick
        SettingGirdViewColumnUsed(grvDanhSachChon, mTableFileName_MonChuaChon, mliColNotEdit_MonChuaChon)
    End Sub
    ''' <summary>
    ''' Lists the (subject, credit class) pairs of round mID_dot_thi that have approved candidates
    ''' and are already registered in TCT_DotThi_Mon with ID_nguon_du_lieu 1. So_luong counts
    ''' candidate rows per pair, and Chon starts as an unchecked box. isLock is 1 when any locked
    ''' TCT_DotThi_DuKienMoPhong row exists for the subject in this round; btnXoaMon reads this
    ''' value.
    ''' </summary>
    Private Sub LoadDanhSachMon()
        Try
            ' The focused handle is saved and reapplied after rebinding. It restores a position,
            ' not a key, so after deletions focus may land on a different subject.
            Dim RowHandle As Integer = grvDanhSachMon.FocusedRowHandle
            Dim sSQL As String = String.Format("SELECT CONVERT(BIT,0) AS Chon, ISNULL(a.So_tin_chi,0) AS So_tin_chi, a.*, b.Ky_hieu, b.Ten_mon,
CONVERT(BIT,CASE WHEN (SELECT COUNT(*) FROM TCT_DotThi_DuKienMoPhong WHERE ID_mons = a.ID_mon And ID_dot_thi = {0} And isLock =1) = 0 Then 0 Else 1 End) As isLock 
FROM 
(SELECT DISTINCT 
ID_dot_thi, ID_mon, dt.ID_lop_tc, lct.Ten_lop_hp, ISNULL(So_tin_chi,0) So_tin_chi, COUNT(ID_sv) AS So_luong FROM dbo.TCT_DsDoiTuongDuThi dt LEFT JOIN 
PLAN_LopTinChi_TC lct ON dt.ID_lop_tc = lct.ID_lop_tc 
WHERE dt.ID_dot_thi = {0} AND dt.Duyet = 1 
GROUP BY ID_dot_thi, ID_mon, dt.ID_lop_tc, lct.Ten_lop_hp, So_tin_chi) a JOIN 
dbo.dmMonHoc b ON b.ID_mon = a.ID_mon 
WHERE EXISTS (SELECT ID_lop_tc FROM TCT_DotThi_Mon WHERE a.ID_mon = ID_mon AND ID_nguon_du_lieu = 1 AND ID_lop_tc = a.ID_lop_tc AND ID_dot_thi = {0})", mID_dot_thi)
            Dim dtMon As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dtMon.Rows.Count = 0 Then
                grvDanhSachMon.ViewCaption = "Chưa có môn nào được chọn"
            Else
                ' Candidate type names for all subjects are fetched in one query and matched row
                ' by row, instead of running one query per subject.
                Dim dt_DoiTuong = Connect.SelectTable(
                    String.Format("SELECT DISTINCT dt.ID_mon, dt.ID_loai_doi_tuong_thi, pl.Ten_loai_doi_tuong
FROM dbo.TCT_DsDoiTuongDuThi dt JOIN 
TCT_PhanLoaiDoiTuongThi pl ON dt.ID_loai_doi_tuong_thi = pl.ID_loai_doi_tuong_thi
WHERE dt.ID_dot_thi = {0} AND dt.Duyet = 1 
GROUP BY ID_mon, dt.ID_loai_doi_tuong_thi, pl.Ten_loai_doi_tuong
ORDER BY dt.ID_mon", mID_dot_thi), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The extra column is added only when there are rows, so an empty result is bound
                ' without it.
                dtMon.Columns.Add("Ten_loai_doi_tuong")
                For Each drMon As DataRow In dtMon.Rows
                    Dim drsDoiTuong() = dt_DoiTuong.Select("ID_mon = " & drMon("ID_mon"))
                    If drsDoiTuong.Length > 0 Then
                        ' A subject with several candidate types gets all their names combined by
                        ' GetRowList into one cell.
                        drMon("Ten_loai_doi_tuong") = GetRowList(drsDoiTuong, "Ten_loai_doi_tuong")
                    End If
                Next
                grvDanhSachMon.ViewCaption = "Danh sách các môn thi"
            End If
            grcDanhSachMon.DataSource = dtMon
            grvDanhSachMon.FocusedRowHandle = RowHandle

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Complement of LoadDanhSachMon over the same approved pairs: NOT EXISTS keeps only the pairs
    ''' without a source-1 registration, so each pair shows in exactly one of the two grids.
    ''' </summary>
    Private Sub LoadDanhSachMonChon()
        Try
            Dim RowHandle As Integer = grvDanhSachMonChon.FocusedRowHandle
            Dim sSQL As String = String.Format("SELECT CONVERT(BIT,0) AS Chon, ISNULL(a.So_tin_chi,0) AS So_tin_chi, a.*, b.Ky_hieu, b.Ten_mon FROM 
(SELECT DISTINCT 
ID_dot_thi, ID_mon, dt.ID_lop_tc, lct.Ten_lop_hp, ISNULL(So_tin_chi,0) So_tin_chi, COUNT(ID_sv) AS So_luong FROM dbo.TCT_DsDoiTuongDuThi dt LEFT JOIN 
PLAN_LopTinChi_TC lct ON dt.ID_lop_tc = lct.ID_lop_tc 
WHERE dt.ID_dot_thi = {0} AND dt.Duyet = 1 
GROUP BY ID_dot_thi, ID_mon, dt.ID_lop_tc, lct.Ten_lop_hp, So_tin_chi) a JOIN 
dbo.dmMonHoc b ON b.ID_mon = a.ID_mon 
WHERE NOT EXISTS (SELECT ID_lop_tc FROM TCT_DotThi_Mon WHERE a.ID_mon = ID_mon AND ID_nguon_du_lieu = 1 AND ID_lop_tc = a.ID_lop_tc AND ID_dot_thi = {0})", mID_dot_thi)
            Dim dtMon As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' TT numbers the rows so that btnThemMon can tell the focused row apart from the
            ' checked ones.
            AddAutoIncrementColumn(dtMon, "TT")
            If dtMon.Rows.Count = 0 Then
                grvDanhSachMonChon.ViewCaption = "Chưa có môn nào được tổng hợp"
            Else
                Dim dt_DoiTuong = Connect.SelectTable(
                    String.Format("SELECT DISTINCT dt.ID_mon, dt.ID_loai_doi_tuong_thi, pl.Ten_loai_doi_tuong
FROM dbo.TCT_DsDoiTuongDuThi dt JOIN 
TCT_PhanLoaiDoiTuongThi pl ON dt.ID_loai_doi_tuong_thi = pl.ID_loai_doi_tuong_thi
WHERE dt.ID_dot_thi = {0} AND dt.Duyet = 1 
GROUP BY ID_mon, dt.ID_loai_doi_tuong_thi, pl.Ten_loai_doi_tuong
ORDER BY dt.ID_mon", mID_dot_thi), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                dtMon.Columns.Add("Ten_loai_doi_tuong")
                For Each drMon As DataRow In dtMon.Rows
                    Dim drsDoiTuong() = dt_DoiTuong.Select("ID_mon = " & drMon("ID_mon"))
                    If drsDoiTuong.Length > 0 Then
                        drMon("Ten_loai_doi_tuong") = GetRowList(drsDoiTuong, "Ten_loai_doi_tuong")
                    End If
                Next
                grvDanhSachMonChon.ViewCaption = "Danh sách các môn thi tổng hợp"
            End If
            grcDanhSachMonChon.DataSource = dtMon
            grvDanhSachMonChon.FocusedRowHandle = RowHandle

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub TabPane1_Click(sender As Object, e As EventArgs) Handles TabPane1.Click
        ' Any click on the pane reloads both subject lists while the tabDoiTuongKhac page is
        ' selected.
        If TabPane1.SelectedPage.Name = "tabDoiTuongKhac" Then
            LoadDanhSachMon()
            LoadDanhSachMonChon()
        End If
    End Sub
    ''' <summary>
    ''' Switches whether the columns stretch to fill the grid width or keep their own widths.
    ''' </summary>
    Private Sub tgWidthDanhSach_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgWidthDanhSach.CheckedChanged
        grvDanhSach.OptionsView.ColumnAutoWidth = tgWidthDanhSach.Checked
    End Sub

    Private Sub tgWidthDanhSachChon_Toggled(sender As Object, e As ItemClickEventArgs) Handles tgWidthDanhSachChon.CheckedChanged
        grvDanhSachChon.OptionsView.ColumnAutoWidth = tgWidthDanhSachChon.Checked
    End Sub
    ''' <summary>
    ''' Removes the focused pair and every checked pair from the round after the user confirms.
    ''' </summary>
    Private Sub btnXoaMon_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoaMon.ButtonClick
        Try
            ' ToString gives an empty string for a DBNull value, so the lock test runs only when a
            ' real value is present.
            If grvDanhSachMon.GetFocusedDataRow()("isLock").ToString() <> "" Then
                If CBool(grvDanhSachMon.GetFocusedDataRow()("isLock")) Then
                    Thongbao("Môn này đã khóa, không thể xóa nữa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
            End If
            ' Checked rows are counted in the confirmation text; for example, three checked rows
            ' append "Và 3 môn bạn tích chọn?".
            Dim DTC As DataTable = GetChonGirdView(grvDanhSachMon)
            Dim msg As String = "Xác nhận xóa môn này ?"
            If DTC.Rows.Count > 0 Then
                msg &= " Và " & DTC.Rows.Count & " môn bạn tích chọn? "
            End If

            If MessageBox.Show(msg, "Xác nhận thao tác", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName & " xóa môn " & grvDanhSachMon.GetFocusedDataRow()("Ten_mon") & " khỏi đợt")
                    ' The registration row is deleted for the exact round, subject and class. The
                    ' two deletes that follow match on round and subject only, so they remove the
                    ' subject's room data for all of its classes.
                    Connect.Execute(String.Format("DELETE TCT_DotThi_Mon WHERE ID_dot_thi = {0} AND ID_mon = {1} AND ID_lop_tc = {2}", grvDanhSachMon.GetFocusedDataRow()("ID_dot_thi"), grvDanhSachMon.GetFocusedDataRow()("ID_mon"), grvDanhSachMon.GetFocusedDataRow()("ID_lop_tc")))
                    Connect.Execute(String.Format("DELETE TCT_DotThi_Phong WHERE ID_dot_thi = {0} AND ID_mons = {1}
DELETE TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = {0} AND ID_mons = {1}", grvDanhSachMon.GetFocusedDataRow()("ID_dot_thi"), grvDanhSachMon.GetFocusedDataRow()("ID_mon")))
                    ' If the focused row is also checked, its deletes run a second time and affect
                    ' no rows.
                    For Each dr As DataRow In DTC.Rows
                        Connect.Execute(String.Format("DELETE TCT_DotThi_Mon WHERE ID_dot_thi = {0} AND ID_mon = {1} AND ID_lop_tc = {2}", dr("ID_dot_thi"), dr("ID_mon"), dr("ID_lop_tc")))
                        Connect.Execute(String.Format("DELETE TCT_DotThi_Phong WHERE ID_dot_thi = {0} AND ID_mons = {1}
DELETE TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = {0} AND ID_mons = {1}", dr("ID_dot_thi"), dr("ID_mon")))
                    Next
                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
                ' The reloads sit outside the inner Try, so the lists refresh even after a failed
                ' delete and show what was actually removed.
                LoadDanhSachMon()
                LoadDanhSachMonChon()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Registers the focused pair from the second grid, plus every checked pair, in TCT_DotThi_Mon
    ''' with ID_nguon_du_lieu 1. The reload then moves these pairs to the first grid, because
    ''' LoadDanhSachMon selects exactly those rows.
    ''' </summary>
    Private Sub btnThemMon_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnThemMon.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSachMonChon.GetFocusedDataRow()
            ' With no focused row nothing is inserted, even if rows are checked.
            If IsNothing(dr) Then
                Exit Sub
            End If
            Dim DTC As DataTable = GetChonGirdView(grvDanhSachMonChon)
            Dim ID_new As Integer = Connect.SelectTable(
                "INSERT INTO TCT_DotThi_Mon(ID_dot_thi, ID_mon, ID_lop_tc, So_tin_chi, ID_nguon_du_lieu) VALUES (" & mID_dot_thi & ", " & dr("ID_mon") & ", " & dr("ID_lop_tc") & "," & dr("So_tin_chi") & ",1) " & "SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
            For Each row As DataRow In DTC.Rows
                ' Skipping the row whose TT matches the focused row prevents inserting the focused
                ' pair twice when it is also checked.
                If row("TT") <> dr("TT") Then
                    ID_new = Connect.SelectTable(
                        "INSERT INTO TCT_DotThi_Mon(ID_dot_thi, ID_mon, ID_lop_tc, So_tin_chi, ID_nguon_du_lieu) VALUES (" & mID_dot_thi & ", " & row("ID_mon") & ", " & row("ID_lop_tc") & "," & row("So_tin_chi") & ",1) " & "SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                End If
            Next
            ' The log entry names only the focused subject, even when checked subjects were added
            ' too.
            SaveLog(701037, LoaiSuKien.Them, gobjUser.FullName & " thêm môn " & grvDanhSachMonChon.GetFocusedDataRow()("Ten_mon") & " vào đợt")
            LoadDanhSachMon()
            LoadDanhSachMonChon()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
