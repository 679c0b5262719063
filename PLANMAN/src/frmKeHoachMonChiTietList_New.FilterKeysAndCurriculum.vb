' Handles the filter controls and curriculum-based bulk updates for a grid of per-class subject
' plans. Each lookup editor clears itself on Delete, and a faculty change reruns Filter. A period
' change, once mloader is set, reloads forecast, enrollment, class-count and credit-class tables,
' rebuilds the week and subject plan objects, then calls HienThiKeHoach. Grid column settings are
' stored per user in the table named by mTableFileName: the settings button first adds rows for
' columns that have none, then opens the editor dialog, and SetColInGridView applies caption,
' visibility and editability. Two buttons compare each grid row's theory or practice hours with
' the class's curriculum and write back any differences.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Utility
Imports ESSConnect
Imports System.Linq
Imports System.Data.OleDb
Imports DevExpress.XtraBars

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any change of the faculty value reruns Filter, including the change caused when the Delete
    ''' handler below sets EditValue to Nothing.
    ''' </summary>
    Private Sub luID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa.EditValueChanged
        Filter()
    End Sub

    ''' <summary>
    ''' Delete clears the lookup by setting EditValue to Nothing, and the KeyDown handlers below
    ''' follow the same pattern for their own editors.
    ''' </summary>
    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        If e.KeyCode = Keys.Delete Then luID_co_so.EditValue = Nothing
    End Sub

    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        If e.KeyCode = Keys.Delete Then luID_he.EditValue = Nothing
    End Sub

    Private Sub luKhoaHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoaHoc.KeyDown
        If e.KeyCode = Keys.Delete Then luKhoaHoc.EditValue = Nothing
    End Sub

    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If e.KeyCode = Keys.Delete Then luID_chuyen_nganh.EditValue = Nothing
    End Sub

    Private Sub luID_bm_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_bm.KeyDown
        If e.KeyCode = Keys.Delete Then luID_bm.EditValue = Nothing
    End Sub

    Private Sub luID_mon_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_mon.KeyDown
        If e.KeyCode = Keys.Delete Then luID_mon.EditValue = Nothing
    End Sub

    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        If e.KeyCode = Keys.Delete Then luID_khoa.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Does nothing until mloader is set. A non-numeric value, such as a cleared lookup, resets the
    ''' period and week range to 0 and drops two tables. In both branches the business objects are
    ''' still rebuilt and HienThiKeHoach runs.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        Try
            If Not mloader Then Exit Sub
            If IsNumeric(luDot.EditValue) Then
                mKy_dang_ky = luDot.EditValue
                ' The period value is quoted as text in the DataTable filter, so this matches the
                ' mdtDot row whose Ky_dang_ky equals the selected value.
                Dim rowDot() = mdtDot.Select("Ky_dang_ky='" & luDot.EditValue & "'")
                If rowDot.Length > 0 Then
                    ' IIf evaluates both arms, but only the chosen value is converted to Integer,
                    ' so a DBNull or non-numeric week becomes 0.
                    Dim iTu_tuan As Integer = IIf(IsNumeric(rowDot(0)("Tu_tuan")), rowDot(0)("Tu_tuan"), 0)
                    Dim iDen_tuan As Integer = IIf(IsNumeric(rowDot(0)("Den_tuan")), rowDot(0)("Den_tuan"), 0)

                    ' The week range is set to the chosen period's range on every period change.
                    mTu_tuan = iTu_tuan

                    mDen_tuan = iDen_tuan
                Else
                    ' A period missing from mdtDot gives an empty week range of 0 to 0.
                    mTu_tuan = 0
                    mDen_tuan = 0
                End If

                ' Loads the per-subject forecast of students and expected class counts for the
                ' selected period.
                Dim strsql As String
                strsql = "Select Ky_dang_ky,ID_mon,Tong_so_hoc_ct,Tong_so_hoc_lai,So_lop_dukien_mo "
                strsql &= vbCrLf & "FROM PLAN_ThongKeSoLieuDuBao_Duỵet WHERE Ky_dang_ky=" & mKy_dang_ky

                mdtDuBao = Connect.SelectTable(strsql, False, CacheConnect.CacheExpiryTime.Medium)

                ' Counts roster rows per subject across the semester's plan rows, joined through
                ' each class's student list. For example, a class of 40 students planned once for
                ' a subject adds 40 to that subject's So_luong.
                strsql = "Select count(ds.ID_sv) As So_luong,kh.ID_mon "
                strsql &= vbCrLf & "from plan_Kehoachmon kh "
                strsql &= vbCrLf & "join stu_danhsach ds On kh.ID_lop= ds.ID_lop "
                strsql &= vbCrLf & "where Hoc_ky= " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' group by kh.ID_mon"
                mdtTongSoTheoKeHoach = Connect.SelectTable(strsql, False, CacheConnect.CacheExpiryTime.Medium)

                ' Counts plan rows per subject for the same semester and year, one per class
                ' entry.
                strsql = "Select count(kh.ID_lop) As So_lop,kh.ID_mon from plan_Kehoachmon kh where Hoc_ky= " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' group by kh.ID_mon"
                mdtSoLop = Connect.SelectTable(strsql, False, CacheConnect.CacheExpiryTime.Medium)

                ' The credit-class summary comes from a stored procedure, with the period passed
                ' as a parameter instead of being concatenated into the SQL.
                Dim arrPara(0) As SqlClient.SqlParameter
                arrPara(0) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)

                mdtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", arrPara, False, CacheConnect.CacheExpiryTime.Medium)

                ' Naming and symbol rules for credit classes are read with no cache expiry,
                ' ordered by STT.
                mdtQuyDinhTenLopTC = Connect.SelectTable("SELECT * FROM PLAN_QuyDinhTenLopTinChi_TC ORDER BY STT", True, CacheConnect.CacheExpiryTime.None)
                mdtQuyDinhKyHieuLopTC = Connect.SelectTable("SELECT * FROM PLAN_QuyDinhKyHieuLopTinChi_TC ORDER BY STT", True, CacheConnect.CacheExpiryTime.None)
            Else
                mKy_dang_ky = 0
                mTu_tuan = 0
                mDen_tuan = 0
                mdtDuBao = Nothing
                mdtLop_tin_chi = Nothing
            End If

            ' Created only after the week range is settled, so KeHoachTuan_BLL receives the new
            ' mTu_tuan and mDen_tuan. This includes the 0 to 0 range when the period is cleared.
            _khTuan = New ESS.Bussines.KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
            Call HienThiKeHoach()
            ' Reset after HienThiKeHoach, so the table of classes that already have credit classes
            ' does not carry over from the previous period.
            mdtLopDaTaoLopTinChi = Nothing
        Catch ex As Exception
            ' A failed query stops the handler midway, so some of the fields above may already
            ' hold values for the new period.
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Columns whose FieldName contains "T." are skipped and get no settings rows. Every other
    ''' column without a row gets one with TT 0, isActive taken from its current visibility, and
    ''' isEdit 1. Existing rows are left unchanged.
    ''' </summary>
    Private Sub barThietLapCacTruongThongTinSuDung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barThietLapCacTruongThongTinSuDung.ItemClick
        Try
            Dim mdt As DataTable = Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{gobjUser.UserID}'", False, CacheConnect.CacheExpiryTime.Medium)

            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                If col.FieldName.Contains("T.") Then
                    Continue For
                End If
                ' Only the existence of a row is checked, so duplicate rows for a field do not
                ' cause another insert.
                Dim drCols() As DataRow = mdt.Select("FieldName = '" & col.FieldName & "'")
                If drCols.Length = 0 Then
                    Dim vis As Integer = 1
                    Dim iEdit As Integer = 1
                    If col.Visible = False Then vis = 0
                    Connect.Execute($"INSERT INTO {mTableFileName}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{Replace(col.FieldName, "'", "''")}',N'{Replace(col.Caption, "'", "''")}',0,{vis},{iEdit},'{gobjUser.UserID}')")
                End If
            Next

            Dim frm As New lorlaVia_ChuongTrinhDaoTaoFieldName(mTableFileName)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' Tag is read as a Boolean, so a dialog that leaves Tag as Nothing skips reapplying
            ' the settings.
            If frm.Tag Then
                Call SetColInGridView()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds mliColNotEdit from scratch, then updates the grid. Only rows with isEdit equal to
    ''' False are added to the list; empty or null isEdit values leave the column editable. Columns
    ''' without a settings row keep their current caption and visibility.
    ''' </summary>
    Private Sub SetColInGridView()
        Try
            Dim mdt As DataTable = Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{gobjUser.UserID}'", False, CacheConnect.CacheExpiryTime.Medium)

            ' The list is rebuilt from scratch once the settings are read, so columns made
            ' editable again in the settings lose their read-only state.
            mliColNotEdit.Clear()
            For Each r As DataRow In mdt.Rows
                If Not String.IsNullOrEmpty(r("isEdit").ToString()) Then
                    If r("isEdit") = False Then
                        mliColNotEdit.Add(r("FieldName").ToString())
                    End If
                End If
            Next

            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                Dim drCols() As DataRow = mdt.Select("FieldName = '" & col.FieldName & "'")
                If drCols.Length > 0 Then
                    ' When a field has several rows, only the first one found supplies the caption
                    ' and visibility.
                    col.Caption = drCols(0)("Caption").ToString()
                    col.Visible = CBool(drCols(0)("isActive"))
                End If

                ' Columns whose FieldName contains "T." are always read-only. For example, a
                ' column with isEdit 0 becomes read-only, and a "T." column stays read-only even
                ' with isEdit 1.
                If mliColNotEdit.Contains(col.FieldName.ToString()) Or col.FieldName.Contains("T.") Then
                    col.OptionsColumn.AllowEdit = False
                Else
                    col.OptionsColumn.AllowEdit = True
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        If e.KeyCode = Keys.Delete Then luDot.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' After confirmation, walks every row of the grid's DataView and updates PLAN_KeHoachMon only
    ''' where the stored theory hours differ from the curriculum of the row's class. An error on one
    ''' row is recorded with its 1-based row number and the loop continues. At the end, either the
    ''' collected errors or a completion message is shown.
    ''' </summary>
    Private Sub btnCapNhatSoTietLyThuyetTheoCtdt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhatSoTietLyThuyetTheoCtdt.ItemClick
        Try
            If Windows.Forms.MessageBox.Show("Cập nhật lại số Lý thuyết cho môn học này theo chương trình đào tạo của lớp?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim dv As DataView = grvDanhSach.DataSource

                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                Dim countMon As Integer = 0
                Dim loiDong As String = ""

                For idx = 0 To dv.Count - 1
                    ' The progress text shows how many rows had changed before the current one.
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & idx + 1 & " / " & dv.Count & vbCrLf & "Số môn có sự thay đổi: " & countMon)
                    Try
                        Dim idLop As Integer = 0
                        Dim idMon As Integer = 0
                        Dim idKHMon As Integer = 0
                        Dim lyThuyetThucTe As Integer = 0

                        idLop = dv(idx)("ID_lop")
                        idMon = dv(idx)("ID_mon")
                        idKHMon = dv(idx)("ID_kh_mon")

                        ' The ISNULL wrapper always returns exactly one row. A class and subject
                        ' with no curriculum entry gives 0, so a plan row holding 45 theory hours
                        ' with no match would be updated to 0.
                        lyThuyetThucTe = Connect.SelectTable("SELECT ISNULL((SELECT TOP 1 a.Ly_thuyet FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN " & vbCrLf &
                            "STU_Lop b ON b.ID_dt = a.ID_dt " & vbCrLf &
                            "WHERE b.ID_lop = " & idLop & " AND a.ID_mon = " & idMon & "),0)", False, CacheConnect.CacheExpiryTime.Medium).Rows(0)(0)

                        If dv(idx)("Ly_thuyet") <> lyThuyetThucTe Then
                            Connect.Execute("UPDATE PLAN_KeHoachMon SET Ly_thuyet = " & lyThuyetThucTe & " WHERE ID_kh_mon = " & idKHMon)
                            countMon += 1
                        End If
                    Catch ex As Exception
                        loiDong &= vbCrLf & (idx + 1) & ": " & ex.Message
                    End Try
                Next
                If loiDong <> "" Then
                    MessageBox.Show("Có dòng không cập nhật được:" & loiDong, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        Catch ex As Exception

        Finally
            ' Runs on every exit path, including when the user answers No and no wait form was
            ' shown.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the theory update, but reads and writes Thuc_hanh. Row errors are collected
    ''' with their 1-based row numbers, and a single summary message is shown at the end.
    ''' </summary>
    Private Sub btnCapNhatSoTietThucHanhTheoCtdt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCapNhatSoTietThucHanhTheoCtdt.ItemClick
        Try
            If Windows.Forms.MessageBox.Show("Cập nhật lại số Thực hành cho môn học này theo chương trình đào tạo của lớp?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim dv As DataView = grvDanhSach.DataSource

                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                Dim countMon As Integer = 0
                Dim loiDong As String = ""

                For idx = 0 To dv.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & idx + 1 & " / " & dv.Count & vbCrLf & "Số môn có sự thay đổi: " & countMon)
                    Try
                        Dim idLop As Integer = 0
                        Dim idMon As Integer = 0
                        Dim idKHMon As Integer = 0
                        Dim thucHanhThucTe As Integer = 0

                        idLop = dv(idx)("ID_lop")
                        idMon = dv(idx)("ID_mon")
                        idKHMon = dv(idx)("ID_kh_mon")

                        ' As with theory hours, a missing curriculum entry yields 0, which then
                        ' overwrites any nonzero Thuc_hanh in the plan row.
                        thucHanhThucTe = Connect.SelectTable(" SELECT ISNULL((SELECT TOP 1 a.Thuc_hanh FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN " & vbCrLf &
                            " STU_Lop b ON b.ID_dt = a.ID_dt " & vbCrLf &
                            " WHERE b.ID_lop = " & idLop & " AND a.ID_mon = " & idMon & "),0)", False, CacheConnect.CacheExpiryTime.Medium).Rows(0)(0)

                        If dv(idx)("Thuc_hanh") <> thucHanhThucTe Then
                            Connect.Execute("UPDATE PLAN_KeHoachMon SET Thuc_hanh = " & thucHanhThucTe & " WHERE ID_kh_mon = " & idKHMon)
                            countMon += 1
                        End If
                    Catch ex As Exception
                        loiDong &= vbCrLf & (idx + 1) & ": " & ex.Message
                    End Try
                Next
                If loiDong <> "" Then
                    MessageBox.Show("Có dòng không cập nhật được:" & loiDong, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        Catch ex As Exception

        Finally
            ' Closes the wait form on every exit path, including the No answer.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the focused cell's value in the form-level previousCellValue each time an editor is
    ''' about to open, before the edit changes it. The editor is not cancelled here.
    ''' </summary>
    Private Sub grvDanhSach_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvDanhSach.ShowingEditor
        Dim currentView As GridView = CType(sender, GridView)
        previousCellValue = currentView.GetFocusedValue()
    End Sub

End Class
