' Lets the user split a theory class into practice groups, edit which student classes a class
' covers, and fill teacher, room and week cells by dragging rows between grids. The group and
' scope handlers copy the bound DataView into a new DataTable, change the copy, and then rebind
' the main grid to it. The scope grids are loaded from the database for the focused class and its
' comma-separated ID_lops list, and the Chon/BoChon buttons write that list back. Dragging needs
' MouseDown to record downHitInfo, MouseMove to start the drag with a DataRow, and DragDrop to
' copy that row's values into the cell under the pointer.
Imports DevExpress.XtraEditors
Partial Public Class lorlaVia_ThemLopTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chức năng của frm: Thêm lớp thực hành bằng cách chia nhỏ lớp lý thuyết
    ''' </summary>
    ''' <lưu ý> Khi chia nhỏ lớp lý thuyết thành nhóm thực hành thì số lượng cột tuần thu và đến tuần trên lưới nhóm thực hành phải giống với lớp lý thuyết
    ''' Khi chia nhỏ lớp lý thuyết thành nhóm thực hành thì số lượng cột ngày thu và đến ngày trên lưới nhóm thực hành phải giống với lớp lý thuyết
    ''' Khi chia nhỏ lớp lý thuyết thành nhóm thực hành thì số lượng cột phòng học trên nhóm thực hành phải giống với lớp lý thuyết
    ''' Khi chia nhỏ lớp lý thuyết thành nhóm thực hành thì số lượng cột cán bộ trên nhóm thực hành phải giống với lớp lý thuyết
    '''</lưu ý>
#Region "Thêm nhóm thực hành"
    ''' <summary>
    ''' Works on a copy of the grid data so that nothing changes on screen until the rebind at the
    ''' end. It rejects practice classes and asks for a group count. It then compares that count
    ''' with the existing groups, which are the rows whose ID_lop_tc is the focused class's
    ''' ID_lop_lt. If they are equal it stops; if the count is lower it deletes the surplus groups;
    ''' if the count is higher it clones the class's rows for each new group.
    ''' </summary>
    Private Sub btnThemLopThucHanh_Click(sender As Object, e As EventArgs) Handles btnThemLopThucHanh.Click
        'Kiểm tra số nhóm thảo tác phải là kiểu số, Kiểm tra lớp được chọn phải là lớp lý thuyết

        Try
            ' With no focused row, GetFocusedDataRow gives Nothing and the exception lands in the
            ' Catch below as a message box.
            Dim isThuc_hanh As Boolean = CBool(grvDanhSachLopSuKien.GetFocusedDataRow()("isThuc_hanh"))
            If isThuc_hanh Then
                Thongbao("Lớp này đã là lớp thực hành, không thể chia tiếp tục", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The prompt defaults to 2. Cancel returns an empty string, which fails IsNumeric and
            ' ends the click here.
            Dim strMaxGroup As String = InputBox("Nhập số nhóm", "Nhập", 2)
            If Not IsNumeric(strMaxGroup) Then
                Thongbao("Số nhóm phải là kiểu số", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' ToTable copies only the rows and order the view currently exposes, so rows hidden by
            ' a grid filter are neither counted nor kept after the rebind.
            Dim dataTableDSDaoTao As DataTable = CType(grvDanhSachLopSuKien.DataSource, System.Data.DataView).ToTable
            ' This distinct list of class IDs is used only as the base for numbering new ID_lop_tc
            ' values.
            Dim dataTableLopHP As DataTable = dataTableDSDaoTao.DefaultView.ToTable(True, "ID_lop_tc")
            Dim ID_lop_tc As Integer = grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc")
            ' Distinct on these four columns gives one row per group even when a group has several
            ' schedule rows, so its length counts groups, not rows.
            Dim dataTableLopTH As DataTable = dataTableDSDaoTao.DefaultView.ToTable(True, "ID_lop_tc", "ID_lop_lt", "ID_mon", "STT_lop")
            'Sau đó kiểm tra lớp đã có bao nhiêu nhóm thực hành ?
            '-- Nếu == 0 thì tạo nhóm thực hành dựa trên thông tin lớp lý thuyết
            '-- Nếu > 0 thì xử lý thêm
            Dim drLopTHHienTai() As DataRow = dataTableLopTH.Select("ID_lop_lt = " & ID_lop_tc)
            '----------------------------------------------------------------
            'Nếu bằng thì thông báo không làm gì, hoặc nhập lớn hơn số hiện tại thì thêm số lượng nhóm dựa vào thông tin đã có 
            '----------------------------------------------------------------
            If strMaxGroup = drLopTHHienTai.Length Then
                ' Exits before the rebind, so the grid keeps its current table untouched.
                Thongbao("Lớp này đã chia đủ số lượng nhóm, bạn hãy kiểm tra lại trên lưới", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            ElseIf strMaxGroup < drLopTHHienTai.Length Then
                ' The surplus is removed from the end of the distinct list. For example, with 4
                ' groups and an input of 2, indexes 3 and 2 are deleted. Answering No skips
                ' deletion but still rebinds below.
                If MessageBox.Show("Lớp này đã chia " & drLopTHHienTai.Length & " nhóm. Bạn có muốn xóa số nhóm thừa không?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' strMaxGroup is a String here and is converted implicitly for the
                    ' subtraction, so the comparisons above are also numeric after conversion.
                    Dim CountDeleteGroup As Integer = CType(drLopTHHienTai.Length - strMaxGroup, Integer)
                    Dim countDelete As Integer = 0
                    ' countDelete stops the loop once exactly CountDeleteGroup groups are gone.
                    For index As Integer = drLopTHHienTai.Length - 1 To 0 Step -1
                        If countDelete = CountDeleteGroup Then
                            Exit For
                        End If
                        'Xóa nhom nay di
                        Dim ID_lop_tc_del As Integer = drLopTHHienTai(index)("ID_lop_tc")
                        ' Walking backwards keeps RemoveAt from shifting rows that are still to be
                        ' checked. Every schedule row of the group is removed, not just one.
                        For idxClass As Integer = dataTableDSDaoTao.Rows.Count - 1 To 0 Step -1
                            If dataTableDSDaoTao.Rows(idxClass)("ID_lop_tc") = ID_lop_tc_del Then
                                dataTableDSDaoTao.Rows.RemoveAt(idxClass)
                            End If
                        Next
                        countDelete = countDelete + 1
                    Next
                End If
            ElseIf strMaxGroup > drLopTHHienTai.Length Then
                ' For example, with 1 existing group (STT_lop 1) and an input of 3, MaxGroup is 2,
                ' and the new groups get STT 2 and 3. With no groups, numbering starts at 0 so the
                ' new groups become 1..N.
                If MessageBox.Show("Xác nhận, chia lớp này thành " & strMaxGroup & " nhóm thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim MaxGroup As Integer = CType(strMaxGroup - drLopTHHienTai.Length, Integer)
                    Dim STT_nhom As Integer = drLopTHHienTai.Length
                    If drLopTHHienTai.Length > 0 Then
                        ' Continues numbering from the value getMaxFilter returns for STT_lop over
                        ' the existing groups, so new groups follow on from them.
                        STT_nhom = getMaxFilter(drLopTHHienTai, "STT_lop")
                    End If
                    ' New IDs count up from the value taken over all loaded ID_lop_tc values, one
                    ' per group, and every row of a group shares that ID.
                    ID_lop_tc = getMaxFilter(dataTableLopHP, "ID_lop_tc")
                    For index As Integer = 0 To MaxGroup - 1
                        STT_nhom = STT_nhom + 1
                        ID_lop_tc = ID_lop_tc + 1
                        ' Each new group copies every row of the theory class, so its week, day,
                        ' room and teacher rows match the class one for one, as the header note
                        ' requires. Rows added earlier carry new IDs and are not matched again.
                        Dim drThem() As DataRow = dataTableDSDaoTao.Select("ID_lop_tc = " & grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc"))
                        For iThem As Integer = 0 To drThem.Length - 1
                            Dim drNew As DataRow = dataTableDSDaoTao.NewRow
                            ' Copying ItemArray brings every column, including ID, across. The
                            ' columns overwritten below then turn the copy into a practice group
                            ' linked back through ID_lop_lt.
                            drNew.ItemArray = drThem(iThem).ItemArray

                            drNew("ID_lop_lt") = grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc")
                            drNew("STT_lop") = STT_nhom
                            drNew("ID_lop_tc") = ID_lop_tc
                            drNew("isThuc_hanh") = True
                            ' For example, a class named "X" gets the group name "X N2" for STT 2.
                            drNew("Ten_lop_hp") = grvDanhSachLopSuKien.GetFocusedDataRow()("Ten_lop_hp") & " N" & STT_nhom
                            dataTableDSDaoTao.Rows.Add(drNew)
                        Next
                    Next
                End If
            End If
            'Sort dữ liệu trước khi load lại lưới
            dataTableDSDaoTao.DefaultView.Sort = "ID_lop_tc, ID"
            ' Sorting by ID_lop_tc then ID places each group's copied rows right after one
            ' another, in the same order as the theory class. ToTable fixes that order into the
            ' new table.
            dataTableDSDaoTao = dataTableDSDaoTao.DefaultView.ToTable
            SetIndexTT(dataTableDSDaoTao)
            ' The main grid is bound to a DataTable from here on, which grc_DragDrop relies on
            ' when it casts DataSource to DataTable.
            grcDanhSachLopSuKien.DataSource = dataTableDSDaoTao


        Catch ex As Exception
            ' Any failure, including a failed implicit conversion of the entered count, is only
            ' shown as a message, and the grid keeps its previous data.
            Thongbao(ex.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Runs only while the scope tab is open. It builds two queries, the classes listed in the
    ''' focused row's ID_lops and all other classes matching the lookup filters, and binds them to
    ''' the chosen and unchosen grids.
    ''' </summary>
    Private Sub grvDanhSachLopSuKien_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSachLopSuKien.FocusedRowChanged
        'Load đào tạo theo phạm vi | xử lý tab phạm vi theo dữ liệu
        Try
            If tabThongTin.SelectedPage.Name = "tab_phamvi" Then
                ' GetFocusedDataRow can still be Nothing after this check, and that case ends in
                ' the Catch.
                If IsNothing(grvDanhSachLopSuKien.DataSource) Then
                    Exit Sub
                End If
                Dim danh_sach As String = grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lops").ToString
                Dim strSQLchon As String = ""
                Dim strSQL_HienThiChuachon As String = ""
                strSQL_HienThiChuachon = "Select ID_lop, Ten_lop, b.Chuyen_nganh, c.Ten_he, a.Khoa_hoc " &
                    "FROM STU_Lop a JOIN dmChuyenNganh b On b.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN dmHe c On a.ID_he = c.ID_he " &
                    "WHERE 1 = 1 "

                ' Each lookup narrows the unchosen list only when its value is numeric, so an
                ' empty lookup applies no filter for that field.
                If IsNumeric(luID_he.EditValue) Then
                    strSQL_HienThiChuachon = strSQL_HienThiChuachon & " And a.ID_he = " & luID_he.EditValue
                End If
                If IsNumeric(luID_khoa.EditValue) Then
                    strSQL_HienThiChuachon = strSQL_HienThiChuachon & " And a.ID_khoa = " & luID_khoa.EditValue
                End If
                If IsNumeric(luKhoa_hoc.EditValue) Then
                    strSQL_HienThiChuachon = strSQL_HienThiChuachon & " And a.Khoa_hoc = " & luKhoa_hoc.EditValue
                End If
                If IsNumeric(luID_chuyen_nganh.EditValue) Then
                    strSQL_HienThiChuachon = strSQL_HienThiChuachon & " And a.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
                End If

                ' The list is put straight into the SQL text, so it is accepted only when it holds
                ' nothing but digits, commas and spaces. A value of "0" counts as no selection.
                If danh_sach <> "" And danh_sach <> "0" And System.Text.RegularExpressions.Regex.IsMatch(danh_sach, "^[0-9, ]+$") Then
                    strSQLchon = "Select ID_lop, Ten_lop, b.Chuyen_nganh, c.Ten_he, a.Khoa_hoc " &
                                               "FROM STU_Lop a JOIN dmChuyenNganh b On b.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN dmHe c On a.ID_he = c.ID_he " &
                                               "WHERE a.ID_lop In (" & danh_sach & ") "

                    strSQL_HienThiChuachon = strSQL_HienThiChuachon & " And a.ID_lop Not In (" & danh_sach & ") " & " ORDER BY a.ID_he, a.ID_chuyen_nganh, Khoa_hoc"
                Else
                    ' WHERE 1=0 returns an empty table that still has the right columns, so the
                    ' chosen grid clears instead of keeping old rows.
                    strSQLchon = "Select ID_lop, Ten_lop, b.Chuyen_nganh, c.Ten_he, a.Khoa_hoc " &
                                               "FROM STU_Lop a JOIN dmChuyenNganh b On b.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN dmHe c On a.ID_he = c.ID_he " &
                                               "WHERE 1=0 "
                    strSQL_HienThiChuachon = strSQL_HienThiChuachon & " ORDER BY a.ID_he, a.ID_chuyen_nganh, Khoa_hoc"
                End If
                ' Both queries pass the same value of 300, cast to CacheExpiryTime.
                Dim dataTableDaoTao As DataTable = ESSConnect.Connect.SelectTable(strSQLchon, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))

                grcDaoTao.DataSource = dataTableDaoTao

                Dim dataTableChuachon As DataTable = ESSConnect.Connect.SelectTable(strSQL_HienThiChuachon, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
                grcDaoTaoChuaChon.DataSource = dataTableChuachon
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the focused class in the chosen grid to the unchosen list. It then rebuilds ID_lops
    ''' from the classes still chosen, writes the result into every main-grid row of the focused
    ''' class, rebinds the grid and restores the focused row.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_BoChon_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit_BoChon.Click
        Try
            Dim RowID_Upper As Integer = grvDanhSachLopSuKien.FocusedRowHandle
            Dim RowID_lop_hoc_phan As Integer = grvDaoTaoChuaChon.FocusedRowHandle
            ' A negative handle means no data row is focused in the main grid, so there is no
            ' class to update.
            If RowID_Upper < 0 Then Exit Sub
            Dim ID_lop_hoc_phan_tc As Integer = grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc")
            Dim ID_lop_hoc_phan As Integer = grvDaoTao.GetFocusedDataRow()("ID_lop")
            ' These two tables are copies and are never rebound here, so the scope grids change
            ' only when they are reloaded from ID_lops.
            Dim dataTableDaoTao As DataTable = CType(grvDaoTao.DataSource, System.Data.DataView).ToTable
            Dim dataTableChuaChon As DataTable = CType(grvDaoTaoChuaChon.DataSource, System.Data.DataView).ToTable
            ' Checking every row moves any duplicate of the same ID_lop. Going backwards keeps
            ' RemoveAt from skipping rows.
            For i As Integer = dataTableDaoTao.Rows.Count - 1 To 0 Step -1
                If dataTableDaoTao.Rows(i)("ID_lop") = ID_lop_hoc_phan Then
                    Dim drThem As DataRow
                    drThem = dataTableChuaChon.NewRow
                    drThem.ItemArray = dataTableDaoTao.Rows(i).ItemArray
                    dataTableChuaChon.Rows.Add(drThem)
                    dataTableDaoTao.Rows.RemoveAt(i)
                End If
            Next
            Dim list_danh_sach As String = GetTableList(dataTableDaoTao, "ID_lop")
            Dim dataTableLuoi As DataTable = CType(grvDanhSachLopSuKien.DataSource, System.Data.DataView).ToTable
            ' All schedule rows of a class share ID_lop_tc, so each of them gets the same ID_lops
            ' list.
            For Each dr As DataRow In dataTableLuoi.Rows
                If dr("ID_lop_tc") = ID_lop_hoc_phan_tc Then
                    dr("ID_lops") = list_danh_sach
                End If
            Next
            Dim TopRowCl As Integer = grvDanhSachLopSuKien.FocusedRowHandle
            grcDanhSachLopSuKien.DataSource = dataTableLuoi
            ' Rebinding resets focus, so the saved handle is put back to keep the user on the same
            ' class.
            grvDanhSachLopSuKien.FocusedRowHandle = RowID_Upper
        Catch EX As Exception
            Thongbao(EX.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The reverse of BoChon: it adds the focused unchosen class to the chosen list and saves the
    ''' new list into ID_lops. It also restores the unchosen grid's scroll position and focus so
    ''' that picking several classes in turn doesn't jump the list.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_Chon_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit_Chon.Click
        Try
            Dim RowID_Upper As Integer = grvDanhSachLopSuKien.FocusedRowHandle
            Dim RowID_lop_hoc_phan As Integer = grvDaoTaoChuaChon.FocusedRowHandle
            Dim TopRow As Integer = grvDaoTaoChuaChon.TopRowIndex
            If RowID_Upper < 0 Then Exit Sub
            Dim ID_lop_hoc_phan_tc As Integer = grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc")
            Dim ID_lop_hoc_phan As Integer = grvDaoTaoChuaChon.GetFocusedDataRow()("ID_lop")
            Dim dataTableDaoTao As DataTable = CType(grvDaoTao.DataSource, System.Data.DataView).ToTable
            Dim dataTableChuaChon As DataTable = CType(grvDaoTaoChuaChon.DataSource, System.Data.DataView).ToTable
            For i As Integer = dataTableChuaChon.Rows.Count - 1 To 0 Step -1
                If dataTableChuaChon.Rows(i)("ID_lop") = ID_lop_hoc_phan Then
                    Dim drThem As DataRow
                    drThem = dataTableDaoTao.NewRow
                    drThem.ItemArray = dataTableChuaChon.Rows(i).ItemArray
                    dataTableDaoTao.Rows.Add(drThem)
                    dataTableChuaChon.Rows.RemoveAt(i)
                End If
            Next
            Dim list_danh_sach As String = GetTableList(dataTableDaoTao, "ID_lop")
            Dim dataTableLuoi As DataTable = CType(grvDanhSachLopSuKien.DataSource, System.Data.DataView).ToTable
            For Each dr As DataRow In dataTableLuoi.Rows
                If dr("ID_lop_tc") = ID_lop_hoc_phan_tc Then
                    dr("ID_lops") = list_danh_sach
                End If
            Next
            grcDanhSachLopSuKien.DataSource = dataTableLuoi
            grvDanhSachLopSuKien.FocusedRowHandle = RowID_Upper
            grvDaoTaoChuaChon.TopRowIndex = TopRow
            grvDaoTaoChuaChon.FocusedRowHandle = RowID_lop_hoc_phan
        Catch ex As Exception
            Thongbao(ex.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "XỬ lý KÉO THẢ frm"
    ''' <summary>
    ''' Shared by the four drag-source grids. It records where a plain left click landed on a data
    ''' row, so that MouseMove can decide when a drag begins.
    ''' </summary>
    Private Sub grv_MouseDown(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseDown, grvPhongHoc.MouseDown, grvDanhSachLopSuKien.MouseDown, grvKeHoachTuan.MouseDown
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Cleared first so that a click on a header, on empty space or with another button can't
        ' reuse an earlier hit.
        downHitInfo = Nothing
        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))

        ' Clicks with Ctrl, Shift or Alt never arm a drag, which leaves them to the grid's own
        ' selection handling.
        If Control.ModifierKeys <> Keys.None Then Return
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then downHitInfo = hitInfo
    End Sub

    Private Sub grv_MouseMove(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseMove, grvPhongHoc.MouseMove, grvDanhSachLopSuKien.MouseMove, grvKeHoachTuan.MouseMove
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The threshold box is the system drag size centred on the press point. For example, a
            ' 4x4 size around (100,50) spans 98..102 by 48..52, and the drag starts only once the
            ' pointer leaves it.
            Dim dragRect As Rectangle = New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' The DataRow itself is the drag payload, and DoDragDrop returns only after the
                ' drop or cancel.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                ' Marking the event handled keeps the grid from also treating this move as its own
                ' mouse action.
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If

    End Sub
    Private Sub grc_DragOver(sender As Object, e As DragEventArgs) Handles grcGiaoVien.DragOver,
                                                                            grcPhongHoc.DragOver,
                                                                            grcDanhSachLopSuKien.DragOver,
                                                                            grcKeHoachTuan.DragOver
        ' Only payloads holding a DataRow, as grv_MouseMove sends, show the move cursor.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Only drops onto the main class grid do anything. The source row's columns tell whether it is
    ''' a teacher (ID_cb), a room (ID_phong) or a week (Tuan_thu), and its values go into the cell
    ''' under the pointer when that cell is in a matching column.
    ''' </summary>
    Private Sub grc_DragDrop(sender As Object, e As DragEventArgs) Handles grcGiaoVien.DragDrop,
                                                                            grcPhongHoc.DragDrop,
                                                                            grcDanhSachLopSuKien.DragDrop,
                                                                            grcKeHoachTuan.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim dvTKB As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
            'Get row data from Grid
            Dim grDest As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            ' The main grid holds a DataTable after any rebind in this form. Otherwise dtDest is
            ' Nothing and the drop is ignored.
            Dim dtDest As DataTable = TryCast(grDest.DataSource, DataTable)
            Dim rowSource As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            Dim strTableName As String = grDest.Name
            Select Case strTableName
                Case "grcDanhSachLopSuKien"
                    'Lich day - DragDrop - Có 3 trường hợp kéo và thả cán bộ - phòng học - Tuần thực hiện
                    If rowSource IsNot Nothing AndAlso dtDest IsNot Nothing AndAlso rowSource.Table IsNot dtDest Then
                        Dim pointM As Point = New Point(e.X, e.Y)
                        ' Drag coordinates are in screen space and must be made client-relative
                        ' before the hit test.
                        Dim pointUser As Point = grDest.PointToClient(pointM)
                        Dim view As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Me.grvDanhSachLopSuKien.CalcHitInfo(pointUser)
                        If view.Column Is Nothing Then Exit Sub
                        If rowSource.Table.Columns.Contains("ID_cb") Then
                            '' CB giang
                            Dim ID_cb As String = rowSource("ID_cb").ToString
                            Dim Ho_ten As String = CStr(rowSource("Ho_ten"))
                            Dim Ma_cb As String = rowSource("Ma_cb").ToString
                            Dim rowHandle As Integer = view.RowHandle
                            Dim strInterface As String = view.Column.FieldName
                            ' Teacher drops are accepted on Ma_cb or Ho_ten in any letter case,
                            ' and all three teacher fields are set together.
                            If strInterface.ToLower = "ma_cb" Or strInterface.ToLower = "ho_ten" Then
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "ID_cb", ID_cb)
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "Ho_ten", Ho_ten)
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "Ma_cb", Ma_cb)
                            Else
                                Thongbao("Bạn kéo sai cột", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        End If
                        If rowSource.Table.Columns.Contains("ID_phong") Then
                            Dim ID_phong As Integer = CInt(rowSource("ID_phong"))
                            Dim So_phong As String = CStr(rowSource("So_phong"))
                            Dim rowHandle As Integer = view.RowHandle
                            Dim strInterface As String = view.Column.FieldName
                            ' Room drops are accepted only on So_phong, and the room ID is written
                            ' along with the room number.
                            If strInterface.ToLower = "so_phong" Then
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "ID_phong", ID_phong)
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, strInterface, So_phong)
                            Else
                                Thongbao("Bạn kéo sai cột", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        End If
                        If rowSource.Table.Columns.Contains("Tuan_thu") Then
                            Dim Tuan_thu As Integer = CInt(rowSource("Tuan_thu"))
                            Dim rowHandle As Integer = view.RowHandle
                            Dim strInterface As String = view.Column.FieldName
                            ' Week names are compared case-sensitively here, unlike the teacher
                            ' and room checks. Dropping on either the week or the year column sets
                            ' the week, year and date as one start point.
                            If strInterface = "Tu_tuan" Or strInterface = "Tu_nam" Then
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "Tu_tuan", Tuan_thu)
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "Tu_nam", rowSource("Nam"))
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "Tu_ngay", rowSource("Tu_ngay"))
                                ' The same start week is also written into every row ticked in
                                ' Chon, so several classes can be set with one drop.
                                For idx As Integer = 0 To dvTKB.Count - 1
                                    If CBool(dvTKB(idx)("Chon")) Then
                                        dvTKB(idx)("Tu_tuan") = Tuan_thu
                                        dvTKB(idx)("Tu_nam") = rowSource("Nam")
                                        dvTKB(idx)("Tu_ngay") = rowSource("Tu_ngay")
                                    End If
                                Next
                                Dim ID_lop_tc As Integer = Me.grvDanhSachLopSuKien.GetRowCellValue(rowHandle, "ID_lop_tc")
                                ' Only the dropped-on row's ID_lop_tc is passed to TinhTongTiet,
                                ' even when other ticked rows belong to other classes.
                                TinhTongTiet(ID_lop_tc)
                            ElseIf strInterface = "Den_tuan" Or strInterface = "Den_nam" Then
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "Den_tuan", Tuan_thu)
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "Den_nam", rowSource("Nam"))
                                Me.grvDanhSachLopSuKien.SetRowCellValue(rowHandle, "Den_ngay", rowSource("Den_ngay"))
                                For idx As Integer = 0 To dvTKB.Count - 1
                                    If CBool(dvTKB(idx)("Chon")) Then
                                        dvTKB(idx)("Den_tuan") = Tuan_thu
                                        dvTKB(idx)("Den_nam") = rowSource("Nam")
                                        dvTKB(idx)("Den_ngay") = rowSource("Den_ngay")
                                    End If
                                Next
                                Dim ID_lop_tc As Integer = Me.grvDanhSachLopSuKien.GetRowCellValue(rowHandle, "ID_lop_tc")
                                TinhTongTiet(ID_lop_tc)
                            Else
                                Thongbao("Bạn kéo sai cột", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If

                        End If


                    End If
                ' Drops on the teacher, room or week grids are accepted by DragOver but ignored
                ' here.
                Case Else

            End Select

        End If
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
#End Region
End Class
