' The form pairs training-program rows with rooms: the upper grid lists program rows with their
' assigned rooms, and the lower grid lists rooms in groups. Dragging a room row onto a program row
' deletes any existing pairing of that program and room, inserts it again, then reloads the
' program grid. Pressing Delete on a room cell of a program row removes that pairing. MouseDown
' records the pressed row, MouseMove starts the drag once the pointer leaves the system drag
' rectangle, and only the program grid's DragDrop handler writes anything.
Imports DevExpress.Data
Imports ESSConnect.Connect
Imports DevExpress.Utils
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns

Public Class frmGanPhongCTDT
    ''' <summary>
    ''' Each refresh replaces these tables and rebinds them as grid data sources; DragDrop reads the
    ''' program table back through the grid's DataSource.
    ''' </summary>
    Dim dtPhongHoc, dtMonHoc As DataTable
    ''' <summary>
    ''' Stays False until Load has filled both grids, so the two checkbox-change methods cannot
    ''' reload during setup.
    ''' </summary>
    Private mLoader As Boolean = False
    ''' <summary>
    ''' Shared by the MouseDown and MouseMove handlers of both views; it holds the row pressed with
    ''' the left button and is cleared on every new press and once a drag begins.
    ''' </summary>
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Nothing
    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        Call RefreshHocPhan()
        Call RefreshPhongHoc()
    End Sub

    Private Sub RefreshHocPhan()
        ' Scroll position and focus are saved as positions and restored after rebinding, so the
        ' view stays in place when the reload returns rows in the same order.
        Dim [sTop] As Integer = grvHocPhan.TopRowIndex
        Dim sFocus As Integer = grvHocPhan.FocusedRowHandle
        dtMonHoc = ESSConnect.Connect.SelectTable("PLAN_ChuongTrinhDaoTao_PhongHocUT_LoadAll", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        dtMonHoc.Columns.Add("Changed", GetType(System.Boolean))
        grcHocPhan.DataSource = dtMonHoc
        grvHocPhan.FocusedRowHandle = sFocus
        grvHocPhan.TopRowIndex = [sTop]
        grvHocPhan.BestFitColumns()
    End Sub
    Private Sub RefreshPhongHoc()
        dtPhongHoc = ESSConnect.Connect.SelectTableSP("PLAN_PhongHoc_LoadALL", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        grcPhongHoc.DataSource = dtPhongHoc
        ' Room rows are grouped, so groups are expanded to make every room visible and draggable.
        grvPhongHoc.ExpandAllGroups()
        grvPhongHoc.BestFitColumns()
    End Sub

    Private Sub ckMonThucHanh_CheckedChanged(sender As Object, e As EventArgs)
        If mLoader = True Then RefreshHocPhan()
    End Sub

    Private Sub ckPhongThucHanh_CheckedChanged(sender As Object, e As EventArgs)
        If mLoader = True Then Call RefreshPhongHoc()
    End Sub

    Private Sub frmGanPhongMonThucHanh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call mdlCommon.FormatGridControl(grcHocPhan, Nothing)
        Call mdlCommon.FormatGridControl(grcPhongHoc, Nothing)
        ' The reload handler is reused with empty arguments, and mLoader is set only afterwards.
        Call btnReload_Click(Nothing, Nothing)
        mLoader = True
    End Sub
    Private Sub grvHinhThuc_MouseDown(sender As Object, e As MouseEventArgs) Handles grvPhongHoc.MouseDown, grvHocPhan.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' Holding any modifier key leaves downHitInfo empty, so MouseMove starts no drag.
        If Control.ModifierKeys <> Keys.None Then Exit Sub
        ' Only data rows qualify; group rows and headers have negative or invalid handles.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then downHitInfo = hitInfo

    End Sub
    Private Sub grvHinhThuc_MouseMove(sender As Object, e As MouseEventArgs) Handles grvPhongHoc.MouseMove, grvHocPhan.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The rectangle is centred on the press point, e.g. DragSize 4x4 and a press at
            ' (100,50) give a box from (98,48) to (102,52); moving outside it starts the drag.
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                ' Marking the event handled stops the grid from also treating the move as a
                ' selection.
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    Private Sub grcDanhSach_DragOver(sender As Object, e As DragEventArgs) Handles grcHocPhan.DragOver, grcPhongHoc.DragOver
        ' Both grids accept a DataRow drop, but only the program grid acts on it.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub grcDanhSach_DragDrop(sender As Object, e As DragEventArgs) Handles grcHocPhan.DragDrop, grcPhongHoc.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim grc As GridControl, dt As DataTable
            grc = TryCast(sender, GridControl)
            dt = TryCast(grc.DataSource, DataTable)

            Dim dr As DataRow
            dr = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            Select Case grc.Name.ToLower
                Case "grchocphan"
                    ' A row whose table is the program table was dragged inside the same grid and
                    ' is ignored, so only rows from the room grid are applied.
                    If dr IsNot Nothing AndAlso dt IsNot Nothing AndAlso dr.Table IsNot dt Then
                        Dim hit As GridHitInfo = grvHocPhan.CalcHitInfo(grc.PointToClient(New Point(e.X, e.Y)))
                        ' A non-numeric room ID becomes 0.
                        Dim iID_phong As Integer = IIf(IsNumeric(dr("ID_phong")), dr("ID_phong"), 0)
                        Dim iSuc_chua As Integer = IIf(IsNumeric(dr("Suc_chua")), dr("Suc_chua"), 0)

                        Dim sSoPhong As String = dr("So_phong").ToString
                        Dim id As Integer = hit.RowHandle
                        ' Dropping on a group row or empty space gives a negative handle and does
                        ' nothing.
                        If id < 0 Then Exit Sub
                        Dim ID_dt As Integer = grvHocPhan.GetRowCellValue(id, "ID_dt").ToString
                        Dim sSQL As String = ""
                        ' Deleting first means a repeated drop of the same room leaves one
                        ' pairing, not two.
                        sSQL = "Delete FROM PLAN_ChuongTrinhDaoTao_PhongHocUT WHERE ID_dt=" & ID_dt & " AND ID_phong=" & iID_phong
                        ESSConnect.Connect.Execute(sSQL)
                        sSQL = "INSERT INTO PLAN_ChuongTrinhDaoTao_PhongHocUT(ID_dt,ID_phong) VALUES (" & ID_dt & "," & iID_phong & ")"
                        ESSConnect.Connect.Execute(sSQL)
                        Call RefreshHocPhan()
                    End If
            End Select
        End If
    End Sub

    Private Sub bgrvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grvHocPhan.KeyDown
        Try
            ' Key code 46 is the Delete key; it acts only while a room-number or capacity cell is
            ' focused.
            If e.KeyCode = 46 And (grvHocPhan.FocusedColumn.FieldName = "So_phong" Or grvHocPhan.FocusedColumn.FieldName = "Suc_chua") Then
                Dim ID_dt As Integer = grvHocPhan.GetFocusedDataRow()("ID_dt").ToString
                Dim iID_phong As Integer = IIf(IsNumeric(grvHocPhan.GetFocusedDataRow()("ID_phong")), grvHocPhan.GetFocusedDataRow()("ID_phong"), 0)
                ' Rows with no room (non-numeric ID, read as 0) have nothing to delete.
                If iID_phong > 0 Then
                    'Delete phong hoc
                    Dim sSql As String = ""
                    sSql = "Delete FROM PLAN_ChuongTrinhDaoTao_PhongHocUT WHERE ID_dt=" & ID_dt & " AND ID_phong=" & iID_phong
                    ESSConnect.Connect.Execute(sSql)
                    Call RefreshHocPhan()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grvHocPhan_CellMerge(sender As Object, e As CellMergeEventArgs) Handles grvHocPhan.CellMerge
        Try
            Dim View As GridView = CType(sender, GridView)
            If View Is Nothing Then Return
            ' Columns with AllowMerge True and hidden columns keep the grid's default merging. Any
            ' other column merges two cells only when both the cell values and the values of the
            ' field named by the column's Tag match. A column without a Tag throws, and the
            ' exception is swallowed, leaving default merging.
            If e.Column.OptionsColumn.AllowMerge = DefaultBoolean.True Or e.Column.Visible = False Then
                Return
            End If
            Dim sValue1 As String = System.Convert.ToString(View.GetRowCellValue(e.RowHandle1, e.Column))
            Dim sTag1 As String = System.Convert.ToString(View.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString()))
            Dim sValue2 As String = System.Convert.ToString(View.GetRowCellValue(e.RowHandle2, e.Column))
            Dim sTag2 As String = System.Convert.ToString(View.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString()))
            If sTag1 = sTag2 And sValue1 = sValue2 Then
                e.Merge = True
                e.Handled = True
            Else
                e.Merge = False
                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
End Class
