' A room picker where the user moves rooms by drag and drop between two grids: grcDanhSach holds
' the chosen rooms and grcDanhSachPhong holds all the others. Load turns the comma-separated IDs
' from the constructor into one IN list and fills the two grids from matching IN and NOT IN
' queries. MouseDown records the pressed row and MouseMove starts dragging its DataRow. Each
' grid's DragDrop copies the other view's focused row into a new row and deletes that view's
' selected rows. Me.Tag tracks changes, and btnDuyet passes the chosen grid's ID_phong column to
' GetTableList to build mID_phong_chons.
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESSConnect
Public Class lorlaVia_ChonPhongHocs
    ''' <summary>
    ''' Raw comma-separated room IDs from the caller. It stays "0" when the constructor receives an
    ''' empty string.
    ''' </summary>
    Dim mID_phong_loads As String = "0"
    ''' <summary>
    ''' Read by the caller after the form closes. Only btnDuyet_Click assigns it, so closing through
    ''' btnThoat leaves it at "0".
    ''' </summary>
    Public mID_phong_chons As String = "0"
    ''' <summary>
    ''' Hit info from the last plain left-button press on a data row. Both views share it: MouseDown
    ''' sets or clears it, and MouseMove uses it and then clears it once a drag starts.
    ''' </summary>
    Dim downHitInfo As GridHitInfo = Nothing
    Public Sub New(ID_phongs As String)

        ' This call is required by the designer.
        InitializeComponent()
        If ID_phongs <> "" Then mID_phong_loads = ID_phongs
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Tag is reset to False only after Load, so it ends up True only if a drop or btnDuyet
    ''' happened.
    ''' </summary>
    Private Sub lorlaVia_MonTuongDuong_Item_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Load()
        'luu checl thay doi
        Me.Tag = False
    End Sub
    Private Sub Load()
        Dim tbDanhSach As DataTable, tbPhong As DataTable
        Dim idList As New List(Of String)
        ' Each part must parse as a Long, or it is dropped. Kept values are re-rendered by
        ' ToString, so " 07,x, 5" becomes "7,5" and only digits and commas reach the SQL text.
        For Each part As String In mID_phong_loads.Split(","c)
            Dim id As Long
            If Long.TryParse(part.Trim(), id) Then idList.Add(id.ToString())
        Next
        ' An empty list would produce "IN ()", which is not valid SQL, so a single "0" keeps both
        ' queries well formed.
        If idList.Count = 0 Then idList.Add("0")
        Dim safeIds As String = String.Join(",", idList)
        ' Chosen rooms, joined to their campus, building and floor names, with the same six
        ' columns and order as the second query. DragDrop copies rooms between the grids column by
        ' column, so it relies on these columns matching.
        tbDanhSach = Connect.SelectTable("SELECT a.ID_phong, b.Ten_co_so, d.Ten_nha, c.Ten_tang, a.So_phong, a.Suc_chua 
FROM dbo.dmPhongHoc a JOIN 
dbo.dmCOSODAOTAO b ON b.ID_co_so = a.ID_co_so JOIN 
dbo.dmTANG c ON c.ID_TANG = a.ID_tang JOIN 
dbo.dmTOANHA d ON d.ID_nha = a.ID_nha 
WHERE a.ID_phong IN (" + safeIds + ") 
ORDER BY b.Ten_co_so, d.Ten_nha, c.Ten_tang, a.So_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDanhSach.DataSource = tbDanhSach
        ' Same query with NOT IN, so the two grids split the rooms with no overlap.
        tbPhong = Connect.SelectTable("SELECT a.ID_phong, b.Ten_co_so, d.Ten_nha, c.Ten_tang, a.So_phong, a.Suc_chua 
FROM dbo.dmPhongHoc a JOIN 
dbo.dmCOSODAOTAO b ON b.ID_co_so = a.ID_co_so JOIN 
dbo.dmTANG c ON c.ID_TANG = a.ID_tang JOIN 
dbo.dmTOANHA d ON d.ID_nha = a.ID_nha 
WHERE a.ID_phong NOT IN (" + safeIds + ") 
ORDER BY b.Ten_co_so, d.Ten_nha, c.Ten_tang, a.So_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' The grid is bound to a new DataTable built from the default view, not to tbPhong itself.
        grcDanhSachPhong.DataSource = tbPhong.DefaultView.ToTable()
    End Sub
    ''' <summary>
    ''' Shared by both views. A press with any modifier key held (for example Ctrl or Shift for
    ''' multi-select) never arms a drag. Only a left press on a real data row does, since group and
    ''' special rows have negative handles.
    ''' </summary>
    Private Sub grvDanhSach_MouseDown(sender As Object, e As MouseEventArgs) Handles grvDanhSachPhong.MouseDown, grvDanhSach.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> Keys.None Then
            Return
        End If
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub
    ''' <summary>
    ''' A drag starts only after the pointer leaves a DragSize rectangle centred on the press point.
    ''' With a 4x4 drag size and a press at (100,50), the rectangle is (98,48,4,4), so a move to
    ''' (103,50) starts the drag.
    ''' </summary>
    Private Sub grvDanhSach_MouseMove(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseMove, grvDanhSachPhong.MouseMove
        Dim grid As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = grid.GetDataRow(downHitInfo.RowHandle)
                ' The DataRow travels as the drag payload. DragDrop uses it only for its type, its
                ' table and its columns.
                grid.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both grids accept any DataRow payload as a Move. Whether the drop does anything is decided
    ''' in the DragDrop handlers.
    ''' </summary>
    Private Sub grcDanhSach_DragOver(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragOver, grcDanhSachPhong.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub grcDanhSach_DragDrop(sender As Object, e As DragEventArgs) Handles grcDanhSach.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(DataRow)) Then
                ' The wait form is closed in Finally whether the drop succeeds, is ignored or
                ' throws.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                '
                Dim gc As GridControl = TryCast(sender, GridControl)
                Dim tb As DataTable = TryCast(gc.DataSource, DataTable)
                Dim r As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                Select Case gc.Name
                    Case "grcDanhSach"
                        ' Drops from this grid's own table are ignored, as are drops where the row
                        ' or the table is missing, so only a cross-grid drag moves a room.
                        If Not (r Is Nothing OrElse tb Is Nothing OrElse r.Table Is tb) Then
                            Dim hInfo As GridHitInfo = Me.grvDanhSach.CalcHitInfo(gc.PointToClient(New Point(e.X, e.Y)))
                            If (r.Table.Columns.Contains("ID_phong")) Then
                                ' -2147483647 is GridControl.NewItemRowHandle, the row just added.
                                ' Values come from the other view's focused row rather than from
                                ' r, and that view's selected rows are deleted, so this relies on
                                ' the dragged row being the focused, selected one.
                                Me.grvDanhSach.AddNewRow()
                                Me.grvDanhSach.SetRowCellValue(-2147483647, Me.grvDanhSach.Columns("ID_phong"), Me.grvDanhSachPhong.GetFocusedDataRow()("ID_phong"))
                                Me.grvDanhSach.SetRowCellValue(-2147483647, Me.grvDanhSach.Columns("Ten_co_so"), Me.grvDanhSachPhong.GetFocusedDataRow()("Ten_co_so"))
                                Me.grvDanhSach.SetRowCellValue(-2147483647, Me.grvDanhSach.Columns("Ten_nha"), Me.grvDanhSachPhong.GetFocusedDataRow()("Ten_nha"))
                                Me.grvDanhSach.SetRowCellValue(-2147483647, Me.grvDanhSach.Columns("Ten_tang"), Me.grvDanhSachPhong.GetFocusedDataRow()("Ten_tang"))
                                Me.grvDanhSach.SetRowCellValue(-2147483647, Me.grvDanhSach.Columns("So_phong"), Me.grvDanhSachPhong.GetFocusedDataRow()("So_phong"))
                                Me.grvDanhSach.SetRowCellValue(-2147483647, Me.grvDanhSach.Columns("Suc_chua"), Me.grvDanhSachPhong.GetFocusedDataRow()("Suc_chua"))
                                Me.grvDanhSachPhong.DeleteSelectedRows()
                                'luu checl thay doi
                                Me.Tag = True
                            End If
                        End If
                End Select
            End If
        Catch ex As Exception
            ' Any exception during the move is shown to the user instead of propagating out of the
            ' drop.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of grcDanhSach_DragDrop: dropping a chosen room back here unchooses it. Values come
    ''' from grvDanhSach's focused row, and grvDanhSach's selected rows are deleted.
    ''' </summary>
    Private Sub grcDanhSachPhong_DragDrop(sender As Object, e As DragEventArgs) Handles grcDanhSachPhong.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(DataRow)) Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra các điều kiện...")
                '
                Dim gc As GridControl = TryCast(sender, GridControl)
                Dim tb As DataTable = TryCast(gc.DataSource, DataTable)
                Dim r As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
                Select Case gc.Name
                    Case "grcDanhSachPhong" 'duyet vao danh sach phong = bo chon
                        If Not (r Is Nothing OrElse tb Is Nothing OrElse r.Table Is tb) Then
                            Dim hInfo As GridHitInfo = Me.grvDanhSachPhong.CalcHitInfo(gc.PointToClient(New Point(e.X, e.Y)))
                            If (r.Table.Columns.Contains("ID_phong")) Then
                                Me.grvDanhSachPhong.AddNewRow()
                                Me.grvDanhSachPhong.SetRowCellValue(-2147483647, Me.grvDanhSachPhong.Columns("ID_phong"), Me.grvDanhSach.GetFocusedDataRow()("ID_phong"))
                                Me.grvDanhSachPhong.SetRowCellValue(-2147483647, Me.grvDanhSachPhong.Columns("Ten_co_so"), Me.grvDanhSach.GetFocusedDataRow()("Ten_co_so"))
                                Me.grvDanhSachPhong.SetRowCellValue(-2147483647, Me.grvDanhSachPhong.Columns("Ten_nha"), Me.grvDanhSach.GetFocusedDataRow()("Ten_nha"))
                                Me.grvDanhSachPhong.SetRowCellValue(-2147483647, Me.grvDanhSachPhong.Columns("Ten_tang"), Me.grvDanhSach.GetFocusedDataRow()("Ten_tang"))
                                Me.grvDanhSachPhong.SetRowCellValue(-2147483647, Me.grvDanhSachPhong.Columns("So_phong"), Me.grvDanhSach.GetFocusedDataRow()("So_phong"))
                                Me.grvDanhSachPhong.SetRowCellValue(-2147483647, Me.grvDanhSachPhong.Columns("Suc_chua"), Me.grvDanhSach.GetFocusedDataRow()("Suc_chua"))
                                Me.grvDanhSach.DeleteSelectedRows()
                                'luu checl thay doi
                                Me.Tag = True
                            End If
                        End If
                End Select
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The view's DataSource is a DataView over the chosen rooms' table. ToTable snapshots its
    ''' current rows, including rows added by drops, before the IDs are collected. Tag=True tells
    ''' the caller the selection was confirmed.
    ''' </summary>
    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        Try
            Dim dtbPhong As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable()
            mID_phong_chons = GetTableList(dtbPhong, "ID_phong")
            Me.Tag = True
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
End Class
