' Lets the user drag data rows between four schedule grids, clear assignments from the exam-room
' grid with the Delete key, show clash cells in the overview grid with colours and tooltips, and
' test whether a staff member is busy at a given time. A left press on a data row with no modifier
' keys stores downHitInfo. The MouseMove handlers then start a Move drag carrying that DataRow
' once the pointer leaves the system drag rectangle, and the DragOver handler accepts only DataRow
' payloads. Clash flags are read from sibling columns derived from an "_isShow" column name, and
' the same flags drive both the RowCellStyle colours and the tooltip. CheckTrungGiaoVien1 and
' CheckTrungGiaoVien2 search the teaching events in mSuKien and the rows bound to
' grvDanhSachPhong, and each search is turned off by its own check box.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports ESSConnect

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

#Region "VẼ LỊCH THI"
    ''' <summary>
    ''' Records where a possible drag began, for all four grid views. The field downHitInfo is
    ''' shared by these views and is the only link between this press and the MouseMove handlers.
    ''' </summary>
    Private Sub grvDanhSachPhong_MouseDown(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseDown, grvGiaoVien.MouseDown, grvPhongHoc.MouseDown, grvDanhSachPhong.MouseDown
        Dim view As GridView = TryCast(sender, GridView)
        ' Cleared first so that a press that fails the checks below, such as on a header or with
        ' Ctrl held, cannot start a drag left over from an earlier press.
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))

        ' With Shift, Ctrl or Alt held, downHitInfo stays Nothing, so the grid keeps its own
        ' multi-select behaviour and no drag starts.
        If Control.ModifierKeys <> Keys.None Then
            Return
        End If
        ' A negative RowHandle means a group row, header or empty area, so only real data rows can
        ' become drag sources.
        If e.Button = MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub
    ''' <summary>
    ''' Starts the drag once the pointer has moved far enough. grvDanhSach also has
    ''' grvDanhSach_MouseMove with the same drag code. Whichever handler runs first clears
    ''' downHitInfo after DoDragDrop returns, so the other does not start a second drag.
    ''' </summary>
    Private Sub grvDanhSachPhong_MouseMove(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseMove, grvGiaoVien.MouseMove, grvPhongHoc.MouseMove, grvDanhSachPhong.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' Builds a DragSize rectangle centred on the press point. With a 4x4 size and a press
            ' at (100,50), the rectangle starts at (98,48) and covers x 98–101 and y 48–51, so a
            ' move to (102,50) starts the drag.
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim data = TryCast(view.GetDataRow(downHitInfo.RowHandle), DataRow)
                ' DoDragDrop blocks until the drop ends. The payload is the bound DataRow, which
                ' is the type the DragOver handler checks for.
                view.GridControl.DoDragDrop(data, DragDropEffects.Move)
                ' Reset so that continued movement with the button held does not start the drag
                ' again.
                downHitInfo = Nothing
                ' Marks the DevExpress mouse event as handled so the grid does not go on to treat
                ' the movement as a selection.
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Delete clears the one field matching the focused column of grvDanhSachPhong, first in
    ''' TCT_DotThi_Phong and then in the grid row. Columns not listed below are ignored.
    ''' </summary>
    Private Sub grcDanhSachPhong_KeyDown(sender As Object, e As KeyEventArgs) Handles grcDanhSachPhong.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If IsNothing(grvDanhSachPhong.GetFocusedDataRow()) Then Return
                ' CheckPhongThiKhoa returns a message when this room row may not be changed. The
                ' block is skipped while isUpdatingCellValue is set.
                Dim msg = mdlCommon.CheckPhongThiKhoa(CType(grvDanhSachPhong.GetFocusedDataRow()("ID_dot_thi_phong"), Integer), mDanhSachKeHoachThiKhoa)
                If Not String.IsNullOrEmpty(msg) AndAlso Not isUpdatingCellValue Then
                    MessageBox.Show(msg, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
                ' Each branch asks for its own confirmation, and a No answer returns without
                ' touching the database or the grid.
                If grvDanhSachPhong.FocusedColumn.FieldName = "Ngay_thi" Then
                    If MessageBox.Show("Xác nhận xóa ngày thi của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                    Dim ID_dot_thi_phong = CType(grvDanhSachPhong.GetFocusedDataRow()("ID_dot_thi_phong"), Integer)
                    ' The database is updated before the grid. If Execute throws, the catch shows
                    ' the error and the row keeps its old values.
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = NULL, Tu_tiet = NULL WHERE ID_dot_thi_phong = " & ID_dot_thi_phong)
                    ' Clearing the date also clears Tu_tiet, in step with the UPDATE that nulls
                    ' both columns.
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Ngay_thi", String.Empty)
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Tu_tiet", String.Empty)
                    ' Only this date branch calls SetViewLich. The room and staff branches update
                    ' the cells alone.
                    SetViewLich()
                End If
                If grvDanhSachPhong.FocusedColumn.FieldName = "So_phong" Then
                    If MessageBox.Show("Xác nhận xóa phòng của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                    Dim ID_dot_thi_phong = CType(grvDanhSachPhong.GetFocusedDataRow()("ID_dot_thi_phong"), Integer)
                    ' The room branch clears both the hidden ID_phong and the displayed So_phong,
                    ' so the grid row matches the database.
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_phong = NULL WHERE ID_dot_thi_phong = " & ID_dot_thi_phong)
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "ID_phong", "")
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "So_phong", "")
                End If
                If grvDanhSachPhong.FocusedColumn.FieldName = "Giao_vien1" Then
                    If MessageBox.Show("Xác nhận xóa giáo viên 1 của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                    Dim ID_dot_thi_phong = CType(grvDanhSachPhong.GetFocusedDataRow()("ID_dot_thi_phong"), Integer)
                    ' Each staff branch pairs an ID column with its display column in the same
                    ' way: ID_cb_coi_thi1 with Giao_vien1, and so on for the support, secretary
                    ' and supervisor columns.
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_coi_thi1 = NULL WHERE ID_dot_thi_phong = " & ID_dot_thi_phong)
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "ID_cb_coi_thi1", "")
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Giao_vien1", String.Empty)
                End If
                If grvDanhSachPhong.FocusedColumn.FieldName = "Giao_vien2" Then
                    If MessageBox.Show("Xác nhận xóa giáo viên 2 của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                    Dim ID_dot_thi_phong = CType(grvDanhSachPhong.GetFocusedDataRow()("ID_dot_thi_phong"), Integer)
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_coi_thi2 = NULL WHERE ID_dot_thi_phong = " & ID_dot_thi_phong)
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "ID_cb_coi_thi2", "")
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Giao_vien2", String.Empty)
                End If
                If grvDanhSachPhong.FocusedColumn.FieldName = "Giao_vien_ho_tro" Then
                    If MessageBox.Show("Xác nhận xóa giáo viên hỗ trợ của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                    Dim ID_dot_thi_phong = CType(grvDanhSachPhong.GetFocusedDataRow()("ID_dot_thi_phong"), Integer)
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_ho_tro = NULL WHERE ID_dot_thi_phong = " & ID_dot_thi_phong)
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "ID_cb_ho_tro", "")
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Giao_vien_ho_tro", String.Empty)
                End If
                If grvDanhSachPhong.FocusedColumn.FieldName = "Giao_vien_thu_ky_thi" Then
                    If MessageBox.Show("Xác nhận xóa thư ký thi của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                    Dim ID_dot_thi_phong = CType(grvDanhSachPhong.GetFocusedDataRow()("ID_dot_thi_phong"), Integer)
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_thu_ky_thi = NULL WHERE ID_dot_thi_phong = " & ID_dot_thi_phong)
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "ID_cb_thu_ky_thi", "")
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Giao_vien_thu_ky_thi", String.Empty)
                End If
                If grvDanhSachPhong.FocusedColumn.FieldName = "Giao_vien_giam_sat_thi" Then
                    If MessageBox.Show("Xác nhận xóa giám sát thi của môn này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Return
                    End If
                    Dim ID_dot_thi_phong = CType(grvDanhSachPhong.GetFocusedDataRow()("ID_dot_thi_phong"), Integer)
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_giam_sat_thi = NULL WHERE ID_dot_thi_phong = " & ID_dot_thi_phong)
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "ID_cb_giam_sat_thi", "")
                    grvDanhSachPhong.SetRowCellValue(grvDanhSachPhong.FocusedRowHandle, "Giao_vien_giam_sat_thi", String.Empty)
                End If
            End If

            If e.KeyCode = Keys.Enter Then
            End If

        Catch ex As Exception
            ' Any failure, whether in the database call or in the integer cast of
            ' ID_dot_thi_phong, is reported to the user.
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all four grid controls. Only a DataRow payload gets the Move effect, which matches
    ''' the effect offered by DoDragDrop.
    ''' </summary>
    Private Sub grcDanhSachPhong_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles grcDanhSach.DragOver, grcDanhSachPhong.DragOver, grcGiaoVien.DragOver, grcPhongHoc.DragOver
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Colours schedule cells by their clash flags. A cell column named like X_isShow reads its
    ''' flags from X_isTrungGiaoVien1, X_isTrungGiaoVien2, X_isTrungPhong and X_isLichThi in the
    ''' same row.
    ''' </summary>
    Private Sub grvDanhSach_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvDanhSach.RowCellStyle
        Try
            Dim view As GridView
            view = sender
            ' Non-"_isShow" columns, hidden columns and the Tiet column keep their normal look.
            If e.Column.FieldName <> "Tiet" And e.Column.Visible = True And e.Column.FieldName.Contains("_isShow") = True Then
                If Not IsNothing(view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_isShow", "_isTrungGiaoVien1")))) Then
                    Dim ID_de_CoVaPhach = CStr(view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_isShow", "_isTrungGiaoVien1"))))
                    If ID_de_CoVaPhach.ToLower = "true" Then
                        ' BackColor2 is set to the same colour so any gradient fill shows as a
                        ' solid colour.
                        e.Appearance.BackColor = ColorTrungGiaoVienCoiThi1.BackColor
                        e.Appearance.BackColor2 = ColorTrungGiaoVienCoiThi1.BackColor
                    End If
                End If
                If Not IsNothing(view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_isShow", "_isTrungGiaoVien2")))) Then
                    Dim ID_de_CoVaPhach = CStr(view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_isShow", "_isTrungGiaoVien2"))))
                    If ID_de_CoVaPhach.ToLower = "true" Then
                        e.Appearance.BackColor = ColorTrungGiaoVienCoiThi2.BackColor
                        e.Appearance.BackColor2 = ColorTrungGiaoVienCoiThi2.BackColor
                    End If
                End If
                ' The checks run in order and each true flag overwrites the colour, so the last
                ' true flag wins. For example, a cell flagged for both a teacher clash and a room
                ' clash shows ColorTrungPhong.
                If Not IsNothing(view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_isShow", "_isTrungPhong")))) Then
                    Dim ID_de_CoVaPhach = CStr(view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_isShow", "_isTrungPhong"))))
                    If ID_de_CoVaPhach.ToLower = "true" Then
                        e.Appearance.BackColor = ColorTrungPhong.BackColor
                        e.Appearance.BackColor2 = ColorTrungPhong.BackColor
                    End If
                End If
                ' The _isLichThi flag is checked last, so ColorDaGanMon takes priority over every
                ' clash colour.
                If Not IsNothing(view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_isShow", "_isLichThi")))) Then
                    Dim ID_de_CoVaPhach = CStr(view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName.ToString.Replace("_isShow", "_isLichThi"))))
                    If ID_de_CoVaPhach.ToLower = "true" Then
                        e.Appearance.BackColor = ColorDaGanMon.BackColor
                        e.Appearance.BackColor2 = ColorDaGanMon.BackColor
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Repeats the drag logic for grvDanhSach and also keeps the grid's tooltip in step with the
    ''' clash flags of the cell under the pointer.
    ''' </summary>
    Private Sub grvDanhSach_MouseMove(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseMove
        Dim view As GridView = TryCast(sender, GridView)
        If e.Button = MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim data = TryCast(view.GetDataRow(downHitInfo.RowHandle), DataRow)
                view.GridControl.DoDragDrop(data, DragDropEffects.Move)
                downHitInfo = Nothing
                DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
        ' Tooltip priority is teacher 1, then teacher 2, then room, and otherwise empty. The
        ' _isLichThi flag, which sets a colour, gives no tooltip.
        Try
            Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
            If Not IsNothing(hitInfo) Then
                If Not IsNothing(hitInfo.Column) Then

                    ' When the teacher-1 flag cell is Nothing, the whole chain is skipped and the
                    ' tooltip keeps its previous text.
                    If Not IsNothing(grvDanhSach.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("_isShow", "_isTrungGiaoVien1"))) Then
                        Dim ID_de_CoVaPhach = grvDanhSach.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("_isShow", "_isTrungGiaoVien1")).ToString
                        If ID_de_CoVaPhach.ToLower = "true" Then
                            Dim msg_ToolTip As String
                            msg_ToolTip = "Trùng lịch giáo viên một."
                            msg_ToolTip += vbNewLine & "Giáo viên này đã bận tại thời điểm này."
                            ' The tooltip is only set when its text changes, so moving within
                            ' cells that give the same message does not reset it.
                            If msg_ToolTip <> ttXepLich.GetToolTip(grcDanhSach) Then
                                ttXepLich.SetToolTip(grcDanhSach, msg_ToolTip)
                            End If
                        Else
                            ' A Nothing value here makes ToString throw, and the empty catch then
                            ' leaves the tooltip unchanged.
                            ID_de_CoVaPhach = grvDanhSach.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("_isShow", "_isTrungGiaoVien2")).ToString
                            If ID_de_CoVaPhach.ToString.ToLower = "true" Then
                                Dim msg_ToolTip As String
                                msg_ToolTip = "Trùng lịch giáo viên hai."
                                msg_ToolTip += vbNewLine & "Giáo viên này đã bận tại thời điểm này."
                                If msg_ToolTip <> ttXepLich.GetToolTip(grcDanhSach) Then
                                    ttXepLich.SetToolTip(grcDanhSach, msg_ToolTip)
                                End If
                            Else
                                ID_de_CoVaPhach = grvDanhSach.GetRowCellValue(hitInfo.RowHandle, hitInfo.Column.FieldName.Replace("_isShow", "_isTrungPhong")).ToString
                                If ID_de_CoVaPhach.ToString.ToLower = "true" Then
                                    Dim msg_ToolTip As String
                                    msg_ToolTip = "Trùng phòng tại thời điểm này."
                                    msg_ToolTip += vbNewLine & "Phòng này đã bận tại thời điểm này."
                                    If msg_ToolTip <> ttXepLich.GetToolTip(grcDanhSach) Then
                                        ttXepLich.SetToolTip(grcDanhSach, msg_ToolTip)
                                    End If
                                Else
                                    ' No flag is true, so the tooltip is cleared. The text
                                    ' comparison still avoids redundant calls while the pointer
                                    ' stays on clash-free cells.
                                    Dim msg_ToolTip As String
                                    msg_ToolTip = String.Empty
                                    If msg_ToolTip <> ttXepLich.GetToolTip(grcDanhSach) Then
                                        ttXepLich.SetToolTip(grcDanhSach, msg_ToolTip)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region


#Region "FUNCTIONS"
    ''' <summary>
    ''' Returns True when staff member ID_cb is busy on Ngay between Gio_bat_dau and Gio_ket_thuc.
    ''' The first search is a teaching event in mSuKien and the second is another exam room row
    ''' where the same person is invigilator 1 or 2.
    ''' </summary>
    Private Function CheckTrungGiaoVien1(ID_cb As String, Ngay As Date, Gio_bat_dau As Integer, Gio_ket_thuc As Integer, ID_dot_thi_phong As Integer) As Boolean
        ' An ID that is not exactly 36 characters long is never treated as a clash.
        If ID_cb.Length <> 36 Then Return False
        ' With no teaching events loaded, this returns early only when the exam-schedule check is
        ' turned off.
        If mSuKien.Rows.Count = 0 AndAlso chkCheckTrungLichThi.Checked Then Return False
        ' This value is compared with the Thu column of mSuKien, so an event only counts on
        ' matching weekdays within its Tu_ngay to Den_ngay range.
        Dim Thu As Integer = (mdlCommon.ConvertDateToInteger(Ngay))
        'KIỂM TRA LỊCH DẠY
        If chkCheckTrung.Checked = False Then
            ' The overlap test is inclusive at both ends. For a request from 7 to 9 and an event
            ' from 9 to 11, 9 >= 9 and 7 <= 11, so a slot that only touches the event still counts
            ' as a clash.
            Dim dr_SuKien = mSuKien.Select(" #" & Ngay.ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & Ngay.ToString("yyyy/MM/dd") & "# <= Den_ngay AND Thu = " & Thu & " AND ID_cb = '" & ID_cb & "' AND " & Gio_ket_thuc & " >= Convert(Gio_bat_dau_code, 'System.Int32') AND " & Gio_bat_dau & " <= Convert(Gio_ket_thuc_code, 'System.Int32')")
            If dr_SuKien.Length > 0 Then Return True
        End If

        'KIỂM TRA LỊCH THI
        If chkCheckTrungLichThi.Checked = False Then
            ' Reads the rows through the grid's DataView, so a row filter on that view limits
            ' which exam rows are compared. The cast throws if the DataSource is not a DataView.
            Dim dtTemp = DirectCast(grvDanhSachPhong.DataSource, DataView).ToTable()
            ' Excluding the same ID_dot_thi_phong stops a room row from clashing with itself when
            ' its own slot is checked. Only the two invigilator columns are searched, not the
            ' support, secretary or supervisor columns.
            Dim dr_SuKien = dtTemp.Select(" #" & Ngay.ToString("yyyy/MM/dd") & "# = Ngay_thi AND (ID_cb_coi_thi1 = '" & ID_cb & "' OR ID_cb_coi_thi2 = '" & ID_cb & "') AND " & Gio_ket_thuc & " >= Convert(Gio_bat_dau_code, 'System.Int32') AND " & Gio_bat_dau & " <= Convert(Gio_ket_thuc_code, 'System.Int32') AND ID_dot_thi_phong <> " & ID_dot_thi_phong)
            If dr_SuKien.Length > 0 Then Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Uses the same rules and queries as CheckTrungGiaoVien1. The exam-schedule search also
    ''' matches the person in either invigilator column, not only the second.
    ''' </summary>
    Private Function CheckTrungGiaoVien2(ID_cb As String, Ngay As Date, Gio_bat_dau As Integer, Gio_ket_thuc As Integer, ID_dot_thi_phong As Integer) As Boolean
        If ID_cb.Length <> 36 Then Return False
        If mSuKien.Rows.Count = 0 AndAlso chkCheckTrungLichThi.Checked Then Return False
        Dim Thu As Integer = (mdlCommon.ConvertDateToInteger(Ngay))
        'KIỂM TRA LỊCH DẠY

        If chkCheckTrung.Checked = False Then
            Dim dr_SuKien = mSuKien.Select(" #" & Ngay.ToString("yyyy/MM/dd") & "# >= Tu_ngay And #" & Ngay.ToString("yyyy/MM/dd") & "# <= Den_ngay And Thu = " & Thu & " And ID_cb = '" & ID_cb & "' And " & Gio_ket_thuc & " >= Convert(Gio_bat_dau_code, 'System.Int32') AND " & Gio_bat_dau & " <= Convert(Gio_ket_thuc_code, 'System.Int32')")
            If dr_SuKien.Length > 0 Then Return True
        End If
        'KIỂM TRA LỊCH THI
        If chkCheckTrungLichThi.Checked = False Then
            Dim dtTemp = DirectCast(grvDanhSachPhong.DataSource, DataView).ToTable()
            Dim dr_SuKien = dtTemp.Select(" #" & Ngay.ToString("yyyy/MM/dd") & "# = Ngay_thi AND (ID_cb_coi_thi1 = '" & ID_cb & "' OR ID_cb_coi_thi2 = '" & ID_cb & "') AND " & Gio_ket_thuc & " >= Convert(Gio_bat_dau_code, 'System.Int32') AND " & Gio_bat_dau & " <= Convert(Gio_ket_thuc_code, 'System.Int32') AND ID_dot_thi_phong <> " & ID_dot_thi_phong)
            If dr_SuKien.Length > 0 Then Return True
        End If
        Return False
    End Function
#End Region

End Class
