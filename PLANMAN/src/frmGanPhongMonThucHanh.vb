' Lets the user link subjects to practice rooms by dragging a room row from grcPhongHoc onto a
' subject row in grcHocPhan. On load, both grids are formatted and filled, and only then is
' mLoader set, so the checkbox handlers refresh nothing during setup. MouseDown records the
' pressed row, MouseMove starts a drag once the pointer leaves the system drag rectangle, DragOver
' accepts DataRow payloads, and DragDrop writes the link to PLAN_DM_MonHoc_PhongThucHanh and
' reloads the subjects. The Delete key removes a link, and CellMerge merges cells only within the
' same group value.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class frmGanPhongMonThucHanh
    Private dtPhongHoc As DataTable
    Private dtMonHoc As DataTable
    ''' <summary>
    ''' Stays False until the first load finishes, so CheckedChanged fired during form setup does
    ''' not trigger a second reload.
    ''' </summary>
    Private mLoader As Boolean = False
    ''' <summary>
    ''' Drag origin set by MouseDown on a data row; it is cleared on every mouse down and once a
    ''' drag starts.
    ''' </summary>
    Private downHitInfo As GridHitInfo = Nothing
    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        RefreshHocPhan()
        RefreshPhongHoc()
    End Sub

    Private Sub RefreshHocPhan()
        ' Scroll position and focus are saved because rebinding resets them; they are restored by
        ' row handle, which is a position, so after a filter change the handle may point to a
        ' different subject.
        Dim iTopRowIndex As Integer = grvHocPhan.TopRowIndex
        Dim iFocusedRowHandle As Integer = grvHocPhan.FocusedRowHandle

        dtMonHoc = ESSConnect.Connect.SelectTable("PLAN_MonHoc_PhongThucHanh_LoadAll", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

        ' The filter and ToTable copy only the matching rows into a new table, which replaces
        ' dtMonHoc.
        If ckMonThucHanh.Checked Then
            With dtMonHoc.DefaultView
                .RowFilter = "IsMonThucHanh = 1"
                dtMonHoc = .ToTable
            End With
        End If

        dtMonHoc.Columns.Add("Changed", GetType(Boolean))
        grcHocPhan.DataSource = dtMonHoc

        grvHocPhan.FocusedRowHandle = iFocusedRowHandle
        grvHocPhan.TopRowIndex = iTopRowIndex
        grvHocPhan.BestFitColumns()
    End Sub

    Private Sub RefreshPhongHoc()
        dtPhongHoc = ESSConnect.Connect.SelectTableSP("PLAN_PhongHoc_LoadALL", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

        ' When checked, keeps only rooms whose ID_loai_phong is 4, again as a copied table.
        If ckPhongThucHanh.Checked Then
            With dtPhongHoc.DefaultView
                .RowFilter = "ID_loai_phong=4"
                dtPhongHoc = .ToTable
            End With
        End If

        grcPhongHoc.DataSource = dtPhongHoc
        ' Expanding groups keeps room rows visible instead of collapsed under group rows.
        grvPhongHoc.ExpandAllGroups()
        grvPhongHoc.BestFitColumns()
    End Sub

    Private Sub ckMonThucHanh_CheckedChanged(sender As Object, e As EventArgs) Handles ckMonThucHanh.CheckedChanged
        If mLoader Then
            RefreshHocPhan()
        End If
    End Sub

    Private Sub ckPhongThucHanh_CheckedChanged(sender As Object, e As EventArgs) Handles ckPhongThucHanh.CheckedChanged
        If mLoader Then
            RefreshPhongHoc()
        End If
    End Sub

    Private Sub frmGanPhongMonThucHanh_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormatGridControl(grcHocPhan, Nothing)
        FormatGridControl(grcPhongHoc, Nothing)
        ' Reuses the reload handler to fill both grids; mLoader is set afterwards.
        btnReload_Click(Nothing, Nothing)
        mLoader = True
    End Sub

    Private Sub grvHinhThuc_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvPhongHoc.MouseDown, grvHocPhan.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' Any held modifier key cancels drag tracking, and downHitInfo stays Nothing.
        If Control.ModifierKeys <> Keys.None Then Return
        ' Negative row handles (group rows, headers) are excluded, so only real data rows can be
        ' dragged.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub
    Private Sub grvHinhThuc_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvPhongHoc.MouseMove, grvHocPhan.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The rectangle is centred on the press point. For example, with a 4x4 drag size and a
            ' press at (100,50), it spans (98,48) to (102,52), so moving to (103,50) starts the
            ' drag.
            Dim dragRect As New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' The DataRow itself is the payload; marking the mouse event Handled keeps the
                ' grid from treating the move as a selection.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    Private Sub grcDanhSach_DragOver(sender As Object, e As DragEventArgs) Handles grcHocPhan.DragOver, grcPhongHoc.DragOver
        ' Only DataRow payloads are accepted; anything else shows no drop effect.
        If (e.Data.GetDataPresent(GetType(DataRow))) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub grcDanhSach_DragDrop(sender As Object, e As DragEventArgs) Handles grcHocPhan.DragDrop, grcPhongHoc.DragDrop
        If (e.Data.GetDataPresent(GetType(DataRow))) Then
            ' Read the drop data from the e.Data object.
            Dim gr As GridControl = TryCast(sender, GridControl)
            Dim dtGroup As DataTable = TryCast(gr.DataSource, DataTable)


            'phong hoc 
            'tu nguon cay mon
            Dim rowSource As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            ' Only drops onto the subject grid do anything; drops onto the room grid fall through.
            Select Case gr.Name.ToLower
                Case "grchocphan"
                    If Not rowSource Is Nothing AndAlso Not dtGroup Is Nothing Then
                        ' A row from the subject table itself is ignored, so only room rows create
                        ' links.
                        If rowSource.Table Is dtGroup Then
                            Return
                        End If

                        ' Drag coordinates are in screen space and must be converted to client
                        ' space before the hit test.
                        Dim dropPoint As Point = gr.PointToClient(New Point(e.X, e.Y))
                        Dim hInfo As GridHitInfo = grvHocPhan.CalcHitInfo(dropPoint)

                        ' A non-numeric room ID becomes 0, and that value is still written to the
                        ' link table.
                        Dim idPhong As Integer = If(IsNumeric(rowSource.Item("ID_phong")), rowSource.Item("ID_phong"), 0)
                        Dim SucChua As Integer = If(IsNumeric(rowSource.Item("Suc_chua")), rowSource.Item("Suc_chua"), 0)
                        Dim soPhong As String = rowSource.Item("So_phong").ToString

                        Dim rowHandle As Integer = hInfo.RowHandle
                        ' A drop on empty space or on a group row is ignored.
                        If rowHandle < 0 Then Return
                        ' The value is read as a string and implicitly converted to Integer.
                        Dim ID_Mon As Integer = grvHocPhan.GetRowCellValue(rowHandle, "ID_mon").ToString


                        Dim sSQL As String = ""
                        'Delete trong table cha

                        sSQL = "Delete FROM PLAN_DM_MonHoc_PhongThucHanh WHERE ID_mon=" & ID_Mon & " AND ID_phong=" & idPhong
                        ESSConnect.Connect.Execute(sSQL)


                        'Insert trong table cha
                        sSQL = "INSERT INTO PLAN_DM_MonHoc_PhongThucHanh(ID_mon,ID_phong) VALUES (" & ID_Mon & "," & idPhong & ")"
                        ESSConnect.Connect.Execute(sSQL)

                        RefreshHocPhan()
                    End If
            End Select
        End If
    End Sub

    Private Sub bgrvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grvHocPhan.KeyDown
        Try
            ' Delete acts only on the room columns So_phong or Suc_chua of the focused subject
            ' row.
            If e.KeyCode = Keys.Delete And (grvHocPhan.FocusedColumn.FieldName = "So_phong" Or grvHocPhan.FocusedColumn.FieldName = "Suc_chua") Then
                Dim ID_mon As Integer = grvHocPhan.GetFocusedDataRow().Item("ID_mon").ToString
                Dim idPhong As Integer = If(IsNumeric(grvHocPhan.GetFocusedDataRow().Item("ID_phong")), grvHocPhan.GetFocusedDataRow().Item("ID_phong"), 0)
                ' An ID_phong of 0 or a non-numeric one means no room is linked, so nothing is
                ' deleted.
                If idPhong > 0 Then
                    'Xoa 
                    Dim sSQL As String = ""
                    sSQL = "Delete FROM PLAN_DM_MonHoc_PhongThucHanh WHERE ID_mon=" & ID_mon & " AND ID_phong=" & idPhong
                    ESSConnect.Connect.Execute(sSQL)

                    'Load lai
                    RefreshHocPhan()
                End If
            End If
        Catch ex As Exception
            ' Any error, such as having no focused row, is shown to the user rather than thrown.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub grvHocPhan_CellMerge(sender As Object, e As CellMergeEventArgs) Handles grvHocPhan.CellMerge
        Try
            dim view as GridView= CType(sender, GridView)
            If view Is Nothing Then Exit Sub 
            ' Hidden or non-mergeable columns leave Handled False, so the grid's default merge
            ' applies.
            if e.Column.OptionsColumn.AllowMerge = DefaultBoolean.False Or Not e.Column.Visible then
                exit sub
            end if
            Dim val1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
            ' The column Tag must hold the field name of a grouping column; if Tag is Nothing, the
            ' exception is swallowed and default merging applies.
            Dim val1Group As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString()))
            Dim val2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
            Dim val2Group As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString()))
            ' Two cells with the same room number but different group values stay unmerged, which
            ' keeps merges inside one subject.
            If val1Group=val2Group And val1=val2 Then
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
