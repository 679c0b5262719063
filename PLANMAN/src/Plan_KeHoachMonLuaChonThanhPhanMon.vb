' Lets the user move component types between two grids and save the chosen ones. grcDanhMuc holds
' the candidate types from mdlCommon.KhoiTaoThanhPhanMon, minus those already stored; grcDanhSach
' holds the stored rows of Plan_KeHoachMonLuaChonThanhPhanMon. A drag starts when MouseDown
' records the pressed row in downHitInfo and MouseMove then leaves the system drag rectangle.
' DragOver accepts any DataRow payload, and each grid's DragDrop handler copies the other view's
' focused row into a new row and deletes the other view's selected rows. Nothing reaches the
' database until btnCapNhat runs, and Me.Tag ends up True only after a save succeeds.
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Public Class Plan_KeHoachMonLuaChonThanhPhanMon

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        ' Closing does not save, so grid moves made since the last update are lost, and Tag keeps
        ' whatever value it already had.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Brings the stored table into line with the left grid. Stored rows whose Loai_tiet is gone
    ''' from the grid are deleted, types already stored get their He_so updated, and every
    ''' other grid row is inserted.
    ''' </summary>
    Private Sub btnCapNhat_Click(sender As Object, e As EventArgs) Handles btnCapNhat.Click
        Try
            ' The stored rows are read only to decide, for each Loai_tiet, whether to delete,
            ' update or insert it.
            Dim dt As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM Plan_KeHoachMonLuaChonThanhPhanMon", False, ESSConnect.CacheConnect.CacheExpiryTime.CacheShortTime)
            ' The view's DataView is copied to a plain table so the Select calls below can filter
            ' it the same way as the stored table.
            Dim dtb As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            If dtb.Rows.Count = 0 Then
                ESSConnect.Connect.Execute("TRUNCATE TABLE Plan_KeHoachMonLuaChonThanhPhanMon")
            Else
                For Each dr As DataRow In dt.Rows
                    ' Example: stored types A and B with grid types B and C deletes A here, then
                    ' the second loop updates B and inserts C.
                    If dtb.Select(String.Format("Loai_tiet = '{0}'", dr("Loai_tiet"))).Length = 0 Then
                        Dim delParam(0) As SqlClient.SqlParameter
                        delParam(0) = New SqlClient.SqlParameter("@ID", dr("ID"))
                        ESSConnect.Connect.Execute("DELETE Plan_KeHoachMonLuaChonThanhPhanMon WHERE ID = @ID", delParam)
                    End If
                Next
                For Each dr As DataRow In dtb.Rows
                    ' The update is keyed on Loai_tiet, not ID, so every stored row of that type
                    ' gets the grid's He_so, and Ten_loai_tiet is never rewritten.
                    If dt.Select(String.Format("Loai_tiet = '{0}'", dr("Loai_tiet"))).Length >= 1 Then
                        Dim updParam(1) As SqlClient.SqlParameter
                        updParam(0) = New SqlClient.SqlParameter("@He_so", dr("He_so"))
                        updParam(1) = New SqlClient.SqlParameter("@Loai_tiet", dr("Loai_tiet"))
                        ESSConnect.Connect.Execute("UPDATE Plan_KeHoachMonLuaChonThanhPhanMon SET He_so = @He_so WHERE Loai_tiet = @Loai_tiet", updParam)
                    Else
                        Dim aParam(2) As SqlClient.SqlParameter
                        aParam(0) = New SqlClient.SqlParameter("@Loai_tiet", dr("Loai_tiet"))
                        aParam(1) = New SqlClient.SqlParameter("@Ten_loai_tiet", dr("Ten_loai_tiet"))
                        aParam(2) = New SqlClient.SqlParameter("@He_so", dr("He_so"))
                        ESSConnect.Connect.Execute("INSERT INTO Plan_KeHoachMonLuaChonThanhPhanMon(Loai_tiet,Ten_loai_tiet,He_so) VALUES (@Loai_tiet,@Ten_loai_tiet,@He_so)", aParam)
                    End If
                Next
            End If
            ' The message comes before Tag is set, so Tag changes only once the user has closed
            ' it.
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Set only after every statement has run; any failure leaves it False and shows the
            ' error.
            Me.Tag = True
        Catch ex As Exception
            Me.Tag = False
            ' Any statements that ran before the failure have already been sent one by one, so the
            ' table may hold part of the changes.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub lorlaVia_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Try
            Dim doRong As Double = Me.Width
            ' The splitter is kept at half the form width: a width of 900 gives 450, and 901 gives
            ' 450.5, which CInt rounds to even, so also 450.
            SplitContainerControl1.SplitterPosition = CInt(doRong / 2)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub Plan_KeHoachMonLuaChonThanhPhanMon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Tag is reset on every load so that only a later successful update marks the form as
            ' saved.
            Me.Tag = False
            ' LoadData reports its own errors, so this outer Catch only silences anything it lets
            ' through.
            LoadData()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadData()
        Try
            Dim dt As DataTable = mdlCommon.KhoiTaoThanhPhanMon
            Dim dtb As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM Plan_KeHoachMonLuaChonThanhPhanMon", False, ESSConnect.CacheConnect.CacheExpiryTime.CacheShortTime)
            ' The loop walks backwards so RemoveAt never shifts rows that are still to be checked.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                ' Any candidate whose Loai_tiet is already stored is dropped, so a type appears in
                ' only one of the two grids when the form opens.
                Dim drs() As DataRow = dtb.Select(String.Format("Loai_tiet = '{0}'", dt.Rows(i)("Loai_tiet").ToString))
                If drs.Length > 0 Then
                    dt.Rows.RemoveAt(i)
                End If
            Next
            ' Both grids are bound to DataTables because the DragDrop handlers TryCast DataSource
            ' to DataTable and do nothing if that cast fails.
            grcDanhMuc.DataSource = dt
            grcDanhSach.DataSource = dtb
        Catch ex As Exception
            ' If loading fails, saving is disabled so that the incomplete grids cannot overwrite
            ' the stored table.
            btnCapNhat.Enabled = False
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' One shared field serves both views: it is set on a left press over a data row and cleared at
    ''' the next press or once a drag starts.
    ''' </summary>
    Dim downHitInfo As GridHitInfo = Nothing

    Private Sub grvDanhSach_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSach.MouseDown, grvDanhMuc.MouseDown
        downHitInfo = Nothing
        Dim gv As GridView = TryCast(sender, GridView)
        Dim hitInfo As GridHitInfo = gv.CalcHitInfo(New Point(e.X, e.Y))

        ' Presses with Ctrl, Shift or Alt held never start a drag, which leaves those clicks to
        ' the grid's own handling.
        If Control.ModifierKeys <> Keys.None Then Return

        ' Only non-negative row handles are data rows; headers, group rows and the new-item row
        ' give other handles and cannot start a drag.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub

    Private Sub grvDanhSach_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSach.MouseMove, grvDanhMuc.MouseMove
        Dim gv As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then

            Dim dragSize As Size = SystemInformation.DragSize
            ' The rectangle has the system drag size and is centred on the press point: a 4x4 size
            ' at (100,50) covers (98,48) to (102,52).
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then

                Dim row As DataRow = gv.GetDataRow(downHitInfo.RowHandle)
                ' The pressed row's DataRow is the drag payload; the drop handlers use it only to
                ' check the source table.
                gv.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                ' Marking the event handled stops the grid from also treating this move as a
                ' selection drag.
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    Private Sub grcDanhSach_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcDanhSach.DragOver, grcDanhMuc.DragOver
        ' Both grids share this handler, so either grid shows a Move cursor for any DataRow
        ' payload, including one from itself.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub grcDanhSach_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcDanhSach.DragDrop
        Try
            Try

                If e.Data.GetDataPresent(GetType(DataRow)) Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                    Dim gControl As GridControl = TryCast(sender, GridControl)
                    Dim dtTarget As DataTable = TryCast(gControl.DataSource, DataTable)
                    Dim dr As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                    Select Case gControl.Name
                        Case "grcDanhSach"
                            ' A row whose table is the target grid's own table is ignored, so
                            ' dropping a row back onto its own grid does nothing.
                            If dr IsNot Nothing AndAlso dtTarget IsNot Nothing AndAlso dr.Table IsNot dtTarget Then
                                Dim info As GridHitInfo = grvDanhSach.CalcHitInfo(gControl.PointToClient(New Point(e.X, e.Y)))

                                Dim valid_drop As Boolean = True

                                grvDanhSach.AddNewRow()
                                ' The copied values come from grvDanhMuc's focused row, not from
                                ' the dragged DataRow dr.
                                grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Loai_tiet"), grvDanhMuc.GetFocusedDataRow()("Loai_tiet"))
                                grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ten_loai_tiet"), grvDanhMuc.GetFocusedDataRow()("Ten_loai_tiet"))
                                grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("He_so"), grvDanhMuc.GetFocusedDataRow()("He_so"))
                                ' Every selected row in grvDanhMuc is deleted, even though only
                                ' one row was added above.
                                grvDanhMuc.DeleteSelectedRows()

                            End If
                    End Select
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try

        Finally
            ' The Finally closes the wait form whichever way the drop ends, including when no
            ' DataRow was present.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub grcDanhMuc_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcDanhMuc.DragDrop
        Try
            Try

                If e.Data.GetDataPresent(GetType(DataRow)) Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                    Dim gControl As GridControl = TryCast(sender, GridControl)
                    Dim dtTarget As DataTable = TryCast(gControl.DataSource, DataTable)
                    Dim dr As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                    Select Case gControl.Name
                        Case "grcDanhMuc"
                            ' This is the reverse of the grcDanhSach drop: rows from the stored
                            ' grid go back to the candidates and only count as removed once the
                            ' update runs.
                            If dr IsNot Nothing AndAlso dtTarget IsNot Nothing AndAlso dr.Table IsNot dtTarget Then
                                Dim info As GridHitInfo = grvDanhMuc.CalcHitInfo(gControl.PointToClient(New Point(e.X, e.Y)))

                                Dim valid_drop As Boolean = True

                                grvDanhMuc.AddNewRow()
                                grvDanhMuc.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhMuc.Columns("Loai_tiet"), grvDanhSach.GetFocusedDataRow()("Loai_tiet"))
                                grvDanhMuc.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhMuc.Columns("Ten_loai_tiet"), grvDanhSach.GetFocusedDataRow()("Ten_loai_tiet"))
                                grvDanhMuc.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhMuc.Columns("He_so"), grvDanhSach.GetFocusedDataRow()("He_so"))
                                ' The source rows are deleted from grvDanhSach's bound table, so
                                ' the next update deletes their Loai_tiet from the stored table.
                                grvDanhSach.DeleteSelectedRows()

                            End If
                    End Select
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try

        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' He_so edits stay in the grid's table until btnCapNhat sends each row's He_so in its UPDATE
    ''' or INSERT.
    ''' </summary>
    Private Sub grvDanhSach_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDanhSach.CellValueChanged
        If e.Column.FieldName = "He_so" Then
            Dim heso As Object = e.Value
        End If
    End Sub
End Class
