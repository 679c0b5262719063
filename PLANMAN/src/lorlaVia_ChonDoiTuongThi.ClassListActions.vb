' Lets the user move credit classes between two grids for the exam batch mID_dot_thi:
' grvDanhSachChon holds candidate classes and grvDanhSach holds classes already in the batch.
' Adding inserts a TCT_DotThi_Mon row and writes a SaveLog entry. Single adds copy the new row
' straight into grvDanhSach, while bulk adds and deletes rebuild both grids through LoadChon and
' LoadDaChon. Popup-menu items tick or untick the "Chon" column by matching ID_lop_tc against a
' helper table. The batch actions work only on ticked rows, and the two Load actions fill a column
' by calling a database function for each class.
Imports ESSConnect
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Partial Public Class lorlaVia_ChonDoiTuongThi
    Inherits System.Windows.Forms.Form

    Private Sub btnThem_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            Dim ID_dot_thi_mon As Integer = CInt(Connect.SelectTable(" INSERT INTO " & _
                                                           "TCT_DotThi_Mon(ID_dot_thi, ID_mon, ID_lop_tc, Khoa_hocs, So_tin_chi) " &
                                                            "VALUES (" & mID_dot_thi & ", " & _
                                                             grvDanhSachChon.GetFocusedDataRow("ID_mon") & ", " & _
                                                             grvDanhSachChon.GetFocusedDataRow("ID_lop_tc") & ",'" & _
                                                             Replace(grvDanhSachChon.GetFocusedDataRow("Khoa_hocs").ToString(), "'", "''") & "'," & _
                                                             grvDanhSachChon.GetFocusedDataRow("So_tin_chi") & ") " & _
                                                             " SELECT @@IDENTITY", False, CType(300, CacheConnect.CacheExpiryTime)).Rows(0)(0)) '300 đối với việc tìm kiếm > 5p chạy lại
            ' The log entry is written only after the insert has returned an ID.
            SaveLog(701037, LoaiSuKien.Them, gobjUser.FullName & " thêm môn " & grvDanhSachChon.GetFocusedDataRow("Ten_mon") & " vào đợt")
            ' Detaches grvDanhSach_FocusedRowChanged so it does not run while AddNewRow moves
            ' focus to a new row that is still being filled in cell by cell.
            RemoveHandler grvDanhSach.FocusedRowChanged, AddressOf grvDanhSach_FocusedRowChanged
            grvDanhSach.AddNewRow()
            ' Until it is committed, the row created by AddNewRow is addressed through
            ' GridControl.NewItemRowHandle, not a normal row handle. Every cell below is set
            ' through that handle.
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_dot_thi_mon"), ID_dot_thi_mon)

            ' These columns are copied from the focused candidate row, so both grids must expose
            ' columns with these names.
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_dot_thi"), grvDanhSachChon.GetFocusedDataRow("ID_dot_thi"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Si_so"), grvDanhSachChon.GetFocusedDataRow("Si_so"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ten_lop_hp"), grvDanhSachChon.GetFocusedDataRow("Ten_lop_hp"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_lop_tc"), grvDanhSachChon.GetFocusedDataRow("ID_lop_tc"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_mon_tc"), grvDanhSachChon.GetFocusedDataRow("ID_mon_tc"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_mon"), grvDanhSachChon.GetFocusedDataRow("ID_mon"))

            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ky_hieu"), grvDanhSachChon.GetFocusedDataRow("Ky_hieu"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ten_mon"), grvDanhSachChon.GetFocusedDataRow("Ten_mon"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Dot"), grvDanhSachChon.GetFocusedDataRow("Dot"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ngay_ket_thuc"), grvDanhSachChon.GetFocusedDataRow("Ngay_ket_thuc"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Khoa_hocs"), grvDanhSachChon.GetFocusedDataRow("Khoa_hocs"))

            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("So_tin_chi"), grvDanhSachChon.GetFocusedDataRow("So_tin_chi"))
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ky_hieu_lop_tc"), grvDanhSachChon.GetFocusedDataRow("Ky_hieu_lop_tc"))
            ' The added row starts unticked, so a later bulk delete or load action will not pick
            ' it up straight away.
            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Chon"), 0)


            ' Removes the selected rows from the candidate grid's data only. The database row was
            ' already created above.
            grvDanhSachChon.DeleteSelectedRows()
            ' Reattaches the focus handler once the new row is fully populated.
            AddHandler grvDanhSach.FocusedRowChanged, AddressOf grvDanhSach_FocusedRowChanged
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows PopupMenu2 on a right-click, but only over a committed data row. A new row or no
    ''' focused row exits early. Negative handles, such as group rows, only hide the menu. Any
    ''' exception is ignored.
    ''' </summary>
    Private Sub grvDanhSach_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseUp
        Try
            If e.Button <> MouseButtons.Right Then Exit Sub
            Dim hi = grvDanhSach.FocusedRowHandle
            Dim FocusedRow = DirectCast(grvDanhSach.GetFocusedRow, DataRowView)
            If (FocusedRow Is Nothing) OrElse FocusedRow.IsNew Then Exit Sub
            If hi >= 0 Then
                PopupMenu2.ShowPopup(BarManager1, New System.Drawing.Point(MousePosition.X, MousePosition.Y))
            Else
                PopupMenu2.HidePopup()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the handler above for the candidate grid, using PopupMenu1.
    ''' </summary>
    Private Sub grvDanhSachChon_MouseUp_1(sender As Object, e As MouseEventArgs) Handles grvDanhSachChon.MouseUp
        Try
            If e.Button <> MouseButtons.Right Then Exit Sub
            Dim hi = grvDanhSachChon.FocusedRowHandle
            Dim FocusedRow = DirectCast(grvDanhSachChon.GetFocusedRow, DataRowView)
            If (FocusedRow Is Nothing) OrElse FocusedRow.IsNew Then Exit Sub
            If hi >= 0 Then
                PopupMenu1.ShowPopup(BarManager1, New System.Drawing.Point(MousePosition.X, MousePosition.Y))
            Else
                PopupMenu1.HidePopup()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Inserts every ticked candidate row in turn, using the same SQL and log call as the single
    ''' add. It then reloads both grids from the database instead of moving rows by hand.
    ''' </summary>
    Private Sub btnThemNhieu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThemNhieu.ItemClick
        Try
            Dim dv As DataView = grvDanhSachChon.DataSource
            ' Walks the view from the last row to the first. "Chon" must hold a
            ' Boolean-convertible value, because it is used directly as the If condition.
            For i = dv.Count - 1 To 0 Step -1
                If dv(i)("Chon") Then
                    Dim ID_dot_thi_mon As Integer = CInt(Connect.SelectTable(" INSERT INTO " & _
                                                           "TCT_DotThi_Mon(ID_dot_thi, ID_mon, ID_lop_tc, Khoa_hocs, So_tin_chi) " &
                                                            "VALUES (" & mID_dot_thi & ", " & _
                                                             dv(i)("ID_mon") & ", " & _
                                                             dv(i)("ID_lop_tc") & ",'" & _
                                                             Replace(dv(i)("Khoa_hocs").ToString(), "'", "''") & "'," & _
                                                             dv(i)("So_tin_chi") & ") " & _
                                                             " SELECT @@IDENTITY", False, CType(300, CacheConnect.CacheExpiryTime)).Rows(0)(0)) '300 đối với việc tìm kiếm > 5p chạy lại
                    SaveLog(701037, LoaiSuKien.Them, gobjUser.FullName & " thêm môn " & dv(i)("Ten_mon") & " vào đợt")
                End If
            Next

            ' When an insert fails part-way, the rows already inserted stay in the database. The
            ' Catch still reloads both grids, so they show what was actually saved.
            LoadChon()
            LoadDaChon()
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
            LoadChon()
            LoadDaChon()
        End Try
    End Sub

    ''' <summary>
    ''' Ticks every row in the candidate view whose ID_lop_tc also appears in the table from
    ''' GetFilteredGirdView. For example, if that table holds classes 12 and 15, each row for class
    ''' 12 or 15 gets Chon = True. Rows that share a class are all ticked, and errors are ignored
    ''' silently.
    ''' </summary>
    Private Sub btnChonDanhSachChon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChonDanhSachChon.ItemClick
        Try
            Dim dv As DataView = grvDanhSachChon.DataSource
            Dim dvDaChon As DataTable = GetFilteredGirdView(grvDanhSachChon).ToTable
            Dim dkTimKiem As String
            For i = 0 To dv.Count - 1
                ' The filter text is built from the raw ID, as in "ID_lop_tc = 12", and passed to
                ' DataTable.Select.
                dkTimKiem = "ID_lop_tc = " & dv(i)("ID_lop_tc")
                Dim Lop_TC_chon() As DataRow = dvDaChon.Select(dkTimKiem)
                If Lop_TC_chon.Length > 0 Then
                    dv(i)("Chon") = True
                End If
            Next


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same ticking on the chosen-classes grid, using its own helper table.
    ''' </summary>
    Private Sub btnChonDanhSach_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChonDanhSach.ItemClick
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            Dim dvDaChon As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            Dim dkTimKiem As String
            For i = 0 To dv.Count - 1
                dkTimKiem = "ID_lop_tc = " & dv(i)("ID_lop_tc")
                Dim Lop_TC_chon() As DataRow = dvDaChon.Select(dkTimKiem)
                If Lop_TC_chon.Length > 0 Then
                    dv(i)("Chon") = True
                End If
            Next


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes every ticked row from the batch in two passes. The first pass aborts before anything
    ''' is asked or deleted if any ticked row has isLock set. The second pass runs only after one
    ''' Yes/No confirmation that covers all ticked rows.
    ''' </summary>
    Private Sub btnXoaNhieu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaNhieu.ItemClick
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            For i = dv.Count - 1 To 0 Step -1
                If dv(i)("Chon") Then
                    ' A single locked row among the ticked ones blocks the whole delete.
                    If dv(i)("isLock") Then
                        Thongbao("Môn này đã khóa, không thể xóa nữa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    Else

                    End If
                End If
            Next
            ' Answering No exits with nothing deleted and no log written.
            If MessageBox.Show("Xác nhận xóa lớp này ?", "Xác nhận thao tác", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            Else
                Exit Sub
            End If

            For i = dv.Count - 1 To 0 Step -1
                If dv(i)("Chon") Then
                    ' Each row has its own Try, so a failure on one row shows its message and the
                    ' loop moves on to the next ticked row.
                    Try
                        ' The log entry is written before the DELETE statements, so it exists even
                        ' if those statements then fail.
                        SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName & " xóa môn " & dv(i)("Ten_mon") & " khỏi đợt")
                        Connect.Execute("DELETE TCT_DotThi_Mon WHERE ID_dot_thi_mon = " & dv(i)("ID_dot_thi_mon"))
                        '----Xóa các thông tin liên quan đến môn
                        Connect.Execute(String.Format("DELETE TCT_DotThi_Phong WHERE ID_dot_thi = {0} AND ID_mons = {1}" & vbNewLine &
                                                          "DELETE TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = {0} AND ID_mons = {1}",
                                                          dv(i)("ID_dot_thi"), dv(i)("ID_mon")))

                    Catch ex As Exception
                        Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                End If
            Next
            ' Both grids are rebuilt from the database after the loop, including when some deletes
            ' failed.
            LoadDaChon()
            LoadChon()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unticks, in the chosen-classes grid, every row whose ID_lop_tc appears in the table from
    ''' GetFilteredGirdView. It is the reverse of the ticking action above, and errors are ignored.
    ''' </summary>
    Private Sub btnBoChonDanhSach_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBoChonDanhSach.ItemClick
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            Dim dvDaChon As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            Dim dkTimKiem As String
            For i = 0 To dv.Count - 1
                dkTimKiem = "ID_lop_tc = " & dv(i)("ID_lop_tc")
                Dim Lop_TC_chon() As DataRow = dvDaChon.Select(dkTimKiem)
                If Lop_TC_chon.Length > 0 Then
                    dv(i)("Chon") = False
                End If
            Next


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unticks candidate rows in the same way, matching by ID_lop_tc against that grid's helper
    ''' table.
    ''' </summary>
    Private Sub btnBoChonNhieu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBoChonNhieu.ItemClick
        Try
            Dim dv As DataView = grvDanhSachChon.DataSource
            Dim dvDaChon As DataTable = GetFilteredGirdView(grvDanhSachChon).ToTable
            Dim dkTimKiem As String
            For i = 0 To dv.Count - 1
                dkTimKiem = "ID_lop_tc = " & dv(i)("ID_lop_tc")
                Dim Lop_TC_chon() As DataRow = dvDaChon.Select(dkTimKiem)
                If Lop_TC_chon.Length > 0 Then
                    dv(i)("Chon") = False
                End If
            Next


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Fills Ngay_ket_thuc for the candidate rows whose ID_lop_tc is in the table from
    ''' GetChonGirdView. The value comes from dbo.getNgayKetThucLopTinChi, one query per matching
    ''' row. Only the grid's data is changed, and nothing is written back to the database here.
    ''' </summary>
    Private Sub btnLoadNgayKetThuc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadNgayKetThuc.ItemClick
        Try
            Try
                Dim dv As DataView = grvDanhSachChon.DataSource
                ' If this table is empty, the user is told no class is ticked and the method exits
                ' before the wait form opens.
                Dim dvDaChon As DataTable = GetChonGirdView(grvDanhSachChon)

                If dvDaChon.Rows.Count = 0 Then
                    Windows.Forms.MessageBox.Show("Bạn chưa tích chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' The outer Finally closes this wait form on every exit path, including the early
                ' exit and the caught exceptions.
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim dkTimKiem As String
                For i = 0 To dv.Count - 1
                    ' Progress counts every row in the view, not only the matching ones. On the
                    ' third of 40 rows it reads "Tiến độ: 3 / 40".
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & dv.Count)

                    dkTimKiem = "ID_lop_tc = " & dv(i)("ID_lop_tc")
                    Dim Lop_TC_chon() As DataRow = dvDaChon.Select(dkTimKiem)
                    If Lop_TC_chon.Length > 0 Then
                        ' Takes the first cell of the function's result. An exception here stops
                        ' the loop, and rows already updated keep their new dates.
                        dv(i)("Ngay_ket_thuc") = Connect.SelectTable("SELECT dbo.getNgayKetThucLopTinChi(" & dv(i)("ID_lop_tc") & ")", False, CType(300, CacheConnect.CacheExpiryTime)).Rows(0)(0)
                    End If
                Next


            Catch ex As Exception
                Windows.Forms.MessageBox.Show(ex.Message)
            End Try
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same per-row lookup as the date loader, on the candidate grid. It calls
    ''' dbo.getTenLopHanhChinhByLopTinChi, one query per matching class, and it also changes only
    ''' the grid's data.
    ''' </summary>
    Private Sub btnLoadPhamViLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadPhamViLop.ItemClick
        Try
            Try
                Dim dv As DataView = grvDanhSachChon.DataSource
                Dim dvDaChon As DataTable = GetChonGirdView(grvDanhSachChon)

                ' With no ticked rows, the method exits before any query runs.
                If dvDaChon.Rows.Count = 0 Then
                    Windows.Forms.MessageBox.Show("Bạn chưa tích chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim dkTimKiem As String
                For i = 0 To dv.Count - 1
                    ' The progress text again uses the full view count, not the number of ticked
                    ' rows.
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & dv.Count)

                    dkTimKiem = "ID_lop_tc = " & dv(i)("ID_lop_tc")
                    Dim Lop_TC_chon() As DataRow = dvDaChon.Select(dkTimKiem)
                    If Lop_TC_chon.Length > 0 Then
                        ' The administrative class name for this credit class is written into the
                        ' Pham_vi column of the row.
                        dv(i)("Pham_vi") = Connect.SelectTable("SELECT dbo.getTenLopHanhChinhByLopTinChi(" & dv(i)("ID_lop_tc") & ")", False, CType(300, CacheConnect.CacheExpiryTime)).Rows(0)(0)
                    End If
                Next


            Catch ex As Exception
                Windows.Forms.MessageBox.Show(ex.Message)
            End Try
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the end-date loading on the chosen-classes grid. It uses the table GetChonGirdView
    ''' returns for that grid and updates Ngay_ket_thuc only in memory.
    ''' </summary>
    Private Sub btnLoadNgayKetThuc__ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLoadNgayKetThuc_.ItemClick
        Try
            Try
                Dim dv As DataView = grvDanhSach.DataSource
                Dim dvDaChon As DataTable = GetChonGirdView(grvDanhSach)

                ' Exits before opening the wait form when that table has no rows.
                If dvDaChon.Rows.Count = 0 Then
                    Windows.Forms.MessageBox.Show("Bạn chưa tích chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim dkTimKiem As String
                For i = 0 To dv.Count - 1
                    ' Shows the current position out of all rows in the view.
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & dv.Count)

                    dkTimKiem = "ID_lop_tc = " & dv(i)("ID_lop_tc")
                    Dim Lop_TC_chon() As DataRow = dvDaChon.Select(dkTimKiem)
                    If Lop_TC_chon.Length > 0 Then
                        ' A failed lookup ends the loop and leaves earlier rows updated. The
                        ' message is shown before the wait form is closed in Finally.
                        dv(i)("Ngay_ket_thuc") = Connect.SelectTable("SELECT dbo.getNgayKetThucLopTinChi(" & dv(i)("ID_lop_tc") & ")", False, CType(300, CacheConnect.CacheExpiryTime)).Rows(0)(0)
                    End If
                Next


            Catch ex As Exception
                Windows.Forms.MessageBox.Show(ex.Message)
            End Try
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub


End Class
