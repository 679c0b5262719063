' Highlights rows in the plan-subject grid and runs its right-click menu actions. Each highlight
' command copies the grid's current rows into a table, keeps only the rows that match a lookup,
' then stores the table in a form field and sets a flag. grvDanhSach_RowStyle reads those fields
' and flags whenever the grid restyles, so the highlight command must run before a color appears,
' and clearing the flags removes the colors. The menu actions split, delete or add plan subjects
' in the database. When the user confirms a reload, they rebuild mkhMonCT and call HienThiKeHoach.
Imports System.Runtime.InteropServices
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraSplashScreen
Imports System.Data.SqlClient

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Colors the rows whose class and subject already belong to a credit class in mdtLop_tin_chi.
    ''' The result is published through mdtLopDaTaoLopTinChi and mLoadBoiMauLopTinChi, and
    ''' grvDanhSach_RowStyle reads both of them.
    ''' </summary>
    Private Sub barBoiMauMonDaTaoLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barBoiMauMonDaTaoLopTinChi.ItemClick
        Try

            ' ToTable builds a separate table from the view's current rows, so removing
            ' non-matching rows below does not change the grid's own data.
            Dim dtLopDaTaoLopTinChi As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            ' If mdtLop_tin_chi is Nothing, the loop is skipped and every copied row is kept, so
            ' every row of the view gets colored.
            If Not (IsNothing(mdtLop_tin_chi)) Then
                Dim i As Integer
                Dim d() As DataRow
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                ' The loop runs from the last row to the first because rows are removed by index;
                ' a forward loop would skip the row that slides into a removed row's place.
                For i = (dtLopDaTaoLopTinChi.Rows.Count - 1) To 0 Step -1

                    ' Matches when the row's class id is one of the ids in the credit class's
                    ' ID_lops list, and the subject ids are equal.
                    d = mdtLop_tin_chi.Select("ID_mon=" & dtLopDaTaoLopTinChi.Rows(i).Item("ID_mon") & " AND (',' + ID_lops + ',') Like '%," & dtLopDaTaoLopTinChi.Rows(i).Item("ID_lop") & ",%'")
                    'tim trong fiter co nam trong bảng table lop tin chi
                    If d.Length = 0 Then 'neu khong co thi bỏ môn đó đi.
                        ' Example: if a credit class has ID_lops "3,17,42", the filter wraps it as
                        ' ",3,17,42,". The pattern '%,17,%' then matches class 17, but '%,1,%'
                        ' does not, so class 1 is not mistaken for part of 17.
                        dtLopDaTaoLopTinChi.Rows.Remove(dtLopDaTaoLopTinChi.Rows(i))
                    End If

                Next
            End If
            mdtLopDaTaoLopTinChi = dtLopDaTaoLopTinChi
            mLoadBoiMauLopTinChi = True
            grvDanhSach.RefreshData()
        Catch ex As Exception
        Finally
            ' The close call is in Finally so the wait form is dismissed even when an exception is
            ' swallowed by the empty Catch.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Each highlight check sets the color on its own. The checks look up the row's ID_kh_mon in a
    ''' filtered table or test Ten_lop_ghep. If any check matches, the row is SkyBlue.
    ''' </summary>
    Private Sub grvDanhSach_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles grvDanhSach.RowStyle
        Try
            ' The color is reset first because the grid reuses the appearance object; without the
            ' reset, rows that no longer match could keep the old color.
            e.Appearance.BackColor = Nothing
            ' A filtered table alone does not color anything: the matching flag must also be True,
            ' which is how barXoaBoiMau hides the colors without dropping the tables.
            If Not (IsNothing(mdtLopDaTaoLopTinChi)) And mLoadBoiMauLopTinChi Then
                Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
                Dim drKeHoachMonCT As DataRowView = CType(View.GetRow(e.RowHandle), DataRowView)
                Dim d() As DataRow
                ' The row is looked up by ID_kh_mon, so rows added later with a new ID_kh_mon stay
                ' uncolored until the highlight command is run again.
                d = mdtLopDaTaoLopTinChi.Select("ID_kh_mon = " & drKeHoachMonCT("ID_kh_mon"))
                If d.Length > 0 Then
                    e.Appearance.BackColor = Color.SkyBlue
                End If
            End If
            If Not (IsNothing(mdtLopDaCoDiem)) And mLoadBoiMauMonCoDiem Then
                Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
                Dim drKeHoachMonCT As DataRowView = CType(View.GetRow(e.RowHandle), DataRowView)
                Dim d() As DataRow
                d = mdtLopDaCoDiem.Select("ID_kh_mon = " & drKeHoachMonCT("ID_kh_mon"))
                If d.Length > 0 Then
                    e.Appearance.BackColor = Color.SkyBlue
                End If
            End If
            If mLoadBoiMauLopGhep = True Then
                Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
                Dim drKeHoachMonCT As DataRowView = CType(View.GetRow(e.RowHandle), DataRowView)
                ' Any row with a non-empty Ten_lop_ghep is colored, so this check needs no lookup
                ' table.
                If drKeHoachMonCT("Ten_lop_ghep").ToString <> "" Then
                    e.Appearance.BackColor = Color.SkyBlue
                End If
            End If
        Catch ex As Exception
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the grid rows whose class and subject pair appears in the grade records, then
    ''' publishes them through mdtLopDaCoDiem and mLoadBoiMauMonCoDiem.
    ''' </summary>
    Private Sub barBoiMauCacMonDaCoDiem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barBoiMauCacMonDaCoDiem.ItemClick
        Try
            Dim dtLopDaCoDiem As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            ' Graded rows are filtered against the graded list queried below.
            If Not (IsNothing(dtLopDaCoDiem)) Then
                Dim i As Integer
                Dim d() As DataRow
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                ' Returns the distinct class, training and subject triples that have grade entries
                ' from students in classes with Ra_truong = 0. The query is run through the
                ' ESSConnect cache with the expiry value 300.
                Dim dtLop As DataTable = ESSConnect.Connect.SelectTable(" SELECT DISTINCT c.ID_lop, c.ID_dt, a.ID_mon" &
                                                                        " FROM MARK_Diem_TC a JOIN " &
                                                                        " STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN " &
                                                                        " STU_Lop c ON c.ID_lop = b.ID_lop " &
                                                                        " WHERE c.Ra_truong = 0", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
                For i = (dtLopDaCoDiem.Rows.Count - 1) To 0 Step -1
                    ' A row survives only when both its ID_lop and its ID_mon match one result
                    ' row. For example, class 5 with subject 12 is kept only if the query returned
                    ' that exact pair.
                    d = dtLop.Select("ID_lop = " & dtLopDaCoDiem.Rows(i).Item("ID_lop") & " AND ID_mon=" & dtLopDaCoDiem.Rows(i).Item("ID_mon"))
                    If d.Length = 0 Then
                        dtLopDaCoDiem.Rows.Remove(dtLopDaCoDiem.Rows(i))
                    End If
                Next
            End If
            mdtLopDaCoDiem = dtLopDaCoDiem
            mLoadBoiMauMonCoDiem = True
            grvDanhSach.RefreshData()
        Catch ex As Exception
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub barXoaBoiMau_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barXoaBoiMau.ItemClick
        Try
            ' Only the flags are cleared; the filtered tables stay in memory until a highlight
            ' command replaces them.
            SetColor(False)
            grvDanhSach.RefreshData()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets all three highlight flags at once, which RowStyle reads on the next refresh.
    ''' </summary>
    Private Sub SetColor(ByVal Bool As Boolean)
        mLoadBoiMauLopTinChi = Bool
        mLoadBoiMauMonCoDiem = Bool
        mLoadBoiMauLopGhep = Bool
    End Sub
    ''' <summary>
    ''' Clones the focused plan subject once. A stored procedure returns a new ID_kh_mon, the weekly
    ''' detail rows are copied under that ID, and a matching row is added to the grid's local copy.
    ''' </summary>
    Private Sub btnTachNhomLop_Click(sender As Object, e As EventArgs)
        Try
            Dim ID_lop As Integer = 0
            Dim ID_mon As Integer = 0
            ' GetFocusedRow returns the focused DataRowView, and the argument indexes that row by
            ' column name.
            ID_lop = grvDanhSach.GetFocusedRow("ID_lop")
            ID_mon = grvDanhSach.GetFocusedRow("ID_mon")
            ' Both IDs must be positive before anything is written; otherwise the method does
            ' nothing.
            If ID_lop > 0 And ID_mon > 0 Then
                If MessageBox.Show("Xác nhận tách lớp: " & grvDanhSach.GetFocusedRow("Ten_lop") & " - Môn: " & grvDanhSach.GetFocusedRow("Ten_mon") & " ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim ID_kh_mon As Integer = grvDanhSach.GetFocusedRow("ID_kh_mon")
                    Dim ID_kh_mon_moi As Integer = 0
                    Dim sqlPas(0) As SqlParameter
                    sqlPas(0) = New SqlParameter("@ID_kh_mon", ID_kh_mon)
                    ' The value returned by ExecuteSP is used as the new plan subject's ID in the
                    ' copy query and in the local grid row.
                    ID_kh_mon_moi = ESSConnect.Connect.ExecuteSP("Plan_KeHoachMon_Insert_byID_kh_mon", sqlPas)
                    ESSConnect.Connect.Execute(" INSERT INTO PLAN_KehoachMonChiTiet(ID_kh_tuan, ID_kh_mon, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh, isTuanThiKetThuc1,Phan_doan, Ghi_chu) " &
                                " SELECT ID_kh_tuan, " & ID_kh_mon_moi & " AS ID_kh_mon, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh, isTuanThiKetThuc1,Phan_doan, Ghi_chu " &
                                " FROM PLAN_KehoachMonChiTiet " &
                                " WHERE ID_kh_mon = " & ID_kh_mon)
                    ' The new grid row copies every column of the focused row except ID_kh_mon,
                    ' which is set to the new ID.
                    Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
                    Dim dr As DataRow = dt.NewRow
                    For j As Integer = 0 To dt.Columns.Count - 1
                        If dt.Columns(j).ColumnName = "ID_kh_mon" Then
                            dr(dt.Columns(j)) = ID_kh_mon_moi
                        Else
                            dr(dt.Columns(j)) = grvDanhSach.GetFocusedRow(dt.Columns(j).ColumnName)
                        End If
                    Next
                    dt.Rows.Add(dr)
                    dt.DefaultView.Sort = "ID_lop, ID_mon"
                    ' Ten_lop is read before the grid is rebound, because the log text needs the
                    ' name from the row that was focused.
                    Dim Ten_lop As Object = grvDanhSach.GetFocusedRow("Ten_lop")
                    grcDanhSach.DataSource = dt.DefaultView
                    SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " tách lớp " & Ten_lop)

                    ' Reloading is optional; without it the grid shows only the local copy built
                    ' above.
                    If MessageBox.Show("Tách lớp thành công!! Khuyến nghị: Nên thực hiện bước tách lớp độc lập, khi tách xong toàn bộ các lớp cần tách! Bạn nên mở lại kế hoạch, để thực hiện rải tiến độ và kéo giáo viên, phòng học! Bạn muốn mở lại kế hoạch không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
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
    ''' Splits the focused plan subject into the number of copies the user enters. Each pass calls
    ''' the stored procedure, copies the weekly rows and adds a grid row.
    ''' </summary>
    Private Sub btnMnTachLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnTachLop.ItemClick
        Try
            Dim ID_lop As Integer = 0
            Dim ID_mon As Integer = 0
            ID_lop = grvDanhSach.GetFocusedRow("ID_lop")
            ID_mon = grvDanhSach.GetFocusedRow("ID_mon")
            If ID_lop > 0 And ID_mon > 0 Then
                If MessageBox.Show("Xác nhận tách lớp: " & grvDanhSach.GetFocusedRow("Ten_lop") & " - Môn: " & grvDanhSach.GetFocusedRow("Ten_mon") & " ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' InputBox returns text that is converted to Integer. Cancel or non-numeric
                    ' text raises InvalidCastException, which is handled by the first Catch.
                    Dim Sl_lop As Integer = InputBox("Nhập số lượng lớp cần tách", "Nhập", "1")
                    Dim ID_kh_mon As Integer = grvDanhSach.GetFocusedRow("ID_kh_mon")
                    Dim ID_kh_mon_moi As Integer = 0
                    Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
                    ' Every pass clones from the original ID_kh_mon, not from the copy made before
                    ' it. For example, entering 3 gives three stored-procedure calls and three new
                    ' IDs, each holding the original's weekly rows.
                    For i As Integer = 0 To Sl_lop - 1
                        ID_kh_mon_moi = 0
                        Dim sqlPas(0) As SqlParameter
                        sqlPas(0) = New SqlParameter("@ID_kh_mon", ID_kh_mon)
                        ID_kh_mon_moi = ESSConnect.Connect.ExecuteSP("Plan_KeHoachMon_Insert_byID_kh_mon", sqlPas)
                        ESSConnect.Connect.Execute(" INSERT INTO PLAN_KehoachMonChiTiet(ID_kh_tuan, ID_kh_mon, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh, isTuanThiKetThuc1,Phan_doan, Ghi_chu) " &
                                " SELECT ID_kh_tuan, " & ID_kh_mon_moi & " AS ID_kh_mon, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh, isTuanThiKetThuc1,Phan_doan, Ghi_chu " &
                                " FROM PLAN_KehoachMonChiTiet " &
                                " WHERE ID_kh_mon = " & ID_kh_mon)
                        Dim dr As DataRow = dt.NewRow
                        For j As Integer = 0 To dt.Columns.Count - 1
                            If dt.Columns(j).ColumnName = "ID_kh_mon" Then
                                dr(dt.Columns(j)) = ID_kh_mon_moi
                            Else
                                dr(dt.Columns(j)) = grvDanhSach.GetFocusedRow(dt.Columns(j).ColumnName)
                            End If
                        Next
                        dt.Rows.Add(dr)
                        dt.DefaultView.Sort = "ID_lop, ID_mon"
                    Next
                    ' The grid is bound to the table itself. A bound DataTable is shown through
                    ' its DefaultView, so the sort set inside the loop still applies.
                    grcDanhSach.DataSource = dt
                    SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " tách lớp " & mHoc_ky & " năm học " & mNam_hoc)

                    If MessageBox.Show("Tách lớp thành công!! Khuyến nghị: Nên thực hiện bước tách lớp độc lập, khi tách xong toàn bộ các lớp cần tách! Bạn nên mở lại kế hoạch, để thực hiện rải tiến độ và kéo giáo viên, phòng học! Bạn muốn mở lại kế hoạch không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                        HienThiKeHoach()
                    End If
                End If
            End If

        Catch ex As InvalidCastException
            ' Non-numeric or cancelled input: nothing was split.
        Catch ex As Exception
            MessageBox.Show("Tách lớp không thành công: " & ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Deletes plan subjects through PLAN_KeHoachMon_Delete_Also_LopTinChi. The stored procedure
    ''' receives mKy_dang_ky along with each ID_kh_mon. The plan is then reloaded.
    ''' </summary>
    Private Sub btnMnXoaMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnXoaMon.ItemClick
        Try
            Dim dataChon As DataTable = GetChonGirdView(grvDanhSach)
            ' The wording of the prompt depends on whether a registration period and a batch are
            ' set. Both prompts stop the method when the user answers No.
            If mKy_dang_ky = 0 Or luDot.Text = "" Then
                If vbNo = MessageBox.Show("Bạn có muốn xóa môn này khỏi kế hoạch ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Exit Sub
                End If
            Else
                If vbNo = MessageBox.Show("Bạn có muốn xóa môn này và lớp tín chỉ được tạo từ môn này khỏi kế hoạch ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Exit Sub
                End If
            End If
            ' The focused row is deleted only when no row is selected; otherwise each selected row
            ' is deleted.
            Dim ID_kh_mon As Integer = Me.grvDanhSach.GetFocusedDataRow("ID_kh_mon")
            Dim sqlPas(1) As SqlParameter

            If dataChon.Rows.Count = 0 Then
                sqlPas(0) = New SqlParameter("@ID_kh_mon", ID_kh_mon)
                sqlPas(1) = New SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                ESSConnect.Connect.ExecuteSP("PLAN_KeHoachMon_Delete_Also_LopTinChi", sqlPas)
                SaveLog(733, LoaiSuKien.Xoa, gobjUser.UserName & " xóa môn " & Me.grvDanhSach.GetFocusedDataRow("Ten_mon"))
            End If


            ' Each selected row is deleted and logged by its own ID and name.
            For Each _row As DataRow In dataChon.Rows
                ID_kh_mon = _row("ID_kh_mon")
                sqlPas = New SqlParameter(1) {}
                sqlPas(0) = New SqlParameter("@ID_kh_mon", ID_kh_mon)
                sqlPas(1) = New SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                ESSConnect.Connect.ExecuteSP("PLAN_KeHoachMon_Delete_Also_LopTinChi", sqlPas)
                SaveLog(733, LoaiSuKien.Xoa, gobjUser.UserName & " xóa môn " & _row("Ten_mon"))
            Next

            ' The plan is rebuilt and reloaded after deleting. If one delete throws, the remaining
            ' rows and this reload are skipped, and the error is silently swallowed.
            mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
            HienThiKeHoach()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the context menu only on a right-click, and only when the focused row exists and is
    ''' not an unsaved new row.
    ''' </summary>
    Private Sub grvDanhSach_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvDanhSach.MouseUp
        Try
            If Not e.Button = MouseButtons.Right Then
                Return
            End If

            Dim rowIndex As Object = grvDanhSach.FocusedRowHandle
            Dim drGoc As DataRowView = grvDanhSach.GetFocusedRow
            If drGoc Is Nothing OrElse drGoc.IsNew Then Return
            Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            hi = grvDanhSach.CalcHitInfo(grcDanhSach.PointToClient(New Point(e.X, e.Y)))

            ' A negative handle means the focus is not on a data row, so the menu is hidden
            ' instead. MousePosition gives screen coordinates, which ShowPopup needs here.
            If rowIndex >= 0 Then PopupMenu1.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y)) Else PopupMenu1.HidePopup()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the subject picker, passing the focused row's ID_lop. The plan is reloaded only when
    ''' the picker reports OK.
    ''' </summary>
    Private Sub btnMnChonMonHoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnChonMonHoc.ItemClick
        Try
            Dim frm As New frmKeHoachMonChiTietChonMonLop
            Dim kehoachMon As New ESS.Bussines.KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
            Dim IDKeHoachTuanLop As Integer = 0
            ' If there is no focused row, or its ID_lop cannot be read as an Integer, 0 is passed
            ' instead.
            Try
                IDKeHoachTuanLop = grvDanhSach.GetFocusedRow("ID_lop")
            Catch ex As Exception
                IDKeHoachTuanLop = 0
            End Try


            frm.ShowDialog(kehoachMon, IDKeHoachTuanLop, mHoc_ky, mNam_hoc, mdsID_lops)
            If frm.OK Then
                mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
            End If
            ' The dialog is disposed once it closes, whether or not the plan was reloaded.
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

End Class
