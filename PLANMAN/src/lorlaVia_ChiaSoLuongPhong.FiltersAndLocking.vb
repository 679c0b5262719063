' Event handlers for one partial of a form that drives exam-room work through a chain of
' selections. Choosing a school year or term fills luDot with exam rounds. Picking a round reloads
' the list through LoadDuLieu. Focusing a row in grvDanhSach loads that subject's rooms into
' grcDanhSachPhong. Toolbar buttons then lock, unlock or generate exam organisation for the
' focused row, in that order. The isLock and isGen flags are written to TCT_DotThi_DuKienMoPhong
' and copied into the focused grid cell, so the grid matches without a reload.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports ESS.Business
Imports ESSConnect
Imports ESSConnect.Connect

Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both combos share this handler, and it does nothing while mLoadHocKyNamHoc is False.
    ''' mLoadDot is cleared before the query and set again before the data source is assigned. If
    ''' the query throws, mLoadDot stays False.
    ''' </summary>
    Private Sub cmbNam_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            If Not mLoadHocKyNamHoc Then Return
            mLoadDot = False

            Dim tbDotThi As DataTable
            ' The user names devuser, admin and adminsite, compared in lower case, see every round
            ' of the term. Any other user sees only rounds whose ID_cb_tao is their UserID, or
            ' whose comma-separated ID_cb_pham_vi list contains it. Dates in Ten_dot use SQL style
            ' 103 (dd/mm/yyyy). CInt on a non-numeric term text throws and lands in the Catch.
            If "devuser,admin,adminsite".Split(CChar(",")).Contains(mdlCommon.gobjUser.UserName.ToLower) Then
                tbDotThi = SelectTable($"SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, 
Ten_dot As Dot_thi, Lan_thi, Mo_ta, Tu_ngay, Den_ngay 
FROM TCT_DotThi WHERE Hoc_ky = {CInt(cmbHoc_ky.Text)} AND Nam_hoc = '{cmbNam_hoc.Text.Replace("'", "''")}'", False, 5 * 60)
            Else
                tbDotThi = SelectTable($"SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, 
Ten_dot As Dot_thi, Lan_thi, Mo_ta, Tu_ngay, Den_ngay 
FROM TCT_DotThi WHERE Hoc_ky = {CInt(cmbHoc_ky.Text)} AND Nam_hoc = '{cmbNam_hoc.Text.Replace("'", "''")}' AND (ID_cb_tao = '{Replace(CStr(gobjUser.UserID), "'", "''")}' OR ( '{Replace(CStr(gobjUser.UserID), "'", "''")}' IN (SELECT ID_ FROM dbo.SplitString(ID_cb_pham_vi,','))))", False, 5 * 60)
            End If
            mLoadDot = True
            luDot.Properties.DataSource = tbDotThi
            ' The global term and year are updated only after the round list loaded without error.
            mdlCommon.getGlobalHocKy = cmbHoc_ky.SelectedValue
            mdlCommon.getGlobalNamHoc = cmbNam_hoc.SelectedValue
        Catch ex As Exception
            MessageBox.Show("Lỗi: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        LoadDuLieu()
    End Sub

    Private Sub grvDanhSach_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSach.FocusedRowChanged
        Try
            ' With no focused row, for example an empty grid, the room grid keeps whatever it
            ' showed before.
            If IsNothing(grvDanhSach.GetFocusedDataRow) Then
                Return
            End If
            Dim ID_dot_thi As Integer = grvDanhSach.GetFocusedDataRow()("ID_dot_thi")
            Dim ID_mons As String = grvDanhSach.GetFocusedDataRow()("ID_mons")
            Dim Group As String = grvDanhSach.GetFocusedDataRow()("Group")
            Dim ID_thanh_phan_thi As Integer = grvDanhSach.GetFocusedDataRow()("ID_thanh_phan_thi")
            ' Chon starts False for every room. isGen is True when a MARK_ToChucThiPhong_TC row
            ' with a positive ID_phong_thi is joined. So_luong counts the room's students, and
            ' Thoi_gian joins the start and end hours of Tu_tiet. Group goes into the SQL
            ' unquoted, so it must be numeric. Rooms sort by Ten_phong with "P " removed and
            ' converted to INT, so "P 2" comes before "P 10". A name that does not convert makes
            ' the query fail, and the error shows in the message box.
            Dim tbGiaoVien As DataTable = SelectTable($" SELECT CONVERT(BIT,0) AS Chon, a.*, b.So_phong, gv1.Ho_ten AS Giao_vien1, gv2.Ho_ten AS Giao_vien2, c.ID_phong_thi, 
 CONVERT( bit, IIf(ISNULL(c.ID_phong_thi, 0) > 0, 1, 0)) As isGen,(SELECT COUNT(ID_sv) FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = a.ID_dot_thi_phong) AS So_luong, 
 CONCAT(tg.Gio_bat_dau,' - ',tg.Gio_ket_thuc) Thoi_gian 
 FROM TCT_DotThi_Phong a LEFT JOIN 
 dmPhongHoc b ON b.ID_phong = a.ID_phong LEFT JOIN 
 PLAN_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1 LEFT JOIN 
 PLAN_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2 LEFT JOIN 
 MARK_ToChucThiPhong_TC c ON a.ID_dot_thi_phong = c.ID_dot_thi_phong LEFT JOIN
 dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
 dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 
 WHERE a.ID_dot_thi = {ID_dot_thi} And a.ID_mons = '{ID_mons.Replace("'", "''")}' AND a.ID_thanh_phan_thi = {ID_thanh_phan_thi} AND a.[Group] = {Group}
 ORDER BY CONVERT(INT, REPLACE(a.Ten_phong,'P ',''))", False, 5 * 60)
            grcDanhSachPhong.DataSource = tbGiaoVien
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnKhoa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKhoa.ItemClick
        Try
            ' Locking needs at least one room listed for the focused subject in the lower grid.
            If grvDanhSachPhong.RowCount = 0 Then
                MessageBox.Show("Môn này chưa phân phòng, chưa thể khóa lại", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If MessageBox.Show("Xác nhận bạn muốn khóa lại môn này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The database is updated first, then the grid cell is set to match. Cached
                ' entries whose keys contain these two strings are cleared so cached data under
                ' them is not reused.
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET isLock = 1 WHERE ID_dot_thi_du_kien = " & grvDanhSach.GetFocusedDataRow()("ID_dot_thi_du_kien"))
                grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "isLock", True)
                CacheConnect.ClearCacheContainKey("Lock_level_1")
                CacheConnect.ClearCacheContainKey("TCT_DotThi_Phong")
            End If
        Catch ex As Exception
            MessageBox.Show("Lỗi: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnMoKhoa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMoKhoa.ItemClick
        Try
            ' Unlocking is refused when the focused row is already unlocked. It proceeds only
            ' after a Yes answer.
            If grvDanhSach.GetFocusedDataRow()("isLock") = False Then
                MessageBox.Show("Môn này đang mở khóa", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If MessageBox.Show("Xác nhận bạn muốn mở khóa môn này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ESSConnect.Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET isLock = 0 WHERE ID_dot_thi_du_kien = " & grvDanhSach.GetFocusedDataRow()("ID_dot_thi_du_kien"))
                grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "isLock", False)
                CacheConnect.ClearCacheContainKey("Lock_level_1")
                CacheConnect.ClearCacheContainKey("TCT_DotThi_Phong")
            End If
        Catch ex As Exception
            MessageBox.Show("Lỗi: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnGenToChuThi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGenToChuThi.ItemClick
        Try
            ' The IDs are read before the lock and gen checks, so a failing conversion on any of
            ' them reaches the Catch first.
            Dim ID_dot_thi As Integer = grvDanhSach.GetFocusedDataRow()("ID_dot_thi")
            Dim ID_mons As Integer = grvDanhSach.GetFocusedDataRow()("ID_mons")
            Dim Group_row As Integer = grvDanhSach.GetFocusedDataRow()("Group")
            Dim ID_thanh_phan_thi As Integer = grvDanhSach.GetFocusedDataRow()("ID_thanh_phan_thi")
            Dim ID_nguon_du_lieu As Integer = grvDanhSach.GetFocusedDataRow()("ID_nguon_du_lieu")
            ' Generation is allowed only for a row that is locked and not yet generated, so a
            ' subject cannot be generated twice.
            If grvDanhSach.GetFocusedDataRow()("isLock") = False Then
                MessageBox.Show("Môn này chưa khóa, chỉ những môn đã khóa lại mới có thể gen", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If grvDanhSach.GetFocusedDataRow()("isGen") Then
                MessageBox.Show("Môn này đã gen, không thể gen đè", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' The rooms are read again from TCT_DotThi_Phong rather than taken from the lower
            ' grid.
            Dim tbDotThiPhong As DataTable = SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & ID_dot_thi & " AND ID_mons = '" & ID_mons & "' AND ID_thanh_phan_thi = " & ID_thanh_phan_thi & " AND [Group] = " & Group_row, False, 5 * 60)
            Dim hasNothing As Boolean = False
            ' The scan stops at the first room with an empty or zero ID_phong or an empty
            ' Ngay_thi. With three rooms where the second has ID_phong 0, hasNothing becomes True
            ' and the third room is never checked.
            For Each row As DataRow In tbDotThiPhong.Rows
                If row("ID_phong").ToString = "" Then
                    hasNothing = True
                    Exit For
                ElseIf CInt(row("ID_phong")) = 0 Then
                    hasNothing = True
                    Exit For
                ElseIf row("Ngay_thi").ToString = "" Then
                    hasNothing = True
                    Exit For
                End If
            Next
            If hasNothing Then
                ' Answering No stops here. Yes lets generation continue despite the incomplete
                ' rooms.
                If MessageBox.Show("Có phòng chưa xếp đủ thông tin: phòng, ngày thi, ... Bạn vẫn muốn tiếp tục gen", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
                    Return
                End If
            End If
            If MessageBox.Show("Xác nhận lại thao tác gen tổ chức thi môn này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' isGen is stored and shown only when GenToChuThi returns True. On False, nothing
                ' is flagged and no message is shown.
                If GenToChuThi(ID_dot_thi, ID_mons, Group_row, ID_thanh_phan_thi, ID_nguon_du_lieu) = True Then
                    ESSConnect.Connect.Execute("UPDATE TCT_DotThi_DuKienMoPhong SET isGen = 1 WHERE ID_dot_thi_du_kien = " & grvDanhSach.GetFocusedDataRow()("ID_dot_thi_du_kien"))
                    grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "isGen", True)
                    MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Lỗi: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
