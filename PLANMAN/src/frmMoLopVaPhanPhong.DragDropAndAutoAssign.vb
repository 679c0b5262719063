' Handles editing of the credit-class grid bound to grcDanhSach: dropping teacher or room rows
' from the side grids onto a class, clearing them with Delete, copying an edited value to every
' other checked row, computing weekly periods and sessions, merging cells, and auto-assigning
' teachers by rank. Every handler works on the same DataTable behind bgrvDanhSach and marks
' touched rows through the "Changed" column, with "isChangedHeSo" added for coefficient fields.
' The key and cell-edit handlers also raise the form-level misDataChanged flag. Only the drag-drop
' path writes to the database directly, and only after the user confirms.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraSplashScreen
Imports ESS.Objects
Imports ESSConnect

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all three grids, but only drops onto grcDanhSach do anything. The dragged
    ''' DataRow's columns decide the kind of drop: an ID_cb column means a teacher row and an
    ''' ID_phong column means a room row.
    ''' </summary>
    Private Sub grcDanhSach_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcDanhSach.DragDrop, grcGiaoVien.DragDrop, grcPhongHoc.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim gridControl = TryCast(sender, GridControl)
            Dim dt = TryCast(gridControl.DataSource, DataTable)
            Dim row = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)

            Select Case gridControl.Name
                Case "grcDanhSach"
                    ' A row whose Table is the list's own DataTable was dragged within the same
                    ' grid, so it is ignored, as are drops without a row or a bound table.
                    If row Is Nothing OrElse dt Is Nothing OrElse row.Table Is dt Then Return

                    ' DragEventArgs gives screen coordinates, so they are converted to client
                    ' coordinates before the hit test finds the target row and column.
                    Dim hitInfo As GridHitInfo = bgrvDanhSach.CalcHitInfo(gridControl.PointToClient(New Point(e.X, e.Y)))
                    ' A teacher drop uses only the hit row, so it applies whichever column the
                    ' mouse is over.
                    If row.Table.Columns.Contains("ID_cb") Then
                        Dim ID_cb As String = row("ID_cb").ToString
                        Dim Ho_ten As String = row("Ho_ten")
                        Dim Ma_cb As String = row("Ma_cb").ToString

                        Dim index As Integer = hitInfo.RowHandle
                        bgrvDanhSach.SetRowCellValue(index, "Changed", True)
                        bgrvDanhSach.SetRowCellValue(index, "ID_cb", ID_cb)
                        bgrvDanhSach.SetRowCellValue(index, "Ho_ten", Ho_ten)
                        bgrvDanhSach.SetRowCellValue(index, "Ma_cb", Ma_cb)
                        ' Answering Yes writes the teacher to both the schedule-event table and
                        ' the class table for this ID_lop_tc. Single quotes are doubled so the ID
                        ' stays a valid SQL literal, and the LEN guard skips the update when ID_cb
                        ' is empty.
                        If MessageBox.Show("Bạn vừa kéo giáo viên! Bạn có muốn cật nhập lại luôn các lịch học của lớp này theo giáo viên vừa kéo ?" & vbNewLine & "Nhấn Yes để update, sẽ tiến hành kiểm tra, nếu đã có lịch học sẽ update theo!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            Dim ID_lop_tc As Integer = CInt(bgrvDanhSach.GetRowCellValue(index, "ID_lop_tc"))
                            Connect.Execute(" IF LEN('" & ID_cb.Replace("'", "''") & "') > 0  BEGIN " &
                                            "     UPDATE PLAN_SukiensTinChi_TC SET ID_cb = '" & ID_cb.Replace("'", "''") & "' WHERE ID_lop_tc = " & ID_lop_tc &
                                            "     UPDATE PLAN_LopTinChi_TC SET ID_cb = '" & ID_cb.Replace("'", "''") & "' WHERE ID_lop_tc = " & ID_lop_tc &
                                            " END ")
                        End If
                    End If
                    ' A room drop counts only when it lands on the Ten_phong column, compared
                    ' case-insensitively. Drops on other columns leave the row untouched.
                    If row.Table.Columns.Contains("ID_phong") Then
                        Dim ID_phong As Integer = CInt(row("ID_phong"))
                        Dim So_phong As String = row("So_phong")

                        Dim index As Integer = hitInfo.RowHandle
                        ' With no column under the pointer, the room drop is abandoned.
                        If hitInfo.Column Is Nothing Then Exit Sub
                        Dim FieldName = hitInfo.Column.FieldName
                        Select Case FieldName.ToLower
                            Case "ten_phong"
                                bgrvDanhSach.SetRowCellValue(index, "Changed", True)
                                bgrvDanhSach.SetRowCellValue(index, "ID_phong", ID_phong)
                                ' So_phong from the room row is shown in the hit Ten_phong cell,
                                ' while ID_phong holds the key.
                                bgrvDanhSach.SetRowCellValue(index, FieldName, So_phong)
                                ' Answering No keeps the grid edit but skips the database update.
                                ' Answering Yes updates both tables, guarded by ID_phong > 0.
                                If MessageBox.Show("Bạn vừa kéo phòng! Bạn có muốn cật nhập lại luôn các lịch học của lớp này theo phòng vừa kéo ?" & vbNewLine & "Nhấn Yes để update, sẽ tiến hành kiểm tra, nếu đã có lịch học sẽ update theo!", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                                Dim ID_lop_tc As Integer = CInt(bgrvDanhSach.GetRowCellValue(index, "ID_lop_tc"))
                                Connect.Execute(" IF " & ID_phong & " > 0  BEGIN " &
                                                "     UPDATE PLAN_SukiensTinChi_TC SET ID_phong = " & ID_phong & " WHERE ID_lop_tc = " & ID_lop_tc &
                                                "     UPDATE PLAN_LopTinChi_TC SET ID_phong = " & ID_phong & " WHERE ID_lop_tc = " & ID_lop_tc &
                                                " END ")
                        End Select

                    End If


            End Select


        End If
    End Sub
    ''' <summary>
    ''' Delete on the teacher name or code column clears the whole teacher (ID_cb becomes 0, name
    ''' and code become empty). Delete on Ten_phong clears the room. Any exception, such as having
    ''' no focused column, is swallowed.
    ''' </summary>
    Private Sub bgrvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles bgrvDanhSach.KeyDown
        Try
            If e.KeyCode = Keys.Delete And (bgrvDanhSach.FocusedColumn.FieldName = "Ho_ten" Or bgrvDanhSach.FocusedColumn.FieldName = "Ma_cb") Then
                bgrvDanhSach.SetFocusedRowCellValue("Changed", True)
                bgrvDanhSach.SetFocusedRowCellValue("ID_cb", 0)
                bgrvDanhSach.SetFocusedRowCellValue("Ho_ten", String.Empty)
                bgrvDanhSach.SetFocusedRowCellValue("Ma_cb", String.Empty)
                misDataChanged = True
            End If
            If (e.KeyCode = Keys.Delete) And bgrvDanhSach.FocusedColumn.FieldName = "Ten_phong" Then
                bgrvDanhSach.SetFocusedRowCellValue("Changed", True)
                bgrvDanhSach.SetFocusedRowCellValue("ID_phong", 0)
                bgrvDanhSach.SetFocusedRowCellValue("Ten_phong", String.Empty)
                misDataChanged = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Acts as a bulk editor. Editing one of the listed fields marks the row Changed, and the same
    ''' value is then pushed to every other checked row. For example, with three rows checked,
    ''' setting tu_tuan to 5 on one of them sets it to 5 on the other two.
    ''' </summary>
    Private Sub bgrvDanhSach_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles bgrvDanhSach.CellValueChanged
        Try
            Dim ListTruong As String = "tu_tuan,den_tuan,id_cb,id_phong,so_sv_max,so_sv_min,he_so,hesoduongxa,he_so_ngoai_gio,so_hoc_trinh,ten_lop_tc,tong_tiet,is_mienhoc,tu_nguyen,ca_hoc,id_co_so,loai_lop,ky_hieu_lop_tc,isLop_chat_luong_cao,so_tin_chi_lt,so_tin_chi_th"
            Dim ListTruongHeSo As String = "he_so,he_so_ngoai_gio"
            Dim lstTruongCheck As List(Of String) = ListTruong.ToLower.Split(",").ToList
            Dim lstTruongHeSo As List(Of String) = ListTruongHeSo.ToLower.Split(",").ToList
            ' Field names are compared in lower case, so the casing of FieldName does not matter.
            If lstTruongCheck.Contains(e.Column.FieldName.ToLower) Then
                bgrvDanhSach.SetRowCellValue(e.RowHandle, "Changed", True)
                misDataChanged = True
                ' Only he_so and he_so_ngoai_gio raise isChangedHeSo, here and again for each row
                ' the value is copied to.
                If lstTruongHeSo.Contains(e.Column.FieldName.ToLower) Then
                    bgrvDanhSach.SetRowCellValue(e.RowHandle, "isChangedHeSo", True)
                End If
                Dim row = bgrvDanhSach.GetDataRow(e.RowHandle)
                Dim dv = TryCast(bgrvDanhSach.DataSource, DataView)
                For i = 0 To dv.Count - 1
                    ' The edited row itself is skipped by comparing ID_lop_tc. That row does not
                    ' need to be checked for the copy to happen.
                    If dv.Item(i)("Chon") = True And dv.Item(i)("ID_lop_tc") <> row("ID_lop_tc") Then
                        dv.Item(i)(e.Column.FieldName) = row(e.Column.FieldName)
                        dv.Item(i)("Changed") = True
                        If lstTruongHeSo.Contains(e.Column.FieldName.ToLower) Then
                            dv.Item(i)("isChangedHeSo") = True
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' For each checked class, spreads Tong_tiet over the inclusive week range and sets
    ''' So_tiet_tuan (periods per week) and So_buoi_tuan (sessions per week). Every checked row is
    ''' marked Changed, even when its week range is too short to compute anything.
    ''' </summary>
    Private Sub btnAutoSoTiet_Click(sender As Object, e As EventArgs)
        Try
            Dim top As Integer = bgrvDanhSach.TopRowIndex
            Dim focus As Integer = bgrvDanhSach.FocusedRowHandle
            Dim dt As DataTable = CType(grcDanhSach.DataSource, DataTable)
            Dim So_lop_duoc_chon As Integer = 0
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Chon") = "True" Then
                    So_lop_duoc_chon += 1
                    dt.Rows(i)("Changed") = True
                    ' Any non-numeric cell is read as 0.
                    Dim So_tinh_chi As Integer = IIf(IsNumeric(dt.Rows(i)("So_hoc_trinh")), dt.Rows(i)("So_hoc_trinh"), 0)
                    Dim Tu_tuan As Integer = IIf(IsNumeric(dt.Rows(i)("Tu_tuan")), dt.Rows(i)("Tu_tuan"), 0)
                    Dim Den_tuan As Integer = IIf(IsNumeric(dt.Rows(i)("Den_tuan")), dt.Rows(i)("Den_tuan"), 0)
                    Dim So_tiet_tuan = 0
                    Dim So_buoi_tuan = 0
                    ' Requires at least two weeks (Den_tuan > Tu_tuan). Single-week or reversed
                    ' ranges keep their old values.
                    If Den_tuan - Tu_tuan > 0 Then
                        Dim ID_mon As Integer = dt.Rows(i)("ID_mon")
                        Dim Ly_thuyet As Integer = IIf(IsNumeric(dt.Rows(i)("Ly_thuyet")), dt.Rows(i)("Ly_thuyet"), 0)
                        Dim Thuc_hanh As Integer = IIf(IsNumeric(dt.Rows(i)("Thuc_hanh")), dt.Rows(i)("Thuc_hanh"), 0)
                        Dim Tong_tiet As Integer = IIf(IsNumeric(dt.Rows(i)("Tong_tiet")), dt.Rows(i)("Tong_tiet"), 0)
                        ' This computes a ceiling. For example, Tong_tiet 45 over weeks 1 to 10
                        ' gives Fix(4.5) = 4, and since 4*10 ≠ 45 the result becomes 5.
                        So_tiet_tuan = Fix(Tong_tiet / (Den_tuan - Tu_tuan + 1))
                        So_tiet_tuan = IIf(So_tiet_tuan * (Den_tuan - Tu_tuan + 1) = Tong_tiet, So_tiet_tuan, So_tiet_tuan + 1)
                        ' Up to 4 periods a week fit in one session. For example, 5 periods give 2
                        ' sessions.
                        If So_tiet_tuan <= 4 Then
                            So_buoi_tuan = 1
                        Else
                            So_buoi_tuan = 2
                        End If
                        ' Exactly 4 periods with a practical part become 5 periods in 2 sessions.
                        ' For example, Tong_tiet 60 over 15 weeks gives 4, which is bumped to 5.
                        If So_tiet_tuan = 4 And Thuc_hanh > 0 Then
                            So_buoi_tuan = So_buoi_tuan + 1
                            So_tiet_tuan = So_tiet_tuan + 1
                        End If
                        dt.Rows(i)("So_tiet_tuan") = So_tiet_tuan
                        dt.Rows(i)("So_buoi_tuan") = So_buoi_tuan
                    End If
                End If
            Next

            If So_lop_duoc_chon = 0 Then
                MessageBox.Show("Vui lòng chọn 1 hoặc nhiều lớp tín chỉ.(Tip: Double click vào lề trái của lưới để chọn tất cả)", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Rebinding refreshes the grid. The saved top row and focused handle are restored
            ' afterward so the user keeps their scroll position.
            grcDanhSach.DataSource = dt
            bgrvDanhSach.TopRowIndex = top
            bgrvDanhSach.FocusedRowHandle = focus
            bgrvDanhSach.BestFitColumns()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows only the first panel of the split container.
    ''' </summary>
    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        Try
            SplitContainerControl2.PanelVisibility = SplitPanelVisibility.Panel1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows both panels of the split container again.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            SplitContainerControl2.PanelVisibility = SplitPanelVisibility.Both
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The band and the weekly-period column are shown or hidden together with the checkbox.
    ''' </summary>
    Private Sub ckSoTiet_CheckedChanged(sender As Object, e As EventArgs) Handles ckSoTiet.CheckedChanged
        Me.bSoTiet.Visible = Me.ckSoTiet.Checked
        Me.colSoTietTuan.Visible = Me.ckSoTiet.Checked
    End Sub

    ''' <summary>
    ''' Two vertically adjacent cells merge only when their own values match and the values in the
    ''' column whose field name is stored in e.Column.Tag also match. For example, equal rooms under
    ''' different class keys stay separate.
    ''' </summary>
    Private Sub bgrvDanhSach_CellMerge(sender As Object, e As CellMergeEventArgs) Handles bgrvDanhSach.CellMerge
        Try
            Dim View As GridView = CType(sender, GridView)
            If View Is Nothing Then Return
            ' Columns that disallow merging or are hidden return without setting Handled, so the
            ' grid applies its default rule.
            If e.Column.OptionsColumn.AllowMerge = DefaultBoolean.False Or Not e.Column.Visible Then Return
            Dim cellValue1 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle1, e.Column))
            ' Tag must hold a field name. If Tag is Nothing, the exception is caught and the grid
            ' falls back to default merging.
            Dim pValue1 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))
            Dim cellValue2 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle2, e.Column))
            Dim pValue2 As String = Convert.ToString(View.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))

            If pValue1 = pValue2 And cellValue1 = cellValue2 Then
                e.Merge = True
                e.Handled = True
            Else
                e.Merge = False
                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For each checked class without a teacher, picks one from the teachers linked to its subject
    ''' in PLAN_GiaoVienMonDay. It prefers the best-ranked candidate who does not yet teach any row,
    ''' and otherwise takes the least-loaded among the top rank. Changes stay in the grid until
    ''' saved.
    ''' </summary>
    Private Sub btnPhanGiangVienTuDong_Click(sender As Object, e As EventArgs)
        Try
            If DialogResult.No = MessageBox.Show("Hệ thống sẽ phân tự động giáo viên cho các lớp tín chỉ dựa theo ưu tiên về học hàm, học vị.Bạn vẫn có thể đổi lại thủ công hoặc không lưu lại", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub
            ' Works on a copy of dtGiaoVienMain, so the So_lop_da_day counters exist only for this
            ' run and always start at 0.
            Dim dtGiaovienUutien As DataTable = dtGiaoVienMain.Copy
            Dim dtGiaoVienMonDay As DataTable = Connect.SelectTable("Select * FROM PLAN_GiaoVienMonDay", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If Not dtGiaovienUutien.Columns.Contains("So_lop_da_day") Then
                dtGiaovienUutien.Columns.Add("So_lop_da_day", GetType(Integer))
            End If
            For Each rv As DataRow In dtGiaovienUutien.Rows
                rv("So_lop_da_day") = 0
            Next
            Dim top As Integer = bgrvDanhSach.TopRowIndex
            Dim focus As Integer = bgrvDanhSach.FocusedRowHandle
            Dim So_lop_duoc_chon As Integer = 0
            Dim dt As DataTable = CType(grcDanhSach.DataSource, DataTable)
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Chon") = "True" Then
                    So_lop_duoc_chon += 1
                    Dim ID_mon As Integer = dt.Rows(i)("ID_mon")
                    Dim ID_cb = dt.Rows(i)("ID_cb").ToString()
                    ' Rows whose ID_cb string is exactly 36 characters long count as already
                    ' assigned and keep their teacher. Cleared values such as 0 or empty are
                    ' shorter, so those rows are filled.
                    If ID_cb.Length = 36 Then Continue For
                    Dim Rows_gctcs = dtGiaoVienMonDay.Select("ID_mon='" & ID_mon & "'")

                    If Rows_gctcs.Count > 1 Then
                        Dim dv As DataView = dtGiaovienUutien.DefaultView
                        ' The '-1' seed keeps the IN list non-empty and lets every candidate be
                        ' appended with a leading comma.
                        Dim txt_whereActive As String = "'-1'"
                        For n As Integer = 0 To Rows_gctcs.Length - 1
                            txt_whereActive &= ",'" & Rows_gctcs(n)("ID_cb").ToString & "'"
                        Next
                        dv.RowFilter = "ID_cb IN (" & txt_whereActive & ")"
                        ' The sort is ascending on the four rank IDs, so lower IDs come first.
                        dv.Sort = "ID_hoc_ham,ID_hoc_vi,ID_chuc_danh,ID_chuc_vu"
                        Dim dtGiaoVienVL1 As DataTable = dv.ToTable

                        For n As Integer = 0 To dtGiaoVienVL1.Rows.Count - 1

                            ' dt.Select scans the whole class table, including rows assigned
                            ' earlier in this loop. A candidate found anywhere is therefore
                            ' skipped.
                            If dt.Select("ID_cb='" & dtGiaoVienVL1.Rows(n)("ID_cb").ToString & "'").Length = 0 Then
                                'Kế tiếp, kiểm tra nếu đã có giáo viên được phân công để dạy mà giáo viên đó là giáo viên ở các dòng trên thì bỏ qua, mình chỉ quan tâm các giáo viên ở các dòng bên dưới
                                dt.Rows(i)("Changed") = True
                                dt.Rows(i)("ID_cb") = dtGiaoVienVL1.Rows(n)("ID_cb").ToString
                                dt.Rows(i)("Ho_ten") = dtGiaoVienVL1.Rows(n)("Ho_ten").ToString
                                dt.Rows(i)("Ma_cb") = dtGiaoVienVL1.Rows(n)("Ma_cb").ToString
                                ' rowUpdate(0) always exists here because dtGiaoVienVL1 was built
                                ' from this same table's view.
                                Dim rowUpdate = dtGiaovienUutien.Select("ID_cb='" & dtGiaoVienVL1.Rows(n)("ID_cb").ToString & "'")
                                If IsNumeric(rowUpdate(0)("So_lop_da_day")) Then
                                    rowUpdate(0)("So_lop_da_day") += 1
                                Else
                                    rowUpdate(0)("So_lop_da_day") = 1
                                End If
                                ' Jumps past the fallback to the next class once a free candidate
                                ' is used.
                                GoTo nextRow
                            End If


                        Next
                        ' Reached only when every candidate already appears in the table. Adding
                        ' So_lop_da_day as the last key breaks ties within equal ranks, so the
                        ' top-ranked teacher with the fewest assignments in this run is chosen.
                        dv.Sort = "ID_hoc_ham,ID_hoc_vi,ID_chuc_danh,ID_chuc_vu,So_lop_da_day"
                        dtGiaoVienVL1 = dv.ToTable
                        If dtGiaoVienVL1.Rows.Count > 0 Then
                            dt.Rows(i)("Changed") = True
                            dt.Rows(i)("ID_cb") = dtGiaoVienVL1.Rows(0)("ID_cb").ToString
                            dt.Rows(i)("Ho_ten") = dtGiaoVienVL1.Rows(0)("Ho_ten").ToString
                            dt.Rows(i)("Ma_cb") = dtGiaoVienVL1.Rows(0)("Ma_cb").ToString
                            Dim rowUpdate = dtGiaovienUutien.Select("ID_cb='" & dtGiaoVienVL1.Rows(0)("ID_cb").ToString & "'")
                            If IsNumeric(rowUpdate(0)("So_lop_da_day")) Then
                                rowUpdate(0)("So_lop_da_day") += 1
                            Else
                                rowUpdate(0)("So_lop_da_day") = 1
                            End If
                        End If
                    ElseIf Rows_gctcs.Count = 1 Then
                        ' A sole candidate is assigned even if it already teaches other classes.
                        ' The name and code are filled only when that ID exists in the teacher
                        ' list.
                        dt.Rows(i)("Changed") = True
                        dt.Rows(i)("ID_cb") = Rows_gctcs(0)("ID_cb").ToString
                        Dim rowUpdate = dtGiaovienUutien.Select("ID_cb='" & Rows_gctcs(0)("ID_cb").ToString & "'")
                        If rowUpdate.Length > 0 Then
                            dt.Rows(i)("Ho_ten") = rowUpdate(0)("Ho_ten").ToString
                            dt.Rows(i)("Ma_cb") = rowUpdate(0)("Ma_cb").ToString
                            If IsNumeric(rowUpdate(0)("So_lop_da_day")) Then
                                rowUpdate(0)("So_lop_da_day") += 1
                            Else
                                rowUpdate(0)("So_lop_da_day") = 1
                            End If
                        End If
                    End If
                End If
' Target of the GoTo, which continues the loop with the next class row.
nextRow:
            Next
            ' The grid is rebound and its position restored only when at least one class was
            ' checked.
            If So_lop_duoc_chon = 0 Then
                MessageBox.Show("Vui lòng chọn 1 hoặc nhiều lớp tín chỉ.(Tip: Double click vào lề trái của lưới để chọn tất cả)", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Đã xếp giáo viên tự động dựa theo ưu tiên từ học hàm, học vị, chức danh, chức vụ từ cao tới thấp.")

                grcDanhSach.DataSource = dt
                bgrvDanhSach.TopRowIndex = top
                bgrvDanhSach.FocusedRowHandle = focus
                bgrvDanhSach.BestFitColumns()
            End If


        Catch ex As Exception
            ' Unlike the other handlers, this one reports the error message to the user instead of
            ' discarding it.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnPhanCaHoc_Click(sender As Object, e As EventArgs)

    End Sub

End Class
