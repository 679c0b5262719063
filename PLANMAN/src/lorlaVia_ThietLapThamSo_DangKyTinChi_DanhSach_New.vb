' Shows rows of PLAN_QuyDinhSoTinChi_TC joined to their PLAN_HocKyDangKy_TC period in the
' grcDanhSach master grid. The grid is filtered by the luHocKy, luNamHoc and luDot lookups, and
' the focused master row's PLAN_QuyDinhSoTinChiChiTiet_TC rows appear in grcDanhSachChiTiet. A
' changed lookup calls LoadData, and a changed master focus calls LoadDataChiTiet. When either
' grid's query returns nothing, a placeholder row whose ID is 0 is added, and the edit, delete and
' add-detail handlers refuse rows with that 0 ID. Adding a setting or a detail expands the
' dialog's choice into distinct ID_he/ID_khoa/Khoa_hoc combinations from STU_Lop and inserts one
' detail row per combination not yet present.
Imports ESSConnect
Imports System.Windows.Forms
Imports ESSUtility
Imports ESS.Objects
Imports ESS.Bussines
Imports System.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls


Public Class lorlaVia_ThietLapThamSo_DangKyTinChi_DanhSach_New

    ''' <summary>
    ''' Only the lookups are filled here; the grids get data once a lookup's value changes.
    ''' </summary>
    Private Sub lorlaVia_ThietLapThamSo_DangKyTinChi_DanhSach_New_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadCombox()
    End Sub
    Private Sub LoadCombox()
        FillLuHocKy(luHocKy)
        FillLuNamHoc(luNamHoc)
    End Sub
    ''' <summary>
    ''' One handler serves both luHocKy and luNamHoc, so a change in either re-runs the same steps.
    ''' </summary>
    Private Sub luHocKyNamHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luHocKy.EditValueChanged, luNamHoc.EditValueChanged
        Try
            ' luDot is refilled only when both values are numeric, but LoadData below runs either
            ' way and uses whichever filters remain set.
            If IsNumeric(luHocKy.EditValue) And IsNumeric(luNamHoc.EditValue) Then
                ' The year is passed as its display text, not its EditValue, matching how LoadData
                ' filters Nam_hoc.
                FillLuKyDangKy(luDot, luHocKy.EditValue, luNamHoc.Text)
                ' These shared globals are overwritten on every change where both lookups hold
                ' numeric values.
                getGlobalHocKy = luHocKy.EditValue
                getGlobalNamHoc = luNamHoc.EditValue
            End If
            LoadData()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Sub LoadData()
        Try
            ' Starting the WHERE clause with 1 = 1 lets each optional filter below be appended
            ' with a plain AND.
            Dim strSQL As String = "SELECT b.Nam_hoc, b.Hoc_ky, b.Dot, a.* 
FROM PLAN_QuyDinhSoTinChi_TC a JOIN 
dbo.PLAN_HocKyDangKy_TC b ON b.Ky_dang_ky = a.Ky_dang_ky 
WHERE 1 = 1"

            If IsNumeric(luHocKy.EditValue) Then
                strSQL += String.Format(" AND b.Hoc_ky = {0}", luHocKy.EditValue)
            End If
            If IsNumeric(luNamHoc.EditValue) Then
                ' The numeric check is on EditValue, but the filter compares Nam_hoc against the
                ' quoted display text, with single quotes doubled.
                strSQL += String.Format(" AND b.Nam_hoc = '{0}'", luNamHoc.Text.Replace("'", "''"))
            End If
            If IsNumeric(luDot.EditValue) Then
                strSQL += String.Format(" AND b.Ky_dang_ky = {0}", luDot.EditValue)
            End If

            Dim dtSource = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Example: with luHocKy = 1, luNamHoc set and luDot empty, an empty result gets one
            ' row with Hoc_ky 1, the year text, Ky_dang_ky 0 and ID_quy_dinh_dang_ky 0.
            If dtSource.Rows.Count = 0 Then
                Dim drRowEmpty = dtSource.NewRow
                If IsNumeric(luHocKy.EditValue) Then
                    drRowEmpty("Hoc_ky") = luHocKy.EditValue
                End If
                If IsNumeric(luNamHoc.EditValue) Then
                    drRowEmpty("Nam_hoc") = luNamHoc.Text
                End If
                If IsNumeric(luDot.EditValue) Then
                    drRowEmpty("Ky_dang_ky") = luDot.EditValue
                    drRowEmpty("Dot") = luDot.Text
                Else
                    ' Ky_dang_ky 0 marks that no period was chosen; btnThem_ButtonClick refuses
                    ' such a row.
                    drRowEmpty("Ky_dang_ky") = 0
                End If

                ' An ID of 0 marks the placeholder, which the edit, delete and add-detail handlers
                ' reject.
                drRowEmpty("ID_quy_dinh_dang_ky") = 0
                drRowEmpty("Mo_ta") = "Bạn chưa tạo thiết lập nào cả ./."
                dtSource.Rows.Add(drRowEmpty)
            End If
            ' Replacing the DataSource rebinds the whole grid; BestFitColumns then sizes the
            ' columns to the new content.
            grcDanhSach.DataSource = dtSource
            grvDanhSach.BestFitColumns()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Sub LoadDataChiTiet()
        Try
            ' Clearing first means an exit for lack of a focused row leaves the detail grid empty,
            ' not showing another row's details.
            grcDanhSachChiTiet.DataSource = Nothing
            Dim drFocus As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(drFocus) Then
                Exit Sub
            End If
            ' Both joins are LEFT joins, so Ten_he and Ten_khoa can be null when ID_he or ID_khoa
            ' has no match.
            Dim strSQL As String = String.Format("SELECT a.*, b.Ten_he, c.Ten_khoa FROM dbo.PLAN_QuyDinhSoTinChiChiTiet_TC a LEFT JOIN 
dbo.dmHe b ON b.ID_he = a.ID_he LEFT JOIN 
dbo.dmKhoa c ON c.ID_khoa = a.ID_khoa 
WHERE ID_quy_dinh_dang_ky = {0}", drFocus("ID_quy_dinh_dang_ky"))
            Dim dtSource = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The placeholder keeps the parent ID but sets ID_quy_dinh_dang_ky_sub to 0, which
            ' btnXoaChiTiet_ButtonClick rejects.
            If dtSource.Rows.Count = 0 Then
                Dim drRowEmpty = dtSource.NewRow
                drRowEmpty("ID_quy_dinh_dang_ky") = drFocus("ID_quy_dinh_dang_ky")
                drRowEmpty("ID_quy_dinh_dang_ky_sub") = 0
                drRowEmpty("Ten_he") = "Bạn chưa tạo thiết lập nào cả ./."
                drRowEmpty("Ten_khoa") = "Bạn chưa tạo thiết lập nào cả ./."
                dtSource.Rows.Add(drRowEmpty)
            End If
            grcDanhSachChiTiet.DataSource = dtSource
            grvDanhSachChiTiet.BestFitColumns()
        Catch ex As Exception
            ' Any failure leaves the detail grid empty without showing a message.
            grcDanhSachChiTiet.DataSource = Nothing
        End Try
    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Close()
    End Sub
    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        LoadData()
    End Sub
    ''' <summary>
    ''' One business object is shared by all insert and update handlers of the form.
    ''' </summary>
    Dim objQuyDinhSoTinChi_bll As New ESS.Bussines.QuyDinhSoTinChi_Bussines(False)
    Private Sub btnThem_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles btnThem.ButtonClick


        Try
            Dim drFocus As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(drFocus) Then
                Exit Sub
            End If
            ' A placeholder row still carries the luDot period, so a period without settings can
            ' get its first setting; only a row with Ky_dang_ky 0 is refused.
            If drFocus("Ky_dang_ky") = 0 Then
                MessageBox.Show("Bạn chưa chọn đợt đăng ký cần tạo thiết lập!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim objQuyDinhSoTinChi = New QuyDinhSoTinChi

            Using frm1 As New lorlaVia_ThietLapThamSo_DangKyTinChiItem(drFocus, False)
            frm1.ShowDialog()
            ' The insert runs only when the dialog's Thoat is False after it closes.
            If frm1.Thoat = False Then
                ' Loaded before the insert, this covers the details of every setting in the same
                ' period, so a combination already used by any of them is skipped.
                Dim dtSeourceDetail = Connect.SelectTable(String.Format("SELECT b.* FROM PLAN_QuyDinhSoTinChi_TC a JOIN 
dbo.PLAN_QuyDinhSoTinChiChiTiet_TC b ON b.ID_quy_dinh_dang_ky = a.ID_quy_dinh_dang_ky 
WHERE a.Ky_dang_ky = {0}", drFocus("Ky_dang_ky")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                objQuyDinhSoTinChi = frm1.objQuyDinhSoTinChi
                objQuyDinhSoTinChi.Ky_dang_ky = drFocus("Ky_dang_ky")
                ' The returned ID becomes the parent of every detail row inserted in the loop.
                Dim ID_quy_dinh_sotinchi As Integer = objQuyDinhSoTinChi_bll.QuyDinhSoTinChi_TC_Insert(objQuyDinhSoTinChi)
                ' A zero ID_khoa or Khoa_hoc from the dialog means no narrowing on that column in
                ' GetDanhSachHeKhoaKhoa.
                Dim dtSource = GetDanhSachHeKhoaKhoa(objQuyDinhSoTinChi.ID_he, objQuyDinhSoTinChi.ID_khoa, objQuyDinhSoTinChi.Khoa_hoc)
                For Each dr As DataRow In dtSource.Rows
                    Dim iID_he As Integer, iID_khoa As Integer, iKhoa_hoc As Integer
                    ' Non-numeric values such as DBNull become 0 so the Select filter below always
                    ' gets a valid number.
                    iID_he = IIf(IsNumeric(dr("ID_he")), dr("ID_he"), 0)
                    iID_khoa = IIf(IsNumeric(dr("ID_khoa")), dr("ID_khoa"), 0)
                    iKhoa_hoc = IIf(IsNumeric(dr("Khoa_hoc")), dr("Khoa_hoc"), 0)
                    ' Example: a row with ID_he 2, null ID_khoa and Khoa_hoc 15 gives the filter
                    ' "ID_he = 2 AND ID_khoa = 0 AND Khoa_hoc = 15"; a match skips the insert.
                    If dtSeourceDetail.Select(String.Format("ID_he = {0} AND ID_khoa = {1} AND Khoa_hoc = {2}", iID_he, iID_khoa, iKhoa_hoc)).Length = 0 Then
                        ' The same object is reused for each insert, so every field the insert
                        ' needs is overwritten on each pass.
                        objQuyDinhSoTinChi.ID_quy_dinh_dang_ky = ID_quy_dinh_sotinchi
                        objQuyDinhSoTinChi.ID_he = iID_he
                        objQuyDinhSoTinChi.ID_khoa = iID_khoa
                        objQuyDinhSoTinChi.Khoa_hoc = iKhoa_hoc
                        objQuyDinhSoTinChi.ID_chuyen_nganh = -1
                        objQuyDinhSoTinChi_bll.QuyDinhSoTinChiChiTiet_TC_Insert(objQuyDinhSoTinChi)
                    End If
                Next
                LoadData()
                MessageBox.Show("Thêm mới thành công ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            End Using
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Only the master row is updated; its detail rows are left as they are.
    ''' </summary>
    Private Sub btnSua_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles btnSua.ButtonClick

        Try
            Dim drFocus As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(drFocus) Then
                Exit Sub
            End If
            If drFocus("ID_quy_dinh_dang_ky") = 0 Then
                MessageBox.Show("Dòng này là dòng trống ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim objQuyDinhSoTinChi = New QuyDinhSoTinChi
            Using frm As New lorlaVia_ThietLapThamSo_DangKyTinChiItem(drFocus, True)
            frm.ShowDialog()
            If frm.Thoat = False Then
                objQuyDinhSoTinChi = frm.objQuyDinhSoTinChi
                objQuyDinhSoTinChi.Ky_dang_ky = drFocus("Ky_dang_ky")
                ' The key and period come from the focused row, not the dialog, so the update
                ' targets the row that was selected.
                objQuyDinhSoTinChi.ID_quy_dinh_dang_ky = drFocus("ID_quy_dinh_dang_ky")
                objQuyDinhSoTinChi_bll.QuyDinhSoTinChi_TC_Update(objQuyDinhSoTinChi)
                LoadData()
                MessageBox.Show("Cập nhật thành công ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            End If
            End Using
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    Private Sub btnXoa_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim drFocus As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(drFocus) Then
                Exit Sub
            End If
            If drFocus("ID_quy_dinh_dang_ky") = 0 Then
                MessageBox.Show("Dòng này là dòng trống ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Xác định xoá thiết lập khỏi hệ thống ???", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The master row is removed first, then every detail row under the same ID.
                Connect.Execute(String.Format("DELETE PLAN_QuyDinhSoTinChi_TC WHERE ID_quy_dinh_dang_ky = {0}", drFocus("ID_quy_dinh_dang_ky")))
                Connect.Execute(String.Format("DELETE PLAN_QuyDinhSoTinChiChiTiet_TC WHERE ID_quy_dinh_dang_ky = {0}", drFocus("ID_quy_dinh_dang_ky")))
                LoadData()
                MessageBox.Show("Xoá thành công ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Adds detail rows to an existing setting from the scope chosen in
    ''' lorlaVia_ThietLapThamSo_DangKyTinChi_PhamVi.
    ''' </summary>
    Private Sub btnThemChiTiet_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles btnThemChiTiet.ButtonClick
        Try
            Dim drFocus As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(drFocus) Then
                Exit Sub
            End If
            If drFocus("ID_quy_dinh_dang_ky") = 0 Then
                MessageBox.Show("Dòng bạn đang chọn là dòng trống ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim objQuyDinhSoTinChi = New QuyDinhSoTinChi

            Using frm1 As New lorlaVia_ThietLapThamSo_DangKyTinChi_PhamVi
            frm1.ShowDialog()
            If frm1.Thoat = False Then
                ' Unlike btnThem_ButtonClick, the duplicate check here looks only at the focused
                ' setting's own details.
                Dim dtSeourceDetail = Connect.SelectTable(String.Format("SELECT b.* FROM PLAN_QuyDinhSoTinChi_TC a JOIN 
dbo.PLAN_QuyDinhSoTinChiChiTiet_TC b ON b.ID_quy_dinh_dang_ky = a.ID_quy_dinh_dang_ky 
WHERE a.ID_quy_dinh_dang_ky = {0}", drFocus("ID_quy_dinh_dang_ky")), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                objQuyDinhSoTinChi = frm1.getValueFromUI()
                objQuyDinhSoTinChi.Ky_dang_ky = drFocus("Ky_dang_ky")

                Dim dtSource = GetDanhSachHeKhoaKhoa(objQuyDinhSoTinChi.ID_he, objQuyDinhSoTinChi.ID_khoa, objQuyDinhSoTinChi.Khoa_hoc)
                For Each dr As DataRow In dtSource.Rows
                    Dim iID_he As Integer, iID_khoa As Integer, iKhoa_hoc As Integer
                    iID_he = IIf(IsNumeric(dr("ID_he")), dr("ID_he"), 0)
                    iID_khoa = IIf(IsNumeric(dr("ID_khoa")), dr("ID_khoa"), 0)
                    iKhoa_hoc = IIf(IsNumeric(dr("Khoa_hoc")), dr("Khoa_hoc"), 0)

                    If dtSeourceDetail.Select(String.Format("ID_he = {0} AND ID_khoa = {1} AND Khoa_hoc = {2}", iID_he, iID_khoa, iKhoa_hoc)).Length = 0 Then
                        objQuyDinhSoTinChi.ID_quy_dinh_dang_ky = drFocus("ID_quy_dinh_dang_ky")
                        objQuyDinhSoTinChi.ID_he = iID_he
                        objQuyDinhSoTinChi.ID_khoa = iID_khoa
                        objQuyDinhSoTinChi.Khoa_hoc = iKhoa_hoc
                        objQuyDinhSoTinChi.ID_chuyen_nganh = -1
                        objQuyDinhSoTinChi_bll.QuyDinhSoTinChiChiTiet_TC_Insert(objQuyDinhSoTinChi)
                    End If
                Next
                ' Only the detail grid is reloaded, so the master grid and its focus stay as they
                ' are.
                LoadDataChiTiet()
                MessageBox.Show("Thêm mới thành công ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            End Using
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    Private Sub btnXoaChiTiet_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles btnXoaChiTiet.ButtonClick
        Try
            Dim drFocus As DataRow = grvDanhSachChiTiet.GetFocusedDataRow
            If IsNothing(drFocus) Then
                Exit Sub
            End If
            If drFocus("ID_quy_dinh_dang_ky_sub") = 0 Then
                MessageBox.Show("Dòng này là dòng trống ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Xác định xoá phạm vi này khỏi hệ thống ???", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Connect.Execute(String.Format("DELETE PLAN_QuyDinhSoTinChiChiTiet_TC WHERE ID_quy_dinh_dang_ky_sub = {0}", drFocus("ID_quy_dinh_dang_ky_sub")))
                ' The row is removed from the grid in place rather than reloaded, so the
                ' placeholder reappears only on the next LoadDataChiTiet.
                grvDanhSachChiTiet.DeleteRow(grvDanhSachChiTiet.FocusedRowHandle)
                MessageBox.Show("Xoá thành công ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Changing the period reloads the master grid with the new Ky_dang_ky filter, or without it
    ''' when cleared.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        LoadData()
    End Sub
    Private Function GetDanhSachHeKhoaKhoa(ID_he As Integer, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0) As DataTable
        ' Only ID_he and Ra_truong = 0 are applied in SQL; DISTINCT gives one row per
        ' ID_he/ID_khoa/Khoa_hoc combination, and the other filters run in memory.
        Dim strSQL As String = "Select DISTINCT ID_he,ID_khoa,Khoa_hoc FROM STU_Lop WHERE Ra_truong =0 AND ID_he=" & ID_he.ToString
        Dim dtSrource As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Example: ID_khoa 0 and Khoa_hoc 15 give "1=1  AND Khoa_hoc=15"; a value of 0 adds no
        ' condition for that column.
        Dim DK As String = "1=1 "
        If ID_khoa > 0 Then
            DK &= " AND ID_khoa=" & ID_khoa.ToString
        End If
        If Khoa_hoc > 0 Then
            DK &= " AND Khoa_hoc=" & Khoa_hoc.ToString
        End If
        With dtSrource.DefaultView
            .RowFilter = DK
            ' ToTable returns a new table holding only the rows that pass the filter.
            Return .ToTable
        End With
    End Function

    ''' <summary>
    ''' Each move of the master focus reloads the detail grid for the newly focused row.
    ''' </summary>
    Private Sub grvDanhSach_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSach.FocusedRowChanged
        LoadDataChiTiet()
    End Sub

    Private Sub luHocKy_KeyDown(sender As Object, e As KeyEventArgs) Handles luHocKy.KeyDown
        Try
            ' Clearing the value fires EditValueChanged, so LoadData runs again without the
            ' semester filter.
            If e.KeyCode = Keys.Delete Then
                luHocKy.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub luNamHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luNamHoc.KeyDown
        Try
            ' Clearing fires the shared EditValueChanged handler, which reloads without the year
            ' filter and leaves luDot unfilled.
            If e.KeyCode = Keys.Delete Then
                luNamHoc.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Clearing fires luDot_EditValueChanged, which reloads the master grid across all
                ' periods allowed by the other filters.
                luDot.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
