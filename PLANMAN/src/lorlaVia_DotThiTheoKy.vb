' Lists the exam batches stored in TCT_DotThi for the term and school year picked in two lookups.
' It lets the user add, edit or delete a batch and open related dialogs for the focused row. Load
' fills the lookups and then sets mLoad, and LoadData and the lookup handler do nothing until it
' is set. Each row action reads the focused grid row, refuses the placeholder row whose ID_dot_thi
' is 0, checks CheckQuyen and then opens a dialog. Add, edit and scope dialogs report a saved
' change through a True Tag, which triggers a reload.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports ESS.Business
Imports ESSConnect
Public Class lorlaVia_DotThiTheoKy
    ''' <summary>
    ''' Stays False while Load fills the lookups, so the EditValueChanged events raised by that
    ''' filling do not run queries against half-set filters.
    ''' </summary>
    Private mLoad As Boolean = False
    Private Sub lorlaVia_DotThiTheoKy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call FillLuHocKy(luHocKy)
        Call FillLuNamHoc(luNamHoc)
        ' Must be set before LoadData, because LoadData returns at once while mLoad is False.
        mLoad = True
        Call LoadData()
    End Sub

    Private Sub LoadData()
        ' Any error is shown in a message, and the grid keeps its previous data.
        Try
            If Not mLoad Then Exit Sub

            ' Runs on every refresh and removes TCT_DotThi_Mon rows whose batch no longer exists
            ' in TCT_DotThi.
            Connect.Execute("DELETE TCT_DotThi_Mon WHERE ID_dot_thi NOT IN (SELECT ID_dot_thi FROM TCT_DotThi)")
            Dim IDUser As String = gobjUser.UserID
            Dim dtAll As DataTable
            ' When checked, every batch of the term and year is shown. Otherwise only batches the
            ' user created, or whose comma-separated ID_cb_pham_vi contains the user's ID, are
            ' shown, and that list is split on the server by dbo.SplitString. Single quotes in
            ' text values are doubled so each value stays inside its literal. The term value is
            ' inserted unquoted, as a number.
            If chkHienThiTatCa.Checked Then
                dtAll = Connect.SelectTable("SELECT a.*, b.Ho_ten FROM TCT_DotThi a LEFT JOIN PLAN_GiaoVien b ON a.ID_cb_tao = b.ID_cb WHERE Hoc_ky = " & luHocKy.EditValue & " AND Nam_hoc = N'" & Replace(luNamHoc.Text, "'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Else
                dtAll = Connect.SelectTable("SELECT a.*, b.Ho_ten FROM TCT_DotThi a LEFT JOIN PLAN_GiaoVien b ON a.ID_cb_tao = b.ID_cb WHERE Hoc_ky = " & luHocKy.EditValue & " AND Nam_hoc = N'" & Replace(luNamHoc.Text, "'", "''") & "' AND (ID_cb_tao = '" & Replace(IDUser, "'", "''") & "' OR '" & Replace(IDUser, "'", "''") & "' IN (SELECT CONVERT(NVARCHAR(36),ID_) FROM dbo.SplitString(ID_cb_pham_vi,',')))", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            End If

            ' An empty result gets one placeholder row with ID_dot_thi 0, so the grid is not
            ' blank. Every row action tests for 0 and refuses to act on it.
            If dtAll.Rows.Count = 0 Then
                Dim dr As DataRow = dtAll.NewRow
                dr("ID_dot_thi") = 0
                dr("Ten_dot") = "<Chưa có bản ghi, click để thêm đợt>"
                dtAll.Rows.Add(dr)
                grvDanhSach.ViewCaption = "Chưa có bản ghi, click để thêm đợt đầu tiên"
            Else
                ' For example, three batches give the caption "Tổng số đợt: 3". In the placeholder
                ' case the caption holds the prompt text instead.
                grvDanhSach.ViewCaption = "Tổng số đợt: " & dtAll.Rows.Count
            End If

            grcDanhSach.DataSource = dtAll

            grvDanhSach.BestFitColumns()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Try
            Dim drDot As DataRow = grvDanhSach.GetFocusedDataRow()
            Dim frm As New lorlaVia_DotThi
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The dialog signals a save by setting its Tag. VB converts Tag implicitly to Boolean
            ' here, and a Tag left as Nothing converts to False, so no log entry or reload
            ' happens.
            If frm.Tag Then
                ' Add, edit and delete all log under the same code 701037 and differ only by the
                ' event kind.
                SaveLog(701037, LoaiSuKien.Them, gobjUser.FullName + " thêm đợt thi")
                Call LoadData()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSua_Click(sender As Object, e As EventArgs) Handles btnSua.Click
        Try
            Dim drDot As DataRow = grvDanhSach.GetFocusedDataRow()
            ' With no focused row, GetFocusedDataRow returns Nothing and this indexer throws. The
            ' empty Catch below then ends the handler with no message.
            If drDot("ID_dot_thi") = 0 Then
                Thongbao("Đây chỉ là dòng trống, bạn không thể sửa dòng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not CheckQuyen(drDot) Then
                Thongbao("Bạn không có quyền thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New lorlaVia_DotThi(drDot)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag Then
                SaveLog(701037, LoaiSuKien.Sua, gobjUser.FullName + " sửa đợt thi")
                Call LoadData()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try
            Dim drDot As DataRow = grvDanhSach.GetFocusedDataRow()
            If drDot("ID_dot_thi") = 0 Then
                Thongbao("Đây chỉ là dòng trống, bạn không thể xóa dòng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not CheckQuyen(drDot) Then
                Thongbao("Bạn không có quyền thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' Two optional warnings come before the final confirmation: one when subjects are
            ' already assigned to the batch, and one when it has rows flagged isGen = 1. Answering
            ' No to either cancels the delete.
            Dim dt As DataTable = Connect.SelectTable("SELECT * FROM dbo.TCT_DotThi_Mon WHERE ID_dot_thi = " & drDot("ID_dot_thi"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count > 0 Then
                If MessageBox.Show("Đợt thi này đã gán môn thi vào đợt!! Bạn có chắc muốn tiếp tục hay không?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If

            Dim dt2 As DataTable = Connect.SelectTable("SELECT * FROM dbo.TCT_DotThi_DuKienMoPhong WHERE isGen = 1 AND ID_dot_thi = " & drDot("ID_dot_thi"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt2.Rows.Count > 0 Then
                If MessageBox.Show("Đợt thi này đã có tổ chức thi được Gen - công khai lịch!! Bạn có chắc muốn tiếp tục hay không?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If

            If MessageBox.Show("Xác nhận bạn muốn xóa đợt này không?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The batch row is deleted first, then its rows in TCT_DotThi_Mon,
                ' TCT_DotThi_Phong and TCT_DotThi_DuKienMoPhong, which go in a single batch of
                ' three statements separated by line breaks.
                Connect.Execute("DELETE TCT_DotThi WHERE ID_dot_thi = " & drDot("ID_dot_thi"))
                SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName + " xóa đợt thi")
                Connect.Execute("DELETE FROM dbo.TCT_DotThi_Mon WHERE ID_dot_thi = " & drDot("ID_dot_thi") & vbCrLf _
                                & "DELETE FROM dbo.TCT_DotThi_Phong WHERE ID_dot_thi = " & drDot("ID_dot_thi") & vbCrLf _
                                & "DELETE FROM dbo.TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & drDot("ID_dot_thi"))

                ' Now that the batch is gone, MARK_TochucThi_TC rows with a positive ID_dot_thi
                ' and no matching TCT_DotThi row are orphans. This query only checks whether any
                ' exist. Rows with ID_dot_thi 0 or less are never touched.
                Dim dtBackup As DataTable = Connect.SelectTable("SELECT * FROM dbo.MARK_TochucThi_TC WHERE ID_dot_thi > 0 AND NOT EXISTS " & vbCrLf _
                    & "(SELECT * FROM dbo.TCT_DotThi WHERE ID_dot_thi = MARK_TochucThi_TC.ID_dot_thi)", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                If dtBackup.Rows.Count > 0 Then
                    ' The parent rows must go first so that the NOT EXISTS checks below treat
                    ' their room and detail rows as orphans. These two deletes also remove child
                    ' rows orphaned earlier for any other reason, not just those of this batch.
                    Connect.Execute("DELETE FROM dbo.MARK_TochucThi_TC WHERE ID_dot_thi > 0 AND NOT EXISTS " & vbCrLf _
                                    & "(SELECT * FROM dbo.TCT_DotThi WHERE ID_dot_thi = MARK_TochucThi_TC.ID_dot_thi)")
                    Connect.Execute("DELETE FROM dbo.MARK_TochucThiPhong_TC WHERE NOT EXISTS " & vbCrLf _
                                    & "(SELECT * FROM dbo.MARK_TochucThi_TC WHERE ID_thi = MARK_TochucThiPhong_TC.ID_thi_main)")
                    Connect.Execute("DELETE FROM dbo.MARK_TochucThiChiTiet_TC WHERE NOT EXISTS " & vbCrLf _
                                    & "(SELECT * FROM dbo.MARK_TochucThi_TC WHERE ID_thi = MARK_TochucThiChiTiet_TC.ID_thi)")
                End If


                Call LoadData()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnGanMon_Click(sender As Object, e As EventArgs) Handles btnGanMon.Click
        Try
            Dim drDot As DataRow = grvDanhSach.GetFocusedDataRow()
            If drDot("ID_dot_thi") = 0 Then
                Thongbao("Đây chỉ là dòng trống, bạn không thể gán môn cho nó", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not CheckQuyen(drDot) Then
                Thongbao("Bạn không có quyền thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Passes the batch ID, term and year. The Tag is not checked afterwards, so the grid
            ' is not reloaded.
            Dim frm As New lorlaVia_ChonDoiTuongThi(drDot("ID_dot_thi"), drDot("Hoc_ky"), drDot("Nam_hoc"))
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnTachDe_Click(sender As Object, e As EventArgs) Handles btnTachDe.Click
        Try
            Dim drDot As DataRow = grvDanhSach.GetFocusedDataRow()
            If drDot("ID_dot_thi") = 0 Then
                Thongbao("Đây chỉ là dòng trống", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not CheckQuyen(drDot) Then
                Thongbao("Bạn không có quyền thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Same arguments as the subject assignment dialog, and likewise no reload afterwards.
            Dim frm As New lorlaVia_TachDe(drDot("ID_dot_thi"), drDot("Hoc_ky"), drDot("Nam_hoc"))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPhanQuyen_Click(sender As Object, e As EventArgs) Handles btnPhanQuyen.Click
        Try
            Dim drDot As DataRow = grvDanhSach.GetFocusedDataRow()
            If drDot("ID_dot_thi") = 0 Then
                Thongbao("Đây chỉ là dòng trống, bạn không thể phân quyền dòng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Stricter than CheckQuyen. Only the creator or one of a fixed list of lowercase user
            ' names qualifies, so users named only in ID_cb_pham_vi cannot change the scope. The
            ' comparison lowercases the current user name first.
            If drDot("ID_cb_tao") = gobjUser.UserID Or "quaverex,admin,admindnu".Split(CChar(",")).Contains(gobjUser.UserName.ToLower) Then
                ' Receives the current comma-separated scope list, and the grid reloads only when
                ' the dialog returns a True Tag.
                Dim frm As New lorlaVia_PhanQuyen(drDot("ID_dot_thi"), drDot("ID_cb_pham_vi"))
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                If frm.Tag Then LoadData()
            Else
                Thongbao("Bạn không phải là người tạo đợt này, không thể sử dụng chức năng phân quyền", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Switches the grid between all batches of the term and only the user's own or shared batches.
    ''' </summary>
    Private Sub chkHienThiTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkHienThiTatCa.CheckedChanged
        Call LoadData()
    End Sub

    ''' <summary>
    ''' Returns True for the creator, for a user whose ID exactly equals one comma-separated entry
    ''' of ID_cb_pham_vi, or for the fixed user names. Entries are not trimmed, so for "u1, u2" the
    ''' entry " u2" does not match user "u2". A DBNull scope becomes an empty string with a single
    ''' empty entry. Or evaluates all three tests.
    ''' </summary>
    Private Function CheckQuyen(ByVal dr As DataRow) As Boolean
        If IsNothing(dr) Then Return False
        If dr("ID_cb_tao") = gobjUser.UserID Or dr("ID_cb_pham_vi").ToString.Split(CChar(",")).Contains(gobjUser.UserID) Or "quaverex,admin,admindnu".Split(CChar(",")).Contains(gobjUser.UserName.ToLower) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Handles ButtonClick of a button editor, so it runs for any of that editor's buttons.
    ''' </summary>
    Private Sub btnGanThanhPhanThi_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnGanThanhPhanThi.ButtonClick
        Try
            Dim drDot As DataRow = grvDanhSach.GetFocusedDataRow()
            If drDot("ID_dot_thi") = 0 Then
                Thongbao("Đây chỉ là dòng trống", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not CheckQuyen(drDot) Then
                Thongbao("Bạn không có quyền thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New lorlaVia_GanThanhPhanThi(drDot("ID_dot_thi"), drDot("Hoc_ky"), drDot("Nam_hoc"))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Both lookups share this handler. The chosen term and year are copied into the global values
    ''' after the reload; LoadData catches its own errors, so the copy still runs when the reload
    ''' fails.
    ''' </summary>
    Private Sub luChange_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged, luHocKy.EditValueChanged
        Try
            If Not mLoad Then Exit Sub
            Call LoadData()
            getGlobalHocKy = CInt(luHocKy.EditValue)
            getGlobalNamHoc = CStr(luNamHoc.EditValue)
        Catch ex As Exception
        End Try
    End Sub
End Class
