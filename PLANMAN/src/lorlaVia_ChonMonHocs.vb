' Shows two grids of subjects joined to dmBoMon and dmKhoa: the ones whose ID_mon is in the given
' list, and all the rest. The user moves subjects between the grids by dragging rows. The
' constructor fixes the ID list that Load splits on. The mouse handlers record a left-button press
' on a row and start a DataRow drag once the pointer leaves the system drag rectangle; the drop
' handlers then copy the row into the target grid and delete it from the source. Accepting stores
' the ID_mon values left in grcDanhSach in mID_mon_chons, and Tag tells whether a move or an
' accept happened.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo


Public Class lorlaVia_ChonMonHocs

    ''' <summary>
    ''' ID list that Load puts into both the IN and NOT IN clauses; it stays "0" unless the
    ''' constructor receives a valid list.
    ''' </summary>
    Private mID_mon_loads As String = "0"
    ''' <summary>
    ''' Comma-separated ID_mon values of the first grid; only btnDuyet sets it, so otherwise it
    ''' keeps "0".
    ''' </summary>
    Public mID_mon_chons As String = "0"
    Public Sub New(ByVal ID_mons As String)
        InitializeComponent()
        ' Only whole numbers separated by commas, with optional spaces, are kept. For example "12,
        ' 7,30" passes, while "12;7" or "" leave "0", so only digits, commas and spaces ever reach
        ' the SQL text.
        If ID_mons <> "" AndAlso System.Text.RegularExpressions.Regex.IsMatch(ID_mons, "^\s*\d+(\s*,\s*\d+)*\s*$") Then mID_mon_loads = ID_mons

    End Sub

    Private Sub lorlaVia_MonTuongDuong_Item_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load()
        ' Tag is reset to False after loading and becomes True only when a row is moved or the
        ' choice is accepted.
        Me.Tag = False
    End Sub
    Private Sub Load()

        Dim table As DataTable
        Dim sqlSelect = "SELECT c.ID_khoa, c.Ten_khoa, b.ID_bm, b.Bo_mon, ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh " & vbCrLf &
                        "FROM dbo.dmMonHoc a LEFT JOIN " & vbCrLf &
                        "dmBoMon b ON a.ID_bm = b.ID_bm LEFT JOIN " & vbCrLf &
                        "dmKhoa c ON c.ID_khoa = b.ID_khoa WHERE 1=1"
        ' With the default "0" this asks for ID_mon 0 only, and the NOT IN query below returns
        ' every other subject, so the two grids split the list without overlap.
        Dim sql = String.Format("{0} AND ID_mon IN ({1}) ORDER BY c.ID_khoa, b.ID_bm", sqlSelect, mID_mon_loads)
        table = ESSConnect.Connect.SelectTable(sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDanhSach.DataSource = table

        sql = String.Format("{0} AND ID_mon NOT IN ({1}) ORDER BY c.ID_khoa, b.ID_bm", sqlSelect, mID_mon_loads)
        table = ESSConnect.Connect.SelectTable(sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDanhSachMon.DataSource = table

    End Sub
    ''' <summary>
    ''' Hit info of the last plain left-button press on a data row, shared by both grids; Nothing
    ''' means no drag is pending.
    ''' </summary>
    Private downHitInfo As GridHitInfo = Nothing

    Private Sub grvDanhSach_MouseDown(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseDown, grvDanhSachMon.MouseDown
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' A held modifier key leaves downHitInfo as Nothing, so Shift or Ctrl clicks never start a
        ' drag.
        If Control.ModifierKeys <> Keys.None Then Return
        ' Negative row handles are skipped, so a press on a non-data row never arms a drag.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub

    Private Sub grvDanhSach_MouseMove(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseMove, grvDanhSachMon.MouseMove
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' Builds a rectangle of the system drag size centred on the press point. With a 4x4
            ' size and a press at (100,50), it covers x 98–101 and y 48–51, so moving to (103,50)
            ' starts the drag.
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim dragRow As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                view.GridControl.DoDragDrop(dragRow, DragDropEffects.Move)
                ' Clearing it stops later moves from starting a second drag. Marking the event
                ' handled keeps the grid from also processing this move.
                downHitInfo = Nothing
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    Private Sub grcDanhSach_DragOver(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragOver, grcDanhSachMon.DragOver
        ' Only DataRow payloads, as sent by MouseMove, may be dropped; anything else shows the
        ' no-drop effect.
        If (e.Data.GetDataPresent(GetType(DataRow))) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub grcDanhSach_DragDrop(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(DataRow)) Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                Dim view As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
                Dim gridTable = TryCast(view.DataSource, DataTable)
                Dim dataRow As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                Select Case view.Name
                    Case grcDanhSach.Name
                        ' A row dropped back on its own grid is ignored, because its Table is the
                        ' grid's own DataTable.
                        If dataRow IsNot Nothing AndAlso gridTable IsNot Nothing AndAlso dataRow.Table IsNot gridTable Then

                            Dim downHitInfo As GridHitInfo = Me.grvDanhSach.CalcHitInfo(view.PointToClient(New Point(e.X, e.Y)))
                            If dataRow.Table.Columns.Contains("ID_mon") Then
                                grvDanhSach.AddNewRow()
                                ' Values are read from the other grid's focused row rather than
                                ' from the dropped DataRow, and only these four columns are
                                ' copied. The ID_khoa, Ten_khoa, ID_bm and Bo_mon cells of the new
                                ' row are left empty.
                                grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("ID_mon"), grvDanhSachMon.GetFocusedDataRow()("ID_mon"))
                                grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ky_hieu"), grvDanhSachMon.GetFocusedDataRow()("Ky_hieu"))
                                grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("Ten_mon"), grvDanhSachMon.GetFocusedDataRow()("Ten_mon"))
                                grvDanhSach.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSach.Columns("So_hoc_trinh"), grvDanhSachMon.GetFocusedDataRow()("So_hoc_trinh"))
                                ' Deleting the selected source rows right after the copy keeps
                                ' each moved ID_mon in just one grid.
                                grvDanhSachMon.DeleteSelectedRows()
                                Me.Tag = True
                            End If
                        End If

                End Select

            End If
        Catch ex As Exception
            ' Any failure during the move is shown as a message, and the Finally block closes the
            ' wait form opened above in every case.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of grcDanhSach_DragDrop for the opposite direction: it copies grvDanhSach's focused
    ''' row into the second grid and deletes the selected rows from the first.
    ''' </summary>
    Private Sub grcDanhSachMon_DragDrop(sender As Object, e As DragEventArgs) Handles grcDanhSachMon.DragDrop
        Try

            If e.Data.GetDataPresent(GetType(DataRow)) Then
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                Dim view As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
                Dim gridTable = TryCast(view.DataSource, DataTable)
                Dim dataRow As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                Select Case view.Name
                    Case grcDanhSachMon.Name
                        If dataRow IsNot Nothing AndAlso gridTable IsNot Nothing AndAlso dataRow.Table IsNot gridTable Then

                            Dim downHitInfo As GridHitInfo = Me.grvDanhSachMon.CalcHitInfo(view.PointToClient(New Point(e.X, e.Y)))
                            If dataRow.Table.Columns.Contains("ID_mon") Then
                                grvDanhSachMon.AddNewRow()
                                grvDanhSachMon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachMon.Columns("ID_mon"), grvDanhSach.GetFocusedDataRow()("ID_mon"))
                                grvDanhSachMon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachMon.Columns("Ky_hieu"), grvDanhSach.GetFocusedDataRow()("Ky_hieu"))
                                grvDanhSachMon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachMon.Columns("Ten_mon"), grvDanhSach.GetFocusedDataRow()("Ten_mon"))
                                grvDanhSachMon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachMon.Columns("So_hoc_trinh"), grvDanhSach.GetFocusedDataRow()("So_hoc_trinh"))
                                grvDanhSach.DeleteSelectedRows()
                                Me.Tag = True
                            End If
                        End If

                End Select

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        Try
            ' The view's DataSource is its DataView; ToTable takes a snapshot that includes rows
            ' added by drops and leaves out deleted ones.
            Dim _Table As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable()
            mID_mon_chons = mdlCommon.GetTableList(_Table, "ID_mon")
            Me.Tag = True
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lorlaVia_ChonMonHocs_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Keeps the two panels at equal width; for example, a splitter 900 pixels wide puts the
        ' divider at 450.
        SplitContainerControl1.SplitterPosition = CInt(SplitContainerControl1.Width / 2)
    End Sub
End Class
