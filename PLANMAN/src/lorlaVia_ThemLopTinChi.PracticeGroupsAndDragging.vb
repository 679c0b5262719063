' Keeps the rows of the section grid consistent while the user edits them, splits a section into
' practice groups, moves student classes between the assigned and unassigned scope grids, and
' starts row drags from four grids. Every edit copies the grid's DataView to a new DataTable,
' changes that copy and binds it back as the grid's DataSource, so edits stay in the bound table.
' A practice group is a set of rows whose ID_lop_lt holds the parent section's ID_lop_tc and whose
' isThuc_hanh is True; sections have ID_lop_lt null or zero. The drag handlers share the
' downHitInfo field: MouseDown sets it and MouseMove consumes it.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESSConnect

Partial Public Class lorlaVia_ThemLopTinChi
    Inherits System.Windows.Forms.Form

    Private Sub grvDanhSachLopSuKien_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDanhSachLopSuKien.CellValueChanged
        Try
            ' Every branch below requires mLoad to be True.
            If mLoad And e.Column.FieldName = "Ten_lop_hp" Then
                ' Renaming copies the new name to every row of the focused section; if the course
                ' has more than one section in the list, the user may rename them all with a
                ' running suffix.
                Dim newName = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Ten_lop_hp"), String)
                Dim svTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
                ' The distinct (ID_lop_tc, ID_mon, ID_lop_lt) rows give one row per section or
                ' group. Groups are left out below, so rowsMon.Length counts the sections of this
                ' course, including the one being renamed.
                Dim monTable = svTable.DefaultView.ToTable(True, "ID_lop_tc", "ID_mon", "ID_lop_lt")
                ' The section and course IDs come from the focused row, not from e.RowHandle.
                Dim Lop_tcID = CType(grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc"), Integer)
                Dim ID_mon = CType(grvDanhSachLopSuKien.GetFocusedDataRow("ID_mon"), Integer)
                For i = 0 To svTable.Rows.Count - 1
                    If svTable.Rows(i)("ID_lop_tc") = Lop_tcID Then
                        svTable.Rows(i)("Ten_lop_hp") = newName
                    End If
                Next
                ' ISNULL(ID_lop_lt, 0) = 0 keeps sections only; for example, three sections of the
                ' course plus two groups give Length 3.
                Dim rowsMon = monTable.Select("ID_mon = " & ID_mon & " AND ISNULL(ID_lop_lt, 0) = 0")
                If rowsMon.Length > 1 Then
                    If MessageBox.Show(String.Format("Bạn đang đổi tên lớp hp. Gợi ý bạn, có {0} lớp môn học này trong đợt, bạn có muốn đổi tên luôn không ?", rowsMon.Length), "Giợi ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Each section gets newName plus its 1-based position in monTable, so
                        ' entering "Toán" with three sections gives "Toán 1", "Toán 2" and "Toán
                        ' 3", overwriting the plain name set above. Groups keep their old names,
                        ' since only rows whose ID_lop_tc matches are changed.
                        For i = 0 To rowsMon.Length - 1
                            Lop_tcID = rowsMon(i)("ID_lop_tc")
                            For j = 0 To svTable.Rows.Count - 1
                                If svTable.Rows(j)("ID_lop_tc") = Lop_tcID Then
                                    svTable.Rows(j)("Ten_lop_hp") = newName & " " & i + 1
                                End If
                            Next
                        Next
                    End If
                End If
                Me.grcDanhSachLopSuKien.DataSource = svTable
            End If
            ' The edited row's credit and hour values are pushed to the whole section family. If
            ' the edited row is a group, its parent ID from ID_lop_lt is used instead, so editing
            ' a group also updates the parent and all sibling groups.
            If mLoad And (e.Column.FieldName = "So_tin_chi" Or e.Column.FieldName = "Ly_thuyet" Or e.Column.FieldName = "Thuc_hanh") Then
                Dim So_tin_chi = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_tin_chi"), Double)
                Dim Ly_thuyet = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Ly_thuyet"), Double)
                Dim Thuc_hanh = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Thuc_hanh"), Double)
                Dim Lop_Tc_ID = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_tc"), Integer)
                Dim Lop_LT_ID = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_lt"), Integer)
                If Lop_LT_ID > 0 Then
                    Lop_Tc_ID = Lop_LT_ID
                End If
                Dim svTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
                For Each item As DataRow In svTable.Rows
                    ' Matches the section's own rows by ID_lop_tc and every group row pointing to
                    ' it by ID_lop_lt.
                    If (item("ID_lop_tc") = Lop_Tc_ID Or item("ID_lop_lt") = Lop_Tc_ID) Then
                        item("So_tin_chi") = So_tin_chi
                        item("Ly_thuyet") = Ly_thuyet
                        item("Thuc_hanh") = Thuc_hanh
                        ' Total periods are recomputed; for example, Ly_thuyet 30 and Thuc_hanh 15
                        ' give Tong_tiet 45.
                        item("Tong_tiet") = Ly_thuyet + Thuc_hanh
                    End If
                Next
                Me.grcDanhSachLopSuKien.DataSource = svTable
            End If
            ' The edited section's rows and every row ticked in Chon receive the same min and max,
            ' so ticking rows lets one edit set limits on many sections. Groups of the section are
            ' not included unless ticked, since they have their own ID_lop_tc.
            If mLoad And (e.Column.FieldName = "So_sv_min" Or e.Column.FieldName = "So_sv_max") Then
                Dim valueMin = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_sv_min"), Double)
                Dim valueMax = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "So_sv_max"), Double)
                Dim Lop_Tc_ID = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_tc"), Integer)
                Dim svTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
                For Each item As DataRow In svTable.Rows
                    If (item("ID_lop_tc") = Lop_Tc_ID Or item("Chon") = True) Then
                        item("So_sv_min") = valueMin
                        item("So_sv_max") = valueMax
                    End If
                Next
                Me.grcDanhSachLopSuKien.DataSource = svTable
            End If

            If mLoad And (e.Column.FieldName = "So_tiet") Then
                ' The period total is left to TinhTongTiet, which receives the edited row's
                ' ID_lop_tc.
                Dim Lop_Tc_ID = CType(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "ID_lop_tc"), Integer)
                TinhTongTiet(Lop_Tc_ID)
            End If
        Catch ex As Exception
            ' Any error, such as a failed cast from a null cell, is shown as a message, and the
            ' handler ends without rebinding.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Splits the focused section into practice groups, or trims its groups to the number entered.
    ''' A row that is already a group cannot be split.
    ''' </summary>
    Private Sub btnThemLopThucHanh_Click(sender As Object, e As EventArgs) Handles btnThemLopThucHanh.Click
        Try
            Dim isTH = CType(grvDanhSachLopSuKien.GetFocusedDataRow("isThuc_hanh"), Boolean)
            If isTH Then
                Thongbao("Lớp này đã là lớp thực hành, không thể chia tiếp tục", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' InputBox returns a String with default "2"; the comparisons with counts below rely
            ' on implicit numeric conversion of that string.
            Dim soNhom = InputBox("Nhập số nhóm", "Nhập", 2)
            If Not IsNumeric(soNhom) Then
                Thongbao("Số nhóm phải là kiểu số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim svTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            ' dsLopTH holds every distinct ID_lop_tc in the list and is used only to find the
            ' starting point for new IDs.
            Dim dsLopTH = svTable.DefaultView.ToTable(True, "ID_lop_tc")
            Dim Lop_tcID = CType(grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc"), Integer)
            Dim dsLopTC As DataTable
            dsLopTC = svTable.DefaultView.ToTable(True, "ID_lop_tc", "ID_lop_lt", "ID_mon", "STT_lop")
            ' rowsLT holds the existing groups of the focused section, one row per group.
            Dim rowsLT = dsLopTC.Select("ID_lop_lt = " & Lop_tcID)
            If soNhom = rowsLT.Length Then
                Thongbao("Lớp này đã chia đủ số lượng nhóm, bạn hãy kiểm tra lại trên lưới", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            ElseIf soNhom < rowsLT.Length Then
                If MessageBox.Show(String.Format("Lớp này đã chia {0} nhóm. Bạn có muốn xóa số nhóm thừa không?", rowsLT.Length), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim sonhomThua As Integer = rowsLT.Length - soNhom
                    Dim i As Integer = 0
                    For n As Integer = (rowsLT.Length - 1) To 0 Step -1
                        If (i = sonhomThua) Then Exit For
                        Dim Lop_tc As Integer = rowsLT(n)("ID_lop_tc")
                        For m As Integer = svTable.Rows.Count - 1 To 0 Step -1
                            If svTable.Rows(m)("ID_lop_tc") = Lop_tc Then
                                svTable.Rows.RemoveAt(m)
                            End If
                        Next
                        i += 1
                    Next
                End If
            ElseIf soNhom > rowsLT.Length Then
                If MessageBox.Show(String.Format("Xác nhận, chia lớp này thành {0} nhóm thực hành", soNhom), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Group numbers continue after the value getMaxFilter returns for STT_lop over
                    ' the existing groups, or after 0 when there are none. New IDs continue after
                    ' the value it returns for ID_lop_tc over the whole list.
                    Dim soNhomThem As Integer = soNhom - rowsLT.Length
                    Dim soNhom_i As Integer = rowsLT.Length
                    If rowsLT.Length > 0 Then
                        soNhom_i = getMaxFilter(rowsLT, "STT_lop")
                    End If
                    Lop_tcID = getMaxFilter(dsLopTH, "ID_lop_tc")
                    For i As Integer = 0 To soNhomThem - 1
                        soNhom_i += 1
                        Lop_tcID += 1
                        ' Each new group copies all rows of the focused section and then
                        ' overwrites the group fields. For example, section "Hóa" with no groups
                        ' and input 2 gets "Hóa N1" and "Hóa N2", with STT_lop 1 and 2.
                        Dim rowsChon = svTable.Select("ID_lop_tc = " & grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc"))
                        For j As Integer = 0 To rowsChon.Length - 1
                            Dim newRow = svTable.NewRow
                            newRow.ItemArray = rowsChon(j).ItemArray
                            newRow("ID_lop_lt") = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
                            newRow("STT_lop") = soNhom_i
                            newRow("ID_lop_tc") = Lop_tcID
                            newRow("isThuc_hanh") = True
                            newRow("Ten_lop_hp") = grvDanhSachLopSuKien.GetFocusedDataRow("Ten_lop_hp") & " N" & soNhom_i
                            svTable.Rows.Add(newRow)
                        Next
                    Next
                End If
            End If
            ' Sorting by ID_lop_tc and then ID before binding a sorted copy keeps each section's
            ' and group's rows together. This step also runs when the user declines a
            ' confirmation, which rebinds an unchanged sorted copy.
            svTable.DefaultView.Sort = "ID_lop_tc,ID"
            Me.grcDanhSachLopSuKien.DataSource = svTable.DefaultView.ToTable
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only while the scope tab is selected. It reloads grcDaoTao with the classes listed in
    ''' the focused row's ID_lops, and grcDaoTaoChuaChon with the other classes that match the
    ''' filters.
    ''' </summary>
    Private Sub grvDanhSachLopSuKien_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvDanhSachLopSuKien.FocusedRowChanged
        Try
            If CType(tabThongTin.SelectedPage, Control).Name = "tab_phamvi" Then
                If IsNothing(grvDanhSachLopSuKien.DataSource) Then Exit Sub
                Dim mID_lops As String = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lops").ToString
                ' ID_lops is spliced into IN (...) clauses, so a value containing anything but
                ' digits, commas and whitespace is dropped and treated as no classes.
                If Not System.Text.RegularExpressions.Regex.IsMatch(mID_lops, "^[0-9,\s]*$") Then
                    mID_lops = ""
                End If
                Dim sandDaoTao As String = ""
                Dim sandDaoTaoChuaChon As String = ""
                sandDaoTaoChuaChon = "SELECT ID_lop,Ten_lop, b.Chuyen_nganh FROM STU_Lop a JOIN dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh WHERE 1 = 1 "
                ' Each lookup filter is added only when its value is numeric, so an empty lookup
                ' does not narrow the list.
                If IsNumeric(luID_he.EditValue) Then
                    sandDaoTaoChuaChon += " AND a.ID_he = " & luID_he.EditValue
                End If
                If IsNumeric(luID_khoa.EditValue) Then
                    sandDaoTaoChuaChon += " AND a.ID_khoa = " & luID_khoa.EditValue
                End If
                If IsNumeric(luKhoa_hoc.EditValue) Then
                    sandDaoTaoChuaChon += " AND a.Khoa_hoc = " & luKhoa_hoc.EditValue
                End If
                If IsNumeric(luID_chuyen_nganh.EditValue) Then
                    sandDaoTaoChuaChon += " AND a.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
                End If

                If mID_lops <> "" And mID_lops <> "0" Then
                    sandDaoTao = "SELECT ID_lop, Ten_lop, b.Chuyen_nganh FROM STU_Lop a JOIN dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh WHERE a.ID_lop IN (" & mID_lops & ") "
                    sandDaoTaoChuaChon += " AND a.ID_lop NOT IN (" & mID_lops & ") ORDER BY a.ID_chuyen_nganh, Khoa_hoc"
                Else
                    ' WHERE 1=0 returns an empty table with the same columns, so the assigned grid
                    ' still binds and can receive rows from the Chon button.
                    sandDaoTao = "SELECT ID_lop, Ten_lop, b.Chuyen_nganh FROM STU_Lop a JOIN dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh WHERE 1=0 "
                    sandDaoTaoChuaChon &= " ORDER BY a.ID_chuyen_nganh, Khoa_hoc"
                End If
                ' Both queries go through Connect.SelectTable with the five-minute cache expiry
                ' option.
                Dim dsDaoTao = Connect.SelectTable(sandDaoTao, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Me.grcDaoTao.DataSource = dsDaoTao
                Dim dsDaoTaoChuaChon = Connect.SelectTable(sandDaoTaoChuaChon, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Me.grcDaoTaoChuaChon.DataSource = dsDaoTaoChuaChon
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the focused class of the assigned grid to the unassigned table. It then rebuilds
    ''' ID_lops from the classes left in the assigned table via GetTableList and writes the result
    ''' to every row of the focused section.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_BoChon_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit_BoChon.Click
        Try
            Dim gridIndex = Me.grvDanhSachLopSuKien.FocusedRowHandle
            If gridIndex < 0 Then Exit Sub
            Dim Lop_tc_ID As Integer = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
            Dim Lop_ID As Integer = grvDaoTao.GetFocusedDataRow("ID_lop")
            Dim dsDaoTao = CType(Me.grvDaoTao.DataSource, DataView).ToTable()
            Dim dsDaoTaoChuaChon = CType(Me.grvDaoTaoChuaChon.DataSource, DataView).ToTable()
            ' Loops backwards so RemoveAt does not skip a row; every copy of that ID_lop is moved.
            For i As Integer = dsDaoTao.Rows.Count - 1 To 0 Step -1
                If dsDaoTao.Rows(i)("ID_lop") = Lop_ID Then
                    Dim newRow = dsDaoTaoChuaChon.NewRow
                    newRow.ItemArray = dsDaoTao.Rows(i).ItemArray
                    dsDaoTaoChuaChon.Rows.Add(newRow)
                    dsDaoTao.Rows.RemoveAt(i)
                End If
            Next
            ' ID_lops is written only to rows whose ID_lop_tc matches the section, so its groups
            ' keep their own lists.
            Dim listLops As String = GetTableList(dsDaoTao, "ID_lop")
            Dim dsDanhSachLopSuKien = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable()
            For Each rowSource As DataRow In dsDanhSachLopSuKien.Rows
                If rowSource("ID_lop_tc") = Lop_tc_ID Then
                    rowSource("ID_lops") = listLops
                End If
            Next
            Dim rowView = Me.grvDanhSachLopSuKien.FocusedRowHandle
            Me.grcDanhSachLopSuKien.DataSource = dsDanhSachLopSuKien
            ' The row handle saved before rebinding is focused again.
            grvDanhSachLopSuKien.FocusedRowHandle = gridIndex
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the remove button: moves the focused unassigned class into the assigned table and
    ''' rewrites ID_lops on the focused section's rows in the same way.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_Chon_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit_Chon.Click
        Try
            Dim gridIndex = Me.grvDanhSachLopSuKien.FocusedRowHandle
            If gridIndex < 0 Then Exit Sub
            Dim Lop_tc_ID As Integer = grvDanhSachLopSuKien.GetFocusedDataRow("ID_lop_tc")
            Dim Lop_ID As Integer = grvDaoTaoChuaChon.GetFocusedDataRow("ID_lop")
            Dim dsDaoTao = CType(Me.grvDaoTao.DataSource, DataView).ToTable()
            Dim dsDaoTaoChuaChon = CType(Me.grvDaoTaoChuaChon.DataSource, DataView).ToTable()
            For i As Integer = dsDaoTaoChuaChon.Rows.Count - 1 To 0 Step -1
                If dsDaoTaoChuaChon.Rows(i)("ID_lop") = Lop_ID Then
                    Dim newRow = dsDaoTao.NewRow
                    newRow.ItemArray = dsDaoTaoChuaChon.Rows(i).ItemArray
                    dsDaoTao.Rows.Add(newRow)
                    dsDaoTaoChuaChon.Rows.RemoveAt(i)
                End If
            Next
            Dim listLops As String = GetTableList(dsDaoTao, "ID_lop")
            Dim dsDanhSachLopSuKien = CType(Me.grvDanhSachLopSuKien.DataSource, DataView).ToTable()
            For Each rowSource As DataRow In dsDanhSachLopSuKien.Rows
                If rowSource("ID_lop_tc") = Lop_tc_ID Then
                    rowSource("ID_lops") = listLops
                End If
            Next
            grcDanhSachLopSuKien.DataSource = dsDanhSachLopSuKien
            grvDanhSachLopSuKien.FocusedRowHandle = gridIndex
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Shared by four grids, so a drag can start only from a plain left press on a data row. Every
    ''' press first clears downHitInfo, so an earlier press cannot start a later drag.
    ''' </summary>
    Private Sub grv_MouseDown(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseDown, grvPhongHoc.MouseDown, grvDanhSachLopSuKien.MouseDown, grvKeHoachTuan.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' A press with any modifier key held never starts a drag.
        If Control.ModifierKeys <> Keys.None Then Return
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then downHitInfo = hitInfo

    End Sub
    ''' <summary>
    ''' The drag starts only once the pointer leaves a DragSize rectangle centred on the press
    ''' point, so small movement during a click does not drag.
    ''' </summary>
    Private Sub grv_MouseMove(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseMove, grvPhongHoc.MouseMove, grvDanhSachLopSuKien.MouseMove, grvKeHoachTuan.MouseMove

        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso Not downHitInfo Is Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' For example, with a 4x4 DragSize and a press at (100, 50), the rectangle spans 98 to
            ' 102 horizontally and 48 to 52 vertically.
            Dim dragRect As New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' The dragged payload is the DataRow itself, which grc_DragOver checks for.
                ' Clearing downHitInfo means one press starts at most one drag, and marking the
                ' event handled keeps the grid from processing this move.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any of the four grids accepts a Move only when the dragged data is a DataRow; any other data
    ''' gets the no-drop effect.
    ''' </summary>
    Private Sub grc_DragOver(sender As Object, e As DragEventArgs) Handles grcGiaoVien.DragOver, grcPhongHoc.DragOver, grcDanhSachLopSuKien.DragOver, grcKeHoachTuan.DragOver
        If (e.Data.GetDataPresent(GetType(DataRow))) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
End Class
