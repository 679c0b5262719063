' Manages which credit classes belong to one exam batch, using two grids on the form: grvDanhSach
' holds the classes already in the batch and grvDanhSachChon holds candidate classes. LoadDaChon
' fills the first grid from the database for the semester, year and batch held in mHoc_ky,
' mNam_hoc and mID_dot_thi, narrowed by the lookup filters. Adding one class inserts a
' TCT_DotThi_Mon row and then moves the focused grid row across by hand; removing one deletes the
' database rows and moves the row back, so the two grids are kept in step without reloading. Bulk
' add inserts every ticked candidate and then reloads both grids, while the right-click menus and
' tick-all commands act on the rows of one grid.
Imports System.Windows.Forms
Imports ESSC = ESSConnect.Connect
Imports ESS_USER = ESSConnect.UserConnect
Imports ESS_CACHE = ESSConnect.CacheConnect
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Accessibility
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Card

Partial Public Class lorlaVia_ChonMon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one query with per-row subqueries: Si_so counts students whose registration is
    ''' approved and not cancelled, isLock is 1 when any locked planning row exists for the subject
    ''' in this batch, and Ho_ten takes one lecturer from the class schedule. Ngay_ket_thuc and
    ''' Pham_vi come back as empty strings and Chon as false, so the grid has those columns to fill
    ''' later.
    ''' </summary>
    Private Sub LoadDaChon()
        Try
            ' mLoad gates the load, so a call made while it is false leaves the grid as it was.
            If (Not mLoad) Then Return

            ' The year has its single quotes doubled so it stays inside its string literal. The
            ' inner join to TCT_DotThi_Mon means a class appears only if it is linked to this
            ' batch, while department, faculty, campus and exam form use LEFT JOIN so a missing
            ' lookup gives NULL instead of dropping the class.
            Dim sSQL As String = " SELECT Convert(bit,0) as Chon, e.ID_dot_thi_mon, e.ID_dot_thi, " &
                                 "(SELECT COUNT(dsl.ID_sv) FROM STU_DanhSachLopTinChi dsl JOIN STU_DanhSach ds ON dsl.ID_sv = ds.ID_sv WHERE Duyet = 1 AND Huy_dang_ky = 0 AND ID_lop_tc = a.ID_lop_tc) AS Si_so, " &
                                 "a.Ten_lop_hp, a.ID_lop_tc, b.ID_mon_tc, b.ID_mon, d.Ky_hieu, d.Ten_mon, c.Dot, " &
                                 vbNewLine & " CONVERT(BIT,CASE WHEN (SELECT COUNT(*) FROM TCT_DotThi_DuKienMoPhong WHERE ID_mons = e.ID_mon And ID_dot_thi = e.ID_dot_thi And isLock =1) = 0 Then 0 Else 1 End) As isLock, " &
                                 "'' as Ngay_ket_thuc, f.Bo_mon, g.Ten_khoa, h.ID_co_so, h.Ten_co_so, a.isThuc_hanh, " &
                                 "d.Ten_mon AS _Ten_mon, " & vbNewLine & _
                                 " i.Ten_hinh_thuc, '' AS Pham_vi, " & vbNewLine & _
                                 " (SELECT TOP 1 gv.Ho_ten FROM PLAN_SukiensTinChi_TC sk JOIN " & vbNewLine & _
                                 " PLAN_GiaoVien gv On gv.ID_cb = sk.ID_cb " & vbNewLine & _
                                 " WHERE sk.ID_lop_tc = a.ID_lop_tc) AS Ho_ten" & vbNewLine & _
                                 " FROM PLAN_LopTinChi_TC a JOIN " & vbNewLine & _
                                 " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " & vbNewLine & _
                                 " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " & vbNewLine & _
                                 " dmMonHoc d ON d.ID_mon = b.ID_mon JOIN " & vbNewLine & _
                                 " TCT_DotThi_Mon e ON e.ID_lop_tc = a.ID_lop_tc LEFT JOIN " & vbNewLine & _
                                 " dmBoMon f ON f.ID_bm = d.ID_bm LEFT JOIN " & vbNewLine & _
                                 " dmKhoa g ON g.ID_khoa = f.ID_khoa LEFT JOIN " & vbNewLine & _
                                 " dmCoSoDaoTao h ON b.ID_co_so_dao_tao = h.ID_co_so LEFT JOIN " & vbNewLine & _
                                 " dmHinhThucThi i ON i.ID_hinh_thuc = e.ID_hinh_thuc " & vbNewLine & _
                                 " WHERE c.Hoc_ky = " & mHoc_ky & " AND c.Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' " & _
                                 "AND e.ID_dot_thi = " & mID_dot_thi

            ' Each lookup filter is applied only when its value is numeric and above zero, so an
            ' empty lookup or 0 means no restriction; for example luDot set to 3 adds "AND
            ' c.Ky_dang_ky = 3".
            If IsNumeric(luDot.EditValue) Then
                If luDot.EditValue > 0 Then
                    sSQL &= " AND c.Ky_dang_ky = " & luDot.EditValue
                End If
            End If

            If IsNumeric(luID_co_so.EditValue) Then
                If luID_co_so.EditValue > 0 Then
                    sSQL &= " AND h.ID_co_so = " & luID_co_so.EditValue
                End If
            End If

            If IsNumeric(luID_khoa.EditValue) Then
                If luID_khoa.EditValue > 0 Then
                    sSQL &= " AND g.ID_khoa = " & luID_khoa.EditValue
                End If
            End If

            If IsNumeric(luID_bm.EditValue) Then
                If luID_bm.EditValue > 0 Then
                    sSQL &= " AND f.ID_bm = " & luID_bm.EditValue
                End If
            End If

            ' Sorting by subject keeps all classes of the same subject next to each other.
            sSQL &= " ORDER BY b.ID_mon"

            ' Binding the result replaces the whole contents of the batch grid.
            Dim tblDanhSach As DataTable = ESSConnect.Connect.SelectTable(sSQL, False, ESS_CACHE.CacheExpiryTime.Normal)
            grcDanhSach.DataSource = tblDanhSach
            grvDanhSach.ViewCaption = "DANH SÁCH CÁC LỚP HỌC PHẦN ĐÃ CHỌN ĐỂ TỔ CHỨC THI"
        Catch ex As Exception
            Thongbao(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Removes the focused class from the batch and moves it back to the candidate grid. The lock
    ''' check reads isLock as text first, so a DBNull value, as on a row added by btnThem that never
    ''' set isLock, skips the check. Failures outside the inner Try are swallowed with no message.
    ''' </summary>
    Private Sub btnXoa_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Try            ''CHECK LOCK
            If grvDanhSach.GetFocusedDataRow()!isLock.ToString <> "" Then
                If grvDanhSach.GetFocusedDataRow()!isLock Then
                    Thongbao("Môn này đã khóa, không thể xóa nữa", Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                    Return
                End If
            End If

            ' Nothing is logged or deleted unless the user answers Yes.
            If MessageBox.Show("Xác nhận xóa lớp này ?", "Xác nhận thao tác", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try
                    SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName & " xóa môn " & grvDanhSach.GetFocusedDataRow()!Ten_mon & " khỏi đợt")
                    ' The TCT_DotThi_Mon row is deleted by its own key, but the two following
                    ' deletes are keyed by batch and subject, so room and planning rows for that
                    ' subject in this batch go even when other classes of the subject stay.
                    ESSC.Execute("DELETE TCT_DotThi_Mon WHERE ID_dot_thi_mon = " & grvDanhSach.GetFocusedDataRow()!ID_dot_thi_mon)
                    ESSC.Execute(String.Format("DELETE TCT_DotThi_Phong WHERE ID_dot_thi = {0} AND ID_mons = {1}" & vbNewLine & "DELETE TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = {0} AND ID_mons = {1}", grvDanhSach.GetFocusedDataRow()!ID_dot_thi,
                                grvDanhSach.GetFocusedDataRow()!ID_mon))
                Catch ex As Exception
                    Thongbao(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                    Return
                End Try

                ' The candidate row is built from the focused batch row before that row is
                ' removed; ID_dot_thi_mon is set to 0 because the link row no longer exists, and
                ' Chon is cleared.
                grvDanhSachChon.AddNewRow()
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_dot_thi_mon"), 0)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_dot_thi"), grvDanhSach.GetFocusedDataRow()!ID_dot_thi)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Si_so"), grvDanhSach.GetFocusedDataRow()!Si_so)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Ten_lop_hp"), grvDanhSach.GetFocusedDataRow()!Ten_lop_hp)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_lop_tc"), grvDanhSach.GetFocusedDataRow()!ID_lop_tc)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_mon_tc"), grvDanhSach.GetFocusedDataRow()!ID_mon_tc)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("ID_mon"), grvDanhSach.GetFocusedDataRow()!ID_mon)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Ky_hieu"), grvDanhSach.GetFocusedDataRow()!Ky_hieu)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Ten_mon"), grvDanhSach.GetFocusedDataRow()!Ten_mon)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Dot"), grvDanhSach.GetFocusedDataRow()!Dot)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Ngay_ket_thuc"), grvDanhSach.GetFocusedDataRow()!Ngay_ket_thuc)
                grvDanhSachChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachChon.Columns("Chon"), 0)

                ' Runs last because every earlier line reads the focused row of this grid.
                grvDanhSach.DeleteSelectedRows()
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnThem_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            Dim ID_dot_thi_mon As Integer = ESSConnect.Connect.SelectTable(" INSERT INTO TCT_DotThi_Mon(ID_dot_thi, ID_mon, ID_lop_tc) VALUES (" & mID_dot_thi & ", " & grvDanhSachChon.GetFocusedDataRow()!ID_mon & ", " & grvDanhSachChon.GetFocusedDataRow()!ID_lop_tc & ") " & " SELECT @@IDENTITY", False, ESS_CACHE.CacheExpiryTime.Normal).Rows(0)(0)
            SaveLog(701037, LoaiSuKien.Them, gobjUser.FullName & " thêm môn " & grvDanhSachChon.GetFocusedDataRow()!Ten_mon & " vào đợt")
            ' The batch grid row is filled by hand instead of reloading, so columns not copied
            ' here, such as isLock, Bo_mon or Ten_khoa, stay empty until LoadDaChon runs again.
            grvDanhSach.AddNewRow()
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_dot_thi_mon"), ID_dot_thi_mon)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_dot_thi"), grvDanhSachChon.GetFocusedDataRow()!ID_dot_thi)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Si_so"), grvDanhSachChon.GetFocusedDataRow()!Si_so)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ten_lop_hp"), grvDanhSachChon.GetFocusedDataRow()!Ten_lop_hp)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_lop_tc"), grvDanhSachChon.GetFocusedDataRow()!ID_lop_tc)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_mon_tc"), grvDanhSachChon.GetFocusedDataRow()!ID_mon_tc)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_mon"), grvDanhSachChon.GetFocusedDataRow()!ID_mon)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ky_hieu"), grvDanhSachChon.GetFocusedDataRow()!Ky_hieu)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ten_mon"), grvDanhSachChon.GetFocusedDataRow()!Ten_mon)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Dot"), grvDanhSachChon.GetFocusedDataRow()!Dot)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ngay_ket_thuc"), grvDanhSachChon.GetFocusedDataRow()!Ngay_ket_thuc)
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Chon"), 0)

            ' Runs last because every line above reads the focused candidate row; an error at an
            ' earlier step stops before the row leaves the candidate grid, even if the insert is
            ' already saved.
            grvDanhSachChon.DeleteSelectedRows()

        Catch ex As Exception
            Thongbao(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shows PopupMenu2 at the cursor on a right click over a real data row of the batch grid;
    ''' other buttons return at once.
    ''' </summary>
    Private Sub grvDanhSach_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSach.MouseUp
        Try
            If e.Button <> MouseButtons.Right Then
                Return
            End If

            Dim temp As Object = Me.grvDanhSach.FocusedRowHandle
            Dim temp2 As Object = CType(Me.grvDanhSach.GetFocusedRow(), DataRowView)

            ' GetFocusedRow gives Nothing when no row is focused and IsNew is true on the new-item
            ' row, so neither opens the menu. A focused row that is not a DataRowView makes the
            ' cast throw, and the empty Catch hides it.
            If temp2 Is Nothing OrElse temp2.IsNew Then
                Return
            End If

            ' A negative handle marks a row that is not a data row, such as a group row, which
            ' hides the menu instead.
            If temp >= 0 Then
                PopupMenu2.ShowPopup(BarManager1, New System.Drawing.Point(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y))
            Else
                PopupMenu2.HidePopup()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the batch-grid handler, but for the candidate grid and PopupMenu1.
    ''' </summary>
    Private Sub grvDanhSachChon_MouseUp_1(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSachChon.MouseUp
        Try
            If e.Button <> MouseButtons.Right Then
                Return
            End If

            Dim temp As Object = Me.grvDanhSachChon.FocusedRowHandle
            Dim temp2 As Object = CType(Me.grvDanhSachChon.GetFocusedRow(), DataRowView)

            If temp2 Is Nothing OrElse temp2.IsNew Then
                Return
            End If

            If temp >= 0 Then
                PopupMenu1.ShowPopup(BarManager1, New System.Drawing.Point(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y))
            Else
                PopupMenu1.HidePopup()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds every ticked candidate in one pass, then rebuilds both grids from the database instead
    ''' of moving rows by hand.
    ''' </summary>
    Private Sub btnThemNhieu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemNhieu.ItemClick
        Try
            Dim vdmChon As DataView = grvDanhSachChon.DataSource
            ' Every ticked row is inserted. If one insert throws, the loop stops, the error is
            ' shown and both lists are reloaded. Earlier inserts stay in the database.
            For i As Integer = vdmChon.Count - 1 To 0 Step -1
                ' Chon is the tick column; a DBNull value cannot convert to Boolean, so it throws
                ' and ends the loop through the Catch.
                If vdmChon(i)!Chon Then
                    Dim ID_dot_thi_mon As Integer = ESSConnect.Connect.SelectTable(" INSERT INTO TCT_DotThi_Mon(ID_dot_thi, ID_mon, ID_lop_tc) VALUES (" & mID_dot_thi & ", " & vdmChon(i)!ID_mon & ", " & vdmChon(i)!ID_lop_tc & ") " & " SELECT @@IDENTITY", False, ESS_CACHE.CacheExpiryTime.Normal).Rows(0)(0)
                    SaveLog(701037, LoaiSuKien.Them, gobjUser.FullName & " thêm môn " & vdmChon(i)!Ten_mon & " vào đợt")
                End If
            Next
            ' Reloading picks up the new TCT_DotThi_Mon keys, which the loop reads but does not
            ' keep.
            LoadChon()
            LoadDaChon()
        Catch ex As Exception
            Thongbao(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            LoadChon()
            LoadDaChon()
        End Try
    End Sub

    ''' <summary>
    ''' Ticks Chon on each candidate row whose ID_lop_tc also appears in the table built from
    ''' GetFilteredGirdView for the same grid; rows not found keep their current value, so nothing
    ''' is unticked. For example, with classes 5, 7 and 9 in the view and 5 and 9 in that table,
    ''' rows 5 and 9 become ticked and 7 is left as it was.
    ''' </summary>
    Private Sub btnChonDanhSachChon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChonDanhSachChon.ItemClick
        Try
            Dim vdm As DataView = grvDanhSachChon.DataSource
            Dim tblTT As DataTable = GetFilteredGirdView(grvDanhSachChon).ToTable
            For i As Integer = 0 To vdm.Count - 1
                ' The ID is joined straight into the Select filter, so a row with a null ID_lop_tc
                ' makes the filter invalid and the empty Catch ends the loop with earlier rows
                ' already ticked.
                Dim rwTT() As DataRow = tblTT.Select("ID_lop_tc = " & vdm(i)!ID_lop_tc)
                If rwTT.Length > 0 Then
                    vdm(i)!Chon = True
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same matching as btnChonDanhSachChon_ItemClick, applied to the rows of the batch grid.
    ''' </summary>
    Private Sub btnChonDanhSach_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChonDanhSach.ItemClick
        Try
            Dim vdm As DataView = grvDanhSach.DataSource
            Dim tblTT As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            For i As Integer = 0 To vdm.Count - 1
                Dim rwTT() As DataRow = tblTT.Select("ID_lop_tc = " & vdm(i)!ID_lop_tc)
                If rwTT.Length > 0 Then
                    vdm(i)!Chon = True
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


End Class
