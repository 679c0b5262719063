' Shows the credit classes of one term in bgrvDanhSach and lets the user assign each class a
' coordinator by dragging a staff row onto it, or clear it with Delete. Edited rows carry a
' Changed flag, and Save writes ID_CB_dieuphoimon back only for those rows, then reloads from the
' database. mLoader is False while a load is running, so Row_Changed ignores the changes the load
' itself makes. Moving focus between classes rebuilds the side grids: the programme grids split
' into chosen and not-chosen rows, and the teacher grid is optionally narrowed to the subject's
' ID_bm. Ticking Chon_1 in grvDaoTao writes the class's ID_dts list to the database at once,
' without going through Save.
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors
Imports ESS
Imports ESSConnect
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.DragDrop
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class frmPhanQuanLyDieuPhoiMon_LopTinChi
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Reloads the class list for the term in cmbHocKy and cmbNamHoc. The Finally block sets mLoader
   ''' back to True and closes the splash even when loading fails.
   ''' </summary>
   Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        Try
            mLoader = False

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' The scroll position and focused row are captured before the data source is replaced,
            ' so they can be restored after RefreshData rebinds the grid.
            Dim Top = bgrvDanhSach.TopRowIndex
            Dim fc = bgrvDanhSach.FocusedRowHandle

            dtKeHoachKy = Connect.SelectTable("Select * FROM PLAN_KeHoachKy WHERE Hoc_ky=" & CInt(Val(cmbHocKy.Text)) & " AND Nam_hoc='" & cmbNamHoc.Text.Replace("'", "''") & "'", False, 300)
            ' When no plan row exists for the term, only a message is shown; loading continues and
            ' Tu_tuan and Den_tuan keep whatever values they held before.
            If dtKeHoachKy.Rows.Count > 0 Then
                Tu_tuan = dtKeHoachKy.Rows(0).Item("Tu_tuan")
                Den_tuan = dtKeHoachKy.Rows(0).Item("Den_tuan")
            Else
                MessageBox.Show("Bạn chưa tạo kế hoạch cho kỳ học bắt đầu từ tuần nào.")
            End If
            ' A new business object is built for mKy_dang_ky on every reload, so the list always
            ' reflects the current registration term.
            plan = New ESS.Bussines.Scheduling_TC_Bussines(mKy_dang_ky)
            dtSouce = plan.DanhSachLopTinChi_TC(Nothing)
            RefreshData()
            bgrvDanhSach.TopRowIndex = Top
            bgrvDanhSach.FocusedRowHandle = fc
            bgrvDanhSach.BestFitColumns()
            colTen_lop_tc.BestFit()
            ' This loop only ever sets ReadOnly to True; nothing here sets it back to False.
            If GetLock() Then
                For Each item As BandedGridColumn In bgrvDanhSach.Columns
                    item.OptionsColumn.ReadOnly = True
                Next
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally
            mLoader = True
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to a copy of dtSouce, so edits made in the grid land in the copy's rows
    ''' rather than in dtSouce itself. When dtSouce is Nothing the grid keeps its current source.
    ''' </summary>
    Private Sub RefreshData()
        If IsNothing(dtSouce) Then Exit Sub
        Dim Top = bgrvDanhSach.TopRowIndex
        Dim fc = bgrvDanhSach.FocusedRowHandle
        ' Outside the sub-term case the view is sorted by subject name and then class name, so
        ' classes of the same subject sit together; CellMerge relies on this adjacency. In the
        ' sub-term case the rows keep the table's order.
        If Not isKyPhu Then
            If ckPhamVi.Checked Then
                Dim dts As DataTable = dtSouce.Copy
                dts.DefaultView.Sort = "Ten_mon,Ten_lop_tc"

                grcDanhSach.DataSource = dts.DefaultView
            Else
                Dim dvSource As DataView = dtSouce.Copy.DefaultView
                dvSource.Sort = "Ten_mon,Ten_lop_tc"

                grcDanhSach.DataSource = dvSource
            End If
        Else
            Dim dvSource As DataView = dtSouce.Copy.DefaultView
            grcDanhSach.DataSource = dvSource
        End If

        bgrvDanhSach.TopRowIndex = Top
        bgrvDanhSach.FocusedRowHandle = fc
    End Sub
    ''' <summary>
    ''' Marks every row of dtSouce that has the same ID_lop_tc as the changed row, including
    ''' duplicates.
    ''' </summary>
    Private Sub Row_Changed(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        If mLoader Then
            Dim ID_lop_tc As Integer = e.Row("ID_lop_tc")
            For Each dr As DataRow In dtSouce.Rows
                If dr("ID_lop_tc") = ID_lop_tc Then
                    ' mLoader is cleared around the write so that the row change this assignment
                    ' raises does not re-enter this loop.
                    mLoader = False
                    dr("Changed") = True
                    mLoader = True
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds an empty table with the class-list schema. Chon holds the tick-box selection and
    ''' Changed is the flag that Save reads.
    ''' </summary>
    Private Function CreatSource() As DataTable

        Dim dts As New DataTable
        dts.Columns.Add("Chon", GetType(Boolean))
        dts.Columns.Add("ID_mon", GetType(Integer))
        dts.Columns.Add("ID_mon_tc", GetType(Integer))
        dts.Columns.Add("Ky_hieu", GetType(String))
        dts.Columns.Add("Ten_mon", GetType(String))
        dts.Columns.Add("So_hoc_trinh", GetType(Integer))
        dts.Columns.Add("So_tiet_tuan", GetType(Integer))
        dts.Columns.Add("So_buoi_tuan", GetType(Integer))
        dts.Columns.Add("So_tiet_tuan_thuc_hanh", GetType(Integer))
        dts.Columns.Add("STT_Lop", GetType(Integer))
        dts.Columns.Add("Ten_lop_tc", GetType(String))
        dts.Columns.Add("Tu_tuan", GetType(Integer))
        dts.Columns.Add("Den_tuan", GetType(Integer))
        dts.Columns.Add("ID_CB_DieuPhoiMon", GetType(Integer))
        dts.Columns.Add("Ma_cb", GetType(String))
        dts.Columns.Add("Ho_ten_DieuPhoiMon", GetType(String))
        dts.Columns.Add("ID_phong", GetType(Integer))
        dts.Columns.Add("Ten_phong", GetType(String))
        dts.Columns.Add("ID_phong_th", GetType(Integer))
        dts.Columns.Add("Ten_phong_th", GetType(String))
        dts.Columns.Add("Tong_tiet", GetType(Integer))
        dts.Columns.Add("Ly_thuyet", GetType(Integer))
        dts.Columns.Add("Thuc_hanh", GetType(Integer))
        dts.Columns.Add("Bai_tap", GetType(Integer))
        dts.Columns.Add("Bai_tap_lon", GetType(Integer))
        dts.Columns.Add("Khoa_hoc", GetType(Integer))
        dts.Columns.Add("ID_chuong_trinh", GetType(String))
        dts.Columns.Add("Chuong_trinh", GetType(String))
        dts.Columns.Add("ID_chuyen_nganh", GetType(String))
        dts.Columns.Add("Chuyen_nganh", GetType(String))
        dts.Columns.Add("So_sv", GetType(Integer))
        dts.Columns.Add("Changed", GetType(Boolean))

        Return dts
    End Function
    ''' <summary>
    ''' Renames every ticked row as Ky_hieu, a dot, txtTienTo and a two-digit STT_Lop. For example,
    ''' Ky_hieu "MAT1" with prefix "K" gives "MAT1.K03" for STT_Lop 3 and "MAT1.K12" for STT_Lop 12.
    ''' </summary>
    Private Sub btnAutoName_Click(sender As Object, e As EventArgs)
        Try
            Dim Top = bgrvDanhSach.TopRowIndex
            Dim fc = bgrvDanhSach.FocusedRowHandle
            Dim cnt As Integer = 0
            Dim dt As DataTable = CType(grcDanhSach.DataSource, DataView).Table
            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    If .Rows(i)("Chon") = "True" Then
                        .Rows(i)("Changed") = True
                        cnt += 1
                        ' STT_Lop is compared with 10 as a number, so only values below 10 get a
                        ' leading zero. A value of 100 or more keeps all of its digits.
                        .Rows(i)("Ten_lop_tc") = .Rows(i)("Ky_hieu") & "." & txtTienTo.Text & IIf(.Rows(i)("STT_Lop").ToString < 10, "0" & .Rows(i)("STT_Lop".ToString), .Rows(i)("STT_Lop".ToString))
                    End If
                Next
                ' When no row is ticked, only the hint is shown; no row is changed.
                If cnt = 0 Then
                    MessageBox.Show("Vui lòng chọn 1 hoặc nhiều lớp tín chỉ.(Tip: Double click vào lề trái của lưới để chọn tất cả)", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                grcDanhSach.DataSource = dt.DefaultView
            End With
            bgrvDanhSach.TopRowIndex = Top
            bgrvDanhSach.FocusedRowHandle = fc
            bgrvDanhSach.BestFitColumns()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles Chon on every row of the underlying table, including rows hidden by a grid filter.
    ''' The event fires on a double-click anywhere in the grid control.
    ''' </summary>
    Private Sub grcDanhSach_DoubleClick(sender As Object, e As EventArgs) Handles grcDanhSach.DoubleClick
        Try
            Dim Top = bgrvDanhSach.TopRowIndex
            Dim fc = bgrvDanhSach.FocusedRowHandle
            ' Tag holds the previous toggle state. An unset Tag converts to False, so the first
            ' double-click ticks every row.
            Dim checked As Boolean = grcDanhSach.Tag
            grcDanhSach.Tag = Not checked
            Dim dt As DataTable = CType(grcDanhSach.DataSource, DataView).Table
            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    .Rows(i)("Chon") = Not checked
                Next
                grcDanhSach.DataSource = dt.DefaultView
            End With
            bgrvDanhSach.TopRowIndex = Top
            bgrvDanhSach.FocusedRowHandle = fc
            bgrvDanhSach.BestFitColumns()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves only the rows that pass the grid's active filter and have Changed set. Changed rows
    ''' that are hidden by the filter are not written, and the reload in Finally then discards them.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim dtData = GetFilteredDataView1(grcDanhSach)
            Dim bus As New ESS.Bussines.MonTinChi_Bussines
            For i As Integer = 0 To dtData.Count - 1
                ' Changed is compared as lower-case text, so an empty cell counts as unchanged.
                If dtData(i)("Changed").ToString.ToLower = "true" Then
                    Dim id As Integer = dtData(i)("ID_lop_tc")
                    ' A non-numeric or empty coordinator id is saved as 0, the same value the
                    ' Delete key writes.
                    Dim ID_dieuphoimon As String = IIf(IsNumeric(dtData(i)("ID_CB_DieuPhoiMon")), dtData(i)("ID_CB_DieuPhoiMon"), 0)
                    Dim sSQL As String = "UPDATE PLAN_LopTinChi_TC SET ID_CB_dieuphoimon=" & ID_dieuphoimon & " WHERE ID_lop_tc=" & id
                    Connect.Execute(sSQL)
                End If
            Next
            MessageBox.Show("Cập nhật thành công", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)

            ' The reload runs even after an error, so the grid always ends up showing what the
            ' database holds.
            btnReload_Click(Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns Tu_ngay of the first plan row for that week. When no row matches, it returns the
    ''' default DateTime value.
    ''' </summary>
    Private Function GetDate(ByVal dtKeHoach As DataTable, ByVal Tuan_thu As Integer) As Date

        Dim drows = dtKeHoach.Select("Tuan_thu='" & Tuan_thu & "'")
        If drows.Length > 0 Then
            Return drows(0).Item("Tu_ngay")
        Else
            Return New DateTime
        End If
    End Function

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shared by the teacher, room and class views. A drag candidate is recorded only for a plain
    ''' left press on a data row; negative handles, such as group rows, are ignored.
    ''' </summary>
    Private Sub grvHinhThuc_MouseDown(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseDown, grvPhongHoc.MouseDown, bgrvDanhSach.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' Any held modifier key cancels the drag start, so Ctrl or Shift clicks keep their normal
        ' selection behaviour.
        If ModifierKeys <> Keys.None Then
            Return
        End If
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub
    Private Sub grvHinhThuc_MouseMove(sender As Object, e As MouseEventArgs) Handles grvGiaoVien.MouseMove, grvPhongHoc.MouseMove, bgrvDanhSach.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        ' A drag begins only once the pointer leaves a DragSize box centred on the press point.
        ' With a 4x4 size and a press at (100,50), the box spans x 98–101, so moving to (103,50)
        ' starts the drag.
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow
                row = view.GetDataRow(downHitInfo.RowHandle)
                ' The payload is the DataRow itself, and DragOver and DragDrop test for exactly
                ' that type. Marking the mouse event handled keeps the grid from treating the move
                ' as its own selection drag.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any DataRow payload is accepted by all three grids, and the effect is always Move.
    ''' </summary>
    Private Sub grcDanhSach_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles grcGiaoVien.DragOver, grcPhongHoc.DragOver, grcDanhSach.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Returns the rows the user currently sees. When a non-empty filter is active, a fresh
    ''' DataView over the bound table is built with the grid's criteria turned into a RowFilter.
    ''' Otherwise the bound DataView is returned. The fresh view does not carry the grid's sort.
    ''' </summary>
    Private Function GetFilteredDataView1(ByVal grid As DevExpress.XtraGrid.GridControl) As DataView
        ' Grid main view
        Dim view As ColumnView = CType(grid.MainView, ColumnView)
        ' Grid main view is null - Nothing to do
        If view Is Nothing Then
            Return Nothing
        End If
        If view.ActiveFilter IsNot Nothing AndAlso view.ActiveFilterEnabled AndAlso view.ActiveFilter.Expression <> "" Then
            Dim dt As DataTable = CType(view.DataSource, DataView).Table
            Dim dv As New DataView(dt)
            dv.RowFilter = CriteriaToWhereClauseHelper.GetDataSetWhere(view.ActiveFilterCriteria)
            Return dv
        End If
        Return TryCast(view.DataSource, DataView)
    End Function
    ''' <summary>
    ''' Only a drop onto grcDanhSach has an effect, and only when the dragged row has a non-blank
    ''' ID_CB column, as staff rows do. The target class is the row under the drop point, converted
    ''' from screen to grid coordinates.
    ''' </summary>
    Private Sub grcDanhSach_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles grcGiaoVien.DragDrop, grcPhongHoc.DragDrop, grcDanhSach.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim grid As GridControl = TryCast(sender, GridControl)
            Dim dtSource As DataTable = TryCast(grid.DataSource, DataTable)
            Dim _FromRow As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            Select Case grid.Name
                Case "grcDanhSach"
                    If _FromRow IsNot Nothing AndAlso _FromRow.Table IsNot dtSource Then
                        Dim hit As GridHitInfo = bgrvDanhSach.CalcHitInfo(grid.PointToClient(New Point(e.X, e.Y)))
                        If _FromRow.Table.Columns.Contains("ID_CB") AndAlso Not (_FromRow("ID_CB").ToString.Trim = "") Then

                            Dim ID_cb As String = _FromRow("ID_CB")
                            Dim Ho_ten As String = _FromRow("Ho_ten")
                            Dim Ma_cb As String = _FromRow("Ma_cb").ToString
                            Dim rowHandle As Integer = hit.RowHandle
                            ' Changed is set together with the new name and id, so that Save picks
                            ' this row up.
                            bgrvDanhSach.SetRowCellValue(rowHandle, "Changed", True)
                            bgrvDanhSach.SetRowCellValue(rowHandle, "Ho_ten_DieuPhoiMon", Ho_ten)
                            bgrvDanhSach.SetRowCellValue(rowHandle, "ID_CB_DieuPhoiMon", ID_cb)
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Because And and Or evaluate both sides, a missing focused column raises an error here, which
    ''' is swallowed, so the key then does nothing.
    ''' </summary>
    Private Sub bgrvDanhSach_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles bgrvDanhSach.KeyDown
        Try
            ' Delete clears the coordinator only when the focused column is his name or Ma_cb. It
            ' writes 0 and an empty name, and 0 is the same value Save writes for a class with no
            ' coordinator.
            If e.KeyCode = Keys.Delete And (bgrvDanhSach.FocusedColumn.FieldName = "Ho_ten_DieuPhoiMon" Or bgrvDanhSach.FocusedColumn.FieldName = "Ma_cb") Then

                bgrvDanhSach.SetFocusedRowCellValue("Changed", True)
                bgrvDanhSach.SetFocusedRowCellValue("ID_CB_DieuPhoiMon", 0)
                bgrvDanhSach.SetFocusedRowCellValue("Ho_ten_DieuPhoiMon", String.Empty)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows only the first panel; ToolStripButton2 brings both panels back.
    ''' </summary>
    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        Try
            SplitContainerControl2.PanelVisibility = SplitPanelVisibility.Panel1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            SplitContainerControl2.PanelVisibility = SplitPanelVisibility.Both
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Two vertically adjacent cells merge only when both their text and the value of the field
    ''' named in the column's Tag match. For example, with Tag "ID_mon", two rows both showing the
    ''' same subject name but with ID_mon 5 and 7 stay separate.
    ''' </summary>
    Private Sub bgrvDanhSach_CellMerge(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CellMergeEventArgs) Handles bgrvDanhSach.CellMerge
        Try
            Dim view As GridView = CType(sender, GridView)
            If view Is Nothing Then
                Return
            End If
            ' Returning without setting Handled leaves these columns to the grid's default merge
            ' rule. A column with no Tag fails at Tag.ToString, and the swallowed error has the
            ' same effect.
            If e.Column.OptionsColumn.AllowMerge = DefaultBoolean.False Or Not e.Column.Visible Then
                Return
            End If

            Dim val1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
            Dim Id1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))
            Dim val2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
            Dim Id2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))

            If Id1 = Id2 And val1 = val2 Then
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
    ''' Opens the dialog modally; this grid is not refreshed after it closes.
    ''' </summary>
    Private Sub btnPhanCaHoc_Click(sender As Object, e As EventArgs)
        Try
            Dim frm As New frmKhoaHocCaHoc

            frm.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the side panels for the focused class, keeping each grid's scroll position and
    ''' focus. It is also called with Nothing arguments after an ID_dts edit. When no row is
    ''' focused, the error is swallowed and the panels keep their old content.
    ''' </summary>
    Private Sub bgrvDanhSach_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles bgrvDanhSach.FocusedRowChanged
        Try
            Dim top = grvDaoTao.TopRowIndex
            Dim fc = grvDaoTao.FocusedRowHandle
            Dim topNo = grvDaoTaoChuaChon.TopRowIndex
            Dim fcNo = grvDaoTaoChuaChon.FocusedRowHandle
            Dim ID_mon As Integer = bgrvDanhSach.GetFocusedDataRow()("ID_mon").ToString
            If tabGiaoVien.SelectedPage.Name.ToString.ToLower = "tab_phamvi" Then
                ' ID_lops is the comma list of groups already linked to the class. Rows whose
                ' ID_lop is in it are ticked below.
                Dim arr As String() = bgrvDanhSach.GetFocusedDataRow()("ID_lops").ToString.Split(",")
                Dim chon As Boolean = True

                Dim dvlh = dtMon_LopHanhChinh_DaoTao.Copy.DefaultView
                dvlh.RowFilter = "ID_mon=" & ID_mon
                ' The list starts with 0 so the IN filter stays valid when the subject has no
                ' rows. For example, ID_lop 4 and 9 give "ID_lop IN (0,4,9)".
                Dim lop_ids As String = "0"
                For i = 0 To dvlh.Count - 1
                    lop_ids = lop_ids & "," & dvlh(i)("ID_lop").ToString
                Next
                ' Works on a copy, so ticking Chon here never alters dtDaoTao.
                Dim dtDT = dtDaoTao.Copy
                Dim dv = dtDT.DefaultView
                dv.RowFilter = "ID_lop IN (" & lop_ids & ")"
                dtDT = dv.ToTable
                For Each dr As DataRow In dtDT.Rows
                    If arr.Contains(dr("ID_lop")) Then
                        dr("Chon") = True
                    End If
                Next

                dv = dtDT.DefaultView
                ' The same filtered copy feeds both grids: ticked rows go to grcDaoTao and rows
                ' with Chon False go to grcDaoTaoChuaChon.
                dv.RowFilter = "Chon='True'"
                grcDaoTao.DataSource = dv.ToTable.Copy
                grvDaoTao.TopRowIndex = top
                grvDaoTao.FocusedRowHandle = fc

                dv.RowFilter = "Chon='False'"
                grcDaoTaoChuaChon.DataSource = dv.ToTable.Copy
                grvDaoTaoChuaChon.TopRowIndex = topNo
                grvDaoTaoChuaChon.FocusedRowHandle = fcNo
            Else

            End If
            If tabGiaoVien.SelectedPage.Name.ToString.ToLower = "tab_giaovien" Then
                ' With the box ticked, only teachers whose ID_bm equals the subject's ID_bm are
                ' shown, and a non-numeric ID_bm filters on 0. If the subject is not found in
                ' dtMon, the teacher grid keeps its previous source.
                If ckGiaoVien.Checked Then
                    Dim dr = dtMon.Select("ID_mon='" & ID_mon & "'")
                    If dr.Length > 0 Then
                        Dim id_mon_tuong_tu As Integer = IIf(IsNumeric(dr(0)("ID_bm")), dr(0)("ID_bm"), 0)
                        Dim dv As New DataView(dtGiaoVienMain)
                        dv.RowFilter = "ID_bm=" & id_mon_tuong_tu
                        grcGiaoVien.DataSource = dv.ToTable
                        grvGiaoVien.ExpandAllGroups()
                    End If
                Else
                    grcGiaoVien.DataSource = dtGiaoVienMain
                    grvGiaoVien.ExpandAllGroups()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ticking adds ID_dt to the class's ID_dts list; unticking rebuilds the list without that id.
    ''' For example, "0,5,8" minus 5 gives "0,8", and "0,8" minus 8 gives "0", which is stored as
    ''' empty.
    ''' </summary>
    Private Sub grvDaoTao_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDaoTao.CellValueChanged
        Try
            If e.Column.FieldName = "Chon_1" Then
                Dim ID_dt As Integer = grvDaoTao.GetRowCellValue(e.RowHandle, "ID_dt")
                Dim dts As String = bgrvDanhSach.GetFocusedDataRow()("ID_dts").ToString
                Dim ID_lop_tc As String = bgrvDanhSach.GetFocusedDataRow()("ID_lop_tc").ToString
                If grvDaoTao.GetRowCellValue(e.RowHandle, "Chon_1") Then
                    dts &= "," & ID_dt
                Else
                    Dim arr() As String = dts.Split(",")
                    dts = "0"
                    For i = 0 To arr.Length - 1
                        ' Rebuilding drops every copy of the id, together with any zeros and blank
                        ' parts left by earlier edits.
                        If Not arr(i) = ID_dt.ToString AndAlso arr(i) <> "0" AndAlso arr(i) <> "" Then
                            dts &= "," & arr(i)
                        End If
                    Next

                End If
                If dts = "0" Then dts = String.Empty
                Dim sSQL As String = "Update PLAN_LopTinChi_TC set ID_dts='" & dts.Replace("'", "''") & "' where ID_lop_tc=" & ID_lop_tc
                ' The list is written to the database straight away, then copied into the grid
                ' row, and the side panels are rebuilt so the row moves between the two programme
                ' grids.
                Connect.Execute(sSQL)
                bgrvDanhSach.SetFocusedRowCellValue("ID_dts", dts)
                bgrvDanhSach_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
