' Colours rows of the plan-detail grid and runs the grid's right-click and button actions that
' split, delete or add plan subjects. Each highlight button copies the grid's current view, drops
' the rows that fail its test, and keeps the copy in a form field with a flag set to True. The
' RowStyle handler reads those copies and flags each time a row is painted. The split actions call
' a stored procedure first and then copy detail rows under the new ID it returns. The split,
' delete and choose actions can rebuild mkhMonCT and call HienThiKeHoach to reload the plan from
' the database.
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Imports ESS.Bussines

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Keeps only the grid rows whose subject and class have a credit class in dtLop_tin_chi. When
    ''' dtLop_tin_chi is Nothing, no filtering happens and the full copy is stored. RowStyle then
    ''' colours every row.
    ''' </summary>
    Private Sub btnBoiMauCacMonDaTaoLopTinChi_Click(sender As Object, e As EventArgs) Handles btnBoiMauCacMonDaTaoLopTinChi.Click
        Try
            ' ToTable returns a new table, so removing rows from it leaves the grid's own data
            ' unchanged. If the grid source is not a DataView, the cast throws and the Catch ends
            ' the action silently.
            Dim tbl As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            If Not IsNothing(dtLop_tin_chi) Then

                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                ' The loop walks backwards so a removal does not shift rows not yet visited. With
                ' 3 rows it removes index 2 before it tests index 1, and index 0 keeps its place.
                For i As Integer = tbl.Rows.Count - 1 To 0 Step -1
                    ' A row is kept when ID_mon is equal and ID_lops contains the class ID as a
                    ' whole comma-separated item. For example, ID_lop 12 matches ID_lops "5,12".
                    Dim rows() = dtLop_tin_chi.Select("ID_mon=" & tbl.Rows(i)("ID_mon") & " AND (',' + ID_lops + ',') Like '%," & tbl.Rows(i)("ID_lop") & ",%'")

                    If rows.Length = 0 Then
                        tbl.Rows.Remove(tbl.Rows(i))
                    End If
                Next
            End If
            ' RowStyle matches grid rows against this copy by ID_kh_mon. The flag below turns that
            ' check on.
            mdtLopDaTaoLopTinChi = tbl
            mLoadBoiMauLopTinChi = True
            ' RefreshData repaints the grid, and the repaint raises RowStyle again for each
            ' visible row.
            grvDanhSach.RefreshData()
        Catch ex As Exception

        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Paints one row. The back colour is reset to Color.Empty first, so a row that no longer
    ''' matches loses its old colour. The three checks are independent and all use SkyBlue, so a row
    ''' is coloured when any active mode matches it. Any exception, such as a row handle that yields
    ''' no DataRowView, is swallowed and the row keeps the default colour.
    ''' </summary>
    Private Sub grvDanhSach_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles grvDanhSach.RowStyle
        Try
            e.Appearance.BackColor = Color.Empty
            If Not IsNothing(mdtLopDaTaoLopTinChi) And mLoadBoiMauLopTinChi Then
                Dim view As Grid.GridView = CType(sender, Grid.GridView)
                Dim drr As DataRowView = CType(view.GetRow(e.RowHandle), DataRowView)
                ' The filter is built by concatenation. For example, ID_kh_mon 57 becomes
                ' "ID_kh_mon = 57", so the value must be numeric and not DBNull.
                Dim rows() = mdtLopDaTaoLopTinChi.Select("ID_kh_mon = " & drr("ID_kh_mon"))
                If rows.Length > 0 Then
                    e.Appearance.BackColor = Color.SkyBlue
                End If
            End If
            If Not IsNothing(mdtLopDaCoDiem) And mLoadBoiMauMonCoDiem Then
                Dim view As Grid.GridView = CType(sender, Grid.GridView)
                Dim drr As DataRowView = CType(view.GetRow(e.RowHandle), DataRowView)
                Dim rows() = mdtLopDaCoDiem.Select("ID_kh_mon = " & drr("ID_kh_mon"))
                If rows.Length > 0 Then
                    e.Appearance.BackColor = Color.SkyBlue
                End If
            End If

            ' This mode needs no lookup table: any non-empty Ten_lop_ghep colours the row. DBNull
            ' turns into an empty string through ToString, so such a row stays uncoloured.
            If mLoadBoiMauLopGhep Then
                Dim view As Grid.GridView = CType(sender, Grid.GridView)
                Dim drr As DataRowView = CType(view.GetRow(e.RowHandle), DataRowView)

                If (drr("Ten_lop_ghep").ToString() <> "") Then
                    e.Appearance.BackColor = Color.SkyBlue
                End If
            End If

        Catch ex As Exception

        Finally

        End Try
    End Sub

  
    ''' <summary>
    ''' Keeps the grid rows whose class and subject pair has at least one credit grade. The grades
    ''' come from the database, not from a form table. The same wait form and Finally cleanup are
    ''' used as in the credit-class highlight.
    ''' </summary>
    Private Sub btnBoiMauCacMonDaCoDiem_Click(sender As Object, e As EventArgs) Handles btnBoiMauCacMonDaCoDiem.Click
        Try
            Dim tbl As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable

            ' The grade query always runs, so only subjects that have grades stay in the
            ' copy.
            If Not IsNothing(tbl) Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")

                ' The join goes from grades to the student list to the class, and Ra_truong = 0
                ' limits it to those classes. DISTINCT leaves one row per ID_lop, ID_dt and ID_mon
                ' combination.
                Dim tbl_lop = ESSConnect.Connect.SelectTable(" SELECT DISTINCT c.ID_lop, c.ID_dt, a.ID_mon " &
                                       "FROM MARK_Diem_TC a " &
                                       "JOIN  STU_DanhSach b ON b.ID_sv = a.ID_sv " &
                                       "JOIN  STU_Lop c ON c.ID_lop = b.ID_lop " &
                                       " WHERE c.Ra_truong = 0", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                For i As Integer = tbl.Rows.Count - 1 To 0 Step -1
                    ' Both keys must match in the same row. For example, a grid row with ID_lop 12
                    ' and ID_mon 40 stays only if tbl_lop holds a row with both 12 and 40.
                    Dim rows() = tbl_lop.Select("ID_lop = " & tbl.Rows(i)("ID_lop") & " AND ID_mon=" & tbl.Rows(i)("ID_mon"))
                    If rows.Length = 0 Then
                        tbl.Rows.Remove(tbl.Rows(i))
                    End If
                Next i


            End If
            mdtLopDaCoDiem = tbl
            mLoadBoiMauMonCoDiem = True
            grvDanhSach.RefreshData()
        Catch ex As Exception

        Finally
            ' The wait form may never have been shown if an exception came first. The False
            ' argument stops CloseForm from throwing in that case.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Turns off every highlight mode. The cached tables are kept, but each highlight button
    ''' rebuilds its table anyway. The refresh lets RowStyle reset all rows to Color.Empty.
    ''' </summary>
    Private Sub btnXoaMauDaBoi_Click(sender As Object, e As EventArgs) Handles btnXoaMauDaBoi.Click
        Try
            SetColor(False)
            grvDanhSach.RefreshData()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets all three highlight flags to the same value in one call.
    ''' </summary>
    Private Sub SetColor(Bool As Boolean)
        mLoadBoiMauLopTinChi = Bool
        mLoadBoiMauMonCoDiem = Bool
        mLoadBoiMauLopGhep = Bool
    End Sub


    ''' <summary>
    ''' Splits one class-subject plan entry into two. The stored procedure runs first because its
    ''' return value is used as the new ID_kh_mon. The INSERT that follows needs that ID. The grid
    ''' is then updated locally, and the user may choose a full reload.
    ''' </summary>
    Private Sub btnTachNhomLop_Click(sender As Object, e As EventArgs) Handles btnTachNhomLop.Click
        Try
            Dim ID_lop As Integer = 0
            Dim ID_mon As Integer = 0
            ID_lop = grvDanhSach.GetFocusedRow()("ID_lop")
            ID_mon = grvDanhSach.GetFocusedRow()("ID_mon")
            ' Both IDs must be positive before anything is written. A missing focused row or a
            ' DBNull value throws, and the Catch ends the action with its message.
            If ID_lop > 0 And ID_mon > 0 Then
                If MessageBox.Show("Xác nhận tách lớp: " & grvDanhSach.GetFocusedRow()("Ten_lop") &
                                   " - Môn: " & grvDanhSach.GetFocusedRow()("Ten_mon") & " ?", "Xác nhận",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' This keeps the ID of the source entry. It is needed both as the procedure
                    ' parameter and in the WHERE clause of the copy.
                    Dim ID_kh_mon As Integer = grvDanhSach.GetFocusedRow()("ID_kh_mon")
                    Dim new_ID_kh_mon As Integer = 0

                    Dim params(0) As SqlClient.SqlParameter
                    params(0) = New SqlClient.SqlParameter("@ID_kh_mon", ID_kh_mon)
                    Dim ten_lop_tach As String = grvDanhSach.GetFocusedRow()("Ten_lop").ToString()
                    new_ID_kh_mon = ESSConnect.Connect.ExecuteSP("Plan_KeHoachMon_Insert_byID_kh_mon", params)

                    ' The insert copies every detail row of the source entry under the new ID.
                    ' Both entries then carry the same week distribution and period counts.
                    ESSConnect.Connect.Execute(" INSERT INTO PLAN_KehoachMonChiTiet(ID_kh_tuan, ID_kh_mon, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh, isTuanThiKetThuc1,Phan_doan, Ghi_chu) " &
                           " SELECT ID_kh_tuan, " & new_ID_kh_mon & " AS ID_kh_mon, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh, isTuanThiKetThuc1,Phan_doan, Ghi_chu " &
                           " FROM PLAN_KehoachMonChiTiet " &
                           " WHERE ID_kh_mon = " & ID_kh_mon)

                    'luu ID cua danh sach mon vua chon vao grv
                    Dim dtSource As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
                    ' The new row copies each column of the focused row except ID_kh_mon, which
                    ' gets the new ID. For example, a source row with ID_kh_mon 57 yields a twin
                    ' row that differs only in that column.
                    Dim drSource As DataRow = dtSource.NewRow
                    For i = 0 To dtSource.Columns.Count - 1
                        If dtSource.Columns(i).ColumnName = "ID_kh_mon" Then
                            drSource(dtSource.Columns(i)) = new_ID_kh_mon
                            Continue For
                        End If
                        drSource(dtSource.Columns(i)) = grvDanhSach.GetFocusedRow()(dtSource.Columns(i).ColumnName)
                    Next
                    dtSource.Rows.Add(drSource)
                    ' Sorting by ID_lop and ID_mon puts the new row directly next to its source
                    ' row.
                    dtSource.DefaultView.Sort = "ID_lop, ID_mon"

                    ' The grid is bound to DefaultView, so the sort set above takes effect. The
                    ' grid's DataSource is still a DataView for later casts.
                    grcDanhSach.DataSource = dtSource.DefaultView
                    SaveLog(733, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.UserName & " tách lớp " & ten_lop_tach)

                    If MessageBox.Show("Tách lớp thành công!! Khuyến nghị: Nên thực hiện bước tách lớp độc lập, " &
                                   "khi tách xong toàn bộ các lớp cần tách! Bạn nên mở lại kế hoạch, để thực hiện rải tiến độ và kéo giáo viên, phòng học! Bạn muốn mở lại kế hoạch không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Rebuilding the business object with the same semester, year and class
                        ' list and then calling HienThiKeHoach reloads the plan from the database.
                        ' The reload replaces the locally added row.
                        mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                        HienThiKeHoach()
                    End If

                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Tách lớp không thành công: " & ex.Message)
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' This context-menu version runs the same split sequence as btnTachNhomLop_Click. It differs
    ''' in binding dtSource directly and in logging the semester and year instead of the class name.
    ''' </summary>
    Private Sub btnMnTachLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnTachLop.ItemClick
        Try
            Dim ID_lop As Integer = 0
            Dim ID_mon As Integer = 0
            ID_lop = grvDanhSach.GetFocusedRow()("ID_lop")
            ID_mon = grvDanhSach.GetFocusedRow()("ID_mon")
            If ID_lop > 0 And ID_mon > 0 Then
                If MessageBox.Show("Xác nhận tách lớp: " & grvDanhSach.GetFocusedRow()("Ten_lop") &
                                   " - Môn: " & grvDanhSach.GetFocusedRow()("Ten_mon") & " ?", "Xác nhận",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim ID_kh_mon As Integer = grvDanhSach.GetFocusedRow()("ID_kh_mon")
                    Dim new_ID_kh_mon As Integer = 0

                    Dim params(0) As SqlClient.SqlParameter
                    params(0) = New SqlClient.SqlParameter("@ID_kh_mon", ID_kh_mon)
                    new_ID_kh_mon = ESSConnect.Connect.ExecuteSP("Plan_KeHoachMon_Insert_byID_kh_mon", params)

                    ESSConnect.Connect.Execute(" INSERT INTO PLAN_KehoachMonChiTiet(ID_kh_tuan, ID_kh_mon, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh, isTuanThiKetThuc1,Phan_doan, Ghi_chu) " &
                           " SELECT ID_kh_tuan, " & new_ID_kh_mon & " AS ID_kh_mon, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh, isTuanThiKetThuc1,Phan_doan, Ghi_chu " &
                           " FROM PLAN_KehoachMonChiTiet " &
                           " WHERE ID_kh_mon = " & ID_kh_mon)

                    'luu ID cua danh sach mon vua chon vao grv
                    Dim dtSource As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
                    Dim drSource As DataRow = dtSource.NewRow
                    For i = 0 To dtSource.Columns.Count - 1
                        If dtSource.Columns(i).ColumnName = "ID_kh_mon" Then
                            drSource(dtSource.Columns(i)) = new_ID_kh_mon
                            Continue For
                        End If
                        drSource(dtSource.Columns(i)) = grvDanhSach.GetFocusedRow()(dtSource.Columns(i).ColumnName)
                    Next
                    dtSource.Rows.Add(drSource)
                    dtSource.DefaultView.Sort = "ID_lop, ID_mon"

                    grcDanhSach.DataSource = dtSource
                    SaveLog(733, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.UserName & " tách lớp " & mHoc_ky & " năm học " & mNam_hoc)

                    If MessageBox.Show("Tách lớp thành công!! Khuyến nghị: Nên thực hiện bước tách lớp độc lập, " &
                                   "khi tách xong toàn bộ các lớp cần tách! Bạn nên mở lại kế hoạch, để thực hiện rải tiến độ và kéo giáo viên, phòng học! Bạn muốn mở lại kế hoạch không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                        HienThiKeHoach()
                    End If

                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Tách lớp không thành công: " & ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused plan subject together with the credit classes created from it. A
    ''' registration period must be chosen first, because Ky_dang_ky goes to the procedure. If no
    ''' data row is focused, the failure is reported through the Catch message.
    ''' </summary>
    Private Sub btnMnXoaMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnXoaMon.ItemClick
        Try
            If Ky_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If
            If DialogResult.Yes = MessageBox.Show("Bạn có muốn xóa môn này và lớp tín chỉ được tạo từ môn này khỏi kế hoạch ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Dim id_kh_mon As Integer = grvDanhSach.GetFocusedDataRow()("ID_kh_mon")

                Dim params(1) As SqlClient.SqlParameter
                params(0) = New SqlClient.SqlParameter("@ID_kh_mon", id_kh_mon)
                params(1) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
                ESSConnect.Connect.ExecuteSP("PLAN_KeHoachMon_Delete_Also_LopTinChi", params)

                ' The plan is always reloaded after a delete, so the grid drops the removed entry.
                mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
            End If
        Catch ex As Exception
            MessageBox.Show("Xóa môn không thành công: " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Shows the context menu at the screen cursor position, but only on a right-click. The focused
    ''' row, not the row under the cursor, decides this. The menu appears only when that row exists,
    ''' is not a new row, and has a non-negative handle, which is a data row.
    ''' </summary>
    Private Sub grvDanhSach_MouseUp_1(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseUp
        Try

            If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

            Dim ncol As Object = grvDanhSach.FocusedRowHandle
            Dim row As Object = CType(grvDanhSach.GetFocusedRow(), DataRowView)

            If (row Is Nothing OrElse row.IsNew) Then Exit Sub

            Dim hInfor As GridHitInfo = grvDanhSach.CalcHitInfo(grcDanhSach.PointToClient(New Point(e.X, e.Y)))
            If ncol >= 0 Then
                PopupMenu1.ShowPopup(BarManager1, New Point(Control.MousePosition.X, Control.MousePosition.Y))
            Else
                PopupMenu1.HidePopup()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the subject-selection dialog for the current semester and year. It passes the focused
    ''' row's ID_lop, or 0 when no row is focused and reading the value throws. The plan is reloaded
    ''' only when the dialog reports OK.
    ''' </summary>
    Private Sub btnMnChonMonHoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnChonMonHoc.ItemClick
        Try
            Dim frmCM = New frmKeHoachMonChiTietChonMonLop()
            Dim mKhoiLop = New KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
            Dim ID_lop = 0
            Try
                ID_lop = grvDanhSach.GetFocusedRow()("ID_lop")
            Catch ex As Exception
                ID_lop = 0
            End Try
            frmCM.ShowDialog(mKhoiLop, ID_lop, mHoc_ky, mNam_hoc, mdsID_lops)
            If (frmCM.OK = True) Then
                mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
            End If
            ' The dialog is disposed only on the normal path. An exception raised earlier skips
            ' this call.
            frmCM.Dispose()
        Catch ex As Exception

        End Try
    End Sub
End Class
