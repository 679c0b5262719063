' A form for reviewing and setting the Duyet flag on Plan_DangKyMoKhoaTKB rows. On load it fills
' the term and year lookups. Changing either one rebuilds the period lookup luDot. Picking a
' period loads that period's requests into the grid. The two action buttons update the checked
' rows and then re-run the period handler to reload the grid, and the grid's button opens a log
' form for the focused row.
Imports DevExpress.XtraEditors.Controls
Imports ESSConnect

Public Class lorlaVia_DangKyMoKhoaTKB

    Private Sub lorlaVia_DangKyMoKhoaTKB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call FillLuHocKy(luHocKy)
        Call FillLuNamHoc(luNamHoc)
    End Sub

    ''' <summary>
    ''' One handler serves both lookups, so changing either the term or the year rebuilds the period
    ''' list from both current values.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luHocKy.EditValueChanged, luNamHoc.EditValueChanged
        Try
            Dim sqlQuery As String = "SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi," &
                "CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, " & vbNewLine &
                "CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " & vbNewLine &
                "FROM PLAN_HocKyDangKy_TC a JOIN " & vbNewLine &
                "PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " & vbNewLine &
                "WHERE 1=1 "

            ' A non-numeric term, such as an empty selection, becomes a Hoc_ky = 0 filter rather
            ' than being dropped. A non-numeric year, by contrast, adds no year filter at all.
            If IsNumeric(luHocKy.EditValue) Then
                sqlQuery = sqlQuery & " AND a.Hoc_ky = " & luHocKy.Text
            Else
                sqlQuery = sqlQuery & " AND a.Hoc_ky = 0 "
            End If

            If IsNumeric(luNamHoc.EditValue) Then
                sqlQuery = sqlQuery & " AND a.Nam_hoc = '" & luNamHoc.Text.Replace("'", "''") & "'"
            End If

            ' Years are ordered by the first four characters of Nam_hoc, and periods by Hoc_ky
            ' then Dot within each year.
            sqlQuery = sqlQuery & " ORDER BY LEFT(a.Nam_hoc,4), a.Hoc_ky, a.Dot"
            luDot.Properties.DataSource = Connect.SelectTable(sqlQuery, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            'Gan gia tri bien phan loai cua HKDK
            getGlobalHocKy = luHocKy.EditValue
            getGlobalNamHoc = luNamHoc.EditValue

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        Try
            Dim dtSource As DataTable
            ' The grid and caption are cleared first, so a non-numeric period leaves an empty grid
            ' with no caption.
            grcDanhSach.DataSource = Nothing
            grvDanhSach.ViewCaption = ""
            If IsNumeric(luDot.EditValue) Then
                ' The constant bit column Chon gives every row an initially unchecked column.
                Dim sql As String = "SELECT convert(bit,0) Chon, a.*, b.Ma_cb, b.Ho_ten FROM Plan_DangKyMoKhoaTKB a JOIN " & vbNewLine &
                    "PLAN_GiaoVien b On a.ID_cb_yeu_cau = b.ID_cb " & vbNewLine &
                    "where a.Ky_dang_ky = " & luDot.EditValue
                dtSource = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If dtSource.Rows.Count > 0 Then
                    ' For example, 5 rows of which 2 have Duyet = False produce a caption with the
                    ' counts 5 and 2. The caption is only set when rows exist.
                    grvDanhSach.ViewCaption = $"Tổng có { dtSource.Rows.Count } yêu cầu, { dtSource.Select("Duyet = False").Length } yêu cầu chưa duyệt"
                End If
                grcDanhSach.DataSource = dtSource
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        Try
            Dim dtSource As DataTable = GetChonGirdView(grvDanhSach)
            If dtSource.Rows.Count = 0 Then
                Thongbao("Chưa chọn yêu cầu nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Every selected ID is updated in one statement, recording the current user and the
            ' server time.
            Connect.Execute($"UPDATE Plan_DangKyMoKhoaTKB SET Duyet = 1, ID_cb_xu_ly = '{gobjUser.UserID}', Thoi_gian_duyet = GETDATE() WHERE ID IN ({ GetTableList(dtSource, "ID") })")
            ' Re-running the period handler with Nothing arguments reloads the grid for the period
            ' still selected in luDot.
            Call luDot_EditValueChanged(Nothing, Nothing)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnHuyDuyet_Click(sender As Object, e As EventArgs) Handles btnHuyDuyet.Click
        Try
            Dim dtSource As DataTable = GetChonGirdView(grvDanhSach)
            If dtSource.Rows.Count = 0 Then
                Thongbao("Chưa chọn yêu cầu nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Clearing the flag also sets the time to NULL, but it still records the user who made
            ' the change.
            Connect.Execute($"UPDATE Plan_DangKyMoKhoaTKB SET Duyet = 0, ID_cb_xu_ly = '{gobjUser.UserID}', Thoi_gian_duyet = NULL WHERE ID IN ({ GetTableList(dtSource, "ID") })")
            Call luDot_EditValueChanged(Nothing, Nothing)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnTheoDoi_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnTheoDoi.ButtonClick
        Try
            Dim dr = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Exit Sub
            ' The log form only opens for a focused row whose Duyet value does not compare equal
            ' to False.
            If dr("Duyet").ToString = False Then
                Thongbao("Bạn chưa duyệt yêu cầu này./.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The row's ID is passed to the log form, which is shown modally.
            Dim frm As New lorlaVia_DangKyMoKhoaTKB_Log(dr("ID"))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
