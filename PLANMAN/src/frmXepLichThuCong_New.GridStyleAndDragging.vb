' Colours the timetable cells, sets its tooltips and runs drag-and-drop between the event cards,
' the teacher list, the room list and the timetable. A plain left press on a data row stores its
' hit info in downHitInfo (grid views) or downHitInfoCardView (card view). A later move with the
' left button held, beyond the system drag rectangle, starts a DoDragDrop carrying that DataRow
' and clears the stored hit. Drops on the timetable are routed by the dragged row's table name: an
' event card is placed at a day and period, while a room or teacher is assigned to the events in
' the target slot. Conflict flags live in sibling columns of each Thu_N_show column, and these
' flags drive both the cell colours and the tooltips.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Drawing
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Card.ViewInfo
Partial Public Class frmXepLichThuCong_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any failure clears the timetable grid rather than leaving a stale schedule. This includes
    ''' having no focused card, because GetFocusedDataRow then yields Nothing and the indexing
    ''' throws.
    ''' </summary>
    Private Sub crdSuKien_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles crdSuKien.FocusedRowChanged
        Try
            mID = crdSuKien.GetFocusedDataRow("ID")
            ' IIf evaluates both branches. A null or DBNull room, or an empty teacher, falls back
            ' to 0 and the room or teacher schedule is not loaded.
            Dim ID_phong As Integer = CType(IIf(IsNumeric(crdSuKien.GetFocusedDataRow("ID_phong")), crdSuKien.GetFocusedDataRow("ID_phong"), 0), Integer)
            ' Unlike the room, the teacher key is a string. A DBNull teacher becomes an empty
            ' string through ToString, so it also falls back to "0", and the test below compares
            ' it as text.
            Dim ID_cb As String = CType(IIf(String.IsNullOrEmpty(crdSuKien.GetFocusedDataRow("ID_cb").ToString), 0, crdSuKien.GetFocusedDataRow("ID_cb")), String)
            ' The card's week range is kept in the form fields mTu_tuan and mDen_tuan; a
            ' non-numeric value stores 0.
            mTu_tuan = CType(IIf(IsNumeric(crdSuKien.GetFocusedDataRow("Tu_tuan")), crdSuKien.GetFocusedDataRow("Tu_tuan"), 0), Integer)
            mDen_tuan = CType(IIf(IsNumeric(crdSuKien.GetFocusedDataRow("Den_tuan")), crdSuKien.GetFocusedDataRow("Den_tuan"), 0), Integer)

            If (ID_phong > 0) Then
                ' Both schedule loads take the week resolved from the current selection in
                ' cmbTuanHienTai, not from the card's own week range.
                LoadLichPhongHoc(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), ID_phong)
            End If
            If (ID_cb <> "0") Then
                LoadLichGiaoVien(GetTuanThuByID_kh(CInt(cmbTuanHienTai.SelectedValue)), ID_cb)
            End If
            ' LoadLich runs on every focus change, after the optional room and teacher loads, even
            ' when neither of them ran.
            LoadLich()

        Catch ex As Exception
            grcTKB.DataSource = Nothing
        End Try
    End Sub

    Private Sub btnThoat_Click( sender As Object,  e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three tests run in the order period limit, room, teacher, and each one overwrites the
    ''' colour set before it. For a column Thu_2_show the flags come from Thu_2_checktiet,
    ''' Thu_2_checkphong and Thu_2. The colours are taken from the legend text boxes' BackColor, so
    ''' changing a legend colour recolours the grid. Any exception is swallowed and the cell keeps
    ''' its default look.
    ''' </summary>
    Private Sub grvTKB_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvTKB.RowCellStyle
        Try
            Dim gv = CType(sender, GridView)
            If e.Column.FieldName() <> "Tiet" And e.Column.Visible And e.Column.FieldName().Contains("show") Then
                Dim _checktiet As String = gv.GetRowCellDisplayText(e.RowHandle, gv.Columns(e.Column.FieldName.ToString.Replace("_show", "_checktiet")))
                ' Each test matches only its exact display text, case-insensitively: "true" for
                ' the period flag and "checked" for the room and teacher flags.
                If _checktiet.ToLower = "true" Then
                    e.Appearance.BackColor = txtvuotsotiet.BackColor
                    e.Appearance.BackColor2 = txtvuotsotiet.BackColor
                End If

                Dim checkphong As String = gv.GetRowCellDisplayText(e.RowHandle, gv.Columns(e.Column.FieldName.ToString.Replace("_show", "_checkphong")))
                If checkphong.ToLower = "checked" Then
                    e.Appearance.BackColor = txttrungphonghoc.BackColor
                    e.Appearance.BackColor2 = txttrungphonghoc.BackColor
                End If

                Dim _checkgv As String = gv.GetRowCellDisplayText(e.RowHandle, gv.Columns(e.Column.FieldName.ToString.Replace("_show", "")))
                If _checkgv.ToLower = "checked" Then
                    e.Appearance.BackColor = txttrunggiaovien.BackColor
                    e.Appearance.BackColor2 = txttrunggiaovien.BackColor
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The three grid views share one downHitInfo field, and it is cleared on every press so a
    ''' stale hit from another grid cannot start a drag. A held modifier key, a non-left button or a
    ''' negative row handle leaves it Nothing, so no drag follows.
    ''' </summary>
    Private Sub grvHinhThuc_MouseDown( sender As Object,  e As MouseEventArgs) Handles grvTKB.MouseDown, grvGiaoVien.MouseDown, grvPhongHoc.MouseDown
        Dim gv As GridView = TryCast(sender, GridView)
        downHitInfo = Nothing
        Dim hitInfo As GridHitInfo = gv.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> 0 Then Return
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub

    ''' <summary>
    ''' The card view follows the same rule as the grid views, but keeps its hit in its own field,
    ''' downHitInfoCardView.
    ''' </summary>
    Private Sub crdSuKien_MouseDown(sender As Object, e As MouseEventArgs) Handles crdSuKien.MouseDown
        Dim gv As CardView = TryCast(sender, CardView)
        downHitInfoCardView = Nothing
        Dim hitInfo As CardHitInfo = gv.CalcHitInfo(e.X, e.Y)
        If Control.ModifierKeys <> 0 Then Return
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfoCardView = hitInfo
        End If
    End Sub

    ''' <summary>
    ''' A drag starts only once the pointer leaves a DragSize rectangle centred on the press point.
    ''' With a 4x4 DragSize and a press at (100,50), the rectangle spans x 98–101 and y 48–51, so a
    ''' move to x=102 starts the drag. DoDragDrop blocks until the drop ends, and the stored hit is
    ''' cleared afterwards, so one press yields at most one drag. Marking the event handled stops
    ''' the grid's own handling of that move.
    ''' </summary>
    Private Sub grvHinhThuc_MouseMove( sender As Object,  e As MouseEventArgs) Handles grvGiaoVien.MouseMove, grvPhongHoc.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If (e.Button = MouseButtons.Left) AndAlso Not downHitInfo Is Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Starts drags the same way as the teacher and room grids. Then, on every move whether
    ''' dragging or not, it refreshes the grid-wide tooltip from the cell under the pointer.
    ''' </summary>
    Private Sub grvThoiKhoaBieu_MouseMove(sender As Object, e As MouseEventArgs) Handles grvTKB.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If (e.Button = MouseButtons.Left) AndAlso Not downHitInfo Is Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If

        End If
        Try
            Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
            If Not IsNothing(hitInfo) Then
                ' Tooltip precedence matches the cell colours: teacher conflict first, then room,
                ' then period limit. Hovering outside a data cell throws here and the Catch clears
                ' the tooltip.
                Dim _check As String = grvTKB.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("_show", "")).ToString
                If _check.ToLower = "true" Then
                    Dim _message = ("Trùng lịch giáo viên.")
                    _message += vbCrLf & "Giáo viên này đã bận tại thời điểm này."
                    ' SetToolTip is called only when the text changes, which avoids a call on
                    ' every mouse event while the pointer stays in one state.
                    If _message <> ttTKB.GetToolTip(grcTKB) Then
                        ttTKB.SetToolTip(grcTKB, _message)
                    End If
                Else
                    ' Replacing "show" turns Thu_2_show into Thu_2_checkphong; the next test
                    ' likewise gives Thu_2_checktiet.
                    _check = grvTKB.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("show", "checkphong")).ToString
                    If _check.ToString.ToLower = "true" Then
                        Dim _message = "Trùng lịch phòng học."
                        _message += vbCrLf & "Phòng học này đã bận tại thời điểm này."
                        If _message <> ttTKB.GetToolTip(grcTKB) Then
                            ttTKB.SetToolTip(grcTKB, _message)
                        End If
                    Else
                        _check = grvTKB.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("show", "checktiet")).ToString
                        If _check.ToString.ToLower = "true" Then
                            Dim _message = "Vượt quá số tiết."
                            _message += vbCrLf & "Hãy xếp vào tiết khác để đảm bảo tất cả các tiết học của môn này trong cùng 1 buổi (sáng,chiều,tối)."
                            If _message <> ttTKB.GetToolTip(grcTKB) Then
                                ttTKB.SetToolTip(grcTKB, _message)
                            End If
                        Else
                            ' When none of the three flags is set, the tooltip is cleared.
                            Dim _message = String.Empty
                            If _message <> ttTKB.GetToolTip(grcTKB) Then
                                ttTKB.SetToolTip(grcTKB, _message)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            If String.Empty <> ttTKB.GetToolTip(grcTKB) Then ttTKB.SetToolTip(grcTKB, String.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' The event cards start drags by the same rule as the grid views, using downHitInfoCardView.
    ''' </summary>
    Private Sub crdSuKien_MouseMove(sender As Object, e As MouseEventArgs) Handles crdSuKien.MouseMove
        Dim view As CardView = TryCast(sender, CardView)
        If (e.Button = MouseButtons.Left) AndAlso Not downHitInfoCardView Is Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(downHitInfoCardView.HitPoint.X - dragSize.Width / 2, downHitInfoCardView.HitPoint.Y - dragSize.Height / 2), dragSize)
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfoCardView.RowHandle)
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)
                downHitInfoCardView = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by all four grids. Any DataRow payload shows the Move cursor, whatever table it came
    ''' from, and any other payload shows None; which drops actually take effect is decided at drop
    ''' time.
    ''' </summary>
    Private Sub grcDanhSach_DragOver( sender As Object,  e As DragEventArgs) Handles grcTKB.DragOver, grcSuKien.DragOver, grcGiaoVien.DragOver, grcPhongHoc.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Routes a drop on the timetable by the dragged row's table name: dtsukien places an event,
    ''' dtphonghoc assigns a room and dtgiaovien assigns a teacher. A row's table has only one name,
    ''' so at most one branch acts. Rows from the timetable's own DataTable are ignored.
    ''' </summary>
    Private Sub grcDanhSach_DragDrop( sender As Object,  e As DragEventArgs) Handles grcTKB.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim grcTable As GridControl = TryCast(sender, GridControl)
            Dim sources As DataTable = TryCast(grcTable.DataSource, DataTable)
            Dim dr As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            Dim control_name As String = grcTable.Name.ToLower()
            If (control_name = "grctkb") And dr.Table.TableName.ToLower = "dtsukien" Then
                If (dr IsNot Nothing) AndAlso (sources IsNot Nothing) AndAlso (dr.Table IsNot sources) Then
                    Dim hitInfo As GridHitInfo = grvTKB.CalcHitInfo(grcTable.PointToClient(New Point(e.X, e.Y)))
                    ' A drop outside any column has no column and is ignored.
                    If hitInfo.Column Is Nothing Then Exit Sub
                    Dim s_thu As String = hitInfo.Column.FieldName.ToString()
                    ' Thu_3_show yields "3". A drop on the Tiet column leaves "Tiet", which fails
                    ' IsNumeric, so that drop is ignored.
                    s_thu = s_thu.Replace("Thu_", "").Replace("_show", "")
                    If IsNumeric(s_thu) Then
                        Dim Vi_tri As Integer = hitInfo.RowHandle
                        ' Buoi_hoc is the row's Tiet minus one, so Tiet 3 gives 2, and a
                        ' non-numeric Tiet gives -1. This value is passed to Set_Buoi_hoc, and the
                        ' room and teacher branches compare it with the events' Tiet.
                        Dim Buoi_hoc As Integer = CInt(IIf(IsNumeric(grvTKB.GetRowCellValue(Vi_tri, "Tiet")), grvTKB.GetRowCellValue(Vi_tri, "Tiet"), 0) - 1)
                        ' A non-numeric So_tiet gives 0. The loop below then does not run, and the
                        ' event is placed without any conflict check.
                        Dim SoTiet As Integer = CInt(IIf(IsNumeric(dr("So_tiet")), dr("So_tiet"), 0))
                        Dim isTrungLich As Boolean = False
                        Dim isTrungLichTiet As Boolean = False

                        ' Scans the So_tiet consecutive rows starting at the drop row, stopping at
                        ' the first conflict. For example, a drop on row 4 with So_tiet 3 checks
                        ' rows 4, 5 and 6 of the base day column. The period-limit flag is read
                        ' only for the first row.
                        For i As Integer = 0 To SoTiet - 1
                            If i = 0 Then
                                isTrungLichTiet = CBool(grvTKB.GetRowCellValue(Vi_tri + i, "Thu_" & s_thu & "_checktiet").ToString())
                                If (isTrungLichTiet = True) Then
                                    Exit For
                                End If
                            End If
                            ' Rows past mTiet_ket_thuc are skipped rather than counted as
                            ' conflicts, so an event that runs past that row is not rejected by
                            ' this check.
                            If (Vi_tri + i <= mTiet_ket_thuc) Then
                                isTrungLich = CBool(grvTKB.GetRowCellValue(Vi_tri + i, "Thu_" & s_thu).ToString())
                                If (isTrungLich = True) Then
                                    Exit For
                                End If
                            End If
                        Next
                        'check tiet
                        If isTrungLich = True Or isTrungLichTiet = True Then
                            MessageBox.Show("Bạn không thể xếp được vào thời điểm này.Những ô bôi màu đang thể hiện những thời điểm trùng lịch giáo viên, trùng lịch phòng, trùng lịch của chương trình đào tạo hoặc không thỏa mãn tiết học", "Lưu ý", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        Else
                            Dim _id = CInt(dr("ID"))
                            Dim _su_kien_model = mListSuKien.Where(Function(m) m.ID = _id).FirstOrDefault()
                            ' An ID with no match in mListSuKien leaves the drop with no effect.
                            If Not IsNothing(_su_kien_model) Then
                                Set_Buoi_hoc(_su_kien_model, s_thu, Buoi_hoc)
                            End If

                        End If

                    End If

                End If
            End If
            ' Unlike the event branch, the day text is not checked for being numeric. Instead the
            ' target cell must hold a value, and drops on empty cells are refused with a message.
            If (dr IsNot Nothing) AndAlso (sources IsNot Nothing) AndAlso (dr.Table IsNot sources) AndAlso dr.Table.TableName.ToLower = "dtphonghoc" Then
                Dim hitInfo As GridHitInfo = grvTKB.CalcHitInfo(grcTable.PointToClient(New Point(e.X, e.Y)))
                If hitInfo.Column Is Nothing Then Exit Sub
                Dim s_thu As String = hitInfo.Column.FieldName.ToString()
                s_thu = s_thu.Replace("Thu_", "").Replace("_show", "")
                Dim Vi_tri As Integer = hitInfo.RowHandle
                Dim Buoi_hoc As Integer = CInt(IIf(IsNumeric(grvTKB.GetRowCellValue(Vi_tri, "Tiet")), grvTKB.GetRowCellValue(Vi_tri, "Tiet"), 0) - 1)
                If grvTKB.GetRowCellValue(Vi_tri, hitInfo.Column.FieldName).ToString = String.Empty Then
                    MessageBox.Show("Vui lòng thả vào các buổi học (số 1, 2 ,..).")
                    Exit Sub
                End If
                Dim dt_su_kien = DirectCast(grcSuKien.DataSource, DataTable)
                ' Every event in grcSuKien's table is examined, and the conflict prompt runs for
                ' each one before the slot test. A prompt can therefore appear for an event that
                ' is then not changed. Answering No returns at once, and events earlier in the
                ' loop keep the room already assigned to them.
                For row = 0 To dt_su_kien.Rows.Count - 1
                    Dim _id As Integer = CInt(IIf(IsNumeric(dt_su_kien.Rows(row)("ID")), dt_su_kien.Rows(row)("ID"), -1))
                    Dim _su_kien_model = mListSuKien.Where(Function(m) m.ID = _id).FirstOrDefault()
                    If Not IsNothing(_su_kien_model) Then
                        ' The message function is called twice, once to test and once to build the
                        ' prompt text; an empty string means no conflict.
                        If isTrungLichPhongHocMessage(_su_kien_model, CInt(dr("ID_phong")), s_thu, Buoi_hoc) <> String.Empty Then
                            If (DialogResult.No = MessageBox.Show(isTrungLichPhongHocMessage(_su_kien_model, CInt(dr("ID_phong")), s_thu, Buoi_hoc) & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) Then
                                Return
                            End If
                        End If
                        ' An event matches when its day equals the dropped day and Buoi_hoc falls
                        ' in Tiet..Tiet+So_tiet-1. For example, an event with Tiet 2 and So_tiet 3
                        ' covers 2, 3 and 4, so a drop on the row whose Tiet is 4 (Buoi_hoc 3)
                        ' assigns it.
                        If _su_kien_model.Thu = s_thu And (Buoi_hoc >= _su_kien_model.Tiet And Buoi_hoc <= (_su_kien_model.Tiet + _su_kien_model.So_tiet - 1)) Then
                            Set_phong_hoc(_su_kien_model, CInt(dr("ID_phong")), dr("So_phong"), Vi_tri)
                        End If
                    End If
                Next
            End If
            'dtGiaoVien
            If (dr IsNot Nothing) AndAlso (sources IsNot Nothing) AndAlso (dr.Table IsNot sources) AndAlso dr.Table.TableName.ToLower = "dtgiaovien" Then
                Dim hitInfo As GridHitInfo = grvTKB.CalcHitInfo(grcTable.PointToClient(New Point(e.X, e.Y)))
                If hitInfo.Column Is Nothing Then Exit Sub
                Dim s_thu As String = hitInfo.Column.FieldName.ToString()
                s_thu = s_thu.Replace("Thu_", "").Replace("_show", "")
                Dim Vi_tri As Integer = hitInfo.RowHandle
                Dim Buoi_hoc As Integer = CInt(IIf(IsNumeric(grvTKB.GetRowCellValue(Vi_tri, "Tiet")), grvTKB.GetRowCellValue(Vi_tri, "Tiet"), 0) - 1)
                If grvTKB.GetRowCellValue(Vi_tri, hitInfo.Column.FieldName) = String.Empty Then
                    MessageBox.Show("Vui lòng thả vào các buổi học (số 1, 2 ,..).")
                    Exit Sub
                End If
                Dim dt_su_kien = DirectCast(grcSuKien.DataSource, DataTable)
                For row = 0 To dt_su_kien.Rows.Count - 1
                    Dim _id As Integer = CInt(IIf(IsNumeric(dt_su_kien.Rows(row)("ID")), dt_su_kien.Rows(row)("ID"), -1))
                    Dim _su_kien_model = mListSuKien.Where(Function(m) m.ID = _id).FirstOrDefault()

                    If Not IsNothing(_su_kien_model) Then
                        ' The event's teacher is captured before the check and written back if the
                        ' user declines, so this event leaves the handler with the teacher it had
                        ' on entry. Events handled earlier in the loop keep any new teacher.
                        Dim _id_cb As String = _su_kien_model.ID_cb
                        If isTrungLichGiaoVienMessage(_su_kien_model, dr("ID_cb"), s_thu, Buoi_hoc) <> String.Empty Then
                            If (DialogResult.No = MessageBox.Show(isTrungLichGiaoVienMessage(_su_kien_model, dr("ID_cb"), s_thu, Buoi_hoc) & ". Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) Then
                                _su_kien_model.ID_cb = _id_cb
                                Return
                            End If
                        End If
                        ' Uses the same slot rule as the room branch; matching events get the
                        ' teacher's ID and name.
                        If _su_kien_model.Thu = s_thu And (Buoi_hoc >= _su_kien_model.Tiet And Buoi_hoc <= (_su_kien_model.Tiet + _su_kien_model.So_tiet - 1)) Then
                            Set_giao_vien(_su_kien_model, dr("ID_cb"), dr("Ho_ten").ToString(), Vi_tri)
                        End If
                    End If
                Next
            End If
        End If
    End Sub
End Class
