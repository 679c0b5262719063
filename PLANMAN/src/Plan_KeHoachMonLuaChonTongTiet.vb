' Lets the user build the set of period types that make up a total from a catalog, and saves that
' set to the Plan_KeHoachMonLuaChonTongTiet table. LoadData fills two grids: the catalog
' (grcDanhMuc) and the stored list (grcDanhSach). Catalog items already stored are left out of the
' catalog. Rows are moved between the grids by drag and drop: MouseDown and MouseMove start the
' drag, and each grid's DragDrop handler copies the row across and deletes it from the source
' grid. GenTongTiet rebuilds the formula label after every load, move or He_so edit.
' btnCapNhat_Click then reconciles the database with the list grid and sets Me.Tag to True on
' success.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Public Class Plan_KeHoachMonLuaChonTongTiet

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the list grid back to the database by matching rows on Loai_tiet. Stored rows missing
    ''' from the grid are deleted, matching rows get their He_so updated, and grid rows with no
    ''' stored match are inserted.
    ''' </summary>
    Private Sub btnCapNhat_Click(sender As Object, e As EventArgs) Handles btnCapNhat.Click
        Try
            ' Reads the stored rows fresh, so the comparison is made against the database rather
            ' than the table the grid was loaded with.
            Dim table = Connect.SelectTable("SELECT * FROM Plan_KeHoachMonLuaChonTongTiet", False, CType(300, CacheConnect.CacheExpiryTime))
            ' DataView.ToTable copies only the rows the view currently shows, so rows removed with
            ' DeleteSelectedRows are absent from this snapshot.
            Dim tableView = CType(Me.grvDanhSach.DataSource, DataView).ToTable()
            If tableView.Rows.Count = 0 Then
                ' An empty grid means nothing should remain stored, so the whole table is cleared
                ' in one statement.
                Connect.Execute("TRUNCATE TABLE Plan_KeHoachMonLuaChonTongTiet")
            Else
                '  xóa bản ghi của phần mềm nhưng trên lưới ko có bản ghi đó
                For Each rowTable As DataRow In table.Rows
                    ' First pass. For example, if the database holds types A, B and C and the grid
                    ' shows A and C, only B's row is deleted by its ID.
                    Dim rowKhongCoBG = tableView.Select($"Loai_tiet = '{rowTable("Loai_tiet")}'")
                    If rowKhongCoBG.Length = 0 Then
                        Dim paramDelete(0) As SqlParameter
                        paramDelete(0) = New SqlParameter("@ID", rowTable("ID"))
                        Connect.Execute("DELETE Plan_KeHoachMonLuaChonTongTiet WHERE ID = @ID", paramDelete)
                    End If
                Next

                For Each rowTable As DataRow In tableView.Rows
                    ' Second pass. The UPDATE changes only He_so, so Ten_loai_tiet on an existing
                    ' row keeps its stored text.
                    Dim BGcoTrongPM = table.Select($"Loai_tiet = '{rowTable("Loai_tiet")}'")
                    ' One or more matches update. Only zero matches fall through to an insert.
                    If BGcoTrongPM.Length >= 1 Then
                        Dim paramUpdate(1) As SqlParameter
                        paramUpdate(0) = New SqlParameter("@He_so", rowTable("He_so"))
                        paramUpdate(1) = New SqlParameter("@Loai_tiet", rowTable("Loai_tiet"))
                        Connect.Execute("UPDATE Plan_KeHoachMonLuaChonTongTiet SET He_so = @He_so WHERE Loai_tiet = @Loai_tiet", paramUpdate)

                    Else
                        '  thêm bản ghi mới
                        Dim param(2) As SqlParameter
                        param(0) = New SqlParameter("@Loai_tiet", rowTable("Loai_tiet"))
                        param(1) = New SqlParameter("@Ten_loai_tiet", rowTable("Ten_loai_tiet"))
                        param(2) = New SqlParameter("@He_so", rowTable("He_so"))
                        Connect.Execute("INSERT INTO Plan_KeHoachMonLuaChonTongTiet(Loai_tiet,Ten_loai_tiet,He_so) VALUES (@Loai_tiet,@Ten_loai_tiet,@He_so)", param)
                    End If
                Next
            End If
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Tag becomes True only once every delete, update and insert has run without throwing.
            Me.Tag = True
        Catch ex As Exception
            ' A failure shows the message and leaves Tag False.
            Me.Tag = False
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the splitter at half the form width on every resize; for example, a width of 900 puts
    ''' the splitter at 450.
    ''' </summary>
    Private Sub lorlaVia_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            Dim width As Double = Me.Width
            Me.SplitContainerControl1.SplitterPosition = CInt(width / 2)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub Plan_KeHoachMonLuaChonTongTiet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Tag starts False, so closing the form without a successful update leaves it False.
            Me.Tag = False
            LoadData()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub LoadData()
        Try
            ' The catalog is built in memory, then pruned against the stored rows so that no type
            ' appears in both grids.
            Dim dtDanhMuc As DataTable = mdlCommon.KhoiTaoThanhPhanMon()
            Dim table = Connect.SelectTable("SELECT * FROM Plan_KeHoachMonLuaChonTongTiet", False, CType(300, CacheConnect.CacheExpiryTime))
            ' Walks backwards so that RemoveAt does not shift rows not yet visited; removing index
            ' 3 leaves indexes 0 to 2 unchanged.
            For index = dtDanhMuc.Rows.Count - 1 To 0 Step -1
                Dim loaiTietGrid As String = dtDanhMuc.Rows(index)("Loai_tiet").ToString()
                Dim rowsBG As DataRow() = table.Select($"Loai_tiet = '{loaiTietGrid}'")
                If rowsBG.Length > 0 Then
                    dtDanhMuc.Rows.RemoveAt(index)
                End If
            Next
            grcDanhMuc.DataSource = dtDanhMuc
            grcDanhSach.DataSource = table
            ' Must run after grcDanhSach is bound, because GenTongTiet reads the list view's
            ' DataSource.
            GenTongTiet()
        Catch ex As Exception
            ' Disabling update keeps a grid that failed to load from being written back over the
            ' stored rows.
            btnCapNhat.Enabled = False
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the label text from the list grid in row order. For example, rows (A, 1.5) and (B, 2)
    ''' give "Tổng tiết = A * 1.5 + B * 2". With no rows the label reads "Tổng tiết = chưa xác
    ''' định". Any exception is swallowed, and whatever text was built so far is still shown.
    ''' </summary>
    Private Sub GenTongTiet()
        Dim infoTongTiet As String = "Tổng tiết = "
        Try
            If Not IsNothing(grcDanhSach.DataSource) Then
                Dim tableView = CType(Me.grvDanhSach.DataSource, DataView).ToTable()
                If tableView.Rows.Count = 0 Then
                    infoTongTiet &= "chưa xác định"
                Else
                    For i = 0 To tableView.Rows.Count - 1 Step 1
                        Dim row As DataRow = tableView.Rows(i)
                        ' The last row gets no trailing " + ", so the formula ends on a term.
                        If i = tableView.Rows.Count - 1 Then
                            infoTongTiet &= $"{row("Ten_loai_tiet")} * {row("He_so")}"
                        Else
                            infoTongTiet &= $"{row("Ten_loai_tiet")} * {row("He_so")} + "

                        End If
                    Next
                End If
            End If
        Catch ex As Exception

        End Try
        lbTongTietInfo.Text = infoTongTiet
    End Sub
#Region "DRAG DROP DATA"

    ''' <summary>
    ''' Shared by the MouseDown and MouseMove handlers of both grids. A value here means a left
    ''' press on a data row is waiting to become a drag, and Nothing means no drag is pending.
    ''' </summary>
    Private downHitInfo As GridHitInfo = Nothing


    Private Sub grvDanhSach_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvDanhSach.MouseDown, grvDanhMuc.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        ' Cleared on every press so that an old hit cannot start a drag.
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> Keys.None Then Return
        ' A drag is armed only for a plain left click on a data row. Negative row handles, such as
        ' group rows and the new-item row, are ignored.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then downHitInfo = hitInfo
    End Sub
    Private Sub grvDanhSach_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvDanhSach.MouseMove, grvDanhMuc.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso Not downHitInfo Is Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The drag threshold is the system drag size centred on the press point. For example,
            ' a 4x4 size at (100,50) gives a rectangle from (98,48) to (102,52).
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                ' Retrieve the datasource row to be dragged.
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' Initiate the drag-and-drop operation.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                ' Cleared so that one press starts at most one drag, and Handled stops the grid's
                ' own processing of this mouse move.
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    Private Sub grcDanhSach_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcDanhSach.DragOver, grcDanhMuc.DragOver
        ' Both grids accept any DataRow payload as a move. The DragDrop handlers decide whether
        ' the drop actually applies.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Moves a catalog row into the list. It acts only when the dragged row belongs to a different
    ''' table than the list's, so a drop onto the same grid changes nothing.
    ''' </summary>
    Private Sub grcDanhSach_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcDanhSach.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(DataRow)) Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                Dim grv As GridControl = TryCast(sender, GridControl)
                Dim tableRef As DataTable = TryCast(grv.DataSource, DataTable)
                Dim draggedRow As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                Select Case grv.Name
                    Case "grcDanhSach"
                        If draggedRow IsNot Nothing AndAlso tableRef IsNot Nothing AndAlso draggedRow.Table IsNot tableRef Then
                            Dim hitInfo As GridHitInfo = grvDanhSach.CalcHitInfo(grv.PointToClient(New Point(e.X, e.Y)))
                            Dim inCell As Boolean = True
                            grvDanhSach.AddNewRow()
                            ' Set field values.
                            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Loai_tiet"), grvDanhMuc.GetFocusedDataRow()("Loai_tiet"))
                            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ten_loai_tiet"), grvDanhMuc.GetFocusedDataRow()("Ten_loai_tiet"))
                            grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("He_so"), grvDanhMuc.GetFocusedDataRow()("He_so"))

                            ' Removing the catalog's selected rows completes the move, so the type
                            ' is not offered twice.
                            grvDanhMuc.DeleteSelectedRows()
                            GenTongTiet()
                        End If
                End Select
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every path. False lets it close without throwing when no wait form was
            ' shown.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the list drop: moves a list row back into the catalog. The next update then
    ''' deletes that type from the database, because the list no longer holds it.
    ''' </summary>
    Private Sub grcDanhMuc_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcDanhMuc.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(DataRow)) Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                Dim grv As GridControl = TryCast(sender, GridControl)
                Dim tableRef As DataTable = TryCast(grv.DataSource, DataTable)
                Dim draggedRow As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                Select Case grv.Name
                    Case "grcDanhMuc"
                        If draggedRow IsNot Nothing AndAlso tableRef IsNot Nothing AndAlso draggedRow.Table IsNot tableRef Then
                            Dim hitInfo As GridHitInfo = grvDanhMuc.CalcHitInfo(grv.PointToClient(New Point(e.X, e.Y)))
                            Dim inCell As Boolean = True
                            grvDanhMuc.AddNewRow()
                            ' Set field values.
                            grvDanhMuc.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhMuc.Columns("Loai_tiet"), grvDanhSach.GetFocusedDataRow()("Loai_tiet"))
                            grvDanhMuc.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhMuc.Columns("Ten_loai_tiet"), grvDanhSach.GetFocusedDataRow()("Ten_loai_tiet"))
                            grvDanhMuc.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhMuc.Columns("He_so"), grvDanhSach.GetFocusedDataRow()("He_so"))

                            grvDanhSach.DeleteSelectedRows()
                            GenTongTiet()
                        End If
                End Select
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

#End Region

    Private Sub grvDanhSach_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDanhSach.CellValueChanged
        ' Only He_so takes part in the formula label, so edits to other columns do not rebuild it.
        If e.Column.FieldName = "He_so" Then
            Dim newValue = e.Value
            GenTongTiet()
        End If
    End Sub
End Class
