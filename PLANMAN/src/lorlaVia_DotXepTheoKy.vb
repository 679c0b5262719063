' A Windows form for listing and managing scheduling rounds for one registration period. The user
' picks a term and school year, FillDot loads the matching periods into the luDot lookup, and each
' change of the lookup's value runs LoadData, which queries the rounds and binds them to the grid.
' The edit, delete, class-assignment and sharing buttons act on the grid's focused row. They
' refuse the placeholder row whose ID is 0 and check rights before acting. Dialogs that save
' something report it through their Tag, and the grid is then reloaded.
Imports ESSConnect

Public Class lorlaVia_DotXepTheoKy
    ''' <summary>
    ''' Stays False until Load has filled both combos, so that LoadData and the combo handler do
    ''' nothing while the controls are still being populated.
    ''' </summary>
    Private mLoad As Boolean = False
    Private Sub lorlaVia_DotThiTheoKy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        ' Set before FillDot so that any LoadData or combo refresh raised from here on is no
        ' longer skipped.
        mLoad = True
        FillDot()
    End Sub
    Private Sub FillDot()
        Try
            ' Both combos must have text, or the lookup is cleared. The term goes into the SQL
            ' unquoted as a number, and the year is quoted with apostrophes doubled. The Ky_phu
            ' and Hoc_tu_nguyen flags become "X" or empty for display. Hien_thi joins the round
            ' number, term, year and the date range, formatted by style 103 as dd/mm/yyyy.
            If cmbHoc_ky.Text <> "" And cmbNam_hoc.Text <> "" Then
                Dim strSQL As String = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, 
 CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi 
 FROM PLAN_HocKyDangKy_TC a JOIN 
 PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc 
 WHERE a.Hoc_ky = " & cmbHoc_ky.Text & " AND a.Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "'"
                ' The cache flag is False, so each load reads the rows afresh.
                Dim dt As DataTable = Connect.SelectTable(strSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                luDot.Properties.DataSource = dt
            Else
                luDot.Properties.DataSource = Nothing
            End If
        Catch ex As Exception
            ' Any exception leaves the lookup as it was, with no message.
            Return
        End Try
    End Sub
    Private Sub LoadData()
        Try
            If mLoad = False Then Return
            Dim ID_User As String = gobjUser.UserID
            ' A Nothing user ID becomes an empty string, and apostrophes are doubled so the value
            ' stays inside the SQL literals below.
            Dim ID_User_SQL As String = If(ID_User, "").Replace("'", "''")
            Dim dt As DataTable
            ' When checked, every round of the selected period is listed. Otherwise only rounds
            ' the user created, or whose ID_cb_pham_vi comma list (split by dbo.SplitString)
            ' contains the user's ID, are listed.
            If chkHienThiTatCa.Checked Then
                dt = Connect.SelectTable("SELECT a.*, b.Ho_ten FROM ML_XepTKB_Lan a LEFT JOIN PLAN_GiaoVien b ON a.ID_cb_tao = b.ID_cb WHERE Ky_dang_ky = " & luDot.EditValue, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Else
                dt = Connect.SelectTable("SELECT a.*, b.Ho_ten FROM ML_XepTKB_Lan a LEFT JOIN PLAN_GiaoVien b ON a.ID_cb_tao = b.ID_cb WHERE Ky_dang_ky = " & luDot.EditValue & " AND (ID_cb_tao = '" & ID_User_SQL & "' OR '" & ID_User_SQL & "' IN (SELECT ID_ FROM dbo.SplitString(ID_cb_pham_vi,',')))", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            End If
            ' An empty result gets one placeholder row with ID_xep_tkb 0 and TT 0, so the grid is
            ' never blank. The row-action handlers recognise this ID of 0 and refuse to act on it.
            If dt.Rows.Count = 0 Then
                Dim dr As DataRow = dt.NewRow
                dr("ID_xep_tkb") = 0
                dr("Ky_dang_ky") = luDot.EditValue
                dr("TT") = 0
                dr("Mo_ta") = "<Chưa có bản ghi, click để thêm đợt>"
                dt.Rows.Add(dr)
                grvDanhSach.ViewCaption = "Chưa có bản ghi, click để thêm đợt đầu tiên"
            Else
                grvDanhSach.ViewCaption = "Tổng số đợt: " & dt.Rows.Count
            End If
            grcDanhSach.DataSource = dt
            grvDanhSach.BestFitColumns()
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If mLoad = False Then Return
            FillDot()
            ' The shared term and year are updated only after the period lookup has been refilled.
            getGlobalHocKy = cmbHoc_ky.SelectedValue
            getGlobalNamHoc = cmbNam_hoc.SelectedValue
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Try
            ' The new row comes from a copy made by ToTable, so it is handed to the dialog without
            ' being added to the grid's own table.
            Dim dv As DataView = grvDanhSach.DataSource
            Dim dt As DataTable = dv.ToTable
            Dim dr As DataRow = dt.NewRow
            dr("ID_xep_tkb") = 0
            dr("Ky_dang_ky") = luDot.EditValue
            ' The new row's TT is one above what getMaxFilter returns for the current rows; for
            ' example, a return of 3 gives the row TT 4.
            dr("TT") = getMaxFilter(dt, "TT") + 1
            dr("Mo_ta") = "<Nhập nội dung>"
            Dim frm As New lorlaVia_DotXep(dr)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The dialog's Tag is read as a Boolean, and the grid reloads only when it signals a
            ' change.
            If frm.Tag Then
                LoadData()
            End If
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub btnSua_Click(sender As Object, e As EventArgs) Handles btnSua.Click
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            ' Blocks the placeholder row created by LoadData, whose ID of 0 matches no stored
            ' round.
            If dr("ID_xep_tkb") = 0 Then
                Thongbao("Đây chỉ là dòng trống, bạn không thể xóa dòng này", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not CheckQuyen(dr) Then
                Thongbao("Bạn không có quyền thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New lorlaVia_DotXep(dr)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag Then
                LoadData()
            End If
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If dr("ID_xep_tkb") = 0 Then
                Thongbao("Đây chỉ là dòng trống, bạn không thể xóa dòng này", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not CheckQuyen(dr) Then
                Thongbao("Bạn không có quyền thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận bạn muốn xóa đợt này không?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Removes the round itself and then, by the same ID, its credit-class rows and its
                ' event rows, as three separate statements.
                Connect.Execute("DELETE ML_XepTKB_Lan WHERE ID_xep_tkb = " & dr("ID_xep_tkb"))
                Connect.Execute("DELETE ML_XepTKB_LopTinChi WHERE ID_xep_tkb = " & dr("ID_xep_tkb"))
                Connect.Execute("DELETE ML_XepTKB_SuKien WHERE ID_xep_tkb = " & dr("ID_xep_tkb"))
                LoadData()
            End If
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub btnGanMon_Click(sender As Object, e As EventArgs) Handles btnGanMon.Click
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If dr("ID_xep_tkb") = 0 Then
                Thongbao("Đây chỉ là dòng trống, bạn không thể xóa dòng này", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not CheckQuyen(dr) Then
                Thongbao("Bạn không có quyền thực hiện thao tác này", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Passes the round's ID and its period to the class-selection dialog.
            Dim frm As New lorlaVia_ChonLopTinChiXepLich(dr("ID_xep_tkb"), dr("Ky_dang_ky"))
            frm.ShowDialog()
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub btnPhanQuyen_Click(sender As Object, e As EventArgs) Handles btnPhanQuyen.Click
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If dr("ID_xep_tkb") = 0 Then
                Thongbao("Đây chỉ là dòng trống, bạn không thể phân quyền dòng này", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Stricter than CheckQuyen: only the creator or one of the three listed user names
            ' (compared in lower case) may change sharing; users named in ID_cb_pham_vi may not.
            If dr("ID_cb_tao") = gobjUser.UserID Or "supportvendor,admin,adminschool".Split(",").Contains(gobjUser.UserName.ToLower) Then
                ' Passes the current comma-separated scope list as text; Nothing becomes an empty
                ' string through ToString.
                Dim frm As New frnESS_PhanQuyenDotXep(dr("ID_xep_tkb"), dr("ID_cb_pham_vi").ToString)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                If frm.Tag Then
                    LoadData()
                End If
            Else
                Thongbao("Bạn không phải là người tạo đợt này, không thể sử dụng chức năng phân quyền", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Catch ex As Exception
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Switching between all rounds and the user's own rounds re-runs the query.
    ''' </summary>
    Private Sub chkHienThiTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkHienThiTatCa.CheckedChanged
        LoadData()
    End Sub

    ''' <summary>
    ''' Returns False for a missing row. Otherwise it returns True when the user created the round,
    ''' when the user's ID is an exact item of the ID_cb_pham_vi comma list, or when the user name
    ''' is one of the three admin names. For example, "A01,B02" matches user B02, but "A01, B02"
    ''' does not, because the item is " B02" with a leading space. Or is used rather than OrElse, so
    ''' every test is always evaluated.
    ''' </summary>
    Private Function CheckQuyen(ByVal dr As DataRow) As Boolean
        If IsNothing(dr) Then
            Return False
        Else
            If dr("ID_cb_tao") = gobjUser.UserID Or dr("ID_cb_pham_vi").ToString.Split(",").Contains(gobjUser.UserID) Or "supportvendor,admin,adminschool".Split(",").Contains(gobjUser.UserName.ToLower) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Every new period choice reloads the grid.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        LoadData()
    End Sub

    Private Sub btnTaiDuLieu_Click(sender As Object, e As EventArgs) Handles btnTaiDuLieu.Click
        LoadData()
    End Sub
End Class
