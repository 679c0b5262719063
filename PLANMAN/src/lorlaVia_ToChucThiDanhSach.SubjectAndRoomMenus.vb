' Manages the exam-organization list and its room list on this form, plus the buttons that resize
' the two split panels. LoadDanhSachMon first deletes orphaned or stale rows from
' MARK_TochucThi_TC and its two child tables, fills in Khoa_hoc, and then queries by the semester,
' year, exam-period and department filters. Focusing a row in grvDanhSach loads that row's rooms
' through grvDanhSach_SelectionChanged. The right-click menus open add/edit dialogs, and the grids
' reload only when the dialog's Tag comes back True. When a grid would be empty, it gets one guide
' row with ID 0, so the menus still have a row to copy defaults from; the handlers test ID > 0 to
' tell that row from real data.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

#Region "Danh sach mon"
    ''' <summary>
    ''' Rebuilds grcDanhSach. The cleanup and Khoa_hoc steps run before the final SELECT so that the
    ''' list never shows records the cleanup would remove.
    ''' </summary>
    Private Sub LoadDanhSachMon()
        Try
            'Xóa dữ liệu cũ
            Dim dtCheck As DataTable = Connect.SelectTable("SELECT * FROM dbo.MARK_TochucThi_TC WHERE ID_dot_thi > 0 AND NOT EXISTS " & vbCrLf &
                                                           "(SELECT * FROM dbo.TCT_DotThi WHERE ID_dot_thi = MARK_TochucThi_TC.ID_dot_thi)",
                                                           False, 300)
            ' The deletes run only when the check finds orphans. Rows with ID_dot_thi of 0 or less
            ' are never touched, because both the check and the parent delete require ID_dot_thi >
            ' 0.
            If dtCheck.Rows.Count > 0 Then
                Connect.Execute("DELETE FROM dbo.MARK_TochucThi_TC WHERE ID_dot_thi > 0 AND NOT EXISTS " & vbCrLf &
                                "(SELECT * FROM dbo.TCT_DotThi WHERE ID_dot_thi = MARK_TochucThi_TC.ID_dot_thi)")
                ' Children are deleted after the parent and matched by NOT EXISTS against the
                ' parent table. This catches the children of the parents just removed as well as
                ' any that were orphaned earlier. Reversing the order would leave the new orphans
                ' behind until the next load.
                Connect.Execute("DELETE FROM dbo.MARK_TochucThiPhong_TC WHERE NOT EXISTS " & vbCrLf &
                                "(SELECT * FROM dbo.MARK_TochucThi_TC WHERE ID_thi = MARK_TochucThiPhong_TC.ID_thi_main)")
                Connect.Execute("DELETE FROM dbo.MARK_TochucThiChiTiet_TC WHERE NOT EXISTS " & vbCrLf &
                                "(SELECT * FROM dbo.MARK_TochucThi_TC WHERE ID_thi = MARK_TochucThiChiTiet_TC.ID_thi)")
            End If

            ' Finds parent/room pairs whose ID_dot_thi_phong matches a planned room still flagged
            ' isGen = 0, or matches no planned room at all. Every ID_thi found this way is removed
            ' together with its rooms and details.
            dtCheck = Connect.SelectTable("SELECT * FROM MARK_TochucThi_TC a JOIN " & vbCrLf &
                                          "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main " & vbCrLf &
                                          "where a.ID_dot_thi > 0 AND b.ID_dot_thi_phong > 0 AND " & vbCrLf &
                                          "(EXISTS " & vbCrLf &
                                          "(SELECT * FROM TCT_DotThi_DuKienMoPhong c JOIN " & vbCrLf &
                                          "TCT_DotThi_Phong d ON c.ID_dot_thi = d.ID_dot_thi And c.ID_mons = d.ID_mons And c.[Group] = d.[Group] And c.ID_thanh_phan_thi = d.ID_thanh_phan_thi " & vbCrLf &
                                          "WHERE d.ID_dot_thi_phong = b.ID_dot_thi_phong AND c.isGen = 0) " & vbCrLf &
                                          "Or NOT EXISTS " & vbCrLf &
                                          "(SELECT * FROM TCT_DotThi_DuKienMoPhong c JOIN " & vbCrLf &
                                          "TCT_DotThi_Phong d ON c.ID_dot_thi = d.ID_dot_thi And c.ID_mons = d.ID_mons And c.[Group] = d.[Group] And c.ID_thanh_phan_thi = d.ID_thanh_phan_thi " & vbCrLf &
                                          "WHERE d.ID_dot_thi_phong = b.ID_dot_thi_phong))", True, 3600)
            If dtCheck.Rows.Count > 0 Then
                ' A single batch with the same ID list in every IN clause. Details go first, then
                ' rooms, then the parent, so no statement leaves child rows pointing at a deleted
                ' parent.
                Connect.Execute(String.Format("DELETE FROM MARK_TochucThiChiTiet_TC WHERE ID_thi IN ({0}) " & vbCrLf &
                                              "DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main In ({0}) " & vbCrLf &
                                              "DELETE FROM MARK_TochucThi_TC WHERE ID_thi IN ({0})", GetTableList(dtCheck, "ID_thi")))
            End If

            'Update lại khóa học sau
            dtCheck = Connect.SelectTable("SELECT Khoa_hoc FROM MARK_TochucThi_TC WHERE Khoa_hoc = 0", True, 3600)
            ' Runs only if some row still has Khoa_hoc = 0, but the UPDATE itself is not limited
            ' to those rows; every ID_thi with detail students is recomputed. For each ID_thi it
            ' counts the students per Khoa_hoc of their class, and RANK picks the most frequent.
            ' Example: 30 students from Khoa_hoc 14 and 4 from Khoa_hoc 15 give Khoa_hoc 14 rank
            ' 1, so the row gets 14.
            If dtCheck.Rows.Count > 0 Then
                Connect.Execute("WITH KhoaHocCount AS ( " & vbCrLf &
                                "    Select l.Khoa_hoc, ct.ID_thi, COUNT(ct.ID_thi) AS So_lan " & vbCrLf &
                                "    FROM STU_DanhSach ds JOIN " & vbCrLf &
                                "    STU_Lop l ON ds.ID_lop = l.ID_lop JOIN " & vbCrLf &
                                "    MARK_TochucThiChiTiet_TC ct ON ds.ID_sv = ct.ID_sv JOIN " & vbCrLf &
                                "    MARK_TochucThi_TC thi ON ct.ID_thi = thi.ID_thi " & vbCrLf &
                                "    GROUP BY l.Khoa_hoc, ct.ID_thi " & vbCrLf &
                                "), MaxKhoaHoc AS ( " & vbCrLf &
                                "    SELECT " & vbCrLf &
                                "        ID_thi, " & vbCrLf &
                                "        Khoa_hoc, " & vbCrLf &
                                "        So_lan, " & vbCrLf &
                                "        RANK() OVER (PARTITION BY ID_thi ORDER BY So_lan DESC) AS number_rank " & vbCrLf &
                                "    FROM " & vbCrLf &
                                "        KhoaHocCount " & vbCrLf &
                                ") " & vbCrLf &
                                "UPDATE a SET a.Khoa_hoc = kh.Khoa_hoc " & vbCrLf &
                                "FROM MARK_TochucThi_TC a JOIN " & vbCrLf &
                                "MaxKhoaHoc kh ON a.ID_thi = kh.ID_thi And kh.number_rank = 1")
            End If
            ' The list loads only when both semester and year are numeric; otherwise the grid
            ' keeps its previous data. The year is filtered on luNamHoc.Text with single quotes
            ' doubled, while the semester goes through CInt.
            If IsNumeric(luHocKy.EditValue) And IsNumeric(luNamHoc.EditValue) Then
                Dim sql As String = "SELECT CONVERT(BIT, 0) As Chon, ROW_NUMBER() OVER (ORDER BY a.Ngay_thi) As STT, a.*, b.Ten_mon, b.Ky_hieu, c.Ten_hinh_thuc, d.Ten_thanh_phan " & vbCrLf &
                                    "FROM MARK_TochucThi_TC a JOIN " & vbCrLf &
                                    "dmMonHoc b On b.ID_mon = a.ID_mon LEFT JOIN " & vbCrLf &
                                    "dmHinhThucThi c On a.Hinh_thuc_thi = c.ID_hinh_thuc LEFT JOIN " & vbCrLf &
                                    "dmThanhPhanThi d ON d.ID_thanh_phan_thi = a.ID_thanh_phan_thi LEFT JOIN " & vbCrLf &
                                    "dmBoMon bm ON b.ID_bm = bm.ID_bm LEFT JOIN " & vbCrLf &
                                    "dmKhoa k ON bm.ID_khoa = k.ID_khoa " & vbCrLf &
                                    "WHERE a.Hoc_ky = " & CInt(luHocKy.EditValue) & " And a.Nam_hoc = '" & luNamHoc.Text.Replace("'", "''") & "'"
                ' An exam-period filter of 0 or a non-numeric value means no filter, so every
                ' period of the semester is listed.
                If IsNumeric(luDot.EditValue) Then
                    If luDot.EditValue > 0 Then sql = sql & " AND a.ID_dot_thi = " & luDot.EditValue
                End If
                ' The department filter goes through the LEFT JOINed dmBoMon. Once it is applied,
                ' subjects without a department row drop out of the result.
                If IsNumeric(luKhoa.EditValue) Then
                    If luKhoa.EditValue > 0 Then sql = sql & " AND bm.ID_khoa = " & luKhoa.EditValue
                End If
                sql = sql & " ORDER BY a.Ngay_thi"
                Dim dt As DataTable = Connect.SelectTable(sql, False, 300)
                ' An empty result gets one guide row with ID_thi 0 and the hint text in Ten_mon.
                ' Its Hoc_ky, Nam_hoc and ID_dot_thi are filled so that btnThemToChucThi can copy
                ' them as defaults for the first record.
                If dt.Rows.Count = 0 Then
                    Dim dr As DataRow = dt.NewRow()
                    dr("ID_thi") = 0
                    If IsNumeric(luDot.EditValue) Then
                        dr("ID_dot_thi") = luDot.EditValue
                    Else
                        dr("ID_dot_thi") = 0
                    End If
                    dr("Ten_mon") = "Chưa có tổ chức môn nào, hãy sử dụng menu chuột phải để thêm tổ chức môn đầu tiên"
                    dr("Hoc_ky") = luHocKy.EditValue
                    dr("Nam_hoc") = luNamHoc.Text
                    dt.Rows.Add(dr)
                End If
                grcDanhSach.DataSource = dt
                ' colThanhPhanThi is shown only if at least one row has a Ten_thanh_phan. The
                ' guide row leaves that field null, so the column stays hidden when the list is
                ' empty.
                Dim dtThanhPhan As DataRow() = dt.Select("Ten_thanh_phan IS NOT NULL")
                If dtThanhPhan.Length > 0 Then
                    colThanhPhanThi.Visible = True
                Else
                    colThanhPhanThi.Visible = False
                End If
            End If
        Catch ex As Exception
            ' Any failure in cleanup or loading is reported in a message, and the grid keeps
            ' whatever it showed before.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "Split"
    ''' <summary>
    ''' Shows only Panel1, which hides the room detail panel.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        splitDanhSachChiTiet.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        splitDanhSachChiTiet.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        ' Restores both panels with the splitter at half the height. The Double result is rounded
        ' to an Integer, so a height of 601 gives 300.5, which becomes 300.
        splitDanhSachChiTiet.SplitterPosition = splitDanhSachChiTiet.Height / 2
    End Sub

    Private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft.Click
        splitDanhSach.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        ' Same as btnUp, but splits the width.
        splitDanhSach.SplitterPosition = splitDanhSach.Width / 2
    End Sub

    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight.Click
        splitDanhSach.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
    End Sub
#End Region

#Region "Xử lý menu chuột phải DanhSachMon: Thêm tổ chức thi, Sửa lại tổ chức thi, Xóa tổ chức thi"
    ''' <summary>
    ''' Shows PopupMenu1 only on a right button release over a real data row. A missing focused row,
    ''' the grid's new-item row, and negative handles such as group rows are skipped. Exceptions are
    ''' swallowed without any message.
    ''' </summary>
    Private Sub grvDanhSach_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSach.MouseUp
        Try
            If Not e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
            Dim HandleRow = grvDanhSach.FocusedRowHandle
            Dim dr = DirectCast(grvDanhSach.GetFocusedRow, DataRowView)
            If dr Is Nothing OrElse dr.IsNew Then Exit Sub
            '-- If clicked on a row, show context menu for edit --'
            If HandleRow >= 0 Then
                PopupMenu1.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
            Else
                PopupMenu1.HidePopup()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a record by copying the focused row, which may be the guide row, so the dialog gets the
    ''' current semester, year and exam period as defaults. Only users with ID_quyen &gt; 0 and Them
    ''' False are blocked; ID_quyen of 0 or less skips the check.
    ''' </summary>
    Private Sub btnThemToChucThi_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemToChucThi.ItemClick
        Try
            If IsNothing(grvDanhSach.GetFocusedDataRow) Then Exit Sub
            If mQuyen.Them = False And mQuyen.ID_quyen > 0 Then
                Thongbao("Bạn không được phân quyền thêm ở chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' NewRow comes from a copy of the grid's table and is never added to it, so
            ' grcDanhSach is unchanged until the reload.
            Dim dt As DataTable = DirectCast(grvDanhSach.DataSource, DataView).ToTable
            Dim dr As DataRow = dt.NewRow
            dr.ItemArray = grvDanhSach.GetFocusedDataRow.ItemArray
            ' Zeroing ID_thi, ID_mon and Hinh_thuc_thi makes the dialog start a new record instead
            ' of editing the copied one.
            dr("ID_thi") = 0
            dr("ID_mon") = 0
            dr("Hinh_thuc_thi") = 0
            Dim frm = New lorlaVia_ToChucThiAddEdit(dr)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The dialog sets Tag to True after a save, so a cancelled dialog causes no reload.
            If frm.Tag = True Then
                LoadDanhSachMon()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the focused record. The guide row (ID_thi 0) is ignored without a message, and a
    ''' Locked record is refused. The live grid row is passed to the dialog, not a copy.
    ''' </summary>
    Private Sub btnSuaToChucThi_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSuaToChucThi.ItemClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If dr("ID_thi") > 0 Then
                If CBool(dr("Locked").ToString) = True Then
                    Thongbao("Môn thi này đã khóa, bạn không thể thao tác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim frm = New lorlaVia_ToChucThiAddEdit(dr)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                If frm.Tag = True Then
                    LoadDanhSachMon()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a record after the permission, Locked and confirmation checks. The guide row only
    ''' gets a message that it cannot be deleted.
    ''' </summary>
    Private Sub btnXoaToChucThi_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaToChucThi.ItemClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If dr("ID_thi") > 0 Then
                If mQuyen.Xoa = False And mQuyen.ID_quyen > 0 Then
                    Thongbao("Bạn không được phân quyền sửa chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                If CBool(dr("Locked").ToString) = True Then
                    Thongbao("Môn thi này đã khóa, bạn không thể thao tác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                If MessageBox.Show("Xác nhận bạn muốn xóa tổ chức thi này không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Details are deleted first, then rooms, then the parent, matching the order
                    ' used by the cleanup in LoadDanhSachMon.
                    Connect.Execute("DELETE MARK_TochucThiChiTiet_TC WHERE ID_thi = " & dr("ID_thi"))
                    Connect.Execute("DELETE MARK_TochucThiPhong_TC WHERE ID_thi_main = " & dr("ID_thi"))
                    Connect.Execute("DELETE MARK_TochucThi_TC WHERE ID_thi = " & dr("ID_thi"))
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' The log entry is written only after all three deletes succeed. An exception
                    ' in any delete skips the log and the reload.
                    mdlCommon.SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName & " xóa tổ chức thi " & dr("Ten_mon"))
                    LoadDanhSachMon()
                End If
            Else
                Thongbao("Dòng này là dòng hướng dẫn, không xóa được", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the rooms of the focused record into grcDanhSachPhong. The room handlers call it with
    ''' Nothing arguments to refresh, which works because it reads only the focused row. Tu_tiet is
    ''' shown plus one. So_sv_da_chia counts every detail row of the room and record, and
    ''' So_sv_du_dkdt counts only those whose Ghi_chu_thi is null or empty.
    ''' </summary>
    Private Sub grvDanhSach_SelectionChanged(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSach.SelectionChanged
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Exit Sub
            If dr("ID_thi") > 0 Then
                Dim dt As DataTable = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, (a.Tu_tiet +1) AS Tu_tiet, a.*, gv1.Ma_cb as Ma_cb1, gv1.Ho_ten as Ho_ten1, gv2.Ma_cb as Ma_cb2, gv2.Ho_ten as Ho_ten2, p.So_phong, " & vbCrLf &
                                                          "(SELECT COUNT(*) FROM MARK_TochucThiChiTiet_TC WHERE ID_phong_thi = a.ID_phong_thi AND ID_thi = a.ID_thi_main) As So_sv_da_chia, " & vbCrLf &
                                                          "(SELECT COUNT(*) FROM MARK_TochucThiChiTiet_TC WHERE ID_phong_thi = a.ID_phong_thi AND ID_thi = a.ID_thi_main AND ISNULL(Ghi_chu_thi,'') = '') As So_sv_du_dkdt " & vbCrLf &
                                                          "FROM MARK_ToChucThiPhong_TC a LEFT JOIN " & vbCrLf &
                                                          "Plan_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1 LEFT JOIN " & vbCrLf &
                                                          "Plan_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2 LEFT JOIN " & vbCrLf &
                                                          "dmPhongHoc p ON a.ID_phong = p.ID_phong " & vbCrLf &
                                                          "WHERE a.ID_thi_main = " & dr("ID_thi"), False, 300)

                ' A record with no rooms gets a guide row with ID_phong_thi 0 that carries
                ' ID_thi_main and Dot_thi. btnThemPhong copies these into the new room.
                If dt.Rows.Count = 0 Then
                    Dim row As DataRow = dt.NewRow
                    row("ID_thi_main") = dr("ID_thi")
                    row("Dot_thi") = dr("Dot_thi")
                    row("ID_phong_thi") = 0
                    row("ID_phong") = 0
                    row("Ten_phong") = "Chưa chia phòng"
                    row("So_phong") = "Hãy dùng menu chuột phải để chia phòng cho môn này"
                    dt.Rows.Add(row)
                End If
                grcDanhSachPhong.DataSource = dt
            Else
                ' The guide row of the main list (ID_thi 0) has no rooms, so the room grid is
                ' cleared.
                grcDanhSachPhong.DataSource = Nothing
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Xử lý menu chuột phải DanhSachPhong: Thêm phòng, Sửa phòng thi, Xóa phòng"
    ''' <summary>
    ''' Shows the room menu PopupMenu2 on a right button release. The checks read grvDanhSach's
    ''' focused row, and exceptions are swallowed without any message.
    ''' </summary>
    Private Sub grvDanhSachPhong_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSachPhong.MouseUp
        Try
            If Not e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
            Dim HandleRow = grvDanhSach.FocusedRowHandle
            Dim dr = DirectCast(grvDanhSach.GetFocusedRow, DataRowView)
            If dr Is Nothing OrElse dr.IsNew Then Exit Sub
            '-- If clicked on a row, show context menu for edit --'
            If HandleRow >= 0 Then
                PopupMenu2.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
            Else
                PopupMenu2.HidePopup()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a room by copying the focused room row, which may be the guide row, so ID_thi_main and
    ''' Dot_thi come along. ID_phong_thi is set to 0 so the dialog creates a new room. A successful
    ''' save refreshes the room list only.
    ''' </summary>
    Private Sub btnThemPhong_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemPhong.ItemClick
        Try
            If IsNothing(grvDanhSachPhong.GetFocusedDataRow) Then Exit Sub
            Dim dt As DataTable = DirectCast(grvDanhSachPhong.DataSource, DataView).ToTable
            Dim dr As DataRow = dt.NewRow
            dr.ItemArray = grvDanhSachPhong.GetFocusedDataRow.ItemArray
            dr("ID_phong_thi") = 0
            Dim frm = New lorlaVia_PhongThiAddEdit(dr)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag = True Then
                grvDanhSach_SelectionChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the rooms to edit: the focused room first, then each room returned by
    ''' GetChonGirdView, with duplicates skipped. Example: focused room 12 with rooms 12 and 15
    ''' checked gives [12, 15]. The dialog gets the focused row plus this list.
    ''' </summary>
    Private Sub btnSuaPhong_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSuaPhong.ItemClick
        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSachPhong)
            Dim liPhong As New List(Of Integer)
            liPhong.Add(CInt(grvDanhSachPhong.GetFocusedDataRow("ID_phong_thi")))
            For Each dr As DataRow In dt.Rows
                If Not liPhong.Contains(CInt(dr("ID_phong_thi"))) Then liPhong.Add(CInt(dr("ID_phong_thi")))
            Next
            Dim frm = New lorlaVia_PhongThiAddEdit(grvDanhSachPhong.GetFocusedDataRow)
            frm.liPhong = liPhong
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag = True Then
                grvDanhSach_SelectionChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one room of the record focused in grvDanhSach: first its detail rows for that
    ''' ID_thi, then the room row. The guide row (ID_phong_thi 0) only gets a message.
    ''' </summary>
    Private Sub btnXoaPhong_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaPhong.ItemClick
        Try
            Dim dr As DataRow = grvDanhSachPhong.GetFocusedDataRow
            Dim drP As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Exit Sub
            If dr("ID_phong_thi") > 0 Then
                If MessageBox.Show("Xác nhận bạn muốn xóa tổ chức thi này không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Connect.Execute("DELETE MARK_TochucThiChiTiet_TC WHERE ID_thi = " & drP("ID_thi") & " AND ID_phong_thi = " & dr("ID_phong_thi"))
                    Connect.Execute("DELETE MARK_TochucThiPhong_TC WHERE ID_thi_main = " & drP("ID_thi") & " AND ID_phong_thi = " & dr("ID_phong_thi"))
                    ' The log is written after both deletes, and the room grid is then reloaded
                    ' from the database.
                    mdlCommon.SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName & " xóa phòng thi " & dr("Ten_phong") & " môn " & grvDanhSach.GetFocusedDataRow("Ten_mon"))
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    grvDanhSach_SelectionChanged(Nothing, Nothing)
                End If
            Else
                Thongbao("Dòng này là dòng hướng dẫn, không xóa được", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


#End Region

End Class
