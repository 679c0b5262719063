' Splits a credit class into practice groups, removes extra groups, edits which student classes a
' credit class covers, and starts row drags from four grids. The group split and removal work on a
' detached copy of the class-event grid's table, which is then rebound to the grid. Focusing an
' event row on the scope tab loads two lists of student classes from the database: those in the
' row's ID_lops and all the others. The choose and unchoose buttons move one class between these
' lists, rebuild ID_lops, write it to PLAN_LopTinChi_TC and rebind the event grid. MouseDown
' stores a hit in the shared downHitInfo, and MouseMove reads it to start a DataRow drag that
' DragOver then accepts.
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESSConnect
Partial Public Class lorlaVia_XemNhanhThoiKhoaBieu
    Inherits System.Windows.Forms.Form

#Region "vars"
#End Region

    ''' <summary>
    ''' Adds or removes practice groups for the focused class only in the rebound grid table;
    ''' nothing here writes to the database.
    ''' </summary>
    Private Sub btnThemLopThucHanh_Click(sender As Object, e As EventArgs) Handles btnThemLopThucHanh.Click
        Try
            Dim row_focus As DataRow = grvDanhSachLopSuKien.GetFocusedDataRow

            ' The lock checks run only when CheckDangKyMoKhoa returns False for _Ky_dang_ky; empty
            ' lock values are skipped so CBool never receives an empty string.
            If Not CheckDangKyMoKhoa(_Ky_dang_ky) Then
                If Not String.IsNullOrEmpty(row_focus("Lock_dot").ToString) Then
                    If CBool(row_focus("Lock_dot").ToString) = True Then
                        MessageBox.Show("Đợt học này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Not String.IsNullOrEmpty(row_focus("Lock_lop_tc").ToString) Then
                    If CBool(row_focus("Lock_lop_tc").ToString) = True Then
                        MessageBox.Show("Lớp tín chỉ này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                If Not String.IsNullOrEmpty(row_focus("Lock_sk").ToString) Then
                    If CBool(row_focus("Lock_sk").ToString) = True Then
                        MessageBox.Show("Sự kiện này đã khóa, bạn không thể chỉnh sửa./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            End If

            ' Rows already flagged as practice cannot be split again, so groups are only made from
            ' non-practice classes.
            Dim isThuc_hanh As Boolean = CBool(grvDanhSachLopSuKien.GetFocusedDataRow("isThuc_hanh"))
            If isThuc_hanh = True Then
                ThongBao("Lớp này đã là lớp thực hành, không thể chia tiếp tục", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The box suggests 2; Cancel returns an empty string, which fails IsNumeric and exits.
            Dim so_nhom As String = InputBox("Nhập số nhóm", "Nhập", 2)

            If Not IsNumeric(so_nhom) Then
                ThongBao("Số nhóm phải là kiểu số", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' ToTable gives a detached copy, so the grid is unchanged until the copy is rebound at
            ' the end.
            Dim dtLopSuKien As DataTable = CType(grvDanhSachLopSuKien.DataSource, System.Data.DataView).ToTable
            ' One row per distinct ID_lop_tc, used below to find the highest existing ID for new
            ' groups.
            Dim dtLop As DataTable = dtLopSuKien.DefaultView.ToTable(True, "ID_lop_tc")

            Dim ID_lop As Integer
            ID_lop = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")

            ' Distinct on four columns, so each existing group counts once as long as its rows
            ' share ID_mon and STT_lop.
            Dim dtNhom As DataTable = dtLopSuKien.DefaultView.ToTable(True, "ID_lop_tc", "ID_lop_lt", "ID_mon", "STT_lop")

            ' Existing groups of the focused class are those whose ID_lop_lt equals its ID_lop_tc.
            Dim rowChia() As DataRow = dtNhom.Select("ID_lop_lt = " & ID_lop)

            ' For example, entering 3 when 3 groups exist shows a message and exits before the
            ' rebind, so the grid is untouched.
            If CDbl(so_nhom) = rowChia.Length Then
                ThongBao("Lớp này đã chia đủ số lượng nhóm, bạn hãy kiểm tra lại trên lưới", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If CDbl(so_nhom) < rowChia.Length Then
                    If MessageBox.Show("Lớp này đã chia " & rowChia.Length & " nhóm. Bạn có muốn xóa số nhóm thừa không?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' For example, 4 groups and an entry of 2 gives so_xoa = 2, so the last
                        ' two groups in rowChia order are removed with all their rows.
                        Dim so_xoa As Integer = rowChia.Length - CDbl(so_nhom), da_xoa As Integer = 0
                        For index As Integer = rowChia.Length - 1 To 0 Step -1
                            If da_xoa = so_xoa Then Exit For
                            Dim ID_lop_tc As Integer = rowChia(index)("ID_lop_tc")
                            ' The loop runs backwards so RemoveAt does not shift rows that are
                            ' still to be checked.
                            For i As Integer = dtLopSuKien.Rows.Count - 1 To 0 Step -1
                                If dtLopSuKien.Rows(i)("ID_lop_tc") = ID_lop_tc Then
                                    dtLopSuKien.Rows.RemoveAt(i)
                                End If
                            Next
                            da_xoa += 1
                        Next
                    End If

                Else
                    If CDbl(so_nhom) > rowChia.Length Then
                        If MessageBox.Show("Xác nhận, chia lớp này thành " & so_nhom & " nhóm thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                            ' For example, one group with STT_lop 1 and an entry of 3 gives
                            ' so_chia = 2, so new groups get numbers 2 and 3. With no groups,
                            ' numbering starts at 1.
                            Dim so_chia As Integer = CDbl(so_nhom) - rowChia.Length
                            Dim old_STT_lop As Integer = rowChia.Length
                            If rowChia.Length > 0 Then
                                old_STT_lop = CInt(getMaxFilter(rowChia, "STT_lop"))
                            End If

                            ' New IDs continue above the highest ID_lop_tc in the table copy. For
                            ' example, a maximum of 500 gives 501 and 502.
                            ID_lop = getMaxFilter(dtLop, "ID_lop_tc")
                            For i As Integer = 0 To so_chia - 1
                                old_STT_lop += 1
                                ID_lop += 1
                                ' Each new group copies every row of the focused class, so a class
                                ' with 2 rows split into 3 new groups adds 6 rows.
                                Dim rowReplicate() As DataRow = dtLopSuKien.Select("ID_lop_tc = " & grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc"))
                                For j As Integer = 0 To rowReplicate.Length - 1
                                    Dim nr As DataRow = dtLopSuKien.NewRow
                                    ' The ItemArray copy carries every column; the following lines
                                    ' override the link, group number, ID, flag and name, which
                                    ' gains a suffix such as " N2".
                                    nr.ItemArray = rowReplicate(j).ItemArray
                                    nr("ID_lop_lt") = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
                                    nr("STT_lop") = old_STT_lop
                                    nr("ID_lop_tc") = ID_lop
                                    nr("isThuc_hanh") = True
                                    nr("Ten_lop_hp") = grvDanhSachLopSuKien.GetFocusedDataRow("Ten_lop_hp") & " N" & old_STT_lop
                                    dtLopSuKien.Rows.Add(nr)
                                Next
                            Next
                        End If
                    End If
                End If
            End If
            ' Sorting by ID_lop_tc and then ID places the new group rows next to each other. This
            ' line is also reached after a No answer, when it rebinds an unchanged copy.
            dtLopSuKien.DefaultView.Sort = "ID_lop_tc,ID"
            grcDanhSachLopSuKien.DataSource = dtLopSuKien.DefaultView.ToTable()

        Catch ex As Exception
            ThongBao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads both class lists on every focus change, but only while the scope tab is selected.
    ''' </summary>
    Private Sub grvDanhSachLopSuKien_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvDanhSachLopSuKien.FocusedRowChanged
        Try
            If CType(tabThongTin.SelectedPage, Control).Name = "tab_phamvi" Then
                If IsNothing(grvDanhSachLopSuKien.DataSource) Then Exit Sub
                Dim ID_lops As String = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lops").ToString()

                Dim sql_a As String = ""
                Dim sql_b As String = ""

                sql_b = "SELECT ID_lop, Ten_lop, b.Chuyen_nganh, c.Ten_he, a.Khoa_hoc FROM STU_Lop a JOIN dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN dmHe c ON a.ID_he = c.ID_he WHERE 1 = 1 "
                ' When the list is empty or "0", WHERE 1=0 returns an empty table with the same
                ' columns, and the second query returns every class.
                If ID_lops <> "" And ID_lops <> "0" Then
                    ' Each ID is parsed as an integer before it goes into the IN clauses; a bad
                    ' entry throws and is reported by the handler below.
                    Dim lops As String = ToIdList(ID_lops)
                    sql_a = "SELECT ID_lop, Ten_lop, b.Chuyen_nganh, c.Ten_he, a.Khoa_hoc FROM STU_Lop a JOIN dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN dmHe c ON a.ID_he = c.ID_he WHERE a.ID_lop IN (" & lops & ") "
                    sql_b &= " AND a.ID_lop NOT IN (" & lops & ") ORDER BY a.ID_he, a.ID_chuyen_nganh, Khoa_hoc"
                Else
                    sql_a = "SELECT ID_lop, Ten_lop, b.Chuyen_nganh, c.Ten_he, a.Khoa_hoc FROM STU_Lop a JOIN dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN dmHe c ON a.ID_he = c.ID_he WHERE 1=0 "
                    sql_b &= " ORDER BY a.ID_he, a.ID_chuyen_nganh, Khoa_hoc"
                End If

                Dim dtDaoTao As DataTable = Connect.SelectTable(sql_a)
                grcDaoTao.DataSource = dtDaoTao

                Dim dtDaoTaoChuaChon As DataTable = Connect.SelectTable(sql_b)
                grcDaoTaoChuaChon.DataSource = dtDaoTaoChuaChon
            End If
        Catch ex As Exception
            ThongBao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Splits on commas, parses each part as an invariant integer, and rejoins the parts. For
    ''' example, " 12, 7" becomes "12,7", while "5,,6" throws a FormatException.
    ''' </summary>
    Private Shared Function ToIdList(ids As String) As String
        Dim parts() As String = ids.Split(","c)
        Dim values(parts.Length - 1) As String
        For i As Integer = 0 To parts.Length - 1
            values(i) = Integer.Parse(parts(i), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Next
        Return String.Join(",", values)
    End Function

    ''' <summary>
    ''' Moves the focused class from the chosen list to the unchosen list and saves the new ID_lops
    ''' for the focused credit class.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_BoChon_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit_BoChon.Click
        Try
            Dim focusRowHandleLopSuKien = grvDanhSachLopSuKien.FocusedRowHandle
            ' A negative handle means no data row is focused, so nothing is changed.
            If focusRowHandleLopSuKien < 0 Then Exit Sub
            Dim ID_lop_tc As Integer = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
            Dim ID_lop As Integer = CInt(grvDaoTao.GetFocusedDataRow("ID_lop"))
            Dim tableDaoTao As DataTable = CType(grvDaoTao.DataSource, DataView).ToTable
            Dim tableDaoTaoChuaChon As DataTable = CType(grvDaoTaoChuaChon.DataSource, DataView).ToTable

            ' The loop runs backwards so RemoveAt is safe; moved rows are added at the end of the
            ' unchosen table.
            For i As Integer = tableDaoTao.Rows.Count - 1 To 0 Step -1
                If tableDaoTao.Rows(i)("ID_lop") = ID_lop Then
                    Dim row As DataRow = tableDaoTaoChuaChon.NewRow
                    row.ItemArray = tableDaoTao.Rows(i).ItemArray
                    tableDaoTaoChuaChon.Rows.Add(row)

                    tableDaoTao.Rows.RemoveAt(i)
                End If
            Next

            ' The new list comes from the classes still chosen.
            Dim list_lop As String = GetTableList(tableDaoTao, "ID_lop")


            'Gán lại cột ID_lops cho bảng lớp sự kiện
            Dim tableLopSuKien As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            ' Every event row of the same credit class gets the new list, so they all stay
            ' consistent.
            For Each row As DataRow In tableLopSuKien.Rows
                If row("ID_lop_tc") = ID_lop_tc Then
                    row("ID_lops") = list_lop
                End If
            Next

            ' An error from the UPDATE is passed to the outer handler, so the grid below keeps the old list.
            Connect.Execute("UPDATE dbo.PLAN_LopTinChi_TC SET ID_lops = '" & list_lop & "' WHERE ID_lop_tc = " & ID_lop_tc)

            Dim focusRowHandleThemBot = grvDanhSachLopSuKien.FocusedRowHandle
            ' Rebinding resets the focus, so the handle saved on entry is restored.
            grcDanhSachLopSuKien.DataSource = tableLopSuKien
            grvDanhSachLopSuKien.FocusedRowHandle = focusRowHandleLopSuKien
        Catch ex As Exception
            ThongBao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the unchoose handler. It also saves the unchosen grid's focus and top row so the
    ''' list can be put back where the user was after the rebind.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_Chon_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit_Chon.Click
        Try
            Dim focusRowHandleLopSuKien = grvDanhSachLopSuKien.FocusedRowHandle
            Dim focusRowHandleDaoTaoChuaChon = grvDaoTaoChuaChon.FocusedRowHandle
            Dim focusRowHandleDaoTaoChuaChonTopRowIndex = grvDaoTaoChuaChon.TopRowIndex
            If focusRowHandleLopSuKien < 0 Then Exit Sub
            Dim ID_lop_tc As Integer = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
            Dim ID_lop As Integer = CInt(grvDaoTaoChuaChon.GetFocusedDataRow("ID_lop"))
            Dim tableDaoTao As DataTable = CType(grvDaoTao.DataSource, DataView).ToTable
            Dim tableDaoTaoChuaChon As DataTable = CType(grvDaoTaoChuaChon.DataSource, DataView).ToTable

            For i As Integer = tableDaoTaoChuaChon.Rows.Count - 1 To 0 Step -1
                If tableDaoTaoChuaChon.Rows(i)("ID_lop") = ID_lop Then
                    Dim row As DataRow = tableDaoTao.NewRow
                    row.ItemArray = tableDaoTaoChuaChon.Rows(i).ItemArray
                    tableDaoTao.Rows.Add(row)

                    tableDaoTaoChuaChon.Rows.RemoveAt(i)
                End If
            Next

            Dim list_lop As String = GetTableList(tableDaoTao, "ID_lop")

            'Gán lại cột ID_lops cho bảng lớp sự kiện
            Dim tableLopSuKien As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            For Each row As DataRow In tableLopSuKien.Rows
                If row("ID_lop_tc") = ID_lop_tc Then
                    row("ID_lops") = list_lop
                End If
            Next

            ' If this UPDATE throws, the registration-scope call and the rebind below are skipped.
            Connect.Execute("UPDATE dbo.PLAN_LopTinChi_TC SET ID_lops = '" & list_lop & "' WHERE ID_lop_tc = " & ID_lop_tc)

            'Insert bảng lớp phạm vi đăng ký
            Dim t = New ESS.Bussines.ThoiKhoaBieu_OISP
            ' Called with the credit class ID and Nothing, after the new ID_lops has been written.
            t.CapNhatPhamViDangKy(ID_lop_tc, Nothing)

            grcDanhSachLopSuKien.DataSource = tableLopSuKien
            grvDanhSachLopSuKien.FocusedRowHandle = focusRowHandleLopSuKien
            ' The top row is set before the focus so the scroll position and the focused row are
            ' both restored.
            grvDaoTaoChuaChon.TopRowIndex = focusRowHandleDaoTaoChuaChonTopRowIndex
            grvDaoTaoChuaChon.FocusedRowHandle = focusRowHandleDaoTaoChuaChon
        Catch ex As Exception
            ThongBao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by four grids. Only a plain left press on a data row (RowHandle &gt;= 0) is stored;
    ''' downHitInfo is cleared first, so any other press, or a press with a modifier key held,
    ''' starts no drag.
    ''' </summary>
    Private Sub grv_MouseDown(sender As Object, e As MouseEventArgs) Handles grvDanhSachLopSuKien.MouseDown,
        grvGiaoVien.MouseDown, grvPhongHoc.MouseDown, grvKeHoachTuan.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> Keys.None Then Return
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub

    ''' <summary>
    ''' The drag starts once the pointer leaves a DragSize rectangle centred on the press point.
    ''' With a 4x4 size, that is about 2 pixels in any direction.
    ''' </summary>
    Private Sub grv_MouseMove(sender As Object, e As MouseEventArgs) Handles grvDanhSachLopSuKien.MouseMove,
        grvGiaoVien.MouseMove, grvPhongHoc.MouseMove, grvKeHoachTuan.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo. _
                HitPoint.Y - dragSize.Height / 2), dragSize)
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' The focused grid's DataRow is the drag payload, which is the type grc_DragOver
                ' checks for.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                ' Clearing the hit allows only one drag per press, and Handled stops the grid from
                ' treating this move as its own.
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Allows Move only when the dragged data holds a DataRow; any other data gets None, so no drop
    ''' is offered.
    ''' </summary>
    Private Sub grc_DragOver(sender As Object, e As DragEventArgs) Handles grcDanhSachLopSuKien.DragOver,
        grcGiaoVien.DragOver, grcPhongHoc.DragOver, grcKeHoachTuan.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
End Class
